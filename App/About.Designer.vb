<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class About
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.lName = New Label()
        Me.lCopyright = New Label()
        Me.lLicenseType = New Label()
        Me.bOK = New Button()
        Me.SuspendLayout()
        Me.lName.AutoSize = True
        Me.lName.Font = New Font("Segoe UI", 12.0!, FontStyle.Bold)
        Me.lName.Location = New Point(12, 16)
        Me.lName.Name = "lName"
        Me.lCopyright.AutoSize = True
        Me.lCopyright.Location = New Point(12, 48)
        Me.lCopyright.Name = "lCopyright"
        Me.lLicenseType.Location = New Point(12, 72)
        Me.lLicenseType.Name = "lLicenseType"
        Me.lLicenseType.Size = New Size(376, 40)
        Me.bOK.AccessibleDescription = "ok"
        Me.bOK.DialogResult = DialogResult.OK
        Me.bOK.Location = New Point(288, 120)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New Size(100, 28)
        '
        'About
        '
        Me.AccessibleDescription = "about"
        Me.ClientSize = New Size(400, 160)
        Me.Font = New Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Controls.Add(Me.lName)
        Me.Controls.Add(Me.lCopyright)
        Me.Controls.Add(Me.lLicenseType)
        Me.Controls.Add(Me.bOK)
        Me.Name = "About"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lName As Label
    Friend WithEvents lCopyright As Label
    Friend WithEvents lLicenseType As Label
    Friend WithEvents bOK As Button
End Class
