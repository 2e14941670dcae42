<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class MainFormTests
    <Fact>
    Public Sub MainWindowOpensWithItsControls()
        Using f As New MainForm()
            f.Show()
            Application.DoEvents()
            Assert.True(f.Visible)
            Assert.True(f.MainMenu.Items.Count >= 4)
            Assert.Contains(f.ListBoxChannels, f.TabControlRlated.Controls.Cast(Of Control)())
            Assert.Contains(f.ListBoxFile, f.PanelPlayVideo.Controls.Cast(Of Control)())
            Assert.Same(f, f.MediaPlayer.FindForm())
            f.Close()
        End Using
    End Sub
End Class
