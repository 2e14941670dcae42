' Help window that sets its captions from shared text and position values, places itself relative
' to MainForm and opens a page of the application's website when its link is clicked. On load it
' fills its texts first, then positions itself and deletes two files under the application path.
Imports System.IO

Public Class HowToWork

    Private Sub HowToWork_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any failure below, such as a failing delete or an unset text value, is skipped and the
        ' remaining steps still run.
        On Error Resume Next

        FormTextsLoad()
        ' Left edges align with MainForm and this window sits 80 pixels lower, so MainForm at Top
        ' 100 puts it at 180.
        Me.Left = MainForm.Left
        Me.Top = MainForm.Top + 80

        ' Each path is AppPath with the resolved string appended directly, with no separator
        ' added.
        File.Delete(NativeMethods.AppInfo.AppPath & StringResolver.GetString(2131700612))
        File.Delete(NativeMethods.AppInfo.AppPath & StringResolver.GetString(2131700590))

    End Sub

    Private Sub FormTextsLoad()
        ' Form Texts Load
        Me.Text = strConHowToWorkWindowTitel
        LabelYouTube.Text = strConHowToWorkYouTubeTitle
        LabelYouTube01.Text = strConHowToWorkYouTube01
        LabelYouTubeButton.Text = strConHowToWorkYouTubeButton
        ' Each section's button label and trailing label get their Left positions from stored
        ' values rather than the designer layout.
        LabelYouTubeButton.Left = intConHowToWorkYouTubeButtonLeft
        LabelYouTube02.Text = strConHowToWorkYouTube02
        LabelYouTube02.Left = intConHowToWorkYouTube02Left

        LabelTV.Text = strConHowToWorkTVTitle
        LabelTV01.Text = strConHowToWorkTV01
        LabelTVButton.Text = strConHowToWorkTVButton
        LabelTVButton.Left = intConHowToWorkTVButtonLeft
        LabelTV02.Text = strConHowToWorkTV02
        LabelTV02.Left = intConHowToWorkTV02Left

        LabelVoice.Text = strConHowToWorkVoiceTitle
        LabelVoice01.Text = strConHowToWorkVoice01
        LabelVoiceButton.Text = strConHowToWorkVoiceButton
        LabelVoiceButton.Left = intConHowToWorkVoiceButtonLeft
        LabelVoice02.Text = strConHowToWorkVoice02
        LabelVoice02.Left = intConHowToWorkVoice02Left

        LabelCamVideo.Text = strConHowToWorkCamVideoTitle
        LabelCamVideo01.Text = strConHowToWorkCamVideo01
        LabelCamVideoButton.Text = strConHowToWorkCamVideoButton
        LabelCamVideoButton.Left = intConHowToWorkCamVideoButtonLeft
        LabelCamVideo02.Text = strConHowToWorkCamVideo02
        LabelCamVideo02.Left = intConHowToWorkCamVideo02Left

        LabelWhyBlackScreen.Text = strConHowToWorkWhyBlackScreen
        LabelNoSound.Text = strConHowToWorkNoSound
        WhyBlackScreenLink.Text = strConHowToWorkLinkLabelWhyBlackScreen

    End Sub

    Private Sub WhyBlackScreenLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles WhyBlackScreenLink.LinkClicked
        ' The address is WebSite with a resolved suffix appended, and it is passed to
        ' Process.Start. This handler has no error trapping, unlike Load.
        Process.Start(NativeMethods.AppInfo.WebSite & StringResolver.GetString(2131700565))
    End Sub

End Class
