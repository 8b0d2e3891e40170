Public Class StartTests

    <Fact>
    Public Sub StartSavesFirstSettingsAndShowsEnglishWords()
        Dim m = Main()
        Assert.StartsWith("|", Global.My.MySettings.Default.exclude)
        Assert.Equal("Find Now", m.lFind.Text)
        Assert.Equal("Where to search", m.lDrives.Text)
        Assert.Equal("S", m.lFind.Tag)
    End Sub

End Class
