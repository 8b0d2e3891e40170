' Finds candidate duplicate audio files and runs the application's self-service tasks: update
' checks, license entry and display, settings defaults, and language-aware message lookup.
' ScanFiles (recursive) and ScanFile filter files by exclusions, hidden flag, size and the
' extension checkboxes on Main, then group paths by byte length in ScannedResult. CompareFiles
' then takes one size group at a time, hashes each file with MD5, and records groups with
' identical hashes in ComparedResult. UpdateExts must run before scanning so that allAudioExts is
' filled for the "others" filter. Scanning and hashing both pause while Main.lFind.Tag is "P".
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Threading

Imports BRIROVO.Utility

Module SelfService

    ''' <summary>
    ''' Any difference from MAIN_VER counts as new, because the comparison is plain string
    ''' inequality. With silent set, only the "no update" and failure boxes are suppressed; the
    ''' new-version question is still shown.
    ''' </summary>
    Public Sub CheckLatestVer(Optional ByVal silent As Boolean = False)

        Dim lVer As String = String.Empty
        Dim objWeb As New System.Net.WebClient
        Dim prompt_proxy As String = GetWord("cannot_connect") & vbCrLf & vbCrLf & GetWord("set_proxy")

        Try

            lVer = objWeb.DownloadString(My.Settings.u_ver)

            ' A reply of 3 to 9 characters is taken as a version string. An empty reply or a
            ' longer one, such as an HTML error page, is handled like a connection failure and
            ' leads to the proxy hint.
            If lVer.Length > 2 AndAlso lVer.Length < 10 Then

                If lVer <> MAIN_VER Then

                    If MsgBox(GetWord("new_ver_found"), MsgBoxStyle.Question Or MsgBoxStyle.OkCancel Or MsgBoxStyle.MsgBoxSetForeground) = MsgBoxResult.Ok Then

                        Select Case My.Settings.lang

                            Case "sc"
                                OpenRes(My.Settings.u_updates_sc)
                            Case "tc"
                                OpenRes(My.Settings.u_updates_tc)
                            Case Else
                                OpenRes(My.Settings.u_updates)

                        End Select

                        ' The localized updates page and the installer URL are both opened before
                        ' the application closes itself.
                        OpenRes(My.Settings.u_installer)
                        Application.Exit()

                    End If

                ElseIf Not silent Then

                    MsgBox(GetWord("no_new_ver"), MsgBoxStyle.Information)

                End If

            ElseIf Not silent Then

                MsgBox(prompt_proxy, MsgBoxStyle.Exclamation)

            End If

        Catch ex As Exception

            If Not silent Then

                MsgBox(prompt_proxy, MsgBoxStyle.Exclamation)

            End If

        End Try

    End Sub

    ''' <summary>
    ''' Adds matching files under path to ScannedResult, keyed by byte length, so that only
    ''' equal-sized files are hashed later. Errors resume at the next statement instead of aborting
    ''' the recursive walk.
    ''' </summary>
    Public Sub ScanFiles(ByVal path As String, ByVal subFolders As Boolean)

        On Error Resume Next

        ' Updates the status label on every 99th folder to limit UI work. The counter is 0, 99,
        ' 198 and so on when the text changes, so the first folder is always shown.
        If scannedFolders Mod 99 = 0 Then

            Main.lPrompt.Text = GetWord("scanning") & path & "..."

        End If

        ' Pause handshake: while the UI leaves "P" in the tag, this spins with DoEvents so the
        ' form stays responsive and can clear the tag.
        If Main.lFind.Tag.ToString = "P" Then

            While Main.lFind.Tag.ToString = "P"

                Thread.Sleep(10)
                Application.DoEvents()

            End While

        End If

        Dim allExc() As String = My.Settings.exclude.ToLower.Split({"|"c}, StringSplitOptions.RemoveEmptyEntries)

        For Each item As String In allExc

            ' Each exclusion entry is used as a Like pattern, so ?, *, # and brackets inside it
            ' act as wildcards. The trailing backslash on both sides keeps sibling folders apart.
            ' For example, with entry "c:\windows", "c:\windows\system32\" matches but
            ' "c:\windowsold\" does not.
            If path.ToLower & "\" Like item & "\*" Then Exit Sub

        Next

        ' Skips the drive-root recycle bin folder and everything beneath it on any drive letter.
        If path.ToUpper & "\" Like "?:\$RECYCLE.BIN\*" Then Exit Sub

        Dim di As New DirectoryInfo(path) : If di Is Nothing Then Exit Sub
        Dim fi() As FileInfo = di.GetFiles()

        ' Folder and file counters include files later rejected by the filters below.
        scannedFolders += 1 : scannedFiles += fi.Length

        For Each f As FileInfo In fi

            If f Is Nothing Then Continue For

            If My.Settings.hidden Then

                ' When the hidden setting is on, files with the Hidden attribute are left out.
                If (FileAttributes.Hidden And f.Attributes) > 0 Then Continue For

            End If

            If f.Length < 1 Then Continue For

            ' A trailing dot is appended so the extension is bounded by dots on both sides. Then
            ' Contains matches whole extensions only: "song.MP3" gives ".mp3.", which is found in
            ' the MP3 list, while ".mp." would not match ".mp3.". A file with no extension gives
            ' ".", which has length 1 and is skipped.
            Dim s As String = f.Extension.ToLower & "." : If s.Length < 2 Then Continue For

            If Main.cbMP3.Checked Then

                If ".mp3.mp2.mp1.mpa.mp3pro.".Contains(s) Then GoTo AddFile

            End If

            If Main.cbWMA.Checked Then

                If ".wma.".Contains(s) Then GoTo AddFile

            End If

            If Main.cbWAV.Checked Then

                If ".wav.wave.".Contains(s) Then GoTo AddFile

            End If

            If Main.cbM4A.Checked Then

                If ".m4a.".Contains(s) Then GoTo AddFile

            End If

            If Main.cbIFF.Checked Then

                If ".iff.".Contains(s) Then GoTo AddFile

            End If

            If Main.cbMOD.Checked Then

                If ".mod.far.it.s3m.stm.mtm.umx.xm.".Contains(s) Then GoTo AddFile

            End If

            If Main.cbCDA.Checked Then

                If ".cda.".Contains(s) Then GoTo AddFile

            End If

            If Main.cbAPE.Checked Then

                If ".ape.".Contains(s) Then GoTo AddFile

            End If

            If Main.cbOGG.Checked Then

                If ".ogg.".Contains(s) Then GoTo AddFile

            End If

            If Main.cbMIDI.Checked Then

                If ".mid.midi.rmi.".Contains(s) Then GoTo AddFile

            End If

            If Main.cbAIFF.Checked Then

                If ".aif.aiff.aifc.".Contains(s) Then GoTo AddFile

            End If

            If Main.cbReal.Checked Then

                If ".ra.ram.".Contains(s) Then GoTo AddFile

            End If

            If Main.cbFLAC.Checked Then

                If ".flac.fla.".Contains(s) Then GoTo AddFile

            End If

            If Main.cbOthers.Checked Then

                ' Removes each checkbox group from allAudioExts, leaving only extensions outside
                ' those groups. For example, ".mp3.mp2.mp1.mpa.mp3pro.aac." becomes ".aac.". A
                ' group is removed only where its extensions appear next to each other in exactly
                ' this order.
                If allAudioExts.Replace(".mp3.mp2.mp1.mpa.mp3pro.", ".") _
                                .Replace(".wma.", ".") _
                                .Replace(".wav.wave.", ".") _
                                .Replace(".m4a.", ".") _
                                .Replace(".iff.", ".") _
                                .Replace(".mod.far.it.s3m.stm.mtm.umx.xm.", ".") _
                                .Replace(".cda.", ".") _
                                .Replace(".ape.", ".") _
                                .Replace(".ogg.", ".") _
                                .Replace(".mid.midi.rmi.", ".") _
                                .Replace(".aif.aiff.aifc.", ".") _
                                .Replace(".ra.ram.", ".") _
                                .Replace(".flac.fla.", ".").Contains(s) Then

                Else

                    Continue For

                End If

            Else

                Continue For

            End If

