Public Class About

    Private Sub About_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' VisibleChanged also fires on hiding, and that case does nothing.
        If Not Visible Then Exit Sub
        SetWords(Me)
        lName.Text = EFN & " v" & MAIN_VER & " (" & BUILD_VER & ")"
        lCopyright.Text = "Copyright © " & copyright
        DisplayLicense(Me)
    End Sub

End Class
