''' <summary>
''' Test support: a clean settings store, clicking through non-public events, and answering the
''' modal windows that a job opens.
''' </summary>
Friend Module Ui
    ''' <summary>Removes the program's registry keys (their names are the placeholder numbers).</summary>
    Sub ClearSettings()
        For Each name As String In Registry.CurrentUser.GetSubKeyNames()
            If name.Length > 0 AndAlso name.All(AddressOf Char.IsDigit) Then Registry.CurrentUser.DeleteSubKeyTree(name)
        Next
    End Sub

    Sub Raise(ByVal target As Object, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(target, New Object() {e})
    End Sub

    ''' <summary>Runs action while a timer hands each modal window it opens to handle.</summary>
    Private Sub WithModals(ByVal action As Action, ByVal handle As Action(Of Form, Timer))
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                   If f.Modal Then handle(f, t)
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Dispose()
        End Try
    End Sub

    ''' <summary>Runs action, giving each modal window it opens the result given, or handing it to answer.</summary>
    Sub Answering(ByVal result As DialogResult, ByVal action As Action, Optional ByVal answer As Action(Of Form) = Nothing)
        WithModals(action, Sub(f, t)
                               If answer IsNot Nothing Then answer(f)
                               f.DialogResult = result
                           End Sub)
    End Sub

    ''' <summary>Runs action and, once, does work on the modal dialog it opens, then closes it.</summary>
    Sub InDialog(ByVal action As Action, ByVal work As Action(Of Form))
        WithModals(action, Sub(d, t)
                               If Not t.Enabled Then Return
                               t.Stop()
                               work(d)
                               d.Close()
                           End Sub)
    End Sub

    ''' <summary>Answers Mono's file dialog (a modal form holding its dialog in "owner") with a chosen file.</summary>
    Sub Choose(ByVal form As Form, ByVal file As String)
        Dim owner As Reflection.FieldInfo = form.GetType().GetField("owner", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        If owner Is Nothing Then Return
        ' As a user does: type the file name, press the dialog's Open or Save button.
        Dim d As Object = owner.GetValue(form), all As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        DirectCast(GetType(FileDialog).GetField("fileNameComboBox", all).GetValue(d), ComboBox).Text = file
        form.BeginInvoke(New MethodInvoker(Sub() DirectCast(GetType(FileDialog).GetField("openSaveButton", all).GetValue(d), Button).PerformClick()))
    End Sub

    ''' <summary>A fresh recordings folder holding one recording, named as the list's pattern placeholder.</summary>
    Function Recording(Optional ByVal seconds As Integer = 2) As String
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        Dim encoder As New WMEncoderLib.WMEncoder()
        encoder.File.LocalFileName = IO.Path.Combine(folder, StringResolver.GetString(2131702237))
        encoder.Start()
        Threading.Thread.Sleep(seconds * 1000)
        encoder.Stop()
        Return folder
    End Function

    ''' <summary>The main window as the program starts it: My.Forms' MainForm, which the dialogs reach too.</summary>
    Function Started() As MainForm
        ' A window an earlier test left open (the first-start help, say) is closed first.
        For Each open As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            open.Close()
        Next
        Dim f As MainForm = Global.LivePlayRecorder32.My.MyProject.Forms.MainForm
        f.Show()
        Application.DoEvents()
        Return f
    End Function
End Module
