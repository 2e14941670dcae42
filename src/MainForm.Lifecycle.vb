' Runs the main window's life cycle and several of its event paths. Start-up loads the saved
' settings, registers two system-wide hot keys and fills the channel list from the current user's
' registry key. Closing writes those settings back and unregisters the keys. WndProc sends
' WM_HOTKEY to the voice or screen recording toggles. Two timers compare the shared stopwatch
' _elapsedWatch with a limit in seconds and stop whichever recording button is enabled. Menu,
' list-box and key handlers keep NativeMethods state in step with the controls, and two helpers
' map names and numbers to integers.
Imports System
Imports System.Text
Imports System.Diagnostics
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports Microsoft.Win32
Imports WMEncoderLib
Imports WMPLib

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "=============== Public Functions ==============="


    ''' <summary>
    ''' Compares the name with each resolved string in turn, and the first match wins. The results
    ''' fall in three blocks: 48 to 57, 112 to 123 and 65 to 90. A name that matches nothing leaves
    ''' the function's default, so the caller gets 0.
    ''' </summary>
    Public Function GetKeyCode(ByVal KeyName_String As String) As Integer
        Select Case KeyName_String
            Case StringResolver.GetString(2131697767)
                GetKeyCode = 48
            Case StringResolver.GetString(2131702065)
                GetKeyCode = 49
            Case StringResolver.GetString(2131692409)
                GetKeyCode = 50
            Case StringResolver.GetString(2131692401)
                GetKeyCode = 51
            Case StringResolver.GetString(2131692393)
                GetKeyCode = 52
            Case StringResolver.GetString(2131692385)
                GetKeyCode = 53
            Case StringResolver.GetString(2131692377)
                GetKeyCode = 54
            Case StringResolver.GetString(2131692369)
                GetKeyCode = 55
            Case StringResolver.GetString(2131692361)
                GetKeyCode = 56
            Case StringResolver.GetString(2131692353)
                GetKeyCode = 57
            Case StringResolver.GetString(2131692345)
                GetKeyCode = 112
            Case StringResolver.GetString(2131692336)
                GetKeyCode = 113
            Case StringResolver.GetString(2131692331)
                GetKeyCode = 114
            Case StringResolver.GetString(2131692322)
                GetKeyCode = 115
            Case StringResolver.GetString(2131692317)
                GetKeyCode = 116
            Case StringResolver.GetString(2131692308)
                GetKeyCode = 117
            Case StringResolver.GetString(2131692303)
                GetKeyCode = 118
            Case StringResolver.GetString(2131692294)
                GetKeyCode = 119
            Case StringResolver.GetString(2131691761)
                GetKeyCode = 120
            Case StringResolver.GetString(2131691752)
                GetKeyCode = 121
            Case StringResolver.GetString(2131691746)
                GetKeyCode = 122
            Case StringResolver.GetString(2131691740)
                GetKeyCode = 123
            Case StringResolver.GetString(2131691734)
                GetKeyCode = 65
            Case StringResolver.GetString(2131691726)
                GetKeyCode = 66
            Case StringResolver.GetString(2131691718)
                GetKeyCode = 67
            Case StringResolver.GetString(2131691710)
                GetKeyCode = 68
            Case StringResolver.GetString(2131691702)
                GetKeyCode = 69
            Case StringResolver.GetString(2131691694)
                GetKeyCode = 70
            Case StringResolver.GetString(2131691686)
                GetKeyCode = 71
            Case StringResolver.GetString(2131691678)
                GetKeyCode = 72
            Case StringResolver.GetString(2131691670)
                GetKeyCode = 73
            Case StringResolver.GetString(2131691662)
                GetKeyCode = 74
            Case StringResolver.GetString(2131691654)
                GetKeyCode = 75
            Case StringResolver.GetString(2131691646)
                GetKeyCode = 76
            Case StringResolver.GetString(2131691638)
                GetKeyCode = 77
            Case StringResolver.GetString(2131691630)
                GetKeyCode = 78
            Case StringResolver.GetString(2131691622)
                GetKeyCode = 79
            Case StringResolver.GetString(2131691614)
                GetKeyCode = 80
            Case StringResolver.GetString(2131691606)
                GetKeyCode = 81
            Case StringResolver.GetString(2131698952)
                GetKeyCode = 82
            Case StringResolver.GetString(2131691598)
                GetKeyCode = 83
            Case StringResolver.GetString(2131698944)
                GetKeyCode = 84
            Case StringResolver.GetString(2131691590)
                GetKeyCode = 85
            Case StringResolver.GetString(2131691582)
                GetKeyCode = 86
            Case StringResolver.GetString(2131691574)
                GetKeyCode = 87
            Case StringResolver.GetString(2131691566)
                GetKeyCode = 88
            Case StringResolver.GetString(2131693359)
                GetKeyCode = 89
            Case StringResolver.GetString(2131691558)
                GetKeyCode = 90
        End Select
    End Function

    ''' <summary>
    ''' Maps 1 to 60 in blocks of ten onto 0 to 5. For example, 37 falls in 31 to 40 and gives 3.
    ''' Any value outside 1 to 60 (0, 61 or a negative number) matches no case and also returns 0,
    ''' so a 0 result cannot tell the first block from out-of-range input.
    ''' </summary>
    Public Function GetRnd0_5(ByVal p_int_rnd_num As Integer) As Integer
        Select Case p_int_rnd_num
            Case 1, 2, 3, 4, 5, 6, 7, 8, 9, 10
                GetRnd0_5 = 0
            Case 11, 12, 13, 14, 15, 16, 17, 18, 19, 20
                GetRnd0_5 = 1
            Case 21, 22, 23, 24, 25, 26, 27, 28, 29, 30
                GetRnd0_5 = 2
            Case 31, 32, 33, 34, 35, 36, 37, 38, 39, 40
                GetRnd0_5 = 3
            Case 41, 42, 43, 44, 45, 46, 47, 48, 49, 50
                GetRnd0_5 = 4
            Case 51, 52, 53, 54, 55, 56, 57, 58, 59, 60
                GetRnd0_5 = 5
        End Select
    End Function
