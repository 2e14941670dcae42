Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.m_M_CameraDevices = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabelMediaInfo = New System.Windows.Forms.Label()
        Me.m_M_RecordingDevices = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_M_Rec_Format = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_M_Rec_A_Format = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.m_M_Rec_AV_Format = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_M_Rec_AC_Format = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.m_M_Rec_AS_Format = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_M_InputDevices = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_M_Exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_M_PreviewCamera = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_M_OpenURL = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimerMediaInfo = New System.Windows.Forms.Timer(Me._components)
        Me.m_M = New System.Windows.Forms.MenuStrip()
        Me.m_M_File = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_M_Open = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_M_Options = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_M_TopMost = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_M_HideRecFiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_M_HideChannels = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_M_AutoReconnect = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_M_AutoPlayLastChannel = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_M_RestrictMouseAreaOnScreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_M_RecordingMute = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_M_LivePlaybackRecScreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_M_SystemWideHotkey = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_M_RecordTimeLength = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_M_Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_M_HowToWork = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_M_HelpOnline = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_M_Forum = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_M_AppSite = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_M_About = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimerRecFileSize = New System.Windows.Forms.Timer(Me._components)
        Me.TimerRestricMouse = New System.Windows.Forms.Timer(Me._components)
        Me.TimerCheckUpdate = New System.Windows.Forms.Timer(Me._components)
        Me.LabelPlayingTime = New System.Windows.Forms.Label()
        Me.PanelChannel = New System.Windows.Forms.Panel()
        Me.ListBoxChannels = New System.Windows.Forms.ListBox()
        Me.m_ListBoxChannels = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.m_ListBoxChannels_Add = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_ListBoxChannels_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_ListBoxChannels_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_ListBoxChannels_ImportChannels = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_ListBoxChannels_ExportChannels = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_ListBoxChannels_SearchMoreChannel = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabelChannels = New System.Windows.Forms.Label()
        Me.WebBrowserAdsCheck = New System.Windows.Forms.WebBrowser()
        Me.TimerAdsShow = New System.Windows.Forms.Timer(Me._components)
        Me.TimerLimitedUserDefinition = New System.Windows.Forms.Timer(Me._components)
        Me.TimerShowHelp = New System.Windows.Forms.Timer(Me._components)
        Me.BufferTimer = New System.Windows.Forms.Timer(Me._components)
        Me.TimerLoadMainFormState = New System.Windows.Forms.Timer(Me._components)
        Me.m_RecFileList_Rename = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimerReconnect = New System.Windows.Forms.Timer(Me._components)
        Me.m_RecFileList_OpenFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_RecFileList_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_RecFileList = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.m_RecFileList_AverageSplit = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_RecFileList_GetPartOf = New System.Windows.Forms.ToolStripMenuItem()
        Me.m_RecFileList_SelectOutFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelAds = New System.Windows.Forms.Panel()
        Me.LinkLabelNewVersion = New System.Windows.Forms.LinkLabel()
        Me.PictureBoxOS = New System.Windows.Forms.PictureBox()
        Me.WebBrowserAds = New System.Windows.Forms.WebBrowser()
        Me.LabelRecFileSize = New System.Windows.Forms.Label()
        Me.PanelRecFile = New System.Windows.Forms.Panel()
        Me.FileListBoxRecFileList = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox()
        Me.LabelOutputFiles = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonMute = New System.Windows.Forms.ToolStripButton()
        Me.ButtonStop = New System.Windows.Forms.ToolStripButton()
        Me.LabelProgressTop = New System.Windows.Forms.Label()
        Me.LabelProgressBack = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me._components)
        Me.LabelFastForward = New System.Windows.Forms.Label()
        Me.LabelFastReverse = New System.Windows.Forms.Label()
        Me.LabelPlaySpeed = New System.Windows.Forms.Label()
        Me.NumericUpDownPlaySpeed = New System.Windows.Forms.NumericUpDown()
        Me.TimerPlaying = New System.Windows.Forms.Timer(Me._components)
        Me.ButtonPlay = New System.Windows.Forms.ToolStripButton()
        Me.PictureBoxVolumeTop = New System.Windows.Forms.PictureBox()
        Me.WebBrowserUpdate = New System.Windows.Forms.WebBrowser()
        Me.PanelButton = New System.Windows.Forms.Panel()
        Me.LabelVolumeBack = New System.Windows.Forms.Label()
        Me.ButtonRecScreen = New System.Windows.Forms.Button()
        Me.ButtonRecTVCam = New System.Windows.Forms.Button()
        Me.ButtonRecVoice = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.PictureBoxCam = New System.Windows.Forms.PictureBox()
        Me.AxWindowsMediaPlayer1 = New AxWMPLib.AxWindowsMediaPlayer()
        Me.m_M.SuspendLayout()
        Me.PanelChannel.SuspendLayout()
        Me.m_ListBoxChannels.SuspendLayout()
        Me.m_RecFileList.SuspendLayout()
        Me.PanelAds.SuspendLayout()
        CType(Me.PictureBoxOS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelRecFile.SuspendLayout()
        CType(Me.NumericUpDownPlaySpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxVolumeTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelButton.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.PictureBoxCam, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxWindowsMediaPlayer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'm_M_CameraDevices
        '
        Me.m_M_CameraDevices.Name = StringResolver.GetString(2131699923)
        Me.m_M_CameraDevices.Size = New System.Drawing.Size(171, 22)
        Me.m_M_CameraDevices.Text = StringResolver.GetString(2131699899)
        '
        'LabelMediaInfo
        '
        Me.LabelMediaInfo.BackColor = System.Drawing.Color.Black
        Me.LabelMediaInfo.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.LabelMediaInfo.Location = New System.Drawing.Point(13, 287)
        Me.LabelMediaInfo.Name = StringResolver.GetString(2131699886)
        Me.LabelMediaInfo.Size = New System.Drawing.Size(196, 20)
        Me.LabelMediaInfo.TabIndex = 100
        Me.LabelMediaInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'm_M_RecordingDevices
        '
        Me.m_M_RecordingDevices.Name = StringResolver.GetString(2131699861)
        Me.m_M_RecordingDevices.Size = New System.Drawing.Size(171, 22)
        Me.m_M_RecordingDevices.Text = StringResolver.GetString(2131699838)
        '
        'm_M_Rec_Format
        '
        Me.m_M_Rec_Format.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_M_Rec_A_Format, Me.ToolStripSeparator1, Me.m_M_Rec_AV_Format, Me.m_M_Rec_AC_Format, Me.ToolStripSeparator2, Me.m_M_Rec_AS_Format})
        Me.m_M_Rec_Format.Name = StringResolver.GetString(2131699814)
        Me.m_M_Rec_Format.Size = New System.Drawing.Size(98, 20)
        Me.m_M_Rec_Format.Text = StringResolver.GetString(2131699789)
        '
        'm_M_Rec_A_Format
        '
        Me.m_M_Rec_A_Format.Name = StringResolver.GetString(2131699761)
        Me.m_M_Rec_A_Format.Size = New System.Drawing.Size(172, 22)
        Me.m_M_Rec_A_Format.Text = StringResolver.GetString(2131699750)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = StringResolver.GetString(2131699727)
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(169, 6)
        '
        'm_M_Rec_AV_Format
        '
        Me.m_M_Rec_AV_Format.Name = StringResolver.GetString(2131700201)
        Me.m_M_Rec_AV_Format.Size = New System.Drawing.Size(172, 22)
        Me.m_M_Rec_AV_Format.Text = StringResolver.GetString(2131700177)
        '
        'm_M_Rec_AC_Format
        '
        Me.m_M_Rec_AC_Format.Name = StringResolver.GetString(2131700165)
        Me.m_M_Rec_AC_Format.Size = New System.Drawing.Size(172, 22)
        Me.m_M_Rec_AC_Format.Text = StringResolver.GetString(2131700141)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = StringResolver.GetString(2131700112)
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(169, 6)
        '
        'm_M_Rec_AS_Format
        '
        Me.m_M_Rec_AS_Format.Name = StringResolver.GetString(2131700090)
        Me.m_M_Rec_AS_Format.Size = New System.Drawing.Size(172, 22)
        Me.m_M_Rec_AS_Format.Text = StringResolver.GetString(2131700066)
        '
        'm_M_InputDevices
        '
        Me.m_M_InputDevices.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_M_RecordingDevices, Me.m_M_CameraDevices})
        Me.m_M_InputDevices.Name = StringResolver.GetString(2131700042)
        Me.m_M_InputDevices.Size = New System.Drawing.Size(90, 20)
        Me.m_M_InputDevices.Text = StringResolver.GetString(2131700019)
        '
        'm_M_Exit
        '
        Me.m_M_Exit.Name = StringResolver.GetString(2131700007)
        Me.m_M_Exit.Size = New System.Drawing.Size(143, 22)
        Me.m_M_Exit.Text = StringResolver.GetString(2131699988)
        '
        'm_M_PreviewCamera
        '
        Me.m_M_PreviewCamera.Name = StringResolver.GetString(2131699969)
        Me.m_M_PreviewCamera.Size = New System.Drawing.Size(143, 22)
        Me.m_M_PreviewCamera.Text = StringResolver.GetString(2131703529)
        '
        'm_M_OpenURL
        '
        Me.m_M_OpenURL.Name = StringResolver.GetString(2131703515)
        Me.m_M_OpenURL.Size = New System.Drawing.Size(143, 22)
        Me.m_M_OpenURL.Text = StringResolver.GetString(2131703501)
        '
        'TimerMediaInfo
        '
        Me.TimerMediaInfo.Interval = 4000
        '
        'm_M
        '
        Me.m_M.BackColor = System.Drawing.Color.WhiteSmoke
        Me.m_M.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_M_File, Me.m_M_InputDevices, Me.m_M_Rec_Format, Me.m_M_Options, Me.m_M_Help})
        Me.m_M.Location = New System.Drawing.Point(0, 0)
        Me.m_M.Name = StringResolver.GetString(2131703482)
        Me.m_M.Size = New System.Drawing.Size(843, 24)
        Me.m_M.TabIndex = 101
        Me.m_M.Text = StringResolver.GetString(2131703476)
        '
        'm_M_File
        '
        Me.m_M_File.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_M_Open, Me.m_M_OpenURL, Me.m_M_PreviewCamera, Me.m_M_Exit})
        Me.m_M_File.Name = StringResolver.GetString(2131703463)
        Me.m_M_File.Size = New System.Drawing.Size(37, 20)
        Me.m_M_File.Text = StringResolver.GetString(2131703444)
        '
        'm_M_Open
        '
        Me.m_M_Open.Name = StringResolver.GetString(2131703425)
        Me.m_M_Open.Size = New System.Drawing.Size(143, 22)
        Me.m_M_Open.Text = StringResolver.GetString(2131703422)
        '
        'm_M_Options
        '
        Me.m_M_Options.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_M_TopMost, Me.m_M_HideRecFiles, Me.m_M_HideChannels, Me.m_M_AutoReconnect, Me.m_M_AutoPlayLastChannel, Me.m_M_RestrictMouseAreaOnScreen, Me.m_M_RecordingMute, Me.m_M_LivePlaybackRecScreen, Me.m_M_SystemWideHotkey, Me.m_M_RecordTimeLength})
        Me.m_M_Options.Name = StringResolver.GetString(2131703403)
        Me.m_M_Options.Size = New System.Drawing.Size(61, 20)
        Me.m_M_Options.Text = StringResolver.GetString(2131703389)
        '
        'm_M_TopMost
        '
        Me.m_M_TopMost.Name = StringResolver.GetString(2131703371)
        Me.m_M_TopMost.Size = New System.Drawing.Size(344, 22)
        Me.m_M_TopMost.Text = StringResolver.GetString(2131703357)
        '
        'm_M_HideRecFiles
        '
        Me.m_M_HideRecFiles.Name = StringResolver.GetString(2131703329)
        Me.m_M_HideRecFiles.Size = New System.Drawing.Size(344, 22)
        Me.m_M_HideRecFiles.Text = StringResolver.GetString(2131703318)
        '
        'm_M_HideChannels
        '
        Me.m_M_HideChannels.Name = StringResolver.GetString(2131703805)
        Me.m_M_HideChannels.Size = New System.Drawing.Size(344, 22)
        Me.m_M_HideChannels.Text = StringResolver.GetString(2131703778)
        '
        'm_M_AutoReconnect
        '
        Me.m_M_AutoReconnect.Name = StringResolver.GetString(2131703766)
        Me.m_M_AutoReconnect.Size = New System.Drawing.Size(344, 22)
        Me.m_M_AutoReconnect.Text = StringResolver.GetString(2131703742)
        '
        'm_M_AutoPlayLastChannel
        '
        Me.m_M_AutoPlayLastChannel.Name = StringResolver.GetString(2131703717)
        Me.m_M_AutoPlayLastChannel.Size = New System.Drawing.Size(344, 22)
        Me.m_M_AutoPlayLastChannel.Text = StringResolver.GetString(2131703683)
        '
        'm_M_RestrictMouseAreaOnScreen
        '
        Me.m_M_RestrictMouseAreaOnScreen.Name = StringResolver.GetString(2131703662)
        Me.m_M_RestrictMouseAreaOnScreen.Size = New System.Drawing.Size(344, 22)
        Me.m_M_RestrictMouseAreaOnScreen.Text = StringResolver.GetString(2131703618)
        '
        'm_M_RecordingMute
        '
        Me.m_M_RecordingMute.Name = StringResolver.GetString(2131703560)
        Me.m_M_RecordingMute.Size = New System.Drawing.Size(344, 22)
        Me.m_M_RecordingMute.Text = StringResolver.GetString(2131703024)
        Me.m_M_RecordingMute.Visible = False
        '
        'm_M_LivePlaybackRecScreen
        '
        Me.m_M_LivePlaybackRecScreen.Name = StringResolver.GetString(2131703012)
        Me.m_M_LivePlaybackRecScreen.Size = New System.Drawing.Size(344, 22)
        Me.m_M_LivePlaybackRecScreen.Text = StringResolver.GetString(2131702980)
        '
        'm_M_SystemWideHotkey
        '
        Me.m_M_SystemWideHotkey.Name = StringResolver.GetString(2131702949)
        Me.m_M_SystemWideHotkey.Size = New System.Drawing.Size(344, 22)
        Me.m_M_SystemWideHotkey.Text = StringResolver.GetString(2131702926)
        '
        'm_M_RecordTimeLength
        '
        Me.m_M_RecordTimeLength.Name = StringResolver.GetString(2131702894)
        Me.m_M_RecordTimeLength.Size = New System.Drawing.Size(344, 22)
        Me.m_M_RecordTimeLength.Text = StringResolver.GetString(2131702859)
        '
        'm_M_Help
        '
        Me.m_M_Help.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_M_HowToWork, Me.m_M_HelpOnline, Me.m_M_Forum, Me.m_M_AppSite, Me.m_M_About})
        Me.m_M_Help.Name = StringResolver.GetString(2131702834)
        Me.m_M_Help.Size = New System.Drawing.Size(44, 20)
        Me.m_M_Help.Text = StringResolver.GetString(2131700619)
        '
        'm_M_HowToWork
        '
        Me.m_M_HowToWork.Name = StringResolver.GetString(2131702819)
        Me.m_M_HowToWork.Size = New System.Drawing.Size(137, 22)
        Me.m_M_HowToWork.Text = StringResolver.GetString(2131700619)
        '
        'm_M_HelpOnline
        '
        Me.m_M_HelpOnline.Name = StringResolver.GetString(2131702807)
        Me.m_M_HelpOnline.Size = New System.Drawing.Size(137, 22)
        Me.m_M_HelpOnline.Text = StringResolver.GetString(2131703290)
        '
        'm_M_Forum
        '
        Me.m_M_Forum.Name = StringResolver.GetString(2131703276)
        Me.m_M_Forum.Size = New System.Drawing.Size(137, 22)
        Me.m_M_Forum.Text = StringResolver.GetString(2131703260)
        '
        'm_M_AppSite
        '
        Me.m_M_AppSite.Name = StringResolver.GetString(2131703240)
        Me.m_M_AppSite.Size = New System.Drawing.Size(137, 22)
        Me.m_M_AppSite.Text = StringResolver.GetString(2131703226)
        '
        'm_M_About
        '
        Me.m_M_About.Name = StringResolver.GetString(2131703208)
        Me.m_M_About.Size = New System.Drawing.Size(137, 22)
        Me.m_M_About.Text = StringResolver.GetString(2131698805)
        '
        'TimerRecFileSize
        '
        Me.TimerRecFileSize.Interval = 500
        '
        'TimerRestricMouse
        '
        Me.TimerRestricMouse.Interval = 1000
        '
        'TimerCheckUpdate
        '
        Me.TimerCheckUpdate.Enabled = True
        Me.TimerCheckUpdate.Interval = 10000
        '
        'LabelPlayingTime
        '
        Me.LabelPlayingTime.BackColor = System.Drawing.Color.Black
        Me.LabelPlayingTime.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.LabelPlayingTime.Location = New System.Drawing.Point(215, 287)
        Me.LabelPlayingTime.Name = StringResolver.GetString(2131703192)
        Me.LabelPlayingTime.Size = New System.Drawing.Size(70, 20)
        Me.LabelPlayingTime.TabIndex = 99
        Me.LabelPlayingTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelChannel
        '
        Me.PanelChannel.BackColor = System.Drawing.Color.CornflowerBlue
        Me.PanelChannel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelChannel.Controls.Add(Me.ListBoxChannels)
        Me.PanelChannel.Controls.Add(Me.LabelChannels)
        Me.PanelChannel.Location = New System.Drawing.Point(493, 89)
        Me.PanelChannel.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelChannel.Name = StringResolver.GetString(2131703169)
        Me.PanelChannel.Size = New System.Drawing.Size(140, 244)
        Me.PanelChannel.TabIndex = 95
        '
        'ListBoxChannels
        '
        Me.ListBoxChannels.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListBoxChannels.ContextMenuStrip = Me.m_ListBoxChannels
        Me.ListBoxChannels.FormattingEnabled = True
        Me.ListBoxChannels.Location = New System.Drawing.Point(0, 20)
        Me.ListBoxChannels.Name = StringResolver.GetString(2131703154)
        Me.ListBoxChannels.Size = New System.Drawing.Size(135, 208)
        Me.ListBoxChannels.TabIndex = 1
        Me.ListBoxChannels.TabStop = False
        '
        'm_ListBoxChannels
        '
        Me.m_ListBoxChannels.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_ListBoxChannels_Add, Me.m_ListBoxChannels_Delete, Me.m_ListBoxChannels_Edit, Me.m_ListBoxChannels_ImportChannels, Me.m_ListBoxChannels_ExportChannels, Me.m_ListBoxChannels_SearchMoreChannel})
        Me.m_ListBoxChannels.Name = StringResolver.GetString(2131703128)
        Me.m_ListBoxChannels.Size = New System.Drawing.Size(182, 136)
        '
        'm_ListBoxChannels_Add
        '
        Me.m_ListBoxChannels_Add.Name = StringResolver.GetString(2131703104)
        Me.m_ListBoxChannels_Add.Size = New System.Drawing.Size(181, 22)
        Me.m_ListBoxChannels_Add.Text = StringResolver.GetString(2131698982)
        '
        'm_ListBoxChannels_Delete
        '
        Me.m_ListBoxChannels_Delete.Name = StringResolver.GetString(2131703084)
        Me.m_ListBoxChannels_Delete.Size = New System.Drawing.Size(181, 22)
        Me.m_ListBoxChannels_Delete.Text = StringResolver.GetString(2131703053)
        '
        'm_ListBoxChannels_Edit
        '
        Me.m_ListBoxChannels_Edit.Name = StringResolver.GetString(2131702519)
        Me.m_ListBoxChannels_Edit.Size = New System.Drawing.Size(181, 22)
        Me.m_ListBoxChannels_Edit.Text = StringResolver.GetString(2131702482)
        '
        'm_ListBoxChannels_ImportChannels
        '
        Me.m_ListBoxChannels_ImportChannels.Name = StringResolver.GetString(2131702458)
        Me.m_ListBoxChannels_ImportChannels.Size = New System.Drawing.Size(181, 22)
        Me.m_ListBoxChannels_ImportChannels.Text = StringResolver.GetString(2131702419)
        '
        'm_ListBoxChannels_ExportChannels
        '
        Me.m_ListBoxChannels_ExportChannels.Name = StringResolver.GetString(2131702414)
        Me.m_ListBoxChannels_ExportChannels.Size = New System.Drawing.Size(181, 22)
        Me.m_ListBoxChannels_ExportChannels.Text = StringResolver.GetString(2131702375)
        '
        'm_ListBoxChannels_SearchMoreChannel
        '
        Me.m_ListBoxChannels_SearchMoreChannel.Name = StringResolver.GetString(2131702354)
        Me.m_ListBoxChannels_SearchMoreChannel.Size = New System.Drawing.Size(181, 22)
        Me.m_ListBoxChannels_SearchMoreChannel.Text = StringResolver.GetString(2131702316)
        '
        'LabelChannels
        '
        Me.LabelChannels.Font = New System.Drawing.Font(StringResolver.GetString(2131698643), 8.25!)
        Me.LabelChannels.ForeColor = System.Drawing.Color.White
        Me.LabelChannels.Location = New System.Drawing.Point(0, 3)
        Me.LabelChannels.Name = StringResolver.GetString(2131702292)
        Me.LabelChannels.Size = New System.Drawing.Size(140, 13)
        Me.LabelChannels.TabIndex = 0
        Me.LabelChannels.Text = StringResolver.GetString(2131702776)
        Me.LabelChannels.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'WebBrowserAdsCheck
        '
        Me.WebBrowserAdsCheck.Location = New System.Drawing.Point(538, 417)
        Me.WebBrowserAdsCheck.MinimumSize = New System.Drawing.Size(20, 22)
        Me.WebBrowserAdsCheck.Name = StringResolver.GetString(2131702761)
        Me.WebBrowserAdsCheck.ScrollBarsEnabled = False
        Me.WebBrowserAdsCheck.Size = New System.Drawing.Size(38, 41)
        Me.WebBrowserAdsCheck.TabIndex = 102
        Me.WebBrowserAdsCheck.TabStop = False
        Me.WebBrowserAdsCheck.Url = New System.Uri("", System.UriKind.Relative)
        Me.WebBrowserAdsCheck.Visible = False
        '
        'TimerAdsShow
        '
        Me.TimerAdsShow.Interval = 5000
        '
        'TimerLimitedUserDefinition
        '
        Me.TimerLimitedUserDefinition.Interval = 1000
        '
        'TimerShowHelp
        '
        Me.TimerShowHelp.Interval = 3500
        '
        'BufferTimer
        '
        Me.BufferTimer.Interval = 1000
        '
        'TimerLoadMainFormState
        '
        Me.TimerLoadMainFormState.Interval = 500
        '
        'm_RecFileList_Rename
        '
        Me.m_RecFileList_Rename.Name = StringResolver.GetString(2131702736)
        Me.m_RecFileList_Rename.Size = New System.Drawing.Size(178, 22)
        Me.m_RecFileList_Rename.Text = StringResolver.GetString(2131702717)
        '
        'TimerReconnect
        '
        Me.TimerReconnect.Interval = 15000
        '
        'm_RecFileList_OpenFolder
        '
        Me.m_RecFileList_OpenFolder.Name = StringResolver.GetString(2131702696)
        Me.m_RecFileList_OpenFolder.Size = New System.Drawing.Size(178, 22)
        Me.m_RecFileList_OpenFolder.Text = StringResolver.GetString(2131702665)
        '
        'm_RecFileList_Delete
        '
        Me.m_RecFileList_Delete.Name = StringResolver.GetString(2131702651)
        Me.m_RecFileList_Delete.Size = New System.Drawing.Size(178, 22)
        Me.m_RecFileList_Delete.Text = StringResolver.GetString(2131702628)
        '
        'm_RecFileList
        '
        Me.m_RecFileList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.m_RecFileList_OpenFolder, Me.m_RecFileList_Rename, Me.m_RecFileList_Delete, Me.m_RecFileList_AverageSplit, Me.m_RecFileList_GetPartOf, Me.m_RecFileList_SelectOutFolder})
        Me.m_RecFileList.Name = StringResolver.GetString(2131702611)
        Me.m_RecFileList.Size = New System.Drawing.Size(179, 136)
        '
        'm_RecFileList_AverageSplit
        '
        Me.m_RecFileList_AverageSplit.Name = StringResolver.GetString(2131702587)
        Me.m_RecFileList_AverageSplit.Size = New System.Drawing.Size(178, 22)
        Me.m_RecFileList_AverageSplit.Text = StringResolver.GetString(2131702554)
        '
        'm_RecFileList_GetPartOf
        '
        Me.m_RecFileList_GetPartOf.Name = StringResolver.GetString(2131702542)
        Me.m_RecFileList_GetPartOf.Size = New System.Drawing.Size(178, 22)
        Me.m_RecFileList_GetPartOf.Text = StringResolver.GetString(2131701996)
        '
        'm_RecFileList_SelectOutFolder
        '
        Me.m_RecFileList_SelectOutFolder.Name = StringResolver.GetString(2131701982)
        Me.m_RecFileList_SelectOutFolder.Size = New System.Drawing.Size(178, 22)
        Me.m_RecFileList_SelectOutFolder.Text = StringResolver.GetString(2131701938)
        '
        'PanelAds
        '
        Me.PanelAds.BackColor = System.Drawing.Color.Maroon
        Me.PanelAds.Controls.Add(Me.LinkLabelNewVersion)
        Me.PanelAds.Controls.Add(Me.PictureBoxOS)
        Me.PanelAds.Controls.Add(Me.WebBrowserAds)
        Me.PanelAds.Location = New System.Drawing.Point(437, 348)
        Me.PanelAds.Name = StringResolver.GetString(2131701919)
        Me.PanelAds.Size = New System.Drawing.Size(179, 72)
        Me.PanelAds.TabIndex = 96
        '
        'LinkLabelNewVersion
        '
        Me.LinkLabelNewVersion.ActiveLinkColor = System.Drawing.Color.Transparent
        Me.LinkLabelNewVersion.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LinkLabelNewVersion.Font = New System.Drawing.Font(StringResolver.GetString(2131701900), 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelNewVersion.ForeColor = System.Drawing.Color.Blue
        Me.LinkLabelNewVersion.LinkColor = System.Drawing.Color.Blue
        Me.LinkLabelNewVersion.Location = New System.Drawing.Point(9, 8)
        Me.LinkLabelNewVersion.Margin = New System.Windows.Forms.Padding(0)
        Me.LinkLabelNewVersion.Name = StringResolver.GetString(2131701880)
        Me.LinkLabelNewVersion.Size = New System.Drawing.Size(130, 46)
        Me.LinkLabelNewVersion.TabIndex = 735
        Me.LinkLabelNewVersion.TabStop = True
        Me.LinkLabelNewVersion.Text = StringResolver.GetString(2131701858)
        Me.LinkLabelNewVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LinkLabelNewVersion.Visible = False
        Me.LinkLabelNewVersion.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'PictureBoxOS
        '
        Me.PictureBoxOS.Location = New System.Drawing.Point(37, 3)
        Me.PictureBoxOS.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBoxOS.Name = StringResolver.GetString(2131701839)
        Me.PictureBoxOS.Size = New System.Drawing.Size(130, 39)
        Me.PictureBoxOS.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxOS.TabIndex = 736
        Me.PictureBoxOS.TabStop = False
        '
        'WebBrowserAds
        '
        Me.WebBrowserAds.Location = New System.Drawing.Point(0, -8)
        Me.WebBrowserAds.Margin = New System.Windows.Forms.Padding(0)
        Me.WebBrowserAds.MinimumSize = New System.Drawing.Size(20, 22)
        Me.WebBrowserAds.Name = StringResolver.GetString(2131701808)
        Me.WebBrowserAds.ScrollBarsEnabled = False
        Me.WebBrowserAds.Size = New System.Drawing.Size(179, 70)
        Me.WebBrowserAds.TabIndex = 737
        Me.WebBrowserAds.TabStop = False
        Me.WebBrowserAds.Url = New System.Uri("", System.UriKind.Relative)
        Me.WebBrowserAds.Visible = False
        '
        'LabelRecFileSize
        '
        Me.LabelRecFileSize.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LabelRecFileSize.Font = New System.Drawing.Font(StringResolver.GetString(2131701900), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRecFileSize.ForeColor = System.Drawing.Color.Red
        Me.LabelRecFileSize.Location = New System.Drawing.Point(13, 215)
        Me.LabelRecFileSize.Name = StringResolver.GetString(2131701796)
        Me.LabelRecFileSize.Size = New System.Drawing.Size(112, 13)
        Me.LabelRecFileSize.TabIndex = 17
        Me.LabelRecFileSize.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'PanelRecFile
        '
        Me.PanelRecFile.BackColor = System.Drawing.Color.AntiqueWhite
        Me.PanelRecFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelRecFile.Controls.Add(Me.FileListBoxRecFileList)
        Me.PanelRecFile.Controls.Add(Me.LabelRecFileSize)
        Me.PanelRecFile.Controls.Add(Me.LabelOutputFiles)
        Me.PanelRecFile.Location = New System.Drawing.Point(353, 89)
        Me.PanelRecFile.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelRecFile.Name = StringResolver.GetString(2131701773)
        Me.PanelRecFile.Size = New System.Drawing.Size(140, 244)
        Me.PanelRecFile.TabIndex = 94
        '
        'FileListBoxRecFileList
        '
        Me.FileListBoxRecFileList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FileListBoxRecFileList.ContextMenuStrip = Me.m_RecFileList
        Me.FileListBoxRecFileList.FormattingEnabled = True
        Me.FileListBoxRecFileList.Location = New System.Drawing.Point(2, 37)
        Me.FileListBoxRecFileList.Margin = New System.Windows.Forms.Padding(0)
        Me.FileListBoxRecFileList.Name = StringResolver.GetString(2131702270)
        Me.FileListBoxRecFileList.Pattern = StringResolver.GetString(2131702237)
        Me.FileListBoxRecFileList.Size = New System.Drawing.Size(135, 169)
        Me.FileListBoxRecFileList.System = True
        Me.FileListBoxRecFileList.TabIndex = 18
        '
        'LabelOutputFiles
        '
        Me.LabelOutputFiles.Location = New System.Drawing.Point(4, 3)
        Me.LabelOutputFiles.Name = StringResolver.GetString(2131702213)
        Me.LabelOutputFiles.Size = New System.Drawing.Size(132, 13)
        Me.LabelOutputFiles.TabIndex = 0
        Me.LabelOutputFiles.Text = StringResolver.GetString(2131702186)
        Me.LabelOutputFiles.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.Location = New System.Drawing.Point(1, 0)
        Me.Label2.Name = StringResolver.GetString(2131702175)
        Me.Label2.Size = New System.Drawing.Size(4, 36)
        Me.Label2.TabIndex = 48
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(102, 49)
        Me.Label1.Name = StringResolver.GetString(2131702154)
        Me.Label1.Size = New System.Drawing.Size(19, 13)
        Me.Label1.TabIndex = 47
        Me.Label1.Text = StringResolver.GetString(2131702137)
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1.Visible = False
        '
        'ButtonMute
        '
        Me.ButtonMute.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ButtonMute.Image = ButtonImages.tt()
        Me.ButtonMute.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ButtonMute.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonMute.Name = StringResolver.GetString(2131702128)
        Me.ButtonMute.Size = New System.Drawing.Size(25, 33)
        Me.ButtonMute.Text = StringResolver.GetString(2131702115)
        '
        'ButtonStop
        '
        Me.ButtonStop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ButtonStop.Image = ButtonImages.ub()
        Me.ButtonStop.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ButtonStop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonStop.Name = StringResolver.GetString(2131698123)
        Me.ButtonStop.Size = New System.Drawing.Size(23, 33)
        Me.ButtonStop.Text = StringResolver.GetString(2131702115)
        '
        'LabelProgressTop
        '
        Me.LabelProgressTop.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabelProgressTop.Image = ButtonImages.ua()
        Me.LabelProgressTop.Location = New System.Drawing.Point(230, 11)
        Me.LabelProgressTop.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelProgressTop.Name = StringResolver.GetString(2131702088)
        Me.LabelProgressTop.Size = New System.Drawing.Size(15, 10)
        Me.LabelProgressTop.TabIndex = 46
        Me.LabelProgressTop.Tag = StringResolver.GetString(2131702065)
        '
        'LabelProgressBack
        '
        Me.LabelProgressBack.BackColor = System.Drawing.Color.Gainsboro
        Me.LabelProgressBack.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelProgressBack.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelProgressBack.Location = New System.Drawing.Point(230, 14)
        Me.LabelProgressBack.Name = StringResolver.GetString(2131702057)
        Me.LabelProgressBack.Size = New System.Drawing.Size(70, 5)
        Me.LabelProgressBack.TabIndex = 45
        '
        'LabelFastForward
        '
        Me.LabelFastForward.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabelFastForward.Location = New System.Drawing.Point(300, 10)
        Me.LabelFastForward.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelFastForward.Name = StringResolver.GetString(2131702033)
        Me.LabelFastForward.Size = New System.Drawing.Size(21, 12)
        Me.LabelFastForward.TabIndex = 44
        Me.LabelFastForward.Tag = StringResolver.GetString(2131702065)
        Me.ToolTip1.SetToolTip(Me.LabelFastForward, StringResolver.GetString(2131702022))
        '
        'LabelFastReverse
        '
        Me.LabelFastReverse.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabelFastReverse.Location = New System.Drawing.Point(206, 10)
        Me.LabelFastReverse.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelFastReverse.Name = StringResolver.GetString(2131705579)
        Me.LabelFastReverse.Size = New System.Drawing.Size(21, 12)
        Me.LabelFastReverse.TabIndex = 43
        Me.LabelFastReverse.Tag = StringResolver.GetString(2131702065)
        Me.ToolTip1.SetToolTip(Me.LabelFastReverse, StringResolver.GetString(2131705552))
        '
        'LabelPlaySpeed
        '
        Me.LabelPlaySpeed.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabelPlaySpeed.ForeColor = System.Drawing.Color.Blue
        Me.LabelPlaySpeed.Location = New System.Drawing.Point(158, 5)
        Me.LabelPlaySpeed.Name = StringResolver.GetString(2131705551)
        Me.LabelPlaySpeed.Size = New System.Drawing.Size(20, 20)
        Me.LabelPlaySpeed.TabIndex = 42
        Me.LabelPlaySpeed.Text = StringResolver.GetString(2131697767)
        Me.LabelPlaySpeed.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.LabelPlaySpeed, StringResolver.GetString(2131705522))
        '
        'NumericUpDownPlaySpeed
        '
        Me.NumericUpDownPlaySpeed.BackColor = System.Drawing.Color.Blue
        Me.NumericUpDownPlaySpeed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDownPlaySpeed.Location = New System.Drawing.Point(178, 5)
        Me.NumericUpDownPlaySpeed.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NumericUpDownPlaySpeed.Minimum = New Decimal(New Integer() {9, 0, 0, Integer.MinValue})
        Me.NumericUpDownPlaySpeed.Name = StringResolver.GetString(2131705509)
        Me.NumericUpDownPlaySpeed.ReadOnly = True
        Me.NumericUpDownPlaySpeed.Size = New System.Drawing.Size(18, 20)
        Me.NumericUpDownPlaySpeed.TabIndex = 41
        Me.NumericUpDownPlaySpeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.NumericUpDownPlaySpeed, StringResolver.GetString(2131705522))
        '
        'TimerPlaying
        '
        Me.TimerPlaying.Interval = 1000
        '
        'ButtonPlay
        '
        Me.ButtonPlay.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ButtonPlay.Image = ButtonImages.tx()
        Me.ButtonPlay.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ButtonPlay.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonPlay.Name = StringResolver.GetString(2131705472)
        Me.ButtonPlay.Size = New System.Drawing.Size(34, 33)
        Me.ButtonPlay.Text = StringResolver.GetString(2131702115)
        '
        'PictureBoxVolumeTop
        '
        Me.PictureBoxVolumeTop.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBoxVolumeTop.ErrorImage = ButtonImages.ua()
        Me.PictureBoxVolumeTop.Image = ButtonImages.ud()
        Me.PictureBoxVolumeTop.Location = New System.Drawing.Point(130, 10)
        Me.PictureBoxVolumeTop.Name = StringResolver.GetString(2131705459)
        Me.PictureBoxVolumeTop.Size = New System.Drawing.Size(10, 11)
        Me.PictureBoxVolumeTop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxVolumeTop.TabIndex = 39
        Me.PictureBoxVolumeTop.TabStop = False
        '
        'WebBrowserUpdate
        '
        Me.WebBrowserUpdate.Location = New System.Drawing.Point(452, 417)
        Me.WebBrowserUpdate.MinimumSize = New System.Drawing.Size(20, 22)
        Me.WebBrowserUpdate.Name = StringResolver.GetString(2131705437)
        Me.WebBrowserUpdate.ScrollBarsEnabled = False
        Me.WebBrowserUpdate.Size = New System.Drawing.Size(38, 41)
        Me.WebBrowserUpdate.TabIndex = 98
        Me.WebBrowserUpdate.TabStop = False
        Me.WebBrowserUpdate.Url = New System.Uri("", System.UriKind.Relative)
        Me.WebBrowserUpdate.Visible = False
        '
        'PanelButton
        '
        Me.PanelButton.BackColor = System.Drawing.Color.LightGray
        Me.PanelButton.Controls.Add(Me.Label2)
        Me.PanelButton.Controls.Add(Me.Label1)
        Me.PanelButton.Controls.Add(Me.LabelProgressTop)
        Me.PanelButton.Controls.Add(Me.LabelProgressBack)
        Me.PanelButton.Controls.Add(Me.LabelFastForward)
        Me.PanelButton.Controls.Add(Me.LabelFastReverse)
        Me.PanelButton.Controls.Add(Me.LabelPlaySpeed)
        Me.PanelButton.Controls.Add(Me.NumericUpDownPlaySpeed)
        Me.PanelButton.Controls.Add(Me.PictureBoxVolumeTop)
        Me.PanelButton.Controls.Add(Me.LabelVolumeBack)
        Me.PanelButton.Controls.Add(Me.ButtonRecScreen)
        Me.PanelButton.Controls.Add(Me.ButtonRecTVCam)
        Me.PanelButton.Controls.Add(Me.ButtonRecVoice)
        Me.PanelButton.Controls.Add(Me.ToolStrip1)
        Me.PanelButton.Location = New System.Drawing.Point(0, 324)
        Me.PanelButton.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelButton.Name = StringResolver.GetString(2131705410)
        Me.PanelButton.Size = New System.Drawing.Size(432, 72)
        Me.PanelButton.TabIndex = 97
        '
        'LabelVolumeBack
        '
        Me.LabelVolumeBack.BackColor = System.Drawing.Color.Gainsboro
        Me.LabelVolumeBack.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelVolumeBack.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelVolumeBack.Location = New System.Drawing.Point(90, 14)
        Me.LabelVolumeBack.Name = StringResolver.GetString(2131705396)
        Me.LabelVolumeBack.Size = New System.Drawing.Size(50, 5)
        Me.LabelVolumeBack.TabIndex = 40
        '
        'ButtonRecScreen
        '
        Me.ButtonRecScreen.BackColor = System.Drawing.Color.LimeGreen
        Me.ButtonRecScreen.Font = New System.Drawing.Font(StringResolver.GetString(2131699339), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonRecScreen.ForeColor = System.Drawing.Color.Black
        Me.ButtonRecScreen.Location = New System.Drawing.Point(0, 38)
        Me.ButtonRecScreen.Name = StringResolver.GetString(2131705370)
        Me.ButtonRecScreen.Size = New System.Drawing.Size(100, 30)
        Me.ButtonRecScreen.TabIndex = 20
        Me.ButtonRecScreen.Text = StringResolver.GetString(2131705344)
        Me.ButtonRecScreen.UseVisualStyleBackColor = False
        '
        'ButtonRecTVCam
        '
        Me.ButtonRecTVCam.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ButtonRecTVCam.Font = New System.Drawing.Font(StringResolver.GetString(2131699339), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonRecTVCam.ForeColor = System.Drawing.Color.Black
        Me.ButtonRecTVCam.Location = New System.Drawing.Point(123, 38)
        Me.ButtonRecTVCam.Name = StringResolver.GetString(2131705844)
        Me.ButtonRecTVCam.Size = New System.Drawing.Size(120, 30)
        Me.ButtonRecTVCam.TabIndex = 19
        Me.ButtonRecTVCam.Text = StringResolver.GetString(2131700768)
        Me.ButtonRecTVCam.UseVisualStyleBackColor = False
        '
        'ButtonRecVoice
        '
        Me.ButtonRecVoice.BackColor = System.Drawing.Color.LightGray
        Me.ButtonRecVoice.Font = New System.Drawing.Font(StringResolver.GetString(2131699339), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonRecVoice.ForeColor = System.Drawing.Color.Black
        Me.ButtonRecVoice.Location = New System.Drawing.Point(244, 38)
        Me.ButtonRecVoice.Name = StringResolver.GetString(2131705819)
        Me.ButtonRecVoice.Size = New System.Drawing.Size(100, 30)
        Me.ButtonRecVoice.TabIndex = 18
        Me.ButtonRecVoice.Text = StringResolver.GetString(2131700447)
        Me.ButtonRecVoice.UseVisualStyleBackColor = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ToolStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ButtonPlay, Me.ButtonStop, Me.ButtonMute})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = StringResolver.GetString(2131705806)
        Me.ToolStrip1.Size = New System.Drawing.Size(432, 36)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = StringResolver.GetString(2131705806)
        '
        'PictureBoxCam
        '
        Me.PictureBoxCam.BackColor = System.Drawing.Color.Black
        Me.PictureBoxCam.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBoxCam.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PictureBoxCam.Location = New System.Drawing.Point(-1, 77)
        Me.PictureBoxCam.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBoxCam.Name = StringResolver.GetString(2131705777)
        Me.PictureBoxCam.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PictureBoxCam.Size = New System.Drawing.Size(196, 193)
        Me.PictureBoxCam.TabIndex = 93
        Me.PictureBoxCam.TabStop = False
        Me.PictureBoxCam.Visible = False
        '
        'AxWindowsMediaPlayer1
        '
        Me.AxWindowsMediaPlayer1.Enabled = True
        Me.AxWindowsMediaPlayer1.Location = New System.Drawing.Point(0, 77)
        Me.AxWindowsMediaPlayer1.Margin = New System.Windows.Forms.Padding(0)
        Me.AxWindowsMediaPlayer1.Name = StringResolver.GetString(2131705765)
        Me.AxWindowsMediaPlayer1.OcxState = CType(resources.GetObject(StringResolver.GetString(2131705729)), System.Windows.Forms.AxHost.State)
        Me.AxWindowsMediaPlayer1.Size = New System.Drawing.Size(314, 110)
        Me.AxWindowsMediaPlayer1.TabIndex = 92
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(843, 523)
        Me.Controls.Add(Me.LabelMediaInfo)
        Me.Controls.Add(Me.m_M)
        Me.Controls.Add(Me.LabelPlayingTime)
        Me.Controls.Add(Me.PanelChannel)
        Me.Controls.Add(Me.WebBrowserAdsCheck)
        Me.Controls.Add(Me.AxWindowsMediaPlayer1)
        Me.Controls.Add(Me.PanelAds)
        Me.Controls.Add(Me.PanelRecFile)
        Me.Controls.Add(Me.WebBrowserUpdate)
        Me.Controls.Add(Me.PanelButton)
        Me.Controls.Add(Me.PictureBoxCam)
        Me.Icon = CType(resources.GetObject(StringResolver.GetString(2131698834)), System.Drawing.Icon)
        Me.Name = StringResolver.GetString(2131705700)
        Me.m_M.ResumeLayout(False)
        Me.m_M.PerformLayout()
        Me.PanelChannel.ResumeLayout(False)
        Me.m_ListBoxChannels.ResumeLayout(False)
        Me.m_RecFileList.ResumeLayout(False)
        Me.PanelAds.ResumeLayout(False)
        Me.PanelAds.PerformLayout()
        CType(Me.PictureBoxOS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelRecFile.ResumeLayout(False)
        CType(Me.NumericUpDownPlaySpeed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxVolumeTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelButton.ResumeLayout(False)
        Me.PanelButton.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PictureBoxCam, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxWindowsMediaPlayer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
