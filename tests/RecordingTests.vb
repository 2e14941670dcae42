''' <summary>Recording jobs J7, J8, J11 and J12 through the main window, with the encoder stand-in.</summary>
Public Class RecordingTests
    Private Shared Function NewFolder() As String
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(folder)
        Return folder
    End Function

    Private Shared Sub Pump(ByVal ms As Integer)
        Dim w As Stopwatch = Stopwatch.StartNew()
        While w.ElapsedMilliseconds < ms
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>What a recording started now is called: yymmddhhmmss and the extension placeholder.</summary>
    Private Shared Function DateTimeName(ByVal extension As Integer) As Text.RegularExpressions.Regex
        Return New Text.RegularExpressions.Regex("^\d{12}" & StringResolver.GetString(extension) & "$")
    End Function

    <Fact>
    Public Sub VoiceButtonUnregisteredOffersThePageAndRecordsNothing()
        ClearSettings()
        Using f As MainForm = Started()
            Dim folder As String = NewFolder()
            NativeMethods.Display.RecordFolder = folder
            Dim before As Integer = IO.Directory.GetParent(folder).GetFiles().Length
            Dim asked As Boolean = False
            Answering(DialogResult.No, Sub() f.ToolStripButtonPlay.PerformClick(), Sub(m) asked = True)
            Assert.True(asked)
            Assert.Equal(0, EncoderState.RegisteredFlag)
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
            Answering(DialogResult.OK, Sub() f.LogMenuItem.PerformClick())
            Assert.True(f.PictureBoxCam.Visible)
            f.btnRequestTorrent_esci.PerformClick()
            Dim file As String = NativeMethods.RecFileName
            Assert.StartsWith(NativeMethods.Display.RecordFolder & StringResolver.GetString(2131697972), file)
            Assert.Matches(DateTimeName(2131689747), file.Substring((NativeMethods.Display.RecordFolder & StringResolver.GetString(2131697972)).Length))
            Pump(1500)
            ' While recording, the size timer shows the file's size in KB; more than an empty file's 1.
            Dim shown As String = f.LabelDescrizioneTV.Text
            Assert.Matches("^\d+" & StringResolver.GetString(2131703978) & "$", shown)
            Assert.True(CInt(shown.Substring(0, shown.Length - 10)) > 1, shown)
            f.btnRequestTorrent_esci.PerformClick()
            Dim size As Long = New IO.FileInfo(file).Length
            Pump(1200)
            Assert.Equal(size, New IO.FileInfo(file).Length)
            f.GetType().GetMethod("OnRecFileSizeTick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, New Object() {Nothing, EventArgs.Empty})
            Assert.Equal((size \ 1024 + 1) & StringResolver.GetString(2131703978), f.LabelDescrizioneTV.Text)
            Assert.True(f.ToolStripButtonPlay.Enabled, "idle")
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub RecordTimeLengthIsSavedAndStopsARunningRecording()
        ClearSettings()
        Using f As MainForm = Started()
            NativeMethods.Display.RecordFolder = NewFolder()
            Answering(DialogResult.OK, Sub() f.MinimizeMenuItem.PerformClick(),
                      Sub(d)
                          Dim t As RecordTimeLengthForm = TryCast(d, RecordTimeLengthForm)
                          If t Is Nothing OrElse Not t.Visible Then Return
                          t.ComboBoxRecordTimeLengthSecond.Text = "2"
                          t.ButtonOK.PerformClick()
                      End Sub)
            Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(StringResolver.GetString(2131692487))
                Assert.Equal(2, CInt(key.GetValue(StringResolver.GetString(2131701437))))
                Assert.Equal(0, CInt(key.GetValue(StringResolver.GetString(2131701449))))
            End Using
            Assert.Equal(2UI, NativeMethods.RecordSettings.FileSize)
            Answering(DialogResult.OK, Sub() f.LogMenuItem.PerformClick())
            f.btnRequestTorrent_esci.PerformClick()
            Assert.False(f.ToolStripButtonPlay.Enabled)
            Pump(3500)
            ' Two seconds in, the quick timer stopped it: the buttons are free and the file stays put.
            Assert.True(f.ToolStripButtonPlay.Enabled)
            Dim size As Long = New IO.FileInfo(NativeMethods.RecFileName).Length
            Assert.InRange(size, 44 + 2 * 16000, 44 + 4 * 16000)
            Pump(1100)
            Assert.Equal(size, New IO.FileInfo(NativeMethods.RecFileName).Length)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub HotKeysAreSavedAndTheirMessageStartsTheMatchingRecording()
        ClearSettings()
        Using f As MainForm = LivePlayRecorder32.My.MyProject.Forms.MainForm
            f.Show()
            Answering(DialogResult.OK, Sub() f.ShowMenuItem.PerformClick(),
                      Sub(d)
                          Dim h As SystemWideHotkeyForm = TryCast(d, SystemWideHotkeyForm)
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
                Assert.Equal(CStr(True), key.GetValue(StringResolver.GetString(2131692137)))
            End Using
            Assert.Equal(2UI, CUInt(NativeMethods.HotKeys.ScreenModifiers))
            ' RegisterHotKey is not here; the ids are what Windows would have handed out.
            NativeMethods.HotKeys.VoiceAtomId = &HC001
            NativeMethods.HotKeys.ScreenAtomId = &HC002
            Dim wndProc As Reflection.MethodInfo = GetType(MainForm).GetMethod("WndProc", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            Dim asked As Boolean = False
            Answering(DialogResult.No, Sub() wndProc.Invoke(f, New Object() {Message.Create(f.Handle, &H312, New IntPtr(&HC001), IntPtr.Zero)}), Sub(m) asked = True)
            Assert.True(asked)
            Assert.False(LivePlayRecorder32.My.MyProject.Forms.RecScreenOverlayForm.Visible)
            wndProc.Invoke(f, New Object() {Message.Create(f.Handle, &H312, New IntPtr(&HC002), IntPtr.Zero)})
            Assert.True(LivePlayRecorder32.My.MyProject.Forms.RecScreenOverlayForm.Visible)
            LivePlayRecorder32.My.MyProject.Forms.RecScreenOverlayForm.Close()
            f.Close()
        End Using
    End Sub
End Class
