' Runs the media player panel of the main form and the controls around it. Volume and seek sliders
' built from picture boxes and labels turn pixel positions into the Windows Media Player control's
' volume and position, and timers push the player's rate, elapsed time, progress and media tags
' back into the controls. Button Tag values gate the play, pause, stop and scan actions.
' ApplyRecordingState and ApplyIdleState lock and unlock control groups for one recording mode and
' must be called in pairs with the same mode, sharing the _elapsedWatch stopwatch and the size
' fields. PlaceBesideRect uses the rectangle and edge tests to slide the form sideways off a
' rectangle. A one-shot update timer deletes four files and loads a page whose build number
' decides whether the new-version link appears.
Imports System.IO
Imports WMPLib

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "字段"
    '音量调节是否按下
    '音量调节按下的时候鼠标位置
    '进度调节是否按下
    '进度调节按下的时候鼠标位置
    '状态事件
    '状态事件变量
    '状态事件文本
    '最小尺寸
    '最大尺寸
    '运行状态
#End Region

#Region "自定义函数过程"



    Private Sub ButtonRecVoice_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonRecVoice.Paint
        If NativeMethods.UnderlineFlag Then

            ' A new pen is made on each paint and disposed once the line is drawn.
            Dim sgPen As New Pen(Color.Black, 1)
            ' The marker is a horizontal line from X to X + 9, placed by which text the voice
            ' record button shows.
            If Me.ButtonRecVoice.Text = UiStrings.VoiceRecLineText Then

                e.Graphics.DrawLine(sgPen, UiStrings.VoiceRecLineX, UiStrings.VoiceRecLineY, UiStrings.VoiceRecLineX + 9, UiStrings.VoiceRecLineY)

            Else

                e.Graphics.DrawLine(sgPen, UiStrings.VoiceRecOtherLineX, UiStrings.VoiceRecOtherLineY, UiStrings.VoiceRecOtherLineX + 9, UiStrings.VoiceRecOtherLineY)
            End If
            sgPen.Dispose()

        End If
    End Sub

    Private Sub OnToolStripItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
    End Sub
    '音量调节
    Private Sub VolumeSliderMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxVolumeTop.MouseDown
        ' The grab point is kept in thumb coordinates, and VolumeSliderMouseMove measures every
        ' move against it.
        Me._isVolumeDragging = True
        Me._volumeDragStart = e.Location
    End Sub

    Private Sub VolumeSliderMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxVolumeTop.MouseUp
        Me._isVolumeDragging = False
        ' The thumb's X is kept within 90 to 140, so (X - 90) * 2 gives a volume from 0 to 100;
        ' for example, X = 115 gives 50.
        AxWindowsMediaPlayer1.settings.volume = (Me.PictureBoxVolumeTop.Location.X - 90) * 2
    End Sub

    Private Sub VolumeSliderMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxVolumeTop.MouseMove
        If Me._isVolumeDragging Then
            ' e.X is relative to the thumb, which moves with the mouse, so deltaX is how far the
            ' pointer has drifted from the grab point; a positive value moves the thumb left.
            Dim deltaX As Integer = Me._volumeDragStart.X - e.X
            Dim deltaY As Integer

            ' The thumb moves only while it sits strictly between 89 and 141, and the next two
            ' checks clamp an overshoot. For example, X = 139 with deltaX = -5 moves to 144, which
            ' is then set to 140. deltaY keeps its default of 0, so Y does not change.
            If Me.PictureBoxVolumeTop.Location.X > 89 And Me.PictureBoxVolumeTop.Location.X < 141 Then
                Me.PictureBoxVolumeTop.Location = New Point(Me.PictureBoxVolumeTop.Location.X - deltaX, Me.PictureBoxVolumeTop.Location.Y - deltaY)
            End If
            If Me.PictureBoxVolumeTop.Location.X <= 89 Then
                Me.PictureBoxVolumeTop.Location = New Point(90, Me.PictureBoxVolumeTop.Location.Y - deltaY)
            End If
            If Me.PictureBoxVolumeTop.Location.X >= 141 Then
                Me.PictureBoxVolumeTop.Location = New Point(140, Me.PictureBoxVolumeTop.Location.Y - deltaY)
            End If
        End If
    End Sub
    '关闭
    Private Sub StopPlaybackClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonStop.Click

        ' Stop works only when Tag is 2. It closes the player, clears the shared auto-reconnect
        ' option and sets Tag to 1, so later clicks do nothing until Tag is set to 2 again.
        If Me.ButtonStop.Tag = 2 Then
            Me.AxWindowsMediaPlayer1.close()
            NativeMethods.Options.AutoReconnect = False
            Me.ButtonStop.Tag = 1
        End If

    End Sub
    '静音
    Private Sub MuteButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonMute.Click
        ' The tooltip text holds the mute state. Muting sets the volume to 0 but leaves the thumb
        ' where it is, so unmuting can restore the old volume from the thumb position with the
        ' same formula as the slider.
        If ButtonMute.ToolTipText = UiStrings.MuteTip Then
            ButtonMute.ToolTipText = UiStrings.UnmuteTip
            ButtonMute.Image = ButtonImages.VolumeUpImage()
            Me.AxWindowsMediaPlayer1.settings.volume = 0
        Else
            ButtonMute.ToolTipText = UiStrings.MuteTip
            ButtonMute.Image = ButtonImages.NoVoiceImage()
            Me.AxWindowsMediaPlayer1.settings.volume = (Me.PictureBoxVolumeTop.Location.X - 90) * 2
        End If
    End Sub


    Private Sub PlayPauseClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPlay.Click
        ' Tag 2 pauses and Tag 3 resumes. Resuming also turns auto-reconnect and its timer on or
        ' off to match m_M_AutoReconnect.
        Select Case Me.ButtonPlay.Tag
            Case 2
                ' Any Tag value other than 2 or 3 makes the click do nothing.
                Me.AxWindowsMediaPlayer1.Ctlcontrols.pause()
            Case 3
                NativeMethods.Options.AutoReconnect = Me.m_M_AutoReconnect.Checked
                Me.TimerReconnect.Enabled = Me.m_M_AutoReconnect.Checked
                Me.AxWindowsMediaPlayer1.Ctlcontrols.play()
        End Select
    End Sub

    Private Sub VolumeTrackMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabelVolumeBack.MouseDown
        ' Pressing the track always shows the unmuted look, because the click that follows sets a
        ' volume from the new thumb position.
        Me.ButtonMute.Image = ButtonImages.NoVoiceImage()
        Me.ButtonMute.ToolTipText = UiStrings.MuteTip
        ' e.X is relative to LabelVolumeBack, so the panel's X is added to place the thumb in form
        ' coordinates. The volume itself changes on click or mouse up.
        Me.PictureBoxVolumeTop.Location = New Point(e.X + Me.LabelVolumeBack.Location.X, Me.PictureBoxVolumeTop.Location.Y)
    End Sub

    Private Sub VolumeSliderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabelVolumeBack.MouseClick
        ' MouseClick comes after MouseDown on the track, so the thumb has already moved to the
        ' click point and the volume follows it.
        Me.AxWindowsMediaPlayer1.settings.volume = (Me.PictureBoxVolumeTop.Location.X - 90) * 2
    End Sub

    Private Sub PlaybackRateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDownPlaySpeed.ValueChanged
        ' Any error while setting the rate jumps to ResetRate, which puts the rate back to 1 and
        ' leaves LabelPlaySpeed unchanged.
        On Error GoTo ResetRate
        If Me.NumericUpDownPlaySpeed.Value = 0 Then
            Me.AxWindowsMediaPlayer1.settings.rate = 1
        Else
            ' Each step of the control is a tenth of normal speed; for example, 5 gives rate 1.5
            ' and -5 gives 0.5. Zero is handled above as exactly 1.
            Me.AxWindowsMediaPlayer1.settings.rate = 1 + Me.NumericUpDownPlaySpeed.Value / 10
        End If
        ' The label shows the step value, not the rate.
        Me.LabelPlaySpeed.Text = CStr(Me.NumericUpDownPlaySpeed.Value)
        Return

