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
                      Sub(d) CType(d.Controls(0), ListBox).SelectedItem = EncoderState.DefaultVideoFormat)
            Assert.Equal(EncoderState.DefaultVideoFormat, EncoderState._profileInfo.File)
            f.Close()
        End Using
    End Sub
End Class
