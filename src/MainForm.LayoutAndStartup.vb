' Arranges the main window's player, side panels and button strip on every resize, prepares
' application info and interface texts, restores saved options, and starts playback of a chosen
' channel. A double-click on a channel reads its address from the registry key RegKey through
' GetChannelURL, stores it in NativeMethods.PlayFile and hands it to ToPlay, which hides the
' camera preview and starts the player. RestoreUiState copies NativeMethods.Options and
' NativeMethods.Display into the menu ticks and panel widths, and when auto-play is on it does the
' same lookup for Options.LastChannel. ApplyLocalizedTexts reads AppInfo.Title, which
' InitializeAppInfo builds, so the window title is only current if InitializeAppInfo has run
' first.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.IO
Imports Microsoft.Win32


Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every resize but does nothing while _isRecording is set, so the layout stays fixed
    ''' during a recording. When MediaPlayerVersion is 2600 the player is 8 px narrower and WebBrowserAds is
    ''' left alone; otherwise the two branches set the same positions.
    ''' </summary>
    Private Sub LayoutControls() Handles Me.Resize
        If _isRecording Then Exit Sub
        If NativeMethods.MediaPlayerVersion = 2600 Then
            ' The player starts just below m_M and gets what is left of the form's height. For a
            ' 600 px form with a 20 px time label, a 40 px button panel, a metric of 4 and a 24 px
            ' m_M, that is 600-20-40-8-48 = 484.
            AxWindowsMediaPlayer1.Top = m_M.Height
            AxWindowsMediaPlayer1.Height = Me.Height - LabelPlayingTime.Height - PanelButton.Height - NativeMethods.GetSystemMetrics(69) * 2 - m_M.Height * 2
            LabelPlayingTime.Top = AxWindowsMediaPlayer1.Bottom
            LabelMediaInfo.Top = LabelPlayingTime.Top
            PanelButton.Top = LabelPlayingTime.Bottom
            PanelAds.Top = PanelButton.Top
            PanelAds.Height = PanelButton.Height
            PanelChannel.Top = m_M.Height
            ' The side panels span the player plus the time label, so their bottom edge meets
            ' PanelButton's top. PanelAds sits at that same top, directly under the side panels.
            PanelChannel.Height = AxWindowsMediaPlayer1.Height + LabelPlayingTime.Height
            ' The list fills its panel from its own Y offset down, leaving the space above it for
            ' the panel's heading.
            ListBoxChannels.Height = PanelChannel.Height - ListBoxChannels.Location.Y
            Me.PanelRecFile.Top = m_M.Height
            Me.PanelRecFile.Height = PanelChannel.Height
            ' The file list stops one LabelRecFileSize height short of the panel bottom, and the
            ' next line puts that label in the gap.
            FileListBoxRecFileList.Height = Me.PanelRecFile.Height - FileListBoxRecFileList.Location.Y - LabelRecFileSize.Height
            LabelRecFileSize.Top = FileListBoxRecFileList.Bottom
            ' A hidden camera box only tracks the player's height. A visible one keeps its own
            ' height and is centred. For a 484 px player, a 240 px box and a 24 px m_M, Top is
            ' 122+24 = 146.
            If PictureBoxCam.Visible = False Then
                PictureBoxCam.Height = AxWindowsMediaPlayer1.Height
            Else
                PictureBoxCam.Top = CInt(((AxWindowsMediaPlayer1.Height - PictureBoxCam.Height) / 2)) + m_M.Height
            End If
            PictureBoxOS.Top = CInt(((PanelAds.Height - PictureBoxOS.Height) / 2))
            LinkLabelNewVersion.Top = CInt(((PanelAds.Height - LinkLabelNewVersion.Height) / 2))
            ' For a 1000 px form with two 150 px side panels and a metric of 4, the player is
            ' 1000-300-8-8 = 684 px wide. The other branch gives 692.
            Me.AxWindowsMediaPlayer1.Width = Me.Width - PanelChannel.Width - Me.PanelRecFile.Width - NativeMethods.GetSystemMetrics(68) * 2 - 8
            Me.PanelButton.Width = AxWindowsMediaPlayer1.Width
            ' A bar of 10 px or less is not recomputed. It only grows by 1 px per Resize event, so
            ' it takes several resizes before the formula applies. In both branches the
            ' fast-forward label sits 3 px to the right of the bar.
            If LabelProgressBack.Width > 10 Then
                ' Abs keeps the width positive. With a 600 px panel and the 21 px fast-forward label
                ' the width is 600-230-42 = 328. With a 250 px panel it is |-22| = 22.
                LabelProgressBack.Width = System.Math.Abs(Me.PanelButton.Width - 230 - LabelFastForward.Width * 2)
                Me.LabelFastForward.Left = Me.LabelProgressBack.Right + 3
            Else
                LabelProgressBack.Width = LabelProgressBack.Width + 1
                Me.LabelFastForward.Left = Me.LabelProgressBack.Right + 3
            End If

            ' Side panels go on whichever side is nearer the primary screen's centre. With a 1920
            ' px screen, a form at Left 100 and 800 px wide has its centre at 500 < 960, so the
            ' channel and recordings panels sit on the left and the player on the right. Otherwise
            ' the layout is mirrored.
            If Me.Left + CInt((Me.Width / 2)) < (Screen.PrimaryScreen.Bounds.Width / 2) Then
                ' Left-hand layout, from left to right: channel panel, recordings panel, then
                ' player and button strip. The screen-recording button goes to the strip's right
                ' end and the voice button to its left end.
                Me.PanelChannel.Left = 0
                Me.PanelRecFile.Left = Me.PanelChannel.Width
                Me.AxWindowsMediaPlayer1.Left = Me.PanelChannel.Width + Me.PanelRecFile.Width
                Me.PanelButton.Left = Me.PanelChannel.Width + Me.PanelRecFile.Width
                Me.PanelAds.Left = 0
                If PictureBoxCam.Visible = False Then
                    PictureBoxCam.Width = AxWindowsMediaPlayer1.Width
                Else
                    ' PanelButton.Left is added because the player does not start at 0 here. The
                    ' mirrored branch leaves it out because the player sits at 0.
                    PictureBoxCam.Left = Me.PanelButton.Left + CInt(((AxWindowsMediaPlayer1.Width - PictureBoxCam.Width) / 2))
                End If
                Me.ButtonRecScreen.Left = Me.PanelButton.Width - ButtonRecScreen.Width
                Me.ButtonRecTVCam.Left = CInt(((Me.PanelButton.Width - ButtonRecTVCam.Width) / 2))
                Me.ButtonRecVoice.Left = 0
            Else
                ' Mirrored layout: player at 0, then recordings, then channels. PanelAds starts at
                ' PanelButton.Right, which equals the strip's width since its Left is 0.
                Me.AxWindowsMediaPlayer1.Left = 0
                Me.PanelButton.Left = 0
                Me.PanelAds.Left = Me.PanelButton.Right
                Me.PanelRecFile.Left = Me.AxWindowsMediaPlayer1.Width
                Me.PanelChannel.Left = Me.AxWindowsMediaPlayer1.Width + Me.PanelRecFile.Width
                If PictureBoxCam.Visible = False Then
                    PictureBoxCam.Width = AxWindowsMediaPlayer1.Width
                Else
                    PictureBoxCam.Left = CInt(((AxWindowsMediaPlayer1.Width - PictureBoxCam.Width) / 2))
                End If
                Me.ButtonRecScreen.Left = 0
                Me.ButtonRecTVCam.Left = CInt(((Me.PanelButton.Width - ButtonRecTVCam.Width) / 2))
                Me.ButtonRecVoice.Left = Me.PanelButton.Width - Me.ButtonRecVoice.Width
            End If

            ' The time label is right-aligned to the strip's right edge, and the media-info label
            ' fills the rest. For a strip at Left 300, 684 wide, and a 100 px time label, the time
            ' label's Left is 884 and the info label is 584 px wide.
            Me.LabelPlayingTime.Left = Me.PanelButton.Left + Me.PanelButton.Width - Me.LabelPlayingTime.Width
            Me.LabelMediaInfo.Left = Me.PanelButton.Left
            Me.LabelMediaInfo.Width = Me.LabelPlayingTime.Left - Me.PanelButton.Left
            ' PanelAds spans both side panels, under them.
            Me.PanelAds.Width = Me.PanelRecFile.Width + Me.PanelChannel.Width
            ' The fixed 130 is used in place of the logo's width. For a 330 px panel the logo's Left
            ' is (330-130)/2 = 100. At 130 px or less, the logo and the link keep their previous
            ' positions.
            If Me.PanelAds.Width > 130 Then
                Me.PictureBoxOS.Left = CInt(((Me.PanelAds.Width - 130) / 2))
                ' Unlike the logo, the link is centred with its own width.
                Me.LinkLabelNewVersion.Left = CInt(((Me.PanelAds.Width - LinkLabelNewVersion.Width) / 2))
            End If
        Else

            Me.AxWindowsMediaPlayer1.Top = m_M.Height
            Me.AxWindowsMediaPlayer1.Height = Me.Height - LabelPlayingTime.Height - PanelButton.Height - NativeMethods.GetSystemMetrics(69) * 2 - m_M.Height * 2

            Me.LabelPlayingTime.Top = Me.AxWindowsMediaPlayer1.Bottom

            Me.LabelMediaInfo.Top = LabelPlayingTime.Top
            Me.PanelButton.Top = LabelPlayingTime.Bottom
            Me.PanelAds.Top = PanelButton.Top
            Me.PanelAds.Height = PanelButton.Height

            Me.PanelChannel.Top = m_M.Height
            Me.PanelChannel.Height = Me.AxWindowsMediaPlayer1.Height + LabelPlayingTime.Height
            Me.ListBoxChannels.Height = PanelChannel.Height - ListBoxChannels.Location.Y
            Me.PanelRecFile.Top = m_M.Height
            Me.PanelRecFile.Height = PanelChannel.Height
            Me.FileListBoxRecFileList.Height = Me.PanelRecFile.Height - Me.FileListBoxRecFileList.Location.Y - Me.LabelRecFileSize.Height


            Me.LabelRecFileSize.Top = Me.FileListBoxRecFileList.Bottom
            If PictureBoxCam.Visible = False Then
                PictureBoxCam.Height = AxWindowsMediaPlayer1.Height
            Else
                PictureBoxCam.Top = CInt(((AxWindowsMediaPlayer1.Height - PictureBoxCam.Height) / 2)) + m_M.Height
            End If
            Me.PictureBoxOS.Top = CInt(((Me.PanelAds.Height - PictureBoxOS.Height) / 2))
            Me.LinkLabelNewVersion.Top = CInt(((Me.PanelAds.Height - LinkLabelNewVersion.Height) / 2))


            Me.AxWindowsMediaPlayer1.Width = Me.Width - Me.PanelChannel.Width - Me.PanelRecFile.Width - NativeMethods.GetSystemMetrics(68) * 2
            Me.PanelButton.Width = AxWindowsMediaPlayer1.Width
            If LabelProgressBack.Width > 10 Then
                LabelProgressBack.Width = System.Math.Abs(Me.PanelButton.Width - 230 - LabelFastForward.Width * 2)
                Me.LabelFastForward.Left = Me.LabelProgressBack.Right + 3
            Else
                LabelProgressBack.Width = LabelProgressBack.Width + 1
                Me.LabelFastForward.Left = Me.LabelProgressBack.Right + 3
            End If

            If Me.Left + CInt((Me.Width / 2)) < (Screen.PrimaryScreen.Bounds.Width / 2) Then
                Me.PanelChannel.Left = 0
                Me.PanelRecFile.Left = Me.PanelChannel.Width
                Me.AxWindowsMediaPlayer1.Left = Me.PanelChannel.Width + Me.PanelRecFile.Width
                Me.PanelButton.Left = Me.PanelChannel.Width + Me.PanelRecFile.Width
                Me.PanelAds.Left = 0
                If PictureBoxCam.Visible = False Then
                    PictureBoxCam.Width = AxWindowsMediaPlayer1.Width
                Else
                    PictureBoxCam.Left = Me.PanelButton.Left + CInt(((AxWindowsMediaPlayer1.Width - PictureBoxCam.Width) / 2))
                End If
                Me.ButtonRecScreen.Left = Me.PanelButton.Width - ButtonRecScreen.Width
                Me.ButtonRecTVCam.Left = CInt(((Me.PanelButton.Width - ButtonRecTVCam.Width) / 2))
                Me.ButtonRecVoice.Left = 0
            Else
                Me.AxWindowsMediaPlayer1.Left = 0
                Me.PanelButton.Left = 0
                Me.PanelAds.Left = Me.PanelButton.Right
                Me.PanelRecFile.Left = Me.AxWindowsMediaPlayer1.Width
                Me.PanelChannel.Left = Me.AxWindowsMediaPlayer1.Width + Me.PanelRecFile.Width
                If PictureBoxCam.Visible = False Then
                    PictureBoxCam.Width = AxWindowsMediaPlayer1.Width
                Else
                    PictureBoxCam.Left = CInt(((AxWindowsMediaPlayer1.Width - PictureBoxCam.Width) / 2))
                End If

                Me.ButtonRecScreen.Left = 0
                Me.ButtonRecTVCam.Left = CInt(((Me.PanelButton.Width - ButtonRecTVCam.Width) / 2))
                Me.ButtonRecVoice.Left = Me.PanelButton.Width - Me.ButtonRecVoice.Width
            End If
            Me.LabelPlayingTime.Left = Me.PanelButton.Left + Me.PanelButton.Width - Me.LabelPlayingTime.Width
            Me.LabelMediaInfo.Left = Me.PanelButton.Left
            Me.LabelMediaInfo.Width = Me.LabelPlayingTime.Left - Me.PanelButton.Left

            Me.PanelAds.Width = Me.PanelRecFile.Width + Me.PanelChannel.Width

            If Me.PanelAds.Width > 130 Then
                Me.PictureBoxOS.Left = CInt(((Me.PanelAds.Width - 130) / 2))
                Me.LinkLabelNewVersion.Left = CInt(((Me.PanelAds.Width - LinkLabelNewVersion.Width) / 2))

            End If

            ' WebBrowserAds is sized only in this branch, 10 px wider and 100 px taller than
            ' PanelAds. A 300x40 panel gives 310x140.
            Me.WebBrowserAds.Width = Me.PanelAds.Width + 10
            WebBrowserAds.Height = PanelAds.Height + 100
        End If
    End Sub

    ''' <summary>
    ''' Close runs the form's closing handlers first. The End statement then stops the whole process
    ''' at once, whatever those handlers did.
    ''' </summary>
    Public Sub ExitTheApp()
        Me.Close()
        End
    End Sub

    ''' <summary>
    ''' Fills the menus, labels and tool tips from UiStrings. The three ButtonTextAndTip calls each
    ''' pass a resolved string with 0, and ToPlay repeats the second of them.
    ''' </summary>
    Private Sub ApplyLocalizedTexts()
        Me.Text = NativeMethods.AppInfo.Title
        m_M_File.Text = UiStrings.FileMenuText
        m_M_Open.Text = UiStrings.OpenMenuText
        m_M_OpenURL.Text = UiStrings.OpenURLMenuText
        m_M_PreviewCamera.Text = UiStrings.PreviewCameraMenuText
        m_M_Exit.Text = UiStrings.ExitMenuText
        m_M_InputDevices.Text = UiStrings.InputDevicesMenuText
        m_M_RecordingDevices.Text = UiStrings.RecordingDevicesMenuText
        m_M_CameraDevices.Text = UiStrings.CameraDevicesMenuText
        m_M_Rec_Format.Text = UiStrings.RecFormatMenuText
        m_M_Rec_A_Format.Text = UiStrings.RecAFormatMenuText
        m_M_Rec_AV_Format.Text = UiStrings.RecAVFormatMenuText
        m_M_Rec_AC_Format.Text = UiStrings.RecACFormatMenuText
        m_M_Rec_AS_Format.Text = UiStrings.RecASFormatMenuText
        m_M_Options.Text = UiStrings.OptionsMenuText
        m_M_TopMost.Text = UiStrings.TopMostMenuText
        m_M_HideChannels.Text = UiStrings.HideChannelsMenuText
        m_M_HideRecFiles.Text = UiStrings.HideRecFilesMenuText
        m_M_AutoReconnect.Text = UiStrings.AutoReconnectMenuText
        m_M_AutoPlayLastChannel.Text = UiStrings.AutoPlayLastChannelMenuText
        m_M_RestrictMouseAreaOnScreen.Text = UiStrings.RestrictMouseAreaOnScreenMenuText
        m_M_RecordingMute.Text = UiStrings.RecordingMuteMenuText
        m_M_LivePlaybackRecScreen.Text = UiStrings.LivePlaybackRecScreenMenuText
        m_M_SystemWideHotkey.Text = UiStrings.SystemWideHotkeyMenuText
        m_M_RecordTimeLength.Text = UiStrings.RecordTimeLengthMenuText
        m_M_Help.Text = UiStrings.HelpMenuText
        m_M_HowToWork.Text = UiStrings.HowToWorkMenuText
        m_M_HelpOnline.Text = UiStrings.HelpOnlineMenuText
        m_M_Forum.Text = UiStrings.ForumMenuText
        m_M_AppSite.Text = UiStrings.AppSiteMenuText
        m_M_About.Text = UiStrings.AboutMenuText
        LabelOutputFiles.Text = UiStrings.OutputFilesLabelText
        LabelChannels.Text = UiStrings.ChannelsLabelText
        ButtonTextAndTip(StringResolver.GetString(2131698660), 0)
        ButtonTextAndTip(StringResolver.GetString(2131698673), 0)
        ButtonTextAndTip(StringResolver.GetString(2131698664), 0)
        ' These three buttons take their tips through their own ToolTipText property. The plain
        ' controls below get theirs from ToolTip1.
        ButtonPlay.ToolTipText = UiStrings.PlayButtonTip
        ButtonStop.ToolTipText = UiStrings.StopButtonTip
        ButtonMute.ToolTipText = UiStrings.MuteTip

        ToolTip1.SetToolTip(Me.NumericUpDownPlaySpeed, UiStrings.PlaySpeedTip)
        ToolTip1.SetToolTip(Me.LabelFastReverse, UiStrings.FastReverseTip)
        ToolTip1.SetToolTip(Me.LabelPlaySpeed, UiStrings.PlaySpeedLabelTip)
        ToolTip1.SetToolTip(Me.LabelFastForward, UiStrings.FastForwardTip)
        ToolTip1.SetToolTip(Me.ListBoxChannels, UiStrings.ChannelListTip)
        ToolTip1.SetToolTip(Me.FileListBoxRecFileList, UiStrings.FileListTip)
        Me.LinkLabelNewVersion.Text = UiStrings.NewVersionLinkText
        ToolTip1.SetToolTip(Me.LinkLabelNewVersion, UiStrings.NewVersionLinkTip)
    End Sub

    Private Sub InitializeAppInfo()
        ' Any failing step is skipped and the following ones still run, so a field can keep
        ' whatever value it held before.
        On Error Resume Next
        ' The UI suffix makes the literal a UInteger. BuildText is its decimal text, used in both
        ' titles.
        NativeMethods.AppInfo.BuildNumber = 20110906UI
        NativeMethods.AppInfo.BuildText = CStr(NativeMethods.AppInfo.BuildNumber)
        NativeMethods.AppInfo.ProductName = UiStrings.ProductName
        ' The same comparison picks the edition here and the title form below. In the first case
        ' both titles carry an extra suffix; otherwise ShortTitle uses UiStrings.ShortName instead
        ' of ProductName.
        If UiStrings.MaxIntValue < UiStrings.DefaultBufferSize Then
            NativeMethods.AppInfo.Edition = UiStrings.EditionA
        Else
            NativeMethods.AppInfo.Edition = UiStrings.EditionB
        End If
        NativeMethods.AppInfo.Email = UiStrings.Email
        NativeMethods.AppInfo.WebSite = UiStrings.WebSite
        If UiStrings.MaxIntValue < UiStrings.DefaultBufferSize Then
            NativeMethods.AppInfo.Title = NativeMethods.AppInfo.ProductName & StringResolver.GetString(2131705075) & NativeMethods.AppInfo.BuildText & StringResolver.GetString(2131705066)
            NativeMethods.AppInfo.ShortTitle = NativeMethods.AppInfo.ProductName & StringResolver.GetString(2131705075) & NativeMethods.AppInfo.BuildText & StringResolver.GetString(2131705066)
        Else
            NativeMethods.AppInfo.Title = NativeMethods.AppInfo.ProductName & StringResolver.GetString(2131705075) & NativeMethods.AppInfo.BuildText
            NativeMethods.AppInfo.ShortTitle = UiStrings.ShortName & StringResolver.GetString(2131705075) & NativeMethods.AppInfo.BuildText
        End If
        NativeMethods.AppInfo.AppPath = Application.StartupPath
        ' Drops one trailing character from AppPath when it equals the resolved string, so
        ' DataFilePath is appended to a path without it. IsPlainFileName tests for that same
        ' string.
        If NativeMethods.AppInfo.AppPath.Substring(NativeMethods.AppInfo.AppPath.Length - 1, 1) = StringResolver.GetString(2131697972) Then
            NativeMethods.AppInfo.AppPath = NativeMethods.AppInfo.AppPath.Substring(0, NativeMethods.AppInfo.AppPath.Length - 1)
        End If
        NativeMethods.AppInfo.DataFilePath = NativeMethods.AppInfo.AppPath & StringResolver.GetString(2131705041)
        ' The record and snapshot folders both come from the same resource.
        NativeMethods.AppInfo.RecordFolder = StringResolver.GetString(2131705023)
        NativeMethods.AppInfo.SnapFolder = StringResolver.GetString(2131705023)
    End Sub

    ''' <summary>
    ''' Copies the reconnect tick into Options, stops and hides the camera preview, shows the player
    ''' and its labels, then sets the URL and calls play. Because of On Error Resume Next, a failing
    ''' camera Stop does not block playback. fileURL is only read.
    ''' </summary>
    Public Sub ToPlay(ByRef fileURL As String)
        On Error Resume Next
        NativeMethods.Options.AutoReconnect = m_M_AutoReconnect.Checked
        ButtonTextAndTip(StringResolver.GetString(2131698673), 0)
        m_M_PreviewCamera.Checked = False
        PictureBoxCam.Visible = False
        EncoderState.WmeCam.Stop()
        LabelMediaInfo.Visible = True
        LabelPlayingTime.Visible = True
        AxWindowsMediaPlayer1.Visible = True
        AxWindowsMediaPlayer1.URL = fileURL
        AxWindowsMediaPlayer1.Ctlcontrols.play()
    End Sub

    ''' <summary>
    ''' True when the name contains no occurrence of the resolved string, the same one
    ''' InitializeAppInfo trims from the end of AppPath.
    ''' </summary>
    Private Function IsPlainFileName(ByRef fileName As String) As Boolean
        Dim result As Boolean
        If InStr(fileName, StringResolver.GetString(2131697972)) >= 1 Then
            result = False
        Else
            result = True
        End If
        Return result
    End Function

    ''' <summary>
    ''' Under On Error Resume Next, if the channel key cannot be opened, the assignment to
    ''' NativeMethods.PlayFile is skipped. ToPlay then receives whatever it already held.
    ''' </summary>
    Private Sub RestoreUiState()
        On Error Resume Next
        m_M_AutoReconnect.Checked = NativeMethods.Options.AutoReconnect
        m_M_AutoPlayLastChannel.Checked = NativeMethods.Options.AutoPlayLastChannel
        m_M_RestrictMouseAreaOnScreen.Checked = NativeMethods.Options.RestrictMouseArea
        m_M_LivePlaybackRecScreen.Checked = NativeMethods.Options.LivePlaybackRecScreen
        m_M_RecordingMute.Checked = NativeMethods.Options.RecordingMute
        Dim key As RegistryKey
        Dim i As Integer
        ' The volume knob sits half the volume in pixels right of LabelVolumeBack. CInt rounds
        ' halves to even, so a volume of 81 gives 40 px.
        PictureBoxVolumeTop.Left = LabelVolumeBack.Location.X + CInt(NativeMethods.Display.Volume / 2)
        AxWindowsMediaPlayer1.settings.volume = CInt(NativeMethods.Display.Volume)
        FileListBoxRecFileList.Path = NativeMethods.Display.RecordFolder
        m_M_PreviewCamera.Checked = False
        m_M_TopMost.Checked = NativeMethods.Options.AlwaysOnTop
        TopMost = m_M_TopMost.Checked
        m_M_HideChannels.Checked = NativeMethods.Options.HideChannels
        m_M_HideRecFiles.Checked = NativeMethods.Options.HideRecFiles
        If m_M_HideChannels.Checked = False Then
            ' A hidden panel is set to 1 px, not 0. LayoutControls then takes 1 px per hidden
            ' panel off the player's width.
            PanelChannel.Width = CInt(NativeMethods.SidePanelWidth)
        Else
            PanelChannel.Width = 1
        End If
        If m_M_HideRecFiles.Checked = False Then
            PanelRecFile.Width = CInt(NativeMethods.SidePanelWidth)
        Else
            PanelRecFile.Width = 1
        End If
        ' At startup the reconnect timer follows the auto-play tick. OnChannelSelected later sets
        ' it from the auto-reconnect tick instead.
        TimerReconnect.Enabled = m_M_AutoPlayLastChannel.Checked
        If m_M_AutoPlayLastChannel.Checked Then
            ' The loop does not stop at a match, so with duplicate names the last one is selected.
            For i = 0 To ListBoxChannels.Items.Count - 1
                If ListBoxChannels.Items(i).ToString() = NativeMethods.Options.LastChannel Then
                    ListBoxChannels.SelectedIndex = i
                End If
            Next
            ' The key is opened read-only under HKEY_CURRENT_USER. The value named after the last
            ' channel holds the address to play.
            key = Registry.CurrentUser.OpenSubKey(RegKey, False)
            NativeMethods.PlayFile = CStr(key.GetValue(NativeMethods.Options.LastChannel))
            key.Close()
            ToPlay(NativeMethods.PlayFile)
        End If
    End Sub

    ''' <summary>
    ''' Has no error handling of its own. If RegKey is absent, OpenSubKey returns Nothing and
    ''' GetValue throws to the caller, and OnChannelSelected's On Error Resume Next then skips the
    ''' PlayFile assignment.
    ''' </summary>
    Public Function GetChannelURL(ByVal channelName As String) As String

        Dim ChannelURL_Reg As String
        Dim key As RegistryKey = Registry.CurrentUser.OpenSubKey(RegKey, False)
        ChannelURL_Reg = CStr(key.GetValue(channelName))
        key.Close()
        GetChannelURL = ChannelURL_Reg

    End Function

    Private Sub OnChannelSelected(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ListBoxChannels.DoubleClick
        On Error Resume Next
        If ListBoxChannels.Items.Count = 0 Then Exit Sub
        If ListBoxChannels.SelectedIndex < 0 Then Exit Sub

        Me.FileListBoxRecFileList.SelectedIndex = -1
        Me.LabelRecFileSize.Text = String.Empty

        Dim tmpSelectedChannel As String
        ' The name is captured before any RemoveAt, because ListBoxChannels.Text changes once the
        ' selected item is removed.
        tmpSelectedChannel = ListBoxChannels.Text


        ' Only channels past the first twenty are moved to the top. For example, a channel at
        ' index 25 is removed, reinserted at 0 and selected, and items 0 to 24 each move down one.
        ' Indexes 0 to 19 keep their order.
        If ListBoxChannels.SelectedIndex > 19 Then
            ListBoxChannels.Items.RemoveAt(ListBoxChannels.SelectedIndex)
            NativeMethods.PlayFile = GetChannelURL(tmpSelectedChannel)
            ListBoxChannels.Items.Insert(0, tmpSelectedChannel)
            ListBoxChannels.Refresh()
            ListBoxChannels.SelectedIndex = 0
        Else
            NativeMethods.PlayFile = GetChannelURL(tmpSelectedChannel)
        End If

        ' An active camera preview is stopped and its box hidden so the player is visible again
        ' before playback.
        If PictureBoxCam.Visible Then
            EncoderState.WmeCam.Stop()
            m_M_PreviewCamera.Checked = False
            PictureBoxCam.Visible = False
            AxWindowsMediaPlayer1.Visible = True
        End If

        ' The current media is closed before ToPlay sets the new URL. LastChannel is saved so
        ' RestoreUiState can replay this channel at the next start.
        AxWindowsMediaPlayer1.close()
        NativeMethods.Options.LastChannel = tmpSelectedChannel
        TimerReconnect.Enabled = m_M_AutoReconnect.Checked

        ToPlay(NativeMethods.PlayFile)

    End Sub

    Private Sub OpenURLDialog(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_M_OpenURL.Click
        ChangeMainFormTopMost()
        ' ShowDialog blocks until OpenURLForm is closed.
        My.Forms.OpenURLForm.ShowDialog()
    End Sub
End Class
