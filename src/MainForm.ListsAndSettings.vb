' Starts and stops voice recording, manages the channel list's context menu, and keeps settings
' under the current user's registry. Each group of settings has a Save method that writes values
' into a subkey, creating it if needed, a Read method that opens that subkey read-only, and an
' Init method of built-in defaults. Most Read methods fall back to their Init when the key is
' missing or a read fails. The shared state they fill lives in NativeMethods.Display,
' NativeMethods.Options, NativeMethods.RecScreenArea and EncoderState, where other code reads it.
' A recording gets a timestamped name under RecordFolder, and after the encoder starts,
' TimerRecFileSize polls that path to show its growing size. The channel and recorded-file actions
' put the current selection into shared NativeMethods fields before opening modal forms.
Option Explicit On

Imports System.IO
Imports WMEncoderLib
Imports WMPLib
Imports Microsoft.Win32

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form


    '''''''''Record begin and end
    Private Sub ToggleRecording(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRecVoice.Click
        ' Any runtime error here, including a failed encoder start or stop, jumps to ERR_H, which
        ' shows the error. Steps already taken, such as a started encoder or a changed label, are
        ' not undone.
        On Error GoTo ERR_H

        ' When RegisteredFlag is 0, recording is blocked completely. Answering Yes opens
        ' UiStrings.URL through Process.Start, and the sub exits whatever the answer.
        If EncoderState.RegisteredFlag = 0 Then
            'Not Register
            Dim ans As Integer
            ans = MessageBox.Show(UiStrings.NOTREGMSG1, NativeMethods.AppInfo.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If ans = Windows.Forms.DialogResult.Yes Then
                Process.Start(UiStrings.URL)
            End If
            Exit Sub
        End If

        ' The button text alone decides the direction: VoiceRecIdleText means start recording, and any
        ' other text means stop.
        If ButtonRecVoice.Text = UiStrings.VoiceRecIdleText Then
            ' CUShort raises an overflow for a negative RecordIndex or one above 65535, which ends
            ' in ERR_H. RecFile is read from _encoder only after the reset, so it refers to the
            ' encoder the reset leaves in place.
            EncoderState.ResetVoiceEncoder(CUShort(EncoderState.RecordIndex))
            EncoderState.RecFile = EncoderState._encoder.File
            'record code begin
            Dim tm_years As String
            Dim tm_month As String
            Dim tm_days As String
            Dim tm_hours As String
            Dim tm_minutes As String
            Dim tm_seconds As String
            ' Each part is cut to its last two characters by ZeroPad. Year 2024 always gives "24",
            ' because the four digits fill both kept places. A one-digit month, day or time part
            ' takes its first character from the padding string.
            tm_years = ZeroPad(Year(Now), 2)
            tm_month = ZeroPad(Month(Now), 2)
            tm_days = ZeroPad(Microsoft.VisualBasic.DateAndTime.Day(Now), 2)
            tm_hours = ZeroPad(Hour(Now), 2)
            tm_minutes = ZeroPad(Minute(Now), 2)
            tm_seconds = ZeroPad(Second(Now), 2)
            Dim tm_filename As String
            ' The name is twelve characters of date and time plus a resolved suffix. The same
            ' tm_filename is compared against list entries below to find the new file.
            tm_filename = (tm_years & tm_month & tm_days & tm_hours & tm_minutes & tm_seconds & StringResolver.GetString(2131705007))
            ' The full path is kept in NativeMethods.RecFileName because OnRecFileSizeTick polls
            ' that field, not RecFile.
            NativeMethods.RecFileName = NativeMethods.Display.RecordFolder & StringResolver.GetString(2131697972) & tm_filename
            EncoderState.RecFile.LocalFileName = NativeMethods.RecFileName
            EncoderState._encoder.Start()
            ' The loop ends only once Dir finds the file the encoder creates. DoEvents keeps
            ' messages flowing during the wait, so other handlers can run before recording is
            ' marked as started.
            Do While Dir(EncoderState.RecFile.LocalFileName) = String.Empty
                System.Windows.Forms.Application.DoEvents()
            Loop
            ' Refresh re-reads the folder so the new file is listed. The loop then selects each
            ' item in turn until FileName matches, and each selection also updates the size label.
            ' If nothing matches, the last item stays selected.
            FileListBoxRecFileList.Refresh()
            Dim i As UShort
            For i = 0 To FileListBoxRecFileList.Items.Count - 1
                FileListBoxRecFileList.SelectedIndex = i
                Dim tmp As String
                tmp = FileListBoxRecFileList.FileName
                If tmp = tm_filename Then
                    Exit For
                End If
            Next i
            'record code end
            ApplyRecordingState(1)

            'for refresh record file twinkle
            TimerRecFileSize.Enabled = True

        Else
            ' Any button text other than the idle text lands here. After _encoder is cleared, the
            ' next start needs ResetVoiceEncoder to provide an encoder again.
            EncoderState._encoder.Stop()
            ApplyIdleState(1)
            'for refresh record file twinkle
            TimerRecFileSize.Enabled = False
            EncoderState._encoder = Nothing
        End If
        Exit Sub

ERR_H:
        ' The message is the error number, a resolved separator and the description, with no
        ' recovery.
        MessageBox.Show(Err.Number & StringResolver.GetString(2131698785) & Err.Description, NativeMethods.AppInfo.Title)
    End Sub

    ''' <summary>
    ''' Prefixes the value with a padding string, then keeps the rightmost digits characters.
    ''' Longer values are cut from the left.
    ''' </summary>
    Private Function ZeroPad(ByVal value As String, ByVal digits As UShort) As String
        ' Callers pass Integers, which are converted to String implicitly. For example, a year of
        ' 2024 with digits 2 returns "24".
        Return Microsoft.VisualBasic.Right(StringResolver.GetString(2131704984) & value, digits)
    End Function

    ''' <summary>
    ''' This only acts on a right button press. It copies the list's current text and index into
    ''' shared NativeMethods fields, where ShowChannelSettings and EditChannelForm read them, and
    ''' then relabels the menu items.
    ''' </summary>
    Private Sub ShowChannelContextMenu(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles ListBoxChannels.MouseDown
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then
            _selectedChannel = ListBoxChannels.Text
            NativeMethods.SelectedChannelIndex = ListBoxChannels.SelectedIndex
            NativeMethods.SelectedChannel = _selectedChannel
            m_ListBoxChannels_Add.Text = UiStrings.ChannelAddMenuText
            m_ListBoxChannels_Add.ToolTipText = UiStrings.ChannelAddMenuTip
            ' With no channel text, Delete and Edit are disabled and their captions show no
            ' channel name.
            If _selectedChannel.Length > 0 Then
                m_ListBoxChannels_Delete.Enabled = True
                m_ListBoxChannels_Edit.Enabled = True
                m_ListBoxChannels_Delete.Text = UiStrings.ChannelDeleteMenuText & StringResolver.GetString(2131704981) & _selectedChannel
                m_ListBoxChannels_Delete.ToolTipText = UiStrings.ChannelDeleteMenuTip
                m_ListBoxChannels_Edit.Text = UiStrings.ChannelEditMenuText & StringResolver.GetString(2131704981) & NativeMethods.SelectedChannel
                m_ListBoxChannels_Edit.ToolTipText = UiStrings.ChannelEditMenuTip
            Else
                m_ListBoxChannels_Delete.Text = UiStrings.ChannelDeleteMenuText
                m_ListBoxChannels_Edit.Text = UiStrings.ChannelEditMenuText
                m_ListBoxChannels_Delete.Enabled = False
                m_ListBoxChannels_Edit.Enabled = False
            End If

            m_ListBoxChannels_ImportChannels.Text = UiStrings.ChannelImportMenuText
            m_ListBoxChannels_ExportChannels.Text = UiStrings.ChannelExportMenuText
            m_ListBoxChannels_SearchMoreChannel.Text = UiStrings.ChannelSearchMoreMenuText

        End If
    End Sub

    ''' <summary>
    ''' The channel name is read again from the list instead of trusting earlier state. ERR_H is
    ''' empty, so any failure ends the sub silently. For example, if RegKey is missing, OpenSubKey
    ''' returns Nothing, DeleteValue then fails, and the list is left unchanged.
    ''' </summary>
    Private Sub RemoveChannel(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_ListBoxChannels_Delete.Click
        On Error GoTo ERR_H
        _selectedChannel = ListBoxChannels.Text
        If _selectedChannel.Length = 0 Then
            Exit Sub
        End If
        Dim tmp_index As Integer
        tmp_index = ListBoxChannels.SelectedIndex
        Dim key As RegistryKey
        Dim ans As Integer
        Dim Temp(5) As String
        Temp(0) = UiStrings.REALYDELETESTR1
        Temp(1) = StringResolver.GetString(2131704981)
        Temp(2) = _selectedChannel
        Temp(3) = StringResolver.GetString(2131704981)
        Temp(4) = UiStrings.REALYDELETESTR2
        ' The confirmation text joins the prompt pieces, with the channel name between two
        ' resolved separators, and appends 100 spaces.
        Temp(5) = Space(100)
        ans = MessageBox.Show(String.Concat(Temp), NativeMethods.AppInfo.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If ans = Windows.Forms.DialogResult.Yes Then
            ' The registry value is deleted before the list item is removed, so an error in the
            ' registry step leaves both the registry and the list as they were.
            key = Registry.CurrentUser.OpenSubKey(RegKey, True)
            key.DeleteValue(_selectedChannel)
            key.Close()
            ListBoxChannels.Items.RemoveAt(ListBoxChannels.SelectedIndex)
            ' Three conditions need to check here : listbox empty ; the last one ; the others
            If ListBoxChannels.Items.Count > 0 Then
                ' With 5 items, removing index 4 leaves 4 items. Since 4 is not less than 4, index
                ' 3 is selected. Removing index 2 selects index 2, which is the item that followed
                ' the removed one.
                If tmp_index < ListBoxChannels.Items.Count Then
                    ListBoxChannels.SelectedIndex = tmp_index
                Else
                    ListBoxChannels.SelectedIndex = ListBoxChannels.Items.Count - 1
                End If
            End If
        End If
        Exit Sub

ERR_H:

    End Sub

    ''' <summary>
    ''' Add: EditChannelForm edits a placeholder "T-" (TV, empty name and URL) appended to the list
    ''' and the key, and replaces it on save as it replaces an edited channel; cancel removes it.
    ''' </summary>
    Private Sub AddChannel(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_ListBoxChannels_Add.Click
        ' The placeholder is added before the dialog opens, so the dialog can treat it like any
        ' existing channel at SelectedChannelIndex.
        NativeMethods.SelectedChannel = ChannelURLTypeTV & "-"
        NativeMethods.SelectedChannelURL = String.Empty
        ' Items.Add returns the new item's index, which becomes SelectedChannelIndex for the
        ' dialog.
        NativeMethods.SelectedChannelIndex = ListBoxChannels.Items.Add(NativeMethods.SelectedChannel)
        ' CreateSubKey opens RegKey for writing, creating it if absent, and stores the placeholder
        ' with an empty value.
        Registry.CurrentUser.CreateSubKey(RegKey).SetValue(NativeMethods.SelectedChannel, String.Empty)
        ChangeMainFormTopMost()
        My.Forms.EditChannelForm.ShowDialog()
        ' If the placeholder is still present after the dialog closes, it was not replaced. It is
        ' then removed from the list and the key, and passing False to DeleteValue means a missing
        ' value raises no error.
        If ListBoxChannels.Items.Contains(ChannelURLTypeTV & "-") Then
            ListBoxChannels.Items.Remove(ChannelURLTypeTV & "-")
            Registry.CurrentUser.CreateSubKey(RegKey).DeleteValue(ChannelURLTypeTV & "-", False)
        End If
    End Sub

    ''' <summary>
    ''' This works on NativeMethods.SelectedChannel, which the context menu handler set, not on the
    ''' list's current text.
    ''' </summary>
    Private Sub ShowChannelSettings(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_ListBoxChannels_Edit.Click
        On Error GoTo ERR_H
        If NativeMethods.SelectedChannel.Length = 0 Then
            Exit Sub
        End If
        Dim key As RegistryKey
        key = Registry.CurrentUser.OpenSubKey(RegKey, False)
        ' The stored value for the channel is loaded before the dialog opens, so the dialog
        ' can read it from SelectedChannelURL. A missing key ends the sub silently.
        NativeMethods.SelectedChannelURL = key.GetValue(NativeMethods.SelectedChannel)
        key.Close()
        ChangeMainFormTopMost()

        My.Forms.EditChannelForm.ShowDialog()

        Exit Sub

ERR_H:
    End Sub

    ''' <summary>
    ''' The channel values are rewritten in the order the list shows them. First every name and its
    ''' value is copied into memory and deleted from the key, and then all of them are written back
    ''' as strings. There is no error handler, so an exception reaches the caller, and values
    ''' deleted in the first loop are rewritten only if the second loop runs.
    ''' </summary>
    Private Sub RenumberChannels()
        _channelCount = ListBoxChannels.Items.Count
        ' ReDim(n) gives slots 0 to n, and slot 0 stays unused because both loops run from 1 to n.
        ' For example, 3 channels give arrays 0 to 3, with list item i-1 kept in slot i.
        ReDim _channelNames(_channelCount)
        ReDim _channelURLs(_channelCount)

        Dim tmp_key As RegistryKey
        tmp_key = Registry.CurrentUser.OpenSubKey(RegKey, True)
        Dim i As Integer = 1
        For i = 1 To _channelCount     '先将所有KEY值及内容读到内存中
            _channelNames(i) = ListBoxChannels.Items.Item(i - 1)
            _channelURLs(i) = tmp_key.GetValue(_channelNames(i))
            tmp_key.DeleteValue(_channelNames(i))
        Next i

        i = 1
        For i = 1 To _channelCount     '再将内存内容塞入
            tmp_key.SetValue(_channelNames(i), _channelURLs(i), RegistryValueKind.String)
        Next i
        tmp_key.Close()
    End Sub

    ''' <summary>
    ''' Errors jump to an empty handler, so values written before the failure stay saved and the
    ''' rest are skipped. Left, Top, Width, Height and Volume are stored as DWords, and the folders
    ''' as strings. The position and size come from NativeMethods.Display as other code last set
    ''' them, not from the form itself.
    ''' </summary>
    Private Sub SaveMainFormSettings()
        On Error GoTo ERR_H
        Dim key As RegistryKey
        With NativeMethods.Display
            ' The volume thumb's distance from X = 90 is doubled. X = 110 and X = 70 both give
            ' 40, because of Abs.
            .Volume = CUInt(Math.Abs(PictureBoxVolumeTop.Location.X - 90) * 2)
        End With

        key = Registry.CurrentUser.CreateSubKey(StringResolver.GetString(2131704973))
        key.SetValue(StringResolver.GetString(2131704921), NativeMethods.Display.Left, RegistryValueKind.DWord)
        key.SetValue(StringResolver.GetString(2131704906), NativeMethods.Display.Top, RegistryValueKind.DWord)
        key.SetValue(StringResolver.GetString(2131704892), NativeMethods.Display.Width, RegistryValueKind.DWord)
        key.SetValue(StringResolver.GetString(2131704867), NativeMethods.Display.Height, RegistryValueKind.DWord)
        ' Maximized and PreviewCamera are stored as the strings that CStr makes from the Boolean.
        ' ReadMainFormSet converts them back on assignment.
        key.SetValue(StringResolver.GetString(2131704841), CStr(NativeMethods.Display.Maximized), RegistryValueKind.String)
        key.SetValue(StringResolver.GetString(2131705328), NativeMethods.Display.Volume, RegistryValueKind.DWord)
        key.SetValue(StringResolver.GetString(2131705318), NativeMethods.Display.RecordFolder, RegistryValueKind.String)
        key.SetValue(StringResolver.GetString(2131705281), NativeMethods.Display.ChannelFileFolder, RegistryValueKind.String)
        key.SetValue(StringResolver.GetString(2131705259), NativeMethods.Display.OpenFileFolder, RegistryValueKind.String)
        key.SetValue(StringResolver.GetString(2131705238), CStr(NativeMethods.Display.PreviewCamera), RegistryValueKind.String)
        key.Close()
        Exit Sub
ERR_H:
    End Sub

    ''' <summary>
    ''' A missing key jumps straight to the handler. Any failed conversion also lands there, and
    ''' InitMainFormSet then overwrites every field, so a partly read set never survives.
    ''' </summary>
    Public Sub ReadMainFormSet()
        On Error GoTo ERR_H
        Dim key As RegistryKey
        key = Registry.CurrentUser.OpenSubKey(StringResolver.GetString(2131704973), False)
        If key Is Nothing Then
            GoTo ERR_H
        End If

        NativeMethods.Display.Left = key.GetValue(StringResolver.GetString(2131704921))
        NativeMethods.Display.Top = key.GetValue(StringResolver.GetString(2131704906))
        NativeMethods.Display.Width = key.GetValue(StringResolver.GetString(2131704892))
        NativeMethods.Display.Height = key.GetValue(StringResolver.GetString(2131704867))
        NativeMethods.Display.Maximized = key.GetValue(StringResolver.GetString(2131704841))
        NativeMethods.Display.Volume = key.GetValue(StringResolver.GetString(2131705328))
        NativeMethods.Display.RecordFolder = key.GetValue(StringResolver.GetString(2131705318))
        NativeMethods.Display.ChannelFileFolder = key.GetValue(StringResolver.GetString(2131705281))
        NativeMethods.Display.OpenFileFolder = key.GetValue(StringResolver.GetString(2131705259))
        NativeMethods.Display.PreviewCamera = key.GetValue(StringResolver.GetString(2131705238))

        ' Only the top-left corner is tested against the primary screen. A saved Left of -8 or
        ' above the screen width resets the bounds to 366, 150, 656 by 412, and the other read
        ' values are kept.
        If NativeMethods.Display.Left < 0 Or NativeMethods.Display.Left > Screen.PrimaryScreen.Bounds.Width Or NativeMethods.Display.Top < 0 Or NativeMethods.Display.Top > Screen.PrimaryScreen.Bounds.Height Then
            NativeMethods.Display.Width = 656
            NativeMethods.Display.Height = 412
            NativeMethods.Display.Left = 366
            NativeMethods.Display.Top = 150
        End If
        key.Close()

        Exit Sub
ERR_H:
        On Error Resume Next
        InitMainFormSet()

    End Sub

    ''' <summary>
    ''' Every Display field gets a fixed default. RecordFolder is the startup path plus a resolved
    ''' string, and this method does not create that folder.
    ''' </summary>
    Public Sub InitMainFormSet()
        On Error Resume Next

        NativeMethods.Display.Width = 656
        NativeMethods.Display.Height = 424
        NativeMethods.Display.Left = 366
        NativeMethods.Display.Top = 150
        NativeMethods.Display.Maximized = False
        NativeMethods.Display.Volume = 40
        NativeMethods.Display.RecordFolder = System.Windows.Forms.Application.StartupPath & StringResolver.GetString(2131705202)
        NativeMethods.Display.ChannelFileFolder = System.Windows.Forms.Application.StartupPath
        NativeMethods.Display.OpenFileFolder = System.Windows.Forms.Application.StartupPath
        NativeMethods.Display.PreviewCamera = False
    End Sub

    ''' <summary>
    ''' The four profile device fields are copied from the EncoderState defaults. Errors are skipped
    ''' one assignment at a time.
    ''' </summary>
    Public Sub InitInputDevice()
        On Error Resume Next
        EncoderState._profileSettings.VideoInputDevice = EncoderState.DefaultVideoDevice
        EncoderState._profileSettings.AudioInputDevice = EncoderState.DefaultAudioDevice
        EncoderState._profileSettings.CompressAudioDevice = EncoderState.DefaultAudioCodec
        EncoderState._profileSettings.CompressVideoDevice = EncoderState.DefaultVideoCodec
    End Sub

    ''' <summary>
    ''' The four device strings go under their own subkey. An error skips the remaining writes
    ''' silently.
    ''' </summary>
    Private Sub SaveInputDevice()
        On Error GoTo ERR_H
        Dim key As RegistryKey
        key = Registry.CurrentUser.CreateSubKey(StringResolver.GetString(2131705177))
        key.SetValue(StringResolver.GetString(2131705141), EncoderState._profileSettings.VideoInputDevice, RegistryValueKind.String)
        key.SetValue(StringResolver.GetString(2131705116), EncoderState._profileSettings.AudioInputDevice, RegistryValueKind.String)
        key.SetValue(StringResolver.GetString(2131704568), EncoderState._profileSettings.CompressAudioDevice, RegistryValueKind.String)
        key.SetValue(StringResolver.GetString(2131704548), EncoderState._profileSettings.CompressVideoDevice, RegistryValueKind.String)
        key.Close()
        Exit Sub
ERR_H:
    End Sub

    ''' <summary>
    ''' A missing key or any read error calls InitInputDevice, which replaces all four devices with
    ''' defaults, including any already read.
    ''' </summary>
    Public Sub ReadInputDevice()
        On Error GoTo ERR_H
        Dim key As RegistryKey
        key = Registry.CurrentUser.OpenSubKey(StringResolver.GetString(2131705177), False)
        If key Is Nothing Then
            GoTo ERR_H
        End If
        EncoderState._profileSettings.VideoInputDevice = key.GetValue(StringResolver.GetString(2131705141))
        EncoderState._profileSettings.AudioInputDevice = key.GetValue(StringResolver.GetString(2131705116))
        EncoderState._profileSettings.CompressAudioDevice = key.GetValue(StringResolver.GetString(2131704568))
        EncoderState._profileSettings.CompressVideoDevice = key.GetValue(StringResolver.GetString(2131704548))
        key.Close()
        Exit Sub
ERR_H:
        InitInputDevice()
    End Sub

    ''' <summary>
    ''' The four recording formats are written as strings. A failure silently skips the remaining
    ''' writes.
    ''' </summary>
    Private Sub SaveRecFormat()
        On Error GoTo ERR_H
        Dim key As RegistryKey
        key = Registry.CurrentUser.CreateSubKey(StringResolver.GetString(2131704526))
        key.SetValue(StringResolver.GetString(2131704475), EncoderState._profileInfo.VoiceRecFormat, RegistryValueKind.String)
        key.SetValue(StringResolver.GetString(2131704453), EncoderState._profileInfo.TVRecFormat, RegistryValueKind.String)
        key.SetValue(StringResolver.GetString(2131704430), EncoderState._profileInfo.CamRecFormat, RegistryValueKind.String)
        key.SetValue(StringResolver.GetString(2131704395), EncoderState._profileInfo.ScreenRecFormat, RegistryValueKind.String)
        key.Close()
        Exit Sub
ERR_H:
    End Sub

    ''' <summary>
    ''' This follows the same fallback as ReadInputDevice: a missing key or any read failure
    ''' restores every format default through InitRecFormat.
    ''' </summary>
    Public Sub ReadRecFormat()
        On Error GoTo ERR_H
        Dim key As RegistryKey
        key = Registry.CurrentUser.OpenSubKey(StringResolver.GetString(2131704526), False)
        If key Is Nothing Then
            GoTo ERR_H
        End If
        EncoderState._profileInfo.VoiceRecFormat = key.GetValue(StringResolver.GetString(2131704475))
        EncoderState._profileInfo.TVRecFormat = key.GetValue(StringResolver.GetString(2131704453))
        EncoderState._profileInfo.CamRecFormat = key.GetValue(StringResolver.GetString(2131704430))
        EncoderState._profileInfo.ScreenRecFormat = key.GetValue(StringResolver.GetString(2131704395))
        key.Close()
        Exit Sub
ERR_H:
        InitRecFormat()

    End Sub

    Public Sub InitRecFormat()
        On Error Resume Next
        EncoderState._profileInfo.VoiceRecFormat = EncoderState.DefaultVoiceRecFormat
        EncoderState._profileInfo.TVRecFormat = EncoderState.DefaultTVRecFormat
        EncoderState._profileInfo.CamRecFormat = EncoderState.DefaultCamRecFormat
        EncoderState._profileInfo.ScreenRecFormat = EncoderState.DefaultScreenRecFormat
    End Sub

    ''' <summary>
    ''' With Resume Next, a failing SetValue is skipped and later values are still written. Booleans
    ''' are stored as CStr text, and ReadOptions converts them back on assignment.
    ''' </summary>
    Private Sub SaveOptions()
        On Error Resume Next
        ' AutoReconnect is taken from the menu check state so that the saved value matches what
        ' the user sees.
        NativeMethods.Options.AutoReconnect = m_M_AutoReconnect.Checked

        Dim key As RegistryKey
        key = Registry.CurrentUser.CreateSubKey(StringResolver.GetString(2131704372))
        key.SetValue(StringResolver.GetString(2131704332), CStr(NativeMethods.Options.AlwaysOnTop), RegistryValueKind.String)
        key.SetValue(StringResolver.GetString(2131704818), CStr(NativeMethods.Options.HideChannels), RegistryValueKind.String)
        key.SetValue(StringResolver.GetString(2131704799), CStr(NativeMethods.Options.HideRecFiles), RegistryValueKind.String)
        key.SetValue(StringResolver.GetString(2131704760), CStr(NativeMethods.Options.AutoReconnect), RegistryValueKind.String)
        key.SetValue(StringResolver.GetString(2131704740), CStr(NativeMethods.Options.AutoPlayLastChannel), RegistryValueKind.String)
        key.SetValue(StringResolver.GetString(2131704710), CStr(NativeMethods.Options.RestrictMouseArea), RegistryValueKind.String)
        key.SetValue(StringResolver.GetString(2131704670), CStr(NativeMethods.Options.LivePlaybackRecScreen), RegistryValueKind.String)
        key.SetValue(StringResolver.GetString(2131704626), CStr(NativeMethods.Options.RecordingMute), RegistryValueKind.String)
        key.SetValue(StringResolver.GetString(2131704606), NativeMethods.Options.LastChannel, RegistryValueKind.String)
        key.Close()
    End Sub

    ''' <summary>
    ''' A missing key gives the defaults from InitOptions. Otherwise a value that cannot be
    ''' converted leaves that option as it was, and the next one is still read.
    ''' </summary>
    Public Sub ReadOptions()
        On Error Resume Next
        Dim key As RegistryKey
        key = Registry.CurrentUser.OpenSubKey(StringResolver.GetString(2131704372), False)
        If key Is Nothing Then
            InitOptions()
            Exit Sub
        End If
        NativeMethods.Options.AlwaysOnTop = key.GetValue(StringResolver.GetString(2131704332))
        NativeMethods.Options.HideChannels = key.GetValue(StringResolver.GetString(2131704818))
        NativeMethods.Options.HideRecFiles = key.GetValue(StringResolver.GetString(2131704799))
        NativeMethods.Options.AutoReconnect = key.GetValue(StringResolver.GetString(2131704760))
        NativeMethods.Options.AutoPlayLastChannel = key.GetValue(StringResolver.GetString(2131704740))
        NativeMethods.Options.RestrictMouseArea = key.GetValue(StringResolver.GetString(2131704710))
        NativeMethods.Options.LivePlaybackRecScreen = key.GetValue(StringResolver.GetString(2131704670))
        NativeMethods.Options.RecordingMute = key.GetValue(StringResolver.GetString(2131704626))
        NativeMethods.Options.LastChannel = key.GetValue(StringResolver.GetString(2131704606))

        key.Close()
    End Sub

    ''' <summary>
    ''' LivePlaybackRecScreen is the only option that defaults to True.
    ''' </summary>
    Public Sub InitOptions()
        On Error Resume Next
        NativeMethods.Options.AlwaysOnTop = False
        NativeMethods.Options.HideChannels = False
        NativeMethods.Options.HideRecFiles = False
        NativeMethods.Options.AutoReconnect = False
        NativeMethods.Options.AutoPlayLastChannel = False
        NativeMethods.Options.RestrictMouseArea = False
        NativeMethods.Options.LivePlaybackRecScreen = True
        NativeMethods.Options.RecordingMute = False
        NativeMethods.Options.LastChannel = String.Empty
        ' Only this defaults path turns on TimerShowHelp. ReadOptions with a stored key leaves
        ' it unchanged.
        TimerShowHelp.Enabled = True

    End Sub

    ''' <summary>
    ''' A missing key gives the defaults. An existing key is read by ReadRecScreenArea, whose errors
    ''' do not fall back to defaults, so a partial read keeps RecScreenArea's earlier values for the
    ''' fields it missed.
    ''' </summary>
    Private Sub LoadRecScreenArea()
        On Error GoTo ERR_H
        Dim key As RegistryKey
        ' The key is opened here only to test whether it exists. ReadRecScreenArea opens it
        ' again to read it.
        key = Registry.CurrentUser.OpenSubKey(StringResolver.GetString(2131704057), False)
        If key Is Nothing Then
            InitRecScreenArea()
            Exit Sub
        Else
            key.Close()
            ReadRecScreenArea()
        End If

        Exit Sub

ERR_H:
        InitRecScreenArea()
    End Sub

    ''' <summary>
    ''' Top and Left use the same value names as the main form settings but live in the screen-area
    ''' subkey. Height and Width use their own names.
    ''' </summary>
    Private Sub ReadRecScreenArea()
        On Error GoTo ERR_H
        Dim key As RegistryKey
        key = Registry.CurrentUser.OpenSubKey(StringResolver.GetString(2131704057), False)
        NativeMethods.RecScreenArea.Top = key.GetValue(StringResolver.GetString(2131704906))
        NativeMethods.RecScreenArea.Height = key.GetValue(StringResolver.GetString(2131704019))
        NativeMethods.RecScreenArea.Left = key.GetValue(StringResolver.GetString(2131704921))
        NativeMethods.RecScreenArea.Width = key.GetValue(StringResolver.GetString(2131704006))
        key.Close()
        Exit Sub

ERR_H:
        ' The key is closed only if it was opened before the error.
        If key IsNot Nothing Then key.Close()
    End Sub

    ''' <summary>
    ''' The four DWord names must match those ReadRecScreenArea reads, or saved areas will not load
    ''' back.
    ''' </summary>
    Private Sub SaveRecScreenArea()
        On Error GoTo ERR_H
        Dim key As RegistryKey
        key = Registry.CurrentUser.CreateSubKey(StringResolver.GetString(2131704057))
        key.SetValue(StringResolver.GetString(2131704906), NativeMethods.RecScreenArea.Top, RegistryValueKind.DWord)
        key.SetValue(StringResolver.GetString(2131704019), NativeMethods.RecScreenArea.Height, RegistryValueKind.DWord)
        key.SetValue(StringResolver.GetString(2131704921), NativeMethods.RecScreenArea.Left, RegistryValueKind.DWord)
        key.SetValue(StringResolver.GetString(2131704006), NativeMethods.RecScreenArea.Width, RegistryValueKind.DWord)
        key.Close()
        Exit Sub

ERR_H:
    End Sub

    ''' <summary>
    ''' These defaults give an area whose right edge is at 194 + 450 = 644 and whose bottom is at
    ''' 300 + 337 = 637.
    ''' </summary>
    Private Sub InitRecScreenArea()
        NativeMethods.RecScreenArea.Top = 300
        NativeMethods.RecScreenArea.Height = 337
        NativeMethods.RecScreenArea.Left = 194
        NativeMethods.RecScreenArea.Width = 450
    End Sub

    ''' <summary>
    ''' Reconnecting happens only when AutoReconnect is on and PlayFile is a non-blank path that
    ''' File.Exists does not find. Recorded files that exist on disk are never restarted here.
    ''' </summary>
    Private Sub OnReconnectTick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerReconnect.Tick

        If NativeMethods.Options.AutoReconnect = False Then
            Exit Sub
        End If

        If Trim(NativeMethods.PlayFile) = String.Empty Then
            Exit Sub
        End If


        If System.IO.File.Exists(NativeMethods.PlayFile) = False Then

            ' The Options flag and the menu check are separate. With the flag on but the menu
            ' unchecked, the timer turns itself off and the player closes.
            If m_M_AutoReconnect.Checked = False Then
                TimerReconnect.Enabled = False
                AxWindowsMediaPlayer1.close()
            Else
                ' A hidden player means playback was abandoned, so AutoReconnect is cleared to
                ' stop further retries.
                If AxWindowsMediaPlayer1.Visible = False Then
                    NativeMethods.Options.AutoReconnect = False
                    AxWindowsMediaPlayer1.close()
                    Exit Sub
                End If

                ' ToPlay is called again only for the ended, stopped, ready and undefined states.
                ' Playing, paused, buffering and the other states are left alone until a later
                ' tick.
                If (AxWindowsMediaPlayer1.Visible = True AndAlso _
                (AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsMediaEnded Or _
                AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsStopped Or _
                AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsReady Or _
                AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsUndefined _
                )) Then
                    ToPlay(NativeMethods.PlayFile)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' The timer disables itself first, so the layout is applied once per enable. The form is
    ''' hidden while it is moved and resized to the stored bounds, and Display.Maximized is not
    ''' applied here.
    ''' </summary>
    Private Sub ApplyWindowLayout(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerLoadMainFormState.Tick
        TimerLoadMainFormState.Enabled = False

        Visible = False
        Left = NativeMethods.Display.Left
        Top = NativeMethods.Display.Top
        Height = CInt(NativeMethods.Display.Height)
        Width = CInt(NativeMethods.Display.Width)
        Visible = True
    End Sub

    Private Sub OnRecFileSizeTick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerRecFileSize.Tick
        ' The size is shown only once Dir finds the file, so ticks before the encoder creates it
        ' change nothing.
        If Dir(NativeMethods.RecFileName, FileAttribute.Normal) <> String.Empty Then
            LabelRecFileSize.Text = FormatFileSize(NativeMethods.RecFileName)
        End If

    End Sub

    Private Function FormatFileSize(ByVal filename As String) As String
        On Error Resume Next
        ' The size is in whole kilobytes plus one: 0 bytes gives 1, 1500 gives 2, and 2048 gives
        ' 3, followed by a resolved unit string. If FileLen fails, Resume Next skips the Return
        ' and the function returns Nothing.
        Return Int(FileLen(filename) / 1024) + 1 & StringResolver.GetString(2131703978)
    End Function

    Private Sub UpdateFileSizeLabel(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FileListBoxRecFileList.SelectedIndexChanged
        ' This runs on every selection change, including the ones ToggleRecording and
        ' DeleteSelectedFile make in code. The path is built the same way as everywhere else:
        ' RecordFolder, a resolved string, then the file name.
        LabelRecFileSize.Text = FormatFileSize(NativeMethods.Display.RecordFolder & StringResolver.GetString(2131697972) & FileListBoxRecFileList.FileName)
    End Sub

    ''' <summary>
    ''' Errors are skipped line by line. The channel selection is cleared and the reconnect timer
    ''' stopped, so a local file is not retried. A visible camera preview is stopped and swapped for
    ''' the player before playback.
    ''' </summary>
    Private Sub PlaySelectedFile(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FileListBoxRecFileList.DoubleClick
        On Error Resume Next
        If FileListBoxRecFileList.Items.Count = 0 Then
            Exit Sub
        End If

        Dim tmp_listfile_index As Integer
        tmp_listfile_index = FileListBoxRecFileList.SelectedIndex

        If tmp_listfile_index < 0 Then
            Exit Sub
        End If

        ListBoxChannels.SelectedIndex = -1

        TimerReconnect.Enabled = False

        If PictureBoxCam.Visible = True Then
            EncoderState.WmeCam.Stop()

            m_M_PreviewCamera.Checked = False
            PictureBoxCam.Visible = False
            AxWindowsMediaPlayer1.Visible = True
        End If

        AxWindowsMediaPlayer1.close()
        ' PlayFile becomes the recorded file's path. IsFileInUse compares against it, and
        ' OnReconnectTick leaves it alone because the file exists.
        NativeMethods.PlayFile = NativeMethods.Display.RecordFolder & StringResolver.GetString(2131697972) & FileListBoxRecFileList.FileName
        ToPlay(NativeMethods.PlayFile)           '将正要播放的通道参数设为File名
        LabelRecFileSize.Text = FormatFileSize(NativeMethods.Display.RecordFolder & StringResolver.GetString(2131697972) & FileListBoxRecFileList.FileName)
    End Sub

    Private Sub OpenFileRenameDialog(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_RecFileList_Rename.Click
        If FileListBoxRecFileList.FileName.Length = 0 Then
            Exit Sub
        End If
        ' A file that the player is currently using cannot be renamed. The rename form opens only
        ' when IsFileInUse is False.
        If IsFileInUse(NativeMethods.Display.RecordFolder & StringResolver.GetString(2131697972) & FileListBoxRecFileList.FileName) Then
            MessageBox.Show(UiStrings.RecFileRenameInUseMessage, NativeMethods.AppInfo.Title)     '正播放，直接退出
            Exit Sub
        Else
            ChangeMainFormTopMost()
            My.Forms.FileRename.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' This returns True only when the path equals PlayFile and the player is paused, playing,
    ''' buffering, transitioning or reconnecting. For example, the same file with the player stopped
    ''' gives False. Any error returns True, so callers refuse the action.
    ''' </summary>
    Private Function IsFileInUse(ByRef selectedfile As Object) As Boolean
        On Error GoTo ERR_H
        If (selectedfile = NativeMethods.PlayFile) And _
        (AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsPaused Or _
        AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsPlaying Or AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsBuffering Or _
         AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsTransitioning Or AxWindowsMediaPlayer1.playState = WMPPlayState.wmppsReconnecting) Then
            Return True
        End If
        Return False

ERR_H:
        Return True
    End Function

    ''' <summary>
    ''' There is no error handler here, so a File.Delete failure reaches the caller. After a delete,
    ''' the same index is selected again, or the last item if the deleted file was at the end. For
    ''' example, deleting index 3 of 4 selects index 2.
    ''' </summary>
    Private Sub DeleteSelectedFile(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_RecFileList_Delete.Click
        Dim tmp_index As Integer
        If FileListBoxRecFileList.FileName.Length = 0 Then     '未选定文件，即->文件个数为0，或未选中可删除的文件，直接退出
            Exit Sub
        End If

        If IsFileInUse(NativeMethods.Display.RecordFolder & StringResolver.GetString(2131697972) & FileListBoxRecFileList.FileName) Then
            MessageBox.Show(UiStrings.RecFileDeleteInUseMessage, NativeMethods.AppInfo.Title)   '正播放，直接退出
            Exit Sub
        End If
        tmp_index = FileListBoxRecFileList.SelectedIndex
        Dim ans As Integer
        Dim Temp(5) As String
        Temp(0) = UiStrings.REALYDELETESTR1
        Temp(1) = StringResolver.GetString(2131704981)
        Temp(2) = FileListBoxRecFileList.FileName
        Temp(3) = StringResolver.GetString(2131704981)
        Temp(4) = UiStrings.REALYDELETESTR2
        Temp(5) = Space(100)
        ans = MessageBox.Show(String.Concat(Temp), NativeMethods.AppInfo.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If ans = Windows.Forms.DialogResult.Yes Then
            File.Delete(NativeMethods.Display.RecordFolder & StringResolver.GetString(2131697972) & FileListBoxRecFileList.FileName)
            FileListBoxRecFileList.Refresh()

            If FileListBoxRecFileList.Items.Count > 0 Then

                If tmp_index < FileListBoxRecFileList.Items.Count Then
                    FileListBoxRecFileList.SelectedIndex = tmp_index
                Else
                    FileListBoxRecFileList.SelectedIndex = FileListBoxRecFileList.Items.Count - 1
                    ' VB的listbox数字下标范围是0-（总数-1）
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' The split form opens only when a file is selected.
    ''' </summary>
    Private Sub OpenAverageSplitDialog(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_RecFileList_AverageSplit.Click
        If FileListBoxRecFileList.FileName.Length = 0 Then
            Exit Sub
        End If
        ChangeMainFormTopMost()
        My.Forms.AverageSplitForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' As with splitting, the extract form opens only when a file is selected.
    ''' </summary>
    Private Sub OpenGetPartOfDialog(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_RecFileList_GetPartOf.Click
        If FileListBoxRecFileList.FileName.Length = 0 Then
            Exit Sub
        End If
        ChangeMainFormTopMost()
        My.Forms.GetPartOfForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' With no file selected, the folder itself is opened with one resolved command prefix.
    ''' Otherwise the full file path is passed with a different resolved prefix.
    ''' </summary>
    Private Sub OpenFileInExplorer(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_RecFileList_OpenFolder.Click
        If FileListBoxRecFileList.FileName.Length = 0 Then '未选则默认路径
            Shell(StringResolver.GetString(2131703973) & NativeMethods.Display.RecordFolder, AppWinStyle.NormalFocus)
        Else '选中文件路径
            Shell(StringResolver.GetString(2131703945) & NativeMethods.Display.RecordFolder & StringResolver.GetString(2131697972) & FileListBoxRecFileList.FileName, AppWinStyle.NormalFocus)
        End If
    End Sub

    ''' <summary>
    ''' The dialog starts at the current RecordFolder, and Cancel changes nothing. The new folder is
    ''' only stored in Display, and it reaches the registry when SaveMainFormSettings runs.
    ''' </summary>
    Private Sub ChooseSaveFolder(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles m_RecFileList_SelectOutFolder.Click
        Dim fbd As New System.Windows.Forms.FolderBrowserDialog()
        fbd.SelectedPath = NativeMethods.Display.RecordFolder
        If fbd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            FileListBoxRecFileList.Path = fbd.SelectedPath      '将listbox的路径设为新的路径
            ' RecordFolder is taken back from FileListBoxRecFileList.Path, so it holds whatever path the
            ' list accepted.
            NativeMethods.Display.RecordFolder = FileListBoxRecFileList.Path   '将当前所选路径赋值为录制路径

            FileListBoxRecFileList.Refresh()                   '更改目录后，刷新显示
        End If
    End Sub

End Class
