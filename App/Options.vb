''' <summary>
''' Edits the search and theme settings held in My.Settings. Each time the window becomes visible,
''' its controls are refilled from the settings and the current theme colours, so any picks not
''' saved on an earlier visit are gone. Edits live only in the controls until OK writes them back
''' and saves; closing the window any other way keeps nothing.
''' </summary>
Public Class Options

    Private Sub Options_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        SetWords(Me)
        With My.Settings
            cbSubfolders.Checked = .subfolders
            cbHidden.Checked = .hidden
            cbSmart.Checked = .smart
            ' Each setting drives a pair of radio buttons. Only "L" checks rbCreatedL, and any
            ' other stored value, including an empty one, checks rbCreatedE; the next two lines
            ' work the same way with "S".
            rbCreatedL.Checked = .created = "L" : rbCreatedE.Checked = Not rbCreatedL.Checked
            rbPathS.Checked = .path = "S" : rbPathL.Checked = Not rbPathS.Checked
            rbNameS.Checked = .name = "S" : rbNameL.Checked = Not rbNameS.Checked
            tbSound.Text = .play_sound
            lbExclude.Items.Clear()
            ' The stored list starts and ends with "|", e.g. "|A|B|", so the split yields empty
            ' pieces at both ends, and these are skipped.
            For Each p As String In .exclude.Split("|"c)
                If p.Length > 0 Then lbExclude.Items.Add(p)
            Next
        End With
        lcMain.BackColor = theme("main")
        lcHighlight.BackColor = theme("highlight")
        lcTitle.BackColor = theme("title")
        lcBanner.BackColor = theme("banner")
        lcLink.BackColor = theme("link")
    End Sub

    Private Sub Pages_CheckedChanged(sender As Object, e As EventArgs) Handles rbDup.CheckedChanged, rbTheme.CheckedChanged
        ' Both radio buttons share this handler, so each panel's visibility follows its own button
        ' whichever one changed.
        pDup.Visible = rbDup.Checked
        pTheme.Visible = rbTheme.Checked
    End Sub

    Private Sub Colors_Click(sender As Object, e As EventArgs) Handles lcMain.Click, lcHighlight.Click, lcTitle.Click, lcBanner.Click, lcLink.Click
        ' The dialog opens on the label's present colour; Cancel leaves the label unchanged.
        Using cd As New ColorDialog With {.Color = CType(sender, Label).BackColor}
            If cd.ShowDialog(Me) = DialogResult.OK Then CType(sender, Label).BackColor = cd.Color
        End Using
    End Sub

    Private Sub bSound_Click(sender As Object, e As EventArgs) Handles bSound.Click
        Using d As New OpenFileDialog With {.Filter = "WAV|*.wav"}
            If d.ShowDialog(Me) = DialogResult.OK Then tbSound.Text = d.FileName
        End Using
    End Sub

    Private Sub bAddEx_Click(sender As Object, e As EventArgs) Handles bAddEx.Click
        Using d As New FolderBrowserDialog
            ' A folder that is already in the list, compared as exact text, is not added a second
            ' time.
            If d.ShowDialog(Me) = DialogResult.OK AndAlso Not lbExclude.Items.Contains(d.SelectedPath) Then lbExclude.Items.Add(d.SelectedPath)
        End Using
    End Sub

    Private Sub bRemoveEx_Click(sender As Object, e As EventArgs) Handles bRemoveEx.Click
        If lbExclude.SelectedIndex >= 0 Then lbExclude.Items.RemoveAt(lbExclude.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Saves the page's settings; on the theme page, the five colours as the custom theme, which
    ''' the main window takes at once.
    ''' </summary>
    Private Sub bOK_Click(sender As Object, e As EventArgs) Handles bOK.Click
        With My.Settings
            .subfolders = cbSubfolders.Checked
            .hidden = cbHidden.Checked
            .smart = cbSmart.Checked
            .created = If(rbCreatedL.Checked, "L", "E")
            .path = If(rbPathS.Checked, "S", "L")
            .name = If(rbNameS.Checked, "S", "L")
            .play_sound = tbSound.Text
            ' An emptied list is saved as "|" rather than as an empty string, so the startup check
            ' for an empty exclude setting does not run InitSettings again.
            .exclude = "|"
            For Each p As String In lbExclude.Items
                .exclude &= p & "|"
            Next
            If rbTheme.Checked Then
                ' Each colour is stored as its signed ARGB integer, so opaque white is written as
                ' -1.
                .cust_theme = lcMain.BackColor.ToArgb & "|" & lcHighlight.BackColor.ToArgb & "|" & lcTitle.BackColor.ToArgb & "|" & _
                    lcBanner.BackColor.ToArgb & "|" & lcLink.BackColor.ToArgb
                .theme = "cust"
            End If
            .Save()
        End With
        If rbTheme.Checked Then Main.SetTheme()
        Close()
    End Sub

End Class
