Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents means any Handles clause follows whatever object this field holds: assigning a
    ''' new item moves the handlers to it, and setting it to Nothing detaches them.
    ''' </summary>
    Friend WithEvents RecordMenuItem As ToolStripMenuItem
    Friend WithEvents StatusLabel As Label
    Friend WithEvents SettingsMenuItem As ToolStripMenuItem
    Friend WithEvents ViewMenuItem As ToolStripMenuItem
    Friend WithEvents HelpMenuItem As ToolStripMenuItem
    Friend WithEvents TopSeparator As ToolStripSeparator
    Friend WithEvents ExitMenuItem As ToolStripMenuItem
    Friend WithEvents StopMenuItem As ToolStripMenuItem
    Friend WithEvents BottomSeparator As ToolStripSeparator
    Friend WithEvents StartMenuItem As ToolStripMenuItem
    Friend WithEvents PauseMenuItem As ToolStripMenuItem
    Friend WithEvents AboutMenuItem As ToolStripMenuItem
    Friend WithEvents LogMenuItem As ToolStripMenuItem
    Friend WithEvents FolderMenuItem As ToolStripMenuItem
    Friend WithEvents RefreshTimer As Timer
    Friend WithEvents MainMenu As MenuStrip
    Friend WithEvents ToolsMenuItem As ToolStripMenuItem
    Friend WithEvents OpenMenuItem As ToolStripMenuItem
    Friend WithEvents OptionsMenuItem As ToolStripMenuItem
    Friend WithEvents ClearMenuItem As ToolStripMenuItem
    Friend WithEvents ImportMenuItem As ToolStripMenuItem
    Friend WithEvents ExportMenuItem As ToolStripMenuItem
    Friend WithEvents UpdateMenuItem As ToolStripMenuItem
    Friend WithEvents AutoPlayLastChannelMenuItem As ToolStripMenuItem
    Friend WithEvents ThemeMenuItem As ToolStripMenuItem
    Friend WithEvents FilterMenuItem As ToolStripMenuItem
    Friend WithEvents HideMenuItem As ToolStripMenuItem
    Friend WithEvents ShowMenuItem As ToolStripMenuItem
    Friend WithEvents MinimizeMenuItem As ToolStripMenuItem
    Friend WithEvents SoundMenuItem As ToolStripMenuItem
    Friend WithEvents NotifyMenuItem As ToolStripMenuItem
    Friend WithEvents SearchMenuItem As ToolStripMenuItem
    Friend WithEvents CopyMenuItem As ToolStripMenuItem
    Friend WithEvents PasteMenuItem As ToolStripMenuItem
    Friend WithEvents DeleteMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' Public, unlike most fields here, so code outside this assembly can reach this timer.
    ''' Narrowing it to Friend breaks any such caller; the same applies to ListBoxChannels and
    ''' TimerReconnect.
    ''' </summary>
    Public WithEvents TimerRecFileSize As Timer
    Friend WithEvents StatusTimer As Timer
    Friend WithEvents ChannelTimer As Timer
    Friend WithEvents ChannelLabel As Label
    Friend WithEvents TabControlRlated As Panel
    Public WithEvents ListBoxChannels As ListBox
    Friend WithEvents ChannelContextMenu As ContextMenuStrip
    Friend WithEvents ChannelRemoveItem As ToolStripMenuItem
    Friend WithEvents ChannelAddItem As ToolStripMenuItem
    Friend WithEvents ChannelEditItem As ToolStripMenuItem
    Friend WithEvents MoveUpMenuItem As ToolStripMenuItem
    Friend WithEvents MoveDownMenuItem As ToolStripMenuItem
    Friend WithEvents RenameMenuItem As ToolStripMenuItem
    Friend WithEvents RecordingLabel As Label
    ''' <summary>
    ''' WebBrowser, like the ActiveX player below, must be created and used on an STA thread.
    ''' </summary>
    Friend WithEvents InfoBrowser As WebBrowser
    Friend WithEvents PlaybackTimer As Timer
    Friend WithEvents ReconnectRetryTimer As Timer
    Friend WithEvents WatchdogTimer As Timer
    Friend WithEvents BufferTimer As Timer
    ''' <summary>
    ''' This ActiveX wrapper only works if the Windows Media Player COM component is registered on
    ''' the machine.
    ''' </summary>
    Friend WithEvents MediaPlayer As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents HeartbeatTimer As Timer
    Friend WithEvents FullscreenMenuItem As ToolStripMenuItem
    Public WithEvents TimerReconnect As Timer
    Friend WithEvents ScreenshotMenuItem As ToolStripMenuItem
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents PictureBoxCam As System.Windows.Forms.PictureBox
    Friend WithEvents VarieApriCartellaRegistrazioni As ToolStripMenuItem
    Friend WithEvents AdvancedMenuItem As ToolStripMenuItem
    Friend WithEvents OrdineAlfabeticoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemFromMe As ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As ContextMenuStrip
    Friend WithEvents ContextOpenDefEventLogToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ContextOpenDefEventLogFolderToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ContextMenuItem_Refresh As ToolStripMenuItem
    Friend WithEvents PanelBroadcast As Panel
    Friend WithEvents VisualLinkLabelBottomRight As LinkLabel
    Friend WithEvents PictureBoxLogo As PictureBox
    Friend WithEvents WebBrowserAggiorna_TV As WebBrowser
    Friend WithEvents LabelDescrizioneTV As Label
    Friend WithEvents PanelPlayVideo As Panel
    Friend WithEvents FilesTitleLabel As Label
    Friend WithEvents LabelVersioneAggiornamentoPresente As Label
    Friend WithEvents lblFTPstato As Label
    Friend WithEvents voice As ToolStripButton
    Friend WithEvents ClearPlayPos As ToolStripButton
    Friend WithEvents LabelVersioneAggiornamentoRecente As Label
    Friend WithEvents btnInfoMostraPanel1 As Label
    Friend WithEvents ClearStop As Label
    Friend WithEvents ClearPause As Label
    Friend WithEvents lblUsersOnline As Label
    Friend WithEvents UsersUpDown As NumericUpDown
    Friend WithEvents TimerIntervalOperazioni As Timer
    Friend WithEvents ClearReStart As ToolStripButton
    Friend WithEvents PictureBoxPause As PictureBox
    Friend WithEvents WebBrowserSitoTV As WebBrowser
    Friend WithEvents PanelSliderRewind As Panel
    Friend WithEvents btnChangeNomeUtente As Label
    Friend WithEvents ToolStripButtonPausePlay As Button
    Friend WithEvents btnRequestTorrent_esci As Button
    Friend WithEvents ToolStripButtonPlay As Button
    Friend WithEvents ListBoxFile As Microsoft.VisualBasic.Compatibility.VB6.FileListBox

End Class
