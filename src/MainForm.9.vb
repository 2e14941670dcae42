Imports WMPLib

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    '---------------------------------------------------------------------------------------------------------
    '  CLASS EVENT handlers
    '---------------------------------------------------------------------------------------------------------
    Private Sub OnRightClickMenuOpening(ByVal e As Object, ByVal i As System.Windows.Forms.MouseEventArgs) Handles ListBoxFile.MouseDown
        '右クリックでコンテキストメニュー表示、デフォルトログファイルによってメニュー制御
        If i.Button = MouseButtons.Right Then
            '監視ログファイル名、ツールチップ変更
            ScreenshotMenuItem.Text = UiStrings.eh
            ScreenshotMenuItem.ToolTipText = UiStrings.ei
            '監視ログファイルが存在する場合（デフォルトログバインドがある場合）bindログ項目表示
            If ListBoxFile.FileName.Length > 0 Then
                FullscreenMenuItem.Enabled = True
                ToolStripMenuItemFromMe.Enabled = True
                ContextOpenDefEventLogToolStripMenuItem.Enabled = True
                ContextOpenDefEventLogFolderToolStripMenuItem.Enabled = True
                ' Menu texts are rebuilt on every right-click, so they follow the current
                ' LstNotice.FileName.
                FullscreenMenuItem.Text = UiStrings.ej & StringResolver.GetString(2131704981) & ListBoxFile.FileName
                FullscreenMenuItem.ToolTipText = UiStrings.ek
                ToolStripMenuItemFromMe.Text = UiStrings.em & StringResolver.GetString(2131704981) & ListBoxFile.FileName
                ToolStripMenuItemFromMe.ToolTipText = UiStrings.en
                'ログファイル名から拡張子を抜き出し取得
                Dim FileExtension As String = ListBoxFile.FileName
                ' Keeps the last four characters, e.g. "notice.txt" gives ".txt". The ToUpper
                ' below makes the match ignore case on the file name side.
                FileExtension = FileExtension.Substring(FileExtension.Length - 4)
                ' When none of the three matches, the two open items are disabled even though a
                ' log is bound.
                If FileExtension.ToUpper = StringResolver.GetString(2131693119) Or FileExtension.ToUpper = StringResolver.GetString(2131693096) Or FileExtension.ToUpper = StringResolver.GetString(2131693093) Then
                    ContextOpenDefEventLogToolStripMenuItem.Text = UiStrings.ep & StringResolver.GetString(2131704981) & ListBoxFile.FileName
                    ContextOpenDefEventLogToolStripMenuItem.ToolTipText = UiStrings.eq
                    ContextOpenDefEventLogFolderToolStripMenuItem.Text = UiStrings.er & StringResolver.GetString(2131704981) & ListBoxFile.FileName
                    ContextOpenDefEventLogFolderToolStripMenuItem.ToolTipText = UiStrings.es
                Else
                    ContextOpenDefEventLogToolStripMenuItem.Text = UiStrings.ep
                    ContextOpenDefEventLogToolStripMenuItem.Enabled = False
                    ContextOpenDefEventLogFolderToolStripMenuItem.Text = UiStrings.er
                    ContextOpenDefEventLogFolderToolStripMenuItem.Enabled = False
                End If
            Else
                '監視ログファイルがない場合(デフォルトログバインドがない場合）
                FullscreenMenuItem.Text = UiStrings.ej
                ToolStripMenuItemFromMe.Text = UiStrings.em
                ContextOpenDefEventLogToolStripMenuItem.Text = UiStrings.ep
                ContextOpenDefEventLogFolderToolStripMenuItem.Text = UiStrings.er
                ' With no bound log, every log item is disabled and shows its bare label.
                FullscreenMenuItem.Enabled = False
                ToolStripMenuItemFromMe.Enabled = False
                ContextOpenDefEventLogToolStripMenuItem.Enabled = False
                ContextOpenDefEventLogFolderToolStripMenuItem.Enabled = False
            End If

            'ログ観フォルダーを表示,開く
            ContextMenuItem_Refresh.Text = UiStrings.et
            ContextMenuItem_Refresh.ToolTipText = UiStrings.eu
        End If
    End Sub

    Private Sub ShowOptionsDialog(ByVal e As Object, ByVal i As System.EventArgs) Handles ExitMenuItem.Click
        ChangeMainFormTopMost()
        ' gl is set before ShowDialog; the options, about and license handlers differ only in this
        ' value.
        UiStrings.gl = StringResolver.GetString(2131693086)
        My.Forms.RecordFormatForm.ShowDialog()
    End Sub

    Private Sub ToggleReconnect(ByVal e As Object, ByVal i As System.EventArgs) Handles UpdateMenuItem.Click
        If UpdateMenuItem.Checked = True Then
            UpdateMenuItem.Checked = False
        Else
            UpdateMenuItem.Checked = True
        End If
        ' The check is copied to rb.xa and also drives TimerReconnect, so that timer runs only
        ' while the item is checked.
        NativeMethods.Options.ReadyPlay = UpdateMenuItem.Checked
        TimerReconnect.Enabled = UpdateMenuItem.Checked
    End Sub

    Private Sub ToggleSettingB(ByVal e As Object, ByVal i As System.EventArgs) Handles AdvancedMenuItem.Click
        '枠内コントロール表示非表示
        If AdvancedMenuItem.Checked = True Then
            AdvancedMenuItem.Checked = False
            ' The check and rb.xb always flip together.
            NativeMethods.Options.CloseDialog = False
        Else
            AdvancedMenuItem.Checked = True
            NativeMethods.Options.CloseDialog = True
        End If
    End Sub

    Private Sub ShowAboutDialog(ByVal e As Object, ByVal i As System.EventArgs) Handles StopMenuItem.Click
        ChangeMainFormTopMost()
        UiStrings.gl = StringResolver.GetString(2131693069)
        My.Forms.RecordFormatForm.ShowDialog()
    End Sub

    Private Sub ShowLicenseDialog(ByVal e As Object, ByVal i As System.EventArgs) Handles StartMenuItem.Click
        ChangeMainFormTopMost()
        UiStrings.gl = StringResolver.GetString(2131693563)
        My.Forms.RecordFormatForm.ShowDialog()
    End Sub

    Private Sub ToggleTopMost(ByVal e As Object, ByVal i As System.EventArgs) Handles ClearMenuItem.Click
        If ClearMenuItem.Checked = True Then
            ClearMenuItem.Checked = False
            NativeMethods.Options.AutoArrange = False
        Else
            ClearMenuItem.Checked = True
            NativeMethods.Options.AutoArrange = True
        End If
        ' TopMost follows the check, which rb.wx also records.
        Me.TopMost = ClearMenuItem.Checked
    End Sub

    Private Sub ToggleEncodingPreview(ByVal e As Object, ByVal i As System.EventArgs) Handles LogMenuItem.Click
        If LogMenuItem.Checked = True Then
            LogMenuItem.Checked = False
            NativeMethods.Display.AutoRecord = False
            MediaPlayer.Visible = True
            StatusLabel.Visible = True
            ChannelLabel.Visible = True
            PictureBoxCam.Visible = False
            ' Turning the preview off stops sw and shows the player and both labels again.
            EncoderState.WmeCam.Stop()

            ButtonTextAndTip(StringResolver.GetString(2131698673), 0)
        Else
            LogMenuItem.Checked = True
            NativeMethods.Display.AutoRecord = True
            MediaPlayer.Visible = False
            StatusLabel.Text = String.Empty
            ChannelLabel.Text = String.Empty
            StatusLabel.Visible = False
            ChannelLabel.Visible = False
            PictureBoxCam.Visible = True
            ' The player and labels are hidden and the player is closed before StartPreview, which
            ' on failure turns the check and ra.wk back off.
            MediaPlayer.close()
            ButtonTextAndTip(StringResolver.GetString(2131698183), 0)

            StartPreview()
        End If
    End Sub

    Private Sub StartPreview()
        On Error GoTo L0
        ' Any error from here jumps to L0, which reports it and puts the player back in place of
        ' the preview.
        PictureBoxCam.Height = EncoderState.sz.Height
        PictureBoxCam.Width = EncoderState.sz.Width
        ' Centres the preview over the player area, below the menu bar. A 640x480 player with a
        ' 320x240 preview gives Top = 120 + MainMenu.Height and Left = 160.
        PictureBoxCam.Top = CInt((MediaPlayer.Height - PictureBoxCam.Height) / 2) + MainMenu.Height
        PictureBoxCam.Left = CInt((MediaPlayer.Width - PictureBoxCam.Width) / 2)
        EncoderState.UpdateCapturePreview(CUShort(EncoderState.registryInt02))
        EncoderState.WmeCam.Start()

        ' The view properties take the picture box handle and are set before StartView, after the
        ' box has been sized above.
        EncoderState.WmeDataViewMovingPicCam.SetViewProperties(EncoderState.DataViewCamIndex, PictureBoxCam.Handle.ToInt32)
        EncoderState.WmeDataViewMovingPicCam.StartView(EncoderState.DataViewCamIndex)
        Exit Sub
