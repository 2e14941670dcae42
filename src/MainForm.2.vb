Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.RecordMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.SettingsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TopSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StopMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BottomSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.StartMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PauseMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FolderMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshTimer = New System.Windows.Forms.Timer(Me._components)
        Me.MainMenu = New System.Windows.Forms.MenuStrip()
        Me.ToolsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VarieApriCartellaRegistrazioni = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdvancedMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThemeMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FilterMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HideMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MinimizeMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoundMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotifyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimerRecFileSize = New System.Windows.Forms.Timer(Me._components)
        Me.StatusTimer = New System.Windows.Forms.Timer(Me._components)
        Me.ChannelTimer = New System.Windows.Forms.Timer(Me._components)
        Me.ChannelLabel = New System.Windows.Forms.Label()
        Me.TabControlRlated = New System.Windows.Forms.Panel()
        Me.ListBoxChannels = New System.Windows.Forms.ListBox()
        Me.ChannelContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.ChannelRemoveItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChannelAddItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrdineAlfabeticoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MoveUpMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MoveDownMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RenameMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecordingLabel = New System.Windows.Forms.Label()
        Me.InfoBrowser = New System.Windows.Forms.WebBrowser()
        Me.PlaybackTimer = New System.Windows.Forms.Timer(Me._components)
        Me.ReconnectRetryTimer = New System.Windows.Forms.Timer(Me._components)
        Me.WatchdogTimer = New System.Windows.Forms.Timer(Me._components)
        Me.BufferTimer = New System.Windows.Forms.Timer(Me._components)
        Me.HeartbeatTimer = New System.Windows.Forms.Timer(Me._components)
        Me.FullscreenMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimerReconnect = New System.Windows.Forms.Timer(Me._components)
        Me.ScreenshotMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemFromMe = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.ContextOpenDefEventLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextOpenDefEventLogFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuItem_Refresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelBroadcast = New System.Windows.Forms.Panel()
        Me.VisualLinkLabelBottomRight = New System.Windows.Forms.LinkLabel()
        Me.PictureBoxLogo = New System.Windows.Forms.PictureBox()
        Me.WebBrowserAggiorna_TV = New System.Windows.Forms.WebBrowser()
        Me.LabelDescrizioneTV = New System.Windows.Forms.Label()
        Me.PanelPlayVideo = New System.Windows.Forms.Panel()
        Me.ListBoxFile = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox()
        Me.FilesTitleLabel = New System.Windows.Forms.Label()
        Me.LabelVersioneAggiornamentoPresente = New System.Windows.Forms.Label()
        Me.lblFTPstato = New System.Windows.Forms.Label()
        Me.voice = New System.Windows.Forms.ToolStripButton()
        Me.ClearPlayPos = New System.Windows.Forms.ToolStripButton()
        Me.LabelVersioneAggiornamentoRecente = New System.Windows.Forms.Label()
        Me.btnInfoMostraPanel1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me._components)
        Me.ClearStop = New System.Windows.Forms.Label()
        Me.ClearPause = New System.Windows.Forms.Label()
        Me.lblUsersOnline = New System.Windows.Forms.Label()
        Me.UsersUpDown = New System.Windows.Forms.NumericUpDown()
        Me.TimerIntervalOperazioni = New System.Windows.Forms.Timer(Me._components)
        Me.ClearReStart = New System.Windows.Forms.ToolStripButton()
        Me.PictureBoxPause = New System.Windows.Forms.PictureBox()
        Me.WebBrowserSitoTV = New System.Windows.Forms.WebBrowser()
        Me.PanelSliderRewind = New System.Windows.Forms.Panel()
        Me.btnChangeNomeUtente = New System.Windows.Forms.Label()
        Me.ToolStripButtonPausePlay = New System.Windows.Forms.Button()
        Me.btnRequestTorrent_esci = New System.Windows.Forms.Button()
        Me.ToolStripButtonPlay = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.PictureBoxCam = New System.Windows.Forms.PictureBox()
        Me.MediaPlayer = New AxWMPLib.AxWindowsMediaPlayer()
        Me.MainMenu.SuspendLayout()
        Me.TabControlRlated.SuspendLayout()
        Me.ChannelContextMenu.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.PanelBroadcast.SuspendLayout()
        CType(Me.PictureBoxLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelPlayVideo.SuspendLayout()
        CType(Me.UsersUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxPause, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelSliderRewind.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.PictureBoxCam, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MediaPlayer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RecordMenuItem
        '
        Me.RecordMenuItem.Name = StringResolver.GetString(2131699923)
        Me.RecordMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.RecordMenuItem.Text = StringResolver.GetString(2131699899)
        '
        'StatusLabel
        '
        Me.StatusLabel.BackColor = System.Drawing.Color.Black
        Me.StatusLabel.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.StatusLabel.Location = New System.Drawing.Point(13, 287)
        Me.StatusLabel.Name = StringResolver.GetString(2131699886)
        Me.StatusLabel.Size = New System.Drawing.Size(196, 20)
        Me.StatusLabel.TabIndex = 100
        Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SettingsMenuItem
        '
        Me.SettingsMenuItem.Name = StringResolver.GetString(2131699861)
        Me.SettingsMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.SettingsMenuItem.Text = StringResolver.GetString(2131699838)
        '
        'ViewMenuItem
        '
        Me.ViewMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpMenuItem, Me.TopSeparator, Me.ExitMenuItem, Me.StopMenuItem, Me.BottomSeparator, Me.StartMenuItem})
        Me.ViewMenuItem.Name = StringResolver.GetString(2131699814)
        Me.ViewMenuItem.Size = New System.Drawing.Size(98, 20)
        Me.ViewMenuItem.Text = StringResolver.GetString(2131699789)
        '
        'HelpMenuItem
        '
        Me.HelpMenuItem.Name = StringResolver.GetString(2131699761)
        Me.HelpMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.HelpMenuItem.Text = StringResolver.GetString(2131699750)
        '
        'TopSeparator
        '
        Me.TopSeparator.Name = StringResolver.GetString(2131699727)
        Me.TopSeparator.Size = New System.Drawing.Size(169, 6)
        '
        'ExitMenuItem
        '
        Me.ExitMenuItem.Name = StringResolver.GetString(2131700201)
        Me.ExitMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.ExitMenuItem.Text = StringResolver.GetString(2131700177)
        '
        'StopMenuItem
        '
        Me.StopMenuItem.Name = StringResolver.GetString(2131700165)
        Me.StopMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.StopMenuItem.Text = StringResolver.GetString(2131700141)
        '
        'BottomSeparator
        '
        Me.BottomSeparator.Name = StringResolver.GetString(2131700112)
        Me.BottomSeparator.Size = New System.Drawing.Size(169, 6)
        '
        'StartMenuItem
        '
        Me.StartMenuItem.Name = StringResolver.GetString(2131700090)
        Me.StartMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.StartMenuItem.Text = StringResolver.GetString(2131700066)
        '
        'PauseMenuItem
        '
        Me.PauseMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SettingsMenuItem, Me.RecordMenuItem})
        Me.PauseMenuItem.Name = StringResolver.GetString(2131700042)
        Me.PauseMenuItem.Size = New System.Drawing.Size(90, 20)
        Me.PauseMenuItem.Text = StringResolver.GetString(2131700019)
        '
        'AboutMenuItem
        '
        Me.AboutMenuItem.Name = StringResolver.GetString(2131700007)
        Me.AboutMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.AboutMenuItem.Text = StringResolver.GetString(2131699988)
        '
        'LogMenuItem
        '
        Me.LogMenuItem.Name = StringResolver.GetString(2131699969)
        Me.LogMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.LogMenuItem.Text = StringResolver.GetString(2131703529)
        '
        'FolderMenuItem
        '
        Me.FolderMenuItem.Name = StringResolver.GetString(2131703515)
        Me.FolderMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.FolderMenuItem.Text = StringResolver.GetString(2131703501)
        '
        'RefreshTimer
        '
        Me.RefreshTimer.Interval = 4000
        '
        'MainMenu
        '
        Me.MainMenu.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolsMenuItem, Me.PauseMenuItem, Me.ViewMenuItem, Me.VarieApriCartellaRegistrazioni, Me.SoundMenuItem})
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu.Name = StringResolver.GetString(2131703482)
        Me.MainMenu.Size = New System.Drawing.Size(843, 24)
        Me.MainMenu.TabIndex = 101
        Me.MainMenu.Text = StringResolver.GetString(2131703476)
        '
        'ToolsMenuItem
        '
        Me.ToolsMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenMenuItem, Me.FolderMenuItem, Me.LogMenuItem, Me.AboutMenuItem})
        Me.ToolsMenuItem.Name = StringResolver.GetString(2131703463)
        Me.ToolsMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.ToolsMenuItem.Text = StringResolver.GetString(2131703444)
        '
        'OpenMenuItem
        '
        Me.OpenMenuItem.Name = StringResolver.GetString(2131703425)
        Me.OpenMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.OpenMenuItem.Text = StringResolver.GetString(2131703422)
        '
        'VarieApriCartellaRegistrazioni
        '
        Me.VarieApriCartellaRegistrazioni.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClearMenuItem, Me.ImportMenuItem, Me.ExportMenuItem, Me.UpdateMenuItem, Me.AdvancedMenuItem, Me.ThemeMenuItem, Me.FilterMenuItem, Me.HideMenuItem, Me.ShowMenuItem, Me.MinimizeMenuItem})
        Me.VarieApriCartellaRegistrazioni.Name = StringResolver.GetString(2131703403)
        Me.VarieApriCartellaRegistrazioni.Size = New System.Drawing.Size(61, 20)
        Me.VarieApriCartellaRegistrazioni.Text = StringResolver.GetString(2131703389)
        '
        'ClearMenuItem
        '
        Me.ClearMenuItem.Name = StringResolver.GetString(2131703371)
        Me.ClearMenuItem.Size = New System.Drawing.Size(344, 22)
        Me.ClearMenuItem.Text = StringResolver.GetString(2131703357)
        '
        'ImportMenuItem
        '
        Me.ImportMenuItem.Name = StringResolver.GetString(2131703329)
        Me.ImportMenuItem.Size = New System.Drawing.Size(344, 22)
        Me.ImportMenuItem.Text = StringResolver.GetString(2131703318)
        '
        'ExportMenuItem
        '
        Me.ExportMenuItem.Name = StringResolver.GetString(2131703805)
        Me.ExportMenuItem.Size = New System.Drawing.Size(344, 22)
        Me.ExportMenuItem.Text = StringResolver.GetString(2131703778)
        '
        'UpdateMenuItem
        '
        Me.UpdateMenuItem.Name = StringResolver.GetString(2131703766)
        Me.UpdateMenuItem.Size = New System.Drawing.Size(344, 22)
        Me.UpdateMenuItem.Text = StringResolver.GetString(2131703742)
        '
        'AdvancedMenuItem
        '
        Me.AdvancedMenuItem.Name = StringResolver.GetString(2131703717)
        Me.AdvancedMenuItem.Size = New System.Drawing.Size(344, 22)
        Me.AdvancedMenuItem.Text = StringResolver.GetString(2131703683)
        '
        'ThemeMenuItem
        '
        Me.ThemeMenuItem.Name = StringResolver.GetString(2131703662)
        Me.ThemeMenuItem.Size = New System.Drawing.Size(344, 22)
        Me.ThemeMenuItem.Text = StringResolver.GetString(2131703618)
        '
        'FilterMenuItem
        '
        Me.FilterMenuItem.Name = StringResolver.GetString(2131703560)
        Me.FilterMenuItem.Size = New System.Drawing.Size(344, 22)
        Me.FilterMenuItem.Text = StringResolver.GetString(2131703024)
        Me.FilterMenuItem.Visible = False
        '
        'HideMenuItem
        '
        Me.HideMenuItem.Name = StringResolver.GetString(2131703012)
        Me.HideMenuItem.Size = New System.Drawing.Size(344, 22)
        Me.HideMenuItem.Text = StringResolver.GetString(2131702980)
        '
        'ShowMenuItem
        '
        Me.ShowMenuItem.Name = StringResolver.GetString(2131702949)
        Me.ShowMenuItem.Size = New System.Drawing.Size(344, 22)
        Me.ShowMenuItem.Text = StringResolver.GetString(2131702926)
        '
        'MinimizeMenuItem
        '
        Me.MinimizeMenuItem.Name = StringResolver.GetString(2131702894)
        Me.MinimizeMenuItem.Size = New System.Drawing.Size(344, 22)
        Me.MinimizeMenuItem.Text = StringResolver.GetString(2131702859)
        '
        'SoundMenuItem
        '
        Me.SoundMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NotifyMenuItem, Me.SearchMenuItem, Me.CopyMenuItem, Me.PasteMenuItem, Me.DeleteMenuItem})
        Me.SoundMenuItem.Name = StringResolver.GetString(2131702834)
        Me.SoundMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.SoundMenuItem.Text = StringResolver.GetString(2131700619)
        '
        'NotifyMenuItem
        '
        Me.NotifyMenuItem.Name = StringResolver.GetString(2131702819)
        Me.NotifyMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.NotifyMenuItem.Text = StringResolver.GetString(2131700619)
        '
        'SearchMenuItem
        '
        Me.SearchMenuItem.Name = StringResolver.GetString(2131702807)
        Me.SearchMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.SearchMenuItem.Text = StringResolver.GetString(2131703290)
        '
        'CopyMenuItem
        '
        Me.CopyMenuItem.Name = StringResolver.GetString(2131703276)
        Me.CopyMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.CopyMenuItem.Text = StringResolver.GetString(2131703260)
        '
        'PasteMenuItem
        '
        Me.PasteMenuItem.Name = StringResolver.GetString(2131703240)
        Me.PasteMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.PasteMenuItem.Text = StringResolver.GetString(2131703226)
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.Name = StringResolver.GetString(2131703208)
        Me.DeleteMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.DeleteMenuItem.Text = StringResolver.GetString(2131698805)
        '
        'TimerRecFileSize
        '
        Me.TimerRecFileSize.Interval = 500
        '
        'StatusTimer
        '
        Me.StatusTimer.Interval = 1000
        '
        'ChannelTimer
        '
        Me.ChannelTimer.Enabled = True
        Me.ChannelTimer.Interval = 10000
        '
        'ChannelLabel
        '
        Me.ChannelLabel.BackColor = System.Drawing.Color.Black
        Me.ChannelLabel.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.ChannelLabel.Location = New System.Drawing.Point(215, 287)
        Me.ChannelLabel.Name = StringResolver.GetString(2131703192)
        Me.ChannelLabel.Size = New System.Drawing.Size(70, 20)
        Me.ChannelLabel.TabIndex = 99
        Me.ChannelLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PreviewPanel
        '
        Me.TabControlRlated.BackColor = System.Drawing.Color.CornflowerBlue
        Me.TabControlRlated.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabControlRlated.Controls.Add(Me.ListBoxChannels)
        Me.TabControlRlated.Controls.Add(Me.RecordingLabel)
        Me.TabControlRlated.Location = New System.Drawing.Point(493, 89)
        Me.TabControlRlated.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControlRlated.Name = StringResolver.GetString(2131703169)
        Me.TabControlRlated.Size = New System.Drawing.Size(140, 244)
        Me.TabControlRlated.TabIndex = 95
        '
        'ListBoxChannels
        '
        Me.ListBoxChannels.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListBoxChannels.ContextMenuStrip = Me.ChannelContextMenu
        Me.ListBoxChannels.FormattingEnabled = True
        Me.ListBoxChannels.Location = New System.Drawing.Point(0, 20)
        Me.ListBoxChannels.Name = StringResolver.GetString(2131703154)
        Me.ListBoxChannels.Size = New System.Drawing.Size(135, 208)
        Me.ListBoxChannels.TabIndex = 1
        Me.ListBoxChannels.TabStop = False
        '
        'ChannelContextMenu
        '
        Me.ChannelContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChannelRemoveItem, Me.ChannelAddItem, Me.OrdineAlfabeticoToolStripMenuItem, Me.MoveUpMenuItem, Me.MoveDownMenuItem, Me.RenameMenuItem})
        Me.ChannelContextMenu.Name = StringResolver.GetString(2131703128)
        Me.ChannelContextMenu.Size = New System.Drawing.Size(182, 136)
        '
        'ChannelRemoveItem
        '
        Me.ChannelRemoveItem.Name = StringResolver.GetString(2131703104)
        Me.ChannelRemoveItem.Size = New System.Drawing.Size(181, 22)
        Me.ChannelRemoveItem.Text = StringResolver.GetString(2131698982)
        '
        'ChannelAddItem
        '
        Me.ChannelAddItem.Name = StringResolver.GetString(2131703084)
        Me.ChannelAddItem.Size = New System.Drawing.Size(181, 22)
        Me.ChannelAddItem.Text = StringResolver.GetString(2131703053)
        '
        'OrdineAlfabeticoToolStripMenuItem
        '
        Me.OrdineAlfabeticoToolStripMenuItem.Name = StringResolver.GetString(2131702519)
        Me.OrdineAlfabeticoToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.OrdineAlfabeticoToolStripMenuItem.Text = StringResolver.GetString(2131702482)
        '
        'MoveUpMenuItem
        '
        Me.MoveUpMenuItem.Name = StringResolver.GetString(2131702458)
        Me.MoveUpMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.MoveUpMenuItem.Text = StringResolver.GetString(2131702419)
        '
        'MoveDownMenuItem
        '
        Me.MoveDownMenuItem.Name = StringResolver.GetString(2131702414)
        Me.MoveDownMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.MoveDownMenuItem.Text = StringResolver.GetString(2131702375)
        '
        'RenameMenuItem
        '
        Me.RenameMenuItem.Name = StringResolver.GetString(2131702354)
        Me.RenameMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.RenameMenuItem.Text = StringResolver.GetString(2131702316)
        '
        'RecordingLabel
        '
        Me.RecordingLabel.Font = New System.Drawing.Font(StringResolver.GetString(2131698643), 8.25!)
        Me.RecordingLabel.ForeColor = System.Drawing.Color.White
        Me.RecordingLabel.Location = New System.Drawing.Point(0, 3)
        Me.RecordingLabel.Name = StringResolver.GetString(2131702292)
        Me.RecordingLabel.Size = New System.Drawing.Size(140, 13)
        Me.RecordingLabel.TabIndex = 0
        Me.RecordingLabel.Text = StringResolver.GetString(2131702776)
        Me.RecordingLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'InfoBrowser
        '
        Me.InfoBrowser.Location = New System.Drawing.Point(538, 417)
        Me.InfoBrowser.MinimumSize = New System.Drawing.Size(20, 22)
        Me.InfoBrowser.Name = StringResolver.GetString(2131702761)
        Me.InfoBrowser.ScrollBarsEnabled = False
        Me.InfoBrowser.Size = New System.Drawing.Size(38, 41)
        Me.InfoBrowser.TabIndex = 102
        Me.InfoBrowser.TabStop = False
        Me.InfoBrowser.Url = New System.Uri("", System.UriKind.Relative)
        Me.InfoBrowser.Visible = False
        '
        'PlaybackTimer
        '
        Me.PlaybackTimer.Interval = 5000
        '
        'ReconnectRetryTimer
        '
        Me.ReconnectRetryTimer.Interval = 1000
        '
        'WatchdogTimer
        '
        Me.WatchdogTimer.Interval = 3500
        '
        'BufferTimer
        '
        Me.BufferTimer.Interval = 1000
        '
        'HeartbeatTimer
        '
        Me.HeartbeatTimer.Interval = 500
        '
        'FullscreenMenuItem
        '
        Me.FullscreenMenuItem.Name = StringResolver.GetString(2131702736)
        Me.FullscreenMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.FullscreenMenuItem.Text = StringResolver.GetString(2131702717)
        '
        'TimerReconnect
        '
        Me.TimerReconnect.Interval = 15000
        '
        'ScreenshotMenuItem
        '
        Me.ScreenshotMenuItem.Name = StringResolver.GetString(2131702696)
        Me.ScreenshotMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.ScreenshotMenuItem.Text = StringResolver.GetString(2131702665)
        '
        'ToolStripMenuItemFromMe
        '
        Me.ToolStripMenuItemFromMe.Name = StringResolver.GetString(2131702651)
        Me.ToolStripMenuItemFromMe.Size = New System.Drawing.Size(178, 22)
        Me.ToolStripMenuItemFromMe.Text = StringResolver.GetString(2131702628)
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ScreenshotMenuItem, Me.FullscreenMenuItem, Me.ToolStripMenuItemFromMe, Me.ContextOpenDefEventLogToolStripMenuItem, Me.ContextOpenDefEventLogFolderToolStripMenuItem, Me.ContextMenuItem_Refresh})
        Me.ContextMenuStrip2.Name = StringResolver.GetString(2131702611)
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(179, 136)
        '
        'ContextMenuItem_OpenURL
        '
        Me.ContextOpenDefEventLogToolStripMenuItem.Name = StringResolver.GetString(2131702587)
        Me.ContextOpenDefEventLogToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.ContextOpenDefEventLogToolStripMenuItem.Text = StringResolver.GetString(2131702554)
        '
        'ContextMenuItem_Copy
        '
        Me.ContextOpenDefEventLogFolderToolStripMenuItem.Name = StringResolver.GetString(2131702542)
        Me.ContextOpenDefEventLogFolderToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.ContextOpenDefEventLogFolderToolStripMenuItem.Text = StringResolver.GetString(2131701996)
        '
        'ContextMenuItem_Refresh
        '
        Me.ContextMenuItem_Refresh.Name = StringResolver.GetString(2131701982)
        Me.ContextMenuItem_Refresh.Size = New System.Drawing.Size(178, 22)
        Me.ContextMenuItem_Refresh.Text = StringResolver.GetString(2131701938)
        '
        'Panel3
        '
        Me.PanelBroadcast.BackColor = System.Drawing.Color.Maroon
        Me.PanelBroadcast.Controls.Add(Me.VisualLinkLabelBottomRight)
        Me.PanelBroadcast.Controls.Add(Me.PictureBoxLogo)
        Me.PanelBroadcast.Controls.Add(Me.WebBrowserAggiorna_TV)
        Me.PanelBroadcast.Location = New System.Drawing.Point(437, 348)
        Me.PanelBroadcast.Name = StringResolver.GetString(2131701919)
        Me.PanelBroadcast.Size = New System.Drawing.Size(179, 72)
        Me.PanelBroadcast.TabIndex = 96
        '
        'VisualLinkLabelBottomRight
        '
        Me.VisualLinkLabelBottomRight.ActiveLinkColor = System.Drawing.Color.Transparent
        Me.VisualLinkLabelBottomRight.BackColor = System.Drawing.Color.WhiteSmoke
        Me.VisualLinkLabelBottomRight.Font = New System.Drawing.Font(StringResolver.GetString(2131701900), 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VisualLinkLabelBottomRight.ForeColor = System.Drawing.Color.Blue
        Me.VisualLinkLabelBottomRight.LinkColor = System.Drawing.Color.Blue
        Me.VisualLinkLabelBottomRight.Location = New System.Drawing.Point(9, 8)
        Me.VisualLinkLabelBottomRight.Margin = New System.Windows.Forms.Padding(0)
        Me.VisualLinkLabelBottomRight.Name = StringResolver.GetString(2131701880)
        Me.VisualLinkLabelBottomRight.Size = New System.Drawing.Size(130, 46)
        Me.VisualLinkLabelBottomRight.TabIndex = 735
        Me.VisualLinkLabelBottomRight.TabStop = True
        Me.VisualLinkLabelBottomRight.Text = StringResolver.GetString(2131701858)
        Me.VisualLinkLabelBottomRight.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.VisualLinkLabelBottomRight.Visible = False
        Me.VisualLinkLabelBottomRight.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'PictureBoxLogo
        '
        Me.PictureBoxLogo.Location = New System.Drawing.Point(37, 3)
        Me.PictureBoxLogo.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBoxLogo.Name = StringResolver.GetString(2131701839)
        Me.PictureBoxLogo.Size = New System.Drawing.Size(130, 39)
        Me.PictureBoxLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxLogo.TabIndex = 736
        Me.PictureBoxLogo.TabStop = False
        '
        'WebBrowserAggiorna_TV
        '
        Me.WebBrowserAggiorna_TV.Location = New System.Drawing.Point(0, -8)
        Me.WebBrowserAggiorna_TV.Margin = New System.Windows.Forms.Padding(0)
        Me.WebBrowserAggiorna_TV.MinimumSize = New System.Drawing.Size(20, 22)
        Me.WebBrowserAggiorna_TV.Name = StringResolver.GetString(2131701808)
        Me.WebBrowserAggiorna_TV.ScrollBarsEnabled = False
        Me.WebBrowserAggiorna_TV.Size = New System.Drawing.Size(179, 70)
        Me.WebBrowserAggiorna_TV.TabIndex = 737
        Me.WebBrowserAggiorna_TV.TabStop = False
        Me.WebBrowserAggiorna_TV.Url = New System.Uri("", System.UriKind.Relative)
        Me.WebBrowserAggiorna_TV.Visible = False
        '
        'LabelDescrizioneTV
        '
        Me.LabelDescrizioneTV.BackColor = System.Drawing.Color.AntiqueWhite
        Me.LabelDescrizioneTV.Font = New System.Drawing.Font(StringResolver.GetString(2131701900), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDescrizioneTV.ForeColor = System.Drawing.Color.Red
        Me.LabelDescrizioneTV.Location = New System.Drawing.Point(13, 215)
        Me.LabelDescrizioneTV.Name = StringResolver.GetString(2131701796)
        Me.LabelDescrizioneTV.Size = New System.Drawing.Size(112, 13)
        Me.LabelDescrizioneTV.TabIndex = 17
        Me.LabelDescrizioneTV.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Panel4
        '
        Me.PanelPlayVideo.BackColor = System.Drawing.Color.AntiqueWhite
        Me.PanelPlayVideo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelPlayVideo.Controls.Add(Me.ListBoxFile)
        Me.PanelPlayVideo.Controls.Add(Me.LabelDescrizioneTV)
        Me.PanelPlayVideo.Controls.Add(Me.FilesTitleLabel)
        Me.PanelPlayVideo.Location = New System.Drawing.Point(353, 89)
        Me.PanelPlayVideo.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelPlayVideo.Name = StringResolver.GetString(2131701773)
        Me.PanelPlayVideo.Size = New System.Drawing.Size(140, 244)
        Me.PanelPlayVideo.TabIndex = 94
        '
        'FileListBoxLog
        '
        Me.ListBoxFile.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListBoxFile.ContextMenuStrip = Me.ContextMenuStrip2
        Me.ListBoxFile.FormattingEnabled = True
        Me.ListBoxFile.Location = New System.Drawing.Point(2, 37)
        Me.ListBoxFile.Margin = New System.Windows.Forms.Padding(0)
        Me.ListBoxFile.Name = StringResolver.GetString(2131702270)
        Me.ListBoxFile.Pattern = StringResolver.GetString(2131702237)
        Me.ListBoxFile.Size = New System.Drawing.Size(135, 169)
        Me.ListBoxFile.System = True
        Me.ListBoxFile.TabIndex = 18
        '
        'FilesTitleLabel
        '
        Me.FilesTitleLabel.Location = New System.Drawing.Point(4, 3)
        Me.FilesTitleLabel.Name = StringResolver.GetString(2131702213)
        Me.FilesTitleLabel.Size = New System.Drawing.Size(132, 13)
        Me.FilesTitleLabel.TabIndex = 0
        Me.FilesTitleLabel.Text = StringResolver.GetString(2131702186)
        Me.FilesTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelVersioneAggiornamentoPresente
        '
        Me.LabelVersioneAggiornamentoPresente.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabelVersioneAggiornamentoPresente.Location = New System.Drawing.Point(1, 0)
        Me.LabelVersioneAggiornamentoPresente.Name = StringResolver.GetString(2131702175)
        Me.LabelVersioneAggiornamentoPresente.Size = New System.Drawing.Size(4, 36)
        Me.LabelVersioneAggiornamentoPresente.TabIndex = 48
        '
        'lblFTPstato
        '
        Me.lblFTPstato.AutoSize = True
        Me.lblFTPstato.Location = New System.Drawing.Point(102, 49)
        Me.lblFTPstato.Name = StringResolver.GetString(2131702154)
        Me.lblFTPstato.Size = New System.Drawing.Size(19, 13)
        Me.lblFTPstato.TabIndex = 47
        Me.lblFTPstato.Text = StringResolver.GetString(2131702137)
        Me.lblFTPstato.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblFTPstato.Visible = False
        '
        'btnInfoMostraPanel2
        '
        Me.voice.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.voice.Image = CType(ButtonImages.tt(), System.Drawing.Image)
        Me.voice.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.voice.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.voice.Name = StringResolver.GetString(2131702128)
        Me.voice.Size = New System.Drawing.Size(25, 33)
        Me.voice.Text = StringResolver.GetString(2131702115)
        '
        'btnImportFTPbackup
        '
        Me.ClearPlayPos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ClearPlayPos.Image = CType(ButtonImages.ub(), System.Drawing.Image)
        Me.ClearPlayPos.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ClearPlayPos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ClearPlayPos.Name = StringResolver.GetString(2131698123)
        Me.ClearPlayPos.Size = New System.Drawing.Size(23, 33)
        Me.ClearPlayPos.Text = StringResolver.GetString(2131702115)
        '
        'LabelVersioneAggiornamentoRecente
        '
        Me.LabelVersioneAggiornamentoRecente.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabelVersioneAggiornamentoRecente.Image = CType(ButtonImages.ua(), System.Drawing.Image)
        Me.LabelVersioneAggiornamentoRecente.Location = New System.Drawing.Point(230, 11)
        Me.LabelVersioneAggiornamentoRecente.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelVersioneAggiornamentoRecente.Name = StringResolver.GetString(2131702088)
        Me.LabelVersioneAggiornamentoRecente.Size = New System.Drawing.Size(15, 10)
        Me.LabelVersioneAggiornamentoRecente.TabIndex = 46
        Me.LabelVersioneAggiornamentoRecente.Tag = StringResolver.GetString(2131702065)
        '
        'btnInfoMostraPanel1
        '
        Me.btnInfoMostraPanel1.BackColor = System.Drawing.Color.Gainsboro
        Me.btnInfoMostraPanel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.btnInfoMostraPanel1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnInfoMostraPanel1.Location = New System.Drawing.Point(230, 14)
        Me.btnInfoMostraPanel1.Name = StringResolver.GetString(2131702057)
        Me.btnInfoMostraPanel1.Size = New System.Drawing.Size(70, 5)
        Me.btnInfoMostraPanel1.TabIndex = 45
        '
        'btnChangeAreaTV
        '
        Me.ClearStop.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClearStop.Location = New System.Drawing.Point(300, 10)
        Me.ClearStop.Margin = New System.Windows.Forms.Padding(0)
        Me.ClearStop.Name = StringResolver.GetString(2131702033)
        Me.ClearStop.Size = New System.Drawing.Size(21, 12)
        Me.ClearStop.TabIndex = 44
        Me.ClearStop.Tag = StringResolver.GetString(2131702065)
        Me.ToolTip1.SetToolTip(Me.ClearStop, StringResolver.GetString(2131702022))
        '
        'LabelVersio
        '
        Me.ClearPause.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClearPause.Location = New System.Drawing.Point(206, 10)
        Me.ClearPause.Margin = New System.Windows.Forms.Padding(0)
        Me.ClearPause.Name = StringResolver.GetString(2131705579)
        Me.ClearPause.Size = New System.Drawing.Size(21, 12)
        Me.ClearPause.TabIndex = 43
        Me.ClearPause.Tag = StringResolver.GetString(2131702065)
        Me.ToolTip1.SetToolTip(Me.ClearPause, StringResolver.GetString(2131705552))
        '
        'lblUsersOnline
        '
        Me.lblUsersOnline.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblUsersOnline.ForeColor = System.Drawing.Color.Blue
        Me.lblUsersOnline.Location = New System.Drawing.Point(158, 5)
        Me.lblUsersOnline.Name = StringResolver.GetString(2131705551)
        Me.lblUsersOnline.Size = New System.Drawing.Size(20, 20)
        Me.lblUsersOnline.TabIndex = 42
        Me.lblUsersOnline.Text = StringResolver.GetString(2131697767)
        Me.lblUsersOnline.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblUsersOnline, StringResolver.GetString(2131705522))
        '
        'UsersUpDown
        '
        Me.UsersUpDown.BackColor = System.Drawing.Color.Blue
        Me.UsersUpDown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsersUpDown.Location = New System.Drawing.Point(178, 5)
        Me.UsersUpDown.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.UsersUpDown.Minimum = New Decimal(New Integer() {9, 0, 0, Integer.MinValue})
        Me.UsersUpDown.Name = StringResolver.GetString(2131705509)
        Me.UsersUpDown.ReadOnly = True
        Me.UsersUpDown.Size = New System.Drawing.Size(18, 20)
        Me.UsersUpDown.TabIndex = 41
        Me.UsersUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.UsersUpDown, StringResolver.GetString(2131705522))
        '
        'TimerIntervalOperazioni
        '
        Me.TimerIntervalOperazioni.Interval = 1000
        '
        'btnPlayStreaming
        '
        Me.ClearReStart.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ClearReStart.Image = CType(ButtonImages.tx(), System.Drawing.Image)
        Me.ClearReStart.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ClearReStart.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ClearReStart.Name = StringResolver.GetString(2131705472)
        Me.ClearReStart.Size = New System.Drawing.Size(34, 33)
        Me.ClearReStart.Text = StringResolver.GetString(2131702115)
        '
        'PictureBoxPause
        '
        Me.PictureBoxPause.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBoxPause.ErrorImage = CType(ButtonImages.ua(), System.Drawing.Image)
        Me.PictureBoxPause.Image = CType(ButtonImages.ud(), System.Drawing.Image)
        Me.PictureBoxPause.Location = New System.Drawing.Point(130, 10)
        Me.PictureBoxPause.Name = StringResolver.GetString(2131705459)
        Me.PictureBoxPause.Size = New System.Drawing.Size(10, 11)
        Me.PictureBoxPause.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxPause.TabIndex = 39
        Me.PictureBoxPause.TabStop = False
        '
        'WebBrowserSitoTV
        '
        Me.WebBrowserSitoTV.Location = New System.Drawing.Point(452, 417)
        Me.WebBrowserSitoTV.MinimumSize = New System.Drawing.Size(20, 22)
        Me.WebBrowserSitoTV.Name = StringResolver.GetString(2131705437)
        Me.WebBrowserSitoTV.ScrollBarsEnabled = False
        Me.WebBrowserSitoTV.Size = New System.Drawing.Size(38, 41)
        Me.WebBrowserSitoTV.TabIndex = 98
        Me.WebBrowserSitoTV.TabStop = False
        Me.WebBrowserSitoTV.Url = New System.Uri("", System.UriKind.Relative)
        Me.WebBrowserSitoTV.Visible = False
        '
        'PanelInputNomeUtente
        '
        Me.PanelSliderRewind.BackColor = System.Drawing.Color.LightGray
        Me.PanelSliderRewind.Controls.Add(Me.LabelVersioneAggiornamentoPresente)
        Me.PanelSliderRewind.Controls.Add(Me.lblFTPstato)
        Me.PanelSliderRewind.Controls.Add(Me.LabelVersioneAggiornamentoRecente)
        Me.PanelSliderRewind.Controls.Add(Me.btnInfoMostraPanel1)
        Me.PanelSliderRewind.Controls.Add(Me.ClearStop)
        Me.PanelSliderRewind.Controls.Add(Me.ClearPause)
        Me.PanelSliderRewind.Controls.Add(Me.lblUsersOnline)
        Me.PanelSliderRewind.Controls.Add(Me.UsersUpDown)
        Me.PanelSliderRewind.Controls.Add(Me.PictureBoxPause)
        Me.PanelSliderRewind.Controls.Add(Me.btnChangeNomeUtente)
        Me.PanelSliderRewind.Controls.Add(Me.ToolStripButtonPausePlay)
        Me.PanelSliderRewind.Controls.Add(Me.btnRequestTorrent_esci)
        Me.PanelSliderRewind.Controls.Add(Me.ToolStripButtonPlay)
        Me.PanelSliderRewind.Controls.Add(Me.ToolStrip1)
        Me.PanelSliderRewind.Location = New System.Drawing.Point(0, 324)
        Me.PanelSliderRewind.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelSliderRewind.Name = StringResolver.GetString(2131705410)
        Me.PanelSliderRewind.Size = New System.Drawing.Size(432, 72)
        Me.PanelSliderRewind.TabIndex = 97
        '
        'btnChangeNomeUtente
        '
        Me.btnChangeNomeUtente.BackColor = System.Drawing.Color.Gainsboro
        Me.btnChangeNomeUtente.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.btnChangeNomeUtente.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnChangeNomeUtente.Location = New System.Drawing.Point(90, 14)
        Me.btnChangeNomeUtente.Name = StringResolver.GetString(2131705396)
        Me.btnChangeNomeUtente.Size = New System.Drawing.Size(50, 5)
        Me.btnChangeNomeUtente.TabIndex = 40
        '
        'btnRequestTorrent_ok
        '
        Me.ToolStripButtonPausePlay.BackColor = System.Drawing.Color.LimeGreen
        Me.ToolStripButtonPausePlay.Font = New System.Drawing.Font(StringResolver.GetString(2131699339), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButtonPausePlay.ForeColor = System.Drawing.Color.Black
        Me.ToolStripButtonPausePlay.Location = New System.Drawing.Point(0, 38)
        Me.ToolStripButtonPausePlay.Name = StringResolver.GetString(2131705370)
        Me.ToolStripButtonPausePlay.Size = New System.Drawing.Size(100, 30)
        Me.ToolStripButtonPausePlay.TabIndex = 20
        Me.ToolStripButtonPausePlay.Text = StringResolver.GetString(2131705344)
        Me.ToolStripButtonPausePlay.UseVisualStyleBackColor = False
        '
        'btnRequestTorrent_esci
        '
        Me.btnRequestTorrent_esci.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnRequestTorrent_esci.Font = New System.Drawing.Font(StringResolver.GetString(2131699339), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRequestTorrent_esci.ForeColor = System.Drawing.Color.Black
        Me.btnRequestTorrent_esci.Location = New System.Drawing.Point(123, 38)
        Me.btnRequestTorrent_esci.Name = StringResolver.GetString(2131705844)
        Me.btnRequestTorrent_esci.Size = New System.Drawing.Size(120, 30)
        Me.btnRequestTorrent_esci.TabIndex = 19
        Me.btnRequestTorrent_esci.Text = StringResolver.GetString(2131700768)
        Me.btnRequestTorrent_esci.UseVisualStyleBackColor = False
        '
        'btnForceNewTV
        '
        Me.ToolStripButtonPlay.BackColor = System.Drawing.Color.LightGray
        Me.ToolStripButtonPlay.Font = New System.Drawing.Font(StringResolver.GetString(2131699339), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButtonPlay.ForeColor = System.Drawing.Color.Black
        Me.ToolStripButtonPlay.Location = New System.Drawing.Point(244, 38)
        Me.ToolStripButtonPlay.Name = StringResolver.GetString(2131705819)
        Me.ToolStripButtonPlay.Size = New System.Drawing.Size(100, 30)
        Me.ToolStripButtonPlay.TabIndex = 18
        Me.ToolStripButtonPlay.Text = StringResolver.GetString(2131700447)
        Me.ToolStripButtonPlay.UseVisualStyleBackColor = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ToolStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClearReStart, Me.ClearPlayPos, Me.voice})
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
        'MediaPlayer
        '
        Me.MediaPlayer.Enabled = True
        Me.MediaPlayer.Location = New System.Drawing.Point(0, 77)
        Me.MediaPlayer.Margin = New System.Windows.Forms.Padding(0)
        Me.MediaPlayer.Name = StringResolver.GetString(2131705765)
        Me.MediaPlayer.OcxState = CType(resources.GetObject(StringResolver.GetString(2131705729)), System.Windows.Forms.AxHost.State)
        Me.MediaPlayer.Size = New System.Drawing.Size(314, 110)
        Me.MediaPlayer.TabIndex = 92
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(843, 523)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.MainMenu)
        Me.Controls.Add(Me.ChannelLabel)
        Me.Controls.Add(Me.TabControlRlated)
        Me.Controls.Add(Me.InfoBrowser)
        Me.Controls.Add(Me.MediaPlayer)
        Me.Controls.Add(Me.PanelBroadcast)
        Me.Controls.Add(Me.PanelPlayVideo)
        Me.Controls.Add(Me.WebBrowserSitoTV)
        Me.Controls.Add(Me.PanelSliderRewind)
        Me.Controls.Add(Me.PictureBoxCam)
        Me.Icon = CType(resources.GetObject(StringResolver.GetString(2131698834)), System.Drawing.Icon)
        Me.Name = StringResolver.GetString(2131705700)
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.TabControlRlated.ResumeLayout(False)
        Me.ChannelContextMenu.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.PanelBroadcast.ResumeLayout(False)
        Me.PanelBroadcast.PerformLayout()
        CType(Me.PictureBoxLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelPlayVideo.ResumeLayout(False)
        CType(Me.UsersUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxPause, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelSliderRewind.ResumeLayout(False)
        Me.PanelSliderRewind.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PictureBoxCam, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MediaPlayer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