' Reached either by GoTo from a matching group or by falling through from an "others" match. Files
' of the same length share one list.
AddFile:
            If Not ScannedResult.ContainsKey(f.Length) Then

                ScannedResult.Add(f.Length, New List(Of String))

            End If

            ScannedResult(f.Length).Add(f.FullName)

        Next

        ' Lets the UI process pending messages once per folder before descending.
        Application.DoEvents()

        If subFolders Then

            For Each d As DirectoryInfo In di.GetDirectories()

                If d Is Nothing Then Continue For
                ScanFiles(d.FullName, subFolders)

            Next

        End If

    End Sub

    ''' <summary>
    ''' Single-file counterpart of ScanFiles, using the same exclusion, recycle bin, hidden, size
    ''' and extension rules. It adds the file to the same length-keyed ScannedResult.
    ''' </summary>
    Public Sub ScanFile(ByVal one As String)

        On Error Resume Next

        Dim f As New FileInfo(one)

        If f Is Nothing Then Exit Sub

        Dim allExc() As String = My.Settings.exclude.ToLower.Split({"|"c}, StringSplitOptions.RemoveEmptyEntries)

        For Each item As String In allExc

            If f.DirectoryName.ToLower & "\" Like item & "\*" Then Exit Sub

        Next

        If f.DirectoryName.ToUpper & "\" Like "?:\$RECYCLE.BIN\*" Then Exit Sub

        ' Unlike ScanFiles, the byte total is also accumulated here, before the hidden, size and
        ' type filters are applied.
        scannedFiles += 1 : scannedSize += f.Length

        If My.Settings.hidden Then

            If (FileAttributes.Hidden And f.Attributes) > 0 Then Exit Sub

        End If

        If f.Length < 1 Then Exit Sub

        Dim s As String = f.Extension.ToLower & "." : If s.Length < 2 Then Exit Sub

        If Main.cbMP3.Checked Then

            If ".mp3.mp2.mp1.mpa.mp3pro.".Contains(s) Then GoTo AddFile

        End If

        If Main.cbWMA.Checked Then

            If ".wma.".Contains(s) Then GoTo AddFile

        End If

        If Main.cbWAV.Checked Then

            If ".wav.wave.".Contains(s) Then GoTo AddFile

        End If

        If Main.cbM4A.Checked Then

            If ".m4a.".Contains(s) Then GoTo AddFile

        End If

        If Main.cbIFF.Checked Then

            If ".iff.".Contains(s) Then GoTo AddFile

        End If

        If Main.cbMOD.Checked Then

            If ".mod.far.it.s3m.stm.mtm.umx.xm.".Contains(s) Then GoTo AddFile

        End If

        If Main.cbCDA.Checked Then

            If ".cda.".Contains(s) Then GoTo AddFile

        End If

        If Main.cbAPE.Checked Then

            If ".ape.".Contains(s) Then GoTo AddFile

        End If

        If Main.cbOGG.Checked Then

            If ".ogg.".Contains(s) Then GoTo AddFile

        End If

        If Main.cbMIDI.Checked Then

            If ".mid.midi.rmi.".Contains(s) Then GoTo AddFile

        End If

        If Main.cbAIFF.Checked Then

            If ".aif.aiff.aifc.".Contains(s) Then GoTo AddFile

        End If

        If Main.cbReal.Checked Then

            If ".ra.ram.".Contains(s) Then GoTo AddFile

        End If

        If Main.cbFLAC.Checked Then

            If ".flac.fla.".Contains(s) Then GoTo AddFile

        End If

        If Main.cbOthers.Checked Then

            If allAudioExts.Replace(".mp3.mp2.mp1.mpa.mp3pro.", ".") _
                                .Replace(".wma.", ".") _
                                .Replace(".wav.wave.", ".") _
                                .Replace(".m4a.", ".") _
                                .Replace(".iff.", ".") _
                                .Replace(".mod.far.it.s3m.stm.mtm.umx.xm.", ".") _
                                .Replace(".cda.", ".") _
                                .Replace(".ape.", ".") _
                                .Replace(".ogg.", ".") _
                                .Replace(".mid.midi.rmi.", ".") _
                                .Replace(".aif.aiff.aifc.", ".") _
                                .Replace(".ra.ram.", ".") _
                                .Replace(".flac.fla.", ".").Contains(s) Then

            Else

                Exit Sub

            End If

        Else

            Exit Sub

        End If

