Public Class OptionsHelpTests
    <Fact>
    Public Sub AlwaysOnTopChangesTheWindowAtOnceAndIsSaved()
        ClearSettings()
        Using f As MainForm = Started()
            f.ClearMenuItem.PerformClick()
            Assert.True(f.TopMost)
            f.Close()
        End Using
        NativeMethods.Options.AutoArrange = False
        Using f As MainForm = Started()
            Assert.True(f.ClearMenuItem.Checked)
            Assert.True(f.TopMost)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTheApplicationInfo()
        ClearSettings()
        Dim site As String = Nothing
        Using f As MainForm = Started()
            Answering(DialogResult.Cancel, Sub() f.DeleteMenuItem.PerformClick(),
                      Sub(d) site = CType(d, AboutForm).TextBoxAppSite.Text)
            f.Close()
        End Using
        Assert.Equal(NativeMethods.AppInfo.WebSite, site)
        Assert.False(String.IsNullOrEmpty(site))
    End Sub

    <Fact>
    Public Sub ARecordFormatChosenIsKeptForItsKind()
        ClearSettings()
        Using f As MainForm = Started()
            Answering(DialogResult.OK, Sub() f.StartMenuItem.PerformClick(),
                      Sub(d) CType(d, RecordFormatForm).ProfileList.SelectedItem = EncoderState.DefaultVideoFormat)
            Assert.Equal(EncoderState.DefaultVideoFormat, EncoderState._profileInfo.File)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub EachOptionIsSavedOnCloseAndReadAtTheNextStart()
        ClearSettings()
        Using f As MainForm = Started()
            For Each item As ToolStripMenuItem In New ToolStripMenuItem() {f.ImportMenuItem, f.ExportMenuItem, f.UpdateMenuItem, f.AdvancedMenuItem, f.ThemeMenuItem, f.HideMenuItem}
                item.PerformClick()
            Next
            f.Close()
        End Using
        NativeMethods.Options = New NativeMethods.OptionFlags With {.OpenWindows = True}
        Using f As MainForm = Started()
            Assert.Equal(New Boolean() {True, True, True, True, True, False},
                         New Boolean() {f.ImportMenuItem.Checked, f.ExportMenuItem.Checked, f.UpdateMenuItem.Checked, f.AdvancedMenuItem.Checked, f.ThemeMenuItem.Checked, f.HideMenuItem.Checked})
            Assert.Equal(1, f.PanelPlayVideo.Width)
            Assert.Equal(1, f.TabControlRlated.Width)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub HidingTheRecordingsListNarrowsTheWindowAtOnce()
        ClearSettings()
        Using f As MainForm = Started()
            Dim width As Integer = f.Width
            f.ImportMenuItem.PerformClick()
            Assert.Equal(1, f.PanelPlayVideo.Width)
            Assert.Equal(width - CInt(NativeMethods.RecScreenOverlayFormOfset) + 1, f.Width)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub TheLastChannelPlaysAtTheNextStartWhenAutoPlayIsOn()
        ClearSettings()
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(StringResolver.GetString(2131698416))
            key.SetValue("R- news", "http://localhost/news")
        End Using
        Using f As MainForm = Started()
            f.AdvancedMenuItem.PerformClick()
            f.ListBoxChannels.SelectedIndex = 0
            Raise(f.ListBoxChannels, "OnDoubleClick", EventArgs.Empty)
            f.Close()
        End Using
        NativeMethods.PlayFile = String.Empty
        Using f As MainForm = Started()
            Assert.Equal("http://localhost/news", f.MediaPlayer.URL)
            Assert.Equal(0, f.ListBoxChannels.SelectedIndex)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub HowToWorkShowsItsTextsAndLink()
        ClearSettings()
        Dim texts As String() = Nothing
        Using f As MainForm = Started()
            Answering(DialogResult.Cancel, Sub() f.NotifyMenuItem.PerformClick(),
                      Sub(d) texts = {d.Text, CType(d, HowToWork).LabelYouTube01.Text, CType(d, HowToWork).WhyBlackScreenLink.Text})
            f.Close()
        End Using
        Assert.Equal(New String() {UiStrings.strConHowToWorkWindowTitel, UiStrings.strConHowToWorkYouTube01, UiStrings.strConHowToWorkLinkLabelWhyBlackScreen}, texts)
    End Sub

    <Fact>
    Public Sub HowToWorkOpensByItselfOnlyAtTheFirstStart()
        ClearSettings()
        Using f As MainForm = Started()
            Raise(f.WatchdogTimer, "OnTick", EventArgs.Empty)
            Assert.True(LivePlayRecorder32.My.MyProject.Forms.HowToWork.Visible)
            ' The menu item, while that window is open, brings it forward.
            f.NotifyMenuItem.PerformClick()
            Assert.True(LivePlayRecorder32.My.MyProject.Forms.HowToWork.Visible)
            LivePlayRecorder32.My.MyProject.Forms.HowToWork.Close()
            f.Close()
        End Using
        Using f As MainForm = Started()
            Assert.False(f.WatchdogTimer.Enabled)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub HelpOnlineForumAndSiteStartTheBrowserWhichFailsHere()
        ClearSettings()
        Using f As MainForm = Started()
            For Each item As ToolStripMenuItem In New ToolStripMenuItem() {f.SearchMenuItem, f.CopyMenuItem, f.PasteMenuItem}
                Dim e As Exception = Record.Exception(Sub() item.PerformClick())
                Assert.IsType(Of ComponentModel.Win32Exception)(e)
                Assert.Contains("Process.Start", e.StackTrace)
            Next
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub TheUpdateCheckRunsOnceAfterStart()
        ClearSettings()
        Using f As MainForm = Started()
            Assert.True(f.ChannelTimer.Enabled)
            Raise(f.ChannelTimer, "OnTick", EventArgs.Empty)
            Assert.False(f.ChannelTimer.Enabled)
            f.Close()
        End Using
    End Sub
End Class
