' Applies translated texts and a language menu, restores and saves the scan scope and file-type
' choices through My.Settings, applies colour themes and a collapsible button area, and runs two
' timer checks. Texts come from GetWord, keyed by each control's AccessibleDescription for its
' text and AccessibleName for its tooltip. The scan scope round-trips through two pipe-delimited
' strings, sel_res and sel_types: LoadScanScope parses them and SaveScanScope rebuilds them, and
' FormClosed saves them before ending the process. SetTheme fills the shared theme dictionary, and
' LoadLangText reads theme("main") from it, so SetTheme must have run first.
Imports Microsoft.Win32
Imports System.IO
Imports System.Runtime.InteropServices
Imports BRIROVO.AudioControl
Imports BRIROVO.UIControl
Imports BRIROVO.ImageManipulate
Imports BRIROVO.Compact

Partial Public Class Main
  Inherits System.Windows.Forms.Form

#Region "Language"

  ''' <summary>
  ''' Load the words into the UI according to the interface language
  ''' </summary>
  Public Sub LoadLangText()

    ' Like "*Debug" matches any path ending in Debug. Outside such a folder, every failing
    ' statement is skipped and execution goes on with the next one; the same guard opens each
    ' method below.
    If Not startPath Like "*Debug" Then On Error Resume Next

    '1, Set controls
    For Each ctrl As Control In Me.Controls
      ' AccessibleDescription is the word key for a control's text. An empty or missing key leaves
      ' the designer text untouched.
      If ctrl.AccessibleDescription IsNot Nothing Then
        If ctrl.AccessibleDescription.Length > 0 Then
          ctrl.Text = GetWord(ctrl.AccessibleDescription)
        End If
      End If
      ' AccessibleName is the word key for the tooltip, kept separate so that a control can have a
      ' translated tooltip without a translated text.
      If ctrl.AccessibleName IsNot Nothing Then
        If ctrl.AccessibleName.Length > 0 Then _
          tt.SetToolTip(ctrl, GetWord(ctrl.AccessibleName))
      End If

      ' Only one level of nesting is walked: controls directly inside a Panel are translated, but
      ' controls inside deeper containers are not.
      If TypeOf ctrl Is Panel Then
        For Each subC As Control In ctrl.Controls
          If subC.AccessibleDescription IsNot Nothing Then
            If subC.AccessibleDescription.Length > 0 Then
              subC.Text = GetWord(subC.AccessibleDescription)
            End If
          End If
          If subC.AccessibleName IsNot Nothing Then
            If subC.AccessibleName.Length > 0 Then _
              tt.SetToolTip(subC, GetWord(subC.AccessibleName))
          End If
        Next
      End If
    Next

    ' The tooltip describes the action the button would take next, so its key is the opposite of
    ' the current hide_buttons state.
    If My.Settings.hide_buttons Then
      tt.SetToolTip(lHideShow, GetWord("show_buttons"))
    Else
      tt.SetToolTip(lHideShow, GetWord("hide_buttons"))
    End If

    '2, Set FF list
    If lbFF.Items.Count < 1 Then lbFF.Items.Add(GetWord("sup_drag"))
    ' A single entry that is not an existing file is treated as the placeholder and rewritten in
    ' the current language, so calling this again after a language switch refreshes it.
    If lbFF.Items.Count = 1 Then
      If Not FileIO.FileSystem.FileExists(lbFF.Items(0).ToString) Then _
        lbFF.Items(0) = GetWord("sup_drag")
    End If

    '3, Set menus
    For Each menu As Object In components.Components
      ' Only top-level ToolStripMenuItems of context menus registered in components are
      ' translated; separators and submenu items are skipped.
      If TypeOf menu Is ContextMenuStrip Then
        Dim cms As ContextMenuStrip = CType(menu, ContextMenuStrip)
        For Each i As Object In cms.Items
          If TypeOf i Is ToolStripMenuItem Then
            Dim tsmi As ToolStripMenuItem = CType(i, ToolStripMenuItem)
            If tsmi.AccessibleDescription IsNot Nothing Then
              If tsmi.AccessibleDescription.Length > 0 Then
                tsmi.Text = GetWord(tsmi.AccessibleDescription)
              End If
            End If
          End If
        Next
      End If
    Next

    '4, Set edit menu item
    tsmiEdit.Text = GetWord(tsmiEdit.AccessibleDescription)

    '5, Adjust
    cbCD.Left = cbSystem.Left + cbSystem.Width + BS
    ' Positions are chained left to right, each control BS pixels after the previous one's right
    ' edge, so this has to run after the texts above are set.
    cbNetwork.Left = cbCD.Left + cbCD.Width + BS

    ' Right-aligns llSelDrives with the right edge of tbDrives; llSelFF shares that edge, and
    ' llClsFF sits BS to its left.
    llSelDrives.Left = tbDrives.Left + tbDrives.Width - llSelDrives.Width
    llSelFF.Left = llSelDrives.Left
    llClsFF.Left = llSelFF.Left - BS - llClsFF.Width

    llTypesManager.Left = pTypes.Width - BS - llTypesManager.Width

    llResetRes.Left = lDrives.Left + lDrives.Width - BS - llResetRes.Width
    llResetTypes.Left = lTypes.Left + lTypes.Width - BS - llResetTypes.Width

    '6, Build language menu
    With cmsLangs
      ' The menu is cleared first so that repeated calls do not duplicate entries. Adding a string
      ' makes a ToolStripMenuItem, and "-" makes a separator, which the type checks below skip.
      .Items.Clear()
      .Items.Add(DE)
      .Items.Add(EN)
      .Items.Add(ES_CO)
      .Items.Add(FR)
      .Items.Add(IT)
      .Items.Add(NL)
      .Items.Add(PL)
      .Items.Add(PT_BR)
      .Items.Add(SL)
      .Items.Add(RU)
      .Items.Add(SC)
      .Items.Add(TC)
      .Items.Add("-")
      .Items.Add(GetWord("free_key"))

      '7, Set language menu back color
      For Each i As Object In cmsLangs.Items
        If TypeOf i Is ToolStripMenuItem Then
          Dim tsmi As ToolStripMenuItem = CType(i, ToolStripMenuItem)
          ' Reads the theme dictionary, so SetTheme must already have filled "main".
          tsmi.BackColor = theme("main")
          tsmi.ForeColor = Color.White
        End If
      Next
    End With

    '8, Check the menu item by language
    Dim chk As Boolean = False
    ' Example: with lang "de", the item whose text equals DE is checked and the loop stops.
    For Each i As Object In cmsLangs.Items
      If TypeOf i Is ToolStripMenuItem Then
        Dim tsmi As ToolStripMenuItem = CType(i, ToolStripMenuItem)
        ' Items are matched by their display text, the same constants as above.
        If (My.Settings.lang = "en" AndAlso tsmi.Text = EN) _
          OrElse (My.Settings.lang = "it" AndAlso tsmi.Text = IT) _
          OrElse (My.Settings.lang = "sl" AndAlso tsmi.Text = SL) _
          OrElse (My.Settings.lang = "fr" AndAlso tsmi.Text = FR) _
          OrElse (My.Settings.lang = "es_co" AndAlso tsmi.Text = ES_CO) _
          OrElse (My.Settings.lang = "ru" AndAlso tsmi.Text = RU) _
          OrElse (My.Settings.lang = "nl" AndAlso tsmi.Text = NL) _
          OrElse (My.Settings.lang = "de" AndAlso tsmi.Text = DE) _
          OrElse (My.Settings.lang = "pl" AndAlso tsmi.Text = PL) _
          OrElse (My.Settings.lang = "pt_br" AndAlso tsmi.Text = PT_BR) _
          OrElse (My.Settings.lang = "sc" AndAlso tsmi.Text = SC) _
          OrElse (My.Settings.lang = "tc" AndAlso tsmi.Text = TC) Then
          tsmi.Checked = True
          chk = True
          Exit For
        End If
      End If
    Next

    ' Any unrecognised lang value falls back to checking the EN item, so exactly one language item
    ' ends up checked.
    If chk = False Then
      For Each i As Object In cmsLangs.Items
        If TypeOf i Is ToolStripMenuItem Then
          Dim tsmi As ToolStripMenuItem = CType(i, ToolStripMenuItem)
          If tsmi.Text = EN Then
            tsmi.Checked = True
            Exit For
          End If
        End If
      Next
    End If
  End Sub

#End Region

#Region "Save & Read the scanning conditions"
  Private Sub LoadScanScope()
    ' sel_res forms: empty (defaults to Except with all three boxes), "A" (all), "AE|" plus any of
    ' S, C, N, "OD|" plus drive roots, or "OF|" plus paths, each part separated by "|".
    If Not startPath Like "*Debug" Then On Error Resume Next

    With My.Settings
      If .sel_res.Length < 1 Then
        rbExcept.Checked = True
        cbSystem.Checked = True : cbCD.Checked = True : cbNetwork.Checked = True
      ElseIf .sel_res = "A" Then
        rbAll.Checked = True
      ElseIf .sel_res.StartsWith("AE|") Then
        rbExcept.Checked = True
        ' Example: "AE|SN" checks System and Network and unchecks CD; the "AE|" prefix itself
        ' holds none of S, C or N.
        cbSystem.Checked = .sel_res.Contains("S")
        cbCD.Checked = .sel_res.Contains("C")
        cbNetwork.Checked = .sel_res.Contains("N")
      ElseIf .sel_res.StartsWith("OD|") Then
        rbSpecify.Checked = True
        tbDrives.Text = String.Empty
        selectedDrives.Clear()

        Dim drv As DriveInfo
        Dim txt As String = String.Empty
        ' Splitting also yields the "OD" prefix, which has no colon and is skipped. Drives that
        ' are not ready are left out of both selectedDrives and the text, so the next save drops
        ' them.
        Dim lst() As String = .sel_res.Split("|"c)
        For Each r As String In lst
          If r.Contains(":") Then
            drv = New DriveInfo(r)
            If drv.IsReady Then
              ' Example: a ready drive "D:\" labelled Music shows as "Music (D:)".
              txt = drv.VolumeLabel & " (" & drv.Name.ToUpper.Replace(":\", ":") & ")"

              'Obtain the network drive share name
              If drv.DriveType = DriveType.Network Then
                ' For network drives, the share name from the scripting FileSystemObject replaces
                ' the volume label in the shown text.
                Dim oFS As New IWshRuntimeLibrary.FileSystemObjectClass
                Dim oDrive As IWshRuntimeLibrary.IDrive
                oDrive = oFS.GetDrive(drv.Name)
                txt = oDrive.ShareName & " (" & drv.Name.ToUpper.Replace(":\", ":") & ")"
              End If

              selectedDrives.Add(r)
              tbDrives.Text &= txt & ", "
            End If
          End If
        Next
        ' Removes the trailing ", " left by the last appended drive.
        If tbDrives.Text.Length > 0 Then tbDrives.Text = tbDrives.Text.Substring(0, tbDrives.Text.Length - 2)
      ElseIf .sel_res.Contains("OF|") Then
        rbFF.Checked = True
        lbFF.Items.Clear()
        ' Only parts that exist as a file or folder right now are listed again; the "OF" prefix
        ' and any vanished paths are dropped.
        Dim lst() As String = .sel_res.Split("|"c)
        For Each f As String In lst
          If FileIO.FileSystem.FileExists(f) OrElse FileIO.FileSystem.DirectoryExists(f) Then lbFF.Items.Add(f)
        Next
      End If

      'File types
      If .sel_types.Length < 1 Then
        ' An empty sel_types checks every listed format except Others and leaves cbAll as it is.
        cbMP3.Checked = True : cbWMA.Checked = True : cbWAV.Checked = True : cbM4A.Checked = True
        cbIFF.Checked = True : cbMOD.Checked = True : cbCDA.Checked = True : cbAPE.Checked = True
        cbOGG.Checked = True : cbMIDI.Checked = True : cbAIFF.Checked = True : cbReal.Checked = True
        cbFLAC.Checked = True
      Else
        cbMP3.Checked = .sel_types.Contains("|MP3|")
        cbWMA.Checked = .sel_types.Contains("|WMA|")
        cbWAV.Checked = .sel_types.Contains("|WAV|")
        cbM4A.Checked = .sel_types.Contains("|M4A|")
        cbIFF.Checked = .sel_types.Contains("|IFF|")
        cbMOD.Checked = .sel_types.Contains("|MOD|")
        cbCDA.Checked = .sel_types.Contains("|CDA|")
        cbAPE.Checked = .sel_types.Contains("|APE|")
        cbOGG.Checked = .sel_types.Contains("|OGG|")
        cbMIDI.Checked = .sel_types.Contains("|MIDI|")
        cbAIFF.Checked = .sel_types.Contains("|AIFF|")
        cbReal.Checked = .sel_types.Contains("|Real|")
        cbFLAC.Checked = .sel_types.Contains("|FLAC|")
        cbOthers.Checked = .sel_types.Contains("|Others|")
        ' cbAll is derived here: it is checked only when all fourteen type boxes, Others included,
        ' are checked.
        cbAll.Checked = (cbMP3.Checked AndAlso cbWMA.Checked AndAlso cbWAV.Checked AndAlso cbM4A.Checked _
                          AndAlso cbIFF.Checked AndAlso cbMOD.Checked AndAlso cbCDA.Checked AndAlso cbAPE.Checked _
                          AndAlso cbOGG.Checked AndAlso cbMIDI.Checked AndAlso cbAIFF.Checked AndAlso cbReal.Checked _
                          AndAlso cbFLAC.Checked AndAlso cbOthers.Checked)
      End If
    End With
  End Sub

  Private Sub SaveScanScope()
    If Not startPath Like "*Debug" Then On Error Resume Next

    With My.Settings
      'Resources
      If rbAll.Checked Then
        .sel_res = "A"
      ElseIf rbExcept.Checked Then
        ' Letters are appended in the fixed order S, C, N, which matches the Contains checks in
        ' LoadScanScope.
        .sel_res = "AE|"
        If cbSystem.Checked Then .sel_res &= "S"
        If cbCD.Checked Then .sel_res &= "C"
        If cbNetwork.Checked Then .sel_res &= "N"
      ElseIf rbSpecify.Checked Then
        .sel_res = "OD|"
        For Each itm As String In selectedDrives
          .sel_res &= itm & "|"
        Next
        ' Drops the trailing "|" unless no drive was added. Example: drives "C:\" and "E:\" give
        ' "OD|C:\|E:\".
        If .sel_res.Length > 3 Then .sel_res = .sel_res.Substring(0, .sel_res.Length - 1)
      ElseIf rbFF.Checked Then
        .sel_res = "OF|"
        For Each itm As Object In lbFF.Items
          .sel_res &= itm.ToString & "|"
        Next
        If .sel_res.Length > 3 Then .sel_res = .sel_res.Substring(0, .sel_res.Length - 1)
      End If

      'File types
      .sel_types = String.Empty
      If cbMP3.Checked Then .sel_types &= "|MP3|"
      If cbWMA.Checked Then .sel_types &= "|WMA|"
      If cbWAV.Checked Then .sel_types &= "|WAV|"
      If cbM4A.Checked Then .sel_types &= "|M4A|"
      If cbIFF.Checked Then .sel_types &= "|IFF|"
      If cbMOD.Checked Then .sel_types &= "|MOD|"
      If cbCDA.Checked Then .sel_types &= "|CDA|"
      If cbAPE.Checked Then .sel_types &= "|APE|"
      If cbOGG.Checked Then .sel_types &= "|OGG|"
      If cbMIDI.Checked Then .sel_types &= "|MIDI|"
      If cbAIFF.Checked Then .sel_types &= "|AIFF|"
      If cbReal.Checked Then .sel_types &= "|Real|"
      If cbFLAC.Checked Then .sel_types &= "|FLAC|"
      If cbOthers.Checked Then .sel_types &= "|Others|"
      ' Each type is wrapped in pipes and doubled pipes are then collapsed, so every token keeps a
      ' single pipe on both sides. Example: MP3 and WAV give "|MP3||WAV|", which becomes
      ' "|MP3|WAV|", and Contains("|WAV|") still matches it.
      .sel_types = .sel_types.Replace("||", "|")

      ' Persists both strings; a selection with no types saves an empty sel_types, which the next
      ' load treats as the default set.
      .Save()
    End With
  End Sub


  ''' <summary>
  ''' Save the configurations when close
  ''' </summary>
  Private Sub Main_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    If Not startPath Like "*Debug" Then On Error Resume Next

    ' Saving has to come before Kill, because the process ends at once and nothing after it runs.
    SaveScanScope()
    Process.GetCurrentProcess.Kill()
  End Sub
