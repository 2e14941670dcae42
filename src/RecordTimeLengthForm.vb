''' <summary>
''' Edits a recording duration split into days, hours, minutes and seconds. On load the captions
''' come from UiStrings, the combo boxes are given value lists and the current values from
''' NativeMethods.RecordSettings, and Apply is disabled. Editing any box enables Apply again. OK and
''' Apply both run SaveValue, which writes the four parts and their total in seconds back to
''' RecordSettings and has MainForm save them. OK closes the form only when that save succeeds.
''' </summary>
Public Class RecordTimeLengthForm
    Sub New()
        ' 此调用是 Windows 窗体设计器所必需的。

        InitializeComponent()

    End Sub
    Private Sub RecordTimeLengthForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowCultureString()
        ' InitAllCombox sets the combo box Text, which raises the TextChanged handlers and enables
        ' Apply, so Apply must be disabled after this call.
        InitAllCombox()
        '应用不可以使用
        ButtonApply.Enabled = False
    End Sub
    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        '关闭
        Me.Close()
    End Sub
    Private Sub InitAllCombox()
        '初始化组合框
        Dim i As UInt16 = 0
        i = 0
        ' Day choices run 0 through 365, hours 0 through 23, and minutes and seconds 0 through 59.
        Do While (i <= 365)
            ComboBoxRecordTimeLengthDay.Items.Add(i.ToString)
            i += 1
        Loop
        i = 0
        Do While (i <= 23)
            ComboBoxRecordTimeLengthHour.Items.Add(i.ToString)
            i += 1
        Loop
        i = 0
        Do While (i <= 59)
            ComboBoxRecordTimeLengthMinute.Items.Add(i.ToString)
            i += 1
        Loop
        i = 0
        Do While (i <= 59)
            ComboBoxRecordTimeLengthSecond.Items.Add(i.ToString)
            i += 1
        Loop
        '赋初值
        ComboBoxRecordTimeLengthDay.Text = NativeMethods.RecordSettings.Day.ToString
        ComboBoxRecordTimeLengthHour.Text = NativeMethods.RecordSettings.Hour.ToString
        ComboBoxRecordTimeLengthMinute.Text = NativeMethods.RecordSettings.Minute.ToString
        ComboBoxRecordTimeLengthSecond.Text = NativeMethods.RecordSettings.Second.ToString
    End Sub
    Private Sub ShowCultureString()
        ' Every caption and tooltip is taken from UiStrings rather than left at its designer
        ' value.
        Me.Text = UiStrings.RecordTimeLengthFormText
        Me.LabelRecordTimeLengthDay.Text = UiStrings.RecordTimeLengthDayText
        Me.LabelRecordTimeLengthHour.Text = UiStrings.RecordTimeLengthHourText
        Me.LabelRecordTimeLengthMinute.Text = UiStrings.RecordTimeLengthMinuteText
        Me.LabelRecordTimeLengthSecond.Text = UiStrings.RecordTimeLengthSecondText
        Me.LabelRecordTimeLengthNotice.Text = UiStrings.RecordTimeLengthNoticeText
        Me.ButtonOK.Text = UiStrings.RecordTimeLengthOkText
        Me.ToolTip1.SetToolTip(Me.ButtonOK, UiStrings.RecordTimeLengthOkToolTip)
        Me.ButtonClose.Text = UiStrings.RecordTimeLengthCloseText
        Me.ToolTip1.SetToolTip(Me.ButtonClose, UiStrings.RecordTimeLengthCloseToolTip)
        Me.ButtonApply.Text = UiStrings.RecordTimeLengthApplyText
        Me.ToolTip1.SetToolTip(Me.ButtonApply, UiStrings.RecordTimeLengthApplyToolTip)
    End Sub
    Private Sub ButtonOK_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonOK.Paint
        '输出线条
        If NativeMethods.UnderlineFlag = True Then
            ' When UnderlineFlag is set, a 1-pixel black line runs from (X, Y) to (X + 9, Y), at
            ' the coordinates UiStrings gives for this button; the pen is created and disposed on
            ' each paint.
            Dim PenBlack As New Drawing.Pen(Color.Black, 1)

            e.Graphics.DrawLine(PenBlack, UiStrings.RecordTimeLengthOkLineX, UiStrings.RecordTimeLengthOkLineY, UiStrings.RecordTimeLengthOkLineX + 9, UiStrings.RecordTimeLengthOkLineY)
            PenBlack.Dispose()
        End If
    End Sub
    Private Sub ButtonClose_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonClose.Paint
        '输出线条
        If NativeMethods.UnderlineFlag = True Then
            Dim PenBlack As New Drawing.Pen(Color.Black, 1)

            e.Graphics.DrawLine(PenBlack, UiStrings.RecordTimeLengthCloseLineX, UiStrings.RecordTimeLengthCloseLineY, UiStrings.RecordTimeLengthCloseLineX + 9, UiStrings.RecordTimeLengthCloseLineY)
            PenBlack.Dispose()
        End If
    End Sub
    Private Sub ButtonApply_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonApply.Paint
        '输出线条
        If NativeMethods.UnderlineFlag = True Then
            Dim PenBlack As New Drawing.Pen(Color.Black, 1)

            e.Graphics.DrawLine(PenBlack, UiStrings.RecordTimeLengthApplyLineX, UiStrings.RecordTimeLengthApplyLineY, UiStrings.RecordTimeLengthApplyLineX + 9, UiStrings.RecordTimeLengthApplyLineY)
            PenBlack.Dispose()
        End If
    End Sub
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        ' On a failed save the form stays open with the entered text.
        If SaveValue() = True Then
            Me.Close()
        End If
    End Sub
    Private Sub ButtonApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonApply.Click
        ' After a failed save Apply stays enabled, so the user can correct the values and retry.
        If SaveValue() = True Then
            '应用不可以使用
            ButtonApply.Enabled = False
        End If
    End Sub
    Private Function SaveValue() As Boolean
        SaveValue = True
        ' Any error raised below, such as text that is not a number or is outside UInt16's 0 to
        ' 65535 range, jumps to L0; fields assigned before the failing line keep their new values.
        On Error GoTo L0
        NativeMethods.RecordSettings.Day = CType(ComboBoxRecordTimeLengthDay.Text, UInt16)
        NativeMethods.RecordSettings.Hour = CType(ComboBoxRecordTimeLengthHour.Text, UInt16)
        NativeMethods.RecordSettings.Minute = CType(ComboBoxRecordTimeLengthMinute.Text, UInt16)
        NativeMethods.RecordSettings.Second = CType(ComboBoxRecordTimeLengthSecond.Text, UInt16)
        ' The box texts are converted to numbers here and summed as seconds: 1 day, 2 hours, 3
        ' minutes, 4 seconds gives 86400 + 7200 + 180 + 4 = 93784.
        NativeMethods.RecordSettings.FileSize = ComboBoxRecordTimeLengthDay.Text * 24 * 3600 + ComboBoxRecordTimeLengthHour.Text * 3600 + ComboBoxRecordTimeLengthMinute.Text * 60 + ComboBoxRecordTimeLengthSecond.Text
        '保存配置
        MainForm.SaveRecordTimeLengthSet()
        ' Leaving here skips L0, so a save with no error returns True.
        Exit Function
L0:
        SaveValue = False
    End Function
    ''' <summary>
    ''' Any edit makes Apply available again, and the other three boxes do the same.
    ''' </summary>
    Private Sub ComboBoxRecordTimeLengthDay_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxRecordTimeLengthDay.TextChanged
        '应用可以使用
        ButtonApply.Enabled = True
    End Sub
    Private Sub ComboBoxRecordTimeLengthHour_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxRecordTimeLengthHour.TextChanged
        '应用可以使用
        ButtonApply.Enabled = True
    End Sub
    Private Sub ComboBoxRecordTimeLengthMinute_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxRecordTimeLengthMinute.TextChanged
        '应用可以使用
        ButtonApply.Enabled = True
    End Sub
    Private Sub ComboBoxRecordTimeLengthSecond_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxRecordTimeLengthSecond.TextChanged
        '应用可以使用
        ButtonApply.Enabled = True
    End Sub
End Class
