''' <summary>
''' Lets the user mark rows of Result's list by folder prefix: each non-blank line of tbPaths
''' becomes a trimmed, lower-cased prefix, and bCheck or bUncheck sets the checkbox of every row
''' whose folder column matches one.
''' </summary>
Public Class CheckByPaths

    Private Sub CheckByPaths_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible Then SetWords(Me)
    End Sub

    ''' <summary>
    ''' Checks or unchecks the rows of Result whose folder starts with one of the paths.
    ''' </summary>
    Private Sub Buttons_Click(sender As Object, e As EventArgs) Handles bCheck.Click, bUncheck.Click
        Dim paths As New List(Of String)
        For Each l As String In tbPaths.Lines
            If l.Trim.Length > 0 Then paths.Add(l.Trim.ToLower)
        Next
        If paths.Count < 1 Then
            MsgBox(GetWord("no_path"), MsgBoxStyle.Information)
            Exit Sub
        End If
        For Each lvi As ListViewItem In Result.tlv.Items
            For Each p As String In paths
                ' Both sides are lower-cased, so prefix "d:\music" matches folder "D:\Music\Old".
                ' Rows matching no prefix keep their current state.
                If lvi.SubItems(1).Text.ToLower.StartsWith(p) Then lvi.Checked = sender Is bCheck
            Next
        Next
    End Sub

End Class
