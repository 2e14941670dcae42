' Starts and stops a recording from ButtonRecTVCam in one of two modes, chosen by which view is
' showing. With the camera preview shown and the player hidden, StartCamRecording or the stop
' branch restarts the camera encoder and reattaches its preview to PictureBoxCam. Otherwise the
' media playing in AxWindowsMediaPlayer1 is recorded: the handler derives _captureWidth and
' _captureHeight from the profile's TVRecFormat. NudgeWindowUntilReady then applies that size and
' retries StartCroppedRecording, moving the window a pixel after each failure through
' NudgeRecordArea. The button text is the state flag: while it equals UiStrings.TVCamRecIdleText a
' click starts recording, otherwise it stops it.
Option Strict On
Option Explicit On

Imports System.IO
Imports WMPLib

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each click either starts or stops, never both. The source-value checks run first, so with no
    ''' source chosen the user is only offered the help page and no encoder state changes.
    ''' </summary>
    Private Sub ToggleTVCamRecording(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonRecTVCam.Click
        Dim heightSav As Integer
        Dim widthSav As Integer
        ' The camera branch needs both conditions, player hidden and camera preview visible; any
        ' other combination falls to the media-player branch.
        If AxWindowsMediaPlayer1.Visible = False And PictureBoxCam.Visible Then
            If EncoderState.CamVideoSourceValue = 0 Then
                ' A Yes answer opens UiStrings.NoVideoSourceHelpUrl through Process.Start; No just
                ' returns.
                If MessageBox.Show(UiStrings.NoVideoSourceMessage, NativeMethods.AppInfo.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then Process.Start(UiStrings.NoVideoSourceHelpUrl)
            Else
                If ButtonRecTVCam.Text = UiStrings.TVCamRecIdleText Then
                    StartCamRecording()
                Else
                    ' Otherwise the camera encoder is stopped, prepared again and restarted. As in
                    ' StartCamRecording, the preview is attached after Start.
                    EncoderState.WmeCam.Stop()
                    EncoderState.UpdateCapturePreview(9998)
                    EncoderState.WmeCam.Start()
                    '---
                    EncoderState.WmeDataViewMovingPicCam.SetViewProperties(EncoderState.DataViewCamIndex, PictureBoxCam.Handle.ToInt32())
                    EncoderState.WmeDataViewMovingPicCam.StartView(EncoderState.DataViewCamIndex)
                    ' Pairs with ApplyRecordingState(4) in StartCamRecording, using the same
                    ' argument on the way back to idle.
                    ApplyIdleState(4)
                End If
            End If
        Else
            ' Here the gate is PBarAudioSourceValue; zero gives the same prompt and help link as
            ' the camera branch.
            If EncoderState.PBarAudioSourceValue = 0 Then
                If MessageBox.Show(UiStrings.NoVideoSourceMessage, NativeMethods.AppInfo.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then Process.Start(UiStrings.NoVideoSourceHelpUrl)
            Else
                ' These guards exit without a message when there is no play file or the player is
                ' undefined, stopped or ready. They sit before the start/stop split, so a click
                ' while recording also does nothing in those player states.
                If NativeMethods.PlayFile.Length = 0 Then Exit Sub
                If AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsUndefined Then Exit Sub
                If AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsStopped Then Exit Sub
                If AxWindowsMediaPlayer1.playState = WMPLib.WMPPlayState.wmppsReady Then Exit Sub
                ' A source with zero or negative height or width is rejected, because every size
                ' case below copies or scales these values.
                If AxWindowsMediaPlayer1.currentMedia.imageSourceHeight <= 0 Or AxWindowsMediaPlayer1.currentMedia.imageSourceWidth <= 0 Then Exit Sub
                ' -------------- GET AND SET WIDTH ETC -----------------------
                If ButtonRecTVCam.Text = UiStrings.TVCamRecIdleText Then
                    ' Leaving maximized while keeping the same height and width and moving to the
                    ' screen corner gives a normal window, whose Top and Left the pixel moves in
                    ' NudgeWindowUntilReady and NudgeRecordArea can then shift.
                    If Me.WindowState = FormWindowState.Maximized Then
                        heightSav = Me.Height
                        widthSav = Me.Width
                        Me.WindowState = FormWindowState.Normal
                        Me.Height = heightSav
                        Me.Width = widthSav
                        Me.Top = 0
                        Me.Left = 0
                    End If
                    ' These two fields start as the source height and width;
                    ' the full-size case below starts from them.
                    _videoHeight = AxWindowsMediaPlayer1.currentMedia.imageSourceHeight
                    _videoWidth = AxWindowsMediaPlayer1.currentMedia.imageSourceWidth
                    ' Each Case lists several format strings that share one size. The first two
                    ' groups scale the source and keep video and capture sizes equal; a 720x576
                    ' source gives 360x288 for halves and 540x432 for three quarters. CInt rounds
                    ' halves to even, so a width of 405 halves to 202. Later fixed groups set only
                    ' the capture size and leave the video fields at the source size. A format
                    ' matching no Case keeps the capture size from the previous run.
                    Select Case EncoderState._profileInfo.TVRecFormat
                        Case StringResolver.GetString(2131703926), StringResolver.GetString(2131703880), StringResolver.GetString(2131703851), StringResolver.GetString(2131703818), StringResolver.GetString(2131704301), StringResolver.GetString(2131704268), StringResolver.GetString(2131704239)
                            _videoWidth = CInt(AxWindowsMediaPlayer1.currentMedia.imageSourceWidth / 2)
                            _videoHeight = CInt(AxWindowsMediaPlayer1.currentMedia.imageSourceHeight / 2)
                            _captureWidth = _videoWidth
                            _captureHeight = _videoHeight
                        Case StringResolver.GetString(2131704206), StringResolver.GetString(2131704160), StringResolver.GetString(2131704131), StringResolver.GetString(2131704098), StringResolver.GetString(2131704069), StringResolver.GetString(2131691236), StringResolver.GetString(2131691207)
                            _videoWidth = CInt(AxWindowsMediaPlayer1.currentMedia.imageSourceWidth * 3 / 4)
                            _videoHeight = CInt(AxWindowsMediaPlayer1.currentMedia.imageSourceHeight * 3 / 4)
                            _captureWidth = _videoWidth
                            _captureHeight = _videoHeight
                        Case StringResolver.GetString(2131691174), StringResolver.GetString(2131691131), StringResolver.GetString(2131691101), StringResolver.GetString(2131691071), StringResolver.GetString(2131691025), StringResolver.GetString(2131691507), StringResolver.GetString(2131691477)
                            ' Or evaluates both sides; if either player dimension is smaller than
                            ' the source, both video dimensions take the player's, so a 640x480
                            ' player with a 720x576 source gives 640x480.
                            If AxWindowsMediaPlayer1.Width < AxWindowsMediaPlayer1.currentMedia.imageSourceWidth Or AxWindowsMediaPlayer1.Height < AxWindowsMediaPlayer1.currentMedia.imageSourceHeight Then
                                ' The player is smaller in one dimension, which means the form has been maximized to a screen that is bigger than original 
                                _videoWidth = AxWindowsMediaPlayer1.Width
                                _videoHeight = AxWindowsMediaPlayer1.Height
                            End If
                            _captureWidth = _videoWidth
                            _captureHeight = _videoHeight
                        Case StringResolver.GetString(2131691447), StringResolver.GetString(2131691420), StringResolver.GetString(2131691394), StringResolver.GetString(2131691368), StringResolver.GetString(2131691358), StringResolver.GetString(2131691332)
                            _captureWidth = 640
                            _captureHeight = 480
                        Case StringResolver.GetString(2131691290), StringResolver.GetString(2131691267), StringResolver.GetString(2131690729), StringResolver.GetString(2131690719), StringResolver.GetString(2131690693), StringResolver.GetString(2131690667), StringResolver.GetString(2131690641)
                            _captureWidth = 480
                            _captureHeight = 320
                        Case StringResolver.GetString(2131690631), StringResolver.GetString(2131690604), StringResolver.GetString(2131690578), StringResolver.GetString(2131690552), StringResolver.GetString(2131690542), StringResolver.GetString(2131690516), StringResolver.GetString(2131691002)
                            _captureWidth = 400
                            _captureHeight = 240
                        Case StringResolver.GetString(2131690976), StringResolver.GetString(2131690953), StringResolver.GetString(2131690943), StringResolver.GetString(2131690917), StringResolver.GetString(2131690891), StringResolver.GetString(2131690865), StringResolver.GetString(2131690855)
                            _captureWidth = 352
                            _captureHeight = 288
                        Case StringResolver.GetString(2131690829), StringResolver.GetString(2131690802), StringResolver.GetString(2131690776), StringResolver.GetString(2131690766), StringResolver.GetString(2131690228), StringResolver.GetString(2131690202), StringResolver.GetString(2131690176)
                            _captureWidth = 320
                            _captureHeight = 240
                        Case StringResolver.GetString(2131690166), StringResolver.GetString(2131690143), StringResolver.GetString(2131690117), StringResolver.GetString(2131690091), StringResolver.GetString(2131690065), StringResolver.GetString(2131690055), StringResolver.GetString(2131690029)
                            _captureWidth = 220
                            _captureHeight = 176
                        Case StringResolver.GetString(2131690003), StringResolver.GetString(2131690488), StringResolver.GetString(2131690478), StringResolver.GetString(2131690452), StringResolver.GetString(2131690426), StringResolver.GetString(2131690400), StringResolver.GetString(2131690390)
                            _captureWidth = 208
                            _captureHeight = 160
                        Case StringResolver.GetString(2131690364), StringResolver.GetString(2131690341), StringResolver.GetString(2131690315), StringResolver.GetString(2131690289), StringResolver.GetString(2131690279), StringResolver.GetString(2131690253), StringResolver.GetString(2131689715)
                            _captureWidth = 176
                            _captureHeight = 144
                        Case StringResolver.GetString(2131689689), StringResolver.GetString(2131689678), StringResolver.GetString(2131689652), StringResolver.GetString(2131689626), StringResolver.GetString(2131689600), StringResolver.GetString(2131689590), StringResolver.GetString(2131689564)
                            _captureWidth = 160
                            _captureHeight = 120
                        Case StringResolver.GetString(2131689538), StringResolver.GetString(2131689515), StringResolver.GetString(2131689489), StringResolver.GetString(2131689479), StringResolver.GetString(2131689965), StringResolver.GetString(2131689939), StringResolver.GetString(2131689913)
                            _captureWidth = 128
                            _captureHeight = 128
                        Case StringResolver.GetString(2131689903), StringResolver.GetString(2131689877), StringResolver.GetString(2131689848), StringResolver.GetString(2131689839), StringResolver.GetString(2131689810), StringResolver.GetString(2131689785), StringResolver.GetString(2131689772)
                            _captureWidth = 128
                            _captureHeight = 96
                    End Select
                    ' Applies the chosen capture size and retries the start until it succeeds or
                    ' the retry cycle ends; this handler does not check which happened.
                    NudgeWindowUntilReady()
                Else
                    ' Stopping runs ApplyIdleState(2), halts the file-size timer and Encoder3,
                    ' then ends mouse restriction, timer first and then StopRestrictMouseProcess.
                    ApplyIdleState(2)
                    TimerRecFileSize.Enabled = False
                    EncoderState.Encoder3.Stop()
                    TimerRestricMouse.Enabled = False
                    StopRestrictMouseProcess()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Records the camera stream to a new file named from the start time, then selects that file in
    ''' FileListBoxRecFileList.
    ''' </summary>
    Private Sub StartCamRecording()
        Dim dayText As String
        Dim hourText As String
        Dim minuteText As String
        Dim monthText As String
        Dim secondText As String
        Dim index As Integer
        Dim fileName As String
        ' Every part comes from the same instant.
        Dim startTime As Date = Now
        Dim yearText As String = ZeroPad(CStr(Year(startTime)), 2)
        monthText = ZeroPad(CStr(Month(startTime)), 2)
        dayText = ZeroPad(CStr(DateAndTime.Day(startTime)), 2)
        hourText = ZeroPad(CStr(Hour(startTime)), 2)
        minuteText = ZeroPad(CStr(Minute(startTime)), 2)
        secondText = ZeroPad(CStr(Second(startTime)), 2)
        ' The name joins the six parts, each passed through ZeroPad with width 2, in year, month,
        ' day, hour, minute, second order, followed by a resolved suffix string. The full path is
        ' RecordFolder, another resolved string, then this name.
        fileName = yearText & monthText & dayText & hourText & minuteText & secondText & StringResolver.GetString(2131689747)
        NativeMethods.RecFileName = NativeMethods.Display.RecordFolder & StringResolver.GetString(2131697972) & fileName
        ' LocalFileName is set on the encoder's File object before the Stop and Start that follow,
        ' so the restarted encoder writes to the new path.
        EncoderState.OutputFile4 = EncoderState.WmeCam.File
        EncoderState.OutputFile4.LocalFileName = NativeMethods.RecFileName
        EncoderState.WmeCam.Stop()
        EncoderState.WmeCam.Start()
        ' The preview is reattached after Start with the same view index as the restart path in
        ' ToggleTVCamRecording.
        EncoderState.WmeDataViewMovingPicCam.SetViewProperties(EncoderState.DataViewCamIndex, PictureBoxCam.Handle.ToInt32())
        EncoderState.WmeDataViewMovingPicCam.StartView(EncoderState.DataViewCamIndex)
        ApplyRecordingState(4)
        ' Pumps UI messages until the output file exists on disk, so the refreshed list below can
        ' contain it; the loop has no timeout.
        While Not File.Exists(EncoderState.OutputFile4.LocalFileName)
            Application.DoEvents()
        End While
        FileListBoxRecFileList.Refresh()
        ' Walks the list by setting SelectedIndex on each item until FileName matches. With no
        ' match the last item stays selected, and an empty list selects nothing.
        For index = 0 To FileListBoxRecFileList.Items.Count - 1
            FileListBoxRecFileList.SelectedIndex = index
            If FileListBoxRecFileList.FileName = fileName Then Exit For
        Next
    End Sub

    ''' <summary>
    ''' waitCount starts at 0 and _nudgeDirection at the first direction string on every call, so
    ''' each call runs a fresh cycle from the window's current position.
    ''' </summary>
    Private Sub NudgeWindowUntilReady()
        Dim startResult As Long
        Dim waitCount As UInteger
        _nudgeDirection = StringResolver.GetString(2131689740)
        ' Retries setting the capture size until StartCroppedRecording returns 0, or gives up
        ' after a full 42-try cycle. Each failed try moves the window one pixel through
        ' NudgeRecordArea, and every 21st try flips the direction and lifts Top by one more. Over
        ' the cycle Left ends where it started and Top ends 2 px higher.
        Do
            ' The size is reapplied before every try; CUShort throws OverflowException for values
            ' outside 0 to 65535.
            EncoderState.SetWmeVideoSize(CUShort(EncoderState.VideoSourceIndex), CUShort(_captureWidth), CUShort(_captureHeight))
            ' Only a result of exactly 0 counts as success and ends the loop without further
            ' moves.
            startResult = StartCroppedRecording()
            If startResult <> 0 Then
                ' Each failed try disables the file-size timer.
                TimerRecFileSize.Enabled = False
                waitCount = CUInt(waitCount + 1)
                If waitCount > 20 Then
                    waitCount = 0
                    Me.Top = Me.Top - 1
                    If _nudgeDirection = StringResolver.GetString(2131689740) Then
                        _nudgeDirection = StringResolver.GetString(2131689735)
                    Else
                        _nudgeDirection = StringResolver.GetString(2131689740)
                        Exit Do
                    End If
                End If
                NudgeRecordArea(StringResolver.GetString(2131693310), _nudgeDirection)
                ' Label1 shows the try count within the current half-cycle, which reads 0 right
                ' after a direction flip.
                Label1.Text = CStr(waitCount)
            Else
                Exit Do
            End If
        Loop
    End Sub

    ''' <summary>
    ''' Branches on action first: one action moves the whole window a pixel along direction, the
    ''' other shifts and widens NativeMethods.RecScreenArea. An unmatched action or direction string
    ''' changes nothing. NudgeWindowUntilReady only passes the window-moving action.
    ''' </summary>
    Private Sub NudgeRecordArea(ByVal action As String, ByVal direction As String)
        Select Case action
            Case StringResolver.GetString(2131693310)
                Select Case direction
                    Case StringResolver.GetString(2131689740)
                        ' Moves the window one pixel down and right; the other direction moves it one
                        ' pixel up and left.
                        Me.Top = Me.Top + 1
                        Me.Left = Me.Left + 1
                    Case StringResolver.GetString(2131689735)
                        Me.Top = Me.Top - 1
                        Me.Left = Me.Left - 1
                End Select
            Case StringResolver.GetString(2131693289)
                ' Left and Width both grow by one, so the right edge moves two pixels while the
                ' left edge moves one; Left 10 with Width 300 becomes Left 11 with Width 301,
                ' moving the right edge from 310 to 312.
                NativeMethods.RecScreenArea.Left = NativeMethods.RecScreenArea.Left + 1
                NativeMethods.RecScreenArea.Width = CUInt(NativeMethods.RecScreenArea.Width + 1)
        End Select
    End Sub
End Class
