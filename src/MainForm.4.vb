Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.IO
Imports Microsoft.Win32


Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every resize but does nothing while _isRecording is set, so the layout stays fixed
    ''' during a recording. When LayoutMode is 2600 the player is 8 px narrower and Video_Div is
    ''' left alone; otherwise the two branches set the same positions.
    ''' </summary>
    Private Sub LayoutControls() Handles Me.Resize
        If _isRecording Then Exit Sub
        If NativeMethods.MediaPlayerVersion = 2600 Then
            MediaPlayer.Top = MainMenu.Height
            ' The player fills the height left after the channel label, the slider panel, twice
            ' system metric 69 and twice the menu height. The labels and panels below are then
            ' stacked from its Bottom, so this line must run first.
            MediaPlayer.Height = Me.Height - ChannelLabel.Height - PanelSliderRewind.Height - NativeMethods.GetSystemMetrics(69) * 2 - MainMenu.Height * 2
            ChannelLabel.Top = MediaPlayer.Bottom
            StatusLabel.Top = ChannelLabel.Top
            PanelSliderRewind.Top = ChannelLabel.Bottom
            PanelBroadcast.Top = PanelSliderRewind.Top
            PanelBroadcast.Height = PanelSliderRewind.Height
            TabControlRlated.Top = MainMenu.Height
            TabControlRlated.Height = MediaPlayer.Height + ChannelLabel.Height
            ListBoxChannels.Height = TabControlRlated.Height - ListBoxChannels.Location.Y
            Me.PanelPlayVideo.Top = MainMenu.Height
            Me.PanelPlayVideo.Height = TabControlRlated.Height
            ListBoxFile.Height = Me.PanelPlayVideo.Height - ListBoxFile.Location.Y - LabelDescrizioneTV.Height
            LabelDescrizioneTV.Top = ListBoxFile.Bottom
            If PictureBoxCam.Visible = False Then
                PictureBoxCam.Height = MediaPlayer.Height
            Else
                ' A visible webcam picture keeps its own size and is centred vertically in the
                ' player area, offset by the menu height. A hidden one only tracks the player
                ' height.
                PictureBoxCam.Top = CInt(((MediaPlayer.Height - PictureBoxCam.Height) / 2)) + MainMenu.Height
            End If
            PictureBoxLogo.Top = CInt(((PanelBroadcast.Height - PictureBoxLogo.Height) / 2))
            VisualLinkLabelBottomRight.Top = CInt(((PanelBroadcast.Height - VisualLinkLabelBottomRight.Height) / 2))
            Me.MediaPlayer.Width = Me.Width - TabControlRlated.Width - Me.PanelPlayVideo.Width - NativeMethods.GetSystemMetrics(68) * 2 - 8
            Me.PanelSliderRewind.Width = MediaPlayer.Width
            ' At 10 px or less the slider grows by one pixel per resize rather than being
            ' recomputed.
            If btnInfoMostraPanel1.Width > 10 Then
                ' Abs keeps the width positive. With a 600 px panel and an 80 px volume slider the
                ' width is 600-230-160 = 210. With a 300 px panel it is |-90| = 90.
                btnInfoMostraPanel1.Width = System.Math.Abs(Me.PanelSliderRewind.Width - 230 - ClearStop.Width * 2)
                Me.ClearStop.Left = Me.btnInfoMostraPanel1.Right + 3
            Else
                btnInfoMostraPanel1.Width = btnInfoMostraPanel1.Width + 1
                Me.ClearStop.Left = Me.btnInfoMostraPanel1.Right + 3
            End If

            ' Side panels go on whichever side is nearer the primary screen's centre. With a 1920
            ' px screen, a form at Left 100 and 800 px wide has its centre at 500 < 960, so the
            ' channel tabs and video panel sit on the left and the player on the right. Otherwise
            ' the layout is mirrored.
            If Me.Left + CInt((Me.Width / 2)) < (Screen.PrimaryScreen.Bounds.Width / 2) Then
                Me.TabControlRlated.Left = 0
                Me.PanelPlayVideo.Left = Me.TabControlRlated.Width
                Me.MediaPlayer.Left = Me.TabControlRlated.Width + Me.PanelPlayVideo.Width
                Me.PanelSliderRewind.Left = Me.TabControlRlated.Width + Me.PanelPlayVideo.Width
                Me.PanelBroadcast.Left = 0
                If PictureBoxCam.Visible = False Then
                    PictureBoxCam.Width = MediaPlayer.Width
                Else
                    PictureBoxCam.Left = Me.PanelSliderRewind.Left + CInt(((MediaPlayer.Width - PictureBoxCam.Width) / 2))
                End If
                Me.ToolStripButtonPausePlay.Left = Me.PanelSliderRewind.Width - ToolStripButtonPausePlay.Width
                Me.btnRequestTorrent_esci.Left = CInt(((Me.PanelSliderRewind.Width - btnRequestTorrent_esci.Width) / 2))
                Me.ToolStripButtonPlay.Left = 0
            Else
                Me.MediaPlayer.Left = 0
                Me.PanelSliderRewind.Left = 0
                Me.PanelBroadcast.Left = Me.PanelSliderRewind.Right
                Me.PanelPlayVideo.Left = Me.MediaPlayer.Width
                Me.TabControlRlated.Left = Me.MediaPlayer.Width + Me.PanelPlayVideo.Width
                If PictureBoxCam.Visible = False Then
                    PictureBoxCam.Width = MediaPlayer.Width
                Else
                    PictureBoxCam.Left = CInt(((MediaPlayer.Width - PictureBoxCam.Width) / 2))
                End If
                Me.ToolStripButtonPausePlay.Left = 0
                Me.btnRequestTorrent_esci.Left = CInt(((Me.PanelSliderRewind.Width - btnRequestTorrent_esci.Width) / 2))
                Me.ToolStripButtonPlay.Left = Me.PanelSliderRewind.Width - Me.ToolStripButtonPlay.Width
            End If

            Me.ChannelLabel.Left = Me.PanelSliderRewind.Left + Me.PanelSliderRewind.Width - Me.ChannelLabel.Width
            Me.StatusLabel.Left = Me.PanelSliderRewind.Left
            Me.StatusLabel.Width = Me.ChannelLabel.Left - Me.PanelSliderRewind.Left
            ' PanelBroadcast spans both side panels, under them.
            Me.PanelBroadcast.Width = Me.PanelPlayVideo.Width + Me.TabControlRlated.Width
            ' The fixed 130 is used in place of the bar's width. For a 330 px panel the bar's Left
            ' is (330-130)/2 = 100. At 130 px or less, the bar and label keep their previous
            ' positions.
            If Me.PanelBroadcast.Width > 130 Then
                Me.PictureBoxLogo.Left = CInt(((Me.PanelBroadcast.Width - 130) / 2))
                Me.VisualLinkLabelBottomRight.Left = CInt(((Me.PanelBroadcast.Width - VisualLinkLabelBottomRight.Width) / 2))
            End If
        Else

            Me.MediaPlayer.Top = MainMenu.Height
            Me.MediaPlayer.Height = Me.Height - ChannelLabel.Height - PanelSliderRewind.Height - NativeMethods.GetSystemMetrics(69) * 2 - MainMenu.Height * 2

            Me.ChannelLabel.Top = Me.MediaPlayer.Bottom

            Me.StatusLabel.Top = ChannelLabel.Top
            Me.PanelSliderRewind.Top = ChannelLabel.Bottom
            Me.PanelBroadcast.Top = PanelSliderRewind.Top
            Me.PanelBroadcast.Height = PanelSliderRewind.Height

            Me.TabControlRlated.Top = MainMenu.Height
            Me.TabControlRlated.Height = Me.MediaPlayer.Height + ChannelLabel.Height
            Me.ListBoxChannels.Height = TabControlRlated.Height - ListBoxChannels.Location.Y
            Me.PanelPlayVideo.Top = MainMenu.Height
            Me.PanelPlayVideo.Height = TabControlRlated.Height
            Me.ListBoxFile.Height = Me.PanelPlayVideo.Height - Me.ListBoxFile.Location.Y - Me.LabelDescrizioneTV.Height


            Me.LabelDescrizioneTV.Top = Me.ListBoxFile.Bottom
            If PictureBoxCam.Visible = False Then
                PictureBoxCam.Height = MediaPlayer.Height
            Else
                PictureBoxCam.Top = CInt(((MediaPlayer.Height - PictureBoxCam.Height) / 2)) + MainMenu.Height
            End If
            Me.PictureBoxLogo.Top = CInt(((Me.PanelBroadcast.Height - PictureBoxLogo.Height) / 2))
            Me.VisualLinkLabelBottomRight.Top = CInt(((Me.PanelBroadcast.Height - VisualLinkLabelBottomRight.Height) / 2))


            Me.MediaPlayer.Width = Me.Width - Me.TabControlRlated.Width - Me.PanelPlayVideo.Width - NativeMethods.GetSystemMetrics(68) * 2
            Me.PanelSliderRewind.Width = MediaPlayer.Width
            If btnInfoMostraPanel1.Width > 10 Then
                btnInfoMostraPanel1.Width = System.Math.Abs(Me.PanelSliderRewind.Width - 230 - ClearStop.Width * 2)
                Me.ClearStop.Left = Me.btnInfoMostraPanel1.Right + 3
            Else
                btnInfoMostraPanel1.Width = btnInfoMostraPanel1.Width + 1
                Me.ClearStop.Left = Me.btnInfoMostraPanel1.Right + 3
            End If

            If Me.Left + CInt((Me.Width / 2)) < (Screen.PrimaryScreen.Bounds.Width / 2) Then
                Me.TabControlRlated.Left = 0
                Me.PanelPlayVideo.Left = Me.TabControlRlated.Width
                Me.MediaPlayer.Left = Me.TabControlRlated.Width + Me.PanelPlayVideo.Width
                Me.PanelSliderRewind.Left = Me.TabControlRlated.Width + Me.PanelPlayVideo.Width
                Me.PanelBroadcast.Left = 0
                If PictureBoxCam.Visible = False Then
                    PictureBoxCam.Width = MediaPlayer.Width
                Else
                    PictureBoxCam.Left = Me.PanelSliderRewind.Left + CInt(((MediaPlayer.Width - PictureBoxCam.Width) / 2))
                End If
                Me.ToolStripButtonPausePlay.Left = Me.PanelSliderRewind.Width - ToolStripButtonPausePlay.Width
                Me.btnRequestTorrent_esci.Left = CInt(((Me.PanelSliderRewind.Width - btnRequestTorrent_esci.Width) / 2))
                Me.ToolStripButtonPlay.Left = 0
            Else
                Me.MediaPlayer.Left = 0
                Me.PanelSliderRewind.Left = 0
                Me.PanelBroadcast.Left = Me.PanelSliderRewind.Right
                Me.PanelPlayVideo.Left = Me.MediaPlayer.Width
                Me.TabControlRlated.Left = Me.MediaPlayer.Width + Me.PanelPlayVideo.Width
                If PictureBoxCam.Visible = False Then
                    PictureBoxCam.Width = MediaPlayer.Width
                Else
                    PictureBoxCam.Left = CInt(((MediaPlayer.Width - PictureBoxCam.Width) / 2))
                End If

                Me.ToolStripButtonPausePlay.Left = 0
                Me.btnRequestTorrent_esci.Left = CInt(((Me.PanelSliderRewind.Width - btnRequestTorrent_esci.Width) / 2))
                Me.ToolStripButtonPlay.Left = Me.PanelSliderRewind.Width - Me.ToolStripButtonPlay.Width
            End If
            Me.ChannelLabel.Left = Me.PanelSliderRewind.Left + Me.PanelSliderRewind.Width - Me.ChannelLabel.Width
            Me.StatusLabel.Left = Me.PanelSliderRewind.Left
            Me.StatusLabel.Width = Me.ChannelLabel.Left - Me.PanelSliderRewind.Left

            Me.PanelBroadcast.Width = Me.PanelPlayVideo.Width + Me.TabControlRlated.Width

            If Me.PanelBroadcast.Width > 130 Then
                Me.PictureBoxLogo.Left = CInt(((Me.PanelBroadcast.Width - 130) / 2))
                Me.VisualLinkLabelBottomRight.Left = CInt(((Me.PanelBroadcast.Width - VisualLinkLabelBottomRight.Width) / 2))

            End If

            Me.WebBrowserAggiorna_TV.Width = Me.PanelBroadcast.Width + 10
            WebBrowserAggiorna_TV.Height = PanelBroadcast.Height + 100
        End If
    End Sub

    ''' <summary>
    ''' End stops the process straight after Close, so nothing after this call runs.
    ''' </summary>
    Public Sub ExitTheApp()
        Me.Close()
        End
    End Sub

    ''' <summary>
    ''' Reads the window title from AppInfo, so InitializeAppInfo has to run before this for the
    ''' title to be set.
    ''' </summary>
    Private Sub ApplyLocalizedTexts()
        Me.Text = NativeMethods.AppInfo.Title
        ToolsMenuItem.Text = UiStrings.ToolsMenuText
        OpenMenuItem.Text = UiStrings.OpenMenuText
        FolderMenuItem.Text = UiStrings.FolderMenuText
        LogMenuItem.Text = UiStrings.LogMenuText
        AboutMenuItem.Text = UiStrings.AboutMenuText
        PauseMenuItem.Text = UiStrings.PauseMenuText
        SettingsMenuItem.Text = UiStrings.SettingsMenuText
        RecordMenuItem.Text = UiStrings.RecordMenuText
        ViewMenuItem.Text = UiStrings.ViewMenuText
        HelpMenuItem.Text = UiStrings.HelpMenuText
        ExitMenuItem.Text = UiStrings.ExitMenuText
        StopMenuItem.Text = UiStrings.StopMenuText
        StartMenuItem.Text = UiStrings.StartMenuText
        VarieApriCartellaRegistrazioni.Text = UiStrings.PlaylistMenuText
        ClearMenuItem.Text = UiStrings.ClearMenuText
        ExportMenuItem.Text = UiStrings.ExportMenuText
        ImportMenuItem.Text = UiStrings.ImportMenuText
        UpdateMenuItem.Text = UiStrings.UpdateMenuText
        AdvancedMenuItem.Text = UiStrings.AutoPlayMenuText
        ThemeMenuItem.Text = UiStrings.ThemeMenuText
        FilterMenuItem.Text = UiStrings.FilterMenuText
        HideMenuItem.Text = UiStrings.HideMenuText
        ShowMenuItem.Text = UiStrings.ShowMenuText
        MinimizeMenuItem.Text = UiStrings.MinimizeMenuText
        SoundMenuItem.Text = UiStrings.SoundMenuText
        NotifyMenuItem.Text = UiStrings.NotifyMenuText
        SearchMenuItem.Text = UiStrings.SearchMenuText
        CopyMenuItem.Text = UiStrings.CopyMenuText
        PasteMenuItem.Text = UiStrings.PasteMenuText
        DeleteMenuItem.Text = UiStrings.DeleteMenuText
        FilesTitleLabel.Text = UiStrings.CaptureMenuText
        RecordingLabel.Text = UiStrings.RecordingLabelText
        ButtonTextAndTip(StringResolver.GetString(2131698660), 0)
        ButtonTextAndTip(StringResolver.GetString(2131698673), 0)
        ButtonTextAndTip(StringResolver.GetString(2131698664), 0)
        ClearReStart.ToolTipText = UiStrings.ChannelDownTip
        ClearPlayPos.ToolTipText = UiStrings.ChannelUpTip
        voice.ToolTipText = UiStrings.MuteTip

        ToolTip1.SetToolTip(Me.UsersUpDown, UiStrings.VolumeUpTip)
        ToolTip1.SetToolTip(Me.ClearPause, UiStrings.VolumeDownTip)
        ToolTip1.SetToolTip(Me.lblUsersOnline, UiStrings.VolumeIconTip)
        ToolTip1.SetToolTip(Me.ClearStop, UiStrings.VolumeSliderTip)
        ToolTip1.SetToolTip(Me.ListBoxChannels, UiStrings.ChannelListTip)
        ToolTip1.SetToolTip(Me.ListBoxFile, UiStrings.FileListTip)
        Me.VisualLinkLabelBottomRight.Text = UiStrings.NowPlayingText
        ToolTip1.SetToolTip(Me.VisualLinkLabelBottomRight, UiStrings.NowPlayingTip)
    End Sub

    Private Sub InitializeAppInfo()
        ' Any failing assignment is skipped and the rest still run. For example, an empty AppPath
        ' makes the Substring call throw, and that step is then skipped.
        On Error Resume Next
        ' The UI suffix types the literal as UInteger. BuildText is its decimal text.
        NativeMethods.AppInfo.BuildNumber = 20110906UI
        NativeMethods.AppInfo.BuildText = CStr(NativeMethods.AppInfo.BuildNumber)
        NativeMethods.AppInfo.ProductName = UiStrings.ProductName
        ' Edition and both titles depend on the same comparison, so they always come from the same
        ' branch.
        If UiStrings.MaxIntValue < UiStrings.DefaultBufferSize Then
            NativeMethods.AppInfo.Edition = UiStrings.EditionA
        Else
            NativeMethods.AppInfo.Edition = UiStrings.EditionB
        End If
        NativeMethods.AppInfo.Description = UiStrings.Description
        NativeMethods.AppInfo.WebSite = UiStrings.Copyright
        If UiStrings.MaxIntValue < UiStrings.DefaultBufferSize Then
            NativeMethods.AppInfo.Title = NativeMethods.AppInfo.ProductName & StringResolver.GetString(2131705075) & NativeMethods.AppInfo.BuildText & StringResolver.GetString(2131705066)
            NativeMethods.AppInfo.ShortTitle = NativeMethods.AppInfo.ProductName & StringResolver.GetString(2131705075) & NativeMethods.AppInfo.BuildText & StringResolver.GetString(2131705066)
        Else
            NativeMethods.AppInfo.Title = NativeMethods.AppInfo.ProductName & StringResolver.GetString(2131705075) & NativeMethods.AppInfo.BuildText
            NativeMethods.AppInfo.ShortTitle = UiStrings.ShortName & StringResolver.GetString(2131705075) & NativeMethods.AppInfo.BuildText
        End If
        NativeMethods.AppInfo.AppPath = Application.StartupPath
        ' Only one trailing character equal to this string is dropped before the data file suffix
        ' is appended.
        If NativeMethods.AppInfo.AppPath.Substring(NativeMethods.AppInfo.AppPath.Length - 1, 1) = StringResolver.GetString(2131697972) Then
            NativeMethods.AppInfo.AppPath = NativeMethods.AppInfo.AppPath.Substring(0, NativeMethods.AppInfo.AppPath.Length - 1)
        End If
        NativeMethods.AppInfo.DataFilePath = NativeMethods.AppInfo.AppPath & StringResolver.GetString(2131705041)
        ' Recordings and snapshots get the same folder value.
        NativeMethods.AppInfo.RecordFolder = StringResolver.GetString(2131705023)
        NativeMethods.AppInfo.SnapFolder = StringResolver.GetString(2131705023)
    End Sub

    ''' <summary>
    ''' The argument is never changed, despite ByRef. On Error Resume Next lets playback start even
    ''' if stopping the encoder fails.
    ''' </summary>
    Public Sub ToPlay(ByRef tmpFileURL As String)
        On Error Resume Next
        ' Saves the auto-reconnect menu state each time playback starts.
        NativeMethods.Options.ReadyPlay = UpdateMenuItem.Checked
        ButtonTextAndTip(StringResolver.GetString(2131698673), 0)
        LogMenuItem.Checked = False
        PictureBoxCam.Visible = False
        ' Webcam capture is hidden and stopped before the new URL is assigned.
        EncoderState.WmeCam.Stop()
        StatusLabel.Visible = True
        ChannelLabel.Visible = True
        MediaPlayer.Visible = True
        MediaPlayer.URL = tmpFileURL
        MediaPlayer.Ctlcontrols.play()
    End Sub

    ''' <summary>
    ''' InStr is 1-based and returns 0 when not found. So the result is True exactly when the
    ''' resolved string does not occur in fileName.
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
    ''' CurrentChannelURL is skipped. ToPlay then receives whatever URL it already held.
    ''' </summary>
    Private Sub RestoreUiState()
        On Error Resume Next
        UpdateMenuItem.Checked = NativeMethods.Options.ReadyPlay
        AdvancedMenuItem.Checked = NativeMethods.Options.CloseDialog
        ThemeMenuItem.Checked = NativeMethods.Options.DisplayInBlack
        HideMenuItem.Checked = NativeMethods.Options.OpenWindows
        FilterMenuItem.Checked = NativeMethods.Options.ShowDvr
        Dim cuServKey As RegistryKey
        Dim i As Integer
        ' The thumb moves half a pixel per volume unit. Volume 100 puts it 50 px right of the
        ' track's X.
        PictureBoxPause.Left = btnChangeNomeUtente.Location.X + CInt(NativeMethods.Display.ListBoxPercent / 2)
        MediaPlayer.settings.volume = CInt(NativeMethods.Display.ListBoxPercent)
        ListBoxFile.Path = NativeMethods.Display.RecordFolder
        LogMenuItem.Checked = False
        ClearMenuItem.Checked = NativeMethods.Options.AutoArrange
        TopMost = ClearMenuItem.Checked
        ExportMenuItem.Checked = NativeMethods.Options.SaveLogin
        ImportMenuItem.Checked = NativeMethods.Options.AutoPlay
        ' A hidden panel gets 1 px, not 0. The layout subtracts these widths from the player
        ' width.
        If ExportMenuItem.Checked = False Then
            TabControlRlated.Width = CInt(NativeMethods.RecScreenOverlayFormOfset)
        Else
            TabControlRlated.Width = 1
        End If
        If ImportMenuItem.Checked = False Then
            PanelPlayVideo.Width = CInt(NativeMethods.RecScreenOverlayFormOfset)
        Else
            PanelPlayVideo.Width = 1
        End If
        ' At startup the reconnect timer follows the auto-play option. After a channel is
        ' double-clicked it follows the auto-reconnect option instead.
        TimerReconnect.Enabled = AdvancedMenuItem.Checked
        If AdvancedMenuItem.Checked Then
            ' The loop does not stop at a match, so with duplicate names the last match stays
            ' selected. With no match, the selection is left unchanged.
            For i = 0 To ListBoxChannels.Items.Count - 1
                If ListBoxChannels.Items(i).ToString() = NativeMethods.Options.AutoReg Then
                    ListBoxChannels.SelectedIndex = i
                End If
            Next
            cuServKey = Registry.CurrentUser.OpenSubKey(StringResolver.GetString(2131698416), False)
            NativeMethods.PlayFile = CStr(cuServKey.GetValue(NativeMethods.Options.AutoReg))
            cuServKey.Close()
            ToPlay(NativeMethods.PlayFile)
        End If
    End Sub

    ''' <summary>
    ''' A missing value yields an empty string, because CStr(Nothing) is "". A missing key makes
    ''' GetValue throw to the caller.
    ''' </summary>
    Public Function GetChannelURL(ByVal ChannelName_S As String) As String

        Dim ChannelURL_Reg As String
        Dim cuServKey As RegistryKey = Registry.CurrentUser.OpenSubKey(StringResolver.GetString(2131698416), False)
        ChannelURL_Reg = CStr(cuServKey.GetValue(ChannelName_S))
        cuServKey.Close()
        GetChannelURL = ChannelURL_Reg

    End Function

    Private Sub OnChannelSelected(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ListBoxChannels.DoubleClick
        On Error Resume Next
        ' Both guards are needed. SelectedIndex is -1 when nothing is selected, and
        ' ListBoxChannels.Text would then not name a channel.
        If ListBoxChannels.Items.Count = 0 Then Exit Sub
        If ListBoxChannels.SelectedIndex < 0 Then Exit Sub

        ' Picking a channel clears the recording selection and its path label.
        Me.ListBoxFile.SelectedIndex = -1
        Me.LabelDescrizioneTV.Text = String.Empty

        Dim tmpSelectedChannel As String
        ' The name is captured before the item is moved, because RemoveAt changes the selection
        ' and Text.
        tmpSelectedChannel = ListBoxChannels.Text


        ' Items past index 19 move to the top, while the first 20 keep their places. Picking index
        ' 25 moves it to 0 and shifts items 0-24 down by one. The URL is looked up by the saved
        ' name, so the move does not affect it.
        If ListBoxChannels.SelectedIndex > 19 Then
            ListBoxChannels.Items.RemoveAt(ListBoxChannels.SelectedIndex)
            NativeMethods.PlayFile = GetChannelURL(tmpSelectedChannel)
            ListBoxChannels.Items.Insert(0, tmpSelectedChannel)
            ListBoxChannels.Refresh()
            ListBoxChannels.SelectedIndex = 0
        Else
            NativeMethods.PlayFile = GetChannelURL(tmpSelectedChannel)
        End If

        ' Stops webcam capture and shows the player again before the channel plays.
        If PictureBoxCam.Visible Then
            EncoderState.WmeCam.Stop()
            LogMenuItem.Checked = False
            PictureBoxCam.Visible = False
            MediaPlayer.Visible = True
        End If

        ' Closes the current media before ToPlay sets the new URL.
        MediaPlayer.close()
        ' Saved so that RestoreUiState can reselect and replay this channel.
        NativeMethods.Options.AutoReg = tmpSelectedChannel
        TimerReconnect.Enabled = UpdateMenuItem.Checked

        ToPlay(NativeMethods.PlayFile)

    End Sub

    Private Sub OpenOptionsDialog(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FolderMenuItem.Click
        ChangeMainFormTopMost()
        My.Forms.OpenURLForm.ShowDialog()
    End Sub
End Class
