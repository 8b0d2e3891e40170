''' <summary>
''' Lets the user pick several files or one folder through standard dialogs. The chosen paths go to
''' AddPaths, which appends the new ones to Main.lbFF and switches Main to the free-form scope.
''' </summary>
Public Class FFSelector

    Private Sub FFSelector_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible Then SetWords(Me)
    End Sub

    Private Sub Buttons_Click(sender As Object, e As EventArgs) Handles bFiles.Click, bFolder.Click
        If sender Is bFiles Then
            Using d As New OpenFileDialog With {.Multiselect = True}
                If d.ShowDialog(Me) = DialogResult.OK Then AddPaths(d.FileNames)
            End Using
        Else
            Using d As New FolderBrowserDialog
                If d.ShowDialog(Me) = DialogResult.OK Then AddPaths(New String() {d.SelectedPath})
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Adds the paths not yet listed in Main.lbFF (ignoring case, as lbFF_DragDrop does), and
    ''' drops the sup_drag hint.
    ''' </summary>
    Friend Sub AddPaths(ByVal paths() As String)
        Dim added As Boolean = False
        With Main.lbFF.Items
            ' The hint is recognised only when it is the sole item and its text equals the
            ' sup_drag word in the current language.
            If .Count = 1 AndAlso .Item(0).ToString = GetWord("sup_drag") Then .Clear()
            For Each p As String In paths
                Dim known As Boolean = False
                For Each itm As Object In Main.lbFF.Items
                    ' Paths are compared ignoring case, so "c:\a.mp3" is not added when "C:\A.mp3"
                    ' is listed. A path repeated within paths is added once, because the earlier
                    ' copy is already in the list.
                    If p.ToLower = itm.ToString.ToLower Then known = True
                Next
                If Not known Then .Add(p) : added = True
            Next
        End With
        ' rbFF is selected only when at least one new path was added.
        If added Then Main.rbFF.Checked = True
    End Sub

End Class
