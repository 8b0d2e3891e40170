Imports System.IO

Public Class Result

    ''' <summary>
    ''' The last result: a group key and a path, one file a line.
    ''' </summary>
    Friend Shared ReadOnly Property LastFile As String
        Get
            ' The file sits in the per-user local application data folder, so each user keeps a
            ' separate last result.
            Return Path.Combine(Application.LocalUserAppDataPath, "last_result.txt")
        End Get
    End Property

    Private Sub Result_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        SetWords(Me)
        ' A window opened for a new search saves finalResult at once, replacing the previous file.
        ' Each line is the key, a tab, then the path, so a group of three files writes three lines
        ' with the same key.
        If Not loadFromMain Then
            Dim lines As New List(Of String)
            For Each g As KeyValuePair(Of String, List(Of String)) In finalResult
                For Each p As String In g.Value
                    lines.Add(g.Key & vbTab & p)
                Next
            Next
            File.WriteAllLines(LastFile, lines)
        Else
            ' The flag is cleared here, so the next time the window is shown without it set, it
            ' saves instead of loading.
            loadFromMain = False
            Text = GetWord("load_result")
            tlv.Items.Clear()
            lSScanned.Text = String.Empty : lSFound.Text = String.Empty : lSDone.Text = String.Empty
            ' BeginInvoke runs LoadLast after this handler returns. The window is therefore shown
            ' with an empty list and blank status labels before the file is read.
            BeginInvoke(New MethodInvoker(AddressOf LoadLast))
        End If
    End Sub

    ''' <summary>
    ''' Reads the last result back into finalResult, without the files that no longer exist and
    ''' the groups left with fewer than two, and lists it.
    ''' </summary>
    Private Sub LoadLast()
        If Not File.Exists(LastFile) Then
            MsgBox(GetWord("no_last_result"), MsgBoxStyle.Information)
            Close()
            Exit Sub
        End If
        ' A file deleted since the save is skipped. Groups are rebuilt by key in the order in
        ' which the lines appear.
        For Each l As String In File.ReadAllLines(LastFile)
            Dim kp() As String = l.Split(vbTab)
            If File.Exists(kp(1)) Then
                If Not finalResult.ContainsKey(kp(0)) Then finalResult.Add(kp(0), New List(Of String))
                finalResult(kp(0)).Add(kp(1))
            End If
        Next
        ' The keys are copied first because removing entries while enumerating the dictionary
        ' itself would throw. For example, a group saved with three paths, two of which are now
        ' gone, keeps one path and is dropped.
        For Each k As String In New List(Of String)(finalResult.Keys)
            If finalResult(k).Count < 2 Then finalResult.Remove(k)
        Next

        ' Listed as lFind_Click lists a search: same columns, colour and Tag.
        Dim dupBG As Boolean = False
        Dim total, filesize As Long
        tlv.BeginUpdate()
        For Each g As KeyValuePair(Of String, List(Of String)) In finalResult
            ' The size comes from the key with its last five characters cut off. For example, a
            ' key of "1048576" followed by five more characters gives 1048576, and every file in
            ' the group is shown with that size.
            filesize = CLng(g.Key.Substring(0, g.Key.Length - 5))
            For Each p As String In g.Value
                Dim myFile As IWshRuntimeLibrary.File = New IWshRuntimeLibrary.FileSystemObject().GetFile(p)
                Dim lvi As ListViewItem = tlv.Items.Add(myFile.Name)
                lvi.Name = p
                If dupBG Then lvi.ForeColor = Color.FromArgb(4, 165, 240)
                lvi.SubItems.AddRange(New String() {myFile.ParentFolder.Path, IntelligentSize(filesize), myFile.Type, _
                    myFile.DateCreated.ToString, myFile.DateLastModified.ToString})
                lvi.Tag = New Dictionary(Of String, String) From {{"key", g.Key}, {"path", p}, {"size", filesize.ToString}}
                total += filesize
            Next
            dupBG = Not dupBG
        Next
        tlv.EndUpdate()
        ' The status reads the total size, the row count and the group count. The singular word is
        ' used only when there is exactly one group.
        lSFound.Text = IntelligentSize(total) & ", " & Format(tlv.Items.Count, "#,0") & " " & GetWord("dup_aud") & ", " & _
            Format(finalResult.Count, "#,0") & " " & GetWord(If(finalResult.Count = 1, "group", "groups"))
    End Sub

    Private Sub bDelete_Click(sender As Object, e As EventArgs) Handles bDelete.Click
        If tlv.CheckedItems.Count < 1 Then
            MsgBox(GetWord("none_checked"), MsgBoxStyle.Information)
        ElseIf MsgBox(GetWord("ask_delete"), MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' The deletion window opens only after the user answers Yes.
            DelProgress.ShowDialog(Me)
        End If
    End Sub

    Private Sub bCheckPaths_Click(sender As Object, e As EventArgs) Handles bCheckPaths.Click
        CheckByPaths.ShowDialog(Me)
    End Sub

End Class
