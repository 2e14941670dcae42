' Splits the media file selected in the main form's recording list into consecutive clips of a
' user-chosen length, using a Windows Media Encoder basic-edit object, and keeps that length in
' the current user's registry. Loading reads the saved hours, minutes and seconds and fills the
' combo boxes, and the split button converts them to milliseconds and starts clip zero.
' ExecuteClip sets one clip's mark-in and mark-out, starts the editor and pumps messages until the
' state-change handler marks it finished. That handler starts the next clip while EndTime is short
' of the source duration. A timer mirrors progress and elapsed time, and the stop button sets
' IsCancel to end the chain.
Imports Microsoft.Win32

Public Class AverageSplitForm
    '分割文件
    Private WithEvents AverageBasicEdit As WMEncoderLib.WMEncBasicEdit
    ''' <summary>
    ''' Set by OnStateChange when the editor stops and polled by the wait loop in ExecuteClip; it is
    ''' the only thing that ends that loop.
    ''' </summary>
    Dim Finished As Boolean '分割状况
    Dim SecondInterval As Decimal '分割间隔时间
    Dim SourceDuration As Decimal '文件总时长
    Dim ClipDuration As Decimal '划分后每片的时长
    Dim ClipFileCount As ULong '经划分后产生的文件个数
    ''' <summary>
    ''' Zero-based index of the clip being written; the output file number and the index label show
    ''' it plus one.
    ''' </summary>
    Dim ClipFileStartIndex As ULong '划分文件起始序列号
    ''' <summary>
    ''' Written by ExecuteClip and read by OnStateChange to decide whether another clip remains.
    ''' </summary>
    Dim EndTime As Decimal '当前片段的截止点
    Dim OutputSourceFileNameOnly As String '文件名
    Dim OutputFileNumber As String '文件序号部分
    Dim OutputSourceFileExtendOnly As String '只扩展名
    Dim IsCancel As Boolean '是否取消操作
    '当前时间
    Dim BegunTime As Date 'System.DateTime


    Private Sub AverageSplitForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim stemLength As Integer '
        IsCancel = False '初始化
        '
        stemLength = MainForm.FileListBoxRecFileList.FileName.Length - 4
        '
        LabelSourceFileName.Text = MainForm.FileListBoxRecFileList.FileName.Substring(0, stemLength) '录制文件名
        '设置控件文本
        LabelSourceFileName.Text = NativeMethods.Display.RecordFolder & HandlePublicConst.StringFileName & MainForm.FileListBoxRecFileList.FileName
        ' Clips are written to the same folder as the source.
        LabelOutputFolderName.Text = NativeMethods.Display.RecordFolder & HandlePublicConst.StringFileName
        OutputSourceFileNameOnly = MainForm.FileListBoxRecFileList.FileName.Substring(0, stemLength)
        OutputSourceFileExtendOnly = MainForm.FileListBoxRecFileList.FileName.Substring(stemLength, 4)

        ' Saved values must be read before SetComboBox, which selects them in the combo boxes.
        GetSplitMediaFileParams()
        SetComboBox()
        InitForm()

        ProgressBar.Value = 0
    End Sub

    Private Sub ButtonSplit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSplit.Click
        ' CUShort throws on empty or non-numeric combo text.
        NativeMethods.SplitSetting.ClipHour = CUShort(ComboBoxSplitHour.Text)
        NativeMethods.SplitSetting.ClipMinute = CUShort(ComboBoxSplitMinute.Text)
        NativeMethods.SplitSetting.ClipSecond = CUShort(ComboBoxSplitSecond.Text)
        ' Milliseconds: 0 h 1 min 30 s gives (0 + 60 + 30) * 1000 = 90000.
        ClipDuration = (NativeMethods.SplitSetting.ClipHour * 3600 + NativeMethods.SplitSetting.ClipMinute * 60 + NativeMethods.SplitSetting.ClipSecond) * 1000
        ' All three at zero would divide by zero in ExecuteClip, so nothing starts.
        If ClipDuration <= 0 Then
            Return
        End If
        ClipFileStartIndex = 0
        IsCancel = False
        ButtonStop.Enabled = True
        ButtonSplit.Enabled = False
        ButtonClose.Enabled = False
        SaveSplitPara()
        ' Reference point for the elapsed-time label that the timer updates.
        BegunTime = Now
        ExecuteClip(ClipFileStartIndex)
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Close()
    End Sub

    Private Sub SetComboBox()
        Dim I As UShort
        '
        I = 0
        ' The item lists offer 0–23 hours and 0–59 minutes and seconds.
        For I = 0 To 23
            ComboBoxSplitHour.Items.Add(I.ToString())
        Next I
        I = 0
        For I = 0 To 59
            ComboBoxSplitMinute.Items.Add(I.ToString())
        Next I
        I = 0
        For I = 0 To 59
            ComboBoxSplitSecond.Items.Add(I.ToString())
        Next I
        ' Shows the values GetSplitMediaFileParams read from the registry, or zeros if none were
        ' stored.
        ComboBoxSplitHour.Text = NativeMethods.SplitSetting.ClipHour.ToString
        ComboBoxSplitMinute.Text = NativeMethods.SplitSetting.ClipMinute.ToString
        ComboBoxSplitSecond.Text = NativeMethods.SplitSetting.ClipSecond.ToString
        '
    End Sub
    '
    Private Sub AverageBasicEdit_OnStateChange(ByVal enumState As WMEncoderLib.WMENC_BASICEDIT_STATE) Handles AverageBasicEdit.OnStateChange
        ' Other states are ignored; only a stop ends the current clip's wait.
        If enumState = WMEncoderLib.WMENC_BASICEDIT_STATE.WMENC_BASICEDIT_STOPPED Then
            Finished = True
            ' EndTime holds the end of the clip just written. Move on only while that end is
            ' short of the duration and the user has not stopped.
            If EndTime < SourceDuration And Not IsCancel Then
                ClipFileStartIndex += 1
                ExecuteClip(ClipFileStartIndex)
            Else
                ' Last clip done or run cancelled: stop the timer, reset the state text, refresh
                ' the main form's file list so the new clips appear, and let the user split again
                ' or close.
                ProgressTimer.Enabled = False
                LabelSplitState.Text = UiStrings.StringSplitState
                MainForm.FileListBoxRecFileList.Refresh()
                ButtonSplit.Enabled = True
                ButtonClose.Enabled = True

            End If
        End If
    End Sub
    Private Sub ProgressTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProgressTimer.Tick
        ' After Stop is pressed, the timer switches itself off on its next tick instead of reading
        ' the editor.
        If IsCancel Then
            ProgressTimer.Enabled = False
            Return
        End If
        ProgressBar.Value = AverageBasicEdit.ProgressPercent '更新进度条
        Select Case AverageBasicEdit.RunState
            Case WMEncoderLib.WMENC_BASICEDIT_STATE.WMENC_BASICEDIT_RUNNING
                LabelSplitState.Text = UiStrings.StringSplitDoing
            Case WMEncoderLib.WMENC_BASICEDIT_STATE.WMENC_BASICEDIT_STOPPED
                LabelSplitState.Text = UiStrings.StringSplitState
        End Select

        ' DateDiff's interval comes from the string resolver, and GetTimeStr formats the result as
        ' a count of seconds.
        LabelElapsedtime.Text = GetTimeStr(DateDiff(StringResolver.GetString(2131697964), BegunTime, Now))
    End Sub

    ''' <summary>
    ''' Writes one clip and returns True once the editor has stopped; if the run was cancelled it
    ''' returns False at once without touching the editor.
    ''' </summary>
    Private Function ExecuteClip(ByVal FileClipStartIndex As UShort) As Boolean
        If IsCancel Then
            Exit Function
        Else
            ClipFileStartIndex = FileClipStartIndex '将产生的序列码具体值
            ExecuteClip = False '初始化
            ProgressTimer.Enabled = False
            Finished = False '分割状态为"未分割"
            ' A fresh editor is created for every clip, and reassigning the WithEvents field moves
            ' the OnStateChange hook to it.
            AverageBasicEdit = New WMEncoderLib.WMEncBasicEdit '创建一项分割
            AverageBasicEdit.MediaFile = LabelSourceFileName.Text '分割文件
            ' Duration is compared and divided in the same units as ClipDuration.
            SourceDuration = AverageBasicEdit.Duration '文件总时长
            '

            If (ClipDuration > SourceDuration) Then
                ClipDuration = SourceDuration
            End If
            '
            ClipFileCount = Fix((SourceDuration) / ClipDuration) ' 计算分割后的文件个数
            If (SourceDuration Mod ClipDuration) > 0 Then
                ClipFileCount += 1
            End If
            LabelFileIndex.Text = ((ClipFileStartIndex) + 1) & "/" & ClipFileCount
            '
            OutputFileNumber = "000" & ((ClipFileStartIndex) + 1)
            OutputFileNumber = OutputFileNumber.Substring(OutputFileNumber.Length - 3)
            AverageBasicEdit.OutputFile = LabelOutputFolderName.Text & OutputSourceFileNameOnly & "_" & OutputFileNumber & OutputSourceFileExtendOnly
            AverageBasicEdit.Index = True '创建分割文件
            ' Continuing the example, clip 2 marks in at 2 * 60000 = 120000, and since 180000
            ' passes 125000 it marks out at 125000, which also ends the chain in OnStateChange.
            AverageBasicEdit.MarkIn = CDec(ClipFileStartIndex) * ClipDuration '截取起始点分割
            If (AverageBasicEdit.MarkIn + ClipDuration) > SourceDuration Then '
                EndTime = SourceDuration '截取截止点
            Else
                EndTime = AverageBasicEdit.MarkIn + ClipDuration
            End If
            AverageBasicEdit.MarkOut = EndTime
            AverageBasicEdit.Start() '开始分割
            ProgressTimer.Enabled = True '控件_分割分时计数
            ' Wait here, pumping messages, until OnStateChange sees the stop and sets Finished.
            ' The handler starts the next clip from inside this loop, so the calls nest one level
            ' per clip. Each outer call only finishes after the inner ones have returned.
            While Not Finished
                System.Windows.Forms.Application.DoEvents()
            End While
            ProgressBar.Value = 100 '分割完毕
            LabelSplitState.Text = UiStrings.StringSplitState '
            ButtonStop.Enabled = False
            ExecuteClip = True
        End If
    End Function
    Private Sub SaveSplitPara()
        ' Any error, such as a non-numeric combo entry or a registry failure, jumps to the empty
        ' label and is ignored; settings already assigned stay changed.
        On Error GoTo Save_failure
        NativeMethods.SplitSetting.ClipHour = CUShort(ComboBoxSplitHour.Text) '将组合框中的时、分、秒值保存
        NativeMethods.SplitSetting.ClipMinute = CUShort(ComboBoxSplitMinute.Text)
        NativeMethods.SplitSetting.ClipSecond = CUShort(ComboBoxSplitSecond.Text)
        SaveSplitMediaFile() '将分割时间参数存入注册表
        Exit Sub
Save_failure:

    End Sub
    Private Sub GetSplitMediaFileParams()
        On Error GoTo Register_Not_Exists
        ' Zeroed first so a missing key or value leaves 0; a missing key makes OpenSubKey return
        ' Nothing, and the first GetValue then fails into the handler.
        NativeMethods.SplitSetting.ClipHour = 0
        NativeMethods.SplitSetting.ClipMinute = 0
        NativeMethods.SplitSetting.ClipSecond = 0 '初始化
        Dim key As RegistryKey '
        key = Registry.CurrentUser.OpenSubKey(HandlePublicConst.StringRegisterKeyPath, False) '打开相应项
        ' A missing value name returns Nothing, which CUShort turns into 0.
        NativeMethods.SplitSetting.ClipHour = CUShort(key.GetValue(HandlePublicConst.StringRegisterClipHour)) '取值
        NativeMethods.SplitSetting.ClipMinute = CUShort(key.GetValue(HandlePublicConst.StringRegisterClipMinute))
        NativeMethods.SplitSetting.ClipSecond = CUShort(key.GetValue(HandlePublicConst.StringRegisterClipSecond))
        key.Close()
        Exit Sub
Register_Not_Exists:
        ' Closes the key when opening succeeded but reading a value failed.
        If key IsNot Nothing Then key.Close()
    End Sub
    Public Sub SaveSplitMediaFile()
        On Error GoTo Save_failure
        Dim key As RegistryKey '声明
        ' CreateSubKey opens the key if it exists and creates it otherwise, so the first save also
        ' works when nothing was stored before.
        key = Registry.CurrentUser.CreateSubKey(HandlePublicConst.StringRegisterKeyPath)
        ' Stored as DWORD, matching the CUShort reads in GetSplitMediaFileParams.
        key.SetValue(HandlePublicConst.StringRegisterClipHour, NativeMethods.SplitSetting.ClipHour, Microsoft.Win32.RegistryValueKind.DWord) '修改注册表保存内容
        key.SetValue(HandlePublicConst.StringRegisterClipMinute, NativeMethods.SplitSetting.ClipMinute, Microsoft.Win32.RegistryValueKind.DWord)
        key.SetValue(HandlePublicConst.StringRegisterClipSecond, NativeMethods.SplitSetting.ClipSecond, Microsoft.Win32.RegistryValueKind.DWord)
        key.Close()
        Exit Sub
Save_failure:
    End Sub

    Private Sub ButtonStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStop.Click
        ' Set before Stop so that when the editor reports the stopped state, OnStateChange takes
        ' the finishing branch instead of starting the next clip, and the timer and ExecuteClip
        ' return early.
        IsCancel = True

        ButtonSplit.Enabled = True
        ButtonStop.Enabled = False
        ButtonClose.Enabled = True
        AverageBasicEdit.Stop()
    End Sub
    Private Sub InitForm()
        ' All visible text comes from UiStrings rather than the designer.
        Me.Text = UiStrings.StringSplitVideoCaption
        LabelSourceFile.Text = UiStrings.StringSourceFileName
        LabelOutputFolder.Text = UiStrings.StringOutputDir
        LabelSplitHour.Text = UiStrings.StringHour
        LabelSplitMinute.Text = UiStrings.StringMinute
        LabelSplitSecond.Text = UiStrings.StringSecond
        LabelPerClip.Text = UiStrings.StringPerClip
        LabelSplitState.Text = UiStrings.StringSplitState
        LabelElapsedtimeText.Text = UiStrings.StringElapsedtime
        ButtonSplit.Text = UiStrings.StringBeginSplit
        ToolTip1.SetToolTip(ButtonSplit, UiStrings.StringBeginSplitToolTip)
        ButtonStop.Text = UiStrings.StringStopSplit
        ToolTip1.SetToolTip(ButtonStop, UiStrings.StringStopSplitToolTip)
        ButtonClose.Text = UiStrings.StringClose
        ToolTip1.SetToolTip(ButtonClose, UiStrings.StringCloseToolTip)
    End Sub

    Private Sub ButtonSplit_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonSplit.Paint
        Dim Mypen As Pen
        If NativeMethods.UnderlineFlag Then
            Mypen = New Pen(Color.Black, 1.0)
            e.Graphics.DrawLine(Mypen, _
            UiStrings.SplitUnderlineLeft, _
            UiStrings.SplitUnderlineTop, _
            UiStrings.SplitUnderlineLeft + 9, _
            UiStrings.SplitUnderlineTop)
            Mypen.Dispose()
        End If
    End Sub

    Private Sub ButtonStop_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonStop.Paint
        Dim Mypen As Pen
        ' Same line as on the split button, at the stop button's coordinates.
        If NativeMethods.UnderlineFlag Then
            Mypen = New Pen(Color.Black, 1.0)
            e.Graphics.DrawLine(Mypen, _
            UiStrings.StopUnderlineLeft, _
            UiStrings.StopUnderlineTop, _
            UiStrings.StopUnderlineLeft + 9, _
            UiStrings.StopUnderlineTop)
            Mypen.Dispose()
        End If
    End Sub

    Private Sub ButtonClose_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonClose.Paint
        Dim Mypen As Pen
        ' Same line again, at the close button's coordinates.
        If NativeMethods.UnderlineFlag Then
            Mypen = New Pen(Color.Black, 1.0)
            e.Graphics.DrawLine(Mypen, _
            UiStrings.CloseUnderlineLeft, _
            UiStrings.CloseUnderlineTop, _
            UiStrings.CloseUnderlineLeft + 9, _
            UiStrings.CloseUnderlineTop)
            Mypen.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Formats a count of seconds as two-digit hours, minutes and seconds joined by a separator
    ''' from the string resolver; 3725 gives 01, 02 and 05.
    ''' </summary>
    Public Function GetTimeStr(ByVal lTime As Long) As String
        Dim HourStr, MinuteStr As String
        ' Prefixing "0" and keeping the last two characters pads single digits: 5 becomes "05",
        ' while 45 stays "45".
        Dim SecondStr As String = "0" & (lTime Mod 60)
        SecondStr = SecondStr.Substring(SecondStr.Length - 2)
        MinuteStr = "0" & (Int(lTime / 60) Mod 60)
        MinuteStr = MinuteStr.Substring(MinuteStr.Length - 2)
        HourStr = "0" & Int(lTime / 3600)
        HourStr = HourStr.Substring(HourStr.Length - 2)
        Return HourStr & StringResolver.GetString(2131701409) & MinuteStr & StringResolver.GetString(2131701409) & SecondStr
    End Function
End Class
