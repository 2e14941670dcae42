''' <summary>
''' Exercises the Options and Help menu items of the main window. Option tests click an item, close
''' the form, then reset the matching NativeMethods value before a second start, so a value still in
''' effect must have been read back from saved settings. Dialog tests open a window through its menu
''' item and read or set its controls inside the handler given to Answering. Online help links are
''' expected to throw a Win32Exception from Process.Start, and the update and help timers are
''' checked for firing once.
''' </summary>
Public Class OptionsHelpTests
    <Fact>
    Public Sub AlwaysOnTopChangesTheWindowAtOnceAndIsSaved()
        ClearSettings()
        Using f As MainForm = Started()
            f.m_M_TopMost.PerformClick()
            Assert.True(f.TopMost)
            f.Close()
        End Using
        ' Cleared in memory, so True after the next start must come from the saved settings.
        NativeMethods.Options.AlwaysOnTop = False
        Using f As MainForm = Started()
            Assert.True(f.m_M_TopMost.Checked)
            Assert.True(f.TopMost)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTheApplicationInfo()
        ClearSettings()
        Dim site As String = Nothing
        Using f As MainForm = Started()
            Answering(DialogResult.Cancel, Sub() f.m_M_About.PerformClick(),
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
            Answering(DialogResult.OK, Sub() f.m_M_Rec_AS_Format.PerformClick(),
                      Sub(d) CType(d, RecordFormatForm).ProfileList.SelectedItem = EncoderState.DefaultVoiceRecFormat)
            Assert.Equal(EncoderState.DefaultVoiceRecFormat, EncoderState._profileInfo.ScreenRecFormat)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub EachOptionIsSavedOnCloseAndReadAtTheNextStart()
        ClearSettings()
        Using f As MainForm = Started()
            For Each item As ToolStripMenuItem In New ToolStripMenuItem() {f.m_M_HideRecFiles, f.m_M_HideChannels, f.m_M_AutoReconnect, f.m_M_AutoPlayLastChannel, f.m_M_RestrictMouseAreaOnScreen, f.m_M_LivePlaybackRecScreen}
                item.PerformClick()
            Next
            f.Close()
        End Using
        ' Each option is replaced in memory by its opposite of the expected result: five False and
        ' LivePlaybackRecScreen True. The values read after the start therefore show what was
        ' saved.
        NativeMethods.Options = New NativeMethods.OptionFlags With {.LivePlaybackRecScreen = True}
        Using f As MainForm = Started()
            Assert.Equal(New Boolean() {True, True, True, True, True, False},
                         New Boolean() {f.m_M_HideRecFiles.Checked, f.m_M_HideChannels.Checked, f.m_M_AutoReconnect.Checked, f.m_M_AutoPlayLastChannel.Checked, f.m_M_RestrictMouseAreaOnScreen.Checked, f.m_M_LivePlaybackRecScreen.Checked})
            ' A hidden panel keeps a width of 1 rather than 0.
            Assert.Equal(1, f.PanelRecFile.Width)
            Assert.Equal(1, f.PanelChannel.Width)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub HidingTheRecordingsListNarrowsTheWindowAtOnce()
        ClearSettings()
        Using f As MainForm = Started()
            Dim width As Integer = f.Width
            f.m_M_HideRecFiles.PerformClick()
            Assert.Equal(1, f.PanelRecFile.Width)
            ' The window loses the side panel's width less the 1 pixel the panel keeps: a width W
            ' becomes W − SidePanelWidth + 1.
            Assert.Equal(width - CInt(NativeMethods.SidePanelWidth) + 1, f.Width)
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
            f.m_M_AutoPlayLastChannel.PerformClick()
            f.ListBoxChannels.SelectedIndex = 0
            Raise(f.ListBoxChannels, "OnDoubleClick", EventArgs.Empty)
            f.Close()
        End Using
        ' PlayFile is cleared, so a URL after the next start can only come from auto-play of the
        ' last channel.
        NativeMethods.PlayFile = String.Empty
        Using f As MainForm = Started()
            Assert.Equal("http://localhost/news", f.AxWindowsMediaPlayer1.URL)
            ' The last channel is also selected again in the list.
            Assert.Equal(0, f.ListBoxChannels.SelectedIndex)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub HowToWorkShowsItsTextsAndLink()
        ClearSettings()
        Dim texts As String() = Nothing
        Using f As MainForm = Started()
            Answering(DialogResult.Cancel, Sub() f.m_M_HowToWork.PerformClick(),
                      Sub(d) texts = {d.Text, CType(d, HowToWork).LabelYouTube01.Text, CType(d, HowToWork).WhyBlackScreenLink.Text})
            f.Close()
        End Using
        Assert.Equal(New String() {UiStrings.strConHowToWorkWindowTitel, UiStrings.strConHowToWorkYouTube01, UiStrings.strConHowToWorkLinkLabelWhyBlackScreen}, texts)
    End Sub

    <Fact>
    Public Sub HowToWorkOpensByItselfOnlyAtTheFirstStart()
        ClearSettings()
        Using f As MainForm = Started()
            ' With settings cleared this counts as a first start, so the timer's tick opens the
            ' help window.
            Raise(f.TimerShowHelp, "OnTick", EventArgs.Empty)
            Assert.True(LivePlayRecorder32.My.MyProject.Forms.HowToWork.Visible)
            ' The menu item, while that window is open, brings it forward.
            f.m_M_HowToWork.PerformClick()
            Assert.True(LivePlayRecorder32.My.MyProject.Forms.HowToWork.Visible)
            LivePlayRecorder32.My.MyProject.Forms.HowToWork.Close()
            f.Close()
        End Using
        Using f As MainForm = Started()
            ' On the second start the timer is not armed, so the first-start state was saved.
            Assert.False(f.TimerShowHelp.Enabled)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub HelpOnlineForumAndSiteStartTheBrowserWhichFailsHere()
        ClearSettings()
        Using f As MainForm = Started()
            For Each item As ToolStripMenuItem In New ToolStripMenuItem() {f.m_M_HelpOnline, f.m_M_Forum, f.m_M_AppSite}
                ' Record.Exception captures the throw. A stack trace through Process.Start shows
                ' the click got as far as launching the link.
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
            Assert.True(f.TimerCheckUpdate.Enabled)
            Raise(f.TimerCheckUpdate, "OnTick", EventArgs.Empty)
            ' The tick disables its own timer, so the check runs only once.
            Assert.False(f.TimerCheckUpdate.Enabled)
            f.Close()
        End Using
    End Sub
End Class
