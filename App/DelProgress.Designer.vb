<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class DelProgress
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.lDelFile = New Label()
        Me.lDelCount = New Label()
        Me.bClose = New Button()
        Me.SuspendLayout()
        Me.lDelFile.Location = New Point(12, 12)
        Me.lDelFile.Name = "lDelFile"
        Me.lDelFile.Size = New Size(456, 96)
        Me.lDelCount.AutoSize = True
        Me.lDelCount.Location = New Point(12, 116)
        Me.lDelCount.Name = "lDelCount"
        Me.bClose.AccessibleDescription = "close"
        Me.bClose.DialogResult = DialogResult.OK
        Me.bClose.Location = New Point(368, 140)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New Size(100, 28)
        '
        'DelProgress
        '
        Me.AccessibleDescription = "deleting"
        Me.ClientSize = New Size(480, 180)
        Me.Font = New Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ControlBox = False
        Me.Controls.Add(Me.lDelFile)
        Me.Controls.Add(Me.lDelCount)
        Me.Controls.Add(Me.bClose)
        Me.Name = "DelProgress"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lDelFile As Label
    Friend WithEvents lDelCount As Label
    Friend WithEvents bClose As Button
End Class