L0:
        ' Three encoder error numbers get their own message; any other shows the number and
        ' description from Err.
        Select Case Err.Number
            Case -1072882806
                MessageBox.Show(EncoderState._profileSettings.VideoInputDevice.Substring(9) & StringResolver.GetString(2131704981) & UiStrings.bi, NativeMethods.AppInfo.Title)
            Case -1072889742
                MessageBox.Show(UiStrings.bj, NativeMethods.AppInfo.Title)
            Case -1072882844
                MessageBox.Show(UiStrings.bk, NativeMethods.AppInfo.Title)
            Case Else
                MessageBox.Show(Err.Number & StringResolver.GetString(2131698785) & Err.Description, NativeMethods.AppInfo.Title)
        End Select
        ' Clears the menu check and ra.wk so they again match a visible player.
        LogMenuItem.Checked = False
        NativeMethods.Display.AutoRecord = False
        MediaPlayer.Visible = True
        PictureBoxCam.Visible = False
        EncoderState.UpdateCapturePreview(9999)
    End Sub

    Private Sub HandleCursorHover(ByVal e As Object, ByVal i As System.EventArgs) Handles StatusTimer.Tick
        Dim pos As System.Drawing.Point
        pos = Windows.Forms.Cursor.Position  '現在のカーソルの位置

        ' Bounds are inclusive on all four sides. A cursor inside qh..qj by qk..qm is moved two
        ' pixels past the bottom-right corner, e.g. qj=100 and qm=50 put it at (102, 52).
        If (pos.X >= NativeMethods.MIDLE_responLeft And Windows.Forms.Cursor.Position.X <= NativeMethods.MIDLE_responRight And _
            Windows.Forms.Cursor.Position.Y >= NativeMethods.MIDLE_responUp And Windows.Forms.Cursor.Position.Y <= NativeMethods.MIDLE_responDown) Then
            NativeMethods.SetCursorPos(NativeMethods.MIDLE_responRight + 2, NativeMethods.MIDLE_responDown + 2)
        End If
    End Sub

    Private Sub ToggleSettingC(ByVal e As Object, ByVal i As System.EventArgs) Handles ThemeMenuItem.Click
        If ThemeMenuItem.Checked = True Then
            ThemeMenuItem.Checked = False
            NativeMethods.Options.DisplayInBlack = False
        Else
            ThemeMenuItem.Checked = True
            NativeMethods.Options.DisplayInBlack = True
        End If
    End Sub

    Private Sub StopProcess() '本体停止
        ' Errors are swallowed, e.g. Kill on a process that has already exited or was never
        ' started.
        On Error Resume Next

        _encoderProcess.Kill()

    End Sub

    Private Sub StartProcess()  '本体再生
        ' Start errors are ignored as well; the caller gets no sign that the process failed to
        ' start.
        On Error Resume Next
        _encoderProcess.Start()

    End Sub

    Private Sub UpdatePlaybackButtons(ByVal e As System.Object, ByVal i As System.EventArgs) Handles MediaPlayer.StatusChange
        ' These are separate If statements, not ElseIf, so for an idle state both this step and
        ' that state's own block below run.
        If MediaPlayer.playState = WMPPlayState.wmppsMediaEnded Or MediaPlayer.playState = WMPPlayState.wmppsStopped Or MediaPlayer.playState = WMPPlayState.wmppsReady Or MediaPlayer.playState = WMPPlayState.wmppsUndefined Then
            '未受信状態
            If btnRequestTorrent_esci.Text = UiStrings.df Then
                '録音動作中でない
                TimerRecFileSize.Enabled = False
                ' Timers, sk and the encoder process are stopped only when the record label shows
                ' df, which the comment marks as not recording.
                EncoderState.Encoder3.Stop()
                ApplyIdleState(2)
                StatusTimer.Enabled = False
                StopProcess()
            End If
        End If
        ' Duration above zero means media with a known length. A live stream reports 0 and takes
        ' the next block, which sets Tag 1 images and moves TextCnt back to LC1.
        If MediaPlayer.playState = WMPPlayState.wmppsPlaying And MediaPlayer.currentMedia.duration > 0 Then
            ClearReStart.Image = ButtonImages.ty()
            ClearReStart.ToolTipText = UiStrings.ez
            ' Each Tag is set together with its image; keep the pair in step when changing either.
            ClearReStart.Tag = 2
            ClearPlayPos.Image = ButtonImages.uc()
            ClearPlayPos.Tag = 2
            ClearPause.Image = ButtonImages.tr()
            ClearPause.Tag = 2
            ClearStop.Image = ButtonImages.to()
            ClearStop.Tag = 2
            UsersUpDown.Enabled = True
            LabelVersioneAggiornamentoRecente.Enabled = True
        End If
        If MediaPlayer.playState = WMPPlayState.wmppsPlaying And MediaPlayer.currentMedia.duration = 0 Then
            ClearReStart.Image = ButtonImages.tx()
            ClearReStart.Tag = 1
            ClearReStart.ToolTipText = UiStrings.ey
            ClearPlayPos.Image = ButtonImages.uc()
            ClearPlayPos.Tag = 2
            ClearPause.Image = ButtonImages.tq()
            ClearPause.Tag = 1
            ClearStop.Image = ButtonImages.arj()
            ClearStop.Tag = 1
            UsersUpDown.Enabled = True
            LabelVersioneAggiornamentoRecente.Enabled = True
            LabelVersioneAggiornamentoRecente.Left = btnInfoMostraPanel1.Left
        End If
        If MediaPlayer.playState = WMPPlayState.wmppsScanReverse Then
            ClearReStart.Image = ButtonImages.ty()
            ClearReStart.Tag = 2
            ClearReStart.ToolTipText = UiStrings.ez
            ClearPlayPos.Image = ButtonImages.uc()
            ClearPlayPos.Tag = 2
            ClearPause.Image = ButtonImages.ts()
            ClearPause.Tag = 2
            ClearStop.Image = ButtonImages.to()
            ClearStop.Tag = 2
            UsersUpDown.Enabled = True
            LabelVersioneAggiornamentoRecente.Enabled = False
        End If
        If MediaPlayer.playState = WMPPlayState.wmppsScanForward Then
            ClearReStart.Image = ButtonImages.ty()
            ClearReStart.Tag = 2
            ClearReStart.ToolTipText = UiStrings.ez
            ClearPlayPos.Image = ButtonImages.uc()
            ClearPlayPos.Tag = 2
            ClearPause.Image = ButtonImages.tr()
            ClearPause.Tag = 2
            ClearStop.Image = ButtonImages.tp()
            ClearStop.Tag = 2
            UsersUpDown.Enabled = True
            LabelVersioneAggiornamentoRecente.Enabled = False
        End If
        If MediaPlayer.playState = WMPPlayState.wmppsTransitioning Then
            ClearReStart.Image = ButtonImages.tx()
            ClearReStart.Tag = 1
            ClearReStart.ToolTipText = UiStrings.ey
            ClearPlayPos.Image = ButtonImages.uc()
            ClearPlayPos.Tag = 2
            ClearPause.Image = ButtonImages.tq()
            ClearPause.Tag = 1
            ClearStop.Image = ButtonImages.arj()
            ClearStop.Tag = 1
            UsersUpDown.Enabled = False
            ChannelLabel.Text = String.Empty
            LabelVersioneAggiornamentoRecente.Enabled = False
            LabelVersioneAggiornamentoRecente.Left = btnInfoMostraPanel1.Left
        End If
        If MediaPlayer.playState = WMPPlayState.wmppsReconnecting Then
            ClearReStart.Image = ButtonImages.tx()
            ClearReStart.Tag = 1
            ClearReStart.ToolTipText = UiStrings.ey
            ClearPlayPos.Image = ButtonImages.uc()
            ClearPlayPos.Tag = 2
            ClearPause.Image = ButtonImages.tq()
            ClearPause.Tag = 1
            ClearStop.Image = ButtonImages.arj()
            ClearStop.Tag = 1
            UsersUpDown.Enabled = False
            ChannelLabel.Text = String.Empty
            LabelVersioneAggiornamentoRecente.Enabled = False
            LabelVersioneAggiornamentoRecente.Left = btnInfoMostraPanel1.Left
        End If
        If MediaPlayer.playState = WMPPlayState.wmppsWaiting Then
            ClearReStart.Image = ButtonImages.tx()
            ClearReStart.Tag = 1
            ClearReStart.ToolTipText = UiStrings.ey
            ClearPlayPos.Image = ButtonImages.uc()
            ClearPlayPos.Tag = 2
            ClearPause.Image = ButtonImages.tq()
            ClearPause.Tag = 1
            ClearStop.Image = ButtonImages.arj()
            ClearStop.Tag = 1
            UsersUpDown.Enabled = False
            ChannelLabel.Text = String.Empty
            LabelVersioneAggiornamentoRecente.Enabled = False
            LabelVersioneAggiornamentoRecente.Left = btnInfoMostraPanel1.Left
        End If
        If MediaPlayer.playState = WMPPlayState.wmppsBuffering Then
            ClearReStart.Image = ButtonImages.tz()
            ClearReStart.Tag = 3
            ClearReStart.ToolTipText = UiStrings.ey
            ClearPlayPos.Image = ButtonImages.uc()
            ClearPlayPos.Tag = 2
            ClearPause.Image = ButtonImages.tq()
            ClearPause.Tag = 1
            ClearStop.Image = ButtonImages.arj()
            ClearStop.Tag = 1
            UsersUpDown.Enabled = False
            ChannelLabel.Text = String.Empty
            LabelVersioneAggiornamentoRecente.Enabled = False
            LabelVersioneAggiornamentoRecente.Left = btnInfoMostraPanel1.Left
        End If
        If MediaPlayer.playState = WMPPlayState.wmppsStopped Then
            ClearReStart.Image = ButtonImages.tz()
            ClearReStart.Tag = 3
            ClearReStart.ToolTipText = UiStrings.ey
            ClearPlayPos.Image = ButtonImages.ub()
            ClearPlayPos.Tag = 1
            ClearPause.Image = ButtonImages.tq()
            ClearPause.Tag = 1
            ClearStop.Image = ButtonImages.to()
            ClearStop.Tag = 2
            UsersUpDown.Enabled = False
            ChannelLabel.Text = String.Empty
            LabelVersioneAggiornamentoRecente.Enabled = False
            LabelVersioneAggiornamentoRecente.Left = btnInfoMostraPanel1.Left
        End If
        If MediaPlayer.playState = WMPPlayState.wmppsMediaEnded Then
            ClearReStart.Image = ButtonImages.tz()
            ClearReStart.Tag = 3
            ClearReStart.ToolTipText = UiStrings.ey
            ClearPlayPos.Image = ButtonImages.ub()
            ClearPlayPos.Tag = 1
            ClearPause.Image = ButtonImages.tq()
            ClearPause.Tag = 1
            ClearStop.Image = ButtonImages.to()
            ClearStop.Tag = 2
            UsersUpDown.Enabled = False
            ChannelLabel.Text = String.Empty
            LabelVersioneAggiornamentoRecente.Enabled = False
            LabelVersioneAggiornamentoRecente.Left = btnInfoMostraPanel1.Left
        End If
        If MediaPlayer.playState = WMPPlayState.wmppsPaused Then
            ClearReStart.Image = ButtonImages.tz()
            ClearReStart.Tag = 3
            ClearReStart.ToolTipText = UiStrings.fa

            ClearPlayPos.Image = ButtonImages.uc()
            ClearPlayPos.Tag = 2
            ClearPause.Image = ButtonImages.tr()
            ClearPause.Tag = 2
            ClearStop.Image = ButtonImages.to()
            ClearStop.Tag = 2
            UsersUpDown.Enabled = False
            LabelVersioneAggiornamentoRecente.Enabled = False
        End If
        If MediaPlayer.playState = WMPPlayState.wmppsReady Then
            ClearReStart.Image = ButtonImages.tz()
            ClearReStart.Tag = 3
            ClearReStart.ToolTipText = UiStrings.ey
            ClearPlayPos.Image = ButtonImages.ub()
            ClearPlayPos.Tag = 1
            ClearPause.Image = ButtonImages.tq()
            ClearPause.Tag = 1
            ClearStop.Image = ButtonImages.arj()
            ClearStop.Tag = 1
            UsersUpDown.Enabled = False
            ChannelLabel.Text = String.Empty
            LabelVersioneAggiornamentoRecente.Enabled = False
            LabelVersioneAggiornamentoRecente.Left = btnInfoMostraPanel1.Left
        End If
        If MediaPlayer.playState = WMPPlayState.wmppsUndefined Then
            ClearReStart.Image = ButtonImages.tx()
            ClearReStart.Tag = 1
            ClearReStart.ToolTipText = UiStrings.ey
            ClearPlayPos.Image = ButtonImages.ub()
            ClearPlayPos.Tag = 1
            ClearPause.Image = ButtonImages.tq()
            ClearPause.Tag = 1
            ClearStop.Image = ButtonImages.arj()
            ClearStop.Tag = 1
            UsersUpDown.Enabled = False
            ChannelLabel.Text = String.Empty
            LabelVersioneAggiornamentoRecente.Enabled = False
            LabelVersioneAggiornamentoRecente.Left = btnInfoMostraPanel1.Left
        End If
        ' Runs after every state block, so when the file at qs is missing the pause and stop
        ' buttons fall back to the tq and arj images with Tag 1, whatever the play state set
        ' above.
        If System.IO.File.Exists(NativeMethods.PlayFile) = False Then
            ClearPause.Image = ButtonImages.tq()
            ClearPause.Tag = 1
            ClearStop.Image = ButtonImages.arj()
            ClearStop.Tag = 1
        End If
        ' The status text is read before the close below runs for a stopped player.
        StatusLabel.Text = Space(4) & MediaPlayer.status
        ' Maps the play rate onto the bar around zero: rate 1.0 gives 0, 1.5 gives 5 and 0.5 gives
        ' -5.
        UsersUpDown.Value = CInt(MediaPlayer.settings.rate * 10) - 10
        If MediaPlayer.playState = WMPPlayState.wmppsStopped Then
            MediaPlayer.close()
        End If
    End Sub

    ''' <summary>
    ''' Saves the current TopMost in qa before clearing it, so a dialog opened next is not kept
    ''' under this form.
    ''' </summary>
    Public Sub ChangeMainFormTopMost()
        NativeMethods.qa = Me.TopMost
        If NativeMethods.qa Then
            Me.TopMost = False
        End If
    End Sub

    Private Sub ShowOptionsPanel(ByVal e As Object, ByVal i As System.EventArgs) Handles RecordMenuItem.Click
        ChangeMainFormTopMost()
        My.Forms.CameraDeviceForm.ShowDialog()
    End Sub

    Private Sub LayoutControlsByScreenHalf()
        ' A failing layout step is skipped and the following lines still run.
        On Error Resume Next
        ' Horizontal centre of the form. For example, Left 600 and Width 400 give 800, which on a
        ' 1920-wide primary screen is below 960 and picks the left-side layout.
        Dim mainFormFrame As Double = Me.Left + CInt(Me.Width / 2)
        Dim rc As System.Drawing.Rectangle = System.Windows.Forms.Screen.PrimaryScreen.Bounds
        If mainFormFrame < rc.Width / 2 Then
            ' Left half: Panel3 then Panel2 from the left edge, with the player and Panel1 to
            ' their right.
            TabControlRlated.Left = 0
            PanelPlayVideo.Left = TabControlRlated.Width
            MediaPlayer.Left = TabControlRlated.Width + PanelPlayVideo.Width
            PanelSliderRewind.Left = TabControlRlated.Width + PanelPlayVideo.Width
            PanelBroadcast.Left = 0
            ' A hidden preview box only takes the player width. A visible one is recentred over
            ' the player, offset by Panel1.Left on this side.
            If PictureBoxCam.Visible = False Then
                PictureBoxCam.Width = MediaPlayer.Width
            Else
                PictureBoxCam.Left = PanelSliderRewind.Left + CInt((MediaPlayer.Width - PictureBoxCam.Width) / 2)
            End If
            ToolStripButtonPausePlay.Left = PanelSliderRewind.Width - ToolStripButtonPausePlay.Width
            btnRequestTorrent_esci.Left = CInt((PanelSliderRewind.Width - btnRequestTorrent_esci.Width) / 2)
            ToolStripButtonPlay.Left = 0
        Else
            ' Right half mirrors it: the player and Panel1 sit at the left edge, and Panel2 and
            ' Panel3 follow the player.
            MediaPlayer.Left = 0
            PanelSliderRewind.Left = 0
            PanelBroadcast.Left = PanelSliderRewind.Right
            PanelPlayVideo.Left = MediaPlayer.Width
            TabControlRlated.Left = MediaPlayer.Width + PanelPlayVideo.Width

            If PictureBoxCam.Visible = False Then
                PictureBoxCam.Width = MediaPlayer.Width
            Else
                PictureBoxCam.Left = CInt((MediaPlayer.Width - PictureBoxCam.Width) / 2)

            End If
            ToolStripButtonPausePlay.Left = 0
            btnRequestTorrent_esci.Left = CInt((PanelSliderRewind.Width - btnRequestTorrent_esci.Width) / 2)
            ToolStripButtonPlay.Left = PanelSliderRewind.Width - ToolStripButtonPlay.Width
        End If

        ' Runs for both sides: ChannelLabel is right-aligned in Panel1, and StatusLabel fills the
        ' width to its left.
        ChannelLabel.Left = PanelSliderRewind.Left + PanelSliderRewind.Width - ChannelLabel.Width
        StatusLabel.Left = PanelSliderRewind.Left
        StatusLabel.Width = ChannelLabel.Left - PanelSliderRewind.Left
    End Sub

    Private Sub DrawSeparatorLine(ByVal e As Object, ByVal i As System.Windows.Forms.PaintEventArgs) Handles ToolStripButtonPausePlay.Paint
        ' Lines are drawn only while qo is True. Each is horizontal, running from x to x + 9 at
        ' one y.
        If NativeMethods.qo = True Then

            Dim p As New Pen(Color.Black, 1)

            ' Which coordinate pair is used depends on whether CmdExit currently shows cv.
            If ToolStripButtonPausePlay.Text = UiStrings.cv Then

                i.Graphics.DrawLine(p, UiStrings.cz, UiStrings.da, UiStrings.cz + 9, UiStrings.da)

            Else

                i.Graphics.DrawLine(p, UiStrings.db, UiStrings.dc, UiStrings.db + 9, UiStrings.dc)

            End If
            p.Dispose()

        End If
    End Sub

    Private Sub DrawSecondarySeparator(ByVal e As Object, ByVal i As System.Windows.Forms.PaintEventArgs) Handles btnRequestTorrent_esci.Paint
        If NativeMethods.qo = True Then

            Dim p As New Pen(Color.Black, 1)

            ' Same pattern as DrawSeparatorLine, keyed on RecordStatusLabel showing dd.
            If btnRequestTorrent_esci.Text = UiStrings.dd Then

                i.Graphics.DrawLine(p, UiStrings.dh, UiStrings.di, UiStrings.dh + 9, UiStrings.di)

            Else

                i.Graphics.DrawLine(p, UiStrings.dj, UiStrings.dk, UiStrings.dj + 9, UiStrings.dk)

            End If
            p.Dispose()

        End If
    End Sub
End Class
