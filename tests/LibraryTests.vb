Imports BRIROVO.Utility

Public Class LibraryTests

    <Fact>
    Public Sub InStringsMatchesOnlyWholeValues()
        ' InStrings is true only when the first argument equals one of the others; "f" against "F"
        ' fails, so the match is case-sensitive.
        Assert.True(General.InStrings("P", "F", "P"))
        Assert.False(General.InStrings("S", "F", "P"))
        Assert.False(General.InStrings("f", "F", "P"))
    End Sub

    <Fact>
    Public Sub KillProcessEndsTheProcessOfThatName()
        Dim exe As String = Path.Combine(Path.GetTempPath(), "brirovotest")
        File.Copy("/bin/sleep", exe, True)
        Shell("chmod +x " & exe, AppWinStyle.Hide, True)
        Dim p As Process = Process.Start(exe, "60")
        Threading.Thread.Sleep(500)
        ' The process runs as lower-case "brirovotest", so ending it by "BRIROVOTEST" shows that
        ' the name match ignores case.
        TProcess.KillProcess("N", "BRIROVOTEST")
        Assert.True(p.WaitForExit(5000))
    End Sub

End Class
