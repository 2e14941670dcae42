''' <summary>
''' Drives channel editing and playback in the main window. Channel tests read and write the same
''' registry key as the list through Channels(), and they fill the channel dialog through
''' FillChannel or inline handlers that use a flag so each dialog is answered once. Playback tests
''' load a file from Recording() and check the Windows Media Player control's URL, playState,
''' settings and position after button clicks and raised mouse and timer events. Click builds the
''' left-button events that the volume and seek tracks receive.
''' </summary>
Public Class PlayerTests
    ''' <summary>
    ''' CreateSubKey opens the key when it already exists, so each call returns a writable handle to
    ''' the same channel key.
    ''' </summary>
    Private Shared Function Channels() As RegistryKey
        Return Registry.CurrentUser.CreateSubKey(StringResolver.GetString(2131698416))
    End Function

    ''' <summary>
    ''' Forms that are not EditChannelForm, and dialogs already tagged, are skipped, so a dialog is
    ''' filled and saved only once even if the handler sees it again. Tag serves as the "answered"
    ''' mark.
    ''' </summary>
    Private Shared Sub FillChannel(ByVal form As Form, ByVal name As String, ByVal url As String)
        Dim d As EditChannelForm = TryCast(form, EditChannelForm)
        If d Is Nothing OrElse d.Tag IsNot Nothing Then Return
        d.Tag = "answered"
        d.TextBoxChannelName.Text = name
        d.TextBoxChannelURL.Text = url
        d.RadioButtonRadio.Checked = True
        d.ButtonSave.PerformClick()
    End Sub

    <Fact>
    Public Sub AddStoresANewRadioChannel()
        ClearSettings()
        Using f As MainForm = Started()
            ' The radio type makes the dialog store "jazz" under "R- jazz".
            Answering(DialogResult.Cancel, Sub() f.m_ListBoxChannels_Add.PerformClick(), Sub(d) FillChannel(d, "jazz", "http://localhost/jazz"))
            Assert.Equal(New Object() {"R- jazz"}, f.ListBoxChannels.Items.Cast(Of Object)().ToArray())
            ' There is exactly one value name, so nothing else was written.
            Assert.Equal(New String() {"R- jazz"}, Channels().GetValueNames())
            Assert.Equal("http://localhost/jazz", Channels().GetValue("R- jazz"))
            f.Close()
        End Using
    End Sub

    ''' <summary>A main window listing the channel "R- a", selected and right-clicked as the user opens its menu.</summary>
    Private Shared Function WithChannelA() As MainForm
        ' Settings are cleared here, so tests starting from this helper don't clear them again.
        ClearSettings()
        Channels().SetValue("R- a", "http://localhost/a")
        Dim f As MainForm = Started()
        f.ListBoxChannels.SelectedIndex = 0
        ' A right mouse-down at (2, 2) on the selected item, as when its context menu opens; the
        ' Edit and Delete items below act on that item.
        Raise(f.ListBoxChannels, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 2, 2, 0))
        Return f
    End Function

    <Fact>
    Public Sub EditChangesNameUrlAndType()
        Using f As MainForm = WithChannelA()
            ' The flag stops the handler from filling the dialog a second time if it is called
            ' again.
            Dim done As Boolean
            Answering(DialogResult.Cancel, Sub() f.m_ListBoxChannels_Edit.PerformClick(),
                      Sub(d)
                          Dim c As EditChannelForm = TryCast(d, EditChannelForm)
                          If c Is Nothing OrElse done Then Return
                          done = True
                          c.TextBoxChannelName.Text = "b"
                          c.TextBoxChannelURL.Text = "http://localhost/b"
                          ' The TV type changes the marker from R to T, so saving replaces "R- a"
                          ' with "T- b" rather than adding a channel.
                          c.RadioButtonTV.Checked = True
                          ' Save is posted with BeginInvoke so that it runs after the dialog's
                          ' modal loop has started.
                          c.BeginInvoke(New MethodInvoker(Sub() c.ButtonSave.PerformClick()))
                      End Sub)
            Assert.Equal(New Object() {"T- b"}, f.ListBoxChannels.Items.Cast(Of Object)().ToArray())
            Assert.Equal(New String() {"T- b"}, Channels().GetValueNames())
            Assert.Equal("http://localhost/b", Channels().GetValue("T- b"))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub TheKeyIsTypeMarkerDashNameAndBlankNameOrUrlIsRefused()
        Using f As MainForm = WithChannelA()
            ' Set before the dialog is created and shown, so the dialog has the selected channel's
            ' URL to start from.
            NativeMethods.SelectedChannelURL = "http://localhost/a"
            Using d As New EditChannelForm()
                d.Show()
                ' "R- a": the first character picks the type, the name follows "- ".
                Assert.True(d.RadioButtonRadio.Checked)
                Assert.Equal("a", d.TextBoxChannelName.Text)
                ' Each pass first fills both fields with valid values, then sets one of them to a
                ' single space. A space therefore counts as blank, and the refusal box bears the
                ' application title.
                For Each blank As TextBox In New TextBox() {d.TextBoxChannelName, d.TextBoxChannelURL}
                    Dim said As String = Nothing
                    d.TextBoxChannelName.Text = "b"
                    d.TextBoxChannelURL.Text = "http://localhost/b"
                    blank.Text = " "
                    Answering(DialogResult.OK, Sub() d.ButtonApply.PerformClick(), Sub(m) said = m.Text)
                    Assert.Equal(NativeMethods.AppInfo.Title, said)
                    Assert.True(d.ButtonApply.Enabled)
                Next
                ' The name and type of another channel are refused too, and that channel keeps its URL.
                Channels().SetValue("T- c", "http://localhost/c")
                d.TextBoxChannelName.Text = "c"
                d.TextBoxChannelURL.Text = "http://localhost/b"
                d.RadioButtonTV.Checked = True
                Dim refused As String = Nothing
                Answering(DialogResult.OK, Sub() d.ButtonApply.PerformClick(), Sub(m) refused = m.Text)
                Assert.Equal(NativeMethods.AppInfo.Title, refused)
                Assert.Equal("http://localhost/c", Channels().GetValue("T- c"))
                Assert.Equal(New Object() {"R- a"}, f.ListBoxChannels.Items.Cast(Of Object)().ToArray())
                ' Once the test value is removed only "R- a" remains, so the refused applies wrote
                ' nothing.
                Channels().DeleteValue("T- c")
                Assert.Equal(New String() {"R- a"}, Channels().GetValueNames())
            End Using
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub DeleteAsksAndRemovesTheChannelFromMenuOrDeleteKey()
        Using f As MainForm = WithChannelA()
            ' Added to the key and to the list directly, because the list was filled when the form
            ' started.
            Channels().SetValue("R- b", "http://localhost/b")
            f.ListBoxChannels.Items.Add("R- b")
            ' Answering No keeps both channels.
            Answering(DialogResult.No, Sub() f.m_ListBoxChannels_Delete.PerformClick())
            Assert.Equal(2, f.ListBoxChannels.Items.Count)
            Answering(DialogResult.Yes, Sub() f.m_ListBoxChannels_Delete.PerformClick())
            Assert.Equal(New Object() {"R- b"}, f.ListBoxChannels.Items.Cast(Of Object)().ToArray())
            ' The Delete key asks the same question as the menu item; Yes removes the one channel
            ' left.
            Answering(DialogResult.Yes, Sub() Raise(f.ListBoxChannels, "OnKeyDown", New KeyEventArgs(Keys.Delete)))
            Assert.Empty(f.ListBoxChannels.Items)
            ' The key is emptied too, not just the list.
            Assert.Empty(Channels().GetValueNames())
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub OpenPlaysTheChosenFile()
        ClearSettings()
        Dim file As String = IO.Path.Combine(Recording(), StringResolver.GetString(2131702237))
        Using f As MainForm = Started()
            Answering(DialogResult.None, Sub() f.m_M_Open.PerformClick(), Sub(d) Choose(d, file))
            Assert.Equal(file, f.AxWindowsMediaPlayer1.URL)
            Assert.Equal(WMPLib.WMPPlayState.wmppsPlaying, f.AxWindowsMediaPlayer1.playState)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub OpenUrlPlaysTheTypedUrlAndIgnoresABlankOne()
        ClearSettings()
        Using f As MainForm = Started()
            Dim afterBlank As String = Nothing
            Answering(DialogResult.Cancel, Sub() f.m_M_OpenURL.PerformClick(),
                      Sub(d)
                          Dim u As OpenURLForm = TryCast(d, OpenURLForm)
                          If u Is Nothing OrElse afterBlank IsNot Nothing Then Return
                          u.UrlComboBox.Text = "  "
                          u.ButtonOK.PerformClick()
                          ' Snapshot after the blank OK: an empty URL and a still-visible dialog
                          ' give "|True", so a blank entry plays nothing and leaves the dialog
                          ' open.
                          afterBlank = f.AxWindowsMediaPlayer1.URL & "|" & u.Visible
                          u.UrlComboBox.Text = "http://localhost/radio"
                          ' The second OK, with a real URL, plays it.
                          u.ButtonOK.PerformClick()
                      End Sub)
            Assert.Equal("|True", afterBlank)
            Assert.Equal("http://localhost/radio", f.AxWindowsMediaPlayer1.URL)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub OpenUrlBrowseGoesToTheFileDialog()
        ClearSettings()
        Using f As MainForm = Started()
            Dim browsed As Boolean, dialogs As Integer
            ' The handler sees both the URL dialog and the file dialog that Browse opens. Every
            ' other dialog is counted and cancelled, and Browse is clicked only once, posted so
            ' that it runs inside the URL dialog's loop.
            Answering(DialogResult.None, Sub() f.m_M_OpenURL.PerformClick(),
                      Sub(d)
                          Dim u As OpenURLForm = TryCast(d, OpenURLForm)
                          If u Is Nothing Then
                              dialogs += 1
                              d.BeginInvoke(New MethodInvoker(Sub() d.DialogResult = DialogResult.Cancel))
                          ElseIf Not browsed Then
                              browsed = True
                              u.BeginInvoke(New MethodInvoker(Sub() u.ButtonBrowse.PerformClick()))
                          End If
                      End Sub)
            Assert.True(dialogs > 0)
            ' After the file dialog is cancelled, the URL dialog is closed as well.
            Assert.False(Global.LivePlayRecorder32.My.MyProject.Forms.OpenURLForm.Visible)
            f.Close()
        End Using
    End Sub

    ''' <summary>
    ''' A single left click at (x, 2), with no wheel movement; only x matters to the tracks.
    ''' </summary>
    Private Shared Function Click(ByVal x As Integer) As MouseEventArgs
        Return New MouseEventArgs(MouseButtons.Left, 1, x, 2, 0)
    End Function

    <Fact>
    Public Sub PlayPauseAndStopFollowThePlayer()
        ClearSettings()
        Dim file As String = IO.Path.Combine(Recording(), StringResolver.GetString(2131702237))
        Using f As MainForm = Started()
            f.ToPlay(file)
            Assert.Equal(WMPLib.WMPPlayState.wmppsPlaying, f.AxWindowsMediaPlayer1.playState)
            ' The same button pauses while playing and resumes while paused.
            f.ButtonPlay.PerformClick()
            Assert.Equal(WMPLib.WMPPlayState.wmppsPaused, f.AxWindowsMediaPlayer1.playState)
            f.ButtonPlay.PerformClick()
            Assert.Equal(WMPLib.WMPPlayState.wmppsPlaying, f.AxWindowsMediaPlayer1.playState)
            f.ButtonStop.PerformClick()
            ' Only that playback ended is checked, not which state follows it.
            Assert.NotEqual(WMPLib.WMPPlayState.wmppsPlaying, f.AxWindowsMediaPlayer1.playState)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub VolumeTrackMuteSpeedAndSeekSetThePlayer()
        ClearSettings()
        Dim file As String = IO.Path.Combine(Recording(), StringResolver.GetString(2131702237))
        Using f As MainForm = Started()
            f.ToPlay(file)
            ' The track runs from X 90 to 140 for volume 0 to 100: a click 25 px in gives 50.
            Raise(f.LabelVolumeBack, "OnMouseDown", Click(25))
            Raise(f.LabelVolumeBack, "OnMouseClick", Click(25))
            Assert.Equal(50, f.AxWindowsMediaPlayer1.settings.volume)
            f.ButtonMute.PerformClick()
            Assert.Equal(0, f.AxWindowsMediaPlayer1.settings.volume)
            ' Unmuting restores the volume from before mute, not 100.
            f.ButtonMute.PerformClick()
            Assert.Equal(50, f.AxWindowsMediaPlayer1.settings.volume)
            f.NumericUpDownPlaySpeed.Value = 5
            Assert.Equal(1.5, f.AxWindowsMediaPlayer1.settings.rate)
            Assert.Equal("5", f.LabelPlaySpeed.Text)
            ' Half-way along the seek track seeks to half the length.
            Raise(f.LabelProgressBack, "OnMouseDown", Click(f.LabelProgressBack.Width \ 2))
            Raise(f.LabelProgressBack, "OnMouseClick", Click(f.LabelProgressBack.Width \ 2))
            ' Compared to one decimal place, since the position after the seek need not be exact.
            Assert.Equal(f.AxWindowsMediaPlayer1.currentMedia.duration / 2, f.AxWindowsMediaPlayer1.Ctlcontrols.currentPosition, 1)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub TheTimeLabelShowsThePosition()
        ClearSettings()
        Dim file As String = IO.Path.Combine(Recording(3), StringResolver.GetString(2131702237))
        Using f As MainForm = Started()
            f.ToPlay(file)
            ' The position is set to 2 seconds. Play then resumes, and the tick writes the label,
            ' which ends with the minutes and seconds, each led by the zero string.
            f.AxWindowsMediaPlayer1.Ctlcontrols.currentPosition = 2
            f.ButtonPlay.PerformClick()
            Raise(f.TimerPlaying, "OnTick", EventArgs.Empty)
            Dim zero As String = StringResolver.GetString(2131697767), sep As String = StringResolver.GetString(2131701409)
            Assert.EndsWith(zero & "0" & sep & zero & "2", f.LabelPlayingTime.Text)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ADroppedStreamIsOpenedAgainWithAutoReconnect()
        ClearSettings()
        Using f As MainForm = Started()
            f.m_M_AutoReconnect.PerformClick()
            ' PlayFile holds the stream that reconnecting opens again; close() then drops the
            ' stream as a failed connection would.
            NativeMethods.PlayFile = "http://localhost/live"
            f.ToPlay(NativeMethods.PlayFile)
            f.AxWindowsMediaPlayer1.close()
            ' With auto-reconnect on, one tick is enough to have it playing again.
            Raise(f.TimerReconnect, "OnTick", EventArgs.Empty)
            Assert.Equal(WMPLib.WMPPlayState.wmppsPlaying, f.AxWindowsMediaPlayer1.playState)
            f.Close()
        End Using
    End Sub
End Class
