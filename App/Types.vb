''' <summary>
''' Edits the file types kept in My.Settings.types. Add and Remove change only the list on screen.
''' OK joins the rows back into the setting, saves it and calls UpdateExts, as startup does, so the
''' new extensions take effect. Closing the window any other way discards the edits.
''' </summary>
Public Class Types

    ''' <summary>
    ''' Lists My.Settings.types: entries name:description:extensions joined by "|".
    ''' </summary>
    Private Sub Types_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        SetWords(Me)
        lvTypes.Items.Clear()
        For Each entry As String In My.Settings.types.Split("|"c)
            lvTypes.Items.Add(New ListViewItem(entry.Split(":"c)))
        Next
    End Sub

    Private Sub bAdd_Click(sender As Object, e As EventArgs) Handles bAdd.Click
        ' Extensions are stored separated by dots. For example, "MP3, WAV" becomes "mp3, wav",
        ' then "mp3. wav", then "mp3.wav" once the spaces and the outer dots are removed.
        Dim exts As String = tbExts.Text.ToLower.Replace(",", ".").Replace(" ", "").Trim("."c)
        ' A blank name, or an extension field that becomes empty after this cleanup, is refused.
        If tbName.Text.Trim.Length < 1 OrElse exts.Length < 1 Then
            MsgBox(GetWord("type_missing"), MsgBoxStyle.Information)
            Exit Sub
        End If
        lvTypes.Items.Add(New ListViewItem(New String() {tbName.Text.Trim, tbDesc.Text.Trim, exts}))
        tbName.Clear() : tbDesc.Clear() : tbExts.Clear()
    End Sub

    Private Sub bRemove_Click(sender As Object, e As EventArgs) Handles bRemove.Click
        For Each lvi As ListViewItem In lvTypes.SelectedItems
            lvTypes.Items.Remove(lvi)
        Next
    End Sub

    Private Sub bOK_Click(sender As Object, e As EventArgs) Handles bOK.Click
        Dim entries As New List(Of String)
        For Each lvi As ListViewItem In lvTypes.Items
            ' An empty description still keeps both colons, as in "Audio::mp3.wav".
            entries.Add(lvi.Text & ":" & lvi.SubItems(1).Text & ":" & lvi.SubItems(2).Text)
        Next
        My.Settings.types = String.Join("|", entries)
        My.Settings.Save()
        UpdateExts()
        Close()
    End Sub

End Class
