' Edits one saved channel: the form loads the selected channel's type, name and URL from shared
' globals. Save or Apply writes them back as a per-user registry string value, named by the type
' code, "- " and the channel name, whose data is the URL. A changed name or type also replaces the
' entry at the same index in the main form's channel list and deletes the old registry value. So
' SelectedChannel and SelectedChannelIndex must describe the list item being edited before the
' form opens. Any edit enables Apply, and a successful save disables it again.
Imports Microsoft.Win32

Public Class EditChannelForm

    Private Sub EditChannelForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Puts the main form back on top only when it had been topmost; otherwise nothing changes.
        If MainFormWasTopMost Then MainForm.TopMost = True
    End Sub

    Private Sub EditChannelForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        FormTextsLoad()

        ' The stored key begins with a one-character type code; if it matches neither code, no
        ' radio button is checked.
        If SelectedChannel.Substring(0, 1) = ChannelURLTypeRadio Then Me.RadioButtonRadio.Checked = True
        If SelectedChannel.Substring(0, 1) = ChannelURLTypeTV Then Me.RadioButtonTV.Checked = True

        ' Skips the type character and the dash, and TrimStart drops the space SaveChannel writes
        ' after the dash, so a key ending in "- News" shows as "News".
        Me.TextBoxChannelName.Text = SelectedChannel.Substring(2).TrimStart()
        Me.TextBoxChannelURL.Text = SelectedChannelURL

        ' Must come last: filling the boxes and radio buttons above fires their change handlers,
        ' which enable Apply.
        Me.ButtonApply.Enabled = False
    End Sub

    Private Sub FormTextsLoad()

        Me.Text = FormEditChannelText

        Me.ButtonSave.Text = FormEditChannelTextOK
        Me.ToolTip1.SetToolTip(Me.ButtonSave, FormEditChannelTextTooltipOK)
        Me.ButtonClose.Text = FormEditChannelTextCancel
        Me.ToolTip1.SetToolTip(Me.ButtonClose, FormEditChannelTextTooltipCancel)
        Me.ButtonApply.Text = FormEditChannelTextApply
        Me.ToolTip1.SetToolTip(Me.ButtonApply, FormEditChannelTextTooltipApply)

        Me.RadioButtonRadio.Text = RadioChannelText
        Me.ToolTip1.SetToolTip(Me.RadioButtonRadio, RadioChannelTooltip)
        Me.RadioButtonTV.Text = TVChannelText
        Me.ToolTip1.SetToolTip(Me.RadioButtonTV, TVChannelTooltip)

        Me.LabelChannelName.Text = LabelChannelNameText
        Me.LabelChannelURL.Text = LabelChannelURLText

    End Sub

    Private Sub ButtonClose_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonClose.Paint
        If UnderlineFlag Then
            Dim p As New Pen(Color.Black, 1)
            ' Draws an 8-pixel black line at the position configured for this button's caption,
            ' only while UnderlineFlag is set; the same pattern serves the other two buttons.
            e.Graphics.DrawLine(p, FormEditChannelLineXCancel, FormEditChannelLineYCancel, FormEditChannelLineXCancel + 8, FormEditChannelLineYCancel)
            p.Dispose()
        End If
    End Sub

    Private Sub ButtonSave_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonSave.Paint
        If UnderlineFlag Then
            Dim p As New Pen(Color.Black, 1)
            e.Graphics.DrawLine(p, FormEditChannelLineXOK, FormEditChannelLineYOK, FormEditChannelLineXOK + 8, FormEditChannelLineYOK)
            p.Dispose()
        End If
    End Sub

    Private Sub ButtonApply_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonApply.Paint
        If UnderlineFlag Then
            Dim p As New Pen(Color.Black, 1)
            e.Graphics.DrawLine(p, FormEditChannelLineXApply, FormEditChannelLineYApply, FormEditChannelLineXApply + 8, FormEditChannelLineYApply)
            p.Dispose()
        End If
    End Sub

    Private Sub EditChannelForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Keeps the URL box 130 pixels narrower than the form, e.g. a 500-pixel form gives a
        ' 370-pixel box.
        Me.TextBoxChannelURL.Width = Me.Width - 130
    End Sub

    Private Sub TextBoxChannelName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxChannelName.TextChanged
        ' Any edit to the name, URL or type enables Apply, marking unsaved changes.
        Me.ButtonApply.Enabled = True
    End Sub

    Private Sub TextBoxChannelURL_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxChannelURL.TextChanged
        Me.ButtonApply.Enabled = True
    End Sub

    Private Sub RadioButtonRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonRadio.CheckedChanged
        Me.ButtonApply.Enabled = True
    End Sub

    Private Sub RadioButtonTV_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonTV.CheckedChanged
        Me.ButtonApply.Enabled = True
    End Sub

    Private Sub ButtonApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonApply.Click
        ' A failed save leaves Apply enabled so the user can correct the input and retry.
        If SaveChannel() = True Then
            Me.ButtonApply.Enabled = False
        Else
            Me.ButtonApply.Enabled = True
        End If
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    Private Sub ButtonSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        ' On failure the form stays open; SaveChannel has already shown its message.
        If SaveChannel() = True Then Me.Close()
    End Sub

    ''' <summary>
    ''' Returns True only when the value was written and, for a renamed channel, the list and the
    ''' old value were updated; validation failures return False after a message, and any runtime
    ''' error jumps to L0.
    ''' </summary>
    Private Function SaveChannel() As Boolean
        Dim RKey As RegistryKey
        SaveChannel = True
        On Error GoTo L0
        ' A name or URL made only of spaces counts as empty.
        If Trim(Me.TextBoxChannelName.Text).Length = 0 Then
            MessageBox.Show(FormEditChannelErrortextNameEmpty + Space(100), AppInfo.Title)
            SaveChannel = False
            Exit Function
        End If
        If Trim(Me.TextBoxChannelURL.Text).Length = 0 Then
            MessageBox.Show(FormEditChannelErrortextURLEmpty + Space(100), AppInfo.Title)
            SaveChannel = False
            Exit Function
        End If

        Dim _KeyToSave As String
        _KeyToSave = String.Empty

        If Me.RadioButtonRadio.Checked Then
            _KeyToSave = _KeyToSave + ChannelURLTypeRadio
        Else
            _KeyToSave = _KeyToSave + ChannelURLTypeTV
        End If
        ' The name is not trimmed on its own; Trim below strips only the ends of the whole key, so
        ' leading spaces of the name stay after the dash.
        _KeyToSave = _KeyToSave + "- " + Me.TextBoxChannelName.Text

        ' Opens the key under HKEY_CURRENT_USER for writing, creating it on the first save.
        RKey = Registry.CurrentUser.OpenSubKey(RegKey, True)
        If RKey Is Nothing Then RKey = Registry.CurrentUser.CreateSubKey(RegKey)
        ' A new name and type that another channel has already is refused (error 58, already
        ' exists), so that channel keeps its URL.
        If SelectedChannel <> Trim(_KeyToSave) AndAlso RKey.GetValue(Trim(_KeyToSave)) IsNot Nothing Then RKey.Close() : Err.Raise(58)
        ' With an unchanged type and name this just overwrites the stored URL.
        RKey.SetValue(Trim(_KeyToSave), Trim(Me.TextBoxChannelURL.Text), RegistryValueKind.String)
        RKey.Close()

        ' A changed name or type means a new value name: the new value is already written, then
        ' the list item is replaced at the same position and the old value is deleted.
        If SelectedChannel <> Trim(_KeyToSave) Then
            Dim editedIndex As Integer = SelectedChannelIndex
            MainForm.ListBoxChannels.Items.RemoveAt(SelectedChannelIndex)
            ' Removing the selected item raises SelectedIndexChanged, which sets the index to -1.
            SelectedChannelIndex = editedIndex
            MainForm.ListBoxChannels.Items.Insert(SelectedChannelIndex, Trim(_KeyToSave))
            RKey = Registry.CurrentUser.OpenSubKey(RegKey, True)
            ' If the old value no longer exists this throws, and SaveChannel returns False although
            ' the new value is already stored.
            RKey.DeleteValue(SelectedChannel)
            RKey.Close()
            ' Updated last so a later Apply compares against the name now stored.
            SelectedChannel = Trim(_KeyToSave)
        End If
        ' Reselects the edited channel in the main list in both branches.
        MainForm.ListBoxChannels.SelectedIndex = SelectedChannelIndex
        Exit Function
L0:
        SaveChannel = False
        ' Shows the error number with its description, e.g. 58 for a name and type that another
        ' channel already uses.
        MessageBox.Show(CStr(Err.Number) + " - " + Err.Description, AppInfo.Title)
        Exit Function
    End Function


End Class