ResetRate:
        Me.AxWindowsMediaPlayer1.settings.rate = 1
    End Sub

    Private Sub UpdateProgressTick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerPlaying.Tick
        ' This reverses the mapping in PlaybackRateChanged, but only while playing and for rates
        ' 0.1 to 1.9, which are steps -9 to 9. For example, rate 1.5 gives 15 - 10 = 5.
        If Me.AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsPlaying AndAlso (Me.AxWindowsMediaPlayer1.settings.rate >= 0.1 And Me.AxWindowsMediaPlayer1.settings.rate <= 1.9) Then
            ' Setting Value raises PlaybackRateChanged only when the value actually changes, and
            ' that handler then writes the same rate back.
            Me.NumericUpDownPlaySpeed.Value = CInt(Me.AxWindowsMediaPlayer1.settings.rate * 10) - 10
        End If
        ' The time and thumb are refreshed while playing, paused or scanning in either direction,
        ' and frozen in any other state.
        If Me.AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsPlaying Or Me.AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsPaused Or Me.AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsScanReverse Or Me.AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsScanForward Then
            ' CLng rounds the position to whole seconds before it is formatted.
            Me.LabelPlayingTime.Text = FormatTimecode(CLng(Me.AxWindowsMediaPlayer1.Ctlcontrols.currentPosition))
            ' The duration check prevents division by zero when the media has no known length. For
            ' example, width 200, position 30 s and duration 120 s place the thumb 50 pixels into
            ' the track.
            If Me.AxWindowsMediaPlayer1.currentMedia.duration > 0 Then
                Me.LabelProgressTop.Left = LabelProgressBack.Left + CInt(LabelProgressBack.Width * Me.AxWindowsMediaPlayer1.Ctlcontrols.currentPosition / Me.AxWindowsMediaPlayer1.currentMedia.duration)
            End If
        End If
    End Sub

    Private Sub RewindMouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelFastReverse.MouseEnter
        ' Tag 2 marks the scan labels as active. Hover images appear only then.
        If Me.LabelFastReverse.Tag = 2 Then
            LabelFastReverse.Image = ButtonImages.FastReverseHoverImage()
        End If
    End Sub

    Private Sub RewindMouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelFastReverse.MouseLeave
        ' Leaving keeps the hover image while reverse scanning is running, so the image also shows
        ' that the scan is active.
        If Me.LabelFastReverse.Tag = 2 AndAlso Me.AxWindowsMediaPlayer1.playState <> WMPPlayState.wmppsScanReverse Then
            LabelFastReverse.Image = ButtonImages.FastReverseImage()
        End If
    End Sub

    Private Sub ForwardMouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelFastForward.MouseLeave
        ' Same rule as RewindMouseLeave, for forward scanning.
        If Me.LabelFastForward.Tag = 2 AndAlso Me.AxWindowsMediaPlayer1.playState <> WMPPlayState.wmppsScanForward Then
            LabelFastForward.Image = ButtonImages.FastForwardImage()
        End If
    End Sub

    Private Sub ForwardMouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelFastForward.MouseEnter
        If Me.LabelFastForward.Tag = 2 Then
            LabelFastForward.Image = ButtonImages.FastForwardHoverImage()
        End If
    End Sub

    '快退

    Private Sub RewindClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelFastReverse.Click
        If Me.LabelFastReverse.Tag = 2 Then
            Me.AxWindowsMediaPlayer1.Ctlcontrols.fastReverse()
        End If
    End Sub
    '快进
    Private Sub ForwardClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelFastForward.Click
        If Me.LabelFastForward.Tag = 2 Then
            Me.AxWindowsMediaPlayer1.Ctlcontrols.fastForward()
        End If
    End Sub


    Private Sub SeekThumbMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabelProgressTop.MouseDown
        ' Dragging works the same way as the volume thumb, with the start point in thumb
        ' coordinates.
        Me._isSeekDragging = True
        Me._seekDragStart = e.Location
    End Sub

    Private Sub SeekSliderMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabelProgressTop.MouseUp
        On Error Resume Next
        ' The flag is cleared before the seek, so a failing seek, whose error is ignored, still
        ' ends the drag.
        Me._isSeekDragging = False
        ' The position is duration * thumb offset / track width; for example, duration 120 s,
        ' offset 50 and width 200 give 30 s.
        Me.AxWindowsMediaPlayer1.Ctlcontrols.currentPosition = (Me.AxWindowsMediaPlayer1.currentMedia.duration * (Me.LabelProgressTop.Left - LabelProgressBack.Left)) / LabelProgressBack.Width
    End Sub

    Private Sub SeekSliderMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabelProgressTop.MouseMove

        If Me._isSeekDragging Then
            Dim deltaX As Integer = Me._seekDragStart.X - e.X
            ' The thumb follows the drag and is then limited to LabelProgressBack.Left through
            ' LabelProgressBack.Left + LabelProgressBack.Width.
            If Me.LabelProgressTop.Left >= LabelProgressBack.Left And Me.LabelProgressTop.Left <= LabelProgressBack.Left + LabelProgressBack.Width Then
                Me.LabelProgressTop.Location = New Point(Me.LabelProgressTop.Location.X - deltaX, Me.LabelProgressTop.Location.Y)
            End If
            If Me.LabelProgressTop.Left < LabelProgressBack.Left Then Me.LabelProgressTop.Left = LabelProgressBack.Left
            If Me.LabelProgressTop.Left > LabelProgressBack.Left + LabelProgressBack.Width Then Me.LabelProgressTop.Left = LabelProgressBack.Left + LabelProgressBack.Width
        End If
    End Sub

    Private Sub SeekSliderMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabelProgressBack.MouseDown
        ' Any error leaves the thumb where it is and exits without a message.
        On Error GoTo ErrorExit
        If AxWindowsMediaPlayer1.currentMedia.duration > 0 Then
            ' e.X is relative to LabelProgressBack, so the track's Left is added to place the
            ' thumb in form coordinates.
            Me.LabelProgressTop.Left = e.X + LabelProgressBack.Left
        End If
        Return

