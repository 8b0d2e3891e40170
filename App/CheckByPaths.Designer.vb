<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CheckByPaths
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.lPaths = New Label()
        Me.tbPaths = New TextBox()
        Me.bCheck = New Button()
        Me.bUncheck = New Button()
        Me.bClose = New Button()
        Me.SuspendLayout()
        Me.lPaths.AccessibleDescription = "paths_prompt"
        Me.lPaths.AutoSize = True
        Me.lPaths.Location = New Point(12, 12)
        Me.lPaths.Name = "lPaths"
        Me.tbPaths.Location = New Point(12, 36)
        Me.tbPaths.Multiline = True
        Me.tbPaths.Name = "tbPaths"
        Me.tbPaths.ScrollBars = ScrollBars.Both
        Me.tbPaths.Size = New Size(456, 150)
        Me.tbPaths.WordWrap = False
        Me.bCheck.AccessibleDescription = "check"
        Me.bCheck.Location = New Point(152, 196)
        Me.bCheck.Name = "bCheck"
        Me.bCheck.Size = New Size(100, 28)
        Me.bUncheck.AccessibleDescription = "uncheck"
        Me.bUncheck.Location = New Point(260, 196)
        Me.bUncheck.Name = "bUncheck"
        Me.bUncheck.Size = New Size(100, 28)
        Me.bClose.AccessibleDescription = "close"
        Me.bClose.DialogResult = DialogResult.Cancel
        Me.bClose.Location = New Point(368, 196)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New Size(100, 28)
        '
        'CheckByPaths
        '
        Me.AccessibleDescription = "check_paths"
        Me.ClientSize = New Size(480, 236)
        Me.Font = New Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Controls.Add(Me.lPaths)
        Me.Controls.Add(Me.tbPaths)
        Me.Controls.Add(Me.bCheck)
        Me.Controls.Add(Me.bUncheck)
        Me.Controls.Add(Me.bClose)
        Me.Name = "CheckByPaths"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lPaths As Label
    Friend WithEvents tbPaths As TextBox
    Friend WithEvents bCheck As Button
    Friend WithEvents bUncheck As Button
    Friend WithEvents bClose As Button
End Class
