Module Words

    ''' <summary>
    ''' Sets the words of a window, its controls and its list columns from the keys in their
    ''' AccessibleDescription (a column's in its Tag), as Main.LoadLangText does.
    ''' </summary>
    Public Sub SetWords(ByVal c As Control)
        If c.AccessibleDescription IsNot Nothing Then c.Text = GetWord(c.AccessibleDescription)
        If TypeOf c Is ListView Then
            For Each ch As ColumnHeader In CType(c, ListView).Columns
                ch.Text = GetWord(ch.Tag.ToString)
            Next
        End If
        For Each s As Control In c.Controls
            SetWords(s)
        Next
    End Sub

End Module
