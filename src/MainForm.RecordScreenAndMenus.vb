' Starts and stops a Windows Media Encoder capture of a screen rectangle, and handles the main
' form's menu items. StartRec_AS takes the rectangle and picks an output size from the profile
' name. It turns the rectangle into even crop margins, names the output file from the current time
' and starts the encoder. It can then launch a helper process with the mouse bounds, and it waits
' for the file to exist before selecting it in the recordings list. ToggleScreenRecording either
' stops the camera encoder and shows the overlay form, or stops the encoder and the mouse helper.
' State is shared through EncoderState and NativeMethods fields such as RecFileName and the
' MouseArea bounds.
Imports WMEncoderLib
Imports System.IO

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The return value is set only in the error handler, so a run with no error returns 0. Any
    ''' runtime error jumps to MainErrHandle and returns Err.Number, and steps already done stay
    ''' done (the encoder may already be running).
    ''' </summary>
    Public Function StartRec_AS(ByVal RecScreenOverlayFormTop As Integer, ByVal RecScreenOverlayFormLeft As Integer, ByVal RecScreenOverlayFormHeight As Integer, ByVal RecScreenOverlayFormWidth As Integer) As Long
        On Error GoTo MainErrHandle

        ' In full-screen mode the rectangle passed in is replaced by the primary screen bounds. A
        ' 1920x1080 screen gives top 0, left 0, height 1080 and width 1920.
        If NativeMethods.FullScreen Then
            RecScreenOverlayFormTop = 0
            RecScreenOverlayFormLeft = 0
            RecScreenOverlayFormHeight = Screen.PrimaryScreen.Bounds.Height
            RecScreenOverlayFormWidth = Screen.PrimaryScreen.Bounds.Width
        End If

        PlaceBesideRect(RecScreenOverlayFormTop, RecScreenOverlayFormLeft, RecScreenOverlayFormHeight, RecScreenOverlayFormWidth)

        ' The profile name is compared with groups of resolved strings, and each group sets either
        ' a fraction of the rectangle or a fixed size. If no group matches, _captureWidth and
        ' _captureHeight keep whatever values they already held.
        Dim RecProfile_AS As String = EncoderState._profileInfo.ScreenRecFormat
        Select Case RecProfile_AS
            Case StringResolver.GetString(2131703926), StringResolver.GetString(2131703880), StringResolver.GetString(2131703851), StringResolver.GetString(2131703818), StringResolver.GetString(2131704301), StringResolver.GetString(2131704268), StringResolver.GetString(2131704239)
                ' CInt rounds halves to even, so an 800x601 rectangle gives 400x300: 601 / 2 =
                ' 300.5, which rounds to 300.
                _captureWidth = CInt(RecScreenOverlayFormWidth / 2)
                _captureHeight = CInt(RecScreenOverlayFormHeight / 2)
            Case StringResolver.GetString(2131704206), StringResolver.GetString(2131704160), StringResolver.GetString(2131704131), StringResolver.GetString(2131704098), StringResolver.GetString(2131704069), StringResolver.GetString(2131691236), StringResolver.GetString(2131691207)
                ' An 800x600 rectangle gives 600x450 here.
                _captureWidth = CInt(RecScreenOverlayFormWidth * 3 / 4)
                _captureHeight = CInt(RecScreenOverlayFormHeight * 3 / 4)
            Case StringResolver.GetString(2131691174), StringResolver.GetString(2131691131), StringResolver.GetString(2131691101), StringResolver.GetString(2131691071), StringResolver.GetString(2131691025), StringResolver.GetString(2131691507), StringResolver.GetString(2131691477)
                _captureWidth = RecScreenOverlayFormWidth
                _captureHeight = RecScreenOverlayFormHeight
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
        ' Both sizes are narrowed to UShort, so a negative value or one above 65535 raises an
        ' overflow. That error reaches MainErrHandle before cropping or encoding starts.
        EncoderState.SetVideoSize(CUShort(EncoderState.StreamIndex), CUShort(_captureWidth), CUShort(_captureHeight))

        ' Each margin is the distance from a screen edge to the rectangle, plus an adjustment from
        ' NativeMethods. On a 1920x1080 screen, a rectangle at top 100, left 200 with height 600
        ' and width 800 (and zero adjustments) gives top 100, bottom 380, left 200 and right 920.
        Dim RecPixelTop_AS As Integer = RecScreenOverlayFormTop + NativeMethods.RecScreenTopAdd
        Dim RecPixelBottom_AS As Integer = Screen.PrimaryScreen.Bounds.Height - RecScreenOverlayFormTop - RecScreenOverlayFormHeight + NativeMethods.RecScreenBottomAdd
        Dim RecPixelLeft_AS As Integer = RecScreenOverlayFormLeft + NativeMethods.RecScreenLeftAdd
        Dim RecPixelRight_AS As Integer = Screen.PrimaryScreen.Bounds.Width - RecScreenOverlayFormLeft - RecScreenOverlayFormWidth + NativeMethods.RecScreenRightAdd
        ' A rectangle that reaches past a screen edge would give a negative margin, so each margin
        ' is clamped at 0.
        If RecPixelTop_AS < 0 Then RecPixelTop_AS = 0
        If RecPixelBottom_AS < 0 Then RecPixelBottom_AS = 0
        If RecPixelLeft_AS < 0 Then RecPixelLeft_AS = 0
        If RecPixelRight_AS <= 0 Then RecPixelRight_AS = 0

        ' Each odd margin drops by one so that all four are even. A top margin of 101 becomes 100,
        ' which crops one pixel less on that side.
        If RecPixelBottom_AS Mod 2 <> 0 Then RecPixelBottom_AS = RecPixelBottom_AS - 1
        If RecPixelTop_AS Mod 2 <> 0 Then RecPixelTop_AS = RecPixelTop_AS - 1
        If RecPixelLeft_AS Mod 2 <> 0 Then RecPixelLeft_AS = RecPixelLeft_AS - 1
        If RecPixelRight_AS Mod 2 <> 0 Then RecPixelRight_AS = RecPixelRight_AS - 1
        EncoderState.VideoSource.CroppingTopMargin = RecPixelTop_AS
        EncoderState.VideoSource.CroppingBottomMargin = RecPixelBottom_AS
        EncoderState.VideoSource.CroppingLeftMargin = RecPixelLeft_AS
        EncoderState.VideoSource.CroppingRightMargin = RecPixelRight_AS

        ' The file object is fetched from the encoder here so that its LocalFileName can be set
        ' before PrepareToEncode.
        EncoderState.EncoderFile = EncoderState.Encoder.File

        Dim YearNow_AS As String, MonNow_AS As String, DayNow_AS As String, HourNow_As As String, MinuteNow_AS As String, SecondNow_AS As String
        ' Every part comes from the same instant.
        Dim StartTime_AS As Date = Now
        ' The parts are joined in year, month, day, hour, minute, second order. Two recordings
        ' started within the same second therefore get the same name.
        YearNow_AS = ZeroPad(CStr(Year(StartTime_AS)), 2)
        MonNow_AS = ZeroPad(CStr(Month(StartTime_AS)), 2)
        DayNow_AS = ZeroPad(CStr(DateAndTime.Day(StartTime_AS)), 2)
        HourNow_As = ZeroPad(CStr(Hour(StartTime_AS)), 2)
        MinuteNow_AS = ZeroPad(CStr(Minute(StartTime_AS)), 2)
        SecondNow_AS = ZeroPad(CStr(Second(StartTime_AS)), 2)
        Dim RecFileNameAS As String = YearNow_AS & MonNow_AS & DayNow_AS & HourNow_As & MinuteNow_AS & SecondNow_AS & StringResolver.GetString(2131689747) 'For the file rec.name.
        ' The full path is kept in NativeMethods.RecFileName because playback below reads it after
        ' recording starts.
        NativeMethods.RecFileName = NativeMethods.Display.RecordFolder & StringResolver.GetString(2131697972) & RecFileNameAS
        ' The name and the crop margins are set before PrepareToEncode and Start, so they apply to
        ' this encoding session.
        EncoderState.EncoderFile.LocalFileName = NativeMethods.RecFileName
        EncoderState.Encoder.PrepareToEncode(True)
        EncoderState.Encoder.Start()

        ApplyRecordingState(3)

        ' The mouse area is the rectangle grown by 10 pixels on every side. With left 200 and
        ' width 800 this gives left 190, right 1010 and center X 600.
        NativeMethods.MouseAreaLeft = RecScreenOverlayFormLeft - 10
        NativeMethods.MouseAreaRight = RecScreenOverlayFormLeft + RecScreenOverlayFormWidth + 10
        NativeMethods.MouseAreaCenterX = RecScreenOverlayFormLeft + CInt(RecScreenOverlayFormWidth / 2)

        NativeMethods.MouseAreaTop = RecScreenOverlayFormTop - 10
        NativeMethods.MouseAreaBottom = RecScreenOverlayFormTop + RecScreenOverlayFormHeight + 10
        NativeMethods.MouseAreaCenterY = RecScreenOverlayFormTop + CInt(RecScreenOverlayFormHeight / 2)

        If NativeMethods.Options.RestrictMouseArea Then
            Dim DelimCoords As String
            ' The argument string is a prefix followed by four fields in left, top, right, bottom
            ' order. Each field is the last five characters of a resolved string joined to the
            ' number. If that joined text is shorter than five characters, Substring throws and
            ' the error handler returns its number.
            DelimCoords = StringResolver.GetString(2131693280) &
                (StringResolver.GetString(2131693267) & CStr(NativeMethods.MouseAreaLeft)).Substring((StringResolver.GetString(2131693267) & CStr(NativeMethods.MouseAreaLeft)).Length - 5, 5) &
                (StringResolver.GetString(2131693267) & CStr(NativeMethods.MouseAreaTop)).Substring((StringResolver.GetString(2131693267) & CStr(NativeMethods.MouseAreaTop)).Length - 5, 5) &
                (StringResolver.GetString(2131693267) & CStr(NativeMethods.MouseAreaRight)).Substring((StringResolver.GetString(2131693267) & CStr(NativeMethods.MouseAreaRight)).Length - 5, 5) &
                (StringResolver.GetString(2131693267) & CStr(NativeMethods.MouseAreaBottom)).Substring((StringResolver.GetString(2131693267) & CStr(NativeMethods.MouseAreaBottom)).Length - 5, 5)
            ' The timer is enabled whether or not the helper executable exists.
            TimerRestricMouse.Enabled = True
            ' The helper is started only when its file exists under AppPath. FileName and
            ' Arguments are both set before StartRestrictMouseProcess is called.
            If File.Exists(NativeMethods.AppInfo.AppPath & StringResolver.GetString(2131693263)) Then
                _restrictMouseProcess = New Process
                _restrictMouseProcess.StartInfo.FileName = NativeMethods.AppInfo.AppPath & StringResolver.GetString(2131693263)
                _restrictMouseProcess.StartInfo.Arguments = DelimCoords
                StartRestrictMouseProcess()
            End If
        End If

        ' The player is closed first, so live playback of the new file starts from a closed
        ' player.
        AxWindowsMediaPlayer1.close()

        If m_M_LivePlaybackRecScreen.Checked Then ToPlay(NativeMethods.RecFileName)
        ' This loop pumps window messages and keeps looping as long as the encoder's output file
        ' does not exist. The list refresh and the selection below therefore run only once the
        ' file is on disk.
        Do Until (File.Exists(EncoderState.EncoderFile.LocalFileName))
            Application.DoEvents()
        Loop
        ' The list is refreshed so that the new file is among its items before the search.
        FileListBoxRecFileList.Refresh()
        Dim IAS As UShort
        ' Items are selected one at a time until the new file's name matches. If none matches, the
        ' last item stays selected.
        ' An empty list would take the UShort counter to -1, an overflow that StartRec_AS_Pre would retry.
        If FileListBoxRecFileList.Items.Count > 0 Then
            For IAS = 0 To FileListBoxRecFileList.Items.Count - 1
                FileListBoxRecFileList.SelectedIndex = IAS
                If FileListBoxRecFileList.FileName = RecFileNameAS Then Exit For
            Next IAS
        End If
        ' The file-size timer starts only after the file exists and has been selected.
        TimerRecFileSize.Enabled = True

        Exit Function
MainErrHandle:
        ' The error number becomes the return value, which is how the caller learns of a failure.
        StartRec_AS = Err.Number
        Exit Function
    End Function

    ''' <summary>
    ''' Because of On Error Resume Next, a failing step is skipped and the rest still run. In the
    ''' stop branch, for example, the mouse helper is still stopped if Encoder.Stop fails.
    ''' </summary>
    Private Sub ToggleScreenRecording(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ButtonRecScreen.Click
        On Error Resume Next
        ' The button text decides which branch runs: start (the area overlay) or stop the screen recording.
        If ButtonRecScreen.Text = UiStrings.ScreenRecIdleText Then
            ' Camera preview is hidden and unchecked, and the player is shown, before the overlay
            ' form appears.
            PictureBoxCam.Visible = False
            m_M_PreviewCamera.Checked = False
            NativeMethods.Display.PreviewCamera = False
            Me.AxWindowsMediaPlayer1.Visible = True
            ' The camera encoder is stopped only when it is not already in the stopped state.
            If EncoderState.WmeCam.RunState <> WMENC_ENCODER_STATE.WMENC_ENCODER_STOPPED Then
                EncoderState.WmeCam.Stop()
            End If
            My.Forms.RecScreenOverlayForm.Show()
        Else
            ' Stopping runs in this order: the encoder first, then the mouse timer and helper
            ' process, then the UI returns to idle.
            EncoderState.Encoder.Stop()
            TimerRestricMouse.Enabled = False
            StopRestrictMouseProcess()
            ApplyIdleState(3)
        End If
    End Sub

    ''' <summary>
    ''' Toggles the channel side panel. When checked, the panel shrinks to width 1 and the form
    ''' narrows by SidePanelWidth - 1. When unchecked, both are restored. With a SidePanelWidth of
    ''' 200, the form changes by 199 and the panel switches between 1 and 200.
    ''' </summary>
    Private Sub ToggleChannelPanel(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_M_HideChannels.Click
        ' The handler flips Checked itself, so this branch tests the state from before the click.
        ' The new state is also written to Options.HideChannels.
        If m_M_HideChannels.Checked Then
            m_M_HideChannels.Checked = False
            NativeMethods.Options.HideChannels = False
            Me.Width = CInt(Me.Width + NativeMethods.SidePanelWidth - 1)
            PanelChannel.Width = CInt(NativeMethods.SidePanelWidth)
        Else
            m_M_HideChannels.Checked = True
            NativeMethods.Options.HideChannels = True
            Me.Width = CInt(Me.Width - NativeMethods.SidePanelWidth + 1)
            PanelChannel.Width = 1
        End If
        ' The layout is recomputed after both widths have changed.
        UpdateLayoutFlags()
        LayoutControls()
    End Sub

    ''' <summary>
    ''' Same toggle as ToggleChannelPanel, applied to the recordings side panel.
    ''' </summary>
    Private Sub ToggleRecFilePanel(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_M_HideRecFiles.Click
        ' The branch reads the state from before the click and stores the new one in
        ' Options.HideRecFiles.
        If m_M_HideRecFiles.Checked Then
            Me.m_M_HideRecFiles.Checked = False
            NativeMethods.Options.HideRecFiles = False
            Me.Width = CInt(Me.Width + NativeMethods.SidePanelWidth - 1)
            PanelRecFile.Width = CInt(NativeMethods.SidePanelWidth)
        Else
            Me.m_M_HideRecFiles.Checked = True
            NativeMethods.Options.HideRecFiles = True
            Me.Width = CInt(Me.Width - NativeMethods.SidePanelWidth + 1)
            PanelRecFile.Width = 1
        End If
        ' As with the channel panel, the layout runs after both widths are set.
        UpdateLayoutFlags()
        LayoutControls()
    End Sub

    Private Sub UpdateLayoutFlags()
        If m_M_HideChannels.Checked And m_M_HideRecFiles.Checked Then
        End If
    End Sub

    Private Sub OnAboutClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        ' The About form opens only when the player version is at or above the threshold. Below
        ' it, the help file opens instead.
        If NativeMethods.MediaPlayerVersion >= 2600 Then
            ChangeMainFormTopMost()
            My.Forms.AboutForm.ShowDialog()
        Else
            OpenHelpFile()
        End If
    End Sub

    ''' <summary>
    ''' This uses the same version threshold as OnAboutClick to choose which of two resolved command
    ''' strings Shell runs.
    ''' </summary>
    Private Sub OpenHelpFile()
        If NativeMethods.MediaPlayerVersion >= 2600 Then
            Shell(StringResolver.GetString(2131693239), AppWinStyle.NormalFocus)
        Else
            Shell(StringResolver.GetString(2131693202), AppWinStyle.NormalFocus)
        End If
    End Sub

    Private Sub OnExitClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_M_Exit.Click
        ExitTheApp()
    End Sub

    Private Sub OpenAudioDeviceDialog(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_M_RecordingDevices.Click

        ChangeMainFormTopMost()

        My.Forms.AudioDeviceForm.ShowDialog()

    End Sub

    Public Sub m_M_Open_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles m_M_Open.Click
        ' The dialog opens in the last folder used and updates that folder only after a valid
        ' choice.
        Dim objOpenDialog As New System.Windows.Forms.OpenFileDialog()

        objOpenDialog.InitialDirectory = NativeMethods.Display.OpenFileFolder
        objOpenDialog.Title = UiStrings.OpenTitle

        objOpenDialog.Filter = UiStrings.FilesFilter

        If objOpenDialog.ShowDialog() = DialogResult.OK Then
            ' A resolved substring is removed from the chosen path and the result is trimmed
            ' before it is checked.
            NativeMethods.PlayFile = Trim(Replace(objOpenDialog.FileName, StringResolver.GetString(2131693176), ""))
            ' A path that is neither a folder nor matched by Dir shows a not-found message. The
            ' method then returns before OpenFileFolder or playback change.
            If Not NativeMethods.IsFolder(NativeMethods.PlayFile) AndAlso Dir(Trim(NativeMethods.PlayFile)) = "" Then
                MessageBox.Show(UiStrings.FileNotFound & StringResolver.GetString(2131693168) & Trim(NativeMethods.PlayFile), NativeMethods.AppInfo.Title)
                Exit Sub
            End If
            ' The folder comes from the dialog's own FileName, not from the cleaned PlayFile.
            NativeMethods.Display.OpenFileFolder = My.Computer.FileSystem.GetFileInfo(objOpenDialog.FileName).DirectoryName
            NativeMethods.PlayFile = Trim(NativeMethods.PlayFile)

            ToPlay(NativeMethods.PlayFile)

        End If
    End Sub

#Region "SelectingWindowText"
    Private Sub OpenHowToWorkDialog(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_M_HowToWork.Click
        ' ChangeMainFormTopMost is called before the form is shown or activated, as it is for the
        ' other dialogs here.
        ChangeMainFormTopMost()
        ' The first-start watchdog shows the same form modeless; then it is only brought forward.
        If My.Forms.HowToWork.Visible Then
            My.Forms.HowToWork.Activate()
        Else
            My.Forms.HowToWork.ShowDialog()
        End If
    End Sub


    Private Sub OpenRecAFormatDialog(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_M_Rec_A_Format.Click
        ChangeMainFormTopMost()
        ' RecordFormatKind is set before the modal form opens, so the value is already in place
        ' when the form shows.
        UiStrings.RecordFormatKind = StringResolver.GetString(2131693163)
        My.Forms.RecordFormatForm.ShowDialog()
    End Sub


    Private Sub OnWebsiteClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_M_AppSite.Click
        ' Process.Start with an address opens it through the system's default handler.
        System.Diagnostics.Process.Start(UiStrings.WebsiteAddress)
    End Sub


    Private Sub OnAboutBoxClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' This opens the About form directly, without the version check that OnAboutClick applies.
        ChangeMainFormTopMost()
        My.Forms.AboutForm.ShowDialog()
    End Sub

    Private Sub OnSupportClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_M_Forum.Click
        ' The support address is the site from AppInfo followed by a resolved path string.
        System.Diagnostics.Process.Start(NativeMethods.AppInfo.WebSite & StringResolver.GetString(2131693147))
    End Sub
#End Region

End Class
