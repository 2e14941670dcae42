' Handles several main-form chores that keep their state in the current user's registry and in
' shared NativeMethods fields: importing and exporting the channel list as a text file, storing
' the two system-wide recording hotkeys and the recording time length, and running an embedded ads
' browser. A channel file is a fixed header line followed by name and value line pairs, which is
' the layout the exporter writes and the importer checks. Hotkeys follow a set order: a Read
' method fills NativeMethods.HotKeys from the registry, a Reg method registers the hotkey with
' Windows from those fields, and ButtonTextAndTip shows the hotkey text in tool tips. The ads
' browser cycles from OnAdsCheckCompleted, which parses refresh settings, through the timer tick
' that navigates, to the two WebBrowserAds handlers that restore visibility and open other links
' outside the form.
Imports Microsoft.Win32

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Imports a channel file into the registry key RegKey, then rebuilds the list box from every
    ''' value name in that key. The file is rejected with a message unless it has at least three
    ''' non-empty lines and its first non-empty line equals the header that SaveChannelsToFile
    ''' writes.
    ''' </summary>
    Private Sub LoadChannelsFromFile(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_ListBoxChannels_ImportChannels.Click
        Dim myOpenFileDialog As System.Windows.Forms.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        ' Declared with upper bound 1000, so it holds 1001 slots, and the read loop below fills at
        ' most 1000 of them.
        Dim fileLines(1000) As String
        Dim fileLine As String = String.Empty
        Dim i As Integer = 0
        Dim lineCount As Integer = 0
        ' The import and export dialogs share this folder, and both update it after a successful
        ' run.
        myOpenFileDialog.InitialDirectory = NativeMethods.Display.ChannelFileFolder
        myOpenFileDialog.Filter = UiStrings.TextFilesFilter + StringResolver.GetString(2131693468)
        If (myOpenFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            Using myStream As System.IO.StreamReader = New System.IO.StreamReader(myOpenFileDialog.FileName)
                ' Reads at most 1000 lines, stopping early at end of file. In VB, <> Nothing is
                ' false for both a null line and an empty one, so neither is stored or counted:
                ' the non-empty lines are stored one after another.
                Do While (i <= 999)
                    fileLine = myStream.ReadLine()
                    If fileLine <> Nothing AndAlso fileLine.Length > 0 Then
                        fileLines(lineCount) = fileLine
                        lineCount = lineCount + 1
                    End If
                    i = i + 1
                    If fileLine Is Nothing Then Exit Do
                Loop
                myStream.Close()
            End Using
            ' Three lines is the minimum that holds the header plus one name and value pair.
            If lineCount < 3 Then
                System.Windows.Forms.MessageBox.Show(UiStrings.OnlyTextFileMessage, NativeMethods.AppInfo.ProductName)
                Exit Sub
            End If
            If fileLines(0) <> StringResolver.GetString(2131693440) Then
                System.Windows.Forms.MessageBox.Show(UiStrings.OnlyTextFileMessage, NativeMethods.AppInfo.ProductName)
                Exit Sub
            End If
            i = 1
            ' CreateSubKey opens the key if it exists or creates it, so an import also works on a
            ' first run.
            Dim myKey As RegistryKey = Registry.CurrentUser.CreateSubKey(RegKey)
            ' Names sit at odd indexes and values at the following index. For example, a header
            ' plus two pairs gives lineCount = 5, so i takes 1 and 3. A last name with no value line
            ' after it is left out. Existing names are overwritten, and names absent from the file
            ' stay in the key.
            For i = 1 To lineCount - 2 Step 2
                myKey.SetValue(fileLines(i), fileLines(i + 1), RegistryValueKind.String)
            Next
            ListBoxChannels.Items.Clear()
            ' The list is filled from the key rather than from the file, so channels already
            ' stored but absent from the file stay listed. GetValueNames returns names in registry
            ' order, which need not match the file order.
            For i = 1 To myKey.GetValueNames().Length
                ListBoxChannels.Items.Add(myKey.GetValueNames()(i - 1))
            Next
            myKey.Close()
            ' Remembers the chosen file's folder as the starting folder for the next import or
            ' export dialog.
            NativeMethods.Display.ChannelFileFolder = My.Computer.FileSystem.GetFileInfo(myOpenFileDialog.FileName).DirectoryName
        End If
    End Sub

    ''' <summary>
    ''' Writes the header line, then for each list item its name and the value stored under that
    ''' name in RegKey. This is the layout LoadChannelsFromFile reads back.
    ''' </summary>
    Private Sub SaveChannelsToFile(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_ListBoxChannels_ExportChannels.Click
        ' Nothing is exported while the list holds fewer than two channels, and no dialog is
        ' shown.
        If Me.ListBoxChannels.Items.Count < 2 Then Exit Sub
        Dim mySaveFileDialog As System.Windows.Forms.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        mySaveFileDialog.InitialDirectory = NativeMethods.Display.ChannelFileFolder
        mySaveFileDialog.Filter = UiStrings.TextFilesFilter + StringResolver.GetString(2131693468)
        If (mySaveFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then

            Using myStream As System.IO.StreamWriter = New System.IO.StreamWriter(mySaveFileDialog.FileName)
                myStream.WriteLine(StringResolver.GetString(2131693440))
                ' The key is opened read-only because export only reads values.
                Dim myKey As RegistryKey = Registry.CurrentUser.OpenSubKey(RegKey, False)
                Dim i As Integer
                Dim channelURL As String
                For i = 0 To Me.ListBoxChannels.Items.Count - 1
                    myStream.WriteLine(Me.ListBoxChannels.Items(i).ToString())
                    ' Values are looked up by the item text, so the list box items must match the
                    ' registry value names exactly.
                    channelURL = myKey.GetValue(Me.ListBoxChannels.Items(i).ToString())
                    myStream.WriteLine(channelURL)
                Next
                myKey.Close()
                myStream.Close()
            End Using
            NativeMethods.Display.ChannelFileFolder = My.Computer.FileSystem.GetFileInfo(mySaveFileDialog.FileName).DirectoryName
        End If
    End Sub

    Private Sub OpenHomePage(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_ListBoxChannels_SearchMoreChannel.Click
        ' Process.Start with a URL string hands the address to the system's default handler
        ' instead of the embedded browsers.
        System.Diagnostics.Process.Start(UiStrings.HomeSite + StringResolver.GetString(2131693431))
    End Sub

    ''' <summary>
    ''' buttonKey selects which button to update, and captionSet which of its two captions and tool tips. Unknown
    ''' content strings do nothing.
    ''' </summary>
    Public Sub ButtonTextAndTip(ByVal buttonKey As String, ByVal captionSet As UShort)
        Dim hotKeyText As String = String.Empty
        Select Case buttonKey
            Case StringResolver.GetString(2131698664)
                ' And evaluates both sides, so VoiceModifiersText must not be Nothing. The hotkey text
                ' appears only when the hotkey is enabled and has a main key.
                If NativeMethods.HotKeys.VoiceHotKeyEnabled And NativeMethods.HotKeys.VoiceModifiersText.Length > 0 Then hotKeyText = NativeMethods.HotKeys.VoiceModifiersText + StringResolver.GetString(2131693403) + NativeMethods.HotKeys.VoiceKeyText Else hotKeyText = String.Empty
                ' A captionSet equal to e0Language.simpChnese selects the start caption and tip,
                ' and e0Language.English selects the stop caption and tip. Any other value leaves
                ' the button unchanged.
                Select Case captionSet
                    Case e0Language.simpChnese
                        Me.ButtonRecVoice.Text = UiStrings.VoiceRecStartText
                        ' AudioInputDevice must be at least 9 characters long, or Substring(9) throws.
                        ' Only the text after the first 9 characters is shown.
                        Me.ToolTip1.SetToolTip(Me.ButtonRecVoice, UiStrings.VoiceRecStartTip + StringResolver.GetString(2131693397) + UiStrings.SourceLabel + EncoderState._profileSettings.AudioInputDevice.Substring(9) + StringResolver.GetString(2131693397) + UiStrings.OutputLabel + EncoderState._profileInfo.VoiceRecFormat + StringResolver.GetString(2131693397) + UiStrings.HotKeyLabel + hotKeyText)
                    Case e0Language.English
                        Me.ButtonRecVoice.Text = UiStrings.VoiceRecStopText
                        Me.ToolTip1.SetToolTip(Me.ButtonRecVoice, UiStrings.VoiceRecStopTip + StringResolver.GetString(2131693397) + UiStrings.SourceLabel + EncoderState._profileSettings.AudioInputDevice.Substring(9) + StringResolver.GetString(2131693397) + UiStrings.OutputLabel + EncoderState._profileInfo.VoiceRecFormat + StringResolver.GetString(2131693397) + UiStrings.HotKeyLabel + hotKeyText)
                End Select
                Exit Sub
            Case StringResolver.GetString(2131698673)
                Select Case captionSet
                    Case e0Language.simpChnese
                        Me.ButtonRecTVCam.Text = UiStrings.TVCamRecStartText
                        Me.ToolTip1.SetToolTip(Me.ButtonRecTVCam, UiStrings.TVCamRecStartTip + StringResolver.GetString(2131693397) + UiStrings.RecordTypeLabel + UiStrings.VoiceTypeName + StringResolver.GetString(2131693397) + UiStrings.SourceLabel + EncoderState._profileSettings.AudioInputDevice.Substring(9) + StringResolver.GetString(2131693397) + UiStrings.OutputLabel + EncoderState._profileInfo.VoiceRecFormat)
                    Case e0Language.English
                        Me.ButtonRecTVCam.Text = UiStrings.TVCamRecStopText
                        Me.ToolTip1.SetToolTip(Me.ButtonRecTVCam, UiStrings.TVCamRecStopTip + StringResolver.GetString(2131693397) + UiStrings.RecordTypeLabel + UiStrings.VoiceTypeName + StringResolver.GetString(2131693397) + UiStrings.SourceLabel + EncoderState._profileSettings.AudioInputDevice.Substring(9) + StringResolver.GetString(2131693397) + UiStrings.OutputLabel + EncoderState._profileInfo.VoiceRecFormat)
                End Select
                Exit Sub
            Case StringResolver.GetString(2131698660)
                ' Builds the screen hotkey text under the same rule as the voice hotkey: it
                ' appears only when the hotkey is enabled and its modifier text is not empty.
                If NativeMethods.HotKeys.ScreenHotKeyEnabled And NativeMethods.HotKeys.ScreenModifiersText.Length > 0 Then hotKeyText = NativeMethods.HotKeys.ScreenModifiersText + StringResolver.GetString(2131693403) + NativeMethods.HotKeys.ScreenKeyText Else hotKeyText = String.Empty
                Select Case captionSet
                    Case e0Language.simpChnese
                        Me.ButtonRecScreen.Text = UiStrings.ScreenRecStartText
                        Me.ToolTip1.SetToolTip(Me.ButtonRecScreen, UiStrings.ScreenRecStartTip + StringResolver.GetString(2131693397) + UiStrings.RecordTypeLabel + UiStrings.ScreenTypeName + StringResolver.GetString(2131693397) + UiStrings.SourceLabel + EncoderState._profileSettings.AudioInputDevice.Substring(9) + StringResolver.GetString(2131693397) + UiStrings.OutputLabel + EncoderState._profileInfo.ScreenRecFormat + StringResolver.GetString(2131693397) + UiStrings.HotKeyLabel + hotKeyText)
                    Case e0Language.English
                        Me.ButtonRecScreen.Text = UiStrings.ScreenRecStopText
                        Me.ToolTip1.SetToolTip(Me.ButtonRecScreen, UiStrings.ScreenRecStopTip + StringResolver.GetString(2131693397) + UiStrings.RecordTypeLabel + UiStrings.ScreenTypeName + StringResolver.GetString(2131693397) + UiStrings.SourceLabel + EncoderState._profileSettings.AudioInputDevice.Substring(9) + StringResolver.GetString(2131693397) + UiStrings.OutputLabel + EncoderState._profileInfo.ScreenRecFormat + StringResolver.GetString(2131693397) + UiStrings.HotKeyLabel + hotKeyText)
                End Select
                Exit Sub
            Case StringResolver.GetString(2131698183)
                Select Case captionSet
                    Case e0Language.simpChnese
                        Me.ButtonRecTVCam.Text = UiStrings.TVCamRecStartText
                        ' VideoInputDevice carries the same 9-character minimum as AudioInputDevice.
                        Me.ToolTip1.SetToolTip(Me.ButtonRecTVCam, UiStrings.TVCamRecStartTip + StringResolver.GetString(2131693397) + UiStrings.RecordTypeLabel + EncoderState._profileSettings.VideoInputDevice.Substring(9) + StringResolver.GetString(2131693397) + UiStrings.SourceLabel + EncoderState._profileSettings.AudioInputDevice.Substring(9) + StringResolver.GetString(2131693397) + UiStrings.OutputLabel + EncoderState._profileInfo.TVRecFormat)
                    Case e0Language.English
                        Me.ButtonRecTVCam.Text = UiStrings.TVCamRecStopText
                        Me.ToolTip1.SetToolTip(Me.ButtonRecTVCam, UiStrings.TVCamRecStopTip + StringResolver.GetString(2131693397) + UiStrings.RecordTypeLabel + EncoderState._profileSettings.VideoInputDevice.Substring(9) + StringResolver.GetString(2131693397) + UiStrings.SourceLabel + EncoderState._profileSettings.AudioInputDevice.Substring(9) + StringResolver.GetString(2131693397) + UiStrings.OutputLabel + EncoderState._profileInfo.TVRecFormat)
                End Select
                Exit Sub
            Case Else
                Exit Sub

        End Select
    End Sub

    ''' <summary>
    ''' Parses refresh settings from the checked page and turns TimerAdsShow on or off. Any error
    ''' jumps to the end. Because the two fields are reset first, a failure after the reset leaves
    ''' RefreshSuccess False while the timer keeps its previous Enabled state.
    ''' </summary>
    Private Sub OnAdsCheckCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowserAdsCheck.DocumentCompleted

        On Error GoTo ErrExit_Sub

        If UiStrings.UseAutoConnectLive = False Then Exit Sub

        Dim strHtml As String = Me.WebBrowserAdsCheck.DocumentText
        Dim strCommand As String = String.Empty
        Dim ipostion As Integer
        Dim tseconds As String

        NativeMethods.RefreshSuccess = False
        ' Placeholder used when no marker is found. RefreshSuccess is False in that case, so the
        ' timer is disabled and this value is never used as an interval.
        NativeMethods.RefreshSecs = 999999
        strCommand = StringResolver.GetString(2131693388)
        ipostion = strHtml.IndexOf(strCommand)
        If ipostion >= 0 Then
            ' Takes the 7 characters that start 26 characters after the marker's start. The first
            ' is a flag and the next six are seconds. For example, "x000030" gives RefreshSecs =
            ' 30, and success depends on whether "x" matches the resolved flag string. If the page
            ' ends too soon, Substring throws and the error exit is taken.
            tseconds = strHtml.Substring(ipostion + 26, 7)
            NativeMethods.RefreshSecs = CInt(tseconds.Substring(1, 6))
            If tseconds.Substring(0, 1) = StringResolver.GetString(2131693359) Then NativeMethods.RefreshSuccess = True Else NativeMethods.RefreshSuccess = False
        End If

        ' Both conditions are needed because a successful page with zero seconds must still stop
        ' the timer.
        If NativeMethods.RefreshSuccess And (NativeMethods.RefreshSecs > 0) Then
            Me.TimerAdsShow.Enabled = True
        Else
            Me.TimerAdsShow.Enabled = False
        End If

ErrExit_Sub:

    End Sub

    ''' <summary>
    ''' Each tick reloads the ads page with a rotating counter, but only while refreshing is
    ''' enabled, the form is visible and not minimized, NativeMethods.StartActive is False, and the
    ''' last check succeeded.
    ''' </summary>
    Private Sub RefreshBrowserTimerTick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerAdsShow.Tick
        On Error GoTo ErrExit_Sub
        If UiStrings.UseAutoConnectLive = False Then
            Me.TimerAdsShow.Enabled = False
            Exit Sub
        End If
        If NativeMethods.StartActive Then Exit Sub
        If Not (Me.Visible) Then Exit Sub
        If Me.WindowState = System.Windows.Forms.FormWindowState.Minimized Then Exit Sub
        If Not NativeMethods.RefreshSuccess Then Exit Sub


        ' Pulls any out-of-range counter back to 0 before it is used in the URL.
        If NativeMethods.RefreshCount > 5 Then NativeMethods.RefreshCount = 0

        If NativeMethods.RefreshSecs > 0 Then
            ' Seconds become milliseconds. The six-digit maximum of 999999 gives 999,999,000 ms,
            ' which still fits in an Int32 interval.
            Me.TimerAdsShow.Interval = NativeMethods.RefreshSecs * 1000
        End If

        ' Str puts a leading space before non-negative numbers, and Trim$ removes it, so the
        ' counter is inserted as plain digits, for example "3".
        NativeMethods.RefreshUrl = UiStrings.NoscriptUrl + StringResolver.GetString(2131693351) + Trim$(Str(NativeMethods.RefreshCount)) + StringResolver.GetString(2131693330)
        ' The browser stays hidden behind the picture box until UpdateBrowserVisibility sees a
        ' page complete.
        Me.WebBrowserAds.Visible = False
        Me.PictureBoxOS.Visible = True
        Me.WebBrowserAds.Navigate(NativeMethods.RefreshUrl)

        ' The counter cycles 0, 1, 2, 3, 4, 5, 0, so successive ticks request six different URLs
        ' in turn.
        NativeMethods.RefreshCount = NativeMethods.RefreshCount + 1
        If NativeMethods.RefreshCount > 5 Then NativeMethods.RefreshCount = 0

ErrExit_Sub:
    End Sub

    Private Sub UpdateBrowserVisibility(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowserAds.DocumentCompleted
        ' This comparison lowercases the URL first. The matching check in HandleBrowserNavigating
        ' compares it unchanged.
        If (LCase(e.Url.ToString()) = StringResolver.GetString(2131693326)) Then Exit Sub
        ' The length guard keeps Substring(0, 8) below from throwing on short URLs.
        If e.Url.ToString().Length <= 10 Then Exit Sub
        Dim strUrlHead As String = LCase(e.Url.ToString().Substring(0, 8))
        ' Select Case takes the first matching case. The listed prefixes have empty bodies, so
        ' pages with those prefixes leave visibility as the timer set it.
        Select Case strUrlHead
            Case (StringResolver.GetString(2131692784))
            Case (StringResolver.GetString(2131692769))
            Case (StringResolver.GetString(2131692766))
            Case (StringResolver.GetString(2131692751))
            Case (StringResolver.GetString(2131692732))
            Case (StringResolver.GetString(2131692717))
            Case (StringResolver.GetString(2131692698))
            Case (StringResolver.GetString(2131692683))
            Case (StringResolver.GetString(2131692664))
            Case (StringResolver.GetString(2131692649))
            Case (StringResolver.GetString(2131692646))
            Case (StringResolver.GetString(2131692631))
            Case (StringResolver.GetString(2131692612))
            Case (StringResolver.GetString(2131692597))
            Case (StringResolver.GetString(2131692578))
            Case (StringResolver.GetString(2131692563))
            Case (StringResolver.GetString(2131692544))
            Case (StringResolver.GetString(2131693041))
            Case (StringResolver.GetString(2131693038))
            Case (StringResolver.GetString(2131693023))
            Case (StringResolver.GetString(2131693004))
            Case (StringResolver.GetString(2131692989))
            Case Else
                ' A completed page outside the prefix list shows the ads browser again, undoing
                ' the swap made when the timer started a refresh.
                Me.WebBrowserAds.Visible = True
                Me.PictureBoxOS.Visible = False
        End Select

    End Sub

    ''' <summary>
    ''' Lets the refresh URL, a few fixed addresses and the listed prefixes load inside
    ''' WebBrowserAds. Other links clicked after a page has finished loading are cancelled in place,
    ''' and http or https ones are opened by the system's default handler.
    ''' </summary>
    Private Sub HandleBrowserNavigating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles WebBrowserAds.Navigating
        On Error GoTo ErrExit_Sub
        If e.Url.ToString().Length <= 10 Then Exit Sub
        If (e.Url.ToString() = StringResolver.GetString(2131693326)) Then Exit Sub
        ' Lets the timer's own navigation through, because it is the URL last stored by
        ' RefreshBrowserTimerTick.
        If (e.Url.ToString() = NativeMethods.RefreshUrl) Then Exit Sub
        ' A URL shorter than the requested length is compared whole.
        If (Strings.Left(e.Url.ToString(), 24) = StringResolver.GetString(2131692970)) Then Exit Sub
        If (Strings.Left(e.Url.ToString(), 25) = StringResolver.GetString(2131692939)) Then Exit Sub
        If (Strings.Left(e.Url.ToString(), 31) = StringResolver.GetString(2131699681)) Then Exit Sub


        Dim strUrlHead As String = LCase(e.Url.ToString().Substring(0, 8))
        Select Case strUrlHead
            Case (StringResolver.GetString(2131692784))
            Case (StringResolver.GetString(2131692769))
            Case (StringResolver.GetString(2131692766))
            Case (StringResolver.GetString(2131692751))
            Case (StringResolver.GetString(2131692732))
            Case (StringResolver.GetString(2131692717))
            Case (StringResolver.GetString(2131692698))
            Case (StringResolver.GetString(2131692683))
            Case (StringResolver.GetString(2131692664))
            Case (StringResolver.GetString(2131692649))
            Case (StringResolver.GetString(2131692646))
            Case (StringResolver.GetString(2131692631))
            Case (StringResolver.GetString(2131692612))
            Case (StringResolver.GetString(2131692597))
            Case (StringResolver.GetString(2131692578))
            Case (StringResolver.GetString(2131692563))
            Case (StringResolver.GetString(2131692544))
            Case (StringResolver.GetString(2131693041))
            Case (StringResolver.GetString(2131693038))
            Case (StringResolver.GetString(2131693023))
            Case (StringResolver.GetString(2131693004))
            Case (StringResolver.GetString(2131692989))
            Case Else
                ' While the browser is still loading, navigations such as redirects are allowed.
                ' Only navigations that start from a completed page are redirected.
                If (Me.WebBrowserAds.ReadyState = System.Windows.Forms.WebBrowserReadyState.Complete) Then
                    e.Cancel = True
                    ' Non-web schemes are still cancelled but not passed to Process.Start.
                    If e.Url.IsAbsoluteUri AndAlso (e.Url.Scheme = System.Uri.UriSchemeHttp OrElse e.Url.Scheme = System.Uri.UriSchemeHttps) Then
                        System.Diagnostics.Process.Start(e.Url.ToString())
                    End If
                End If
        End Select

ErrExit_Sub:
        Exit Sub
    End Sub

    Private Sub OpenHelpOnline(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_M_HelpOnline.Click
        System.Diagnostics.Process.Start(UiStrings.HomeSite + StringResolver.GetString(2131700565))
    End Sub

    Private Sub OpenSystemWideHotkeyDialog(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_M_SystemWideHotkey.Click
        ChangeMainFormTopMost()
        ' ShowDialog blocks until the dialog closes. My.Forms returns the project's default
        ' instance, so the same form object is shown each time.
        My.Forms.SystemWideHotkeyForm.ShowDialog()
    End Sub

    Private Sub OpenRecordTimeLengthDialog(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_M_RecordTimeLength.Click
        ChangeMainFormTopMost()
        My.Forms.RecordTimeLengthForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Loads the voice hotkey's modifier text, key text and enabled flag. When the key is missing,
    ''' the code runs on into the label, so a missing key, like any read or conversion error, leaves
    ''' the hotkey disabled with empty texts.
    ''' </summary>
    Public Sub ReadSystemWideHotKeyRecVoice()
        On Error GoTo ErrExit_Sub
        Dim key As RegistryKey = Registry.CurrentUser.OpenSubKey(StringResolver.GetString(2131692907), False)
        If key IsNot Nothing Then
            NativeMethods.HotKeys.VoiceModifiersText = key.GetValue(StringResolver.GetString(2131692853))
            NativeMethods.HotKeys.VoiceKeyText = key.GetValue(StringResolver.GetString(2131692818))
            ' The flag is stored as the text written by CStr, "True" or "False", and is converted
            ' back to Boolean here. Text that cannot be converted raises an error and leads to the
            ' reset below.
            NativeMethods.HotKeys.VoiceHotKeyEnabled = key.GetValue(StringResolver.GetString(2131692285))
            key.Close()
            Exit Sub
        End If

ErrExit_Sub:
        NativeMethods.HotKeys.VoiceHotKeyEnabled = False
        NativeMethods.HotKeys.VoiceModifiersText = String.Empty
        NativeMethods.HotKeys.VoiceKeyText = String.Empty
    End Sub

    ''' <summary>
    ''' Writes the three voice hotkey values that ReadSystemWideHotKeyRecVoice expects, all as
    ''' strings, under the same key and value names. Errors end the method without a message.
    ''' </summary>
    Public Sub SaveSystemWideHotKeyRecVoice()
        On Error GoTo ErrExit_Sub
        Dim key As RegistryKey = Registry.CurrentUser.CreateSubKey(StringResolver.GetString(2131692907))
        key.SetValue(StringResolver.GetString(2131692853), NativeMethods.HotKeys.VoiceModifiersText, RegistryValueKind.String)
        key.SetValue(StringResolver.GetString(2131692818), NativeMethods.HotKeys.VoiceKeyText, RegistryValueKind.String)
        key.SetValue(StringResolver.GetString(2131692285), CStr(NativeMethods.HotKeys.VoiceHotKeyEnabled), RegistryValueKind.String)
        key.Close()
        Exit Sub
ErrExit_Sub:
    End Sub

    Public Sub ReadSystemWideHotKeyRecScreen()
        On Error GoTo ErrExit_Sub
        Dim key As RegistryKey = Registry.CurrentUser.OpenSubKey(StringResolver.GetString(2131692258), False)
        If key IsNot Nothing Then
            NativeMethods.HotKeys.ScreenModifiersText = key.GetValue(StringResolver.GetString(2131692207))
            NativeMethods.HotKeys.ScreenKeyText = key.GetValue(StringResolver.GetString(2131692175))
            NativeMethods.HotKeys.ScreenHotKeyEnabled = key.GetValue(StringResolver.GetString(2131692137))
            key.Close()
            Exit Sub
        End If

ErrExit_Sub:
        NativeMethods.HotKeys.ScreenHotKeyEnabled = False
        NativeMethods.HotKeys.ScreenModifiersText = String.Empty
        NativeMethods.HotKeys.ScreenKeyText = String.Empty
    End Sub

    ''' <summary>
    ''' The screen counterpart of SaveSystemWideHotKeyRecVoice, using its own key and value names.
    ''' </summary>
    Public Sub SaveSystemWideHotKeyRecScreen()
        On Error GoTo ErrExit_Sub

        Dim key As RegistryKey = Registry.CurrentUser.CreateSubKey(StringResolver.GetString(2131692258))
        key.SetValue(StringResolver.GetString(2131692207), NativeMethods.HotKeys.ScreenModifiersText, RegistryValueKind.String)
        key.SetValue(StringResolver.GetString(2131692175), NativeMethods.HotKeys.ScreenKeyText, RegistryValueKind.String)
        key.SetValue(StringResolver.GetString(2131692137), CStr(NativeMethods.HotKeys.ScreenHotKeyEnabled), RegistryValueKind.String)
        key.Close()
        Exit Sub

ErrExit_Sub:
    End Sub

    ''' <summary>
    ''' Registers the voice hotkey only when it is enabled and has modifier text. Otherwise nothing
    ''' is registered and the current atom is left alone.
    ''' </summary>
    Public Sub RegSystemWideHotKeyRecVoice()
        On Error GoTo ErrExit_Sub

        Dim imode As Int32
        If (NativeMethods.HotKeys.VoiceHotKeyEnabled = True) Then
            If Not String.IsNullOrEmpty(NativeMethods.HotKeys.VoiceModifiersText) Then
                ' Maps the modifier text to Win32 RegisterHotKey flags, where Alt = 1, Control = 2
                ' and Shift = 4. The combined values 3, 5 and 6 are their sums. Text that matches
                ' no case keeps the previous VoiceModifiers value.
                Select Case NativeMethods.HotKeys.VoiceModifiersText
                    Case StringResolver.GetString(2131692113)
                        NativeMethods.HotKeys.VoiceModifiers = 4
                    Case StringResolver.GetString(2131692109)
                        NativeMethods.HotKeys.VoiceModifiers = 2
                    Case StringResolver.GetString(2131692102)
                        NativeMethods.HotKeys.VoiceModifiers = 1
                    Case StringResolver.GetString(2131692080)
                        NativeMethods.HotKeys.VoiceModifiers = 6
                    Case StringResolver.GetString(2131692069)
                        NativeMethods.HotKeys.VoiceModifiers = 5
                    Case StringResolver.GetString(2131692055)
                        NativeMethods.HotKeys.VoiceModifiers = 3
                End Select
                ' The old atom is deleted before a new one is added under the fixed name, and the
                ' new atom's id becomes the hotkey id.
                NativeMethods.GlobalDeleteAtom(NativeMethods.HotKeys.VoiceAtomId)
                NativeMethods.HotKeys.VoiceAtomId = NativeMethods.GlobalAddAtomA(StringResolver.GetString(2131692038))
                ' Registered against this form's window handle, so the hotkey's messages are
                ' posted to this form. GetKeyCode supplies the virtual-key argument from the
                ' stored key text.
                imode = NativeMethods.RegisterHotKey(Me.Handle.ToInt32(), NativeMethods.HotKeys.VoiceAtomId, CInt(NativeMethods.HotKeys.VoiceModifiers), GetKeyCode(NativeMethods.HotKeys.VoiceKeyText))
            End If
        End If
        Exit Sub

ErrExit_Sub:
    End Sub

    ''' <summary>
    ''' Same steps as RegSystemWideHotKeyRecVoice, but using the screen fields and a different atom
    ''' name, so the two hotkeys get separate ids.
    ''' </summary>
    Public Sub RegSystemWideHotKeyRecScreen()
        On Error GoTo ErrExit_Sub

        Dim imode As Int32
        If (NativeMethods.HotKeys.ScreenHotKeyEnabled = True) Then
            If Not String.IsNullOrEmpty(NativeMethods.HotKeys.ScreenModifiersText) Then
                Select Case NativeMethods.HotKeys.ScreenModifiersText
                    Case StringResolver.GetString(2131692113)
                        NativeMethods.HotKeys.ScreenModifiers = 4
                    Case StringResolver.GetString(2131692109)
                        NativeMethods.HotKeys.ScreenModifiers = 2
                    Case StringResolver.GetString(2131692102)
                        NativeMethods.HotKeys.ScreenModifiers = 1
                    Case StringResolver.GetString(2131692080)
                        NativeMethods.HotKeys.ScreenModifiers = 6
                    Case StringResolver.GetString(2131692069)
                        NativeMethods.HotKeys.ScreenModifiers = 5
                    Case StringResolver.GetString(2131692055)
                        NativeMethods.HotKeys.ScreenModifiers = 3
                End Select

                NativeMethods.GlobalDeleteAtom(NativeMethods.HotKeys.ScreenAtomId)
                NativeMethods.HotKeys.ScreenAtomId = NativeMethods.GlobalAddAtomA(StringResolver.GetString(2131692519))
                imode = NativeMethods.RegisterHotKey(Me.Handle.ToInt32(), NativeMethods.HotKeys.ScreenAtomId, CInt(NativeMethods.HotKeys.ScreenModifiers), GetKeyCode(NativeMethods.HotKeys.ScreenKeyText))
            End If
        End If
        Exit Sub

ErrExit_Sub:
    End Sub

    Private Sub LoadRecordTimeLength()
        On Error GoTo ErrExit_Sub

        ' The fields are reset first so that a missing key or a bad value leaves the later ones at
        ' 0. RecordSettings.FileSize is assigned only when all four reads succeed; otherwise it keeps its
        ' previous value.
        NativeMethods.RecordSettings.Day = 0
        NativeMethods.RecordSettings.Hour = 0
        NativeMethods.RecordSettings.Minute = 0
        NativeMethods.RecordSettings.Second = 0
        ' A missing key returns Nothing, and the first GetValue then throws, which leads to the
        ' handler with all four fields at 0. A missing value converts to 0 through CUShort.
        Dim key As RegistryKey = Registry.CurrentUser.OpenSubKey(StringResolver.GetString(2131692487), False)
        NativeMethods.RecordSettings.Day = CUShort(key.GetValue(StringResolver.GetString(2131692438)))
        NativeMethods.RecordSettings.Hour = CUShort(key.GetValue(StringResolver.GetString(2131701479)))
        NativeMethods.RecordSettings.Minute = CUShort(key.GetValue(StringResolver.GetString(2131701449)))
        NativeMethods.RecordSettings.Second = CUShort(key.GetValue(StringResolver.GetString(2131701437)))
        ' Total length in seconds. For example, 1 day, 2 h, 3 min and 4 s gives 86400 + 7200 + 180
        ' + 4 = 93784. The arithmetic is done in Integer, so a Day count of 24,856 or more alone
        ' exceeds Int32, raises an overflow and leaves FileSize unchanged.
        NativeMethods.RecordSettings.FileSize = CUInt(NativeMethods.RecordSettings.Day * 24 * 3600 + NativeMethods.RecordSettings.Hour * 3600 + NativeMethods.RecordSettings.Minute * 60 + NativeMethods.RecordSettings.Second)
        key.Close()

        Exit Sub

ErrExit_Sub:
        ' The check covers the case where the key could not be opened.
        If key IsNot Nothing Then key.Close()
    End Sub

    ''' <summary>
    ''' Writes the four fields as DWORD values under the key and value names that
    ''' LoadRecordTimeLength reads. FileSize is not stored; it is recomputed on load.
    ''' </summary>
    Public Sub SaveRecordTimeLengthSet()
        On Error GoTo ErrExit_Sub

        Dim key As RegistryKey = Registry.CurrentUser.CreateSubKey(StringResolver.GetString(2131692487))
        key.SetValue(StringResolver.GetString(2131692438), NativeMethods.RecordSettings.Day, RegistryValueKind.DWord)
        key.SetValue(StringResolver.GetString(2131701479), NativeMethods.RecordSettings.Hour, RegistryValueKind.DWord)
        key.SetValue(StringResolver.GetString(2131701449), NativeMethods.RecordSettings.Minute, RegistryValueKind.DWord)
        key.SetValue(StringResolver.GetString(2131701437), NativeMethods.RecordSettings.Second, RegistryValueKind.DWord)
        key.Close()
        Exit Sub

ErrExit_Sub:
    End Sub

End Class
