''' <summary>
''' Checks which places a search covers and how that choice is reset and stored. The tests set the
''' main window's scope buttons, drive and type boxes and the file-and-folder list. They then run a
''' search through Modal and count the result rows. Changes to the shared Settings object are undone
''' in Finally or by a reset, since later tests read the same settings.
''' </summary>
Public Class ScopeTests

    <Fact>
    Public Sub DrivesAllAllButAndChosenAreSearched()
        Dim m = Main()
        Dim d = NewDir()
        ' Mounting a tmpfs at the folder gives it a drive entry of its own, so drive-based scopes
        ' can be aimed at it.
        Shell("mount -t tmpfs /dev/dupes " & d, AppWinStyle.Hide, True)
        Put(d, "a.mp3", "same") : Put(d, "b.mp3", "same")
        Dim s = Settings()
        Dim ex As String = s.exclude
        ' The exclude list is pipe-bounded. Every drive except the test mount is added in lower
        ' case, so "all drives" reaches only the two test files.
        s.exclude = "|"
        For Each drv As DriveInfo In DriveInfo.GetDrives()
            If drv.Name <> d Then s.exclude &= drv.Name.ToLower & "|"
        Next
        Try
            Click(m.llResetTypes)
            m.rbAll.Checked = True
            Modal(Sub() Click(m.lFind))
            Assert.Equal(2, Rows.Count)
            Click(m.lReset)
            ' With SystemDrive pointing at the mount, the default "all except system" scope skips
            ' it and finds nothing. Unchecking cbSystem below brings the two rows back.
            Environment.SetEnvironmentVariable("SystemDrive", d)
            Modal(Sub() Click(m.lFind))
            Assert.Empty(Rows)
            Click(m.cbSystem)
            Modal(Sub() Click(m.lFind))
            Assert.Equal(2, Rows.Count)
            Dim seen = Modal(Sub() Click(m.llSelDrives), Sub(f As Form)
                                                             Dim ds = CType(f, Global.DrivesSelector)
                                                             ' Pressing OK with no drive checked must be refused
                                                             ' with "Choose at least one drive." before the
                                                             ' mount's entry is checked.
                                                             Click(ds.bOK)
                                                             For i As Integer = 0 To ds.clbDrives.Items.Count - 1
                                                                 ds.clbDrives.SetItemChecked(i, ds.clbDrives.Items(i).EndsWith(" (" & d.ToUpper & ")"))
                                                             Next
                                                             Click(ds.bOK)
                                                         End Sub)
            Assert.Equal({"Specific drives", "Choose at least one drive."}, seen)
            Assert.True(m.rbSpecify.Checked)
            Assert.EndsWith(" (" & d.ToUpper & ")", m.tbDrives.Text)
            Modal(Sub() Click(m.lFind))
            Assert.Equal(2, Rows.Count)
            ' Of the two equal files, only one is left unchecked and marked "+".
            Assert.Single(Rows.Where(Function(r) r.StartsWith("+")))
        Finally
            s.exclude = ex
            Shell("umount " & d, AppWinStyle.Hide, True)
        End Try
    End Sub

    <Fact>
    Public Sub FilesAndFoldersComeByPickerAndDropAndGoByClear()
        Dim m = Main()
        Dim d = NewDir()
        Put(d, "a.mp3", "same") : Put(d, "b.mp3", "same")
        Dim e = Put(NewDir(), "e.mp3", "same")
        m.lbFF.Items.Clear() : m.lbFF.Items.Add("Drag files and folders here")
        m.rbAll.Checked = True
        Modal(Sub() Click(m.llSelFF), Sub(f As Form)
                                          ' Adding d and its upper-case form keeps a single entry
                                          ' and drops the placeholder line, so paths are compared
                                          ' without case.
                                          CType(f, Global.FFSelector).AddPaths({d, d.ToUpper})
                                          f.Close()
                                      End Sub)
        Assert.Equal({d}, m.lbFF.Items.Cast(Of String))
        Assert.True(m.rbFF.Checked)
        m.rbAll.Checked = True
        ' A drop of e and upper-case d adds only e, and like the picker it switches the scope to
        ' rbFF.
        Run(m.lbFF, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, {e, d.ToUpper}), 0, 0, 0, DragDropEffects.All, DragDropEffects.All))
        Assert.Equal({d, e}, m.lbFF.Items.Cast(Of String))
        Assert.True(m.rbFF.Checked)
        Click(m.llResetTypes)
        Modal(Sub() Click(m.lFind))
        ' a, b and e all hold "same", so the search spans both listed places and returns three
        ' rows.
        Assert.Equal(3, Rows.Count)
        Assert.Equal({"Remove all files and folders from the list?"}, Modal(Sub() Click(m.llClsFF), "No"))
        ' Answering "No" keeps both entries.
        Assert.Equal(2, m.lbFF.Items.Count)
        Modal(Sub() Click(m.llClsFF), "Yes")
        Assert.Equal(0, m.lbFF.Items.Count)
    End Sub

    <Fact>
    Public Sub ResetsRestoreTheDefaultScope()
        Dim m = Main()
        For Each reset As Action In {Sub() Click(m.lReset), Sub() Press(Keys.Control Or Keys.R)}
            m.rbAll.Checked = True : m.cbAll.Checked = True
            reset()
            Assert.True(m.rbExcept.Checked AndAlso m.cbSystem.Checked AndAlso m.cbCD.Checked AndAlso m.cbNetwork.Checked)
            Assert.True(m.cbMP3.Checked AndAlso m.cbFLAC.Checked AndAlso Not m.cbOthers.Checked)
        Next
        m.rbAll.Checked = True : m.cbCD.Checked = False
        ' llResetRes alone brings back rbExcept with cbCD checked.
        Click(m.llResetRes)
        Assert.True(m.rbExcept.Checked AndAlso m.cbCD.Checked)
    End Sub

    <Fact>
    Public Sub ScopeAndTypesAreSavedAndRestored()
        Dim m = Main()
        Dim d = NewDir()
        m.lbFF.Items.Clear() : m.lbFF.Items.Add(d) : m.rbFF.Checked = True
        ' The first cbAll click checks every type and the second clears them all, leaving only MP3
        ' and Others for the stored "|MP3|Others|".
        Click(m.cbAll) : Click(m.cbAll) : Click(m.cbMP3) : Click(m.cbOthers)
        Run(m, "SaveScanScope")
        Assert.Equal("OF|" & d, Settings.sel_res)
        Assert.Equal("|MP3|Others|", Settings.sel_types)
        Dim w = Restarted()
        Assert.True(w.rbFF.Checked AndAlso w.cbMP3.Checked AndAlso w.cbOthers.Checked AndAlso Not w.cbWAV.Checked)
        Assert.Equal({d}, w.lbFF.Items.Cast(Of String))
        ' Puts the scope back to its default for the tests that follow.
        Click(m.lReset)
    End Sub

End Class
