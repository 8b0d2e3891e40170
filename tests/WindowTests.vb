''' <summary>
''' Checks the main window's menus, links and dialogs: themes, languages, the collapsible buttons,
''' licence keys, update checks and the page each link opens. Every test works through the shared
''' settings field s, so a test can steer the app by writing a setting directly. The Opened helper
''' gives the page last opened. Opens clicks a control and compares that page.
''' </summary>
Public Class WindowTests

    ''' <summary>
    ''' One settings object serves every test in the class, and the app reads what is written to it;
    ''' s.lang below changes the page it opens.
    ''' </summary>
    Private ReadOnly s As Global.My.MySettings = Settings()

    Private Sub Opens(c As Object, page As String)
        Click(c)
        Assert.Equal("https://www.example.com/" & page, Opened())
    End Sub

    <Fact>
    Public Sub ThemesRecolourTheWindow()
        Dim m = Main()
        Click(m.lThemes)
        Assert.True(m.cmsThemes.Visible)
        Click(m.tsmiGray)
        Assert.Equal(Color.FromArgb(103, 103, 103).ToArgb, m.BackColor.ToArgb)
        ' cust_theme is cleared before the custom entry opens Options. The handler paints lcMain
        ' red only when rbTheme is selected, and OK switches theme to "cust".
        s.cust_theme = ""
        Modal(Sub() Click(m.tsmiCust), Sub(f As Form)
                                           Dim o = CType(f, Global.Options)
                                           If o.rbTheme.Checked Then o.lcMain.BackColor = Color.Red
                                           Click(o.bOK)
                                       End Sub)
        Assert.Equal("cust", s.theme)
        Assert.Equal(Color.Red.ToArgb, m.BackColor.ToArgb)
        ' Cancelling the edit dialog must leave the red custom colour in place.
        Assert.Equal({"Options"}, Modal(Sub() Click(m.tsmiEdit), "Cancel"))
        Assert.Equal(Color.Red.ToArgb, m.BackColor.ToArgb)
        Click(m.tsmiBlue)
        Assert.Equal(Color.FromArgb(93, 107, 153).ToArgb, m.BackColor.ToArgb)
    End Sub

    <Fact>
    Public Sub EveryLanguageHasTheWordsOfEnglishAndAChoiceSwitches()
        Dim m = Main()
        ' Each language file is reduced to its element names in order, each paired with whether it
        ' has text. Every file must therefore fill the same keys as en.xml.
        Dim keys = Function(f As String) Xml.Linq.XElement.Load(f).Elements.Select(Function(e) e.Name.LocalName & "=" & (e.@text > ""))
        Dim langs = Directory.GetFiles(startPath & "/langs")
        Assert.Equal(12, langs.Length)
        For Each f In langs
            Assert.Equal(keys(startPath & "/langs/en.xml"), keys(f))
        Next
        Click(m.lLang)
        Click(m.cmsLangs.Items.Cast(Of ToolStripItem).First(Function(i) i.Text = "Deutsch"))
        Assert.Equal("Jetzt suchen", m.lFind.Text)
        Assert.Equal("Wo suchen", m.lDrives.Text)
        Assert.Equal("Nach Updates suchen", m.tsmiLatest.Text)
        ' The translated menu item must keep the main theme colour.
        Assert.Equal(theme("main"), m.tsmiLatest.BackColor)
        ' The last language item opens the translation page. Item 1 is English, which is checked
        ' after switching back.
        Click(m.cmsLangs.Items(m.cmsLangs.Items.Count - 1))
        Assert.Equal("https://www.example.com/translate", Opened())
        Click(m.cmsLangs.Items(1))
        Assert.Equal("Find Now", m.lFind.Text)
        Assert.True(CType(m.cmsLangs.Items(1), ToolStripMenuItem).Checked)
    End Sub

    <Fact>
    Public Sub ButtonsHideAndShow()
        Dim m = Main()
        Dim hidden As Boolean = s.hide_buttons
        Click(m.lHideShow)
        Click(m.lHideShow)
        ' Two clicks return hide_buttons to where it started.
        Assert.Equal(hidden, s.hide_buttons)
        Click(m.lHideShow)
        ' When the buttons are hidden, the drives panel stretches down to lReset's bottom. When
        ' they are shown, it stops 9 pixels above lReset's top.
        Assert.Equal(m.lReset.Bottom, m.pDrives.Bottom)
        Click(m.lHideShow)
        Assert.Equal(m.lReset.Top - 9, m.pDrives.Bottom)
        Assert.False(s.hide_buttons)
    End Sub

    <Fact>
    Public Sub LicenceMenuBuysAndRefusesKeys()
        Dim m = Main()
        Click(m.lLicense)
        Click(m.tsmiLBuy)
        Assert.Equal("https://www.example.com/order?source=ui", Opened())
        Dim seen = Modal(Sub() Click(m.tsmiLInput), Sub(f As Form)
                                                        f.Controls.OfType(Of TextBox).First.Text = "AAAA-BBBB-CCCC"
                                                        ' Button captions are matched with "&" removed, so a
                                                        ' mnemonic caption still reads "OK".
                                                        Click(f.Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "OK"))
                                                    End Sub)
        ' Three windows are seen, the second being the refusal, and no key is stored.
        Assert.Equal("The key is not valid.", seen(1))
        Assert.Equal(3, seen.Count)
        Assert.Equal("", s.key)
        Click(m.tsmiLRetrieve)
        Assert.Equal("https://www.example.com/key", Opened())
        Click(m.lLicType)
        Assert.Equal("https://www.example.com/order?source=ui", Opened())
    End Sub

    <Fact>
    Public Sub MoreChecksForUpdatesAndOpensItsPages()
        Dim m = Main()
        Dim v = Put(NewDir(), "v.txt", "17.3")
        ' u_ver points at a local file holding the published version. 17.3 is offered as newer,
        ' 17.2 is not, and a missing file gives the connection message.
        s.u_ver = "file://" & v
        Assert.Equal({"A new version is out. Download it now?"}, Modal(Sub() Click(m.tsmiLatest), "Cancel"))
        File.WriteAllText(v, "17.2")
        Assert.Equal({"You have the latest version."}, Modal(Sub() Click(m.tsmiLatest)))
        File.Delete(v)
        Assert.StartsWith("Cannot connect", Modal(Sub() Click(m.tsmiLatest))(0))
        ' A failed check must leave the main window enabled.
        Assert.True(m.Enabled)
        Opens(m.tsmiNew, "updates") : Opens(m.tsmiSupport, "support") : Opens(m.tsmiAllDup, "solution")
        Opens(m.tsmiZALVINIA, "company") : Opens(m.tsmiTrans, "translate") : Opens(m.tsmiRecommend, "recommend")
    End Sub

    <Fact>
    Public Sub LinksOpenTheirPageForTheLanguage()
        Dim m = Main()
        Opens(m.lLogo, "home") : Opens(m.lEFN, "home") : Opens(m.lHome, "home") : Opens(m.lHelp, "usage")
        Opens(m.lFB, "facebook") : Opens(m.lTwitter, "twitter") : Opens(m.lYTB, "youtube")
        ' Help requested on the window opens the same usage page as lHelp.
        Run(m, "OnHelpRequested", New HelpEventArgs(Point.Empty))
        Assert.Equal("https://www.example.com/usage", Opened())
        s.lang = "de"
        ' With lang set to "de", the page path gains a "de" segment. lang goes back to "en" before
        ' the assertion, so a failure still leaves English.
        Click(m.lHome)
        s.lang = "en"
        Assert.Equal("https://www.example.com/de/home", Opened())
    End Sub

    <Fact>
    Public Sub ButtonsAndKeysOpenTheOtherWindows()
        Dim m = Main()
        Assert.Equal({"Options"}, Modal(Sub() Click(m.lOpt)))
        ' F7 opens Options just as lOpt does.
        Assert.Equal({"Options"}, Modal(Sub() Press(Keys.F7)))
        Assert.Equal({"Types manager..."}, Modal(Sub() Click(m.llTypesManager)))
        Assert.Equal({"About"}, Modal(Sub() Click(m.lAbout)))
        Assert.Equal("Trial version", Forms.About.lLicenseType.Text)
        ' The About name line must begin with EFN and MAIN_VER.
        Assert.StartsWith(EFN & " v" & MAIN_VER, Forms.About.lName.Text)
    End Sub

End Class
