Partial Class Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents lPrompt As System.Windows.Forms.Label
    Friend WithEvents cmsMore As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiLatest As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tt As System.Windows.Forms.ToolTip
    Friend WithEvents lProgress As System.Windows.Forms.Label
    Friend WithEvents pBanner As System.Windows.Forms.Panel
    Friend WithEvents lEFN As System.Windows.Forms.Label
    Friend WithEvents lFind As System.Windows.Forms.Label
    Friend WithEvents pDrives As System.Windows.Forms.Panel
    Friend WithEvents rbAll As System.Windows.Forms.RadioButton
    Friend WithEvents rbExcept As System.Windows.Forms.RadioButton
    Friend WithEvents cbCD As System.Windows.Forms.CheckBox
    Friend WithEvents lDrives As System.Windows.Forms.Label
    Friend WithEvents rbSpecify As System.Windows.Forms.RadioButton
    Friend WithEvents lReset As System.Windows.Forms.Label
    Friend WithEvents cbSystem As System.Windows.Forms.CheckBox
    Friend WithEvents cbNetwork As System.Windows.Forms.CheckBox
    Friend WithEvents tsmiSupport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lLogo As System.Windows.Forms.Label
    Friend WithEvents lTypes As System.Windows.Forms.Label
    Friend WithEvents pTypes As System.Windows.Forms.Panel
    Friend WithEvents cbMOD As System.Windows.Forms.CheckBox
    Friend WithEvents cbIFF As System.Windows.Forms.CheckBox
    Friend WithEvents cbM4A As System.Windows.Forms.CheckBox
    Friend WithEvents cbWAV As System.Windows.Forms.CheckBox
    Friend WithEvents cbMP3 As System.Windows.Forms.CheckBox
    Friend WithEvents cbWMA As System.Windows.Forms.CheckBox
    Friend WithEvents cbAll As System.Windows.Forms.CheckBox
    Friend WithEvents cbOthers As System.Windows.Forms.CheckBox
    Friend WithEvents lCurrent As System.Windows.Forms.Label
    Friend WithEvents lHelp As System.Windows.Forms.Label
    Friend WithEvents lThemes As System.Windows.Forms.Label
    Friend WithEvents lFB As System.Windows.Forms.Label
    Friend WithEvents lTwitter As System.Windows.Forms.Label
    Friend WithEvents lYTB As System.Windows.Forms.Label
    Friend WithEvents lAbout As System.Windows.Forms.Label
    Friend WithEvents lMore As System.Windows.Forms.Label
    Friend WithEvents lHome As System.Windows.Forms.Label
    Friend WithEvents tsmiAllDup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiZALVINIA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lLicense As System.Windows.Forms.Label
    Friend WithEvents lVirtual As System.Windows.Forms.Label
    Friend WithEvents lLicType As System.Windows.Forms.Label
    Friend WithEvents cmsLicense As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiLBuy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiLInput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiLRetrieve As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbDrives As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pBanner = New Panel()
        Me.lLogo = New Label()
        Me.lEFN = New Label()
        Me.lLicType = New Label()
        Me.lHome = New Label()
        Me.Label1 = New Label()
        Me.lHelp = New Label()
        Me.Label2 = New Label()
        Me.lThemes = New Label()
        Me.Label3 = New Label()
        Me.lLang = New Label()
        Me.Label4 = New Label()
        Me.lMore = New Label()
        Me.Label5 = New Label()
        Me.lAbout = New Label()
        Me.Label6 = New Label()
        Me.lLicense = New Label()
        Me.lFB = New Label()
        Me.lTwitter = New Label()
        Me.lYTB = New Label()
        Me.pDrives = New Panel()
        Me.llResetRes = New LinkLabel()
        Me.lDrives = New Label()
        Me.rbAll = New RadioButton()
        Me.rbExcept = New RadioButton()
        Me.cbSystem = New CheckBox()
        Me.cbCD = New CheckBox()
        Me.cbNetwork = New CheckBox()
        Me.rbSpecify = New RadioButton()
        Me.llSelDrives = New LinkLabel()
        Me.tbDrives = New TextBox()
        Me.rbFF = New RadioButton()
        Me.llSelFF = New LinkLabel()
        Me.llClsFF = New LinkLabel()
        Me.lbFF = New ListBox()
        Me.lBorder = New Label()
        Me.pTypes = New Panel()
        Me.llResetTypes = New LinkLabel()
        Me.lTypes = New Label()
        Me.cbAll = New CheckBox()
        Me.cbMP3 = New CheckBox()
        Me.cbWMA = New CheckBox()
        Me.cbWAV = New CheckBox()
        Me.cbM4A = New CheckBox()
        Me.cbIFF = New CheckBox()
        Me.cbMOD = New CheckBox()
        Me.cbCDA = New CheckBox()
        Me.cbAPE = New CheckBox()
        Me.cbOGG = New CheckBox()
        Me.cbMIDI = New CheckBox()
        Me.cbAIFF = New CheckBox()
        Me.cbReal = New CheckBox()
        Me.cbFLAC = New CheckBox()
        Me.cbOthers = New CheckBox()
        Me.llTypesManager = New LinkLabel()
        Me.lReset = New Label()
        Me.lOpt = New Label()
        Me.lLoad = New Label()
        Me.lHideShow = New Label()
        Me.lProgress = New Label()
        Me.lVirtual = New Label()
        Me.lFind = New Label()
        Me.lCurrent = New Label()
        Me.lPrompt = New Label()
        Me.pProgress = New Panel()
        Me.lProgText = New Label()
        Me.tt = New ToolTip(Me.components)
        Me.cmsLicense = New ContextMenuStrip(Me.components)
        Me.tsmiLBuy = New ToolStripMenuItem()
        Me.tsmiLInput = New ToolStripMenuItem()
        Me.tsmiLRetrieve = New ToolStripMenuItem()
        Me.cmsMore = New ContextMenuStrip(Me.components)
        Me.tsmiLatest = New ToolStripMenuItem()
        Me.tsmiNew = New ToolStripMenuItem()
        Me.ToolStripSeparator1 = New ToolStripSeparator()
        Me.tsmiSupport = New ToolStripMenuItem()
        Me.tsmiAllDup = New ToolStripMenuItem()
        Me.ToolStripSeparator2 = New ToolStripSeparator()
        Me.tsmiZALVINIA = New ToolStripMenuItem()
        Me.tsmiTrans = New ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New ToolStripSeparator()
        Me.tsmiRecommend = New ToolStripMenuItem()
        Me.tsmiVFS = New ToolStripMenuItem()
        Me.tsmiVCU = New ToolStripMenuItem()
        Me.cmsThemes = New ContextMenuStrip(Me.components)
        Me.tsmiBlue = New ToolStripMenuItem()
        Me.ToolStripSeparator3 = New ToolStripSeparator()
        Me.tsmiGray = New ToolStripMenuItem()
        Me.ToolStripSeparator4 = New ToolStripSeparator()
        Me.tsmiEggplant = New ToolStripMenuItem()
        Me.ToolStripSeparator5 = New ToolStripSeparator()
        Me.tsmi139Mail = New ToolStripMenuItem()
        Me.tsmiCust = New ToolStripMenuItem()
        Me.tsmiEdit = New ToolStripMenuItem()
        Me.cmsLangs = New ContextMenuStrip(Me.components)
        For Each cms As ContextMenuStrip In {Me.cmsLicense, Me.cmsMore, Me.cmsThemes, Me.cmsLangs} : Me.components.Add(cms) : Next
        Me.tBg = New Timer(Me.components)
        Me.tDS = New Timer(Me.components)
        Me.tLK = New Timer(Me.components)
        Me.tCU = New Timer(Me.components)
        Me.pBanner.SuspendLayout()
        Me.pDrives.SuspendLayout()
        Me.pTypes.SuspendLayout()
        Me.pProgress.SuspendLayout()
        Me.cmsLicense.SuspendLayout()
        Me.cmsMore.SuspendLayout()
        Me.cmsThemes.SuspendLayout()
        Me.cmsLangs.SuspendLayout()
        Me.SuspendLayout()
        Me.pBanner.Controls.Add(Me.lLogo)
        Me.pBanner.Controls.Add(Me.lEFN)
        Me.pBanner.Controls.Add(Me.lLicType)
        Me.pBanner.Controls.Add(Me.lHome)
        Me.pBanner.Controls.Add(Me.Label1)
        Me.pBanner.Controls.Add(Me.lHelp)
        Me.pBanner.Controls.Add(Me.Label2)
        Me.pBanner.Controls.Add(Me.lThemes)
        Me.pBanner.Controls.Add(Me.Label3)
        Me.pBanner.Controls.Add(Me.lLang)
        Me.pBanner.Controls.Add(Me.Label4)
        Me.pBanner.Controls.Add(Me.lMore)
        Me.pBanner.Controls.Add(Me.Label5)
        Me.pBanner.Controls.Add(Me.lAbout)
        Me.pBanner.Controls.Add(Me.Label6)
        Me.pBanner.Controls.Add(Me.lLicense)
        Me.pBanner.Controls.Add(Me.lFB)
        Me.pBanner.Controls.Add(Me.lTwitter)
        Me.pBanner.Controls.Add(Me.lYTB)
        Me.pBanner.Location = New Point(0, 0)
        Me.pBanner.Name = "pBanner"
        Me.pBanner.Size = New Size(780, 84)
        Me.lLogo.Cursor = Cursors.Hand
        Me.lLogo.Image = My.Resources.logo48
        Me.lLogo.Location = New Point(12, 18)
        Me.lLogo.Name = "lLogo"
        Me.lLogo.Size = New Size(48, 48)
        Me.lEFN.AutoSize = True
        Me.lEFN.Cursor = Cursors.Hand
        Me.lEFN.Font = New Font("Segoe UI", 11.25!, FontStyle.Bold)
        Me.lEFN.ForeColor = Color.White
        Me.lEFN.Location = New Point(68, 26)
        Me.lEFN.Name = "lEFN"
        Me.lLicType.AutoSize = True
        Me.lLicType.ForeColor = Color.White
        Me.lLicType.Location = New Point(70, 54)
        Me.lLicType.Name = "lLicType"
        Me.lLicType.Visible = False
        Me.lHome.AccessibleDescription = "home"
        Me.lHome.Cursor = Cursors.Hand
        Me.lHome.ForeColor = Color.White
        Me.lHome.Location = New Point(300, 4)
        Me.lHome.Name = "lHome"
        Me.lHome.Size = New Size(64, 22)
        Me.lHome.TextAlign = ContentAlignment.MiddleCenter
        Me.Label1.BackColor = Color.White
        Me.Label1.Location = New Point(365, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New Size(1, 14)
        Me.lHelp.AccessibleDescription = "help"
        Me.lHelp.Cursor = Cursors.Hand
        Me.lHelp.ForeColor = Color.White
        Me.lHelp.Location = New Point(366, 4)
        Me.lHelp.Name = "lHelp"
        Me.lHelp.Size = New Size(64, 22)
        Me.lHelp.TextAlign = ContentAlignment.MiddleCenter
        Me.Label2.BackColor = Color.White
        Me.Label2.Location = New Point(431, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New Size(1, 14)
        Me.lThemes.AccessibleDescription = "themes"
        Me.lThemes.Cursor = Cursors.Hand
        Me.lThemes.ForeColor = Color.White
        Me.lThemes.Location = New Point(432, 4)
        Me.lThemes.Name = "lThemes"
        Me.lThemes.Size = New Size(64, 22)
        Me.lThemes.TextAlign = ContentAlignment.MiddleCenter
        Me.Label3.BackColor = Color.White
        Me.Label3.Location = New Point(497, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New Size(1, 14)
        Me.lLang.AccessibleDescription = "language"
        Me.lLang.Cursor = Cursors.Hand
        Me.lLang.ForeColor = Color.White
        Me.lLang.Location = New Point(498, 4)
        Me.lLang.Name = "lLang"
        Me.lLang.Size = New Size(64, 22)
        Me.lLang.TextAlign = ContentAlignment.MiddleCenter
        Me.Label4.BackColor = Color.White
        Me.Label4.Location = New Point(563, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New Size(1, 14)
        Me.lMore.AccessibleDescription = "more"
        Me.lMore.Cursor = Cursors.Hand
        Me.lMore.ForeColor = Color.White
        Me.lMore.Location = New Point(564, 4)
        Me.lMore.Name = "lMore"
        Me.lMore.Size = New Size(64, 22)
        Me.lMore.TextAlign = ContentAlignment.MiddleCenter
        Me.Label5.BackColor = Color.White
        Me.Label5.Location = New Point(629, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New Size(1, 14)
        Me.lAbout.AccessibleDescription = "about"
        Me.lAbout.Cursor = Cursors.Hand
        Me.lAbout.ForeColor = Color.White
        Me.lAbout.Location = New Point(630, 4)
        Me.lAbout.Name = "lAbout"
        Me.lAbout.Size = New Size(64, 22)
        Me.lAbout.TextAlign = ContentAlignment.MiddleCenter
        Me.Label6.BackColor = Color.White
        Me.Label6.Location = New Point(695, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New Size(1, 14)
        Me.lLicense.AccessibleDescription = "license"
        Me.lLicense.Cursor = Cursors.Hand
        Me.lLicense.ForeColor = Color.White
        Me.lLicense.Location = New Point(696, 4)
        Me.lLicense.Name = "lLicense"
        Me.lLicense.Size = New Size(64, 22)
        Me.lLicense.TextAlign = ContentAlignment.MiddleCenter
        Me.lFB.Cursor = Cursors.Hand
        Me.lFB.ForeColor = Color.White
        Me.lFB.Location = New Point(556, 54)
        Me.lFB.Name = "lFB"
        Me.lFB.Size = New Size(70, 22)
        Me.lFB.Text = "Facebook"
        Me.lFB.TextAlign = ContentAlignment.MiddleCenter
        Me.lTwitter.Cursor = Cursors.Hand
        Me.lTwitter.ForeColor = Color.White
        Me.lTwitter.Location = New Point(628, 54)
        Me.lTwitter.Name = "lTwitter"
        Me.lTwitter.Size = New Size(70, 22)
        Me.lTwitter.Text = "Twitter"
        Me.lTwitter.TextAlign = ContentAlignment.MiddleCenter
        Me.lYTB.Cursor = Cursors.Hand
        Me.lYTB.ForeColor = Color.White
        Me.lYTB.Location = New Point(700, 54)
        Me.lYTB.Name = "lYTB"
        Me.lYTB.Size = New Size(70, 22)
        Me.lYTB.Text = "YouTube"
        Me.lYTB.TextAlign = ContentAlignment.MiddleCenter
        Me.pDrives.Controls.Add(Me.llResetRes)
        Me.pDrives.Controls.Add(Me.lDrives)
        Me.pDrives.Controls.Add(Me.rbAll)
        Me.pDrives.Controls.Add(Me.rbExcept)
        Me.pDrives.Controls.Add(Me.cbSystem)
        Me.pDrives.Controls.Add(Me.cbCD)
        Me.pDrives.Controls.Add(Me.cbNetwork)
        Me.pDrives.Controls.Add(Me.rbSpecify)
        Me.pDrives.Controls.Add(Me.llSelDrives)
        Me.pDrives.Controls.Add(Me.tbDrives)
        Me.pDrives.Controls.Add(Me.rbFF)
        Me.pDrives.Controls.Add(Me.llSelFF)
        Me.pDrives.Controls.Add(Me.llClsFF)
        Me.pDrives.Controls.Add(Me.lbFF)
        Me.pDrives.Controls.Add(Me.lBorder)
        Me.pDrives.BackColor = Color.White
        Me.pDrives.Location = New Point(12, 96)
        Me.pDrives.Name = "pDrives"
        Me.pDrives.Size = New Size(460, 340)
        Me.llResetRes.AccessibleDescription = "reset"
        Me.llResetRes.AutoSize = True
        Me.llResetRes.Location = New Point(380, 7)
        Me.llResetRes.Name = "llResetRes"
        Me.lDrives.AccessibleDescription = "scan_res"
        Me.lDrives.Font = New Font("Segoe UI", 9.0!, FontStyle.Bold)
        Me.lDrives.Location = New Point(0, 0)
        Me.lDrives.Name = "lDrives"
        Me.lDrives.Padding = New Padding(6, 0, 0, 0)
        Me.lDrives.Size = New Size(460, 28)
        Me.lDrives.TextAlign = ContentAlignment.MiddleLeft
        Me.rbAll.AccessibleDescription = "all_drives"
        Me.rbAll.AutoSize = True
        Me.rbAll.Location = New Point(12, 38)
        Me.rbAll.Name = "rbAll"
        Me.rbExcept.AccessibleDescription = "all_but"
        Me.rbExcept.AutoSize = True
        Me.rbExcept.Location = New Point(12, 64)
        Me.rbExcept.Name = "rbExcept"
        Me.cbSystem.AccessibleDescription = "system_drive"
        Me.cbSystem.AutoSize = True
        Me.cbSystem.Location = New Point(170, 64)
        Me.cbSystem.Name = "cbSystem"
        Me.cbCD.AccessibleDescription = "cd_drives"
        Me.cbCD.AutoSize = True
        Me.cbCD.Location = New Point(270, 64)
        Me.cbCD.Name = "cbCD"
        Me.cbNetwork.AccessibleDescription = "network_drives"
        Me.cbNetwork.AutoSize = True
        Me.cbNetwork.Location = New Point(370, 64)
        Me.cbNetwork.Name = "cbNetwork"
        Me.rbSpecify.AccessibleDescription = "specific_drives"
        Me.rbSpecify.AutoSize = True
        Me.rbSpecify.Location = New Point(12, 92)
        Me.rbSpecify.Name = "rbSpecify"
        Me.llSelDrives.AccessibleDescription = "select"
        Me.llSelDrives.AutoSize = True
        Me.llSelDrives.Location = New Point(390, 94)
        Me.llSelDrives.Name = "llSelDrives"
        Me.tbDrives.Location = New Point(30, 116)
        Me.tbDrives.Name = "tbDrives"
        Me.tbDrives.ReadOnly = True
        Me.tbDrives.Size = New Size(418, 22)
        Me.rbFF.AccessibleDescription = "files_folders"
        Me.rbFF.AutoSize = True
        Me.rbFF.Location = New Point(12, 148)
        Me.rbFF.Name = "rbFF"
        Me.llSelFF.AccessibleDescription = "add"
        Me.llSelFF.AutoSize = True
        Me.llSelFF.Location = New Point(390, 150)
        Me.llSelFF.Name = "llSelFF"
        Me.llClsFF.AccessibleDescription = "clear"
        Me.llClsFF.AutoSize = True
        Me.llClsFF.Location = New Point(340, 150)
        Me.llClsFF.Name = "llClsFF"
        Me.lbFF.AllowDrop = True
        Me.lbFF.BorderStyle = BorderStyle.None
        Me.lbFF.HorizontalScrollbar = True
        Me.lbFF.IntegralHeight = False
        Me.lbFF.Location = New Point(30, 174)
        Me.lbFF.Name = "lbFF"
        Me.lbFF.Size = New Size(418, 157)
        Me.lBorder.BackColor = Color.Silver
        Me.lBorder.Location = New Point(29, 173)
        Me.lBorder.Name = "lBorder"
        Me.lBorder.Size = New Size(420, 158)
        Me.pTypes.Controls.Add(Me.llResetTypes)
        Me.pTypes.Controls.Add(Me.lTypes)
        Me.pTypes.Controls.Add(Me.cbAll)
        Me.pTypes.Controls.Add(Me.cbMP3)
        Me.pTypes.Controls.Add(Me.cbWMA)
        Me.pTypes.Controls.Add(Me.cbWAV)
        Me.pTypes.Controls.Add(Me.cbM4A)
        Me.pTypes.Controls.Add(Me.cbIFF)
        Me.pTypes.Controls.Add(Me.cbMOD)
        Me.pTypes.Controls.Add(Me.cbCDA)
        Me.pTypes.Controls.Add(Me.cbAPE)
        Me.pTypes.Controls.Add(Me.cbOGG)
        Me.pTypes.Controls.Add(Me.cbMIDI)
        Me.pTypes.Controls.Add(Me.cbAIFF)
        Me.pTypes.Controls.Add(Me.cbReal)
        Me.pTypes.Controls.Add(Me.cbFLAC)
        Me.pTypes.Controls.Add(Me.cbOthers)
        Me.pTypes.Controls.Add(Me.llTypesManager)
        Me.pTypes.BackColor = Color.White
        Me.pTypes.Location = New Point(496, 96)
        Me.pTypes.Name = "pTypes"
        Me.pTypes.Size = New Size(272, 385)
        Me.llResetTypes.AccessibleDescription = "reset"
        Me.llResetTypes.AutoSize = True
        Me.llResetTypes.Location = New Point(200, 7)
        Me.llResetTypes.Name = "llResetTypes"
        Me.lTypes.AccessibleDescription = "types"
        Me.lTypes.Font = New Font("Segoe UI", 9.0!, FontStyle.Bold)
        Me.lTypes.Location = New Point(0, 0)
        Me.lTypes.Name = "lTypes"
        Me.lTypes.Padding = New Padding(6, 0, 0, 0)
        Me.lTypes.Size = New Size(272, 28)
        Me.lTypes.TextAlign = ContentAlignment.MiddleLeft
        Me.cbAll.AccessibleDescription = "all_types"
        Me.cbAll.AutoSize = True
        Me.cbAll.Location = New Point(12, 38)
        Me.cbAll.Name = "cbAll"
        Me.cbMP3.AutoSize = True
        Me.cbMP3.Location = New Point(12, 64)
        Me.cbMP3.Name = "cbMP3"
        Me.cbMP3.Text = "MP3"
        Me.cbWMA.AutoSize = True
        Me.cbWMA.Location = New Point(12, 90)
        Me.cbWMA.Name = "cbWMA"
        Me.cbWMA.Text = "WMA"
        Me.cbWAV.AutoSize = True
        Me.cbWAV.Location = New Point(12, 116)
        Me.cbWAV.Name = "cbWAV"
        Me.cbWAV.Text = "WAV"
        Me.cbM4A.AutoSize = True
        Me.cbM4A.Location = New Point(12, 142)
        Me.cbM4A.Name = "cbM4A"
        Me.cbM4A.Text = "M4A"
        Me.cbIFF.AutoSize = True
        Me.cbIFF.Location = New Point(12, 168)
        Me.cbIFF.Name = "cbIFF"
        Me.cbIFF.Text = "IFF"
        Me.cbMOD.AutoSize = True
        Me.cbMOD.Location = New Point(12, 194)
        Me.cbMOD.Name = "cbMOD"
        Me.cbMOD.Text = "MOD"
        Me.cbCDA.AutoSize = True
        Me.cbCDA.Location = New Point(12, 220)
        Me.cbCDA.Name = "cbCDA"
        Me.cbCDA.Text = "CDA"
        Me.cbAPE.AutoSize = True
        Me.cbAPE.Location = New Point(140, 64)
        Me.cbAPE.Name = "cbAPE"
        Me.cbAPE.Text = "APE"
        Me.cbOGG.AutoSize = True
        Me.cbOGG.Location = New Point(140, 90)
        Me.cbOGG.Name = "cbOGG"
        Me.cbOGG.Text = "OGG"
        Me.cbMIDI.AutoSize = True
        Me.cbMIDI.Location = New Point(140, 116)
        Me.cbMIDI.Name = "cbMIDI"
        Me.cbMIDI.Text = "MIDI"
        Me.cbAIFF.AutoSize = True
        Me.cbAIFF.Location = New Point(140, 142)
        Me.cbAIFF.Name = "cbAIFF"
        Me.cbAIFF.Text = "AIFF"
        Me.cbReal.AutoSize = True
        Me.cbReal.Location = New Point(140, 168)
        Me.cbReal.Name = "cbReal"
        Me.cbReal.Text = "Real"
        Me.cbFLAC.AutoSize = True
        Me.cbFLAC.Location = New Point(140, 194)
        Me.cbFLAC.Name = "cbFLAC"
        Me.cbFLAC.Text = "FLAC"
        Me.cbOthers.AccessibleDescription = "others"
        Me.cbOthers.AutoSize = True
        Me.cbOthers.Location = New Point(140, 220)
        Me.cbOthers.Name = "cbOthers"
        Me.llTypesManager.AccessibleDescription = "types_manager"
        Me.llTypesManager.AutoSize = True
        Me.llTypesManager.Location = New Point(150, 352)
        Me.llTypesManager.Name = "llTypesManager"
        Me.lReset.AccessibleDescription = "reset"
        Me.lReset.BorderStyle = BorderStyle.FixedSingle
        Me.lReset.Cursor = Cursors.Hand
        Me.lReset.ForeColor = Color.White
        Me.lReset.Location = New Point(12, 445)
        Me.lReset.Name = "lReset"
        Me.lReset.Size = New Size(146, 36)
        Me.lReset.TextAlign = ContentAlignment.MiddleCenter
        Me.lOpt.AccessibleDescription = "options"
        Me.lOpt.BorderStyle = BorderStyle.FixedSingle
        Me.lOpt.Cursor = Cursors.Hand
        Me.lOpt.ForeColor = Color.White
        Me.lOpt.Location = New Point(169, 445)
        Me.lOpt.Name = "lOpt"
        Me.lOpt.Size = New Size(146, 36)
        Me.lOpt.TextAlign = ContentAlignment.MiddleCenter
        Me.lLoad.AccessibleDescription = "load_result"
        Me.lLoad.BorderStyle = BorderStyle.FixedSingle
        Me.lLoad.Cursor = Cursors.Hand
        Me.lLoad.ForeColor = Color.White
        Me.lLoad.Location = New Point(326, 445)
        Me.lLoad.Name = "lLoad"
        Me.lLoad.Size = New Size(146, 36)
        Me.lLoad.TextAlign = ContentAlignment.MiddleCenter
        Me.lHideShow.Cursor = Cursors.Hand
        Me.lHideShow.Location = New Point(476, 465)
        Me.lHideShow.Name = "lHideShow"
        Me.lHideShow.Size = New Size(16, 16)
        Me.lProgress.BackColor = Color.White
        Me.lProgress.BorderStyle = BorderStyle.FixedSingle
        Me.lProgress.Location = New Point(230, 280)
        Me.lProgress.Name = "lProgress"
        Me.lProgress.Size = New Size(320, 60)
        Me.lProgress.TextAlign = ContentAlignment.MiddleCenter
        Me.lProgress.Visible = False
        Me.lVirtual.AccessibleName = "find_tip4"
        Me.lVirtual.Cursor = Cursors.Hand
        Me.lVirtual.Image = My.Resources.find128
        Me.lVirtual.Location = New Point(12, 496)
        Me.lVirtual.Name = "lVirtual"
        Me.lVirtual.Size = New Size(128, 128)
        Me.lFind.AccessibleDescription = "find_now"
        Me.lFind.AccessibleName = "find_tip4"
        Me.lFind.Cursor = Cursors.Hand
        Me.lFind.Font = New Font("Segoe UI", 20.25!, FontStyle.Bold)
        Me.lFind.ForeColor = Color.White
        Me.lFind.Location = New Point(148, 496)
        Me.lFind.Name = "lFind"
        Me.lFind.Size = New Size(200, 128)
        Me.lFind.Tag = "S"
        Me.lFind.TextAlign = ContentAlignment.MiddleCenter
        Me.lCurrent.AccessibleDescription = "current"
        Me.lCurrent.Font = New Font("Segoe UI", 9.0!, FontStyle.Bold)
        Me.lCurrent.Location = New Point(360, 496)
        Me.lCurrent.Name = "lCurrent"
        Me.lCurrent.Padding = New Padding(6, 0, 0, 0)
        Me.lCurrent.Size = New Size(408, 28)
        Me.lCurrent.TextAlign = ContentAlignment.MiddleLeft
        Me.lPrompt.AccessibleDescription = "idle"
        Me.lPrompt.ForeColor = Color.White
        Me.lPrompt.Location = New Point(360, 530)
        Me.lPrompt.Name = "lPrompt"
        Me.lPrompt.Size = New Size(408, 56)
        Me.pProgress.Controls.Add(Me.lProgText)
        Me.pProgress.BackColor = Color.White
        Me.pProgress.Location = New Point(360, 594)
        Me.pProgress.Name = "pProgress"
        Me.pProgress.Size = New Size(408, 28)
        Me.pProgress.Visible = False
        Me.lProgText.BackColor = Color.FromArgb(4, 165, 240)
        Me.lProgText.ForeColor = Color.White
        Me.lProgText.Location = New Point(0, 0)
        Me.lProgText.Name = "lProgText"
        Me.lProgText.Size = New Size(0, 28)
        Me.lProgText.TextAlign = ContentAlignment.MiddleLeft
        Me.cmsLicense.Items.AddRange(New ToolStripItem() {Me.tsmiLBuy, Me.tsmiLInput, Me.tsmiLRetrieve})
        Me.cmsLicense.Name = "cmsLicense"
        Me.tsmiLBuy.AccessibleDescription = "buy"
        Me.tsmiLBuy.Name = "tsmiLBuy"
        Me.tsmiLInput.AccessibleDescription = "input_key"
        Me.tsmiLInput.Name = "tsmiLInput"
        Me.tsmiLRetrieve.AccessibleDescription = "retrieve_key"
        Me.tsmiLRetrieve.Name = "tsmiLRetrieve"
        Me.cmsMore.Items.AddRange(New ToolStripItem() {Me.tsmiLatest, Me.tsmiNew, Me.ToolStripSeparator1, Me.tsmiSupport, Me.tsmiAllDup, Me.ToolStripSeparator2, Me.tsmiZALVINIA, Me.tsmiTrans, Me.ToolStripMenuItem1, Me.tsmiRecommend, Me.tsmiVFS, Me.tsmiVCU})
        Me.cmsMore.Name = "cmsMore"
        Me.tsmiLatest.AccessibleDescription = "check_update"
        Me.tsmiLatest.Name = "tsmiLatest"
        Me.tsmiNew.AccessibleDescription = "whats_new"
        Me.tsmiNew.Name = "tsmiNew"
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.tsmiSupport.AccessibleDescription = "support"
        Me.tsmiSupport.Name = "tsmiSupport"
        Me.tsmiAllDup.AccessibleDescription = "all_dup"
        Me.tsmiAllDup.Name = "tsmiAllDup"
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.tsmiZALVINIA.AccessibleDescription = "company"
        Me.tsmiZALVINIA.Name = "tsmiZALVINIA"
        Me.tsmiTrans.AccessibleDescription = "translate"
        Me.tsmiTrans.Name = "tsmiTrans"
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.tsmiRecommend.AccessibleDescription = "recommend"
        Me.tsmiRecommend.Name = "tsmiRecommend"
        Me.tsmiVFS.Name = "tsmiVFS"
        Me.tsmiVFS.Text = "159"
        Me.tsmiVFS.Visible = False
        Me.tsmiVCU.Name = "tsmiVCU"
        Me.tsmiVCU.Text = ""
        Me.tsmiVCU.Visible = False
        Me.cmsThemes.Items.AddRange(New ToolStripItem() {Me.tsmiBlue, Me.ToolStripSeparator3, Me.tsmiGray, Me.ToolStripSeparator4, Me.tsmiEggplant, Me.ToolStripSeparator5, Me.tsmi139Mail, Me.tsmiCust})
        Me.cmsThemes.Name = "cmsThemes"
        Me.cmsThemes.Text = "THEMES"
        Me.tsmiBlue.AccessibleDescription = "blue"
        Me.tsmiBlue.BackColor = Color.FromArgb(93, 107, 153)
        Me.tsmiBlue.ForeColor = Color.White
        Me.tsmiBlue.Name = "tsmiBlue"
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.tsmiGray.AccessibleDescription = "gray"
        Me.tsmiGray.BackColor = Color.FromArgb(103, 103, 103)
        Me.tsmiGray.ForeColor = Color.White
        Me.tsmiGray.Name = "tsmiGray"
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.tsmiEggplant.AccessibleDescription = "eggplant"
        Me.tsmiEggplant.BackColor = Color.FromArgb(106, 98, 123)
        Me.tsmiEggplant.ForeColor = Color.White
        Me.tsmiEggplant.Name = "tsmiEggplant"
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.tsmi139Mail.AccessibleDescription = "mail139"
        Me.tsmi139Mail.BackColor = Color.FromArgb(129, 106, 82)
        Me.tsmi139Mail.ForeColor = Color.White
        Me.tsmi139Mail.Name = "tsmi139Mail"
        Me.tsmiCust.DropDownItems.AddRange(New ToolStripItem() {Me.tsmiEdit})
        Me.tsmiCust.AccessibleDescription = "custom"
        Me.tsmiCust.Name = "tsmiCust"
        Me.tsmiEdit.AccessibleDescription = "edit"
        Me.tsmiEdit.Name = "tsmiEdit"
        Me.cmsLangs.Name = "cmsLangs"
        Me.tBg.Enabled = True
        Me.tBg.Interval = 200
        Me.tDS.Enabled = True
        Me.tDS.Interval = 3000
        Me.tLK.Enabled = True
        Me.tLK.Interval = 4000
        Me.tCU.Enabled = True
        Me.tCU.Interval = 5000
        '
        'Main
        '
        Me.ClientSize = New Size(780, 636)
        Me.Font = New Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.StartPosition = FormStartPosition.Manual
        Me.Controls.Add(Me.pBanner)
        Me.Controls.Add(Me.pDrives)
        Me.Controls.Add(Me.pTypes)
        Me.Controls.Add(Me.lReset)
        Me.Controls.Add(Me.lOpt)
        Me.Controls.Add(Me.lLoad)
        Me.Controls.Add(Me.lHideShow)
        Me.Controls.Add(Me.lProgress)
        Me.Controls.Add(Me.lVirtual)
        Me.Controls.Add(Me.lFind)
        Me.Controls.Add(Me.lCurrent)
        Me.Controls.Add(Me.lPrompt)
        Me.Controls.Add(Me.pProgress)
        Me.Name = "Main"
        Me.pBanner.ResumeLayout(False)
        Me.pDrives.ResumeLayout(False)
        Me.pTypes.ResumeLayout(False)
        Me.pProgress.ResumeLayout(False)
        Me.cmsLicense.ResumeLayout(False)
        Me.cmsMore.ResumeLayout(False)
        Me.cmsThemes.ResumeLayout(False)
        Me.cmsLangs.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
End Class
