''' <summary>
''' The recordings list, split and cut, on files laid out as the README says: the list
''' shows folder/&lt;pattern placeholder&gt;; the list's actions use folder &amp; &lt;separator placeholder&gt; &amp; name;
''' split and cut read folder &amp; "\" &amp; name and write their parts beside it.
''' </summary>
Public Class RecordingsListTests
    ''' <summary>
    ''' Every test builds its paths from this one resolved name, which Recording also uses for the
    ''' file it writes into each fresh folder.
    ''' </summary>
    Private Shared ReadOnly Name As String = StringResolver.GetString(2131702237)

    ''' <summary>A recordings folder laid out as the README says, shown in the default main window.</summary>
    Private Shared Function Shown(ByRef folder As String, Optional ByVal seconds As Integer = 2) As MainForm
        ' Settings left by an earlier test are removed first, so the folder and clip length stored
        ' in the registry start empty for every test.
        ClearSettings()
        ' folder is ByRef, so the caller gets the fresh recording folder back. seconds sets how
        ' long the encoder records before it stops.
        folder = Recording(seconds)
        ' The list's actions use this second path, built from the folder, the resolved separator
        ' and the name. It is overwritten on each call, so a file from an earlier test never
        ' survives.
        File.Copy(Path.Combine(folder, Name), folder & StringResolver.GetString(2131697972) & Name, True)
        ' Split and cut read folder & "\" & name, so a copy is made there only when that file is
        ' not already present.
        If Not File.Exists(folder & "\" & Name) Then File.Copy(Path.Combine(folder, Name), folder & "\" & Name)
        ' Started closes any window left open and shows the shared main form. The dialogs
        ' therefore reach this same instance.
        Dim f As MainForm = Started()
        NativeMethods.Display.RecordFolder = folder
        ' The list path and record folder are set after the form is shown. Selecting index 0 gives
        ' the menu actions a file to work on.
        f.FileListBoxRecFileList.Path = folder
        f.FileListBoxRecFileList.SelectedIndex = 0
        Return f
    End Function

    ''' <summary>
    ''' Hours and minutes are set to zero, so the clip or end time is just the given number of
    ''' seconds, chosen by its text.
    ''' </summary>
    Private Shared Sub SetTime(ByVal h As ComboBox, ByVal m As ComboBox, ByVal s As ComboBox, ByVal seconds As Integer)
        h.SelectedItem = "0" : m.SelectedItem = "0" : s.SelectedItem = seconds.ToString()
    End Sub

    ''' <summary>
    ''' The tests treat this value as milliseconds: a one-second part is expected to measure 1000.
    ''' </summary>
    Private Shared Function Duration(ByVal file As String) As Decimal
        Return New WMEncoderLib.WMEncBasicEdit With {.MediaFile = file}.Duration
    End Function

    <Fact>
    Public Sub ListChoosesFolderShowsSizePlaysRefusesDeletingWhilePlayingDeletesAndRenames()
        Dim folder As String = Nothing
        Using f As MainForm = Shown(folder)
            ' This is the path the list's delete and play act on. It is not the Path.Combine path
            ' that split and cut read.
            Dim acted As String = folder & StringResolver.GetString(2131697972) & Name
            ' Choose folder: the list and the recording folder follow the dialog, and closing saves it.
            f.FileListBoxRecFileList.Path = Path.GetTempPath()
            ' The list was moved to the temp folder first, so the next check passes only if
            ' answering OK puts it back on the recording folder.
            Answering(DialogResult.OK, Sub() f.m_RecFileList_SelectOutFolder.PerformClick())
            Assert.Equal(folder, f.FileListBoxRecFileList.Path)
            ' Only the one recording is listed; the copy made at the action path does not show up
            ' as a second item.
            Assert.Equal(New String() {Name}, f.FileListBoxRecFileList.Items.Cast(Of String)().ToArray())
            f.FileListBoxRecFileList.SelectedIndex = 0
            ' The size label is Int(length / 1024) + 1 followed by a resolved suffix. For example,
            ' 1500 bytes gives Int(1.46) + 1 = 2, and exactly 2048 bytes gives 3.
            Assert.Equal(Int(New FileInfo(acted).Length / 1024) + 1 & StringResolver.GetString(2131703978), f.LabelRecFileSize.Text)

            Raise(f.FileListBoxRecFileList, "OnDoubleClick", EventArgs.Empty)
            ' A double-click plays the action path, not the Path.Combine copy.
            Assert.Equal(acted, f.AxWindowsMediaPlayer1.URL)
            ' The file is still playing here, so a Yes answer still leaves it on disk.
            Answering(DialogResult.Yes, Sub() f.m_RecFileList_Delete.PerformClick())
            Assert.True(File.Exists(acted))

            ' Once playback stops, the same Yes answer deletes it. The selection stays at 0
            ' because the list still has an entry.
            f.ButtonStop.PerformClick()
            Answering(DialogResult.Yes, Sub() f.m_RecFileList_Delete.PerformClick())
            Assert.False(File.Exists(acted))
            Assert.Equal(0, f.FileListBoxRecFileList.SelectedIndex)

            InDialog(Sub() f.m_RecFileList_Rename.PerformClick(), Sub(d)
                                                                   CType(d, FileRename).TextBoxFileName.Text = "renamed.wav"
                                                                   CType(d, FileRename).ButtonOK.PerformClick()
                                                               End Sub)
            ' The renamed file is expected under the folder through Path.Combine, and the list
            ' then shows nothing at all.
            Assert.True(File.Exists(Path.Combine(folder, "renamed.wav")))
            Assert.Empty(f.FileListBoxRecFileList.Items)
            ' The chosen folder is written to the registry on close, so the key is read only after
            ' the form has closed.
            f.Close()
            Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(StringResolver.GetString(2131704973))
                Assert.Equal(folder, key.GetValue(StringResolver.GetString(2131705318)))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub SplitRefusesZeroThenCutsNumberedPartsOfTheClipLength()
        Dim folder As String = Nothing
        Using f As MainForm = Shown(folder)
            Dim refused As Boolean, starts As Integer
            ' For a name such as clip.wav, part is folder\clip_{0}.wav, and part 1 becomes
            ' clip_001.wav. This needs a name of at least four characters.
            Dim part As String = folder & "\" & Name.Substring(0, Name.Length - 4) & "_{0}" & Name.Substring(Name.Length - 4)
            InDialog(Sub() f.m_RecFileList_AverageSplit.PerformClick(), Sub(d)
                                                                                         Dim s As AverageSplitForm = CType(d, AverageSplitForm)
                                                                                         ' A clip of zero seconds must be refused: no first
                                                                                         ' part may appear.
                                                                                         SetTime(s.ComboBoxSplitHour, s.ComboBoxSplitMinute, s.ComboBoxSplitSecond, 0)
                                                                                         s.ButtonSplit.PerformClick()
                                                                                         refused = Not File.Exists(String.Format(part, "001"))
                                                                                         ' A click on split while it runs starts nothing more.
                                                                                         AddHandler s.LabelFileIndex.TextChanged, Sub()
                                                                                                                                      ' The label reads "index/total". When the run
                                                                                                                                      ' reaches "2/", split is clicked again. If that
                                                                                                                                      ' click restarted the run, the label would return to
                                                                                                                                      ' "1/" and starts would reach 2.
                                                                                                                                      If s.LabelFileIndex.Text.StartsWith("1/") Then starts += 1
                                                                                                                                      If s.LabelFileIndex.Text.StartsWith("2/") AndAlso starts = 1 Then s.ButtonSplit.PerformClick()
                                                                                                                                  End Sub
                                                                                         ' With a one-second clip the split runs to the end
                                                                                         ' before PerformClick returns.
                                                                                         SetTime(s.ComboBoxSplitHour, s.ComboBoxSplitMinute, s.ComboBoxSplitSecond, 1)
                                                                                         s.ButtonSplit.PerformClick()
                                                                                     End Sub)
            Assert.True(refused)
            Assert.Equal(1, starts)
            Dim total As Decimal = Duration(folder & "\" & Name)
            ' The part count is the total length rounded up to whole seconds. For example, 2300 ms
            ' gives 3 parts, 001 to 003, where the last is between 1 and 1000 ms long and 004 must
            ' not exist. Exactly 2000 ms gives 2 parts.
            Dim n As Integer = CInt(Math.Ceiling(total / 1000D))
            Assert.Equal(1000D, Duration(String.Format(part, "001")))
            Assert.InRange(Duration(String.Format(part, n.ToString("000"))), 1D, 1000D)
            Assert.False(File.Exists(String.Format(part, (n + 1).ToString("000"))))
            Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(HandlePublicConst.StringRegisterKeyPath)
                ' The clip length last used is kept in the registry as the integer 1.
                Assert.Equal(1, key.GetValue(HandlePublicConst.StringRegisterClipSecond))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub CutRefusesEndBeforeStartThenWritesTheFirstFreeNumberedFileInAGap()
        Dim folder As String = Nothing
        Using f As MainForm = Shown(folder)
            Dim refused, cutOnce As Boolean
            Dim part As String = folder & "\" & Name.Substring(0, Name.Length - 4) & "_{0}" & Name.Substring(Name.Length - 4)
            ' Empty files at 001 and 003 leave a gap, so the first free number is 002 and the one
            ' after is 004.
            File.WriteAllText(String.Format(part, "001"), "")
            File.WriteAllText(String.Format(part, "003"), "")
            InDialog(Sub() f.m_RecFileList_GetPartOf.PerformClick(), Sub(d)
                                                                                               Dim c As GetPartOfForm = CType(d, GetPartOfForm)
                                                                                               ' The fields left untouched open at 0.
                                                                                               c.ComboBoxStartSecond.SelectedItem = "1"
                                                                                               ' The end time equals the start time, so the cut
                                                                                               ' must be refused and 002 must stay absent.
                                                                                               SetTime(c.ComboBoxEndHour, c.ComboBoxEndMinute, c.ComboBoxEndSecond, 1)
                                                                                               c.ButtonSplit.PerformClick()
                                                                                               refused = Not File.Exists(String.Format(part, "002"))
                                                                                               ' An end of 2 after a start of 1 cuts one second
                                                                                               ' into the first free file, 002. A single click must
                                                                                               ' not also fill 004.
                                                                                               SetTime(c.ComboBoxEndHour, c.ComboBoxEndMinute, c.ComboBoxEndSecond, 2)
                                                                                               c.ButtonSplit.PerformClick()
                                                                                               cutOnce = Not File.Exists(String.Format(part, "004"))
                                                                                               ' Once that cut is done, cutting again writes the next free file.
                                                                                               c.ButtonSplit.PerformClick()
                                                                                           End Sub)
            Assert.True(refused)
            Assert.True(cutOnce)
            ' Both cuts span second 1 to second 2, so each part measures 1000.
            Assert.Equal(1000D, Duration(String.Format(part, "002")))
            Assert.Equal(1000D, Duration(String.Format(part, "004")))
            Assert.False(File.Exists(String.Format(part, "005")))
        End Using
    End Sub

    <Fact>
    Public Sub MenuFollowsTheSelectionAndOpenFolderFailsAsTheCodeLetsIt()
        Dim folder As String = Nothing
        Using f As MainForm = Shown(folder)
            ' A single right-button press at 0,0 is the mouse-down that updates the menu before it
            ' opens.
            Dim right As New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0)
            Raise(f.FileListBoxRecFileList, "OnMouseDown", right)
            Assert.True(f.m_RecFileList_Rename.Enabled And f.m_RecFileList_Delete.Enabled)
            ' With a file selected, the delete item shows its base text, the resolved separator
            ' and the file name.
            Assert.Equal(UiStrings.RecFileDeleteMenuText & StringResolver.GetString(2131704981) & Name, f.m_RecFileList_Delete.Text)
            ' The name's last four characters are not one of the (placeholder) extensions: no split or cut.
            Assert.False(f.m_RecFileList_AverageSplit.Enabled Or f.m_RecFileList_GetPartOf.Enabled)
            ' A disabled split item keeps its base text with no name added.
            Assert.Equal(UiStrings.RecFileAverageSplitMenuText, f.m_RecFileList_AverageSplit.Text)
            ' The folder command is a hidden string: the run fails and the exception reaches the user.
            Assert.Throws(Of IO.FileNotFoundException)(Sub() f.m_RecFileList_OpenFolder.PerformClick())

            ' With no selection, the same right-click must disable rename and delete. It must also
            ' strip the file name from the delete text.
            f.FileListBoxRecFileList.SelectedIndex = -1
            Raise(f.FileListBoxRecFileList, "OnMouseDown", right)
            Assert.False(f.m_RecFileList_Rename.Enabled Or f.m_RecFileList_Delete.Enabled)
            Assert.Equal(UiStrings.RecFileDeleteMenuText, f.m_RecFileList_Delete.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SplitStopsAfterThePartItRunsAndAClipLongerThanTheFileGivesOnePart()
        Dim folder As String = Nothing
        ' A three-second recording gives at least three one-second parts, so stopping at the
        ' second part leaves room for a third.
        Using f As MainForm = Shown(folder, 3)
            Dim part As String = folder & "\" & Name.Substring(0, Name.Length - 4) & "_{0}" & Name.Substring(Name.Length - 4)
            InDialog(Sub() f.m_RecFileList_AverageSplit.PerformClick(), Sub(d)
                                                                                         Dim s As AverageSplitForm = CType(d, AverageSplitForm)
                                                                                         Dim stopAtTwo As EventHandler = Sub()
                                                                                                                             ' Stop is pressed once the label reaches "2/". The
                                                                                                                             ' part that is running still finishes, so 002 exists
                                                                                                                             ' but 003 never starts.
                                                                                                                             If s.LabelFileIndex.Text.StartsWith("2/") Then s.ButtonStop.PerformClick()
                                                                                                                         End Sub
                                                                                         AddHandler s.LabelFileIndex.TextChanged, stopAtTwo
                                                                                         SetTime(s.ComboBoxSplitHour, s.ComboBoxSplitMinute, s.ComboBoxSplitSecond, 1)
                                                                                         s.ButtonSplit.PerformClick()
                                                                                         ' The handler is removed before the second run, so
                                                                                         ' that run is not stopped too.
                                                                                         RemoveHandler s.LabelFileIndex.TextChanged, stopAtTwo
                                                                                         Assert.True(File.Exists(String.Format(part, "002")))
                                                                                         Assert.False(File.Exists(String.Format(part, "003")))
                                                                                         ' A 59-second clip is longer than the file, so the
                                                                                         ' split makes a single part, shown as "1/1".
                                                                                         SetTime(s.ComboBoxSplitHour, s.ComboBoxSplitMinute, s.ComboBoxSplitSecond, 59)
                                                                                         s.ButtonSplit.PerformClick()
                                                                                         Assert.Equal("1/1", s.LabelFileIndex.Text)
                                                                                     End Sub)
            ' Part 001 from the first run is overwritten, not numbered on, and now matches the
            ' whole file's length.
            Assert.Equal(Duration(folder & "\" & Name), Duration(String.Format(part, "001")))
        End Using
    End Sub

    <Fact>
    Public Sub DeletingTheLastFileLeavesNoSelection()
        Dim folder As String = Nothing
        Using f As MainForm = Shown(folder)
            Dim acted As String = folder & StringResolver.GetString(2131697972) & Name
            ' Removing the Path.Combine copy first leaves only the action path. Deleting that
            ' leaves the list with nothing to select, so the index becomes -1 rather than staying
            ' at 0.
            File.Delete(Path.Combine(folder, Name))
            Answering(DialogResult.Yes, Sub() f.m_RecFileList_Delete.PerformClick())
            Assert.False(File.Exists(acted))
            Assert.Equal(-1, f.FileListBoxRecFileList.SelectedIndex)
        End Using
    End Sub
End Class
