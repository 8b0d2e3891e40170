''' <summary>
''' Checks the state the app opens in. A restarted main window must show the saved theme, scope and
''' types in English. The built App.exe must match the size shown by tsmiVFS.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartOpensInTheSavedLanguageThemeAndScope()
        Dim m = Main()
        Assert.StartsWith("|", Settings.exclude)
        With Settings
            .theme = "Gray" : .sel_res = "AE|SN" : .sel_types = "|MP3|Others|"
        End With
        Dim w = Restarted()
        Settings.Reload()
        Assert.Equal("Find Now", w.lFind.Text)
        Assert.Equal("Where to search", w.lDrives.Text)
        Assert.Equal(Color.FromArgb(103, 103, 103).ToArgb, w.BackColor.ToArgb)
        Assert.True(w.rbExcept.Checked AndAlso w.cbSystem.Checked AndAlso w.cbNetwork.Checked AndAlso Not w.cbCD.Checked)
        Assert.True(w.cbMP3.Checked AndAlso w.cbOthers.Checked AndAlso Not w.cbWAV.Checked)
        Dim until As Date = Now.AddSeconds(5)
        ' The licence label appears later, so events are pumped for up to five seconds before its
        ' text is read.
        While Not m.lLicType.Visible AndAlso Now < until
            Application.DoEvents()
        End While
        Assert.Equal("Buy the full version", m.lLicType.Text)
    End Sub

    <Fact>
    Public Sub BuiltAppMatchesTheSizeThatTDSChecks()
        Dim vfs As Integer = CInt(Main.tsmiVFS.Text)
        ' The file length is taken in KiB and rounded; a tsmiVFS value of 500 accepts 497 to 503.
        Assert.InRange(CInt(New FileInfo(startPath & "/App.exe").Length / 1024), vfs - 3, vfs + 3)
    End Sub

End Class
