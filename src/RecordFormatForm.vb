''' <summary>
''' The record-format dialog that the four record-format menu items open. UiStrings.gl (set by the
''' item's handler) names the kind of recording; the dialog offers the recording profiles and keeps
''' the chosen one in that kind's entry of EncoderState._profileInfo, which SaveRecFormat saves.
''' </summary>
Public Class RecordFormatForm

    ''' <summary>
    ''' Each time the dialog shows, it lists the profiles and selects the current one of its kind.
    ''' </summary>
    Private Sub RecordFormatForm_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Return
        Me.Text = UiStrings.gl
        ButtonOK.Text = UiStrings.OpenURLForm_OkButton
        ProfileList.Items.Clear()
        For Each profile As String In New String() {EncoderState.DefaultVideoFormat, EncoderState.DefaultAudioFormat, EncoderState.DefaultFile, Current}
            If profile IsNot Nothing AndAlso Not ProfileList.Items.Contains(profile) Then ProfileList.Items.Add(profile)
        Next
        ProfileList.SelectedItem = Current
    End Sub

    ''' <summary>
    ''' The profile of the kind that gl names: voice (A), TV (AV), camera (AC) or screen (AS).
    ''' </summary>
    Private Property Current() As String
        Get
            Select Case UiStrings.gl
                Case StringResolver.GetString(2131693086)
                    Return EncoderState._profileInfo.OutputAudioFormat
                Case StringResolver.GetString(2131693069)
                    Return EncoderState._profileInfo.RecordingProfile
                Case StringResolver.GetString(2131693563)
                    Return EncoderState._profileInfo.File
                Case Else
                    Return EncoderState._profileInfo.OutputVideoFormat
            End Select
        End Get
        Set(ByVal value As String)
            Select Case UiStrings.gl
                Case StringResolver.GetString(2131693086)
                    EncoderState._profileInfo.OutputAudioFormat = value
                Case StringResolver.GetString(2131693069)
                    EncoderState._profileInfo.RecordingProfile = value
                Case StringResolver.GetString(2131693563)
                    EncoderState._profileInfo.File = value
                Case Else
                    EncoderState._profileInfo.OutputVideoFormat = value
            End Select
        End Set
    End Property

    Private Sub RecordFormatForm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If DialogResult = DialogResult.OK AndAlso ProfileList.SelectedItem IsNot Nothing Then Current = CStr(ProfileList.SelectedItem)
    End Sub
End Class
