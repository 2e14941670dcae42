Imports Microsoft.Win32

Public Class PlayerTests
    Private Shared Function Channels() As RegistryKey
        Return Registry.CurrentUser.CreateSubKey(StringResolver.GetString(2131698416))
    End Function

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
        ' EditChannelForm writes to the default instance, the form the program starts with.
        Using f As MainForm = Global.LivePlayRecorder32.My.MyProject.Forms.MainForm
            f.Show()
            Answering(DialogResult.Cancel, Sub() f.ChannelRemoveItem.PerformClick(), Sub(d) FillChannel(d, "jazz", "http://localhost/jazz"))
            Assert.Equal(New Object() {"R- jazz"}, f.ListBoxChannels.Items.Cast(Of Object)().ToArray())
            Assert.Equal(New String() {"R- jazz"}, Channels().GetValueNames())
            Assert.Equal("http://localhost/jazz", Channels().GetValue("R- jazz"))
            f.Close()
        End Using
    End Sub

    Private Shared Function Click(ByVal x As Integer) As MouseEventArgs
        Return New MouseEventArgs(MouseButtons.Left, 1, x, 2, 0)
    End Function

    <Fact>
    Public Sub PlayPauseAndStopFollowThePlayer()
        ClearSettings()
        Dim file As String = IO.Path.Combine(Recording(), StringResolver.GetString(2131702237))
        Using f As MainForm = Started()
            f.ToPlay(file)
            Assert.Equal(WMPLib.WMPPlayState.wmppsPlaying, f.MediaPlayer.playState)
            f.ClearReStart.PerformClick()
            Assert.Equal(WMPLib.WMPPlayState.wmppsPaused, f.MediaPlayer.playState)
            f.ClearReStart.PerformClick()
            Assert.Equal(WMPLib.WMPPlayState.wmppsPlaying, f.MediaPlayer.playState)
            f.ClearPlayPos.PerformClick()
            Assert.NotEqual(WMPLib.WMPPlayState.wmppsPlaying, f.MediaPlayer.playState)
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
            Raise(f.btnChangeNomeUtente, "OnMouseDown", Click(25))
            Raise(f.btnChangeNomeUtente, "OnMouseClick", Click(25))
            Assert.Equal(50, f.MediaPlayer.settings.volume)
            f.voice.PerformClick()
            Assert.Equal(0, f.MediaPlayer.settings.volume)
            f.voice.PerformClick()
            Assert.Equal(50, f.MediaPlayer.settings.volume)
            f.UsersUpDown.Value = 5
            Assert.Equal(1.5, f.MediaPlayer.settings.rate)
            Assert.Equal("5", f.lblUsersOnline.Text)
            ' Half-way along the seek track seeks to half the length.
            Raise(f.btnInfoMostraPanel1, "OnMouseDown", Click(f.btnInfoMostraPanel1.Width \ 2))
            Raise(f.btnInfoMostraPanel1, "OnMouseClick", Click(f.btnInfoMostraPanel1.Width \ 2))
            Assert.Equal(f.MediaPlayer.currentMedia.duration / 2, f.MediaPlayer.Ctlcontrols.currentPosition, 1)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub TheTimeLabelShowsThePosition()
        ClearSettings()
        Dim file As String = IO.Path.Combine(Recording(3), StringResolver.GetString(2131702237))
        Using f As MainForm = Started()
            f.ToPlay(file)
            f.MediaPlayer.Ctlcontrols.currentPosition = 2
            f.ClearReStart.PerformClick()
            Raise(f.TimerIntervalOperazioni, "OnTick", EventArgs.Empty)
            Dim zero As String = StringResolver.GetString(2131697767), sep As String = StringResolver.GetString(2131701409)
            Assert.EndsWith(zero & "0" & sep & zero & "2", f.ChannelLabel.Text)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ADroppedStreamIsOpenedAgainWithAutoReconnect()
        ClearSettings()
        Using f As MainForm = Started()
            f.UpdateMenuItem.PerformClick()
            NativeMethods.PlayFile = "http://localhost/live"
            f.ToPlay(NativeMethods.PlayFile)
            f.MediaPlayer.close()
            Raise(f.TimerReconnect, "OnTick", EventArgs.Empty)
            Assert.Equal(WMPLib.WMPPlayState.wmppsPlaying, f.MediaPlayer.playState)
            f.Close()
        End Using
    End Sub
End Class
