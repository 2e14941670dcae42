Public Class ChannelTests
    <Fact>
    Public Sub SavedChannelsAreListedAndDoubleClickPlaysOne()
        ClearSettings()
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(StringResolver.GetString(2131698416))
            key.SetValue("R- news", "http://localhost/news")
        End Using
        Using f As MainForm = Started()
            Assert.Equal(New Object() {"R- news"}, f.ListBoxChannels.Items.Cast(Of Object)().ToArray())
            f.ListBoxChannels.SelectedIndex = 0
            Raise(f.ListBoxChannels, "OnDoubleClick", EventArgs.Empty)
            Assert.Equal("http://localhost/news", f.MediaPlayer.URL)
            Assert.Equal(WMPLib.WMPPlayState.wmppsPlaying, f.MediaPlayer.playState)
            f.Close()
        End Using
    End Sub
End Class
