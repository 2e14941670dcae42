''' <summary>
''' Dialog that edits the two system-wide hotkeys, one for screen recording and one for voice
''' recording. The hotkeys are registered against MainForm's window handle, not this dialog's,
''' so they stay active after this dialog closes.
''' </summary>
Public Class SystemWideHotkeyForm

    ''' <summary>
    ''' Fills the four drop-down lists from resource strings, then sets a starting selection in
    ''' each. The voice and screen lists get the same resource ids in the same order: six modifier
    ''' entries and 48 key entries per hotkey. As a result, every combination offered for one hotkey
    ''' is also offered for the other. Load calls this before it copies the stored values, so for an
    ''' enabled hotkey the stored texts replace these defaults instead of being replaced by them.
    ''' </summary>
    Private Sub SetComboBox()

        ' Modifier entries for the voice hotkey. The last id added here is also the default text
        ' given to both modifier boxes at the end of this routine.
        RecVoiceModifiersBox.Items.Add(StringResolver.GetString(2131692113))
        RecVoiceModifiersBox.Items.Add(StringResolver.GetString(2131692109))
        RecVoiceModifiersBox.Items.Add(StringResolver.GetString(2131692102))
        RecVoiceModifiersBox.Items.Add(StringResolver.GetString(2131692080))
        RecVoiceModifiersBox.Items.Add(StringResolver.GetString(2131692069))
        RecVoiceModifiersBox.Items.Add(StringResolver.GetString(2131692055))

        ' The screen modifier list repeats the voice list id for id, so both boxes show the same
        ' choices in the same positions.
        RecScreenModifiersBox.Items.Add(StringResolver.GetString(2131692113))
        RecScreenModifiersBox.Items.Add(StringResolver.GetString(2131692109))
        RecScreenModifiersBox.Items.Add(StringResolver.GetString(2131692102))
        RecScreenModifiersBox.Items.Add(StringResolver.GetString(2131692080))
        RecScreenModifiersBox.Items.Add(StringResolver.GetString(2131692069))
        RecScreenModifiersBox.Items.Add(StringResolver.GetString(2131692055))

        ' Key entries for the voice hotkey. The order of these calls is the order the user sees in
        ' the drop-down.
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131697767))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131702065))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131692409))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131692401))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131692393))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131692385))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131692377))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131692369))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131692361))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131692353))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131692345))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131692336))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131692331))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131692322))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131692317))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131692308))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131692303))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131692294))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131691761))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131691752))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131691746))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131691740))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131691734))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131691726))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131691718))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131691710))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131691702))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131691694))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131691686))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131691678))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131691670))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131691662))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131691654))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131691646))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131691638))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131691630))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131691622))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131691614))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131691606))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131698952))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131691598))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131698944))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131691590))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131691582))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131691574))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131691566))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131693359))
        RecVoiceKeyBox.Items.Add(StringResolver.GetString(2131691558))

        ' The screen key list uses the same 48 ids in the same order as the voice key list.
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131697767))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131702065))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131692409))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131692401))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131692393))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131692385))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131692377))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131692369))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131692361))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131692353))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131692345))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131692336))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131692331))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131692322))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131692317))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131692308))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131692303))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131692294))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131691761))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131691752))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131691746))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131691740))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131691734))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131691726))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131691718))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131691710))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131691702))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131691694))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131691686))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131691678))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131691670))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131691662))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131691654))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131691646))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131691638))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131691630))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131691622))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131691614))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131691606))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131698952))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131691598))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131698944))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131691590))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131691582))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131691574))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131691566))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131693359))
        RecScreenKeyBox.Items.Add(StringResolver.GetString(2131691558))

        ' Both modifier boxes start on the same entry, but the two key boxes start on different
        ' key resource ids. The default screen and voice selections therefore differ only in the
        ' key.
        RecVoiceModifiersBox.Text = StringResolver.GetString(2131692055)
        RecVoiceKeyBox.Text = StringResolver.GetString(2131691582)
        RecScreenModifiersBox.Text = StringResolver.GetString(2131692055)
        RecScreenKeyBox.Text = StringResolver.GetString(2131691598)
    End Sub


    ''' <summary>
    ''' Captions are set first, then the lists and defaults are filled, then the stored state is
    ''' copied in. The order matters because SetComboBox assigns default Text values that would
    ''' overwrite stored values if it ran later.
    ''' </summary>
    Private Sub SystemWideHotkeyForm_Load(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) Handles MyBase.Load

        Call ButtonDisplayTextToolTip()

        Call SetComboBox()
        ' When a hotkey is disabled, its check box is cleared and its boxes keep the defaults from
        ' SetComboBox. The dialog then shows a combination even though none is stored for that
        ' hotkey.
        If NativeMethods.HotKeys.VoiceHotKeyEnabled = False Then
            Me.RecVoiceCheckBox.Checked = False
        Else
            Me.RecVoiceCheckBox.Checked = True
            ' For an enabled hotkey, the texts kept in the shared HotKeys globals replace the
            ' defaults, so the dialog opens on the combination that was last applied.
            RecVoiceModifiersBox.Text = NativeMethods.HotKeys.VoiceModifiersText
            RecVoiceKeyBox.Text = NativeMethods.HotKeys.VoiceKeyText
        End If
        If NativeMethods.HotKeys.ScreenHotKeyEnabled = False Then
            Me.RecScreenCheckBox.Checked = False
        Else
            Me.RecScreenCheckBox.Checked = True
            RecScreenModifiersBox.Text = NativeMethods.HotKeys.ScreenModifiersText
            RecScreenKeyBox.Text = NativeMethods.HotKeys.ScreenKeyText
        End If

        ' Setting Checked can raise CheckedChanged, and setting Text raises TextChanged. Both
        ' handlers switch Apply on, so Apply is switched off last to leave the dialog opening with
        ' nothing pending.
        Me.ApplyButton.Enabled = False

    End Sub

    ''' <summary>
    ''' Fills the window title, the check box and label captions, and the three button captions and
    ''' tooltips from UiStrings. It touches no hotkey state and can run before the lists are filled.
    ''' </summary>
    Private Sub ButtonDisplayTextToolTip()

        Me.Text = UiStrings.sSysWideHotFormText

        Me.RecVoiceCheckBox.Text = UiStrings.sSysWideHotRecVoiceText
        Me.RecVoiceKeyLabel.Text = UiStrings.sSysWideHotRecVoiceKeyText
        Me.RecScreenCheckBox.Text = UiStrings.sSysWideHotRecScreenText
        Me.RecScreenKeyLabel.Text = UiStrings.sSysWideHotRecScreenKeyText

        Me.OkButton.Text = UiStrings.sSysWideHotOkText
        Me.HintToolTip.SetToolTip(Me.OkButton, UiStrings.sSysWideHotOkTip)
        Me.CloseButton.Text = UiStrings.sSysWideHotCloseText
        Me.HintToolTip.SetToolTip(Me.CloseButton, UiStrings.sSysWideHotCloseTip)
        Me.ApplyButton.Text = UiStrings.sSysWideHotApplyText
        Me.HintToolTip.SetToolTip(Me.ApplyButton, UiStrings.sSysWideHotApplyTip)

    End Sub

    ''' <summary>
    ''' OK always runs the full apply path, even when nothing was edited. With at least one hotkey
    ''' checked, a confirmation box can therefore appear before the dialog closes.
    ''' </summary>
    Private Sub OkButton_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) Handles OkButton.Click

        Call ApplyHotkeysSettings()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Closing discards edits that were not applied. Anything applied earlier with Apply stays in
    ''' the globals and registered against MainForm's handle.
    ''' </summary>
    Private Sub CloseButton_Click(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) Handles CloseButton.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Apply runs the same routine as OK but keeps the dialog open. It then switches itself off
    ''' until a check box or text change turns it on again.
    ''' </summary>
    Private Sub ApplyButton_Click(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) Handles ApplyButton.Click

        Call ApplyHotkeysSettings()

        Me.ApplyButton.Enabled = False

    End Sub

    ''' <summary>
    ''' Runs the screen routine and then the voice routine, which store the box texts in the shared
    ''' HotKeys globals and hand them to MainForm. It then chooses a confirmation message from the
    ''' two check boxes. Finally, for each unchecked hotkey, it clears the globals again and
    ''' releases the hotkey and its atom.
    ''' </summary>
    Private Sub ApplyHotkeysSettings()


        ' Any error from the MainForm calls or from building a message is skipped, and execution
        ' goes on with the next statement. A failed registration therefore gives no error and can
        ' still be followed by a confirmation.
        On Error Resume Next

        ' The screen routine runs before the voice routine. Once both return, the globals of each
        ' checked hotkey equal its current box texts, which the duplicate test below relies on.
        Call StartRegisterHotKeysRecScreen()

        Call StartRegisterHotKeysRecVoice()


        ' Only the screen hotkey is checked, so only the screen section is shown. When neither box
        ' is checked, none of the three message branches runs.
        If Me.RecScreenCheckBox.Checked = True And Me.RecVoiceCheckBox.Checked = False _
            Then

            ' The message joins UiStrings text pieces, separator strings from the resolver and the
            ' current box texts, and uses AppInfo.Title as the caption. It is shown after
            ' registration has already been attempted.
            MessageBox.Show(UiStrings.sSysWideHotRecScreenMessage & _
                            StringResolver.GetString(2131693397) & UiStrings.sSysWideHotModifiersText & _
                            StringResolver.GetString(2131704981) & Me.RecScreenModifiersBox.Text & _
                            StringResolver.GetString(2131693546) & Me.RecScreenKeyBox.Text & _
                            StringResolver.GetString(2131704981) & UiStrings.sSysWideHotMessageText & _
                            StringResolver.GetString(2131693397) & UiStrings.sSysWideHotRecScreenMessageEnd, _
                            NativeMethods.AppInfo.Title)

        End If


        ' Only the voice hotkey is checked. This mirrors the screen-only branch with the voice
        ' texts and the voice closing string.
        If Me.RecScreenCheckBox.Checked = False And Me.RecVoiceCheckBox.Checked = True _
            Then

            MessageBox.Show(UiStrings.sSysWideHotRecVoiceMessage & _
                            StringResolver.GetString(2131693397) & UiStrings.sSysWideHotModifiersText & _
                            StringResolver.GetString(2131704981) & Me.RecVoiceModifiersBox.Text & _
                            StringResolver.GetString(2131693546) & Me.RecVoiceKeyBox.Text & _
                            StringResolver.GetString(2131704981) & UiStrings.sSysWideHotMessageText & _
                            StringResolver.GetString(2131693397) & UiStrings.sSysWideHotRecVoiceMessageEnd, _
                            NativeMethods.AppInfo.Title)

        End If


        ' Both hotkeys are checked. The comparison reads the globals, which the two routines above
        ' have just copied from the boxes. For example, if both pairs are set to the same modifier
        ' entry and the same key entry, both conditions are true and the routine returns without
        ' any confirmation. Nothing else is lost by returning early, because the cleanup blocks
        ' below only run for an unchecked hotkey.
        If Me.RecScreenCheckBox.Checked = True And Me.RecVoiceCheckBox.Checked = True Then

            If NativeMethods.HotKeys.ScreenModifiersText = NativeMethods.HotKeys.VoiceModifiersText _
                And NativeMethods.HotKeys.ScreenKeyText = NativeMethods.HotKeys.VoiceKeyText Then
                Exit Sub
            End If
        End If

        ' With two different combinations, one box shows the screen section, a line break and then
        ' the voice section, each built exactly as in the single-hotkey messages.
        If Me.RecScreenCheckBox.Checked = True And Me.RecVoiceCheckBox.Checked = True Then

            MessageBox.Show(UiStrings.sSysWideHotRecScreenMessage & _
                            StringResolver.GetString(2131693397) & UiStrings.sSysWideHotModifiersText & _
                            StringResolver.GetString(2131704981) & Me.RecScreenModifiersBox.Text & _
                            StringResolver.GetString(2131693546) & Me.RecScreenKeyBox.Text & _
                            StringResolver.GetString(2131704981) & UiStrings.sSysWideHotMessageText & _
                            StringResolver.GetString(2131693397) & UiStrings.sSysWideHotRecScreenMessageEnd & _
                            vbNewLine & _
                            UiStrings.sSysWideHotRecVoiceMessage & _
                            StringResolver.GetString(2131693397) & UiStrings.sSysWideHotModifiersText & _
                            StringResolver.GetString(2131704981) & Me.RecVoiceModifiersBox.Text & _
                            StringResolver.GetString(2131693546) & Me.RecVoiceKeyBox.Text & _
                            StringResolver.GetString(2131704981) & UiStrings.sSysWideHotMessageText & _
                            StringResolver.GetString(2131693397) & UiStrings.sSysWideHotRecVoiceMessageEnd, _
                            NativeMethods.AppInfo.Title _
                            )

        End If

        ' This cleanup also deletes the global atom whose id is stored for the screen hotkey,
        ' which the screen routine does not do. The atom is deleted before the hotkey is
        ' unregistered against MainForm's handle, and the globals are emptied again.
        If Me.RecScreenCheckBox.Checked = False Then

            NativeMethods.HotKeys.ScreenHotKeyEnabled = False
            NativeMethods.HotKeys.ScreenModifiersText = String.Empty
            NativeMethods.HotKeys.ScreenKeyText = String.Empty
            Call NativeMethods.GlobalDeleteAtom(NativeMethods.HotKeys.ScreenAtomId)
            Call NativeMethods.UnregisterHotKey(MainForm.Handle.ToInt32(), _
                                    NativeMethods.HotKeys.ScreenAtomId)

        End If

        ' This is the same cleanup for the voice hotkey, using its own atom id and globals.
        If Me.RecVoiceCheckBox.Checked = False Then

            NativeMethods.HotKeys.VoiceHotKeyEnabled = False
            NativeMethods.HotKeys.VoiceModifiersText = String.Empty
            NativeMethods.HotKeys.VoiceKeyText = String.Empty
            Call NativeMethods.GlobalDeleteAtom(NativeMethods.HotKeys.VoiceAtomId)
            Call NativeMethods.UnregisterHotKey(MainForm.Handle.ToInt32(), _
                                    NativeMethods.HotKeys.VoiceAtomId)

        End If

    End Sub

    ''' <summary>
    ''' The voice settings must be stored before SaveSystemWideHotKeyRecVoice and
    ''' RegSystemWideHotKeyRecVoice run, because those MainForm routines run right after the
    ''' globals are set.
    ''' </summary>
    Private Sub StartRegisterHotKeysRecVoice()
        ' Errors are skipped here too, so a failed unregister does not stop the globals from being
        ' updated or the three MainForm calls at the end from running.
        On Error Resume Next

        If Me.RecVoiceCheckBox.Checked = True Then

            ' The old registration is released only when the globals say this hotkey was enabled.
            ' The stored atom id is used, and this happens before the new texts overwrite the
            ' globals.
            If NativeMethods.HotKeys.VoiceHotKeyEnabled = True _
                Then

                Call NativeMethods.UnregisterHotKey(MainForm.Handle.ToInt32(), _
                                        NativeMethods.HotKeys.VoiceAtomId)

            End If

            NativeMethods.HotKeys.VoiceHotKeyEnabled = True
            NativeMethods.HotKeys.VoiceModifiersText = Me.RecVoiceModifiersBox.Text
            NativeMethods.HotKeys.VoiceKeyText = Me.RecVoiceKeyBox.Text

        Else

            ' When the hotkey is being turned off, any earlier registration is released in the
            ' same way. The texts are then set to empty strings.
            If NativeMethods.HotKeys.VoiceHotKeyEnabled = True _
                Then

                Call NativeMethods.UnregisterHotKey(MainForm.Handle.ToInt32(), _
                                        NativeMethods.HotKeys.VoiceAtomId)

            End If

            NativeMethods.HotKeys.VoiceHotKeyEnabled = False
            NativeMethods.HotKeys.VoiceModifiersText = String.Empty
            NativeMethods.HotKeys.VoiceKeyText = String.Empty

        End If

        ' These MainForm calls run in both branches, after the globals have been updated, so
        ' MainForm works from the new enabled flag and texts even when the hotkey was just
        ' disabled.
        Call MainForm.SaveSystemWideHotKeyRecVoice()
        Call MainForm.RegSystemWideHotKeyRecVoice()
        ' The call passes the code string "310" with 0 and comes last, after saving and
        ' registering. The screen routine makes the same call with "306".
        Call MainForm.ButtonTextAndTip("310", 0)

    End Sub

    ''' <summary>
    ''' Mirrors StartRegisterHotKeysRecVoice for the screen hotkey. The globals are updated before
    ''' MainForm saves and registers them.
    ''' </summary>
    Private Sub StartRegisterHotKeysRecScreen()
        ' Errors are skipped as in the voice routine, so the MainForm calls at the end still run
        ' if the unregister fails.
        On Error Resume Next

        If Me.RecScreenCheckBox.Checked = True Then

            ' The previous screen registration is released using the stored atom id, but only if
            ' the globals mark it as enabled. This happens before the new box texts replace the
            ' old ones.
            If NativeMethods.HotKeys.ScreenHotKeyEnabled = True _
                Then

                Call NativeMethods.UnregisterHotKey(MainForm.Handle.ToInt32(), _
                                        NativeMethods.HotKeys.ScreenAtomId)

            End If

            NativeMethods.HotKeys.ScreenHotKeyEnabled = True
            NativeMethods.HotKeys.ScreenModifiersText = Me.RecScreenModifiersBox.Text
            NativeMethods.HotKeys.ScreenKeyText = Me.RecScreenKeyBox.Text

        Else

            ' Turning the screen hotkey off releases any earlier registration and leaves empty
            ' texts in the globals.
            If NativeMethods.HotKeys.ScreenHotKeyEnabled = True _
                Then

                Call NativeMethods.UnregisterHotKey(MainForm.Handle.ToInt32(), _
                                        NativeMethods.HotKeys.ScreenAtomId)

            End If

            NativeMethods.HotKeys.ScreenHotKeyEnabled = False
            NativeMethods.HotKeys.ScreenModifiersText = String.Empty
            NativeMethods.HotKeys.ScreenKeyText = String.Empty

        End If

        ' The calls run in the same order as in the voice routine: save, register, then refresh
        ' the button text with "306".
        Call MainForm.SaveSystemWideHotKeyRecScreen()
        Call MainForm.RegSystemWideHotKeyRecScreen()
        Call MainForm.ButtonTextAndTip("306", 0)

    End Sub

    ''' <summary>
    ''' Toggling the check box enables or disables that hotkey's two boxes to match. Any toggle
    ''' turns Apply on, including toggling back to the state the dialog opened with.
    ''' </summary>
    Private Sub RecVoiceCheckBox_CheckedChanged(ByVal sender As System.Object, _
                                           ByVal e As System.EventArgs) Handles RecVoiceCheckBox.CheckedChanged

        ' The boxes are only disabled, not cleared. Their texts stay visible, and the apply
        ' routines read them only while the box is checked.
        If Me.RecVoiceCheckBox.Checked = True Then

            Me.RecVoiceModifiersBox.Enabled = True
            Me.RecVoiceKeyBox.Enabled = True

        Else

            Me.RecVoiceModifiersBox.Enabled = False
            Me.RecVoiceKeyBox.Enabled = False

        End If

        Me.ApplyButton.Enabled = True

    End Sub

    ''' <summary>
    ''' This does the same for the screen hotkey: its two boxes follow the check box, and Apply is
    ''' turned on by any toggle.
    ''' </summary>
    Private Sub RecScreenCheckBox_CheckedChanged(ByVal sender As System.Object, _
                                           ByVal e As System.EventArgs) Handles RecScreenCheckBox.CheckedChanged

        If Me.RecScreenCheckBox.Checked = True Then

            Me.RecScreenModifiersBox.Enabled = True
            Me.RecScreenKeyBox.Enabled = True

        Else

            Me.RecScreenModifiersBox.Enabled = False
            Me.RecScreenKeyBox.Enabled = False

        End If

        Me.ApplyButton.Enabled = True

    End Sub

    ''' <summary>
    ''' While UnderlineFlag is set, draws a one-pixel black line along a fixed top offset. It runs from
    ''' intButtonCloseStart to intButtonCloseStart + 9, which covers 10 pixels.
    ''' </summary>
    Private Sub CloseButton_Paint(ByVal sender As Object, _
                                  ByVal e As System.Windows.Forms.PaintEventArgs) Handles CloseButton.Paint

        If NativeMethods.UnderlineFlag = True Then

            Dim Pen2 As New Pen(Color.Black, 1)
            e.Graphics.DrawLine(Pen2, UiStrings.intButtonCloseStart, UiStrings.intButtonCloseBackgroundLineTop, _
                                UiStrings.intButtonCloseStart + 9, UiStrings.intButtonCloseBackgroundLineTop)
            Pen2.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' Draws the same 10-pixel black line as the Close button, using the OK button's own start and
    ''' top offsets. A new pen is created on every paint and disposed right after drawing.
    ''' </summary>
    Private Sub OkButton_Paint(ByVal sender As Object, _
                               ByVal e As System.Windows.Forms.PaintEventArgs) Handles OkButton.Paint

        If NativeMethods.UnderlineFlag = True Then

            Dim Pen2 As New Pen(Color.Black, 1)
            e.Graphics.DrawLine(Pen2, UiStrings.intButtonOKStart, UiStrings.intButtonOKBackgroundLineTop, _
                                UiStrings.intButtonOKStart + 9, UiStrings.intButtonOKBackgroundLineTop)
            Pen2.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' Draws the Apply button's line at its own offsets under the same UnderlineFlag condition.
    ''' Apply is repainted when its Enabled state changes, so this line is drawn again each time
    ''' that happens.
    ''' </summary>
    Private Sub ApplyButton_Paint(ByVal sender As Object, _
                                   ByVal e As System.Windows.Forms.PaintEventArgs) Handles ApplyButton.Paint

        If NativeMethods.UnderlineFlag = True Then

            Dim Pen2 As New Pen(Color.Black, 1)
            e.Graphics.DrawLine(Pen2, UiStrings.intButtonApplyStart, UiStrings.intButtonApplyBackgroundLineTop, _
                                UiStrings.intButtonApplyStart + 9, UiStrings.intButtonApplyBackgroundLineTop)
            Pen2.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' Also raised when Load and SetComboBox set Text in code. That is why Load disables
    ''' Apply at the end.
    ''' </summary>
    Private Sub RecScreenModifiersBox_TextChanged(ByVal sender As System.Object, _
                                                  ByVal e As System.EventArgs) Handles RecScreenModifiersBox.TextChanged


        Me.ApplyButton.Enabled = True

    End Sub

    ''' <summary>
    ''' Turns Apply on for any text change. There is no comparison with the stored values, so
    ''' changing the text back to the applied key still leaves Apply enabled.
    ''' </summary>
    Private Sub RecScreenKeyBox_TextChanged(ByVal sender As System.Object, _
                                            ByVal e As System.EventArgs) Handles RecScreenKeyBox.TextChanged


        Me.ApplyButton.Enabled = True

    End Sub

    ''' <summary>
    ''' Also raised by the Text assignments in SetComboBox and Load, which is covered by Load
    ''' switching Apply off at the end.
    ''' </summary>
    Private Sub RecVoiceModifiersBox_TextChanged(ByVal sender As System.Object, _
                                                 ByVal e As System.EventArgs) Handles RecVoiceModifiersBox.TextChanged


        Me.ApplyButton.Enabled = True

    End Sub

    ''' <summary>
    ''' Any change to the voice key turns Apply on. The new key reaches the globals only when Apply
    ''' or OK runs.
    ''' </summary>
    Private Sub RecVoiceKeyBox_TextChanged(ByVal sender As System.Object, _
                                           ByVal e As System.EventArgs) Handles RecVoiceKeyBox.TextChanged


        Me.ApplyButton.Enabled = True

    End Sub

End Class