ErrorExit:

    End Sub

    Private Sub SeekBarClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabelProgressBack.MouseClick
        On Error Resume Next
        ' MouseClick follows the MouseDown handler that already moved the thumb to the click
        ' point, so this seeks there with the same formula as SeekSliderMouseUp.
        Me.AxWindowsMediaPlayer1.Ctlcontrols.currentPosition = (Me.AxWindowsMediaPlayer1.currentMedia.duration * (Me.LabelProgressTop.Left - LabelProgressBack.Left)) / LabelProgressBack.Width
    End Sub

#End Region

#Region "引用事件"

    '状态事件显示
    Private Sub CycleMediaInfoTick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerMediaInfo.Tick
        ' Errors are ignored, and the label only rotates while the player is playing.
        On Error Resume Next
        If AxWindowsMediaPlayer1.playState <> WMPPlayState.wmppsPlaying Then Exit Sub


        ' _mediaInfoNames must hold at least 8 entries (0 to 7). Each tick shows the first non-empty
        ' item from the current index and saves the next index. If all remaining items are empty,
        ' the index goes back to 0 for the next tick.
        If _mediaInfoIndex > 7 Then _mediaInfoIndex = 0

        For index As UShort = _mediaInfoIndex To 7

            ' _currentMediaInfo is shared form state that holds the last tag value read.
            _currentMediaInfo = String.Empty
            _currentMediaInfo = Me.AxWindowsMediaPlayer1.currentMedia.getItemInfo(CStr(_mediaInfoNames(index)))
            If _currentMediaInfo.Length > 0 Then
                ' Four spaces are put before the text. For example, if item 3 is empty and item 4
                ' has text, item 4 is shown and the next tick starts at 5.
                Me.LabelMediaInfo.Text = Space(4) + _currentMediaInfo
                _mediaInfoIndex = index + 1
                Exit Sub
            End If

        Next
        ' Reached only when every item from the start index to 7 was empty.
        _mediaInfoIndex = 0

    End Sub

    Private Sub NoOpEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' minutes, hours and days first hold whole totals and are then reduced by Mod, while
    ''' totalSeconds keeps only the leftover seconds.
    ''' For 3725 seconds: minutes = 62, hours = 1, days = 0; after the Mod steps the
    ''' parts are 5 s, 2 min, 1 h, 0 days.
    ''' </summary>
    Private Function FormatTimecode(ByVal totalSeconds As Double) As String
        Dim minutes As Double
        Dim hours As Double
        Dim days As Double
        minutes = Fix(totalSeconds / 60)
        hours = Fix(minutes / 60)
        days = Fix(hours / 24)
        totalSeconds = totalSeconds Mod 60
        minutes = minutes Mod 60
        hours = hours Mod 24

        Dim secondResult As String
        Dim minuteResult As String
        Dim hourResult As String
        Dim dayResult As String

        ' Values below 10 get the string from StringResolver.GetString(2131697767) in front. The
        ' string from 2131701409 follows days, hours and minutes but not seconds. The parts are
        ' joined as days, hours, minutes, seconds.
        If totalSeconds < 10 Then
            secondResult = StringResolver.GetString(2131697767) & totalSeconds
        Else
            secondResult = totalSeconds

        End If

        If minutes < 10 Then
            minuteResult = StringResolver.GetString(2131697767) & minutes & StringResolver.GetString(2131701409)
        Else
            minuteResult = minutes & StringResolver.GetString(2131701409)
        End If

        If hours < 10 Then
            hourResult = StringResolver.GetString(2131697767) & hours
        Else
            hourResult = hours
        End If
        hourResult = hourResult & StringResolver.GetString(2131701409)

        If days < 10 Then
            dayResult = StringResolver.GetString(2131697767) & days
        Else
            dayResult = days
        End If

        ' If the day part is still shorter than three characters after the first padding step, the
        ' same prefix is added again.
        If dayResult.Length < 3 Then
            dayResult = StringResolver.GetString(2131697767) & dayResult

        End If

        dayResult = dayResult & StringResolver.GetString(2131701409)

        Return dayResult & hourResult & minuteResult & secondResult


    End Function


    Private Sub ApplyRecordingState(ByVal RecordMode As UShort)

        ' Both start paths create a new _elapsedWatch. The first starts BufferTimer when the
        ' UiStrings check holds and the file size limit is 0 or at least MaxIntValue. Otherwise,
        ' any positive limit starts TimerLimitedUserDefinition.
        If UiStrings.MaxIntValue < UiStrings.DefaultBufferSize And (NativeMethods.RecordSettings.FileSize = 0 Or CLng(NativeMethods.RecordSettings.FileSize) >= UiStrings.MaxIntValue) Then
            _elapsedWatch = New Stopwatch
            _elapsedWatch.Start()
            Me.BufferTimer.Enabled = True
        Else

            If CLng(NativeMethods.RecordSettings.FileSize) > 0 Then
                _elapsedWatch = New Stopwatch
                _elapsedWatch.Start()
                Me.TimerLimitedUserDefinition.Enabled = True
            End If
        End If

        ' RecordMode 1 to 4 (voice, TV, screen, camera) selects which control group is locked. ApplyIdleState with the same
        ' value reverses it, so both must be called with matching numbers.
        Select Case RecordMode
            Case 1
                Me.ButtonRecVoice.BackColor = Color.Red
                ButtonTextAndTip(StringResolver.GetString(2131698664), 1)
                Me.ButtonRecScreen.BackColor = Color.White
                Me.ButtonRecScreen.Enabled = False
                Me.ButtonRecTVCam.BackColor = Color.White
                Me.ButtonRecTVCam.Enabled = False
                Me.m_M_RecordingDevices.Enabled = False
                Me.m_M_Rec_A_Format.Enabled = False
            Case 2
                ' TV recording pins the form on top, turns off the m_M menu and the window
                ' buttons, and freezes the size by setting the minimum and maximum size to the
                ' current size.
                Me.m_M.Enabled = False
                Me.TopMost = True
                Me.ButtonRecTVCam.BackColor = Color.Red
                ButtonTextAndTip(StringResolver.GetString(2131698673), 1)
                Me.ButtonRecScreen.BackColor = Color.White
                Me.ButtonRecScreen.Enabled = False
                Me.ButtonRecVoice.BackColor = Color.White
                Me.ButtonRecVoice.Enabled = False
                Me.ListBoxChannels.Enabled = False
                Me.FileListBoxRecFileList.Enabled = False
                Me.MinimizeBox = False
                Me.MaximizeBox = False
                Me.ControlBox = False
                NativeMethods.RecordAllowed = False
                _minimumSize.Height = Me.Height
                _minimumSize.Width = Me.Width
                Me.MinimumSize = _minimumSize
                _maximumSize.Height = Me.Height
                _maximumSize.Width = Me.Width
                Me.MaximumSize = _maximumSize
                NativeMethods.RecordAllowed = False
            Case 3
                Me.ButtonRecScreen.BackColor = Color.Red
                ButtonTextAndTip(StringResolver.GetString(2131698660), 1)
                ' Screen recording mutes the player the same way MuteButtonClick does and disables
                ' every volume control, so the volume cannot be changed until ApplyIdleState runs.
                Me.ButtonMute.Image = ButtonImages.VolumeUpImage()
                Me.ButtonMute.ToolTipText = UiStrings.UnmuteTip
                Me.AxWindowsMediaPlayer1.settings.volume = 0
                Me.ButtonRecVoice.BackColor = Color.White
                Me.ButtonRecVoice.Enabled = False
                Me.ButtonRecTVCam.BackColor = Color.White
                Me.ButtonRecTVCam.Enabled = False
                Me.m_M_RecordingDevices.Enabled = False
                Me.m_M_Rec_AS_Format.Enabled = False
                Me.ButtonMute.Enabled = False
                Me.PictureBoxVolumeTop.Enabled = False
                Me.LabelVolumeBack.Enabled = False
                Me.Text = NativeMethods.AppInfo.Title & StringResolver.GetString(2131693546) & NativeMethods.AppInfo.Edition
            Case 4
                Me.ButtonRecTVCam.BackColor = Color.Red
                ButtonTextAndTip(StringResolver.GetString(2131698183), 1)
                Me.ButtonRecScreen.BackColor = Color.White
                Me.ButtonRecScreen.Enabled = False
                Me.ButtonRecVoice.BackColor = Color.White
                Me.ButtonRecVoice.Enabled = False
                Me.ListBoxChannels.Enabled = False
                Me.FileListBoxRecFileList.Enabled = False
                Me.m_M_Open.Enabled = False
                Me.m_M_OpenURL.Enabled = False
                Me.m_M_PreviewCamera.Enabled = False
                Me.m_M_InputDevices.Enabled = False
                Me.m_M_Rec_AC_Format.Enabled = False
        End Select

        ' This timer is switched on for every RecordMode value, including values outside 1 to 4.
        Me.TimerRecFileSize.Enabled = True
    End Sub
    Private Sub ApplyIdleState(ByVal RecordMode As UShort)

        ' Stops the timer that ApplyRecordingState started and drops the stopwatch. _elapsedWatch
        ' must exist when this condition holds, because Stop is called on it directly.
        If UiStrings.MaxIntValue < UiStrings.DefaultBufferSize Or CLng(NativeMethods.RecordSettings.FileSize) > 0 Then
            _elapsedWatch.Stop()
            _elapsedWatch = Nothing
            Me.BufferTimer.Enabled = False
            Me.TimerLimitedUserDefinition.Enabled = False

        End If
        Select Case RecordMode
            Case 1
                Me.ButtonRecVoice.BackColor = Color.LightGray

                ButtonTextAndTip(StringResolver.GetString(2131698664), 0)

                Me.ButtonRecScreen.BackColor = Color.SeaGreen
                Me.ButtonRecScreen.Enabled = True
                Me.ButtonRecTVCam.BackColor = Color.CornflowerBlue
                Me.ButtonRecTVCam.Enabled = True
                Me.m_M_RecordingDevices.Enabled = True
                Me.m_M_Rec_A_Format.Enabled = True
            Case 2

                Me.ButtonRecTVCam.BackColor = Color.CornflowerBlue
                ButtonTextAndTip(StringResolver.GetString(2131698673), 0)
                Me.m_M.Enabled = True
                ' TopMost is cleared only if the user has not asked for it through m_M_TopMost.
                If Not Me.m_M_TopMost.Checked Then Me.TopMost = False

                Me.ButtonRecScreen.BackColor = Color.SeaGreen
                Me.ButtonRecScreen.Enabled = True
                Me.ButtonRecVoice.BackColor = Color.LightGray
                Me.ButtonRecVoice.Enabled = True
                Me.ListBoxChannels.Enabled = True
                Me.FileListBoxRecFileList.Enabled = True
                Me.MinimizeBox = True
                Me.MaximizeBox = True
                Me.ControlBox = True
                ' A zero Size for MinimumSize and MaximumSize removes the limits that case 2 of
                ' ApplyRecordingState set.
                _minimumSize.Height = 0
                _minimumSize.Width = 0
                Me.MinimumSize = _minimumSize
                _maximumSize.Height = 0
                _maximumSize.Width = 0
                Me.MaximumSize = _maximumSize
                NativeMethods.RecordAllowed = True
            Case 3
                Me.ButtonRecScreen.BackColor = Color.SeaGreen
                ButtonTextAndTip(StringResolver.GetString(2131698660), 0)
                Me.ButtonMute.Image = ButtonImages.NoVoiceImage()
                Me.ButtonMute.ToolTipText = UiStrings.MuteTip
                ' The volume comes back from the thumb position, the same way unmuting works.
                Me.AxWindowsMediaPlayer1.settings.volume = (Me.PictureBoxVolumeTop.Location.X - 90) * 2
                Me.ButtonRecVoice.BackColor = Color.LightGray
                Me.ButtonRecVoice.Enabled = True
                Me.ButtonRecTVCam.BackColor = Color.CornflowerBlue
                Me.ButtonRecTVCam.Enabled = True
                Me.m_M_RecordingDevices.Enabled = True
                Me.m_M_Rec_AS_Format.Enabled = True
                Me.ButtonMute.Enabled = True
                Me.PictureBoxVolumeTop.Enabled = True
                Me.LabelVolumeBack.Enabled = True
                Me.WindowState = FormWindowState.Normal

                ' If the restored window hangs off the primary screen, it is snapped to the
                ' nearest side edge and the nearest top or bottom edge, chosen by which half of
                ' the screen its centre is in. For example, screen width 1920, form width 400 and
                ' Left 1700 give centre 1900, which is more than 960, so Left becomes 1520.
                If Me.Left < 0 Or Me.Top < 0 Or Me.Bottom > Screen.PrimaryScreen.WorkingArea.Height Or Me.Right > Screen.PrimaryScreen.Bounds.Width Then
                    If Me.Left + CInt(Me.Width / 2) > CInt(Screen.PrimaryScreen.Bounds.Width / 2) Then
                        Me.Left = Screen.PrimaryScreen.Bounds.Width - Me.Width

                    Else
                        Me.Left = 0
                    End If
                    If Me.Top + CInt(Me.Height / 2) > CInt(Screen.PrimaryScreen.Bounds.Height / 2) Then
                        Me.Top = Screen.PrimaryScreen.Bounds.Height - Me.Height

                    Else
                        Me.Top = 0

                    End If

                End If

                Me.TopMost = True
                ' The final TopMost value always follows m_M_TopMost.
                Me.TopMost = Me.m_M_TopMost.Checked
                Me.Text = NativeMethods.AppInfo.Title
            Case 4
                Me.ButtonRecTVCam.BackColor = Color.CornflowerBlue
                ButtonTextAndTip(StringResolver.GetString(2131698183), 0)
                Me.ButtonRecScreen.BackColor = Color.SeaGreen
                Me.ButtonRecScreen.Enabled = True
                Me.ButtonRecVoice.BackColor = Color.LightGray
                Me.ButtonRecVoice.Enabled = True
                Me.ListBoxChannels.Enabled = True
                Me.FileListBoxRecFileList.Enabled = True
                Me.m_M_Open.Enabled = True
                Me.m_M_OpenURL.Enabled = True
                Me.m_M_PreviewCamera.Enabled = True
                Me.m_M_InputDevices.Enabled = True
                Me.m_M_Rec_AC_Format.Enabled = True


        End Select

        ' Turned off for every RecordMode value, matching ApplyRecordingState.
        Me.TimerRecFileSize.Enabled = False

    End Sub

    ''' <summary>
    ''' The rectangle is given as its top, left, height and width.
    ''' Every branch moves only Me.Left: 10 pixels right of the rectangle when its centre x is in
    ''' the left half of the primary screen, otherwise 10 pixels left of it.
    ''' </summary>
    Private Sub PlaceBesideRect(ByVal RectTop As Integer, ByVal RectLeft As Integer, ByVal RectHeight As Integer, ByVal RectWidth As Integer)

        ' The tests run in order: window inside the rectangle, window covering the rectangle, then
        ' eight edge crossings. The first match moves the form, and if none matches the form stays
        ' where it is.
        If IsWindowInsideRect(RectTop, RectLeft, RectHeight, RectWidth) Then
            ' RectWidth / 2 is evaluated before the addition, so this compares the rectangle's centre
            ' x with half the screen width.
            If RectLeft + RectWidth / 2 < Screen.PrimaryScreen.Bounds.Width / 2 Then
                ' For example, on a 1920-pixel screen a rectangle at left 100 with width 400 has
                ' its centre at 300, so the form moves to Left 510.
                Me.Left = RectLeft + RectWidth + 10
                Return
            End If
            Me.Left = RectLeft - Me.Width - 10
            Return
        End If

        If WindowEnclosesRect(RectTop, RectLeft, RectHeight, RectWidth) Then
            If RectLeft + RectWidth / 2 < Screen.PrimaryScreen.Bounds.Width / 2 Then
                Me.Left = RectLeft + RectWidth + 10
                Return
            End If
            Me.Left = RectLeft - Me.Width - 10
            Return
        End If

        ' The rectangle's top edge crosses the window's right side.
        If EdgesCross(RectLeft, RectTop, RectLeft + RectWidth, RectTop, Me.Right, Me.Top, Me.Right, Me.Bottom) Then
            If RectLeft + RectWidth / 2 < Screen.PrimaryScreen.Bounds.Width / 2 Then
                Me.Left = RectLeft + RectWidth + 10
                Return
            End If
            Me.Left = RectLeft - Me.Width - 10
            Return
        End If

        ' The rectangle's top edge crosses the window's left side.
        If EdgesCross(RectLeft, RectTop, RectLeft + RectWidth, RectTop, Me.Left, Me.Top, Me.Left, Me.Bottom) Then
            If RectLeft + RectWidth / 2 < Screen.PrimaryScreen.Bounds.Width / 2 Then
                Me.Left = RectLeft + RectWidth + 10
                Return
            End If
            Me.Left = RectLeft - Me.Width - 10
            Return
        End If

        ' The rectangle's bottom edge crosses the window's right side.
        If EdgesCross(RectLeft, RectTop + RectHeight, RectLeft + RectWidth, RectTop + RectHeight, Me.Right, Me.Top, Me.Right, Me.Bottom) Then
            If RectLeft + RectWidth / 2 < Screen.PrimaryScreen.Bounds.Width / 2 Then
                Me.Left = RectLeft + RectWidth + 10
                Return
            End If
            Me.Left = RectLeft - Me.Width - 10
            Return
        End If

        ' The rectangle's bottom edge crosses the window's left side.
        If EdgesCross(RectLeft, RectTop + RectHeight, RectLeft + RectWidth, RectTop + RectHeight, Me.Left, Me.Top, Me.Left, Me.Bottom) Then
            If RectLeft + RectWidth / 2 < Screen.PrimaryScreen.Bounds.Width / 2 Then
                Me.Left = RectLeft + RectWidth + 10
                Return
            End If
            Me.Left = RectLeft - Me.Width - 10
            Return
        End If

        ' The window's top edge crosses the rectangle's left side.
        If EdgesCross(Me.Left, Me.Top, Me.Right, Me.Top, RectLeft, RectTop, RectLeft, RectTop + RectHeight) Then
            If RectLeft + RectWidth / 2 < Screen.PrimaryScreen.Bounds.Width / 2 Then
                Me.Left = RectLeft + RectWidth + 10
                Return
            End If
            Me.Left = RectLeft - Me.Width - 10
            Return
        End If

        ' The window's bottom edge crosses the rectangle's left side.
        If EdgesCross(Me.Left, Me.Bottom, Me.Right, Me.Bottom, RectLeft, RectTop, RectLeft, RectTop + RectHeight) Then
            If RectLeft + RectWidth / 2 < Screen.PrimaryScreen.Bounds.Width / 2 Then
                Me.Left = RectLeft + RectWidth + 10
                Return
            End If
            Me.Left = RectLeft - Me.Width - 10
            Return
        End If

        ' The window's top edge crosses the rectangle's right side.
        If EdgesCross(Me.Left, Me.Top, Me.Right, Me.Top, RectLeft + RectWidth, RectTop, RectLeft + RectWidth, RectTop + RectHeight) Then
            If RectLeft + RectWidth / 2 < Screen.PrimaryScreen.Bounds.Width / 2 Then
                Me.Left = RectLeft + RectWidth + 10
                Return
            End If
            Me.Left = RectLeft - Me.Width - 10
            Return
        End If

        ' The window's bottom edge crosses the rectangle's right side.
        If EdgesCross(Me.Left, Me.Bottom, Me.Right, Me.Bottom, RectLeft + RectWidth, RectTop, RectLeft + RectWidth, RectTop + RectHeight) Then
            If RectLeft + RectWidth / 2 < Screen.PrimaryScreen.Bounds.Width / 2 Then
                Me.Left = RectLeft + RectWidth + 10
                Return
            End If
            Me.Left = RectLeft - Me.Width - 10
            Return
        End If


    End Sub

    ''' <summary>
    ''' The rectangle is given as its top, left, height and width. The result is True only when
    ''' the whole window lies inside that rectangle, edges included.
    ''' </summary>
    Private Function IsWindowInsideRect(ByVal RectTop As Integer, ByVal RectLeft As Integer, ByVal RectHeight As Integer, ByVal RectWidth As Integer) As Boolean
        Dim flag As Boolean
        If Me.Left >= RectLeft And Me.Left + Me.Width <= RectLeft + RectWidth And Me.Top >= RectTop And Me.Top + Me.Height <= RectTop + RectHeight Then
            flag = True
            Return flag
        End If
        flag = False
        Return flag
    End Function

    ''' <summary>
    ''' Same parameters as IsWindowInsideRect. The result is True when the window covers the
    ''' whole rectangle, edges included.
    ''' </summary>
    Private Function WindowEnclosesRect(ByVal RectTop As Integer, ByVal RectLeft As Integer, ByVal RectHeight As Integer, ByVal RectWidth As Integer) As Boolean
        Dim flag As Boolean
        If Me.Left <= RectLeft And Me.Left + Me.Width >= RectLeft + RectWidth And Me.Top <= RectTop And Me.Top + Me.Height >= RectTop + RectHeight Then
            flag = True
            Return flag
        End If
        flag = False
        Return flag
    End Function

    ''' <summary>
    ''' Uses the same test and returns the same result as WindowEnclosesRect for the same
    ''' parameters.
    ''' </summary>
    Private Function WindowEnclosesRectAlt(ByVal RectTop As Integer, ByVal RectLeft As Integer, ByVal RectHeight As Integer, ByVal RectWidth As Integer) As Boolean
        Dim flag As Boolean
        If Me.Left <= RectLeft And Me.Left + Me.Width >= RectLeft + RectWidth And Me.Top <= RectTop And Me.Top + Me.Height >= RectTop + RectHeight Then
            flag = True
            Return flag
        End If
        flag = False
        Return flag
    End Function

    ''' <summary>
    ''' True when the horizontal edge and the vertical line cross: the line's x lies within the edge's
    ''' x range and the edge's y within the line's y range, ends included.
    ''' </summary>
    Private Function EdgesCross(ByVal EdgeStartX As Integer, ByVal EdgeStartY As Integer, ByVal EdgeEndX As Integer, ByVal EdgeEndY As Integer, ByVal LineStartX As Integer, ByVal LineStartY As Integer, ByVal LineEndX As Integer, ByVal LineEndY As Integer) As Boolean
        Dim flag As Boolean = False
        ' The edge must run left to right and the line top to bottom, and every call in
        ' PlaceBesideRect passes them that way. For example, edge (100,50)-(500,50) and line
        ' (300,0)-(300,200) cross, so the result is True.
        If EdgeStartX <= LineStartX And EdgeEndX >= LineEndX And EdgeStartY >= LineStartY And EdgeEndY <= LineEndY Then
            flag = True
        End If
        Return flag
    End Function


    ''' <summary>
    ''' Each delete ignores its own failure, so a missing file does not stop the update check. The
    ''' page result is handled in OnUpdateCheckCompleted.
    ''' </summary>
    Private Sub OnCheckUpdateTick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerCheckUpdate.Tick
        On Error Resume Next
        File.Delete(NativeMethods.AppInfo.AppPath & StringResolver.GetString(2131700590))
        File.Delete(NativeMethods.AppInfo.AppPath & StringResolver.GetString(2131693538))
        File.Delete(NativeMethods.AppInfo.AppPath & StringResolver.GetString(2131693517))
        File.Delete(NativeMethods.AppInfo.AppPath & StringResolver.GetString(2131700612))

        ' The timer turns itself off, so each time it is enabled the check runs once.
        Me.TimerCheckUpdate.Enabled = False
        Me.WebBrowserUpdate.Navigate(UiStrings.UpdateCheckUrl)

    End Sub
    Private Sub OnUpdateCheckCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowserUpdate.DocumentCompleted
        On Error GoTo ErrorExit
        Dim htmlResult As String = Me.WebBrowserUpdate.DocumentText
        ' The page text is searched for the marker string from StringResolver, and the build
        ' number is read from the 8 characters starting 16 past the marker's start.
        Dim originPoint As Integer = htmlResult.IndexOf(StringResolver.GetString(2131693495))

        If originPoint >= 0 Then
            htmlResult = htmlResult.Substring(originPoint + 16, 8)
            ' A page too short, a non-numeric value, or a negative value that does not fit
            ' UInteger raises an error. That error jumps to ErrorExit and changes nothing.
            Dim webBuildNumber As UInteger = CInt(htmlResult)
            If webBuildNumber > NativeMethods.AppInfo.BuildNumber Then
                ' A newer build shows the link in place of PictureBoxOS and WebBrowserAds.
                Me.LinkLabelNewVersion.Visible = True
                Me.PictureBoxOS.Visible = False
                Me.WebBrowserAds.Visible = False
            End If
        End If
        Return

ErrorExit:

    End Sub

    Private Sub OpenLinkLabelClick(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelNewVersion.LinkClicked
        ' This is the same UiStrings check used in ApplyRecordingState, and it chooses which page
        ' Process.Start opens.
        If UiStrings.MaxIntValue < UiStrings.DefaultBufferSize Then
            Diagnostics.Process.Start(UiStrings.BuyPageUrl)
        Else
            Diagnostics.Process.Start(UiStrings.DownloadPageUrl)
        End If

    End Sub
#End Region

End Class
