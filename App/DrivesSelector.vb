Imports System.IO

Public Class DrivesSelector

    ''' <summary>
    ''' Holds each listed drive's root name at the same index as its entry in clbDrives, so checked
    ''' indices map back to drive names.
    ''' </summary>
    Private _names As New List(Of String)

    ''' <summary>
    ''' Lists the ready drives in the words LoadScanScope uses, those in selectedDrives checked.
    ''' </summary>
    Private Sub DrivesSelector_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        SetWords(Me)
        ' Both lists are cleared together so their indices stay aligned on every showing.
        clbDrives.Items.Clear() : _names.Clear()
        For Each d As DriveInfo In DriveInfo.GetDrives()
            If d.IsReady Then
                Dim txt As String = d.VolumeLabel
                ' Network drives show their share name from the Script Host FileSystemObject
                ' instead of the volume label.
                If d.DriveType = DriveType.Network Then txt = New IWshRuntimeLibrary.FileSystemObjectClass().GetDrive(d.Name).ShareName
                ' An entry reads like "Data (D:)", with "D:\" shortened to "D:". It starts checked
                ' when selectedDrives already holds that drive.
                clbDrives.Items.Add(txt & " (" & d.Name.ToUpper.Replace(":\", ":") & ")", selectedDrives.Contains(d.Name))
                _names.Add(d.Name)
            End If
        Next
    End Sub

    Private Sub bOK_Click(sender As Object, e As EventArgs) Handles bOK.Click
        ' With nothing checked, selectedDrives is left unchanged and the window stays open.
        If clbDrives.CheckedIndices.Count < 1 Then
            MsgBox(GetWord("sel_drive1"), MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim words As New List(Of String)
        selectedDrives.Clear()
        For Each i As Integer In clbDrives.CheckedIndices
            selectedDrives.Add(_names(i))
            words.Add(clbDrives.Items(i).ToString)
        Next
        ' Main shows the chosen entries joined by commas, e.g. "Data (D:), Backup (E:)".
        Main.tbDrives.Text = String.Join(", ", words)
        Main.rbSpecify.Checked = True
        Close()
    End Sub

End Class