AddFile:
        If Not ScannedResult.ContainsKey(f.Length) Then

            ScannedResult.Add(f.Length, New List(Of String))

        End If

        ScannedResult(f.Length).Add(f.FullName)

    End Sub

    ''' <summary>
    ''' Splits one equal-size group from ScannedResult into groups with identical MD5 content and
    ''' stores each group of two or more files in ComparedResult. Errors are left raised only when
    ''' startPath ends in "Debug".
    ''' </summary>
    Public Sub CompareFiles(ByRef kvpFiles As KeyValuePair(Of Long, List(Of String)))

        If Not Declarer.startPath Like "*Debug" Then
            On Error Resume Next
        End If

        If Main.lFind.Tag.ToString = "P" Then

            While Main.lFind.Tag.ToString = "P"

                Thread.Sleep(10)
                Application.DoEvents()

            End While

        End If

        Dim hash As New MD5CryptoServiceProvider

        Dim buffer(15) As Byte
        Dim byteBuilder As StringBuilder

        Dim dHashFiles As New Dictionary(Of String, List(Of String)) : Dim iDiscreteFiles As Integer

        For Each pFile As String In kvpFiles.Value

            ' Files removed since the scan or unreadable are skipped rather than failing the group.
            If FileIO.FileSystem.FileExists(pFile) Then

                ' Clearing Err first makes the check after Close reflect only this file's open and
                ' hash steps. Under Resume Next, a file that cannot be read is dropped from the
                ' group instead of failing all of it.
                Err.Clear()
                Dim fstrm As New FileStream(pFile, FileMode.Open, FileAccess.Read, FileShare.Read, 8192)

                hash.ComputeHash(fstrm)
                buffer = hash.Hash

                fstrm.Close() : byteBuilder = New StringBuilder
                If Err.Number <> 0 Then Continue For

                ' Turns the 16-byte digest into a 32-character uppercase hex key used to group
                ' files.
                For Each b As Byte In buffer

                    byteBuilder.Append(String.Format("{0:X2}", b))

                Next

                If Not dHashFiles.ContainsKey(byteBuilder.ToString) Then

                    dHashFiles.Add(byteBuilder.ToString, New List(Of String))

                End If

                dHashFiles(byteBuilder.ToString).Add(pFile)

                Application.DoEvents()

            End If

        Next

        hash.Clear() : iDiscreteFiles = 0

        For Each Entry As KeyValuePair(Of String, List(Of String)) In dHashFiles

            ' A single file with a unique hash is not a duplicate and is discarded.
            If Entry.Value.Count > 1 Then

                ' Keys are the size padded to ten digits, then a dot and a four-digit group index.
                ' For example, a size of 4521984 gives "0004521984.0000" for the first group, and
                ' later groups use the counter value. Padding keeps string order equal to numeric
                ' order for sizes up to 9,999,999,999 bytes.
                If ComparedResult.ContainsKey(Format(kvpFiles.Key, "0000000000") + ".0000") Then

                    ComparedResult.Add(Format(kvpFiles.Key, "0000000000") + "." + Format(iDiscreteFiles, "0000"), Entry.Value)

                Else

                    ComparedResult.Add(Format(kvpFiles.Key, "0000000000") + ".0000", Entry.Value)

                End If

                iDiscreteFiles += 1 'probable duplicate files, increment by 1

            End If

        Next

    End Sub

    ''' <summary>
    ''' Picks the largest unit the size reaches, with fewer decimals for smaller units. For example,
    ''' 5,000,000 bytes gives "4.8 MB", 1,300 gives "1 KB" and 1 gives the singular byte word. The
    ''' unit word is appended directly, with no separator added here.
    ''' </summary>
    Public Function IntelligentSize(ByVal originalSize As Long) As String

        If Not Declarer.startPath Like "*Debug" Then
            On Error Resume Next
        End If

        Dim sIntelligent As String = String.Empty

        Select Case originalSize

            Case Is >= 1073741824

                sIntelligent = Format(originalSize / 1024 / 1024 / 1024, "#,0.##") & " GB"

            Case Is >= 1048576

                sIntelligent = Format(originalSize / 1024 / 1024, "#,0.#") & " MB"

            Case Is >= 1024

                sIntelligent = Format(originalSize / 1024, "#,0") & " KB"

            Case Else

                If originalSize <> 1 Then

                    sIntelligent = Format(originalSize, "#,0") & GetWord("bytes")

                Else

                    sIntelligent = Format(originalSize, "#,0") & GetWord("byte")

                End If

        End Select

        Return sIntelligent

    End Function

    ''' <summary>
    ''' Maps the licenseType code to localized text, putting the PC count into the XXXX placeholder
    ''' for TM and EP. An empty or unknown code falls back to the trial wording.
    ''' </summary>
    Public Sub DisplayLicense(ByRef inter As Form)

        If Not Declarer.startPath Like "*Debug" Then
            On Error Resume Next
        End If

        Dim licStr As String = String.Empty

        Select Case licenseType

            Case "SG"

                licStr = GetWord("single_license_main")

            Case "PS"

                licStr = GetWord("personal_license_main")

            Case "HM"

                licStr = GetWord("home_license_main")

            Case "TM"

                licStr = GetWord("team_license_main_cust").Replace("XXXX", Format(CInt(licensedPCs), "#,0"))

            Case "EP"

                licStr = GetWord("enter_license_main_cust").Replace("XXXX", Format(CInt(licensedPCs), "#,0"))

            Case Else

                licStr = GetWord("trial_version")

        End Select

        ' On Main, an empty license type becomes an underlined hand-cursor prompt to buy. Any
        ' other value shows the license text in the regular style.
        If inter.Name = "Main" Then

            If licenseType.Length < 1 Then

                Main.lLicType.Text = GetWord("buy_full")
                Main.lLicType.Cursor = Cursors.Hand
                Main.lLicType.Font = New Font("Segoe UI", 15, FontStyle.Underline, GraphicsUnit.Pixel)

            Else

                Main.lLicType.Text = licStr
                Main.lLicType.Cursor = Cursors.Default
                Main.lLicType.Font = New Font("Segoe UI", 15, FontStyle.Regular, GraphicsUnit.Pixel)

            End If

            Main.lLicType.Visible = True

        Else

            ' Every form other than Main writes to the About label, with line feeds flattened so
            ' the text stays on one line.
            About.lLicenseType.Text = licStr.Replace(vbLf, " ")

        End If

    End Sub

    ''' <summary>
    ''' Resets user options to defaults and rebuilds the exclusion list, then saves at once.
    ''' </summary>
    Public Sub InitSettings()

        If Not Declarer.startPath Like "*Debug" Then
            On Error Resume Next
        End If

        My.Settings.subfolders = True
        My.Settings.hidden = True
        My.Settings.smart = True
        My.Settings.created = "L"
        My.Settings.path = "S"
        My.Settings.name = "S"
        My.Settings.play_sound = Declarer.startPath & "\sounds\finished.wav"
        My.Settings.show_statistics = True
        My.Settings.show_tips = True
        My.Settings.theme = "Blue"
        My.Settings.hide_buttons = False

        ' Builds a "|"-delimited list with leading and trailing bars. The empty pieces are dropped
        ' by the RemoveEmptyEntries split in the scanners. Paths are stored in their original
        ' case, and the scanners lowercase them when comparing.
        Dim defExcludes As String = "|"

        defExcludes += System.Environment.GetEnvironmentVariable("WinDir")
        defExcludes += "|" & System.Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)

        Dim programFilesX86 As String = System.Environment.GetEnvironmentVariable("ProgramFiles(x86)")

        ' The x86 program folder variable is added only when it exists and is not empty.
        If Not programFilesX86 Is Nothing Then

            If programFilesX86.Length > 0 Then

                defExcludes += "|" & programFilesX86

            End If

        End If

        defExcludes += "|" & System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
        defExcludes += "|" & System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
        defExcludes += "|" & System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "|"

        My.Settings.exclude = defExcludes

        My.Settings.Save()

    End Sub

    ''' <summary>
    ''' Rebuilds allAudioExts from the third ":" field of each "|"-separated entry in the types
    ''' setting. For example, "a:b:mp3|a:b:aac" gives ".mp3.aac.". Outside Debug, an entry with
    ''' fewer than three fields raises an error that Resume Next skips, so that entry adds nothing.
    ''' </summary>
    Public Sub UpdateExts()

        If Not Declarer.startPath Like "*Debug" Then
            On Error Resume Next
        End If

        allAudioExts = ""

        Dim entries() As String = My.Settings.types.Split("|")

        For Each entry As String In entries

            allAudioExts += "." & entry.Split(":")(2)

        Next

        ' The closing dot lets the last extension match the ".ext." form used by the scanners.
        allAudioExts += "."

    End Sub

    Public Sub UpgradeSettings()

        If Not Declarer.startPath Like "*Debug" Then
            On Error Resume Next
        End If

        ' Settings Upgrade copies user values from an earlier build's settings store. The saved
        ' flag keeps this to one run, so later starts do not overwrite current values.
        If Not My.Settings.upgraded Then

            My.Settings.Upgrade()
            My.Settings.upgraded = True
            My.Settings.Save()

        End If

    End Sub

    ''' <summary>
    ''' Disables the form, shows prompt centered in a label and repaints at once, because the caller
    ''' then blocks without pumping messages. AfterPrompt must follow to re-enable the form.
    ''' </summary>
    Public Sub WaitPrompt(ByVal prompt As String, ByRef f As Form, ByRef l As Label)

        If Not Declarer.startPath Like "*Debug" Then
            On Error Resume Next
        End If

        Cursor.Current = Cursors.WaitCursor : f.Enabled = False

        l.Visible = True : l.Text = prompt

        l.Location = New Point((f.ClientSize.Width - l.Width) / 2, (f.ClientSize.Height - l.Height) / 2)

        l.BringToFront() : f.Refresh()

    End Sub

    Public Sub AfterPrompt(ByRef f As Form, ByRef l As Label)

        If Not Declarer.startPath Like "*Debug" Then
            On Error Resume Next
        End If

        Cursor.Current = Cursors.Default
        l.Visible = False : f.Enabled = True

    End Sub

    Public Sub ReloadInterfacesWithLang()

        If Not Declarer.startPath Like "*Debug" Then
            On Error Resume Next
        End If

        ' Setting these default form instances to Nothing makes the next access build a new
        ' instance, which loads the new language. Main is kept open and only reloads its text.
        About.Dispose() : About = Nothing
        DelProgress.Dispose() : DelProgress = Nothing
        DrivesSelector.Dispose() : DrivesSelector = Nothing
        FFSelector.Dispose() : FFSelector = Nothing
        Options.Dispose() : Options = Nothing
        CheckByPaths.Dispose() : CheckByPaths = Nothing
        Types.Dispose() : Types = Nothing

        Main.LoadLangText()
        DisplayLicense(Main)

    End Sub

    Public Sub OpenRes(ByVal uri As String)

        If Not Declarer.startPath Like "*Debug" Then
            On Error Resume Next
        End If

        ' Passes the URI in quotes to explorer without waiting for it to exit, so spaces in paths
        ' or query strings survive.
        Shell("explorer """ & uri & """", AppWinStyle.NormalFocus, False)

    End Sub

    Public Sub VGetFileSize()

        If Not Declarer.startPath Like "*Debug" Then
            On Error Resume Next
        End If

        ' End stops the process on any answer. The purchase page is opened first only when the
        ' message box result is Yes.
        If MsgBox(GetWord("bpiao"), MsgBoxStyle.Question Or MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.MsgBoxSetForeground, "Duplicate MP3 Finder Plus") = MsgBoxResult.Yes Then

            SelfService.Purchase(True)

        End If

        End : Application.Exit()

    End Sub

    ''' <summary>
    ''' Opens the order page for the current language, or the default page for any other language.
    ''' When bPiao is true, the "source=ui" marker in the URL becomes "source=bpiao".
    ''' </summary>
    Public Sub Purchase(Optional ByVal bPiao As Boolean = False)

        If Not Declarer.startPath Like "*Debug" Then
            On Error Resume Next
        End If

        Select Case My.Settings.lang

            Case "de"

                OpenRes(My.Settings.u_order_de.Replace("source=ui", IIf(bPiao, "source=bpiao", "source=ui").ToString))
                Return

            Case "fr"

                OpenRes(My.Settings.u_order_fr.Replace("source=ui", IIf(bPiao, "source=bpiao", "source=ui").ToString))
                Return

            Case "sc"

                OpenRes(My.Settings.u_order_sc.Replace("source=ui", IIf(bPiao, "source=bpiao", "source=ui").ToString))
                Return

            Case "tc"

                OpenRes(My.Settings.u_order_tc.Replace("source=ui", IIf(bPiao, "source=bpiao", "source=ui").ToString))
                Return

        End Select

        OpenRes(My.Settings.u_order.Replace("source=ui", IIf(bPiao, "source=bpiao", "source=ui").ToString))

    End Sub

    Public Sub InputKey(ByRef f As Form, ByRef l As Label)

        If Not Declarer.startPath Like "*Debug" Then
            On Error Resume Next
        End If

' Label used to ask for the key again after a rejected key.
Enter_Key:

        ' Cancel or an empty, whitespace-only entry ends the loop without verifying.
        Dim sKey As String = InputBox(GetWord("input_key_prompt")).Trim() : If sKey.Length < 1 Then Exit Sub

        WaitPrompt(GetWord("verifying"), f, l)

        ' Returns an empty status on success or an error code. licCompany, licUser, licenseType,
        ' licensedPCs and licExpire, passed here, are then read by DisplayLicense and by the
        ' success branch.
        Dim keyStatus As String = General.VerifyLicense(sKey, "DMFP", licCompany, licUser, licenseType, licensedPCs, licExpire)

        AfterPrompt(f, l)
        DisplayLicense(Main)

        If keyStatus.Length > 0 Then

            Select Case keyStatus

                Case "ERR_KEY"

                    MsgBox(GetWord("error_key"), MsgBoxStyle.Exclamation)
                    GoTo Enter_Key

                Case "ERR_CONN"

                    MsgBox(GetWord("internet_err"), MsgBoxStyle.Exclamation)
                    Exit Sub

                Case "ERR_TIME"

                    If MsgBox(GetWord("lic_expi") & vbCrLf & vbCrLf & GetWord("renew_lic"), MsgBoxStyle.Question Or MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore) = MsgBoxResult.Yes Then SelfService.Purchase(False)

                Case "ERR_PCS"

                    If MsgBox(GetWord("used_up_pcs"), MsgBoxStyle.Question Or MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore) = MsgBoxResult.Yes Then SelfService.Purchase(False)

                ' Any unrecognized status ends without saving the key.
                Case Else

                    Exit Sub

            End Select

        Else

            ' Joins the license details with "|!" and appends them as Base64 of the UTF-8 bytes to
            ' the support URL path. The key and this URL are then saved together.
            Dim sHelp As String = licCompany & "|!" & licUser & "|!" & licenseType & "|!" & licensedPCs & "|!" & licExpire

            My.Settings.u_show_help = My.Settings.u_support & "/" & Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(sHelp))
            My.Settings.key = sKey
            My.Settings.Save()

            MsgBox(GetWord("congratulation"), MsgBoxStyle.Information)

        End If

    End Sub

    ''' <summary>
    ''' Looks up the lowercased entry in xeL and returns its "text" attribute. A missing entry
    ''' returns the key itself, so untranslated text shows its identifier instead of failing.
    ''' </summary>
    Public Function GetWord(ByVal entry As String) As String

        If Not Declarer.startPath Like "*Debug" Then
            On Error Resume Next
        End If

        If xeL(entry.ToLower) IsNot Nothing Then

            GetWord = xeL(entry.ToLower).GetAttribute("text")

        Else

            GetWord = entry

        End If

    End Function

End Module
