''' <summary>
''' Runs whole searches from the main window and checks what they group, what they refuse and how
''' they can be paused. A search first validates the scope and type choices, then shows a results
''' window whose rows are read back. Within a group, one row is left unchecked and marked "+". While
''' a search runs, lFind.Tag reads "F"; after a pause it reads "P", and once results show it reads
''' "S". Its text switches between Pause and Continue.
''' </summary>
Public Class SearchTests

    <Fact>
    Public Sub FindGroupsEqualFilesAndKeepsOneOfEach()
        Dim d = NewDir()
        ' Only a.mp3 and sub/b.mp3 are duplicate audio: c.mp3 differs, d.txt is not an audio type,
        ' and e.mp3 is held open with no sharing during the search.
        Put(d, "a.mp3", "same") : Put(d, "sub/b.mp3", "same") : Put(d, "c.mp3", "diff") : Put(d, "d.txt", "same")
        File.SetLastWriteTime(d & "/a.mp3", #1/1/2020#) : File.SetLastWriteTime(d & "/sub/b.mp3", #1/1/2020#)
        ' The locked e.mp3 must raise no message; the only window seen is the results.
        Using New FileStream(Put(d, "sub/e.mp3", "lock"), FileMode.Open, FileAccess.Write, FileShare.None)
            Assert.Equal({"Duplicate audio files"}, FindIn(d))
        End Using
        ' a.mp3 and sub/b.mp3 carry the same date, and a.mp3 is the one left unchecked.
        Assert.Equal({"+" & d & "/a.mp3", d & "/sub/b.mp3"}, Rows())
        ' Two 4-byte files give 8 bytes in one group.
        Assert.StartsWith("8 bytes, 2 duplicate audio files, 1 group", Forms.Result.lSFound.Text)
        Assert.Equal("S", Main.lFind.Tag)
    End Sub

    <Fact>
    Public Sub FindAsksForAChoiceFirst()
        Dim m = Main()
        Click(m.llResetTypes)
        m.lbFF.Items.Clear()
        m.rbFF.Checked = True
        ' Each attempt trips one missing choice in turn: an empty list with rbFF, then no drives
        ' with rbSpecify, then no types after cbAll is clicked twice. F5 and lVirtual reach these
        ' checks as lFind does.
        Assert.Equal({"Add at least one file or folder."}, Modal(Sub() Press(Keys.F5)))
        m.tbDrives.Text = ""
        m.rbSpecify.Checked = True
        Assert.Equal({"Choose at least one drive."}, Modal(Sub() Click(m.lVirtual)))
        Click(m.cbAll) : Click(m.cbAll)
        Assert.Equal({"Choose at least one file type."}, Modal(Sub() Click(m.lFind)))
        Click(m.llResetTypes)
    End Sub

    <Fact>
    Public Sub PauseContinueAndCloseDuringASearch()
        Dim m = Main()
        Dim d = NewDir()
        ' 301 folders each get a file with unique three-digit content, and x.mp3 copies "000". The
        ' search takes long enough to interrupt, yet ends with exactly one pair.
        For i As Integer = 0 To 300
            Put(d, i & "/" & i & ".mp3", i.ToString("000"))
        Next
        Put(d, "x.mp3", "000")
        Dim steps As New List(Of String)
        Dim t As New Timer With {.Interval = 10}
        ' The timer ticks inside the modal search loop. It pauses once the tag is "F", then tries
        ' to close the window, which is answered "No" and leaves the search paused with tag "P".
        ' Finally it continues the search.
        AddHandler t.Tick, Sub()
                               If steps.Count = 0 AndAlso m.lFind.Tag = "F" Then
                                   steps.Add("pause") : Click(m.lFind) : steps.Add(m.lFind.Text)
                               ElseIf steps.Count = 2 Then
                                   steps.Add("close") : m.Close() : steps.Add(m.lFind.Tag)
                               ElseIf steps.Count = 4 Then
                                   t.Stop() : Click(m.lFind) : steps.Add(m.lFind.Text)
                               End If
                           End Sub
        t.Start()
        Dim seen = FindIn(d, "No")
        Assert.Equal({"pause", "Continue", "close", "P", "Pause"}, steps)
        Assert.Equal({"A search is running. Stop it and close?", "Duplicate audio files"}, seen)
        Assert.True(m.Visible)
        Assert.Equal(2, Rows.Count)
    End Sub

    <Fact>
    Public Sub TypeBoxesFollowAllAndReset()
        Dim m = Main()
        Click(m.llResetTypes)
        ' From the reset set, one cbAll click checks every box and the next clears them all.
        Click(m.cbAll)
        Assert.True(m.cbMP3.Checked AndAlso m.cbOthers.Checked AndAlso m.cbAll.Checked)
        Click(m.cbAll)
        Assert.False(m.cbMP3.Checked OrElse m.cbOthers.Checked)
        Click(m.llResetTypes)
        Click(m.cbOthers)
        ' Adding Others to the reset set is expected to check cbAll as well.
        Assert.True(m.cbAll.Checked)
        Click(m.llResetTypes)
        Assert.True(m.cbMP3.Checked AndAlso m.cbFLAC.Checked)
        Assert.False(m.cbOthers.Checked OrElse m.cbAll.Checked)
    End Sub

    <Fact>
    Public Sub OthersFindsATypeAddedInTheTypesManager()
        Dim m = Main()
        Dim d = NewDir()
        Put(d, "a.xyz", "same") : Put(d, "b.xyz", "same") : Put(d, "c.txt", "same")
        Dim seen = Modal(Sub() Click(m.llTypesManager), Sub(f As Form)
                                                   Dim t = CType(f, Global.Types)
                                                   Click(t.bAdd)
                                                   ' The first bAdd with empty fields is refused. The
                                                   ' extension ".XYZ" is then stored as "xyz", in lower
                                                   ' case and without the dot.
                                                   t.tbName.Text = "XYZ" : t.tbExts.Text = ".XYZ"
                                                   Click(t.bAdd) : Click(t.bOK)
                                               End Sub, "OK")
        Assert.Equal({"Types manager...", "Enter a name and at least one extension."}, seen)
        Assert.EndsWith("|XYZ::xyz", Settings.types)
        Click(m.llResetTypes) : Click(m.cbOthers)
        m.lbFF.Items.Clear() : m.lbFF.Items.Add(d) : m.rbFF.Checked = True
        Modal(Sub() Click(m.lFind))
        ' c.txt also holds "same" but is not of the new type, so only the two .xyz files are
        ' found.
        Assert.Equal({d & "/a.xyz", d & "/b.xyz"}, Rows.Select(Function(r) r.TrimStart("+"c)).OrderBy(Function(r) r))
        Assert.Single(Rows.Where(Function(r) r.StartsWith("+")))
    End Sub

End Class
