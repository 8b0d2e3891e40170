' Handles the main form's timer, startup and drag-drop events. Each timer stops on its first tick
' and, when a license type is set, may call VGetFileSize. A /f argument runs the find action once
' the form shows. Files dropped on lbFF are added unless already listed, ignoring case.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.IO
Imports System.Runtime.InteropServices
Imports ZALVINIA

Partial Public Class Main
    Inherits Form

#Region "*Form Events*"

    Private Sub tLK_Tick(sender As Object, e As EventArgs) Handles tLK.Tick


        ' Unless startPath ends in Debug, errors are skipped and execution continues with the next
        ' statement.
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' Stopping first makes each tick a one-shot check.
        tLK.Stop()

        ' *** Check for Upgrade File Size ***
        If licenseType.Length > 0 And Not My.Settings.key Like "*-*-*" Then

            VGetFileSize()

        End If

    End Sub

    Private Sub tCU_Tick(sender As Object, e As EventArgs) Handles tCU.Tick


        If Not startPath Like "*Debug" Then On Error Resume Next


        tCU.Stop()

        If licenseType.Length > 0 Then

            Dim ndx() As String
            ' The menu text holds pipe-separated names, so "Ann|Bob" yields two names; blank
            ' entries are skipped.
            ndx = Split(tsmiVCU.Text, "|")
            For Each strName As String In ndx

                If strName.Trim.Length > 0 Then


                    ' A case-insensitive substring match means "bob" matches "Bobby Smith"; each
                    ' matching name calls VGetFileSize again.
                    If licUser.ToLower.Contains(strName.ToLower) OrElse licCompany.ToLower.Contains(strName.ToLower) Then

                        VGetFileSize()

                    End If

                End If

            Next

        End If

    End Sub

    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        If Not startPath Like "*Debug" Then On Error Resume Next


        'If Form loading by doubl-clicking default Temp MP3 List file 

        If System.Environment.GetCommandLineArgs.Length > 1 Then

            ' Only the first argument is tested, ignoring case.
            If System.Environment.GetCommandLineArgs(1).ToLower = "/f" Then

                Call lFind_Click(lFind, New System.EventArgs)

            End If


        End If


    End Sub

    Private Sub lbFF_DragEnter(sender As Object, e As DragEventArgs) Handles lbFF.DragEnter

        If Not startPath Like "*Debug" Then On Error Resume Next


        e.Effect = DragDropEffects.All ' << this is very important, it will not drop if you do not assign effect as DragDropEffect.[SomeValue]

    End Sub

    Private Sub lbFF_DragDrop(sender As Object, e As DragEventArgs) Handles lbFF.DragDrop

        If Not startPath Like "*Debug" Then On Error Resume Next


        Dim added As Boolean

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then

            Dim strArr() As String = DirectCast(e.Data.GetData(DataFormats.FileDrop), String())

            'Now you can access file path from String Array
            For Each strFile As String In strArr

                For Each itm As Object In lbFF.Items

                    '*- (Update #16.9.26)
                    If strFile.ToLower = itm.ToString.ToLower Then

                        GoTo SkipItem

                    End If

                Next

                lbFF.Items.Add(strFile)

                added = True

SkipItem:

            Next

        End If

        ' Dropping only duplicates leaves rbFF unchanged.
        If added = True Then

            rbFF.Checked = True

        End If

    End Sub

#End Region


End Class
