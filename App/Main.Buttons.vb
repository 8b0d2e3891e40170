' Keeps the scan-option checkboxes consistent and routes the form's label "buttons", context menus
' and shortcut keys to their actions. The fourteen file-type boxes and the cbAll master box drive
' each other through their CheckedChanged handlers, so one assignment can cascade through both
' handlers. Most menu and link actions pick a language-specific URL from My.Settings using the
' lang code ("de", "fr", "sc", "tc", otherwise a default) and pass it to OpenRes. Every handler
' starts with the same guard: when startPath does not end in "Debug", On Error Resume Next lets
' later lines run past a failing one.
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    Private Sub cbTypes_CheckedChanged(sender As Object, e As EventArgs) Handles cbMOD.CheckedChanged, _
        cbIFF.CheckedChanged, cbM4A.CheckedChanged, cbWAV.CheckedChanged, cbMP3.CheckedChanged, cbWMA.CheckedChanged, _
        cbOthers.CheckedChanged, cbAPE.CheckedChanged, cbCDA.CheckedChanged, cbReal.CheckedChanged, cbAIFF.CheckedChanged, _
        cbMIDI.CheckedChanged, cbOGG.CheckedChanged, cbFLAC.CheckedChanged
        ' Runs after any single type box changes. cbAll becomes False only when all fourteen are
        ' unchecked and True only when all fourteen are checked. Unchecking one box out of a full
        ' set leaves cbAll True. Setting cbAll to the value it already has raises no event, so the
        ' cascade started by cbAll_CheckedChanged stops here.
        If Not startPath Like "*Debug" Then On Error Resume Next
        If Not (cbMP3.Checked OrElse cbWMA.Checked OrElse cbWAV.Checked OrElse cbM4A.Checked OrElse cbIFF.Checked OrElse cbMOD.Checked OrElse cbCDA.Checked OrElse cbAPE.Checked OrElse cbOGG.Checked OrElse cbMIDI.Checked OrElse cbAIFF.Checked OrElse cbReal.Checked OrElse cbFLAC.Checked OrElse cbOthers.Checked) Then
            cbAll.Checked = False
        ElseIf cbMP3.Checked AndAlso cbWMA.Checked AndAlso cbWAV.Checked AndAlso cbM4A.Checked AndAlso cbIFF.Checked AndAlso cbMOD.Checked AndAlso cbCDA.Checked AndAlso cbAPE.Checked AndAlso cbOGG.Checked AndAlso cbMIDI.Checked AndAlso cbAIFF.Checked AndAlso cbReal.Checked AndAlso cbFLAC.Checked AndAlso cbOthers.Checked Then
            cbAll.Checked = True
        End If
    End Sub

    Private Sub cbAll_CheckedChanged(sender As Object, e As EventArgs) Handles cbAll.CheckedChanged
        ' Copies the master state onto every type box in turn. Each assignment that changes a box
        ' re-enters cbTypes_CheckedChanged, but the master is already at the matching value by the
        ' time the last box is set, so no further cbAll event is raised.
        If Not startPath Like "*Debug" Then On Error Resume Next
        cbMP3.Checked = cbAll.Checked
        cbWMA.Checked = cbAll.Checked
        cbWAV.Checked = cbAll.Checked
        cbM4A.Checked = cbAll.Checked
        cbIFF.Checked = cbAll.Checked
        cbMOD.Checked = cbAll.Checked
        cbCDA.Checked = cbAll.Checked
        cbAPE.Checked = cbAll.Checked
        cbOGG.Checked = cbAll.Checked
        cbMIDI.Checked = cbAll.Checked
        cbAIFF.Checked = cbAll.Checked
        cbReal.Checked = cbAll.Checked
        cbFLAC.Checked = cbAll.Checked
        cbOthers.Checked = cbAll.Checked
    End Sub

    Private Sub cbExcept_CheckedChanged(sender As Object, e As EventArgs) Handles cbCD.CheckedChanged, cbSystem.CheckedChanged, _
        cbNetwork.CheckedChanged
        ' Any change to one of the three exclusion boxes, checking or unchecking, selects the
        ' rbExcept mode.
        If Not startPath Like "*Debug" Then On Error Resume Next
        rbExcept.Checked = True
    End Sub

    Private Sub Buttons_MouseEnter(sender As Object, e As EventArgs) Handles lFind.MouseEnter, lReset.MouseEnter, _
        lHelp.MouseEnter, lThemes.MouseEnter, lFB.MouseEnter, lTwitter.MouseEnter, lYTB.MouseEnter, lAbout.MouseEnter, _
        lMore.MouseEnter, lHome.MouseEnter, lLicense.MouseEnter, lVirtual.MouseEnter, lOpt.MouseEnter, lLoad.MouseEnter, _
        lLang.MouseEnter, lHideShow.MouseEnter
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' The sender is cast to Control so this handler can serve every label it is wired to.
        Dim C As Control = CType(sender, Control)
        C.BackColor = theme("highlight")
        ' lFind and lVirtual are highlighted as a pair, so hovering either lights both as one
        ' combined button.
        If C.Name = "lFind" OrElse C.Name = "lVirtual" Then
            lVirtual.BackColor = theme("highlight")
            lFind.BackColor = theme("highlight")
        End If
    End Sub

    Private Sub Buttons_MouseLeave(sender As Object, e As EventArgs) Handles lFind.MouseLeave, lReset.MouseLeave, _
        lHelp.MouseLeave, lThemes.MouseLeave, lFB.MouseLeave, lTwitter.MouseLeave, lYTB.MouseLeave, lAbout.MouseLeave, _
        lMore.MouseLeave, lHome.MouseLeave, lLicense.MouseLeave, lVirtual.MouseLeave, lOpt.MouseLeave, lLoad.MouseLeave, _
        lLang.MouseLeave, lHideShow.MouseLeave
        If Not startPath Like "*Debug" Then On Error Resume Next
        Dim C As Control = CType(sender, Control)
        ' Nothing for a Color is Color.Empty, which returns the label to its ambient BackColor
        ' instead of a fixed color.
        C.BackColor = Nothing
        If C.Name = "lFind" OrElse C.Name = "lVirtual" Then
            lVirtual.BackColor = Nothing
            lFind.BackColor = Nothing
        End If
    End Sub

    Private Sub cmsLicense_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles cmsLicense.ItemClicked
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' The menu is hidden before the chosen action runs, so it is not left open behind a dialog
        ' or a browser window.
        cmsLicense.Visible = False
        Select Case e.ClickedItem.Name
            Case "tsmiLBuy"
                Purchase(False)
            Case "tsmiLInput"
                InputKey(Me, lProgress)
            Case "tsmiLRetrieve"
                ' Unlike most other menu items, the key-retrieval URL has German and French
                ' variants as well as the two Chinese ones.
                Select Case My.Settings.lang
                    Case "de"
                        OpenRes(My.Settings.u_key_de)
                    Case "fr"
                        OpenRes(My.Settings.u_key_fr)
                    Case "sc"
                        OpenRes(My.Settings.u_key_sc)
                    Case "tc"
                        OpenRes(My.Settings.u_key_tc)
                    Case Else
                        OpenRes(My.Settings.u_key)
                End Select
        End Select
    End Sub

    Private Sub cmsMore_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles cmsMore.ItemClicked
        If Not startPath Like "*Debug" Then On Error Resume Next
        cmsMore.Visible = False
        Select Case e.ClickedItem.Name
            Case "tsmiNew"
                ' The updates page has only Chinese variants, so "de" and "fr" fall through to the
                ' default URL.
                Select Case My.Settings.lang
                    Case "sc"
                        OpenRes(My.Settings.u_updates_sc)
                    Case "tc"
                        OpenRes(My.Settings.u_updates_tc)
                    Case Else
                        OpenRes(My.Settings.u_updates)
                End Select
            Case "tsmiSupport"
                Select Case My.Settings.lang
                    Case "de"
                        OpenRes(My.Settings.u_support_de)
                    Case "fr"
                        OpenRes(My.Settings.u_support_fr)
                    Case "sc"
                        OpenRes(My.Settings.u_support_sc)
                    Case "tc"
                        OpenRes(My.Settings.u_support_tc)
                    Case Else
                        OpenRes(My.Settings.u_support)
                End Select
            Case "tsmiAllDup"
                Select Case My.Settings.lang
                    Case "de"
                        OpenRes(My.Settings.u_solution_de)
                    Case "fr"
                        OpenRes(My.Settings.u_solution_fr)
                    Case "sc"
                        OpenRes(My.Settings.u_solution_sc)
                    Case "tc"
                        OpenRes(My.Settings.u_solution_tc)
                    Case Else
                        OpenRes(My.Settings.u_solution)
                End Select
            Case "tsmiZALVINIA"
                Select Case My.Settings.lang
                    Case "de"
                        OpenRes(My.Settings.u_company_de)
                    Case "fr"
                        OpenRes(My.Settings.u_company_fr)
                    Case "sc"
                        OpenRes(My.Settings.u_company_sc)
                    Case "tc"
                        OpenRes(My.Settings.u_company_tc)
                    Case Else
                        OpenRes(My.Settings.u_company)
                End Select
            Case "tsmiLatest"
                ' The wait prompt is shown before the version check and removed after it. Outside
                ' a Debug path, AfterPrompt still runs even if CheckLatestVer raises an error.
                WaitPrompt(GetWord("checking_new"), Me, lProgress)
                CheckLatestVer(False)
                AfterPrompt(Me, lProgress)
            Case "tsmiTrans"
                OpenRes(My.Settings.u_translate)
            Case "tsmiRecommend"
                Select Case My.Settings.lang
                    Case "de"
                        OpenRes(My.Settings.u_recommend_de)
                    Case "fr"
                        OpenRes(My.Settings.u_recommend_fr)
                    Case "sc"
                        OpenRes(My.Settings.u_recommend_sc)
                    Case "tc"
                        OpenRes(My.Settings.u_recommend_tc)
                    Case Else
                        OpenRes(My.Settings.u_recommend)
                End Select
        End Select
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' Ctrl+L loads and Ctrl+R resets by calling the same handlers as the labels, passing the
        ' label as sender so the Name-based Select in Buttons_Click matches.
        If e.Control Then
            Select Case e.KeyCode
                Case Keys.L
                    Buttons_Click(lLoad, New EventArgs)
                Case Keys.R
                    lReset_Click(lReset, New EventArgs)
            End Select
        End If
        ' F5 and F7 are checked apart from the Ctrl test, so Ctrl+F5 and Ctrl+F7 also trigger
        ' them.
        Select Case e.KeyCode
            Case Keys.F5
                lFind_Click(lFind, New EventArgs)
            Case Keys.F7
                Buttons_Click(lOpt, New EventArgs)
        End Select
    End Sub

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' Language text, scan scope and theme are applied before HideShowButtons and the title
        ' text are set.
        LoadLangText()
        LoadScanScope()
        SetTheme()
        HideShowButtons()
        Me.Text = EFN
        lEFN.Text = EFN & " v" & MAIN_VER
        ' Places the form 38.2% of the way across the free space rather than centering it. For
        ' example, a 1920-wide working area and an 800-wide form give (1920-800)*0.382 = 427.84,
        ' stored as 428.
        Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) * 0.382
        Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) * 0.382
    End Sub

    Private Sub Buttons_Click(sender As Object, e As EventArgs) Handles lEFN.Click, lLogo.Click, lHelp.Click, lThemes.Click, lFB.Click, _
        lTwitter.Click, lYTB.Click, lAbout.Click, lMore.Click, lHome.Click, lLicense.Click, lVirtual.Click, lLicType.Click, lOpt.Click, _
        lLoad.Click, llSelFF.Click, llSelDrives.Click, llTypesManager.Click, lLang.Click, llResetRes.Click, llResetTypes.Click, _
        lHideShow.Click, llClsFF.Click
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' Dispatch is by the sender's Name string, so renaming a control in the designer silently
        ' disconnects it from its Case here.
        Select Case CType(sender, Control).Name
            Case "llResetRes"
                ' The guards only assign boxes that actually change, since each change raises
                ' cbExcept_CheckedChanged.
                If Not rbExcept.Checked Then rbExcept.Checked = True
                If Not cbSystem.Checked Then cbSystem.Checked = True
                If Not cbCD.Checked Then cbCD.Checked = True
                If Not cbNetwork.Checked Then cbNetwork.Checked = True
            Case "llResetTypes"
                ' If cbAll was False, True checks every box and False then clears them. If it was
                ' already True, the first line raises nothing and False clears them. Either way
                ' all fourteen start cleared, and the thirteen checks that follow leave cbOthers
                ' off.
                cbAll.Checked = True
                cbAll.Checked = False
                cbMP3.Checked = True
                cbWMA.Checked = True
                cbWAV.Checked = True
                cbM4A.Checked = True
                cbIFF.Checked = True
                cbMOD.Checked = True
                cbCDA.Checked = True
                cbAPE.Checked = True
                cbOGG.Checked = True
                cbMIDI.Checked = True
                cbAIFF.Checked = True
                cbReal.Checked = True
                cbFLAC.Checked = True
            Case "llTypesManager"
                Types.ShowDialog(Me)
            Case "llSelDrives"
                DrivesSelector.ShowDialog(Me)
            Case "llSelFF"
                FFSelector.ShowDialog(Me)
            Case "llClsFF"
                ' Confirmation is asked only when the list has entries. No, Cancel or closing the
                ' box all leave the list as it is.
                If lbFF.Items.Count > 0 Then
                    If MsgBox(GetWord("ask_remove_all"), MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
                End If
                lbFF.Items.Clear()
            Case "lOpt"
                ' rbDup is selected before each showing, so the Options dialog always opens on
                ' that option.
                Options.rbDup.Checked = True
                Options.ShowDialog(Me)
            Case "lLoad"
                ' A fresh, empty result dictionary ordered by DescComparer replaces any previous
                ' one, and loadFromMain is set before Result is opened.
                finalResult = New SortedDictionary(Of String, List(Of String))(New DescComparer)
                loadFromMain = True
                Result.ShowDialog(Me)
            Case "lLicense"
                cmsLicense.Show(lLicense, 0, lLicense.Height)
            Case "lLicType"
                ' When lFind's Tag is "F", clicking the license-type label does nothing. Otherwise
                ' the purchase prompt appears only while licenseType is empty.
                If lFind.Tag.ToString = "F" Then Exit Sub
                If licenseType.Length < 1 Then Purchase(False)
            Case "lVirtual"
                ' lVirtual behaves exactly like lFind, matching the shared hover highlight.
                lFind_Click(lFind, New EventArgs)
            Case "lLogo", "lEFN", "lHome"
                ' The same Tag "F" check blocks opening the home page from the logo, product name
                ' and home labels.
                If lFind.Tag.ToString = "F" Then Exit Sub
                Select Case My.Settings.lang
                    Case "de"
                        OpenRes(My.Settings.u_home_de)
                    Case "fr"
                        OpenRes(My.Settings.u_home_fr)
                    Case "sc"
                        OpenRes(My.Settings.u_home_sc)
                    Case "tc"
                        OpenRes(My.Settings.u_home_tc)
                    Case Else
                        OpenRes(My.Settings.u_home)
                End Select
            Case "lHelp"
                Select Case My.Settings.lang
                    Case "de"
                        OpenRes(My.Settings.u_usage_de)
                    Case "fr"
                        OpenRes(My.Settings.u_usage_fr)
                    Case "sc"
                        OpenRes(My.Settings.u_usage_sc)
                    Case "tc"
                        OpenRes(My.Settings.u_usage_tc)
                    Case Else
                        OpenRes(My.Settings.u_usage)
                End Select
            Case "lThemes"
                ' The menu is shown first and its check marks are then rebuilt from
                ' My.Settings.theme. A blank theme is replaced by "Blue" in memory without Save.
                ' An unrecognised theme name leaves no item checked.
                cmsThemes.Show(lThemes, 0, lThemes.Height)
                tsmiGray.Checked = False
                tsmiBlue.Checked = False
                tsmiEggplant.Checked = False
                tsmi139Mail.Checked = False
                tsmiCust.Checked = False
                If My.Settings.theme.Trim.Length < 1 Then My.Settings.theme = "Blue"
                Select Case My.Settings.theme
                    Case "Gray"
                        tsmiGray.Checked = True
                    Case "Blue"
                        tsmiBlue.Checked = True
                    Case "Eggplant"
                        tsmiEggplant.Checked = True
                    Case "139Mail"
                        tsmi139Mail.Checked = True
                    Case "cust"
                        tsmiCust.Checked = True
                End Select
            Case "lAbout"
                About.ShowDialog()
            Case "lMore"
                cmsMore.Show(lMore, 0, lMore.Height)
            Case "lFB"
                OpenRes(My.Settings.u_facebook)
            Case "lTwitter"
                OpenRes(My.Settings.u_twitter)
            Case "lYTB"
                OpenRes(My.Settings.u_ytb)
            Case "lLang"
                cmsLangs.Show(lLang, 0, lLang.Height)
            Case "lHideShow"
                ' The flag is toggled and saved before HideShowButtons reads it.
                My.Settings.hide_buttons = Not My.Settings.hide_buttons
                My.Settings.Save()
                HideShowButtons()
        End Select
    End Sub

    ''' <summary>
    ''' Restores the default scan scope first and then the default type selection: rbExcept with all
    ''' three exclusions checked, and every type except cbOthers.
    ''' </summary>
    Private Sub lReset_Click(sender As Object, e As EventArgs) Handles lReset.Click
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' Each exclusion box that changes also re-selects rbExcept through
        ' cbExcept_CheckedChanged.
        rbExcept.Checked = True
        cbSystem.Checked = True
        cbCD.Checked = True
        cbNetwork.Checked = True
        ' As in llResetTypes, setting True first makes the False assignment clear every box, so
        ' the all-checked state is never reached and cbAll stays False.
        cbAll.Checked = True
        cbAll.Checked = False
        cbMP3.Checked = True
        cbWMA.Checked = True
        cbWAV.Checked = True
        cbM4A.Checked = True
        cbIFF.Checked = True
        cbMOD.Checked = True
        cbCDA.Checked = True
        cbAPE.Checked = True
        cbOGG.Checked = True
        cbMIDI.Checked = True
        cbAIFF.Checked = True
        cbReal.Checked = True
        cbFLAC.Checked = True
        ' After the clearing step cbOthers is already unchecked, so this assignment raises no
        ' event.
        cbOthers.Checked = False
    End Sub

End Class
