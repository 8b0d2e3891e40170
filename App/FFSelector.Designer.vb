<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FFSelector
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.bFiles = New Button()
        Me.bFolder = New Button()
        Me.bClose = New Button()
        Me.SuspendLayout()
        Me.bFiles.AccessibleDescription = "add_files"
        Me.bFiles.Location = New Point(12, 12)
        Me.bFiles.Name = "bFiles"
        Me.bFiles.Size = New Size(180, 28)
        Me.bFolder.AccessibleDescription = "add_folder"
        Me.bFolder.Location = New Point(12, 48)
        Me.bFolder.Name = "bFolder"
        Me.bFolder.Size = New Size(180, 28)
        Me.bClose.AccessibleDescription = "close"
        Me.bClose.DialogResult = DialogResult.Cancel
        Me.bClose.Location = New Point(92, 92)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New Size(100, 28)
        '
        'FFSelector
        '
        Me.AccessibleDescription = "files_folders"
        Me.ClientSize = New Size(204, 132)
        Me.Font = New Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Controls.Add(Me.bFiles)
        Me.Controls.Add(Me.bFolder)
        Me.Controls.Add(Me.bClose)
        Me.Name = "FFSelector"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents bFiles As Button
    Friend WithEvents bFolder As Button
    Friend WithEvents bClose As Button
End Class
