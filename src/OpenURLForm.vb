' A small dialog that takes a file path or address and passes it to the main form's ToPlay, then
' closes. Its Browse button instead runs the main form's Open menu handler. Closing sets the main
' form back to TopMost when NativeMethods.MainFormWasTopMost says it was. The texts and tooltips
' come from UiStrings when the form loads, and the three buttons draw a short line under their
' text while UnderlineFlag is set.
Imports System
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports Microsoft.Win32

Public Class OpenURLForm

    ''' <summary>
    ''' Only sets TopMost back to True. When the flag is False, the main form's TopMost is left as
    ''' it is.
    ''' </summary>
    Private Sub OpenURLForm_FormClosing(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.FormClosingEventArgs) _
        Handles Me.FormClosing
        'close event

        If NativeMethods.MainFormWasTopMost = True Then
            My.Forms.MainForm.TopMost = True
        End If

    End Sub

    Private Sub OpenURLForm_Resize( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles Me.Resize
        ' Keeps the combo box 100 pixels narrower than the form. For example, a width of 500 gives
        ' 400.
        UrlComboBox.Width = Me.Width - 100
    End Sub

    Private Sub OpenURLForm_Load( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles Me.Load

        ' Runs on Load, so the texts are in place before the form is first shown.
        Call SetLanguageNow()

    End Sub

    Private Sub SetLanguageNow()
        Me.Text = UiStrings.OpenURLForm_TitleLable
        LabelPleaseText.Text = UiStrings.OpenURLForm_PleaseLable
        LabelOpenText.Text = UiStrings.OpenURLForm_OpenLable

        ButtonOK.Text = UiStrings.OpenURLForm_OkButton
        Me.HelpTooltips.SetToolTip(Me.ButtonOK, UiStrings.OpenURLForm_OkButtonTTip)

        ButtonCancel.Text = UiStrings.OpenURLForm_CancelButton
        Me.HelpTooltips.SetToolTip(Me.ButtonCancel, UiStrings.OpenURLForm_CancelButtonTTip)

        ButtonBrowse.Text = UiStrings.OpenURLForm_BrowseButton
        Me.HelpTooltips.SetToolTip(Me.ButtonBrowse, UiStrings.OpenURLForm_BrowseButtonTTip)

    End Sub

    Private Sub ButtonCancel_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles ButtonCancel.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Enter takes the same path as clicking OK, including its check for empty input.
    ''' </summary>
    Private Sub UrlComboBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles UrlComboBox.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ButtonOK_Click(Me.ButtonOK, New System.EventArgs)
        End Select
    End Sub

    Private Sub ButtonOK_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles ButtonOK.Click
        ' Blank or whitespace-only input does nothing, and the form stays open.
        If Trim(UrlComboBox.Text).Length = 0 Then
            Exit Sub
        End If
        ' The trimmed address is stored in PlayFile before playback starts, so it is set even if
        ' ToPlay fails.
        PlayFile = Trim(UrlComboBox.Text)
        ' Playback is started through the main form before this dialog closes.
        My.Forms.MainForm.ToPlay(PlayFile)
        Me.Close()
    End Sub

#Region "========== Draw ButtonBrowse ButtonCancel ButtonOK ==========="
    Private Sub ButtonOK_Paint( _
        ByVal sender As Object, _
        ByVal e As System.Windows.Forms.PaintEventArgs) _
        Handles ButtonOK.Paint
        ' Draws a 10-pixel line, from x to x + 9, only while UnderlineFlag is set.
        If UnderlineFlag = True Then
            Dim objPen As New Pen( _
            Color.Black, 1)
            e.Graphics.DrawLine( _
                objPen, _
                UiStrings.OpenURLForm_OkButtonLineX, _
                UiStrings.OpenURLForm_OkButtonLineY, _
                UiStrings.OpenURLForm_OkButtonLineX + 9, _
                UiStrings.OpenURLForm_OkButtonLineY)
            objPen.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Same 10-pixel line as the OK button, at the Cancel button's coordinates from UiStrings.
    ''' </summary>
    Private Sub ButtonCancel_Paint( _
        ByVal sender As Object, _
        ByVal e As System.Windows.Forms.PaintEventArgs) _
        Handles ButtonCancel.Paint
        If UnderlineFlag = True Then
            Dim objPen As New Pen( _
                Color.Black, 1)
            e.Graphics.DrawLine( _
                objPen, UiStrings.OpenURLForm_CancelButtonLineX, UiStrings.OpenURLForm_CancelButtonLineY, UiStrings.OpenURLForm_CancelButtonLineX + 9, UiStrings.OpenURLForm_CancelButtonLineY)
            ' The pen is created and disposed on each paint.
            objPen.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Same 10-pixel line, at the Browse button's coordinates.
    ''' </summary>
    Private Sub ButtonBrowse_Paint( _
        ByVal sender As Object, _
        ByVal e As System.Windows.Forms.PaintEventArgs) _
        Handles ButtonBrowse.Paint
        If UnderlineFlag = True Then
            Dim objPen As New Pen( _
                Color.Black, 1)
            e.Graphics.DrawLine( _
                objPen, _
                UiStrings.OpenURLForm_BrowseButtonLineX, _
                UiStrings.OpenURLForm_BrowseButtonLineY, _
                UiStrings.OpenURLForm_BrowseButtonLineX + 9, _
                UiStrings.OpenURLForm_BrowseButtonLineY)
            objPen.Dispose()
        End If
    End Sub
#End Region

    Private Sub ButtonBrowse_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles ButtonBrowse.Click

        ' Moves this window up to Top -900, out of normal view, while the main form's open handler
        ' runs. The window then closes afterwards.
        Me.Top = -900
        My.Forms.MainForm.m_M_Open_Click( _
            My.Forms.MainForm.m_M_Open, _
            New System.EventArgs)
        Me.Close()
    End Sub

End Class
