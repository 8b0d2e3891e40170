''' <summary>
''' Deletes Result's checked files once the window is shown. The VisibleChanged handler disables
''' bClose and queues DeleteChecked with BeginInvoke, so the window can paint first. DeleteChecked
''' sends each file to the Recycle Bin, updates the progress labels and re-enables bClose at the
''' end.
''' </summary>
Public Class DelProgress

    Private Sub DelProgress_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        SetWords(Me)
        bClose.Enabled = False
        BeginInvoke(New MethodInvoker(AddressOf DeleteChecked))
    End Sub

    ''' <summary>
    ''' Deletes the checked files of Result one by one and removes their rows; a file that
    ''' cannot be deleted is named at the end and its row stays.
    ''' </summary>
    Private Sub DeleteChecked()
        ' The checked items are copied first because removing rows while enumerating CheckedItems
        ' would change that collection mid-loop.
        Dim items As New List(Of ListViewItem)
        For Each lvi As ListViewItem In Result.tlv.CheckedItems
            items.Add(lvi)
        Next
        Dim count As Integer = 0
        Dim freed As Long = 0
        Dim failed As String = String.Empty
        For Each lvi As ListViewItem In items
            Dim tag As Dictionary(Of String, String) = lvi.Tag
            lDelFile.Text = tag("path")
            lDelCount.Text = Format(count, "#,0") & " / " & Format(items.Count, "#,0")
            ' The loop runs on the UI thread, so DoEvents lets the labels repaint between
            ' deletions.
            Application.DoEvents()
            Try
                FileIO.FileSystem.DeleteFile(tag("path"), FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
                ' The row is removed and counted only after DeleteFile returns without an
                ' exception.
                Result.tlv.Items.Remove(lvi)
                count += 1
                freed += CLng(tag("size"))
            Catch ex As Exception
                failed &= vbCrLf & tag("path")
            End Try
        Next
        lDelCount.Text = Format(count, "#,0") & " / " & Format(items.Count, "#,0")
        ' XXXX and YYYY in the localised text are replaced by the deleted count and the freed
        ' size.
        lDelFile.Text = GetWord("deleted").Replace("XXXX", Format(count, "#,0")).Replace("YYYY", IntelligentSize(freed))
        If failed.Length > 0 Then lDelFile.Text &= vbCrLf & GetWord("not_deleted") & failed
        bClose.Enabled = True
    End Sub

End Class
