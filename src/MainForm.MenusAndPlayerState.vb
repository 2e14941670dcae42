' Handles the main window's menus, camera preview, cursor restriction, player-driven button states
' and side-dependent layout. Menu toggles flip their own check mark and copy it into
' NativeMethods.Options or NativeMethods.Display. The dialog openers call ChangeMainFormTopMost
' before a modal ShowDialog. ToggleEncodingPreview swaps the player for PictureBoxCam and calls
' StartPreview, whose error path undoes that swap. UpdatePlaybackButtons runs on every player
' StatusChange: it stops the recording timers when idle, sets images and Tag values for the
' current playState, then refreshes the status text and speed spinner. LayoutControlsByScreenHalf
' mirrors the panels by the primary-screen half holding the form's centre, and the two Paint
' handlers draw a short line while UnderlineFlag is set.
Imports WMPLib

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    '---------------------------------------------------------------------------------------------------------
    '  CLASS EVENT handlers
    '---------------------------------------------------------------------------------------------------------
    Private Sub ShowRecFileContextMenu(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FileListBoxRecFileList.MouseDown
        ' A right click sets the recordings menu from the selected file.
        If e.Button = MouseButtons.Right Then
            ' The open-folder item.
            m_RecFileList_OpenFolder.Text = UiStrings.RecFileOpenFolderMenuText
            m_RecFileList_OpenFolder.ToolTipText = UiStrings.RecFileOpenFolderMenuTip
            ' With a file selected, the file items are enabled and name it.
            If FileListBoxRecFileList.FileName.Length > 0 Then
                ' All four file items are enabled first, and the extension test below may disable
                ' the split and cut items again, so this order matters.
                m_RecFileList_Rename.Enabled = True
                m_RecFileList_Delete.Enabled = True
                m_RecFileList_AverageSplit.Enabled = True
                m_RecFileList_GetPartOf.Enabled = True
                ' Menu texts are rebuilt on every right-click, so they follow the current
                ' FileListBoxRecFileList.FileName.
                m_RecFileList_Rename.Text = UiStrings.RecFileRenameMenuText & StringResolver.GetString(2131704981) & FileListBoxRecFileList.FileName
                m_RecFileList_Rename.ToolTipText = UiStrings.RecFileRenameMenuTip
                m_RecFileList_Delete.Text = UiStrings.RecFileDeleteMenuText & StringResolver.GetString(2131704981) & FileListBoxRecFileList.FileName
                m_RecFileList_Delete.ToolTipText = UiStrings.RecFileDeleteMenuTip
                ' The extension of the selected file.
                Dim FileExtension As String = FileListBoxRecFileList.FileName
                FileExtension = FileExtension.Substring(FileExtension.Length - 4)
                ' When none of the three matches, the split and cut items are disabled even though
                ' a file is selected.
                If FileExtension.ToUpper = StringResolver.GetString(2131693119) Or FileExtension.ToUpper = StringResolver.GetString(2131693096) Or FileExtension.ToUpper = StringResolver.GetString(2131693093) Then
                    ' Only the extension is upper-cased before it is compared with the three
                    ' resolved strings.
                    m_RecFileList_AverageSplit.Text = UiStrings.RecFileAverageSplitMenuText & StringResolver.GetString(2131704981) & FileListBoxRecFileList.FileName
                    m_RecFileList_AverageSplit.ToolTipText = UiStrings.RecFileAverageSplitMenuTip
                    m_RecFileList_GetPartOf.Text = UiStrings.RecFileGetPartOfMenuText & StringResolver.GetString(2131704981) & FileListBoxRecFileList.FileName
                    m_RecFileList_GetPartOf.ToolTipText = UiStrings.RecFileGetPartOfMenuTip
                Else
                    ' The bare label is written back here because the text may still hold a file
                    ' name from an earlier right-click.
                    m_RecFileList_AverageSplit.Text = UiStrings.RecFileAverageSplitMenuText
                    m_RecFileList_AverageSplit.Enabled = False
                    m_RecFileList_GetPartOf.Text = UiStrings.RecFileGetPartOfMenuText
                    m_RecFileList_GetPartOf.Enabled = False
                End If
            Else
                ' No file selected.
                m_RecFileList_Rename.Text = UiStrings.RecFileRenameMenuText
                ' Same resets as the Else branch above, so no item keeps the name of a file that
                ' is no longer selected.
                m_RecFileList_Delete.Text = UiStrings.RecFileDeleteMenuText
                m_RecFileList_AverageSplit.Text = UiStrings.RecFileAverageSplitMenuText
                m_RecFileList_GetPartOf.Text = UiStrings.RecFileGetPartOfMenuText
                ' With no file selected, every file item is disabled and shows its bare label.
                m_RecFileList_Rename.Enabled = False
                m_RecFileList_Delete.Enabled = False
                m_RecFileList_AverageSplit.Enabled = False
                m_RecFileList_GetPartOf.Enabled = False
            End If

            ' The select-output-folder item.
            m_RecFileList_SelectOutFolder.Text = UiStrings.RecFileSelectOutFolderMenuText
            ' The open-folder and select-output-folder items are refreshed on every right-click
            ' whatever the selection, and this handler never disables them.
            m_RecFileList_SelectOutFolder.ToolTipText = UiStrings.RecFileSelectOutFolderMenuTip
        End If
    End Sub

    Private Sub OpenRecAVFormatDialog(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_M_Rec_AV_Format.Click
        ' ChangeMainFormTopMost runs before ShowDialog. A modal dialog opened while this form is
        ' TopMost could otherwise sit behind it.
        ChangeMainFormTopMost()
        ' RecordFormatKind is set before ShowDialog; the four record-format handlers differ only in
        ' this value.
        UiStrings.RecordFormatKind = StringResolver.GetString(2131693086)
        ' ShowDialog on the My.Forms default instance is modal, so the handler returns only after
        ' RecordFormatForm closes.
        My.Forms.RecordFormatForm.ShowDialog()
    End Sub

    Private Sub ToggleReconnect(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_M_AutoReconnect.Click
        ' Flips the check by hand. The lines after the If read the new value, not the old one.
        If m_M_AutoReconnect.Checked = True Then
            m_M_AutoReconnect.Checked = False
        Else
            m_M_AutoReconnect.Checked = True
        End If
        ' The check is copied to Options.AutoReconnect and also drives TimerReconnect, so that timer runs only
        ' while the item is checked.
        NativeMethods.Options.AutoReconnect = m_M_AutoReconnect.Checked
        ' Enabling TimerReconnect here makes its ticks start as soon as the item is checked, and
        ' unchecking stops them at once.
        TimerReconnect.Enabled = m_M_AutoReconnect.Checked
    End Sub

    Private Sub ToggleAutoPlayLastChannel(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_M_AutoPlayLastChannel.Click
        ' Unlike ToggleReconnect, no timer or control follows this flag in the handler; only
        ' Options.AutoPlayLastChannel changes.
        If m_M_AutoPlayLastChannel.Checked = True Then
            m_M_AutoPlayLastChannel.Checked = False
            ' The check and Options.AutoPlayLastChannel always flip together.
            NativeMethods.Options.AutoPlayLastChannel = False
        Else
            m_M_AutoPlayLastChannel.Checked = True
            NativeMethods.Options.AutoPlayLastChannel = True
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as OpenRecAVFormatDialog. Only the resolved string stored in RecordFormatKind
    ''' differs.
    ''' </summary>
    Private Sub OpenRecACFormatDialog(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_M_Rec_AC_Format.Click
        ChangeMainFormTopMost()
        UiStrings.RecordFormatKind = StringResolver.GetString(2131693069)
        My.Forms.RecordFormatForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same sequence again, with its own resolved RecordFormatKind string.
    ''' </summary>
    Private Sub OpenRecASFormatDialog(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_M_Rec_AS_Format.Click
        ChangeMainFormTopMost()
        UiStrings.RecordFormatKind = StringResolver.GetString(2131693563)
        My.Forms.RecordFormatForm.ShowDialog()
    End Sub

    Private Sub ToggleTopMost(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_M_TopMost.Click
        ' ChangeMainFormTopMost can later clear Me.TopMost while leaving this check and
        ' Options.AlwaysOnTop as they are, so the check records the chosen setting rather than the
        ' current TopMost.
        If m_M_TopMost.Checked = True Then
            m_M_TopMost.Checked = False
            NativeMethods.Options.AlwaysOnTop = False
        Else
            m_M_TopMost.Checked = True
            NativeMethods.Options.AlwaysOnTop = True
        End If
        ' TopMost follows the check, which Options.AlwaysOnTop also records.
        Me.TopMost = m_M_TopMost.Checked
    End Sub

    Private Sub ToggleEncodingPreview(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_M_PreviewCamera.Click
        ' In both branches the check, Display.PreviewCamera and which of the player or
        ' PictureBoxCam is visible change together.
        If m_M_PreviewCamera.Checked = True Then
            m_M_PreviewCamera.Checked = False
            NativeMethods.Display.PreviewCamera = False
            AxWindowsMediaPlayer1.Visible = True
            LabelMediaInfo.Visible = True
            LabelPlayingTime.Visible = True
            PictureBoxCam.Visible = False
            ' Turning the preview off stops EncoderState.WmeCam and shows the player and both labels again.
            EncoderState.WmeCam.Stop()

            ' Each branch passes its own resolved string to ButtonTextAndTip, both with a second
            ' argument of 0.
            ButtonTextAndTip(StringResolver.GetString(2131698673), 0)
        Else
            m_M_PreviewCamera.Checked = True
            NativeMethods.Display.PreviewCamera = True
            AxWindowsMediaPlayer1.Visible = False
            ' Both labels are emptied before being hidden. UpdatePlaybackButtons writes
            ' LabelMediaInfo again on the next player status change.
            LabelMediaInfo.Text = String.Empty
            LabelPlayingTime.Text = String.Empty
            LabelMediaInfo.Visible = False
            LabelPlayingTime.Visible = False
            PictureBoxCam.Visible = True
            ' The player and labels are hidden and the player is closed before StartPreview, which
            ' on failure turns the check and Display.PreviewCamera back off.
            AxWindowsMediaPlayer1.close()
            ButtonTextAndTip(StringResolver.GetString(2131698183), 0)

            ' StartPreview runs last because it sizes and positions PictureBoxCam and binds the
            ' view to its window handle. The box must already be visible and the player closed.
            StartPreview()
        End If
    End Sub

    Private Sub StartPreview()
        ' Any error in the sizing, capture start or view start below jumps to L0. The Exit Sub
        ' before L0 keeps the success path from falling into the handler.
        On Error GoTo L0
        ' The box takes EncoderState.VideoSource4's pixel size, and the centring below is computed
        ' from it.
        PictureBoxCam.Height = EncoderState.VideoSource4.Height
        PictureBoxCam.Width = EncoderState.VideoSource4.Width
        ' Centres the preview over the player area, below the menu bar. A 640x480 player with a
        ' 320x240 preview gives Top = 120 + m_M.Height and Left = 160.
        PictureBoxCam.Top = CInt((AxWindowsMediaPlayer1.Height - PictureBoxCam.Height) / 2) + m_M.Height
        ' CInt rounds halves to even. A 641-wide player with a 320-wide box gives 321 / 2 = 160.5,
        ' which becomes 160. No menu offset is added here because the menu only shifts things
        ' vertically.
        PictureBoxCam.Left = CInt((AxWindowsMediaPlayer1.Width - PictureBoxCam.Width) / 2)
        ' On success UpdateCapturePreview gets the camera source index as a UShort. The error path
        ' below calls it with 9999 instead.
        EncoderState.UpdateCapturePreview(CUShort(EncoderState.CamVideoSourceIndex))
        ' WmeCam is started before the data view is pointed at PictureBoxCam. Both view calls use
        ' DataViewCamIndex.
        EncoderState.WmeCam.Start()

        ' Handle.ToInt32 passes the box's window handle as a 32-bit integer.
        EncoderState.WmeDataViewMovingPicCam.SetViewProperties(EncoderState.DataViewCamIndex, PictureBoxCam.Handle.ToInt32)
        EncoderState.WmeDataViewMovingPicCam.StartView(EncoderState.DataViewCamIndex)
        Exit Sub
L0:
        ' Three specific Err.Number values get their own messages. Any other error shows its
        ' number, a resolved separator and Err.Description.
        Select Case Err.Number
            Case -1072882806
                ' Substring(9) drops the first nine characters of VideoInputDevice before it is
                ' shown in the message.
                MessageBox.Show(EncoderState._profileSettings.VideoInputDevice.Substring(9) & StringResolver.GetString(2131704981) & UiStrings.StartPreviewErrorMessageC00D1B8A, NativeMethods.AppInfo.Title)
            Case -1072889742
                MessageBox.Show(UiStrings.StartPreviewErrorMessageC00D0072, NativeMethods.AppInfo.Title)
            Case -1072882844
                MessageBox.Show(UiStrings.StartPreviewErrorMessageC00D1B64, NativeMethods.AppInfo.Title)
            Case Else
                MessageBox.Show(Err.Number & StringResolver.GetString(2131698785) & Err.Description, NativeMethods.AppInfo.Title)
        End Select
        ' Clears the menu check and Display.PreviewCamera so they again match a visible player.
        m_M_PreviewCamera.Checked = False
        NativeMethods.Display.PreviewCamera = False
        ' Only the player and PictureBoxCam visibility are restored here, not the two labels the
        ' toggle hid.
        AxWindowsMediaPlayer1.Visible = True
        PictureBoxCam.Visible = False
        ' Passes 9999 where the success path passed the camera index.
        EncoderState.UpdateCapturePreview(9999)
    End Sub

    Private Sub OnRestrictMouseTick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerRestricMouse.Tick
        Dim pos As System.Drawing.Point
        ' Cursor.Position is in screen coordinates, the same space SetCursorPos uses below.
        pos = Windows.Forms.Cursor.Position  '現在のカーソルの位置

        ' Bounds are inclusive on all four sides. A cursor inside MouseAreaLeft..MouseAreaRight by
        ' MouseAreaTop..MouseAreaBottom is moved two pixels past the bottom-right corner, e.g.
        ' MouseAreaRight = 100 and MouseAreaBottom = 50 put it at (102, 52).
        If (pos.X >= NativeMethods.MouseAreaLeft And Windows.Forms.Cursor.Position.X <= NativeMethods.MouseAreaRight And _
            Windows.Forms.Cursor.Position.Y >= NativeMethods.MouseAreaTop And Windows.Forms.Cursor.Position.Y <= NativeMethods.MouseAreaBottom) Then
            ' One push per tick. A cursor moved back inside is pushed out again on the next tick,
            ' so the check repeats at TimerRestricMouse's interval.
            NativeMethods.SetCursorPos(NativeMethods.MouseAreaRight + 2, NativeMethods.MouseAreaBottom + 2)
        End If
    End Sub

    Private Sub ToggleRestrictMouseArea(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_M_RestrictMouseAreaOnScreen.Click
        ' This toggle only stores Options.RestrictMouseArea. It neither starts TimerRestricMouse
        ' nor launches the restrict-mouse process.
        If m_M_RestrictMouseAreaOnScreen.Checked = True Then
            m_M_RestrictMouseAreaOnScreen.Checked = False
            NativeMethods.Options.RestrictMouseArea = False
        Else
            m_M_RestrictMouseAreaOnScreen.Checked = True
            NativeMethods.Options.RestrictMouseArea = True
        End If
    End Sub

    Private Sub StopRestrictMouseProcess() '本体停止
        ' With Resume Next, an exception from Kill, such as the process not running, is ignored
        ' and the caller continues normally.
        On Error Resume Next

        _restrictMouseProcess.Kill()

    End Sub

    Private Sub StartRestrictMouseProcess()  '本体再生
        On Error Resume Next
        ' Start errors are ignored the same way, so the caller gets no sign of whether the process
        ' launched.
        _restrictMouseProcess.Start()

    End Sub

    Private Sub UpdatePlaybackButtons(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AxWindowsMediaPlayer1.StatusChange
        ' MediaEnded, Stopped, Ready and Undefined are treated as not receiving. Even then,
        ' nothing is stopped unless the record button shows its not-recording text.
        If AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsMediaEnded Or AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsStopped Or AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsReady Or AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsUndefined Then
            '未受信状態
            If ButtonRecTVCam.Text = UiStrings.TVCamRecNotRecordingText Then
                '録音動作中でない
                TimerRecFileSize.Enabled = False
                ' The timers, Encoder3 and the restrict-mouse process are stopped only when the button
                ' shows TVCamRecNotRecordingText, which the comment marks as not recording.
                EncoderState.Encoder3.Stop()
                ApplyIdleState(2)
                TimerRestricMouse.Enabled = False
                ' Cursor restriction ends together with recording: the timer stops first, then the
                ' process is killed.
                StopRestrictMouseProcess()
            End If
        End If
        ' Duration above zero means media with a known length. A live stream reports 0 and takes
        ' the next block, which sets Tag 1 images and moves LabelProgressTop back to LabelProgressBack.
        If AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsPlaying And AxWindowsMediaPlayer1.currentMedia.duration > 0 Then
            ' Across this handler, Tag follows the image: ButtonPlay is 1 with tx, 2 with ty, 3
            ' with tz; ButtonStop is 1 with ub, 2 with uc; LabelFastReverse is 1 with tq, 2 with
            ' tr or ts; LabelFastForward is 1 with arj, 2 with to or tp.
            ButtonPlay.Image = ButtonImages.ty()
            ButtonPlay.ToolTipText = UiStrings.PlayButtonPausableTip
            ButtonPlay.Tag = 2
            ButtonStop.Image = ButtonImages.uc()
            ButtonStop.Tag = 2
            LabelFastReverse.Image = ButtonImages.tr()
            LabelFastReverse.Tag = 2
            LabelFastForward.Image = ButtonImages.to()
            LabelFastForward.Tag = 2
            ' The speed spinner is enabled only in the playing and scanning states. Every other
            ' state block disables it.
            NumericUpDownPlaySpeed.Enabled = True
            LabelProgressTop.Enabled = True
        End If
        ' Playing with duration 0 gets the same Tag 1 images as the waiting states, yet the speed
        ' spinner and progress label stay enabled.
        If AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsPlaying And AxWindowsMediaPlayer1.currentMedia.duration = 0 Then
            ButtonPlay.Image = ButtonImages.tx()
            ButtonPlay.Tag = 1
            ButtonPlay.ToolTipText = UiStrings.PlayButtonNotPausableTip
            ButtonStop.Image = ButtonImages.uc()
            ButtonStop.Tag = 2
            LabelFastReverse.Image = ButtonImages.tq()
            LabelFastReverse.Tag = 1
            LabelFastForward.Image = ButtonImages.arj()
            LabelFastForward.Tag = 1
            NumericUpDownPlaySpeed.Enabled = True
            LabelProgressTop.Enabled = True
            ' Puts LabelProgressTop back at the start of the LabelProgressBack track.
            LabelProgressTop.Left = LabelProgressBack.Left
        End If
        ' Scan reverse and scan forward differ only in which fast label gets its alternate image:
        ' ts here, tp for forward.
        If AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsScanReverse Then
            ButtonPlay.Image = ButtonImages.ty()
            ButtonPlay.Tag = 2
            ButtonPlay.ToolTipText = UiStrings.PlayButtonPausableTip
            ButtonStop.Image = ButtonImages.uc()
            ButtonStop.Tag = 2
            LabelFastReverse.Image = ButtonImages.ts()
            LabelFastReverse.Tag = 2
            LabelFastForward.Image = ButtonImages.to()
            LabelFastForward.Tag = 2
            NumericUpDownPlaySpeed.Enabled = True
            ' Progress is disabled while scanning but keeps its position. The waiting-type states
            ' also move it back to the start.
            LabelProgressTop.Enabled = False
        End If
        If AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsScanForward Then
            ButtonPlay.Image = ButtonImages.ty()
            ButtonPlay.Tag = 2
            ButtonPlay.ToolTipText = UiStrings.PlayButtonPausableTip
            ButtonStop.Image = ButtonImages.uc()
            ButtonStop.Tag = 2
            LabelFastReverse.Image = ButtonImages.tr()
            LabelFastReverse.Tag = 2
            LabelFastForward.Image = ButtonImages.tp()
            LabelFastForward.Tag = 2
            NumericUpDownPlaySpeed.Enabled = True
            LabelProgressTop.Enabled = False
        End If
        ' Transitioning, Reconnecting and Waiting set identical values in all their blocks.
        If AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsTransitioning Then
            ButtonPlay.Image = ButtonImages.tx()
            ButtonPlay.Tag = 1
            ButtonPlay.ToolTipText = UiStrings.PlayButtonNotPausableTip
            ButtonStop.Image = ButtonImages.uc()
            ButtonStop.Tag = 2
            LabelFastReverse.Image = ButtonImages.tq()
            LabelFastReverse.Tag = 1
            LabelFastForward.Image = ButtonImages.arj()
            LabelFastForward.Tag = 1
            NumericUpDownPlaySpeed.Enabled = False
            LabelPlayingTime.Text = String.Empty
            LabelProgressTop.Enabled = False
            LabelProgressTop.Left = LabelProgressBack.Left
        End If
        If AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsReconnecting Then
            ButtonPlay.Image = ButtonImages.tx()
            ButtonPlay.Tag = 1
            ButtonPlay.ToolTipText = UiStrings.PlayButtonNotPausableTip
            ButtonStop.Image = ButtonImages.uc()
            ButtonStop.Tag = 2
            LabelFastReverse.Image = ButtonImages.tq()
            LabelFastReverse.Tag = 1
            LabelFastForward.Image = ButtonImages.arj()
            LabelFastForward.Tag = 1
            NumericUpDownPlaySpeed.Enabled = False
            LabelPlayingTime.Text = String.Empty
            LabelProgressTop.Enabled = False
            LabelProgressTop.Left = LabelProgressBack.Left
        End If
        If AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsWaiting Then
            ButtonPlay.Image = ButtonImages.tx()
            ButtonPlay.Tag = 1
            ButtonPlay.ToolTipText = UiStrings.PlayButtonNotPausableTip
            ButtonStop.Image = ButtonImages.uc()
            ButtonStop.Tag = 2
            LabelFastReverse.Image = ButtonImages.tq()
            LabelFastReverse.Tag = 1
            LabelFastForward.Image = ButtonImages.arj()
            LabelFastForward.Tag = 1
            NumericUpDownPlaySpeed.Enabled = False
            LabelPlayingTime.Text = String.Empty
            LabelProgressTop.Enabled = False
            LabelProgressTop.Left = LabelProgressBack.Left
        End If
        ' Buffering matches those three except that ButtonPlay takes tz with Tag 3.
        If AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsBuffering Then
            ButtonPlay.Image = ButtonImages.tz()
            ButtonPlay.Tag = 3
            ButtonPlay.ToolTipText = UiStrings.PlayButtonNotPausableTip
            ButtonStop.Image = ButtonImages.uc()
            ButtonStop.Tag = 2
            LabelFastReverse.Image = ButtonImages.tq()
            LabelFastReverse.Tag = 1
            LabelFastForward.Image = ButtonImages.arj()
            LabelFastForward.Tag = 1
            NumericUpDownPlaySpeed.Enabled = False
            LabelPlayingTime.Text = String.Empty
            LabelProgressTop.Enabled = False
            LabelProgressTop.Left = LabelProgressBack.Left
        End If
        ' For Stopped and MediaEnded the idle block above has already run. These blocks then set
        ' tz/3 and ub/1, and a Stopped player is closed at the end.
        If AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsStopped Then
            ButtonPlay.Image = ButtonImages.tz()
            ButtonPlay.Tag = 3
            ButtonPlay.ToolTipText = UiStrings.PlayButtonNotPausableTip
            ButtonStop.Image = ButtonImages.ub()
            ButtonStop.Tag = 1
            LabelFastReverse.Image = ButtonImages.tq()
            LabelFastReverse.Tag = 1
            LabelFastForward.Image = ButtonImages.to()
            LabelFastForward.Tag = 2
            NumericUpDownPlaySpeed.Enabled = False
            LabelPlayingTime.Text = String.Empty
            LabelProgressTop.Enabled = False
            LabelProgressTop.Left = LabelProgressBack.Left
        End If
        ' Identical to the Stopped block. LabelFastForward keeps to with Tag 2 here, while Ready
        ' and Undefined use arj with Tag 1.
        If AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsMediaEnded Then
            ButtonPlay.Image = ButtonImages.tz()
            ButtonPlay.Tag = 3
            ButtonPlay.ToolTipText = UiStrings.PlayButtonNotPausableTip
            ButtonStop.Image = ButtonImages.ub()
            ButtonStop.Tag = 1
            LabelFastReverse.Image = ButtonImages.tq()
            LabelFastReverse.Tag = 1
            LabelFastForward.Image = ButtonImages.to()
            LabelFastForward.Tag = 2
            NumericUpDownPlaySpeed.Enabled = False
            LabelPlayingTime.Text = String.Empty
            LabelProgressTop.Enabled = False
            LabelProgressTop.Left = LabelProgressBack.Left
        End If
        ' Paused leaves LabelPlayingTime's text and LabelProgressTop's position alone, unlike the
        ' stopped and waiting states, so the paused position stays shown.
        If AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsPaused Then
            ButtonPlay.Image = ButtonImages.tz()
            ButtonPlay.Tag = 3
            ButtonPlay.ToolTipText = UiStrings.PlayButtonPausedTip

            ButtonStop.Image = ButtonImages.uc()
            ButtonStop.Tag = 2
            LabelFastReverse.Image = ButtonImages.tr()
            LabelFastReverse.Tag = 2
            LabelFastForward.Image = ButtonImages.to()
            LabelFastForward.Tag = 2
            NumericUpDownPlaySpeed.Enabled = False
            LabelProgressTop.Enabled = False
        End If
        ' Ready matches Stopped except that LabelFastForward takes arj with Tag 1.
        If AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsReady Then
            ButtonPlay.Image = ButtonImages.tz()
            ButtonPlay.Tag = 3
            ButtonPlay.ToolTipText = UiStrings.PlayButtonNotPausableTip
            ButtonStop.Image = ButtonImages.ub()
            ButtonStop.Tag = 1
            LabelFastReverse.Image = ButtonImages.tq()
            LabelFastReverse.Tag = 1
            LabelFastForward.Image = ButtonImages.arj()
            LabelFastForward.Tag = 1
            NumericUpDownPlaySpeed.Enabled = False
            LabelPlayingTime.Text = String.Empty
            LabelProgressTop.Enabled = False
            LabelProgressTop.Left = LabelProgressBack.Left
        End If
        ' Undefined matches Ready except that ButtonPlay takes tx with Tag 1 rather than tz with
        ' Tag 3.
        If AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsUndefined Then
            ButtonPlay.Image = ButtonImages.tx()
            ButtonPlay.Tag = 1
            ButtonPlay.ToolTipText = UiStrings.PlayButtonNotPausableTip
            ButtonStop.Image = ButtonImages.ub()
            ButtonStop.Tag = 1
            LabelFastReverse.Image = ButtonImages.tq()
            LabelFastReverse.Tag = 1
            LabelFastForward.Image = ButtonImages.arj()
            LabelFastForward.Tag = 1
            NumericUpDownPlaySpeed.Enabled = False
            LabelPlayingTime.Text = String.Empty
            LabelProgressTop.Enabled = False
            LabelProgressTop.Left = LabelProgressBack.Left
        End If
        ' Runs after every state block, so when the file at PlayFile is missing the pause and stop
        ' buttons fall back to the tq and arj images with Tag 1, whatever the play state set
        ' above.
        If System.IO.File.Exists(NativeMethods.PlayFile) = False Then
            LabelFastReverse.Image = ButtonImages.tq()
            LabelFastReverse.Tag = 1
            LabelFastForward.Image = ButtonImages.arj()
            LabelFastForward.Tag = 1
        End If
        ' Four spaces precede the player's status text.
        LabelMediaInfo.Text = Space(4) & AxWindowsMediaPlayer1.status
        ' Maps the playback rate to a spinner value centred on zero. Rate 1.0 gives 0, 1.5 gives
        ' 5, 0.5 gives -5 and 2.0 gives 10. The result must lie within the spinner's
        ' Minimum..Maximum, because NumericUpDown.Value rejects values outside it.
        NumericUpDownPlaySpeed.Value = CInt(AxWindowsMediaPlayer1.settings.rate * 10) - 10
        If AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsStopped Then
            ' Stopped is the only state that ends with close. It runs after the status text and
            ' rate have been read from the player.
            AxWindowsMediaPlayer1.close()
        End If
    End Sub

    ''' <summary>
    ''' Saves the current TopMost in MainFormWasTopMost before clearing it, so a dialog opened next is not kept
    ''' under this form.
    ''' </summary>
    Public Sub ChangeMainFormTopMost()
        ' When the form was not TopMost, TopMost is left as is but MainFormWasTopMost is still
        ' overwritten with False, so it reflects only the latest call.
        NativeMethods.MainFormWasTopMost = Me.TopMost
        If NativeMethods.MainFormWasTopMost Then
            Me.TopMost = False
        End If
    End Sub

    Private Sub OpenCameraDeviceDialog(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_M_CameraDevices.Click
        ' Same pattern as the record-format handlers: drop TopMost, then open the camera device
        ' dialog modally.
        ChangeMainFormTopMost()
        My.Forms.CameraDeviceForm.ShowDialog()
    End Sub

    Private Sub LayoutControlsByScreenHalf()
        ' With Resume Next, a failing assignment is skipped and layout carries on with the next
        ' line.
        On Error Resume Next
        ' The form's horizontal centre. For example, Left 100 and Width 800 give 500; on a
        ' 1920-wide primary screen 500 < 960, so the left-half layout is used. Only
        ' PrimaryScreen's width is consulted.
        Dim mainFormFrame As Double = Me.Left + CInt(Me.Width / 2)
        Dim rc As System.Drawing.Rectangle = System.Windows.Forms.Screen.PrimaryScreen.Bounds
        If mainFormFrame < rc.Width / 2 Then
            ' Left half: PanelChannel then PanelRecFile from the left edge, with the player and
            ' PanelButton to their right.
            PanelChannel.Left = 0
            ' For example, a 150-wide PanelChannel and a 200-wide PanelRecFile put the player and
            ' PanelButton at 350.
            PanelRecFile.Left = PanelChannel.Width
            AxWindowsMediaPlayer1.Left = PanelChannel.Width + PanelRecFile.Width
            PanelButton.Left = PanelChannel.Width + PanelRecFile.Width
            PanelAds.Left = 0
            ' A hidden preview box only takes the player width. A visible one is recentred over
            ' the player, offset by PanelButton.Left on this side.
            If PictureBoxCam.Visible = False Then
                PictureBoxCam.Width = AxWindowsMediaPlayer1.Width
            Else
                ' PanelButton.Left equals the player's left edge on this side, so adding it
                ' centres the box over the player.
                PictureBoxCam.Left = PanelButton.Left + CInt((AxWindowsMediaPlayer1.Width - PictureBoxCam.Width) / 2)
            End If
            ' On this side ButtonRecScreen sits at PanelButton's right edge and ButtonRecVoice at
            ' its left. The other branch swaps the two.
            ButtonRecScreen.Left = PanelButton.Width - ButtonRecScreen.Width
            ButtonRecTVCam.Left = CInt((PanelButton.Width - ButtonRecTVCam.Width) / 2)
            ButtonRecVoice.Left = 0
        Else
            ' Right half mirrors it: the player and PanelButton sit at the left edge, and
            ' PanelRecFile and PanelChannel follow the player.
            AxWindowsMediaPlayer1.Left = 0
            PanelButton.Left = 0
            ' PanelAds starts where PanelButton ends. On the left-half side it sits at 0.
            PanelAds.Left = PanelButton.Right
            PanelRecFile.Left = AxWindowsMediaPlayer1.Width
            PanelChannel.Left = AxWindowsMediaPlayer1.Width + PanelRecFile.Width

            If PictureBoxCam.Visible = False Then
                PictureBoxCam.Width = AxWindowsMediaPlayer1.Width
            Else
                ' No offset is needed on this side because the player starts at 0.
                PictureBoxCam.Left = CInt((AxWindowsMediaPlayer1.Width - PictureBoxCam.Width) / 2)

            End If
            ButtonRecScreen.Left = 0
            ButtonRecTVCam.Left = CInt((PanelButton.Width - ButtonRecTVCam.Width) / 2)
            ButtonRecVoice.Left = PanelButton.Width - ButtonRecVoice.Width
        End If

        ' Runs for both sides: LabelPlayingTime is right-aligned in PanelButton, and LabelMediaInfo fills the
        ' width to its left.
        LabelPlayingTime.Left = PanelButton.Left + PanelButton.Width - LabelPlayingTime.Width
        ' Example: PanelButton Left 350, Width 640 and a 100-wide LabelPlayingTime give a label
        ' Left of 890 and a LabelMediaInfo width of 540.
        LabelMediaInfo.Left = PanelButton.Left
        LabelMediaInfo.Width = LabelPlayingTime.Left - PanelButton.Left
    End Sub

    Private Sub ButtonRecScreen_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonRecScreen.Paint
        ' Lines are drawn only while UnderlineFlag is True. Each is horizontal, running from x to x + 9 at
        ' one y.
        If NativeMethods.UnderlineFlag = True Then

            ' A new one-pixel black pen is made on each paint and disposed once the line is drawn.
            Dim p As New Pen(Color.Black, 1)

            ' Which coordinate pair is used depends on whether ButtonRecScreen currently shows ScreenRecLineText.
            If ButtonRecScreen.Text = UiStrings.ScreenRecLineText Then

                ' With ScreenRecLineX = 5 and ScreenRecLineY = 20, the line runs from (5, 20) to
                ' (14, 20) in the button's own coordinates, drawn over its normal rendering.
                e.Graphics.DrawLine(p, UiStrings.ScreenRecLineX, UiStrings.ScreenRecLineY, UiStrings.ScreenRecLineX + 9, UiStrings.ScreenRecLineY)

            Else

                e.Graphics.DrawLine(p, UiStrings.ScreenRecOtherLineX, UiStrings.ScreenRecOtherLineY, UiStrings.ScreenRecOtherLineX + 9, UiStrings.ScreenRecOtherLineY)

            End If
            ' One pen serves both branches, so it is disposed once here.
            p.Dispose()

        End If
    End Sub

    Private Sub ButtonRecTVCam_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonRecTVCam.Paint
        ' Does nothing unless UnderlineFlag is True, as in ButtonRecScreen_Paint.
        If NativeMethods.UnderlineFlag = True Then

            Dim p As New Pen(Color.Black, 1)

            ' Same pattern as ButtonRecScreen_Paint, keyed on ButtonRecTVCam showing TVCamRecLineText.
            If ButtonRecTVCam.Text = UiStrings.TVCamRecLineText Then

                ' Uses the TVCamRecLine coordinates from UiStrings, with the same nine-unit
                ' horizontal span.
                e.Graphics.DrawLine(p, UiStrings.TVCamRecLineX, UiStrings.TVCamRecLineY, UiStrings.TVCamRecLineX + 9, UiStrings.TVCamRecLineY)

            Else

                e.Graphics.DrawLine(p, UiStrings.TVCamRecOtherLineX, UiStrings.TVCamRecOtherLineY, UiStrings.TVCamRecOtherLineX + 9, UiStrings.TVCamRecOtherLineY)

            End If
            ' The pen is disposed after either branch.
            p.Dispose()

        End If
    End Sub
End Class
