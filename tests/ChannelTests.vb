''' <summary>
''' Checks that the channel list in the main window matches the registry key holding the channels.
''' Each value name there is what the list shows, and its data is the URL that plays. Export writes
''' a header line followed by name and URL line pairs. Import accepts only a file whose first line
''' is that header, and it adds each complete pair both to the list and to the key. Each test clears
''' settings, seeds the key, starts the form and closes it at the end, so the next test starts from
''' the same state.
''' </summary>
Public Class ChannelTests
    <Fact>
    Public Sub SavedChannelsAreListedAndDoubleClickPlaysOne()
        ClearSettings()
        ' The value name is stored and listed unchanged, so the type marker and "- " are part of
        ' the name itself.
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(StringResolver.GetString(2131698416))
            key.SetValue("R- news", "http://localhost/news")
        End Using
        Using f As MainForm = Started()
            Assert.Equal(New Object() {"R- news"}, f.ListBoxChannels.Items.Cast(Of Object)().ToArray())
            f.ListBoxChannels.SelectedIndex = 0
            ' The index is set first because the double-click acts on whichever entry is selected.
            Raise(f.ListBoxChannels, "OnDoubleClick", EventArgs.Empty)
            Assert.Equal("http://localhost/news", f.AxWindowsMediaPlayer1.URL)
            Assert.Equal(WMPLib.WMPPlayState.wmppsPlaying, f.AxWindowsMediaPlayer1.playState)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ExportWritesTheListAndImportAddsOnlyAFileWithTheHeader()
        ClearSettings()
        ' The header string is the marker that import looks for on the first line; the export
        ' below must also write it there.
        Dim header As String = StringResolver.GetString(2131693440), folder As String = IO.Path.GetTempPath()
        Dim exported As String = Path.Combine(folder, Path.GetRandomFileName())
        Dim bare As String = Path.Combine(folder, Path.GetRandomFileName()), headed As String = Path.Combine(folder, Path.GetRandomFileName())
        File.WriteAllLines(bare, New String() {"R- pop", "http://localhost/pop", "R- folk", "http://localhost/folk"})
        ' Blank lines are skipped, and a last name with no value after it is left out.
        File.WriteAllLines(headed, New String() {header, "", "R- rock", "http://localhost/rock", "R- lone"})
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(StringResolver.GetString(2131698416))
            key.SetValue("T- news", "http://localhost/news")
            key.SetValue("T- jazz", "http://localhost/jazz")
        End Using
        Using f As MainForm = Started()
            Answering(DialogResult.None, Sub() f.m_ListBoxChannels_ExportChannels.PerformClick(), Sub(d) Choose(d, exported))
            ' The header comes first, then the name and URL of each channel in the order they were
            ' written to the key: news, then jazz.
            Assert.Equal(New String() {header, "T- news", "http://localhost/news", "T- jazz", "http://localhost/jazz"}, File.ReadAllLines(exported))
            Dim refused As Integer
            ' The bare file has no header line, so a message box appears; the handler counts each
            ' such box and closes it with OK.
            Answering(DialogResult.None, Sub() f.m_ListBoxChannels_ImportChannels.PerformClick(),
                      Sub(d)
                          Choose(d, bare)
                          If d.GetType().Name <> "MessageBoxForm" Then Return
                          refused += 1
                          ' The close is posted with BeginInvoke so that it runs once the box's
                          ' modal loop is running, not before ShowDialog has started.
                          d.BeginInvoke(New MethodInvoker(Sub() d.DialogResult = DialogResult.OK))
                      End Sub)
            Assert.True(refused > 0)
            ' Only the two seeded channels remain, so nothing from the refused file was added.
            Assert.Equal(2, f.ListBoxChannels.Items.Count)
            Answering(DialogResult.None, Sub() f.m_ListBoxChannels_ImportChannels.PerformClick(), Sub(d) Choose(d, headed))
            ' Rock comes after the existing two; "R- lone" has no URL line, so it is not added.
            Assert.Equal(New Object() {"T- news", "T- jazz", "R- rock"}, f.ListBoxChannels.Items.Cast(Of Object)().ToArray())
            Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(StringResolver.GetString(2131698416))
                Assert.Equal("http://localhost/rock", key.GetValue("R- rock"))
                ' Three values: the two seeded channels plus rock, with nothing stored for the
                ' lone name.
                Assert.Equal(3, key.ValueCount)
            End Using
            f.Close()
        End Using
    End Sub
End Class