#End Region

    Private Sub OnShowHelpTick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerShowHelp.Tick
        ' Every error in this handler is skipped silently, including a failure to show the
        ' help form.
        On Error Resume Next
        ' This handler only turns the watchdog off; nothing here turns it back on after the
        ' help form closes.
        TimerShowHelp.Enabled = False
        ' Show is modeless, so the tick returns at once and the main window stays usable while the
        ' help is open.
        My.Forms.HowToWork.Show()
    End Sub

    ''' <summary>
    ''' Flips the menu check by hand and writes the same value into Options.LivePlaybackRecScreen,
    ''' so the item and the option always end up equal.
    ''' </summary>
    Private Sub ToggleLivePlaybackRecScreen(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_M_LivePlaybackRecScreen.Click
        If m_M_LivePlaybackRecScreen.Checked Then
            m_M_LivePlaybackRecScreen.Checked = False
            NativeMethods.Options.LivePlaybackRecScreen = False
        Else
            m_M_LivePlaybackRecScreen.Checked = True
            NativeMethods.Options.LivePlaybackRecScreen = True
        End If
    End Sub

    Private Sub OpenAboutDialog(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_M_About.Click
        ' Called before ShowDialog, which blocks until the About window closes.
        ChangeMainFormTopMost()
        My.Forms.AboutForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Stops recording once _elapsedWatch passes UiStrings.MaxIntValue seconds. For example, a
    ''' value of 600 stops it after 600000 ms. It then offers a Yes/No message, and Yes opens the
    ''' application's web site with a resolved path appended.
    ''' </summary>
    Private Sub OnCheckTimerTick(ByVal sender As Object, ByVal e As System.EventArgs) Handles BufferTimer.Tick
        If _elapsedWatch.ElapsedMilliseconds > UiStrings.MaxIntValue * 1000 Then
            ' The timer is disabled before anything else. A WinForms timer keeps ticking while a
            ' message box is open, so leaving it on would show the message again and again. If no
            ' button is enabled, the timer still stops and nothing else happens.
            BufferTimer.Enabled = False
            ' Only the first enabled button, in the order voice, TV/camera, screen, is toggled.
            ' The toggle receives its own button as sender, as if it had been clicked.
            If ButtonRecVoice.Enabled Then
                ToggleRecording(ButtonRecVoice, New System.EventArgs)
                ' Topmost is dropped so the message box is not hidden behind this window. It is
                ' restored only when m_M_TopMost is checked.
                TopMost = False
                If MessageBox.Show(UiStrings.TrialLimitMessage, NativeMethods.AppInfo.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Process.Start(NativeMethods.AppInfo.WebSite & StringResolver.GetString(2131691550))
                End If
                If m_M_TopMost.Checked Then
                    TopMost = True
                End If
            ElseIf ButtonRecTVCam.Enabled Then
                ' Same steps as the voice branch, for the TV/camera recording.
                ToggleTVCamRecording(ButtonRecTVCam, New System.EventArgs)
                TopMost = False
                If MessageBox.Show(UiStrings.TrialLimitMessage, NativeMethods.AppInfo.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Process.Start(NativeMethods.AppInfo.WebSite & StringResolver.GetString(2131691550))
                End If
                If m_M_TopMost.Checked Then
                    TopMost = True
                End If
            ElseIf ButtonRecScreen.Enabled Then
                ' Same steps again, for the screen recording.
                ToggleScreenRecording(ButtonRecScreen, New System.EventArgs)
                TopMost = False
                If MessageBox.Show(UiStrings.TrialLimitMessage, NativeMethods.AppInfo.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Process.Start(NativeMethods.AppInfo.WebSite & StringResolver.GetString(2131691550))
                End If
                If m_M_TopMost.Checked Then
                    TopMost = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the other limit timer, but it uses the user's chosen length and shows no
    ''' message.
    ''' </summary>
    Private Sub OnRecordTimeLengthTick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerLimitedUserDefinition.Tick
        ' RecordSettings.FileSize is in seconds. For example, 90 becomes 90000 ms against the stopwatch.
        If _elapsedWatch.ElapsedMilliseconds > NativeMethods.RecordSettings.FileSize * 1000 Then
            TimerLimitedUserDefinition.Enabled = False
            If ButtonRecVoice.Enabled Then
                ToggleRecording(ButtonRecVoice, New System.EventArgs)
                ' Dropping TopMost and restoring it straight away leaves it equal to
                ' m_M_TopMost.Checked, whatever it was before.
                TopMost = False
                If m_M_TopMost.Checked Then
                    TopMost = True
                End If
            ElseIf ButtonRecTVCam.Enabled Then
                ToggleTVCamRecording(ButtonRecTVCam, New System.EventArgs)
                TopMost = False
                If m_M_TopMost.Checked Then
                    TopMost = True
                End If
            ElseIf ButtonRecScreen.Enabled Then
                ToggleScreenRecording(ButtonRecScreen, New System.EventArgs)
                TopMost = False
                If m_M_TopMost.Checked Then
                    TopMost = True
                End If
            End If
        End If
    End Sub

    Private Sub OnRecFileListKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FileListBoxRecFileList.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' The Delete key goes through the context-menu item's handler, with that item as
            ' sender, so the key and the menu share one deletion path.
            DeleteSelectedFile(m_RecFileList_Delete, New System.EventArgs)
        End If
    End Sub

    Private Sub OnChannelListKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles ListBoxChannels.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' The Delete key reuses the menu item's remove handler, in the same way as the file
            ' list.
            RemoveChannel(m_ListBoxChannels_Delete, New System.EventArgs)
        End If
    End Sub

    Private Sub OnChannelSelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles ListBoxChannels.SelectedIndexChanged
        ' The index is -1 while nothing is selected. Both the index and the text are stored, so
        ' other code can read the choice without touching the list box.
        NativeMethods.SelectedChannelIndex = ListBoxChannels.SelectedIndex
        _selectedChannel = ListBoxChannels.Text
    End Sub

    ''' <summary>
    ''' Start-up: the saved settings, the texts, the channel list from the registry, then the
    ''' window state and the timers that the designer leaves off.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Order matters here. The hot-key settings are read before they are registered, and the
        ' options are read before ApplyLocalizedTexts sets the control texts.
        InitializeAppInfo()
        ReadOptions()
        ReadMainFormSet()
        ReadInputDevice()
        ReadRecFormat()
        LoadRecScreenArea()
        LoadRecordTimeLength()
        ReadSystemWideHotKeyRecVoice()
        ReadSystemWideHotKeyRecScreen()
        RegSystemWideHotKeyRecVoice()
        RegSystemWideHotKeyRecScreen()
        ApplyLocalizedTexts()
        ' Opened read-only. Only the value names are used, each becoming one channel entry; the
        ' values' data is not read here. If the key is missing, the list stays empty.
        Dim key As RegistryKey = Registry.CurrentUser.OpenSubKey(RegKey, False)
        If key IsNot Nothing Then
            ListBoxChannels.Items.AddRange(key.GetValueNames())
            key.Close()
        End If
        ' Runs after the channel list is filled, so the restored state can refer to its items.
        RestoreUiState()
        ' These timers are switched on last, so their first ticks see the loaded settings and
        ' controls.
        TimerMediaInfo.Enabled = True
        TimerPlaying.Enabled = True
        TimerLoadMainFormState.Enabled = True
    End Sub

    ''' <summary>
    ''' Shut-down: the window's bounds go into the display record, every settings group is saved
    ''' and the hot keys are given back.
    ''' </summary>
    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If WindowState = FormWindowState.Normal Then
            NativeMethods.Display.Left = Left
            NativeMethods.Display.Top = Top
            ' CUInt converts the width and height for the display record, which holds them
            ' unsigned.
            NativeMethods.Display.Width = CUInt(Width)
            NativeMethods.Display.Height = CUInt(Height)
        End If
        NativeMethods.Display.Maximized = (WindowState = FormWindowState.Maximized)
        SaveMainFormSettings()
        SaveInputDevice()
        SaveRecFormat()
        SaveOptions()
        SaveRecScreenArea()
        SaveSystemWideHotKeyRecVoice()
        SaveSystemWideHotKeyRecScreen()
        ' Placed after all the saves, so an error while saving still propagates, and only a
        ' failure to unregister is skipped.
        On Error Resume Next
        ' Uses the same ids that WndProc compares against WParam, which releases both keys
        ' registered at start-up.
        NativeMethods.UnregisterHotKey(Handle.ToInt32(), NativeMethods.HotKeys.VoiceAtomId)
        NativeMethods.UnregisterHotKey(Handle.ToInt32(), NativeMethods.HotKeys.ScreenAtomId)
    End Sub

    ''' <summary>
    ''' WM_HOTKEY: the registered system-wide keys start or stop the matching recording while its
    ''' button is enabled.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        If m.Msg = &H312 Then
            ' WParam carries the id given when the key was registered. A hot key pressed while its
            ' button is disabled is ignored.
            If m.WParam.ToInt32() = NativeMethods.HotKeys.VoiceAtomId AndAlso ButtonRecVoice.Enabled Then ToggleRecording(ButtonRecVoice, EventArgs.Empty)
            If m.WParam.ToInt32() = NativeMethods.HotKeys.ScreenAtomId AndAlso ButtonRecScreen.Enabled Then ToggleScreenRecording(ButtonRecScreen, EventArgs.Empty)
        End If
        ' Every message, WM_HOTKEY included, still reaches the base window procedure.
        MyBase.WndProc(m)
    End Sub

End Class
