<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Result
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.tlv = New ListView()
        Me.chName = New ColumnHeader()
        Me.chFolder = New ColumnHeader()
        Me.chSize = New ColumnHeader()
        Me.chType = New ColumnHeader()
        Me.chCreated = New ColumnHeader()
        Me.chModified = New ColumnHeader()
        Me.lScanned = New Label()
        Me.lSScanned = New Label()
        Me.lFound = New Label()
        Me.lSFound = New Label()
        Me.lDone = New Label()
        Me.lSDone = New Label()
        Me.bDelete = New Button()
        Me.bCheckPaths = New Button()
        Me.SuspendLayout()
        Me.tlv.Columns.AddRange(New ColumnHeader() {Me.chName, Me.chFolder, Me.chSize, Me.chType, Me.chCreated, Me.chModified})
        Me.tlv.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Me.tlv.CheckBoxes = True
        Me.tlv.FullRowSelect = True
        Me.tlv.Location = New Point(12, 12)
        Me.tlv.Name = "tlv"
        Me.tlv.Size = New Size(760, 400)
        Me.tlv.View = View.Details
        Me.chName.Tag = "col_name"
        Me.chName.Width = 180
        Me.chFolder.Tag = "col_folder"
        Me.chFolder.Width = 220
        Me.chSize.Tag = "col_size"
        Me.chSize.Width = 80
        Me.chType.Tag = "col_type"
        Me.chType.Width = 80
        Me.chCreated.Tag = "col_created"
        Me.chCreated.Width = 90
        Me.chModified.Tag = "col_modified"
        Me.chModified.Width = 90
        Me.lScanned.AccessibleDescription = "scanned"
        Me.lScanned.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        Me.lScanned.AutoSize = True
        Me.lScanned.Location = New Point(12, 424)
        Me.lScanned.Name = "lScanned"
        Me.lSScanned.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        Me.lSScanned.AutoSize = True
        Me.lSScanned.Location = New Point(140, 424)
        Me.lSScanned.Name = "lSScanned"
        Me.lFound.AccessibleDescription = "found"
        Me.lFound.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        Me.lFound.AutoSize = True
        Me.lFound.Location = New Point(12, 448)
        Me.lFound.Name = "lFound"
        Me.lSFound.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        Me.lSFound.AutoSize = True
        Me.lSFound.Location = New Point(140, 448)
        Me.lSFound.Name = "lSFound"
        Me.lDone.AccessibleDescription = "time_used"
        Me.lDone.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        Me.lDone.AutoSize = True
        Me.lDone.Location = New Point(12, 472)
        Me.lDone.Name = "lDone"
        Me.lSDone.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        Me.lSDone.AutoSize = True
        Me.lSDone.Location = New Point(140, 472)
        Me.lSDone.Name = "lSDone"
        Me.bDelete.AccessibleDescription = "del_checked"
        Me.bDelete.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        Me.bDelete.Location = New Point(12, 500)
        Me.bDelete.Name = "bDelete"
        Me.bDelete.Size = New Size(170, 28)
        Me.bCheckPaths.AccessibleDescription = "check_paths"
        Me.bCheckPaths.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        Me.bCheckPaths.Location = New Point(190, 500)
        Me.bCheckPaths.Name = "bCheckPaths"
        Me.bCheckPaths.Size = New Size(170, 28)
        '
        'Result
        '
        Me.ClientSize = New Size(784, 540)
        Me.Font = New Font("Segoe UI", 9.0!)
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Controls.Add(Me.tlv)
        Me.Controls.Add(Me.lScanned)
        Me.Controls.Add(Me.lSScanned)
        Me.Controls.Add(Me.lFound)
        Me.Controls.Add(Me.lSFound)
        Me.Controls.Add(Me.lDone)
        Me.Controls.Add(Me.lSDone)
        Me.Controls.Add(Me.bDelete)
        Me.Controls.Add(Me.bCheckPaths)
        Me.Name = "Result"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents tlv As ListView
    Friend WithEvents chName As ColumnHeader
    Friend WithEvents chFolder As ColumnHeader
    Friend WithEvents chSize As ColumnHeader
    Friend WithEvents chType As ColumnHeader
    Friend WithEvents chCreated As ColumnHeader
    Friend WithEvents chModified As ColumnHeader
    Friend WithEvents lScanned As Label
    Friend WithEvents lSScanned As Label
    Friend WithEvents lFound As Label
    Friend WithEvents lSFound As Label
    Friend WithEvents lDone As Label
    Friend WithEvents lSDone As Label
    Friend WithEvents bDelete As Button
    Friend WithEvents bCheckPaths As Button
End Class