#End Region

#Region "Verify the key"
  ''' <summary>
  ''' Verify the key after the main screen is loaded
  ''' </summary>
  Private Sub tBg_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tBg.Tick
    If Not startPath Like "*Debug" Then On Error Resume Next

    ' The timer polls until verifiedKey turns true, then shows the license once and stops itself.
    If verifiedKey Then
      DisplayLicense(Me)
      tBg.Stop()
    End If
  End Sub

  Private Sub SetEnabled(ByVal enabled As Boolean)
    If Not startPath Like "*Debug" Then On Error Resume Next

    ' Turns the scope panels, reset links and all header and footer labels on or off together.
    pDrives.Enabled = enabled
    pTypes.Enabled = enabled

    llResetRes.Enabled = enabled
    llResetTypes.Enabled = enabled
    lReset.Enabled = enabled

    lLoad.Enabled = enabled
    lOpt.Enabled = enabled
    lLicense.Enabled = enabled
    lLang.Enabled = enabled

    lHome.Enabled = enabled
    lHelp.Enabled = enabled
    lThemes.Enabled = enabled
    lAbout.Enabled = enabled
    lMore.Enabled = enabled
    lFB.Enabled = enabled
    lTwitter.Enabled = enabled
    lYTB.Enabled = enabled
    lHideShow.Enabled = enabled
  End Sub
#End Region

#Region "Themes"
  Private Sub cmsThemes_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) _
    Handles cmsThemes.ItemClicked, tsmiCust.DropDownItemClicked
    If Not startPath Like "*Debug" Then On Error Resume Next

    ' Also handles clicks in tsmiCust's dropdown. The menu is hidden first so that it is not left
    ' open behind the Options dialog.
    cmsThemes.Visible = False
    Select Case e.ClickedItem.Name
      Case "tsmiGray"
        My.Settings.theme = "Gray"
      Case "tsmiBlue"
        My.Settings.theme = "Blue"
      Case "tsmiEggplant"
        My.Settings.theme = "Eggplant"
      Case "tsmi139Mail"
        My.Settings.theme = "139Mail"
      Case "tsmiCust"
        ' Custom colours shorter than five characters open Options on its theme page instead of
        ' switching, so the current theme stays in effect.
        If My.Settings.cust_theme.Length < 5 Then
          My.Forms.Options.rbTheme.Checked = True
          My.Forms.Options.ShowDialog(Me)
        Else
          My.Settings.theme = "cust"
        End If
      Case "tsmiEdit"
        My.Forms.Options.rbTheme.Checked = True
        My.Forms.Options.ShowDialog(Me)
    End Select

    ' The theme is saved and reapplied after every click, including one that only opened the
    ' Options dialog.
    My.Settings.Save()

    SetTheme()
  End Sub

  Public Sub SetTheme()
    If Not startPath Like "*Debug" Then On Error Resume Next

    ' The dictionary is rebuilt from scratch, so its five keys (main, highlight, title, banner,
    ' link) always come from the current theme name; a blank name becomes "Blue".
    theme.Clear()
    If My.Settings.theme.Trim.Length < 1 Then My.Settings.theme = "Blue"
    Select Case My.Settings.theme
      Case "Gray"
        theme.Add("main", Color.FromArgb(103, 103, 103))
        theme.Add("highlight", Color.FromArgb(77, 77, 77))
        theme.Add("title", Color.FromArgb(217, 217, 217))
        theme.Add("banner", Color.FromArgb(79, 79, 79))
        theme.Add("link", Color.FromArgb(4, 165, 240))
      Case "Blue"
        theme.Add("main", Color.FromArgb(93, 107, 153))
        theme.Add("highlight", Color.FromArgb(64, 80, 141))
        theme.Add("title", Color.FromArgb(204, 213, 240))
        theme.Add("banner", Color.FromArgb(59, 79, 129))
        theme.Add("link", Color.FromArgb(4, 165, 240))
      Case "Eggplant"
        theme.Add("main", Color.FromArgb(106, 98, 123))
        theme.Add("highlight", Color.FromArgb(136, 129, 149))
        theme.Add("title", Color.FromArgb(151, 145, 163))
        theme.Add("banner", Color.FromArgb(75, 70, 87))
        theme.Add("link", Color.FromArgb(0, 128, 192))
      Case "139Mail"
        theme.Add("main", Color.FromArgb(129, 106, 82))
        theme.Add("highlight", Color.FromArgb(148, 129, 104))
        theme.Add("title", Color.FromArgb(168, 153, 127))
        theme.Add("banner", Color.FromArgb(89, 73, 57))
        theme.Add("link", Color.FromArgb(0, 128, 192))
      Case "cust"
        Dim clrs() As String
        If My.Settings.cust_theme.Length > 5 Then
          ' cust_theme holds five pipe-separated signed 32-bit ARGB values in key order; for
          ' example, -16777216 is opaque black.
          clrs = My.Settings.cust_theme.Split("|"c)
          theme.Add("main", Color.FromArgb(CInt(clrs(0))))
          theme.Add("highlight", Color.FromArgb(CInt(clrs(1))))
          theme.Add("title", Color.FromArgb(CInt(clrs(2))))
          theme.Add("banner", Color.FromArgb(CInt(clrs(3))))
          theme.Add("link", Color.FromArgb(CInt(clrs(4))))
        End If
    End Select

    'Set the color
    Me.BackColor = theme("main")
    lDrives.BackColor = theme("title")
    lTypes.BackColor = theme("title")
    lCurrent.BackColor = theme("title")

    llResetRes.BackColor = theme("title")
    llResetTypes.BackColor = theme("title")
    llResetRes.LinkColor = theme("link")
    llResetTypes.LinkColor = theme("link")

    pBanner.BackColor = theme("banner")

    Dim cms As ContextMenuStrip
    Dim tsmi As ToolStripMenuItem
    For Each r As Object In components.Components
      If TypeOf r Is ContextMenuStrip Then
        cms = CType(r, ContextMenuStrip)
        ' Every context menu gets a hover renderer in the banner colour, but the one whose Text is
        ' "THEMES" keeps its own item colours.
        cms.Renderer = New CMSMouseOverColorRenderer(theme("banner"))
        If cms.Text <> "THEMES" Then
          For Each i As Object In cms.Items
            If TypeOf i Is ToolStripMenuItem Then
              tsmi = CType(i, ToolStripMenuItem)
              tsmi.BackColor = theme("main")
              tsmi.ForeColor = Color.White
            End If
          Next
        End If
      End If
    Next

    ' The loop only recolours top-level items of menus other than THEMES, so these two items are
    ' coloured one by one.
    tsmiCust.BackColor = theme("main")
    tsmiCust.ForeColor = Color.White

    tsmiEdit.BackColor = theme("main")
    tsmiEdit.ForeColor = Color.White
  End Sub

  Private Sub HideShowButtons()
    If Not startPath Like "*Debug" Then On Error Resume Next

    ' When hidden, pDrives stretches down to lReset's bottom edge and is brought to the front,
    ' covering the button row; when shown, it stops BS above lReset.
    If My.Settings.hide_buttons Then
      lHideShow.Image = My.Resources.expand16
      pDrives.Height = lReset.Top + lReset.Height - pDrives.Top
      pDrives.BringToFront()
      tt.SetToolTip(lHideShow, GetWord("show_buttons"))
    Else
      lHideShow.Image = My.Resources.shrink16
      pDrives.Height = lReset.Top - BS - pDrives.Top
      tt.SetToolTip(lHideShow, GetWord("hide_buttons"))
    End If
    ' The list and the border follow the panel's new height and keep a BS margin at the bottom.
    lbFF.Height = pDrives.Height - lbFF.Top - BS
    lBorder.Height = pDrives.Height - lBorder.Top - BS
  End Sub
#End Region

#Region "Verify the size of files"
  ''' <summary>
  ''' To verify the size of files
  ''' </summary>
  Private Sub tDS_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tDS.Tick
    If Not startPath Like "*Debug" Then On Error Resume Next

    ' Stopping first makes this a one-shot check.
    tDS.Stop()
    ' Size in KB, rounded by CInt with banker's rounding: 524,800 bytes is 512.5, which becomes
    ' 512.
    Dim kb As Integer = CInt(New FileInfo(Application.ExecutablePath).Length / 1024)
    ' A gap of more than 3 KB from the number shown in tsmiVFS triggers VGetFileSize; with 512
    ' against "510" the gap is 2, so nothing happens.
    If Math.Abs(kb - CInt(tsmiVFS.Text)) > 3 Then VGetFileSize()
  End Sub
#End Region

End Class
