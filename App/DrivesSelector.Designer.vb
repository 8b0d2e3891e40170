<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class DrivesSelector
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.clbDrives = New CheckedListBox()
        Me.bOK = New Button()
        Me.bCancel = New Button()
        Me.SuspendLayout()
        Me.clbDrives.CheckOnClick = True
        Me.clbDrives.Location = New Point(12, 12)
        Me.clbDrives.Name = "clbDrives"
        Me.clbDrives.Size = New Size(296, 180)
        Me.bOK.AccessibleDescription = "ok"
        Me.bOK.Location = New Point(100, 200)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New Size(100, 28)
        Me.bCancel.AccessibleDescription = "cancel"
        Me.bCancel.DialogResult = DialogResult.Cancel
        Me.bCancel.Location = New Point(208, 200)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New Size(100, 28)
        '
        'DrivesSelector
        '
        Me.AccessibleDescription = "specific_drives"
        Me.ClientSize = New Size(320, 240)
        Me.Font = New Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Controls.Add(Me.clbDrives)
        Me.Controls.Add(Me.bOK)
        Me.Controls.Add(Me.bCancel)
        Me.Name = "DrivesSelector"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents clbDrives As CheckedListBox
    Friend WithEvents bOK As Button
    Friend WithEvents bCancel As Button
End Class
