''' <summary>
''' Shows the application's about information: on load it fills captions, tooltips and the e-mail
''' and site boxes from UiStrings and NativeMethods.AppInfo. Double-clicking the site box passes its
''' text to Process.Start and closes the form only on success. Double-clicking the e-mail box adds a
''' prefix to the address and ignores any failure. On closing, MainForm is made topmost if
''' NativeMethods.MainFormWasTopMost is True.
''' </summary>
Public Class AboutForm

#Region "Constructor"

    Public Sub New()

        InitializeComponent()

    End Sub

#End Region

#Region "Buttons"

    Private Sub ButtonClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

#End Region

#Region "Form events"

    Private Sub AboutForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' This only turns TopMost on; when the flag is False, MainForm's TopMost is left
        ' unchanged.
        If NativeMethods.MainFormWasTopMost = True Then MainForm.TopMost = True
    End Sub

    Private Sub Form_AboutForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call FormTextsLoad()
    End Sub

    Private Sub FormTextsLoad()
        ' A failing assignment is skipped and the rest still run, so that control keeps its
        ' designer text.
        On Error Resume Next
        Me.Text = UiStrings.AboutFormText

        ButtonClose.Text = UiStrings.AboutCloseText
        ToolTip1.SetToolTip(Me.ButtonClose, UiStrings.AboutCloseToolTip)

        LabelAppName.Text = UiStrings.AboutAppNameText
        ' The AppInfo build text is appended directly after the version caption, with no separator
        ' added here.
        LabelVersion.Text = UiStrings.AboutVersionText & NativeMethods.AppInfo.BuildText
        LabelOS.Text = UiStrings.AboutOSText
        LabelAppEmail.Text = UiStrings.AboutAppEmailText
        ToolTip1.SetToolTip(Me.TextBoxAppEmail, UiStrings.AboutAppEmailToolTip)
        LabelAppSite.Text = UiStrings.AboutAppSiteText
        ToolTip1.SetToolTip(Me.TextBoxAppSite, UiStrings.AboutAppSiteToolTip)

        NativeMethods.pu = True
        TextBoxAppEmail.Text = NativeMethods.AppInfo.Email
        TextBoxAppSite.Text = NativeMethods.AppInfo.WebSite
        ' Mid is 1-based, so this keeps the site text from its 12th character onward. A site
        ' shorter than 12 characters yields an empty string, leaving only the company caption.
        LabelAppCompany.Text = Mid(NativeMethods.AppInfo.WebSite, 12) & UiStrings.AboutAppCompanyText
        LabelAuthor.Text = UiStrings.AboutAuthorText
    End Sub

#End Region

#Region "Buttons events"

    Private Sub TextBoxAppSite_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxAppSite.DoubleClick
        On Error GoTo MARKER1
        Process.Start(TextBoxAppSite.Text)
        ' Reached only when Process.Start did not throw; otherwise the form stays open and shows
        ' the error number and description.
        Me.Close()
        Exit Sub
MARKER1:
        ' The error number and description are joined by the separator, and the application title
        ' is the caption.
        MessageBox.Show(Err.Number & UiStrings.AboutErrorSeparator & Err.Description, NativeMethods.AppInfo.Title)
    End Sub

    Private Sub TextBoxAppEmail_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxAppEmail.DoubleClick
        On Error GoTo MARKER1
        ' Any failure is ignored and the form stays open.
        Process.Start(UiStrings.AboutEmailLinkPrefix & TextBoxAppEmail.Text)
        Exit Sub
MARKER1:
    End Sub

#End Region

#Region "Control Events"

    Private Sub ButtonClose_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonClose.Paint
        If NativeMethods.UnderlineFlag = True Then
            Dim myPen As New Pen(Color.Black, 1)
            ' The line runs 9 pixels right of the start point, only while UnderlineFlag is True.
            ' The pen is disposed right after.
            e.Graphics.DrawLine(myPen, UiStrings.AboutCloseLineX, UiStrings.AboutCloseLineY, UiStrings.AboutCloseLineX + 9, UiStrings.AboutCloseLineY)
            myPen.Dispose()
        End If
    End Sub

    Private Sub TextBoxAppSite_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxAppSite.TextChanged

    End Sub

#End Region

End Class
