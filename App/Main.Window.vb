' Asks for confirmation before the main form closes while lFind's tag is F or P, and routes the
' help key to the help button's click handler.
Imports System.Threading
Imports BRIROVO

Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "Window"
    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Unless the start path ends in Debug, any error in this handler is skipped instead of
        ' raised.
        If Not startPath Like "*Debug" Then On Error Resume Next
        If Utility.General.InStrings(lFind.Tag.ToString(), "F", "P") Then
            ' Only Yes lets the window close.
            If MsgBox(GetWord("finding2"), MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then
                lFind.Tag = "S"
            Else
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub Me_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        If Not startPath Like "*Debug" Then On Error Resume Next
        Call Buttons_Click(lHelp, New System.EventArgs())
    End Sub

#End Region

End Class
