<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class MainFormTests
    <Fact>
    Public Sub MainWindowOpensWithItsControls()
        ClearSettings()
        Using f As MainForm = Started()
            Assert.True(f.Visible)
            Assert.True(f.m_M.Items.Count >= 4)
            Assert.Contains(f.ListBoxChannels, f.PanelChannel.Controls.Cast(Of Control)())
            Assert.Contains(f.FileListBoxRecFileList, f.PanelRecFile.Controls.Cast(Of Control)())
            Assert.Same(f, f.AxWindowsMediaPlayer1.FindForm())
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ClosingSavesTheWindowAndTheNextStartReadsItBack()
        ClearSettings()
        Using f As MainForm = Started()
            f.Left = 120
            f.Close()
        End Using
        ' The value is zeroed in memory, so a 120 after the next start can only come from what
        ' closing saved.
        NativeMethods.Display.Left = 0
        Using f As MainForm = Started()
            Assert.Equal(120, NativeMethods.Display.Left)
            ' The saved position reaches the window only when this timer ticks, so Left is checked
            ' after the tick.
            Raise(f.TimerLoadMainFormState, "OnTick", EventArgs.Empty)
            Assert.Equal(120, f.Left)
            f.Close()
        End Using
    End Sub
End Class
