''' <summary>Recording jobs through the main window, with the encoder stand-in, and the rules they rest on.</summary>
Public Class RecordingTests
    ''' <summary>
    ''' Each test gets its own new, empty folder under the temp path, so file checks see only its
    ''' own output.
    ''' </summary>
    Private Shared Function NewFolder() As String
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' Keeps the message loop turning for ms milliseconds in 20 ms steps. Timers and posted calls
    ''' on this thread then run, which Sleep alone would block.
    ''' </summary>
    Private Shared Sub Pump(ByVal ms As Integer)
        Dim w As Stopwatch = Stopwatch.StartNew()
        While w.ElapsedMilliseconds < ms
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>What a recording started now is called: yymmddhhmmss and the extension placeholder.</summary>
    Private Shared Function DateTimeName(ByVal extension As Integer) As System.Text.RegularExpressions.Regex
        ' Twelve digits, two each for year, month, day, hour, minute and second, then the
        ' extension string, anchored at both ends.
        Return New System.Text.RegularExpressions.Regex("^\d{12}" & StringResolver.GetString(extension) & "$")
    End Function

    <Fact>
    Public Sub VoiceButtonUnregisteredOffersThePageAndRecordsNothing()
        ClearSettings()
        Using f As MainForm = Started()
            Dim folder As String = NewFolder()
            NativeMethods.Display.RecordFolder = folder
            ' The files beside the folder are counted too, so a recording written to the parent
            ' would also show.
            Dim before As Integer = IO.Directory.GetParent(folder).GetFiles().Length
            Dim asked As Boolean = False
            ' No declines what the box offers; the handler only records that a box appeared.
            Answering(DialogResult.No, Sub() f.ButtonRecVoice.PerformClick(), Sub(m) asked = True)
            Assert.True(asked)
            Assert.Empty(IO.Directory.GetFiles(folder))
            Assert.Equal(before, IO.Directory.GetParent(folder).GetFiles().Length)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub CameraButtonRecordsADateTimeFileShowsItsSizeAndStops()
        ClearSettings()
        Using f As MainForm = Started()
            NativeMethods.Display.RecordFolder = NewFolder()
            ' The camera preview is turned on first, and the picture box shows it, before the same
            ' button records.
            Answering(DialogResult.OK, Sub() f.m_M_PreviewCamera.PerformClick())
            Assert.True(f.PictureBoxCam.Visible)
            f.ButtonRecTVCam.PerformClick()
            Dim file As String = NativeMethods.RecFileName
            ' The file name is the record folder, a fixed string, then the date-time name.
            Assert.StartsWith(NativeMethods.Display.RecordFolder & StringResolver.GetString(2131697972), file)
            Assert.Matches(DateTimeName(2131689747), file.Substring((NativeMethods.Display.RecordFolder & StringResolver.GetString(2131697972)).Length))
            Pump(1500)
            ' While recording, the size timer shows the file's size in KB; more than an empty file's 1.
            Dim shown As String = f.LabelRecFileSize.Text
            Assert.Matches("^\d+" & StringResolver.GetString(2131703978) & "$", shown)
            ' The last 10 characters are the size suffix; what remains must be a number above 1.
            Assert.True(CInt(shown.Substring(0, shown.Length - 10)) > 1, shown)
            f.ButtonRecTVCam.PerformClick()
            Dim size As Long = New IO.FileInfo(file).Length
            Pump(1200)
            ' The size stays unchanged after more pumping, so stopping closed the file.
            Assert.Equal(size, New IO.FileInfo(file).Length)
            ' The non-public tick handler is called by reflection to show the final size: bytes \
            ' 1024 + 1, so 5000 bytes shows 5.
            f.GetType().GetMethod("OnRecFileSizeTick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, New Object() {Nothing, EventArgs.Empty})
            Assert.Equal((size \ 1024 + 1) & StringResolver.GetString(2131703978), f.LabelRecFileSize.Text)
            Assert.True(f.ButtonRecVoice.Enabled, "idle")
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub RecordTimeLengthIsSavedAndStopsARunningRecording()
        ClearSettings()
        Using f As MainForm = Started()
            NativeMethods.Display.RecordFolder = NewFolder()
            Answering(DialogResult.OK, Sub() f.m_M_RecordTimeLength.PerformClick(),
                      Sub(d)
                          Dim t As RecordTimeLengthForm = TryCast(d, RecordTimeLengthForm)
                          ' Returns unless this is the visible time-length dialog, so other forms
                          ' the handler sees are left alone.
                          If t Is Nothing OrElse Not t.Visible Then Return
                          t.ComboBoxRecordTimeLengthSecond.Text = "2"
                          t.ButtonOK.PerformClick()
                      End Sub)
            Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(StringResolver.GetString(2131692487))
                ' These are the same value names that RecordingRules seeds as seconds and minutes:
                ' 2 seconds and 0 minutes.
                Assert.Equal(2, CInt(key.GetValue(StringResolver.GetString(2131701437))))
                Assert.Equal(0, CInt(key.GetValue(StringResolver.GetString(2131701449))))
            End Using
            ' FileSize holds the whole length in seconds, here 2.
            Assert.Equal(2UI, NativeMethods.RecordSettings.FileSize)
            Answering(DialogResult.OK, Sub() f.m_M_PreviewCamera.PerformClick())
            f.ButtonRecTVCam.PerformClick()
            Assert.False(f.ButtonRecVoice.Enabled)
            Pump(3500)
            ' Two seconds in, the quick timer stopped it: the buttons are free and the file stays put.
            Assert.True(f.ButtonRecVoice.Enabled)
            Dim size As Long = New IO.FileInfo(NativeMethods.RecFileName).Length
            ' A 44-byte base plus 16000 bytes for each of 2 to 4 seconds: 32044 to 64044 bytes.
            Assert.InRange(size, 44 + 2 * 16000, 44 + 4 * 16000)
            Pump(1100)
            Assert.Equal(size, New IO.FileInfo(NativeMethods.RecFileName).Length)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub HotKeysAreSavedAndTheirMessageStartsTheMatchingRecording()
        ClearSettings()
        ' The My.Forms default instance is used and shown directly, instead of through Started().
        Using f As MainForm = LivePlayRecorder32.My.MyProject.Forms.MainForm
            f.Show()
            Answering(DialogResult.OK, Sub() f.m_M_SystemWideHotkey.PerformClick(),
                      Sub(d)
                          Dim h As SystemWideHotkeyForm = TryCast(d, SystemWideHotkeyForm)
                          ' Returns once the screen box is already checked, so a later call does
                          ' not fill the dialog again.
                          If h Is Nothing OrElse Not h.Visible OrElse h.RecScreenCheckBox.Checked Then Return
                          h.RecScreenCheckBox.Checked = True
                          h.RecScreenModifiersBox.SelectedIndex = 1
                          h.RecScreenKeyBox.SelectedIndex = 2
                          ' Both keys alike: the one case with no confirmation box to answer.
                          h.RecVoiceCheckBox.Checked = True
                          h.RecVoiceModifiersBox.SelectedIndex = 1
                          h.RecVoiceKeyBox.SelectedIndex = 2
                          h.OkButton.PerformClick()
                      End Sub)
            Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(StringResolver.GetString(2131692258))
                Assert.Equal(StringResolver.GetString(2131692109), key.GetValue(StringResolver.GetString(2131692207)))
                ' The enabled flag is saved as the text of True.
                Assert.Equal(CStr(True), key.GetValue(StringResolver.GetString(2131692137)))
            End Using
            ' Modifier index 1 gives flags 2, the same value RecordingRules expects for that
            ' modifier name.
            Assert.Equal(2UI, CUInt(NativeMethods.HotKeys.ScreenModifiers))
            ' Changing an enabled key: the old one is given back (a Windows call that fails here) and the new one is still kept.
            Dim changed As Boolean = False
            Answering(DialogResult.OK, Sub() f.m_M_SystemWideHotkey.PerformClick(),
                      Sub(d)
                          Dim h As SystemWideHotkeyForm = TryCast(d, SystemWideHotkeyForm)
                          If h Is Nothing OrElse Not h.Visible OrElse changed Then Return
                          changed = True
                          h.RecScreenKeyBox.SelectedIndex = 3
                          h.RecVoiceKeyBox.SelectedIndex = 3
                          h.OkButton.PerformClick()
                      End Sub)
            Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(StringResolver.GetString(2131692258))
                ' The new key is saved even though giving back the old one fails.
                Assert.Equal(StringResolver.GetString(2131692401), key.GetValue(StringResolver.GetString(2131692175)))
            End Using
            ' RegisterHotKey is not here; the ids are what Windows would have handed out.
            NativeMethods.HotKeys.VoiceAtomId = &HC001
            ' 0x312 is the Windows WM_HOTKEY message, and wParam carries the hot-key id set just
            ' above.
            NativeMethods.HotKeys.ScreenAtomId = &HC002
            Dim wndProc As Reflection.MethodInfo = GetType(MainForm).GetMethod("WndProc", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            Dim asked As Boolean = False
            ' The voice key acts as the unregistered voice button does: a box appears, No declines
            ' it, and no overlay opens.
            Answering(DialogResult.No, Sub() wndProc.Invoke(f, New Object() {Message.Create(f.Handle, &H312, New IntPtr(&HC001), IntPtr.Zero)}), Sub(m) asked = True)
            Assert.True(asked)
            Assert.False(LivePlayRecorder32.My.MyProject.Forms.RecScreenOverlayForm.Visible)
            ' While a camera recording has the screen button disabled, its key does nothing.
            NativeMethods.Display.RecordFolder = NewFolder()
            Answering(DialogResult.OK, Sub() f.m_M_PreviewCamera.PerformClick())
            f.ButtonRecTVCam.PerformClick()
            ' The screen key is ignored while the camera recording runs.
            wndProc.Invoke(f, New Object() {Message.Create(f.Handle, &H312, New IntPtr(&HC002), IntPtr.Zero)})
            Assert.False(LivePlayRecorder32.My.MyProject.Forms.RecScreenOverlayForm.Visible)
            f.ButtonRecTVCam.PerformClick()
            ' Once the camera recording stops, the same key opens the screen overlay.
            wndProc.Invoke(f, New Object() {Message.Create(f.Handle, &H312, New IntPtr(&HC002), IntPtr.Zero)})
            Assert.True(LivePlayRecorder32.My.MyProject.Forms.RecScreenOverlayForm.Visible)
            LivePlayRecorder32.My.MyProject.Forms.RecScreenOverlayForm.Close()
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ScreenButtonFramesAnAreaRecordsItKeepsTheCursorOutAndStops()
        ClearSettings()
        Using f As MainForm = Started()
            NativeMethods.Display.RecordFolder = NewFolder()
            ' Turns on the cursor guard that is checked below.
            f.m_M_RestrictMouseAreaOnScreen.PerformClick()
            f.ButtonRecScreen.PerformClick()
            Dim o As RecScreenOverlayForm = LivePlayRecorder32.My.MyProject.Forms.RecScreenOverlayForm
            Assert.True(o.Visible)
            Dim top As Integer = o.Top, left As Integer = o.Left
            ' Each button press moves the overlay 1 pixel: one down and two right give (left + 2,
            ' top + 1).
            o.ButtonDown.PerformClick()
            o.ButtonRight.PerformClick()
            o.ButtonRight.PerformClick()
            Assert.Equal(New Point(left + 2, top + 1), o.Location)
            Dim area As New Rectangle(o.Location, o.Size)
            o.ButtonStart.PerformClick()
            Assert.False(o.Visible)
            Dim file As String = NativeMethods.RecFileName
            Assert.Matches(DateTimeName(2131689747), file.Substring((NativeMethods.Display.RecordFolder & StringResolver.GetString(2131697972)).Length))
            ' The recorded area is exactly the overlay's rectangle at the moment Start was
            ' clicked.
            Assert.Equal(New Rectangle(area.X, area.Y, area.Width, area.Height), New Rectangle(NativeMethods.RecScreenArea.Left, NativeMethods.RecScreenArea.Top, NativeMethods.RecScreenArea.Width, NativeMethods.RecScreenArea.Height))
            ' The cursor put in the middle of the area is moved past the guard, 10 beyond its bottom-right corner.
            Cursor.Position = New Point(area.X + area.Width \ 2, area.Y + area.Height \ 2)
            ' Pumping lets the guard's timer run and move the cursor.
            Pump(1500)
            Assert.Equal(New Point(area.Right + 12, area.Bottom + 12), Cursor.Position)
            f.ButtonRecScreen.PerformClick()
            Dim size As Long = New IO.FileInfo(file).Length
            ' More than the 44-byte base, so data was written.
            Assert.True(size > 44, CStr(size))
            Pump(1100)
            Assert.Equal(size, New IO.FileInfo(file).Length)
            Assert.True(f.ButtonRecVoice.Enabled)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub TheCameraAndTheAudioDeviceChosenInTheirDialogsAreSaved()
        ClearSettings()
        Dim chosen As String = Nothing, audio As String = Nothing
        Using f As MainForm = Started()
            Answering(DialogResult.OK, Sub() f.m_M_RecordingDevices.PerformClick(),
                      Sub(d)
                          Dim a As AudioDeviceForm = TryCast(d, AudioDeviceForm)
                          ' Returns when no audio device exists; audio then stays Nothing and the
                          ' NotNull check fails.
                          If a Is Nothing OrElse Not a.Visible OrElse a.ComboBoxDevice.Items.Count = 0 Then Return
                          a.ComboBoxDevice.SelectedIndex = 0
                          audio = CStr(a.ComboBoxDevice.SelectedItem)
                          a.ButtonOK.PerformClick()
                      End Sub)
            Assert.NotNull(audio)
            Answering(DialogResult.OK, Sub() f.m_M_CameraDevices.PerformClick(),
                      Sub(d)
                          Dim c As CameraDeviceForm = TryCast(d, CameraDeviceForm)
                          If c Is Nothing OrElse Not c.Visible Then Return
                          c.ComboBoxDevice.SelectedIndex = 0
                          chosen = CStr(c.ComboBoxDevice.SelectedItem)
                          c.ButtonOk.PerformClick()
                      End Sub)
            f.Close()
        End Using
        Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(StringResolver.GetString(2131705177))
            ' The saved camera value ends with the chosen name, and the audio device is saved
            ' after "AUDIODEV:".
            Assert.EndsWith(chosen, CStr(key.GetValue(StringResolver.GetString(2131705141))))
            Assert.Equal("AUDIODEV:" & audio, key.GetValue(StringResolver.GetString(2131705116)))
        End Using
    End Sub

    <Fact>
    Public Sub TvButtonRecordsThePlayingStreamsPlayerAreaAndStops()
        ClearSettings()
        Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(StringResolver.GetString(2131698416))
            key.SetValue("T- tv", "http://localhost/tv")
        End Using
        Using f As MainForm = Started()
            NativeMethods.Display.RecordFolder = NewFolder()
            f.ListBoxChannels.SelectedIndex = 0
            ' Plays the TV channel, so the button below records the stream's player area.
            Raise(f.ListBoxChannels, "OnDoubleClick", EventArgs.Empty)
            f.ButtonRecTVCam.PerformClick()
            Dim file As String = NativeMethods.RecFileName
            Assert.Matches(DateTimeName(2131689747), file.Substring((NativeMethods.Display.RecordFolder & StringResolver.GetString(2131697972)).Length))
            Assert.True(IO.File.Exists(file))
            Assert.False(f.ButtonRecVoice.Enabled)
            Pump(1200)
            f.ButtonRecTVCam.PerformClick()
            Assert.True(f.ButtonRecVoice.Enabled)
            Dim size As Long = New IO.FileInfo(file).Length
            Assert.True(size > 44, CStr(size))
            Pump(1100)
            Assert.Equal(size, New IO.FileInfo(file).Length)
            ' A folder that can't be made: the tries give up, nothing is recorded and the buttons stay free.
            NativeMethods.Display.RecordFolder = IO.Path.Combine(IO.Path.GetTempFileName(), "x")
            f.ButtonRecTVCam.PerformClick()
            ' The file name is set, but no file exists there.
            Assert.False(IO.File.Exists(NativeMethods.RecFileName))
            Assert.True(f.ButtonRecVoice.Enabled)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub FullScreenButtonRecordsTheWholeScreenWithNoCropping()
        ClearSettings()
        Using f As MainForm = Started()
            NativeMethods.Display.RecordFolder = NewFolder()
            f.ButtonRecScreen.PerformClick()
            LivePlayRecorder32.My.MyProject.Forms.RecScreenOverlayForm.ButtonRecFullScreen.PerformClick()
            Assert.True(IO.File.Exists(NativeMethods.RecFileName))
            Dim screen As Rectangle = Windows.Forms.Screen.PrimaryScreen.Bounds
            Dim v As WMEncoderLib.WMEncVideoSource = EncoderState.VideoSource
            ' Full screen leaves every cropping margin at 0.
            Assert.Equal(New Integer() {0, 0, 0, 0}, New Integer() {v.CroppingTopMargin, v.CroppingBottomMargin, v.CroppingLeftMargin, v.CroppingRightMargin})
            ' The cursor guard is the screen widened by 10 on each side.
            Assert.Equal(New Integer() {-10, screen.Width + 10, -10, screen.Height + 10}, New Integer() {NativeMethods.MouseAreaLeft, NativeMethods.MouseAreaRight, NativeMethods.MouseAreaTop, NativeMethods.MouseAreaBottom})
            f.ButtonRecScreen.PerformClick()
            Assert.True(f.ButtonRecVoice.Enabled)
            ' A folder that can't be made: the tries give up, nothing is recorded and the buttons stay free.
            NativeMethods.Display.RecordFolder = IO.Path.Combine(IO.Path.GetTempFileName(), "x")
            f.ButtonRecScreen.PerformClick()
            LivePlayRecorder32.My.MyProject.Forms.RecScreenOverlayForm.ButtonRecFullScreen.PerformClick()
            Assert.False(IO.File.Exists(NativeMethods.RecFileName))
            Assert.True(f.ButtonRecVoice.Enabled)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub RecordingRules()
        ClearSettings()
        Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(StringResolver.GetString(2131692487))
            ' Days, hours, minutes and seconds, in the order given by the comment below.
            key.SetValue(StringResolver.GetString(2131692438), "1")
            key.SetValue(StringResolver.GetString(2131701479), "2")
            key.SetValue(StringResolver.GetString(2131701449), "3")
            key.SetValue(StringResolver.GetString(2131701437), "4")
        End Using
        Using f As MainForm = Started()
            ' Time length: 1 day 2 h 3 min 4 s.
            Assert.Equal(93784UI, NativeMethods.RecordSettings.FileSize)
            Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
            ' 3725 s is 0 days 1 h 2 min 5 s, each part below 10 led by the zero string.
            Dim z As String = StringResolver.GetString(2131697767), sep As String = StringResolver.GetString(2131701409)
            ' 3725 = 3600 + 2 × 60 + 5.
            Assert.Equal(z & "0" & sep & z & "1" & sep & z & "2" & sep & z & "5", GetType(MainForm).GetMethod("FormatTimecode", flags).Invoke(f, New Object() {3725.0}))
            ' Date-time parts keep their last two characters: 7 gets the pad in front.
            Dim pad As Reflection.MethodInfo = GetType(MainForm).GetMethod("ZeroPad", flags)
            Assert.Equal(StringResolver.GetString(2131704984).Substring(9) & "7", pad.Invoke(f, New Object() {"7", CUShort(2)}))
            ' Hot-key names: the zero key and Z; an unknown name is no key.
            Assert.Equal(48, f.GetKeyCode(StringResolver.GetString(2131697767)))
            Assert.Equal(90, f.GetKeyCode(StringResolver.GetString(2131691558)))
            Assert.Equal(0, f.GetKeyCode("none"))
            ' Modifier names give RegisterHotKey's flags, combined ones their sums.
            NativeMethods.HotKeys.VoiceHotKeyEnabled = True
            ' Each pair is a modifier name and the flags expected for it. With MOD_ALT 1,
            ' MOD_CONTROL 2 and MOD_SHIFT 4, the values 6, 5 and 3 are two-key combinations.
            For Each pair As Integer() In {New Integer() {2131692113, 4}, New Integer() {2131692109, 2}, New Integer() {2131692102, 1}, New Integer() {2131692080, 6}, New Integer() {2131692069, 5}, New Integer() {2131692055, 3}}
                NativeMethods.HotKeys.VoiceModifiersText = StringResolver.GetString(pair(0))
                ' The key is marked enabled before each call, so the call works out the modifiers.
                f.RegSystemWideHotKeyRecVoice()
                Assert.Equal(pair(1), CInt(NativeMethods.HotKeys.VoiceModifiers))
            Next
            ' Reset so that the enabled flag, kept in shared NativeMethods state, does not carry
            ' into later tests.
            NativeMethods.HotKeys.VoiceHotKeyEnabled = False
            f.Close()
        End Using
    End Sub
End Class
