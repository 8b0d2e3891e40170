''' <summary>
''' Exercises the results window. Each test writes small .mp3 files into a fresh folder, searches it
''' through the helpers, and reads the rows back, where a leading "+" marks the row left unchecked
''' in its group. The tests cover reloading the last result, checking and deleting files, and
''' checking rows by path. The date rule chosen in Options decides which copy of a group stays
''' unchecked.
''' </summary>
Public Class ResultTests

    <Fact>
    Public Sub LastResultListsTheFilesThatStillExist()
        Dim m = Main()
        Dim d = NewDir()
        Dim a = Put(d, "a.mp3", "same") : Put(d, "b.mp3", "same") : Put(d, "c.mp3", "same")
        Dim x = Put(d, "x.mp3", "other!") : Put(d, "y.mp3", "other!")
        Click(m.llResetTypes)
        FindIn(d)
        Assert.Equal(5, Rows.Count)
        File.Delete(a) : File.Delete(x)
        Assert.Equal({"Last result"}, Modal(Sub() Press(Keys.Control Or Keys.L)))
        ' a, b and c share "same" while x and y share "other!". After a and x go, only b and c
        ' remain: 8 bytes in one group, since y has no partner left.
        Assert.Equal({d & "/b.mp3", d & "/c.mp3"}, Rows.Select(Function(r) r.TrimStart("+"c)).OrderBy(Function(r) r))
        Assert.Equal("8 bytes, 2 duplicate audio files, 1 group", Forms.Result.lSFound.Text)
        File.Delete(Global.Result.LastFile)
        ' Once the saved file is gone, loading reports that there is none, leaves the results
        ' window hidden and shows no rows.
        Assert.Contains("There is no saved result yet.", Modal(Sub() Click(m.lLoad), Sub(f As Form) Exit Sub))
        Assert.False(Forms.Result.Visible)
        Assert.Empty(Rows)
    End Sub

    <Fact>
    Public Sub DeleteCheckedRemovesTheFilesAndNamesTheFailures()
        Dim d = NewDir()
        Dim a = Put(d, "a.mp3", "same") : Put(d, "b.mp3", "same")
        Dim x = Put(d, "x.mp3", "sam2") : Put(d, "y.mp3", "sam2")
        Dim gone As String = Nothing
        ' The dialog answers are used in order. The first delete is refused with "No". Then the
        ' second checked file is removed from disk by the test, so the confirmed delete fails on
        ' it.
        Dim seen = FindIn(d, Sub(f As Form)
                                 Click(Forms.Result.bDelete)
                                 Dim c = Forms.Result.tlv.CheckedItems
                                 gone = c(1).Name
                                 File.Delete(gone)
                                 Click(Forms.Result.bDelete)
                                 f.Close()
                             End Sub, "No", "Yes", "Close")
        Assert.Equal({"Duplicate audio files", "Delete the checked files?", "Delete the checked files?", "Deleting"}, seen)
        ' Of the four files, the app deletes one and the test removed gone, leaving two. The row
        ' for gone stays while the deleted file's row goes.
        Assert.Equal(2, Directory.GetFiles(d).Length)
        Assert.Equal(3, Rows.Count)
        Assert.Contains(gone, Rows)
        Assert.Equal("1 files deleted, 4 bytes freed." & vbCrLf & "Could not be deleted:" & vbCrLf & gone, Forms.DelProgress.lDelFile.Text)
    End Sub

    <Fact>
    Public Sub CheckByPathsSetsTheRowsUnderThePaths()
        Dim d = NewDir()
        Put(d, "a.mp3", "same") : Put(d, "s/b.mp3", "same") : Put(d, "S2/c.mp3", "same")
        Dim seen = FindIn(d, Sub(f As Form)
                                 Click(Forms.Result.bCheckPaths)
                                 f.Close()
                             End Sub, Sub(f As Form)
                              Dim c = CType(f, Global.CheckByPaths)
                              Click(c.bCheck)
                              c.tbPaths.Text = d
                              Click(c.bCheck)
                              ' Unchecking "d/S" with blank lines also unchecks s/b.mp3 and
                              ' S2/c.mp3, so the path match ignores case and folder ends. a.mp3
                              ' stays checked from the earlier bCheck.
                              c.tbPaths.Text = d & "/S" & vbCrLf & vbCrLf
                              Click(c.bUncheck)
                              f.Close()
                          End Sub)
        Assert.Equal({"Duplicate audio files", "Check by paths", "Enter at least one folder path."}, seen)
        Assert.Equal({d & "/a.mp3", "+" & d & "/s/b.mp3", "+" & d & "/S2/c.mp3"}, Rows.OrderBy(Function(r) r.TrimStart("+"c)))
    End Sub

    <Fact>
    Public Sub ChangedRuleChangesTheFileTheSearchKeeps()
        Dim m = Main()
        Dim d = NewDir()
        Dim old = Put(d, "old.mp3", "same")
        File.SetLastWriteTime(old, #1/1/2020#)
        Dim young = Put(d, "new.mp3", "same")
        FindIn(d)
        Assert.Contains("+" & young, Rows)
        Modal(Sub() Click(m.lOpt), Sub(f As Form)
                                       CType(f, Global.Options).rbCreatedE.Checked = True
                                       Click(CType(f, Global.Options).bOK)
                                   End Sub)
        FindIn(d)
        ' The rule is put back before the assertion, so a failure cannot carry it into later
        ' tests.
        Settings.created = "L"
        Assert.Contains("+" & old, Rows)
    End Sub

End Class
