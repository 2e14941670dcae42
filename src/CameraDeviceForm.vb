''' <summary>
''' Lets the user choose the video capture device for the camera encoder and apply it to the shared
''' profile settings. On load, the combo box is filled from the encoder's source plugins and the
''' stored device is preselected; the dialog closes at once if no device is found. OK and Apply both
''' validate the text and call CameraDevice_Apply, which stores the choice and, if the camera
''' encoder is running, restarts it with its preview. Apply then stays disabled until the combo text
''' changes again, while OK closes the form. Closing restores the main form's TopMost state when
''' NativeMethods.MainFormWasTopMost is set.
''' </summary>
Public Class CameraDeviceForm

    Private Sub CameraDeviceForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '各ボタン  Tooltip関連
        CameraDeviceForm_ButtonTipText()

        Me.ComboBoxDevice.Items.Clear()

        Dim objEncoder As New WMEncoderLib.WMEncoder
        Dim objSourcePluginInfoManager As WMEncoderLib.IWMEncSourcePluginInfoManager
        Dim objDeviceControlPluginInfoManager As WMEncoderLib.IWMEncDeviceControlPluginInfoManager
        Dim sourceIndex As Integer, pluginInfo As WMEncoderLib.IWMEncPluginInfo
        Dim itemIndex As Integer
        objSourcePluginInfoManager = objEncoder.SourcePluginInfoManager
        objDeviceControlPluginInfoManager = objEncoder.DeviceControlPluginInfoManager

        For sourceIndex = 0 To objSourcePluginInfoManager.Count - 1
            pluginInfo = objSourcePluginInfoManager.Item(sourceIndex)

            ' Only plugins with the "device" scheme that report resources are scanned, and each of
            ' their resource items becomes a candidate entry.
            If pluginInfo.SchemeType = "device" And pluginInfo.Resources = True Then

                For itemIndex = 0 To pluginInfo.Count - 1
                    If pluginInfo.MediaType = WMEncoderLib.WMENC_SOURCE_TYPE.WMENC_AUDIO Then


                    End If
                    If pluginInfo.MediaType = WMEncoderLib.WMENC_SOURCE_TYPE.WMENC_VIDEO Then
                        Me.ComboBoxDevice.Items.Add(pluginInfo.Item(itemIndex))
                    End If
                    ' The video test and this combined test are exact comparisons, so a plugin
                    ' reporting only audio adds nothing, while a plugin reporting both audio and
                    ' video adds its items here.
                    If pluginInfo.MediaType = (WMEncoderLib.WMENC_SOURCE_TYPE.WMENC_AUDIO Or WMEncoderLib.WMENC_SOURCE_TYPE.WMENC_VIDEO) Then
                        Me.ComboBoxDevice.Items.Add(pluginInfo.Item(itemIndex))
                    End If
                Next

            End If

        Next

        ' The stored value is the 9-character prefix "カメラ{name}" followed by the device name, as
        ' written in CameraDevice_Apply, so Substring(9) recovers just the name to preselect.
        If EncoderState._profileSettings.VideoInputDevice.Substring(0, 9) = "カメラ{name}" Then
            Me.ComboBoxDevice.Text = EncoderState._profileSettings.VideoInputDevice.Substring(9)
        End If

        ' Runs after the preselection, so an empty device list still shows the message and closes
        ' the dialog.
        If Me.ComboBoxDevice.Items.Count < 1 Then
            MessageBox.Show(UiStrings.CameraDeviceNoDeviceMessage, NativeMethods.AppInfo.Title)
            Me.Close()
        End If

        ' Setting ComboBoxDevice.Text above raises TextChanged, which enables Apply, so it is
        ' disabled here last to start with nothing pending.
        Me.ButtonApply.Enabled = False

    End Sub

    Private Sub CameraDeviceForm_ButtonTipText()

        'フォームタイトル
        Me.Text = UiStrings.CameraDeviceFormText

        'カメラデバイス名の説明文
        Me.LabelNotice.Text = UiStrings.CameraDeviceNoticeText

        'OKボタン
        Me.ButtonOk.Text = UiStrings.CameraDeviceOkText
        Me.ToolTip1.SetToolTip(Me.ButtonOk, UiStrings.CameraDeviceOkToolTip)

        'Closeボタン
        Me.ButtonClose.Text = UiStrings.CameraDeviceCloseText
        Me.ToolTip1.SetToolTip(Me.ButtonClose, UiStrings.CameraDeviceCloseToolTip)

        'Applyボタン
        Me.ButtonApply.Text = UiStrings.CameraDeviceApplyText
        Me.ToolTip1.SetToolTip(Me.ButtonApply, UiStrings.CameraDeviceApplyToolTip)

    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click

        Me.Close()

    End Sub

    Private Sub CameraDeviceForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Restores the main form's TopMost state when NativeMethods.MainFormWasTopMost is set.
        If NativeMethods.MainFormWasTopMost = True Then
            MainForm.TopMost = True
        End If

    End Sub

    Private Sub ButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOk.Click

        ' With no device text, OK does nothing and the dialog stays open.
        If Me.ComboBoxDevice.Text.Length = 0 Then
            Exit Sub
        End If

        If CameraDevice_Apply() = True Then
            Me.Close()
        End If

    End Sub

    Private Sub ButtonApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonApply.Click

        If Me.ComboBoxDevice.Text.Length = 0 Then
            Exit Sub
        End If

        ' On success Apply is disabled; ComboBoxDevice_TextChanged enables it again on the next
        ' edit.
        If CameraDevice_Apply() = True Then
            Me.ButtonApply.Enabled = False
        End If

    End Sub

    'Apply適用処理
    Private Function CameraDevice_Apply() As Boolean

        ' The function result defaults to True, so reaching Exit Function without an error reports
        ' success.
        CameraDevice_Apply = True
        ' Any error in stopping or restarting jumps to error_button, which shows it and returns
        ' False. OK then keeps the dialog open and Apply stays enabled. The new name is already
        ' stored by then.
        On Error GoTo error_button

        EncoderState._profileSettings.VideoInputDevice = "カメラ{name}" & Me.ComboBoxDevice.Text
        ' When the encoder is running, it is stopped before the capture preview is updated and
        ' then started again. The data view must be re-attached to MainForm.PictureBoxCam and
        ' started afresh for the picture to show after the restart.
        If EncoderState.WmeCam.RunState = WMEncoderLib.WMENC_ENCODER_STATE.WMENC_ENCODER_RUNNING Then

            EncoderState.WmeCam.Stop()
            EncoderState.UpdateCapturePreview(CUShort(EncoderState.CamVideoSourceIndex))

            EncoderState.WmeCam.Start()
            EncoderState.WmeDataViewMovingPicCam.SetViewProperties(EncoderState.DataViewCamIndex, MainForm.PictureBoxCam.Handle.ToInt32())
            EncoderState.WmeDataViewMovingPicCam.StartView(EncoderState.DataViewCamIndex)

            ' Refreshes the main form's button state, which must follow WmeCam.Start so it sees
            ' the running encoder.
            MainForm.ButtonTextAndTip("", 0) ' after WmeCam.Start

        Else
            ' When the encoder is not running, only the preview source is updated and nothing is
            ' started.
            EncoderState.UpdateCapturePreview(CUShort(EncoderState.CamVideoSourceIndex))
        End If

        Exit Function

error_button:

        MessageBox.Show(CStr(Err.Number) + " - " + Err.Description, NativeMethods.AppInfo.Title)
        Return False

    End Function

    Private Sub ButtonOk_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonOk.Paint
        If NativeMethods.UnderlineFlag = True Then
            Dim myPen As New System.Drawing.Pen(System.Drawing.Color.Black, 1)
            ' Draws a 1-pixel black horizontal line from X to X+9, only while UnderlineFlag is set.
            e.Graphics.DrawLine(myPen, UiStrings.CameraDeviceOkLineX, UiStrings.CameraDeviceOkLineY, UiStrings.CameraDeviceOkLineX + 9, UiStrings.CameraDeviceOkLineY)
            myPen.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same underline drawing as ButtonOk_Paint, using the Close button's coordinates.
    ''' </summary>
    Private Sub ButtonClose_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonClose.Paint
        If NativeMethods.UnderlineFlag = True Then
            Dim myPen As New System.Drawing.Pen(System.Drawing.Color.Black, 1)
            e.Graphics.DrawLine(myPen, UiStrings.CameraDeviceCloseLineX, UiStrings.CameraDeviceCloseLineY, UiStrings.CameraDeviceCloseLineX + 9, UiStrings.CameraDeviceCloseLineY)
            myPen.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same underline drawing as ButtonOk_Paint, using the Apply button's coordinates.
    ''' </summary>
    Private Sub ButtonApply_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonApply.Paint
        If NativeMethods.UnderlineFlag = True Then
            Dim myPen As New System.Drawing.Pen(System.Drawing.Color.Black, 1)
            e.Graphics.DrawLine(myPen, UiStrings.CameraDeviceApplyLineX, UiStrings.CameraDeviceApplyLineY, UiStrings.CameraDeviceApplyLineX + 9, UiStrings.CameraDeviceApplyLineY)
            myPen.Dispose()
        End If
    End Sub

    'Sizeチェンジ
    Private Sub Form_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Keeps the combo box width tied to the form width; for example, a form 400 wide with the
        ' combo at Left 12 gives 400 - 36 = 364.
        Me.ComboBoxDevice.Width = Me.Width - Me.ComboBoxDevice.Left * 3
    End Sub

    Private Sub ComboBoxDevice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxDevice.TextChanged
        ' Any change of text, typed or selected, marks the choice as pending so it can be applied.
        Me.ButtonApply.Enabled = True
    End Sub

End Class
