''' <summary>
''' The record-format dialog that the four record-format menu items open. UiStrings.RecordFormatKind
''' (set by the item's handler) names the kind of recording; the dialog offers the recording profiles and keeps
''' the chosen one in that kind's entry of EncoderState._profileInfo, which SaveRecFormat saves.
''' </summary>
Public Class RecordFormatForm

    ''' <summary>
    ''' Each time the dialog shows, it lists the profiles and selects the current one of its kind.
    ''' </summary>
    Private Sub RecordFormatForm_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Return
        Me.Text = UiStrings.RecordFormatKind
        ButtonOK.Text = UiStrings.OpenURLForm_OkButton
        ProfileList.Items.Clear()
        For Each profile As String In New String() {EncoderState.DefaultVoiceRecFormat, EncoderState.DefaultTVRecFormat, EncoderState.DefaultScreenRecFormat, Current}
            If profile IsNot Nothing AndAlso Not ProfileList.Items.Contains(profile) Then ProfileList.Items.Add(profile)
        Next
        ProfileList.SelectedItem = Current
    End Sub

    ''' <summary>
    ''' The profile of the kind that RecordFormatKind names: voice (A), TV (AV), camera (AC) or screen (AS).
    ''' </summary>
    Private Property Current() As String
        Get
            Select Case UiStrings.RecordFormatKind
                Case StringResolver.GetString(2131693086)
                    Return EncoderState._profileInfo.TVRecFormat
                Case StringResolver.GetString(2131693069)
                    Return EncoderState._profileInfo.CamRecFormat
                Case StringResolver.GetString(2131693563)
                    Return EncoderState._profileInfo.ScreenRecFormat
                Case Else
                    Return EncoderState._profileInfo.VoiceRecFormat
            End Select
        End Get
        Set(ByVal value As String)
            Select Case UiStrings.RecordFormatKind
                Case StringResolver.GetString(2131693086)
                    EncoderState._profileInfo.TVRecFormat = value
                Case StringResolver.GetString(2131693069)
                    EncoderState._profileInfo.CamRecFormat = value
                Case StringResolver.GetString(2131693563)
                    EncoderState._profileInfo.ScreenRecFormat = value
                Case Else
                    EncoderState._profileInfo.VoiceRecFormat = value
            End Select
        End Set
    End Property

    Private Sub RecordFormatForm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If DialogResult = DialogResult.OK AndAlso ProfileList.SelectedItem IsNot Nothing Then Current = CStr(ProfileList.SelectedItem)
    End Sub
End Class
