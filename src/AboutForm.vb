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
        If NativeMethods.qa = True Then MainForm.TopMost = True
    End Sub

    Private Sub Form_AboutForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call FormTextsLoad()
    End Sub

    Private Sub FormTextsLoad()
        ' A failing assignment is skipped and the rest still run, so that control keeps its
        ' designer text.
        On Error Resume Next
        Me.Text = UiStrings.iz

        ButtonClose.Text = UiStrings.jj
        ToolTip1.SetToolTip(Me.ButtonClose, UiStrings.jk)

        LabelAppName.Text = UiStrings.ja
        LabelVersion.Text = UiStrings.jb & NativeMethods.AppInfo.BuildText
        LabelOS.Text = UiStrings.jc
        LabelAppEmail.Text = UiStrings.jd
        ToolTip1.SetToolTip(Me.TextBoxAppEmail, UiStrings.je)
        LabelAppSite.Text = UiStrings.jf
        ToolTip1.SetToolTip(Me.TextBoxAppSite, UiStrings.jg)

        NativeMethods.pu = True
        TextBoxAppEmail.Text = NativeMethods.AppInfo.Description
        TextBoxAppSite.Text = NativeMethods.AppInfo.WebSite
        LabelAppCompany.Text = Mid(NativeMethods.AppInfo.WebSite, 12) & UiStrings.jh
        LabelAuthor.Text = UiStrings.ji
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
        MessageBox.Show(Err.Number & UiStrings.ip & Err.Description, NativeMethods.AppInfo.Title)
    End Sub

    Private Sub TextBoxAppEmail_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxAppEmail.DoubleClick
        On Error GoTo MARKER1
        ' Any failure is ignored and the form stays open.
        Process.Start(UiStrings.iq & TextBoxAppEmail.Text)
        Exit Sub
MARKER1:
    End Sub

#End Region

#Region "Control Events"

    Private Sub ButtonClose_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonClose.Paint
        If NativeMethods.qo = True Then
            Dim myPen As New Pen(Color.Black, 1)
            e.Graphics.DrawLine(myPen, UiStrings.jl, UiStrings.jm, UiStrings.jl + 9, UiStrings.jm)
            myPen.Dispose()
        End If
    End Sub

    Private Sub TextBoxAppSite_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxAppSite.TextChanged

    End Sub

#End Region

End Class
