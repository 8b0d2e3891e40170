<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Types
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.lvTypes = New ListView()
        Me.chTName = New ColumnHeader()
        Me.chTDesc = New ColumnHeader()
        Me.chTExts = New ColumnHeader()
        Me.lTName = New Label()
        Me.tbName = New TextBox()
        Me.lTDesc = New Label()
        Me.tbDesc = New TextBox()
        Me.lTExts = New Label()
        Me.tbExts = New TextBox()
        Me.bAdd = New Button()
        Me.bRemove = New Button()
        Me.bOK = New Button()
        Me.bCancel = New Button()
        Me.SuspendLayout()
        Me.lvTypes.Columns.AddRange(New ColumnHeader() {Me.chTName, Me.chTDesc, Me.chTExts})
        Me.lvTypes.FullRowSelect = True
        Me.lvTypes.HideSelection = False
        Me.lvTypes.Location = New Point(12, 12)
        Me.lvTypes.MultiSelect = False
        Me.lvTypes.Name = "lvTypes"
        Me.lvTypes.Size = New Size(456, 220)
        Me.lvTypes.View = View.Details
        Me.chTName.Tag = "col_name"
        Me.chTName.Width = 80
        Me.chTDesc.Tag = "type_desc"
        Me.chTDesc.Width = 200
        Me.chTExts.Tag = "type_exts"
        Me.chTExts.Width = 150
        Me.lTName.AccessibleDescription = "col_name"
        Me.lTName.AutoSize = True
        Me.lTName.Location = New Point(12, 240)
        Me.lTName.Name = "lTName"
        Me.tbName.Location = New Point(12, 260)
        Me.tbName.Name = "tbName"
        Me.tbName.Size = New Size(80, 22)
        Me.lTDesc.AccessibleDescription = "type_desc"
        Me.lTDesc.AutoSize = True
        Me.lTDesc.Location = New Point(100, 240)
        Me.lTDesc.Name = "lTDesc"
        Me.tbDesc.Location = New Point(100, 260)
        Me.tbDesc.Name = "tbDesc"
        Me.tbDesc.Size = New Size(200, 22)
        Me.lTExts.AccessibleDescription = "type_exts"
        Me.lTExts.AutoSize = True
        Me.lTExts.Location = New Point(308, 240)
        Me.lTExts.Name = "lTExts"
        Me.tbExts.Location = New Point(308, 260)
        Me.tbExts.Name = "tbExts"
        Me.tbExts.Size = New Size(160, 22)
        Me.bAdd.AccessibleDescription = "add_type"
        Me.bAdd.Location = New Point(260, 292)
        Me.bAdd.Name = "bAdd"
        Me.bAdd.Size = New Size(100, 28)
        Me.bRemove.AccessibleDescription = "remove"
        Me.bRemove.Location = New Point(368, 292)
        Me.bRemove.Name = "bRemove"
        Me.bRemove.Size = New Size(100, 28)
        Me.bOK.AccessibleDescription = "ok"
        Me.bOK.Location = New Point(260, 336)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New Size(100, 28)
        Me.bCancel.AccessibleDescription = "cancel"
        Me.bCancel.DialogResult = DialogResult.Cancel
        Me.bCancel.Location = New Point(368, 336)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New Size(100, 28)
        '
        'Types
        '
        Me.AccessibleDescription = "types_manager"
        Me.ClientSize = New Size(480, 376)
        Me.Font = New Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Controls.Add(Me.lvTypes)
        Me.Controls.Add(Me.lTName)
        Me.Controls.Add(Me.tbName)
        Me.Controls.Add(Me.lTDesc)
        Me.Controls.Add(Me.tbDesc)
        Me.Controls.Add(Me.lTExts)
        Me.Controls.Add(Me.tbExts)
        Me.Controls.Add(Me.bAdd)
        Me.Controls.Add(Me.bRemove)
        Me.Controls.Add(Me.bOK)
        Me.Controls.Add(Me.bCancel)
        Me.Name = "Types"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lvTypes As ListView
    Friend WithEvents chTName As ColumnHeader
    Friend WithEvents chTDesc As ColumnHeader
    Friend WithEvents chTExts As ColumnHeader
    Friend WithEvents lTName As Label
    Friend WithEvents tbName As TextBox
    Friend WithEvents lTDesc As Label
    Friend WithEvents tbDesc As TextBox
    Friend WithEvents lTExts As Label
    Friend WithEvents tbExts As TextBox
    Friend WithEvents bAdd As Button
    Friend WithEvents bRemove As Button
    Friend WithEvents bOK As Button
    Friend WithEvents bCancel As Button
End Class
