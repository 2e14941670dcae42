''' <summary>
''' Lets the user pick an audio capture device for the encoder and save it into the shared profile
''' settings. On load the form fills the device list from the encoder's source plugins and
''' preselects the saved device. OK and Apply both call AudioDevice_Apply, which stores the choice
''' and restarts a running capture so it takes effect. Apply is re-enabled by any change to the
''' combo box text.
''' </summary>
Public Class AudioDeviceForm
    Private NewLanguage As UShort
    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    Private Sub AudioDeviceForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Every value fills the device list.
        Select Case NativeMethods.MediaPlayerVersion
            Case 2600
                ListAudioDevices()
            Case Else
                ListAudioDevices()
        End Select
        AudioDeviceForm_ButtonTipText()
        ' Setting ComboBoxDevice.Text during loading raises TextChanged, which enables Apply, so
        ' Apply is turned off again here after the list is filled.
        ButtonApply.Enabled = False

    End Sub

    Private Sub AudioDeviceForm_Paint()

    End Sub

    Private Sub ListAudioDevices()

        ' Any failure while listing devices is skipped and the next statement runs, so the list
        ' can end up partial or empty.
        On Error Resume Next

        ComboBoxDevice.Items.Clear()

        ' A separate encoder instance is created only to read its plugin managers.
        Dim oEnc As New WMEncoderLib.WMEncoder
        Dim oPlugins As WMEncoderLib.IWMEncSourcePluginInfoManager = oEnc.SourcePluginInfoManager
        Dim oDevices As WMEncoderLib.IWMEncDeviceControlPluginInfoManager = oEnc.DeviceControlPluginInfoManager
        Dim pluginInfo As WMEncoderLib.IWMEncPluginInfo
        Dim i As Integer
        Dim n As Integer
        For i = 0 To oPlugins.Count - 1
            pluginInfo = oPlugins.Item(i)
            ' Only plugins whose SchemeType equals this fixed string and whose Resources is true
            ' are scanned; And evaluates both sides.
            If pluginInfo.SchemeType = "{3b21eacd-02fe-11d2-aae1-00805fc2ed9d}" And pluginInfo.Resources Then
                For n = 0 To pluginInfo.Count - 1
                    ' MediaType is checked on the plugin, not on each item, so an audio plugin
                    ' adds all its items: three items give three entries. A plugin whose MediaType
                    ' is audio and video combined does not equal audio alone and adds nothing.
                    If pluginInfo.MediaType = WMEncoderLib.WMENC_SOURCE_TYPE.WMENC_AUDIO Then
                        ComboBoxDevice.Items.Add(pluginInfo.Item(n))
                    End If
                    If pluginInfo.MediaType = WMEncoderLib.WMENC_SOURCE_TYPE.WMENC_VIDEO Then

                    End If
                    If pluginInfo.MediaType = (WMEncoderLib.WMENC_SOURCE_TYPE.WMENC_AUDIO Or WMEncoderLib.WMENC_SOURCE_TYPE.WMENC_VIDEO) Then

                    End If
                Next

            End If

        Next
        ' The prefix is nine characters and compared in upper case, so a saved "audiodev:Mic"
        ' preselects "Mic". A saved value shorter than nine characters raises an error that the
        ' handler above skips, leaving the text unset.
        If UCase(EncoderState._profileSettings.AudioInputDevice.Substring(0, 9)) = "AUDIODEV:" Then
            ComboBoxDevice.Text = EncoderState._profileSettings.AudioInputDevice.Substring(9)
        End If

    End Sub

    Private Sub AudioDeviceForm_ButtonTipText()
        Me.Text = UiStrings.AudioDeviceFormText
        LabelNotice.Text = UiStrings.AudioDeviceNoticeText
        ButtonOK.Text = UiStrings.AudioDeviceOkText
        ToolTip1.SetToolTip(ButtonOK, UiStrings.AudioDeviceOkToolTip)
        ButtonClose.Text = UiStrings.AudioDeviceCloseText
        ToolTip1.SetToolTip(ButtonClose, UiStrings.AudioDeviceCloseToolTip)
        ButtonApply.Text = UiStrings.AudioDeviceApplyText
        ToolTip1.SetToolTip(ButtonApply, UiStrings.AudioDeviceApplyToolTip)
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click

        ' With no device named, nothing is saved and the dialog stays open.
        If ComboBoxDevice.Text.Length = 0 Then Exit Sub
        If AudioDevice_Apply() = True Then

            Me.Close()
        End If

    End Sub

    Private Sub ButtonApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonApply.Click
        ' Apply is disabled only after a successful save, so it stays clickable for a retry after
        ' an error.
        If ComboBoxDevice.Text.Length = 0 Then Exit Sub
        If AudioDevice_Apply() = True Then

            ButtonApply.Enabled = False

        End If

    End Sub

    Private Function AudioDevice_Apply() As Boolean

        ' True unless an error jumps to Err; callers close the dialog or disable Apply only on
        ' True.
        AudioDevice_Apply = True
        On Error GoTo Err
        ' Uses the same prefix that ListAudioDevices strips when reading the setting. It is stored
        ' before the restart below, so it stays changed even if a later step jumps to Err.
        EncoderState._profileSettings.AudioInputDevice = "AUDIODEV:" & ComboBoxDevice.Text
        ' Only a running encoder is restarted. It is stopped, the capture preview is updated, and
        ' it is started again, then the data view is pointed back at the picture box.
        If EncoderState.WmeCam.RunState = WMEncoderLib.WMENC_ENCODER_STATE.WMENC_ENCODER_RUNNING Then

            EncoderState.WmeCam.Stop()

            EncoderState.UpdateCapturePreview(EncoderState.CamVideoSourceIndex)
            EncoderState.WmeCam.Start()
            EncoderState.WmeDataViewMovingPicCam.SetViewProperties(EncoderState.DataViewCamIndex, MainForm.PictureBoxCam.Handle.ToInt32)
            EncoderState.WmeDataViewMovingPicCam.StartView(EncoderState.DataViewCamIndex)

            MainForm.ButtonTextAndTip("Preview is running.", 0)

        Else

            MainForm.ButtonTextAndTip(UiStrings.Msg1329, 0)

        End If

        ' Both calls run whichever branch was taken.
        MainForm.ButtonTextAndTip(UiStrings.Msg1289, 0)
        MainForm.ButtonTextAndTip(UiStrings.Msg1286, 0)
        Exit Function

Err:

        AudioDevice_Apply = False
        ' Shows the error number and description under the application title.
        MessageBox.Show(CStr(Err.Number) + " - " + Err.Description, NativeMethods.AppInfo.Title)

    End Function

    Private Sub AudioDeviceForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' The combo box keeps 130 pixels less than the form width, so a 400-pixel form gives a
        ' 270-pixel box.
        ComboBoxDevice.Width = Me.Width - 130

    End Sub
    Private Sub ButtonOK_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonOK.Paint
        ' With the flag set, a one-pixel black line is drawn at the stored Y, from the stored X to
        ' nine pixels right of it. The pen is disposed after each paint.
        If NativeMethods.UnderlineFlag Then
            Dim MyPen As New Pen(Color.Black, 1)
            e.Graphics.DrawLine(MyPen, UiStrings.AudioDeviceOkLineX, UiStrings.AudioDeviceOkLineY, UiStrings.AudioDeviceOkLineX + 9, UiStrings.AudioDeviceOkLineY)
            MyPen.Dispose()

        End If
    End Sub
    Private Sub ButtonClose_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonClose.Paint
        If NativeMethods.UnderlineFlag Then
            Dim MyPen As New Pen(Color.Black, 1)
            e.Graphics.DrawLine(MyPen, UiStrings.AudioDeviceCloseLineX, UiStrings.AudioDeviceCloseLineY, UiStrings.AudioDeviceCloseLineX + 9, UiStrings.AudioDeviceCloseLineY)
            MyPen.Dispose()

        End If
    End Sub
    Private Sub ButtonApply_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonApply.Paint
        If NativeMethods.UnderlineFlag Then
            Dim MyPen As New Pen(Color.Black, 1)
            e.Graphics.DrawLine(MyPen, UiStrings.AudioDeviceApplyLineX, UiStrings.AudioDeviceApplyLineY, UiStrings.AudioDeviceApplyLineX + 9, UiStrings.AudioDeviceApplyLineY)
            MyPen.Dispose()


        End If
    End Sub
    ''' <summary>
    ''' Any text change, from typing or from choosing an item, enables Apply.
    ''' </summary>
    Private Sub ComboBoxDevice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxDevice.TextChanged
        ButtonApply.Enabled = True
    End Sub
End Class
