' Runs the duplicate audio search behind the find button, and also handles the main form's
' location radio buttons and language menu. A click on lFind drives a small state kept in
' lFind.Tag: "S" is idle, "F" is running and "P" is paused. From idle, a click checks the options,
' scans the chosen drives, folders or files into ScannedResult, and compares groups of more than
' one path into ComparedResult. It then sorts those into finalResult, loads them into Result.tlv
' and shows the Result form modally. Active time is added up across pauses through _startTime and
' _seconds, and RestoreMainUI puts the button back to idle on each early exit and before the
' results open.
Imports IWshRuntimeLibrary
Imports System.IO

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    Private Sub lFind_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lFind.Click

        ' Error handling depends on where the program runs from: when the start path ends in
        ' Debug, errors are raised normally; otherwise each failing statement is skipped and the
        ' handler goes on with the next one.
        If Not startPath Like "*Debug" Then On Error Resume Next


        ' The tag holds the button's state: "F" means a search is running, so this click pauses
        ' it; "P" means paused, so it resumes; anything else, including the idle "S", starts a new
        ' search.
        Select Case lFind.Tag.ToString
            Case "F"
                'set to continue
                lVirtual.Image = My.Resources.continue128
                tt.SetToolTip(lFind, GetWord("continue_tip"))
                tt.SetToolTip(lVirtual, GetWord("continue_tip"))
                lFind.Text = GetWord("cont")
                lFind.Tag = "P"

                ' Only time spent running is counted: for example, 10 seconds of running before a
                ' pause adds 10 here, and after a resume the next stretch is measured from the new
                ' _startTime.
                _seconds = _seconds + Math.Abs(DateDiff(DateInterval.Second, _startTime, Now))

            Case "P"
                'set to pause
                lVirtual.Image = My.Resources.pause128
                tt.SetToolTip(lFind, GetWord("pause_tip"))
                tt.SetToolTip(lVirtual, GetWord("pause_tip"))
                lFind.Text = GetWord("pause")
                lFind.Tag = "F"

                ' Restarting the clock here keeps the paused time out of the total that is added
                ' up later.
                _startTime = Now

            ' A new search needs at least one file type and a target for the chosen mode; each
            ' failed check shows a message and returns the UI to idle before leaving.
            Case Else

                '---validate types to be looked for---

                If cbMP3.Checked = False AndAlso _
                cbWMA.Checked = False AndAlso _
                cbWAV.Checked = False AndAlso _
                cbM4A.Checked = False AndAlso _
                cbIFF.Checked = False AndAlso _
                cbMOD.Checked = False AndAlso _
                cbCDA.Checked = False AndAlso _
                cbAPE.Checked = False AndAlso _
                cbOGG.Checked = False AndAlso _
                cbMIDI.Checked = False AndAlso _
                cbAIFF.Checked = False AndAlso _
                cbReal.Checked = False AndAlso _
                cbFLAC.Checked = False AndAlso _
                cbOthers.Checked = False Then
                    MsgBox(GetWord("sel_type1"), MsgBoxStyle.Information)
                    RestoreMainUI()
                    Exit Sub
                End If


                '---validate scan criteria---

                If rbSpecify.Checked Then
                    ' Only the text box is checked here; the scan itself walks selectedDrives, not
                    ' the text.
                    If tbDrives.Text.Length < 1 Then
                        MsgBox(GetWord("sel_drive1"), MsgBoxStyle.Information)
                        RestoreMainUI()
                        Exit Sub
                    End If
                ElseIf rbFF.Checked Then
                    If lbFF.Items.Count < 1 Then
                        MsgBox(GetWord("sel_ff1"), MsgBoxStyle.Information)
                        RestoreMainUI()
                        Exit Sub
                    End If
                End If


                '---start search---

                Me.Enabled = False

                'set to pause
                lVirtual.Image = My.Resources.pause128
                tt.SetToolTip(lVirtual, GetWord("pause_tip"))
                lFind.Text = GetWord("pause")
                tt.SetToolTip(lFind, GetWord("pause_tip"))
                ' From this point on, a click on the button goes to the pause branch.
                lFind.Tag = "F"

                'disable unnecessary controls
                SetEnabled(False)
                pProgress.Visible = True        'show progress
                lProgText.Text = String.Empty
                lProgText.Width = 0

                ' The form is disabled only while the controls are switched over, and is enabled
                ' again before the long scan starts.
                Me.Enabled = True


                '---clear previous results---
                ScannedResult.Clear()       'in case of existing results from earlier scan
                ' All result collections and totals are reset so a second search in the same
                ' session does not add to the first one's figures.
                ComparedResult.Clear()
                finalResult.Clear()
                Result.tlv.Items.Clear()
                scannedFolders = 0
                scannedFiles = 0
                scannedSize = 0
                dupSize = 0


                '---start scanning---
                _startTime = Now          'get start time
                ' _seconds is reset here because the pause and resume branches add to it during
                ' this run.
                _seconds = 0

                lPrompt.Text = GetWord("start_scan")

                lProgText.Text = "1/8"
                ' The bar width marks the stage reached out of eight: for a bar 400 pixels wide,
                ' the stages 1/8, 3/8, 5/8 and 7/8 give widths of 50, 150, 250 and 350.
                lProgText.Width = pProgress.Width / 4 * 0.5

                If rbSpecify.Checked Then
                    '--by specific drive(s)

                    For Each drv As String In selectedDrives
                        ' Drives that are not ready, such as an empty optical drive, are skipped,
                        ' and their size is not counted.
                        Dim diMyDrive As New DriveInfo(drv)
                        If diMyDrive.IsReady Then
                            ' For a drive, the scanned size is its used space, total minus free,
                            ' not the size of the files actually matched.
                            scannedSize += (diMyDrive.TotalSize - diMyDrive.TotalFreeSpace)  'add driver used size
                            ScanFiles(drv, True)        'will always scan subfolders by design
                        End If
                    Next

                ElseIf rbFF.Checked Then
                    '--free form: files & locations

                    Dim scanLocations As New List(Of String)
                    ' scanLocations holds distinct lower-cased folders and is used only for
                    ' counting: the folders of listed files plus the listed folders themselves.
                    Dim folderCount As Integer = 0

                    For Each f As Object In lbFF.Items
                        If FileIO.FileSystem.FileExists(f.ToString) Then
                            Dim parentDir As String = New FileInfo(f.ToString).DirectoryName
                            If Not scanLocations.Contains(parentDir.ToLower) Then scanLocations.Add(parentDir.ToLower)
                        ElseIf FileIO.FileSystem.DirectoryExists(f.ToString) Then
                            If Not scanLocations.Contains(f.ToString.ToLower) Then scanLocations.Add(f.ToString.ToLower)
                            'count folders here
                            folderCount += 1
                        End If
                    Next
                    ' This adds the parent folders of listed files that are not also listed
                    ' folders; for example, two files in C:\a plus the folder C:\b give 2
                    ' locations minus 1 folder, which adds 1.
                    scannedFolders += (scanLocations.Count - folderCount)

                    'scan locations
                    For Each l As Object In lbFF.Items
                        If FileIO.FileSystem.DirectoryExists(l.ToString) Then
                            'scan folders

                            Dim fso As New FileSystemObject()
                            Dim objFolder As Folder = fso.GetFolder(l.ToString)
                            ' Folder sizes come from FileSystemObject, and only listed folders add
                            ' to the scanned size in this loop.
                            scannedSize += CLng(objFolder.Size)
                            ' Listed folders follow the subfolders setting, while whole drives are
                            ' always scanned with subfolders.
                            ScanFiles(l.ToString, My.Settings.subfolders)

                        ElseIf FileIO.FileSystem.FileExists(l.ToString) Then
                            'scan files

                            ScanFile(l.ToString)

                        End If
                    Next

                Else
                    '--all or all but

                    Dim drives() As DriveInfo = DriveInfo.GetDrives()
                    ' SystemDrive holds a value such as "C:", so the first two characters of the
                    ' system drive and of a drive name like "C:\" are compared without regard to
                    ' case.
                    Dim sysDrive As String = Environment.GetEnvironmentVariable("SystemDrive")
                    For Each d As DriveInfo In drives
                        If d.IsReady Then
                            If rbAll.Checked Then
                                '---all

                                scannedSize += (d.TotalSize - d.TotalFreeSpace)
                                ScanFiles(d.Name, True)
                            ElseIf rbExcept.Checked Then
                                '---all but

                                If cbSystem.Checked Then
                                    ' GoTo NextDrive skips this drive and goes straight to the
                                    ' next one in the loop.
                                    If d.Name.ToLower.Substring(0, 2) = sysDrive.ToLower.Substring(0, 2) Then GoTo NextDrive
                                End If
                                If cbCD.Checked Then
                                    If d.DriveType = DriveType.CDRom Then GoTo NextDrive
                                End If
                                If cbNetwork.Checked Then
                                    If d.DriveType = DriveType.Network Then GoTo NextDrive
                                End If
                                scannedSize += (d.TotalSize - d.TotalFreeSpace)
                                ScanFiles(d.Name, True)
                            End If
                        End If
