<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Options
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.rbDup = New RadioButton()
        Me.rbTheme = New RadioButton()
        Me.pDup = New Panel()
        Me.cbSubfolders = New CheckBox()
        Me.cbHidden = New CheckBox()
        Me.cbSmart = New CheckBox()
        Me.pCreated = New Panel()
        Me.lCreated = New Label()
        Me.rbCreatedL = New RadioButton()
        Me.rbCreatedE = New RadioButton()
        Me.pPath = New Panel()
        Me.lPath = New Label()
        Me.rbPathS = New RadioButton()
        Me.rbPathL = New RadioButton()
        Me.pName = New Panel()
        Me.lName = New Label()
        Me.rbNameS = New RadioButton()
        Me.rbNameL = New RadioButton()
        Me.lSound = New Label()
        Me.tbSound = New TextBox()
        Me.bSound = New Button()
        Me.lExclude = New Label()
        Me.lbExclude = New ListBox()
        Me.bAddEx = New Button()
        Me.bRemoveEx = New Button()
        Me.pTheme = New Panel()
        Me.lMain = New Label()
        Me.lcMain = New Label()
        Me.lHighlight = New Label()
        Me.lcHighlight = New Label()
        Me.lTitle = New Label()
        Me.lcTitle = New Label()
        Me.lBanner = New Label()
        Me.lcBanner = New Label()
        Me.lLink = New Label()
        Me.lcLink = New Label()
        Me.bOK = New Button()
        Me.bCancel = New Button()
        Me.pDup.SuspendLayout()
        Me.pCreated.SuspendLayout()
        Me.pPath.SuspendLayout()
        Me.pName.SuspendLayout()
        Me.pTheme.SuspendLayout()
        Me.SuspendLayout()
        Me.rbDup.AccessibleDescription = "opt_dup"
        Me.rbDup.AutoSize = True
        Me.rbDup.Location = New Point(12, 12)
        Me.rbDup.Name = "rbDup"
        Me.rbTheme.AccessibleDescription = "opt_theme"
        Me.rbTheme.AutoSize = True
        Me.rbTheme.Location = New Point(200, 12)
        Me.rbTheme.Name = "rbTheme"
        Me.pDup.Controls.Add(Me.cbSubfolders)
        Me.pDup.Controls.Add(Me.cbHidden)
        Me.pDup.Controls.Add(Me.cbSmart)
        Me.pDup.Controls.Add(Me.pCreated)
        Me.pDup.Controls.Add(Me.pPath)
        Me.pDup.Controls.Add(Me.pName)
        Me.pDup.Controls.Add(Me.lSound)
        Me.pDup.Controls.Add(Me.tbSound)
        Me.pDup.Controls.Add(Me.bSound)
        Me.pDup.Controls.Add(Me.lExclude)
        Me.pDup.Controls.Add(Me.lbExclude)
        Me.pDup.Controls.Add(Me.bAddEx)
        Me.pDup.Controls.Add(Me.bRemoveEx)
        Me.pDup.Location = New Point(12, 40)
        Me.pDup.Name = "pDup"
        Me.pDup.Size = New Size(456, 352)
        Me.cbSubfolders.AccessibleDescription = "opt_subfolders"
        Me.cbSubfolders.AutoSize = True
        Me.cbSubfolders.Location = New Point(0, 0)
        Me.cbSubfolders.Name = "cbSubfolders"
        Me.cbHidden.AccessibleDescription = "opt_hidden"
        Me.cbHidden.AutoSize = True
        Me.cbHidden.Location = New Point(0, 24)
        Me.cbHidden.Name = "cbHidden"
        Me.cbSmart.AccessibleDescription = "opt_smart"
        Me.cbSmart.AutoSize = True
        Me.cbSmart.Location = New Point(0, 48)
        Me.cbSmart.Name = "cbSmart"
        Me.pCreated.Controls.Add(Me.lCreated)
        Me.pCreated.Controls.Add(Me.rbCreatedL)
        Me.pCreated.Controls.Add(Me.rbCreatedE)
        Me.pCreated.Location = New Point(16, 74)
        Me.pCreated.Name = "pCreated"
        Me.pCreated.Size = New Size(440, 24)
        Me.lCreated.AccessibleDescription = "opt_created"
        Me.lCreated.AutoSize = True
        Me.lCreated.Location = New Point(0, 4)
        Me.lCreated.Name = "lCreated"
        Me.rbCreatedL.AccessibleDescription = "later"
        Me.rbCreatedL.AutoSize = True
        Me.rbCreatedL.Location = New Point(220, 2)
        Me.rbCreatedL.Name = "rbCreatedL"
        Me.rbCreatedE.AccessibleDescription = "earlier"
        Me.rbCreatedE.AutoSize = True
        Me.rbCreatedE.Location = New Point(330, 2)
        Me.rbCreatedE.Name = "rbCreatedE"
        Me.pPath.Controls.Add(Me.lPath)
        Me.pPath.Controls.Add(Me.rbPathS)
        Me.pPath.Controls.Add(Me.rbPathL)
        Me.pPath.Location = New Point(16, 100)
        Me.pPath.Name = "pPath"
        Me.pPath.Size = New Size(440, 24)
        Me.lPath.AccessibleDescription = "opt_path"
        Me.lPath.AutoSize = True
        Me.lPath.Location = New Point(0, 4)
        Me.lPath.Name = "lPath"
        Me.rbPathS.AccessibleDescription = "shorter"
        Me.rbPathS.AutoSize = True
        Me.rbPathS.Location = New Point(220, 2)
        Me.rbPathS.Name = "rbPathS"
        Me.rbPathL.AccessibleDescription = "longer"
        Me.rbPathL.AutoSize = True
        Me.rbPathL.Location = New Point(330, 2)
        Me.rbPathL.Name = "rbPathL"
        Me.pName.Controls.Add(Me.lName)
        Me.pName.Controls.Add(Me.rbNameS)
        Me.pName.Controls.Add(Me.rbNameL)
        Me.pName.Location = New Point(16, 126)
        Me.pName.Name = "pName"
        Me.pName.Size = New Size(440, 24)
        Me.lName.AccessibleDescription = "opt_name"
        Me.lName.AutoSize = True
        Me.lName.Location = New Point(0, 4)
        Me.lName.Name = "lName"
        Me.rbNameS.AccessibleDescription = "shorter"
        Me.rbNameS.AutoSize = True
        Me.rbNameS.Location = New Point(220, 2)
        Me.rbNameS.Name = "rbNameS"
        Me.rbNameL.AccessibleDescription = "longer"
        Me.rbNameL.AutoSize = True
        Me.rbNameL.Location = New Point(330, 2)
        Me.rbNameL.Name = "rbNameL"
        Me.lSound.AccessibleDescription = "opt_sound"
        Me.lSound.AutoSize = True
        Me.lSound.Location = New Point(0, 158)
        Me.lSound.Name = "lSound"
        Me.tbSound.Location = New Point(0, 178)
        Me.tbSound.Name = "tbSound"
        Me.tbSound.Size = New Size(416, 22)
        Me.bSound.Location = New Point(422, 177)
        Me.bSound.Name = "bSound"
        Me.bSound.Size = New Size(34, 24)
        Me.bSound.Text = "..."
        Me.lExclude.AccessibleDescription = "opt_exclude"
        Me.lExclude.AutoSize = True
        Me.lExclude.Location = New Point(0, 210)
        Me.lExclude.Name = "lExclude"
        Me.lbExclude.IntegralHeight = False
        Me.lbExclude.Location = New Point(0, 230)
        Me.lbExclude.Name = "lbExclude"
        Me.lbExclude.Size = New Size(340, 120)
        Me.bAddEx.AccessibleDescription = "add_folder"
        Me.bAddEx.Location = New Point(348, 230)
        Me.bAddEx.Name = "bAddEx"
        Me.bAddEx.Size = New Size(108, 28)
        Me.bRemoveEx.AccessibleDescription = "remove"
        Me.bRemoveEx.Location = New Point(348, 264)
        Me.bRemoveEx.Name = "bRemoveEx"
        Me.bRemoveEx.Size = New Size(108, 28)
        Me.pTheme.Controls.Add(Me.lMain)
        Me.pTheme.Controls.Add(Me.lcMain)
        Me.pTheme.Controls.Add(Me.lHighlight)
        Me.pTheme.Controls.Add(Me.lcHighlight)
        Me.pTheme.Controls.Add(Me.lTitle)
        Me.pTheme.Controls.Add(Me.lcTitle)
        Me.pTheme.Controls.Add(Me.lBanner)
        Me.pTheme.Controls.Add(Me.lcBanner)
        Me.pTheme.Controls.Add(Me.lLink)
        Me.pTheme.Controls.Add(Me.lcLink)
        Me.pTheme.Location = New Point(12, 40)
        Me.pTheme.Name = "pTheme"
        Me.pTheme.Size = New Size(456, 352)
        Me.pTheme.Visible = False
        Me.lMain.AccessibleDescription = "clr_main"
        Me.lMain.AutoSize = True
        Me.lMain.Location = New Point(0, 4)
        Me.lMain.Name = "lMain"
        Me.lcMain.BorderStyle = BorderStyle.FixedSingle
        Me.lcMain.Cursor = Cursors.Hand
        Me.lcMain.Location = New Point(160, 0)
        Me.lcMain.Name = "lcMain"
        Me.lcMain.Size = New Size(60, 28)
        Me.lHighlight.AccessibleDescription = "clr_highlight"
        Me.lHighlight.AutoSize = True
        Me.lHighlight.Location = New Point(0, 40)
        Me.lHighlight.Name = "lHighlight"
        Me.lcHighlight.BorderStyle = BorderStyle.FixedSingle
        Me.lcHighlight.Cursor = Cursors.Hand
        Me.lcHighlight.Location = New Point(160, 36)
        Me.lcHighlight.Name = "lcHighlight"
        Me.lcHighlight.Size = New Size(60, 28)
        Me.lTitle.AccessibleDescription = "clr_title"
        Me.lTitle.AutoSize = True
        Me.lTitle.Location = New Point(0, 76)
        Me.lTitle.Name = "lTitle"
        Me.lcTitle.BorderStyle = BorderStyle.FixedSingle
        Me.lcTitle.Cursor = Cursors.Hand
        Me.lcTitle.Location = New Point(160, 72)
        Me.lcTitle.Name = "lcTitle"
        Me.lcTitle.Size = New Size(60, 28)
        Me.lBanner.AccessibleDescription = "clr_banner"
        Me.lBanner.AutoSize = True
        Me.lBanner.Location = New Point(0, 112)
        Me.lBanner.Name = "lBanner"
        Me.lcBanner.BorderStyle = BorderStyle.FixedSingle
        Me.lcBanner.Cursor = Cursors.Hand
        Me.lcBanner.Location = New Point(160, 108)
        Me.lcBanner.Name = "lcBanner"
        Me.lcBanner.Size = New Size(60, 28)
        Me.lLink.AccessibleDescription = "clr_link"
        Me.lLink.AutoSize = True
        Me.lLink.Location = New Point(0, 148)
        Me.lLink.Name = "lLink"
        Me.lcLink.BorderStyle = BorderStyle.FixedSingle
        Me.lcLink.Cursor = Cursors.Hand
        Me.lcLink.Location = New Point(160, 144)
        Me.lcLink.Name = "lcLink"
        Me.lcLink.Size = New Size(60, 28)
        Me.bOK.AccessibleDescription = "ok"
        Me.bOK.Location = New Point(260, 400)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New Size(100, 28)
        Me.bCancel.AccessibleDescription = "cancel"
        Me.bCancel.DialogResult = DialogResult.Cancel
        Me.bCancel.Location = New Point(368, 400)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New Size(100, 28)
        '
        'Options
        '
        Me.AccessibleDescription = "options"
        Me.ClientSize = New Size(480, 440)
        Me.Font = New Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Controls.Add(Me.rbDup)
        Me.Controls.Add(Me.rbTheme)
        Me.Controls.Add(Me.pDup)
        Me.Controls.Add(Me.pTheme)
        Me.Controls.Add(Me.bOK)
        Me.Controls.Add(Me.bCancel)
        Me.Name = "Options"
        Me.pDup.ResumeLayout(False)
        Me.pCreated.ResumeLayout(False)
        Me.pPath.ResumeLayout(False)
        Me.pName.ResumeLayout(False)
        Me.pTheme.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents rbDup As RadioButton
    Friend WithEvents rbTheme As RadioButton
    Friend WithEvents pDup As Panel
    Friend WithEvents cbSubfolders As CheckBox
    Friend WithEvents cbHidden As CheckBox
    Friend WithEvents cbSmart As CheckBox
    Friend WithEvents pCreated As Panel
    Friend WithEvents lCreated As Label
    Friend WithEvents rbCreatedL As RadioButton
    Friend WithEvents rbCreatedE As RadioButton
    Friend WithEvents pPath As Panel
    Friend WithEvents lPath As Label
    Friend WithEvents rbPathS As RadioButton
    Friend WithEvents rbPathL As RadioButton
    Friend WithEvents pName As Panel
    Friend WithEvents lName As Label
    Friend WithEvents rbNameS As RadioButton
    Friend WithEvents rbNameL As RadioButton
    Friend WithEvents lSound As Label
    Friend WithEvents tbSound As TextBox
    Friend WithEvents bSound As Button
    Friend WithEvents lExclude As Label
    Friend WithEvents lbExclude As ListBox
    Friend WithEvents bAddEx As Button
    Friend WithEvents bRemoveEx As Button
    Friend WithEvents pTheme As Panel
    Friend WithEvents lMain As Label
    Friend WithEvents lcMain As Label
    Friend WithEvents lHighlight As Label
    Friend WithEvents lcHighlight As Label
    Friend WithEvents lTitle As Label
    Friend WithEvents lcTitle As Label
    Friend WithEvents lBanner As Label
    Friend WithEvents lcBanner As Label
    Friend WithEvents lLink As Label
    Friend WithEvents lcLink As Label
    Friend WithEvents bOK As Button
    Friend WithEvents bCancel As Button
End Class
