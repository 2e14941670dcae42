' Provides a borderless, topmost window whose bounds mark the screen rectangle to record, starting
' from RecScreenArea. Dragging the window moves the rectangle, the position and size labels show
' the window's current bounds, and PositionTimer keeps them current. Either start button sets the
' shared RecScreen*Add offsets and the FullScreen flag, then hands off to
' MainForm.StartRec_AS_Pre. If the live-playback option is off, or an error is raised, the window
' closes instead.
#Region " ゴースト矩形 "

Public Class RecScreenOverlayForm

    Sub New()
        ' このメソッドは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() を呼び出した後で初期化を追加します。


    End Sub

    Private Sub RecScreenOverlayForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Captions and tooltips are filled in before the bounds are copied, so they are set before
        ' the window takes the RecScreenArea size.
        RecScreenOverlayForm_Init()
        Me.Top = RecScreenArea.Top
        Me.Left = RecScreenArea.Left
        Me.Height = RecScreenArea.Height
        Me.Width = RecScreenArea.Width
        ' Top = -100 parks the nudge buttons and the full-screen button above the client area, so
        ' they are not visible on load.
        ButtonUp.Top = -100
        ButtonLeft.Top = -100
        ButtonDown.Top = -100
        ButtonRight.Top = -100
        ButtonRecFullScreen.Top = -100
        Me.TopMost = True

        ' These labels give the first readout; PositionTimer_Tick rewrites them with the same four
        ' values afterwards.
        LabelTopNumber.Text = Me.Top
        LabelHeightNumber.Text = Me.Height
        LabelLeftNumber.Text = Me.Left
        LabelWidthNumber.Text = Me.Width


    End Sub

    Private Sub RecScreenOverlayForm_Init()

        ToolTip1.SetToolTip(Me, UiStrings.OverlayToolTip)

        ButtonStart.Text = UiStrings.StartText
        ToolTip1.SetToolTip(ButtonStart, UiStrings.StartToolTip)

        ButtonCancel.Text = UiStrings.CancelText
        ToolTip1.SetToolTip(ButtonCancel, UiStrings.CancelToolTip)


        LabelTop.Text = UiStrings.TopText
        LabelHeight.Text = UiStrings.HeightText
        LabelLeft.Text = UiStrings.LeftText
        LabelWidth.Text = UiStrings.WidthText

    End Sub

    ''' <summary>
    ''' The window has no title bar, so a left-button press on it starts the drag.
    ''' </summary>
    Private Sub RecScreenOverlayForm_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' 左ボタンでドラッグ
        If e.Button = MouseButtons.Left Then
            ' タイトルバーのないフォームをクリック & ドラッグ
            ReleaseCapture()
            ' Releasing the capture and sending a system move command to the window handle lets
            ' Windows run its own move loop, as if the title bar were being dragged.
            SendMessageA(Me.Handle.ToInt32, &H112, &HF012, 0)
        End If
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

    Private Sub RecScreenOverlayForm_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The Start button is kept 20 px above the bottom edge, with Cancel on the same row; for
        ' example, a height of 300 and a button height of 23 give Top = 257.
        ButtonStart.Top = Me.Height - ButtonStart.Height - 20
        ButtonCancel.Top = ButtonStart.Top
        LabelTop.Top = 0
        LabelTopNumber.Top = 0
        LabelHeight.Top = 0
        LabelHeightNumber.Top = 0
        ' The labels form two rows at the top: Top and Height on row 0, and Left and Width
        ' directly below them.
        LabelLeft.Top = LabelTop.Bottom
        LabelLeftNumber.Top = LabelLeft.Top
        LabelWidth.Top = LabelHeight.Bottom
        LabelWidthNumber.Top = LabelWidth.Top


    End Sub

    ''' <summary>
    ''' When UnderlineFlag is set, a 10 px red line (from X to X+9) is drawn at the position given
    ''' by UiStrings, and the pen is disposed on each paint.
    ''' </summary>
    Private Sub ButtonStart_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles ButtonStart.Paint
        If UnderlineFlag = True Then
            Dim p As Pen
            p = New Pen(System.Drawing.Color.Red, 1)
            e.Graphics.DrawLine(p, UiStrings.StartLineX, UiStrings.StartLineY, UiStrings.StartLineX + 9, UiStrings.StartLineY)
            p.Dispose()
        End If
    End Sub

    Private Sub ButtonCancel_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles ButtonCancel.Paint
        If UnderlineFlag = True Then
            Dim p As Pen
            p = New Pen(System.Drawing.Color.Red, 1)
            e.Graphics.DrawLine(p, UiStrings.CancelLineX, UiStrings.CancelLineY, UiStrings.CancelLineX + 9, UiStrings.CancelLineY)
            p.Dispose()

        End If
    End Sub

    Private Sub PositionTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PositionTimer.Tick
        LabelTopNumber.Text = Me.Top
        LabelHeightNumber.Text = Me.Height
        LabelLeftNumber.Text = Me.Left
        LabelWidthNumber.Text = Me.Width
    End Sub

    ''' <summary>
    ''' Each nudge button moves the window by one pixel in its direction.
    ''' </summary>
    Private Sub ButtonUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUp.Click
        Me.Top = Me.Top - 1
    End Sub

    Private Sub ButtonDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDown.Click
        Me.Top = Me.Top + 1
    End Sub

    Private Sub ButtonLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLeft.Click
        Me.Left = Me.Left - 1
    End Sub

    Private Sub ButtonRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRight.Click
        Me.Left = Me.Left + 1

    End Sub

    Private Sub ButtonRecFullScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRecFullScreen.Click
        ' If an error is raised, control jumps to err_ and the window closes.
        On Error GoTo err_

        If Options.LivePlaybackRecScreen = False Then
            MessageBox.Show(UiStrings.RecScreenMessage, AppInfo.Title)
        Else
            ' The full-screen path passes all zeros with FullScreen True to StartRec_AS_Pre.
            RecScreenLeftAdd = 0
            RecScreenTopAdd = 0
            RecScreenRightAdd = 0
            RecScreenBottomAdd = 0
            FullScreen = True
            MainForm.StartRec_AS_Pre()
            Exit Sub
        End If
' Control reaches this label either by error or after the option-off message, so in both cases the
' window closes; after a successful start, Exit Sub keeps it open.
err_:
        Me.Close()

    End Sub


    Private Sub ButtonStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStart.Click
        On Error GoTo err_

        If Options.LivePlaybackRecScreen = False Then
            MessageBox.Show(UiStrings.RecScreenMessage, AppInfo.Title)
        Else
            ' Non-zero system-metric offsets are stored for the windowed capture, while the
            ' full-screen path stores zeros.
            RecScreenLeftAdd = GetSystemMetrics(&H45)
            RecScreenTopAdd = GetSystemMetrics(&H45)
            RecScreenRightAdd = GetSystemMetrics(&H44)
            RecScreenBottomAdd = GetSystemMetrics(&H44)
            ' The pointer is moved 10 px right of the left edge and 20 px below the bottom edge,
            ' which is outside the window.
            SetCursorPos(Me.Left + 10, Me.Bottom + 20)
            FullScreen = False
            MainForm.StartRec_AS_Pre()
            Exit Sub
        End If
err_:
        Me.Close()

    End Sub

End Class

#End Region