NextDrive:
                    Next

                End If
                lPrompt.Text = GetWord("finish_scan")


                '---start comparing---

                lPrompt.Text = GetWord("start_comp")

                lProgText.Text = "3/8: " & GetWord("comparing_1")
                lProgText.Width = pProgress.Width / 4 * 1.5

                Dim rowNum As Integer = 0
                ' Only groups that hold two or more paths can contain duplicates, so single-path
                ' entries are never compared.
                For Each item As KeyValuePair(Of Long, List(Of String)) In ScannedResult
                    If item.Value.Count > 1 Then
                        ' The prompt is updated only for every 26th compared group (the 1st, 27th,
                        ' 53rd and so on), which keeps label redraws rare during a long compare.
                        If rowNum Mod 26 = 0 Then lPrompt.Text = GetWord("comparing") & item.Value(0) & " | " _
                        & item.Value(1) & "..."
                        CompareFiles(item)
                        rowNum += 1
                    End If
                Next
                ' The scan groups are not read again after comparing, so they are cleared here.
                ScannedResult.Clear()
                lPrompt.Text = GetWord("finish_comp")


                '---sort results---

                lPrompt.Text = GetWord("sort_result")

                lProgText.Text = "5/8: " & GetWord("sorting")
                lProgText.Width = pProgress.Width / 4 * 2.5

                ' finalResult takes its order from DescComparer, and the groups are loaded into
                ' the list in that order.
                finalResult = New SortedDictionary(Of String, List(Of String))(ComparedResult, New DescComparer)

                ComparedResult.Clear()


                '---output results---

                lPrompt.Text = GetWord("load_result2")

                lProgText.Text = "7/8: " & GetWord("loading")
                lProgText.Width = (pProgress.Width / 4 * 3.5)

                ' dupBG flips after each group, so every other group is drawn in blue, making
                ' group boundaries visible.
                Dim dupBG As Boolean = False
                ' When smart select is on, this gathers one path per group; those rows stay
                ' unchecked while every other row is checked.
                Dim keptPaths As List(Of String) = New List(Of String)           'by default, unchecked files
                Dim lvi As ListViewItem
                Dim myFile As IWshRuntimeLibrary.File
                Dim filesize As Long

                ' BeginUpdate stops the list from repainting while the rows are added; EndUpdate
                ' below must be reached to show them.
                Result.tlv.BeginUpdate()        'disable UI repainting, decreasing loading time

                For Each i As KeyValuePair(Of String, List(Of String)) In finalResult
                    '---dup: changing forecolor at each and every group of same-size files

                    Dim tmpCDate As DateTime = Nothing              'none of below can be null for comparison
                    ' A parent folder path is never empty, so a path length of 0 marks the first
                    ' file of the group in smart mode.
                    Dim tmpPathLen As Integer = 0
                    Dim tmpNameLen As Integer = 0
                    Dim tmpPath As String = String.Empty            'default value of below
                    For Each p As String In i.Value
                        '---duplicated Titles

                        Dim fso As New FileSystemObject
                        ' A file gone since comparing is left out, not shown with another file's details.
                        myFile = Nothing
                        myFile = fso.GetFile(p)
                        If myFile Is Nothing Then Continue For

                        ' Smart select compares each file with the current candidate in a fixed
                        ' order: creation date first, then parent path length, then name length. A
                        ' later rule is used only when all earlier ones tie. For example, if B was
                        ' created after A and created is "E", A stays the candidate; the path and
                        ' name rules are not consulted, because the dates differ.
                        If My.Settings.smart Then
                            '---smart select duplicates

                            If tmpPathLen = 0 Then
                                '---1st round

                                tmpCDate = myFile.DateCreated
                                tmpPathLen = myFile.ParentFolder.Path.Length
                                tmpNameLen = myFile.Name.Length
                                tmpPath = p
                            ElseIf Date.Compare(myFile.DateCreated, tmpCDate) > 0 Then  'ie later than current
                                If My.Settings.created = "L" Then   'select later
                                    tmpCDate = myFile.DateCreated
                                    tmpPathLen = myFile.ParentFolder.Path.Length
                                    tmpNameLen = myFile.Name.Length
                                    tmpPath = p
                                End If
                            ElseIf Date.Compare(myFile.DateCreated, tmpCDate) < 0 Then  'ie earlier than current
                                If My.Settings.created = "E" Then   'select earlier
                                    tmpCDate = myFile.DateCreated
                                    tmpPathLen = myFile.ParentFolder.Path.Length
                                    tmpNameLen = myFile.Name.Length
                                    tmpPath = p
                                End If
                            ElseIf myFile.ParentFolder.Path.Length < tmpPathLen Then    'current path shorter
                                If My.Settings.path = "S" Then      'select shorter
                                    tmpCDate = myFile.DateCreated
                                    tmpPathLen = myFile.ParentFolder.Path.Length
                                    tmpNameLen = myFile.Name.Length
                                    tmpPath = p
                                End If
                            ElseIf myFile.ParentFolder.Path.Length > tmpPathLen Then    'current path longer
                                If My.Settings.path = "L" Then      'select longer
                                    tmpCDate = myFile.DateCreated
                                    tmpPathLen = myFile.ParentFolder.Path.Length
                                    tmpNameLen = myFile.Name.Length
                                    tmpPath = p
                                End If
                            ElseIf myFile.Name.Length < tmpNameLen Then    'current name shorter
                                If My.Settings.name = "S" Then      'select shorter
                                    tmpCDate = myFile.DateCreated
                                    tmpPathLen = myFile.ParentFolder.Path.Length
                                    tmpNameLen = myFile.Name.Length
                                    tmpPath = p
                                End If
                            ElseIf myFile.Name.Length > tmpNameLen Then    'current name longer
                                If My.Settings.name = "L" Then      'select longer
                                    tmpCDate = myFile.DateCreated
                                    tmpPathLen = myFile.ParentFolder.Path.Length
                                    tmpNameLen = myFile.Name.Length
                                    tmpPath = p
                                End If
                            End If
                        End If

                        ' The key is set to the full path, so the lookup Result.tlv.Items(p2)
                        ' below finds the row by path.
                        lvi = Result.tlv.Items.Add(myFile.Name)

                        '---add Key as its less likely to have duplicate filenames but
                        'almost impossible to have identical file names on the same path or not
                        '(NTFS: filename could contain colons (:) following with anything

                        lvi.Name = p

                        ' Rows in alternate groups get the blue text; the other groups keep the
                        ' default colour.
                        If dupBG = True Then lvi.ForeColor = Color.FromArgb(4, 165, 240)

                        lvi.SubItems.Add(myFile.ParentFolder.Path)

                        ' Each group key ends in five characters that are not part of the size;
                        ' for example, a key of "1048576" followed by five characters gives
                        ' 1048576 bytes.
                        filesize = CLng(i.Key.Substring(0, i.Key.Length - 5))
                        lvi.SubItems.Add(IntelligentSize(filesize))
                        ' The total grows for every row, including the copy that smart select
                        ' keeps, so it counts all listed files in each group.
                        dupSize += filesize

                        lvi.SubItems.Add(myFile.Type)
                        lvi.SubItems.Add(myFile.DateCreated.ToString)
                        lvi.SubItems.Add(myFile.DateLastModified.ToString)
                        ' The row tag keeps the group key, the path and the size as text so other
                        ' code can read them without parsing the columns.
                        Dim lviTag As New Dictionary(Of String, String)
                        lviTag.Add("key", i.Key)
                        lviTag.Add("path", p)
                        lviTag.Add("size", filesize.ToString)
                        lvi.Tag = lviTag

                        ' In smart mode, each row starts checked, and the kept path of each group
                        ' is unchecked after the loop.
                        If My.Settings.smart Then lvi.Checked = True

                    Next
                    dupBG = Not dupBG

                    If My.Settings.smart Then keptPaths.Add(tmpPath)
                Next

                If My.Settings.smart Then
                    For Each p2 As String In keptPaths
                        ' If a file was left out of a group, tmpPath may still hold an empty
                        ' string or an earlier path; the lookup uses whatever was stored.
                        Result.tlv.Items(p2).Checked = False
                    Next
                End If

                ' Repainting resumes once all rows and checks are set; the sound that follows
                ' plays only if the play_sound file exists and the tag has not already gone back
                ' to "S".
                Result.tlv.EndUpdate()          're-enable repainting

                'play sound on complete
                If FileIO.FileSystem.FileExists(My.Settings.play_sound) AndAlso _
                lFind.Tag.ToString <> "S" Then My.Computer.Audio.Play(My.Settings.play_sound)
                lPrompt.Text = GetWord("done")

                lProgText.Text = "100%: " & GetWord("done")
                lProgText.Width = pProgress.Width


                '---overview results---
                With Result

                    Dim fileWord, folderWord, groupWord As String
                    ' Singular words are used only for exactly 1; 0 and 2 or more take the plural.
                    If scannedFiles = 1 Then
                        fileWord = GetWord("file1")
                    Else
                        fileWord = GetWord("files")
                    End If
                    If scannedFolders = 1 Then
                        folderWord = GetWord("folder")
                    Else
                        folderWord = GetWord("folders")
                    End If
                    If finalResult.Count = 1 Then
                        groupWord = GetWord("group")
                    Else
                        groupWord = GetWord("groups")
                    End If

                    .lSScanned.Text = IntelligentSize(scannedSize) & ", " & Format(scannedFiles, "#,0") & " " & fileWord & _
                        ", " & Format(scannedFolders, "#,0") & " " & folderWord

                    ' The duplicate count is the number of rows in the list, and the group count
                    ' is the number of entries in finalResult.
                    .lSFound.Text = IntelligentSize(dupSize) & ", " & Format(.tlv.Items.Count, "#,0") & " " & _
                        GetWord("dup_aud") & ", " & Format(finalResult.Count, "#,0") & " " & groupWord
                    _seconds += Math.Abs(DateDiff(DateInterval.Second, _startTime, Now))

                    ' For example, 0 seconds and 5 seconds use did_time2, exactly 1 uses did_time,
                    ' 60 to 62 use the fixed did_time3 text, and 90 shows as 1.5 followed by
                    ' did_time4.
                    If _seconds < 1 Then
                        .lSDone.Text = _seconds & GetWord("did_time2")
                    ElseIf _seconds < 2 Then
                        .lSDone.Text = _seconds & GetWord("did_time")
                    ElseIf _seconds < 60 Then
                        .lSDone.Text = _seconds & GetWord("did_time2")
                    ElseIf _seconds < 63 Then
                        .lSDone.Text = GetWord("did_time3")
                    Else
                        .lSDone.Text = Format((_seconds / 60), "#.#") & GetWord("did_time4")
                    End If

                    .Text = GetWord("result_title2")
                    Me.Tag = "L"

                    ' The main form is put back to idle before the modal results window opens, so
                    ' it is ready when that window closes.
                    RestoreMainUI()


                    '---show results---
                    .ShowDialog(Me)

                End With

        End Select

    End Sub

    ''' <summary>
    ''' Resets the find button to idle: its icon, tooltips, caption and the "S" tag. It puts back
    ''' the prompt and turns the option controls on again.
    ''' </summary>
    Private Sub RestoreMainUI()

        If Not startPath Like "*Debug" Then On Error Resume Next

        lVirtual.Image = My.Resources.find128
        tt.SetToolTip(lVirtual, GetWord("find_tip4"))
        tt.SetToolTip(lFind, GetWord("find_tip4"))
        lFind.Text = GetWord("find_now")
        lFind.Tag = "S"
        ' The prompt's default word key is kept in AccessibleDescription, so the idle text follows
        ' the current language.
        lPrompt.Text = GetWord(lPrompt.AccessibleDescription)
        SetEnabled(True)

    End Sub

    ''' <summary>
    ''' All four location buttons go back to grey, and the first checked one, found in the order
    ''' shown, is drawn blue; rbFF's colour is set here too, though its own change event does not
    ''' call this handler.
    ''' </summary>
    Private Sub Resources_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbAll.CheckedChanged, rbExcept.CheckedChanged, rbSpecify.CheckedChanged
        '---select target location

        If Not startPath Like "*Debug" Then On Error Resume Next


        'clear radio button selected effect
        rbAll.ForeColor = Color.FromArgb(72, 72, 72)
        rbExcept.ForeColor = rbAll.ForeColor
        rbSpecify.ForeColor = rbAll.ForeColor
        rbFF.ForeColor = rbAll.ForeColor

        'set new selected effect
        Select Case True
            ' Select Case True runs the first Case whose condition is True.
            Case rbAll.Checked
                rbAll.ForeColor = Color.FromArgb(0, 102, 204)
            Case rbExcept.Checked
                rbExcept.ForeColor = Color.FromArgb(0, 102, 204)
            Case rbSpecify.Checked
                rbSpecify.ForeColor = Color.FromArgb(0, 102, 204)
            Case rbFF.Checked
                rbFF.ForeColor = Color.FromArgb(0, 102, 204)
        End Select

    End Sub

    ''' <summary>
    ''' Maps the clicked menu text to a language code, saves the settings, and reloads the interface
    ''' only when the code has changed.
    ''' </summary>
    Private Sub cmsLangs_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsLangs.ItemClicked
        '---change language

        If Not startPath Like "*Debug" Then On Error Resume Next


        Dim oldLang As String = My.Settings.lang

        cmsLangs.Visible = False
        ' The item texts are matched against the language name fields, so a menu caption that
        ' differs from them leaves the language unchanged.
        Select Case e.ClickedItem.Text
            Case EN
                My.Settings.lang = "en"
            Case ES_CO
                My.Settings.lang = "es_co"
            Case IT
                My.Settings.lang = "it"
            Case PL
                My.Settings.lang = "pl"
            Case NL
                My.Settings.lang = "nl"
            Case FR
                My.Settings.lang = "fr"
            Case DE
                My.Settings.lang = "de"
            Case SL
                My.Settings.lang = "sl"
            Case RU
                My.Settings.lang = "ru"
            Case PT_BR
                My.Settings.lang = "pt_br"
            Case SC
                My.Settings.lang = "sc"
            Case TC
                My.Settings.lang = "tc"
            ' The translation item opens the u_translate resource and leaves the language setting
            ' unchanged, so no reload follows.
            Case GetWord("free_key")
                OpenRes(My.Settings.u_translate)
        End Select
        ' Settings are saved on every click, even when the language did not change.
        My.Settings.Save()

        If oldLang <> My.Settings.lang Then
            ' The language file is read from the langs folder under the start path, named after
            ' the code, for example langs\fr.xml; its LANG_TEXT element becomes xeL before the
            ' interface text is refreshed.
            xd.Load(startPath & "\langs\" & My.Settings.lang & ".xml")
            xeL = xd("LANG_TEXT")
            ReloadInterfacesWithLang()
        End If

    End Sub

End Class
