' Cuts a time range out of the recording selected in the main form's file list and writes it to a
' new numbered file beside the source, using a Windows Media basic-edit object. Load fills the
' hour, minute and second pickers and the labels. The Split button turns the pickers into times
' multiplied by 1000 and checks them. ExecuteClip then configures and starts the editor and pumps
' messages until the state-change handler sets Finished. Meanwhile timer ticks show progress and
' elapsed time, and the Stopping flag, shared by the Stop button, the state handler and the timer,
' keeps the timer from running on after a stop.
Imports WMEncoderLib
Public Class GetPartOfForm

#Region "Global definitions"
    ''' <summary>
    ''' Declared WithEvents so the OnStateChange handler below is attached to whichever editor
    ''' ExecuteClip last assigned here.
    ''' </summary>
    Private WithEvents GetPartOfBasicEdit As WMEncBasicEdit
    ''' <summary>
    ''' Set by the Stop button and the stopped state, and cleared after the wait loop in
    ''' ExecuteClip. While it is true, Split returns at once and timer ticks switch the timer off.
    ''' </summary>
    Private Stopping As Boolean

    ''' <summary>
    ''' Hold the picker times multiplied by 1000, so 0:01:30 becomes 90 and then 90000. An EndTime
    ''' of 0 is replaced by the source duration in ExecuteClip.
    ''' </summary>
    Private StartTime As Decimal
    Private EndTime As Decimal
    Private SourceDuration As Decimal

    Private OutputSourceFileNameOnly As String
    Private OutputExtension As String
    ''' <summary>
    ''' The only exit condition of the wait loop in ExecuteClip, set when the editor reports the
    ''' stopped state.
    ''' </summary>
    Private Finished As Boolean

    ''' <summary>
    ''' Taken when Split starts, as the reference point for the elapsed-time label.
    ''' </summary>
    Private BegunTime As Date
#End Region

#Region "Form Handlers"
    Private Sub GetPartOfForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Stopping = False
        ' Treats the last four characters as the extension including its dot, so "rec1.wmv"
        ' (length 8) gives the stem "rec1" and the extension ".wmv".
        Dim stemLength As Integer = My.Forms.MainForm.FileListBoxRecFileList.FileName.Length - 4

        LabelSourceFileName.Text = My.Forms.MainForm.FileListBoxRecFileList.FileName.Substring(0, stemLength)
        LabelSourceFileName.Text = NativeMethods.Display.RecordFolder & "\" & My.Forms.MainForm.FileListBoxRecFileList.FileName
        LabelOutputFolderName.Text = NativeMethods.Display.RecordFolder & "\"

        OutputSourceFileNameOnly = My.Forms.MainForm.FileListBoxRecFileList.FileName.Substring(0, stemLength)
        OutputExtension = My.Forms.MainForm.FileListBoxRecFileList.FileName.Substring(stemLength, 4)

        ' set default data.
        SetComboBox()
        InitForm()

        ProgressBar.Value = 0
    End Sub
    Private Sub SetComboBox()
        ' set default data.
        Dim i As UShort = 0

        ' Each picker is offered whole values, 0 to 23 for hours and 0 to 59 for minutes and
        ' seconds, and starts at "0".
        For i = 0 To 23
            ComboBoxStartHour.Items.Add(i.ToString())
        Next
        For i = 0 To 59
            ComboBoxStartMinute.Items.Add(i.ToString())
        Next
        For i = 0 To 59
            ComboBoxStartSecond.Items.Add(i.ToString())
        Next

        ComboBoxStartHour.Text = "0"
        ComboBoxStartMinute.Text = "0"
        ComboBoxStartSecond.Text = "0"

        For i = 0 To 23
            ComboBoxEndHour.Items.Add(i.ToString())
        Next
        For i = 0 To 59
            ComboBoxEndMinute.Items.Add(i.ToString())
        Next
        For i = 0 To 59
            ComboBoxEndSecond.Items.Add(i.ToString())
        Next

        ComboBoxEndHour.Text = "0"
        ComboBoxEndMinute.Text = "0"
        ComboBoxEndSecond.Text = "0"
    End Sub
    Private Sub InitForm()

        ' Changing Display Language
        Me.Text = UiStrings.TextGetPartOfCaption

        LabelSourceFile.Text = UiStrings.TextSourceFileName
        LabelOutputFolder.Text = UiStrings.TextOutputDir
        LabelHour.Text = UiStrings.TextHour
        LabelMinute.Text = UiStrings.TextMinute
        LabelSecond.Text = UiStrings.TextSecond
        LabelStartPosition.Text = UiStrings.TextStartPosition
        LabelEndPosition.Text = UiStrings.TextEndPosition
        LabelSplitState.Text = UiStrings.TextProgress
        LabelElapsedtimeText.Text = UiStrings.TextElapsedtime
        ButtonSplit.Text = UiStrings.TextSplit
        ButtonStop.Text = UiStrings.TextStop
        ButtonClose.Text = UiStrings.TextClose

        ToolTip1.SetToolTip(ButtonSplit, UiStrings.TextSplitTooltip)
        ToolTip1.SetToolTip(ButtonStop, UiStrings.TextStopTooltip)
        ToolTip1.SetToolTip(ButtonClose, UiStrings.TextCloseTooltip)
    End Sub

#Region "Exit"
    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub
#Region "CreateSplitControl"
    Private Sub ButtonStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStop.Click
        Stopping = True
        ButtonSplit.Enabled = True
        ButtonStop.Enabled = False
        ButtonClose.Enabled = True

        ' The stopped state that follows sets Finished, which ends the wait loop in
        ' ExecuteClip.
        GetPartOfBasicEdit.Stop()
    End Sub

    ''' <summary>
    ''' Formats a count of seconds as hh:mm:ss, keeping the last two digits of each part. For
    ''' example, 3725 gives "05" seconds, Int(3725/60)=62 Mod 60 gives "02" minutes and
    ''' Int(3725/3600)=1 gives "01", so the result is "01:02:05". Hours of 100 or more keep only
    ''' their last two digits.
    ''' </summary>
    Public Function GetTimeStr(ByVal lTime As Long) As String
        Dim a_strSecond As String
        Dim a_strMinute As String
        Dim a_strHour As String

        a_strSecond = "0" & CStr(lTime Mod 60)
        a_strSecond = a_strSecond.Substring(a_strSecond.Length - 2)
        a_strMinute = "0" & CStr(Int(lTime / 60) Mod 60)
        a_strMinute = a_strMinute.Substring(a_strMinute.Length - 2)
        a_strHour = "0" & CStr(Int(lTime / 3600))
        a_strHour = a_strHour.Substring(a_strHour.Length - 2)
        Return a_strHour & ":" & a_strMinute & ":" & a_strSecond
    End Function
#End Region
#End Region
#End Region

#Region "Starting to Split"
    Private Sub ButtonSplit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSplit.Click
        ' return when stopping
        If Stopping = True Then
            Return
        End If

        '// Get Start Time.
        StartTime = CDec(CUShort(ComboBoxStartHour.Text) * 3600 + CUShort(ComboBoxStartMinute.Text) * 60 + CUShort(ComboBoxStartSecond.Text))
        StartTime = StartTime * 1000
        EndTime = CDec(CUShort(ComboBoxEndHour.Text) * 3600 + CUShort(ComboBoxEndMinute.Text) * 60 + CUShort(ComboBoxEndSecond.Text))
        EndTime = EndTime * 1000
        ' Both times zero means there is nothing to cut. A start of 0 with a later end is allowed,
        ' and a nonzero start with an end of 0 means from the start to the end of the source.
        If StartTime <= 0 And EndTime <= 0 Then
            Return
        End If
        ' Rejects an empty or reversed range only when an explicit end was chosen, since an end of
        ' 0 is filled in later.
        If StartTime >= EndTime And EndTime > 0 Then
            Return
        End If

        Stopping = False

        ButtonStop.Enabled = True
        ButtonSplit.Enabled = False
        ButtonClose.Enabled = False

        BegunTime = Now

        ExecuteClip()
    End Sub
    Private Function ExecuteClip() As Boolean
        ExecuteClip = False
        Dim Counter As Integer

        If Stopping = True Then
            Return False
        End If

        ExecuteClip = False
        ProgressTimer.Enabled = False
        Finished = False

        GetPartOfBasicEdit = New WMEncBasicEdit

        '// set file
        GetPartOfBasicEdit.MediaFile() = LabelSourceFileName.Text
        ' Read after MediaFile is set, so it reflects the chosen source.
        SourceDuration = GetPartOfBasicEdit.Duration()

        If EndTime = 0 Then
            EndTime = SourceDuration
        End If

        '// set output file
        Dim TmpOutputfile As String = ""
        ' Picks the first unused name of the form stem_NNN.ext, so with rec1_001.wmv already
        ' present the output becomes rec1_002.wmv. If all 999 names exist, the loop ends with the
        ' _999 name still selected.
        For Counter = 1 To 999
            ' Prefixes zeros and keeps the last three characters, so 7 gives "0007" and then
            ' "007".
            TmpOutputfile = "000" & Counter
            TmpOutputfile = TmpOutputfile.Substring(TmpOutputfile.Length - 3)
            TmpOutputfile = LabelOutputFolderName.Text & OutputSourceFileNameOnly & "_" & TmpOutputfile & OutputExtension
            If System.IO.File.Exists(TmpOutputfile) = False Then
                Exit For
            End If
        Next

        GetPartOfBasicEdit.OutputFile() = TmpOutputfile
        GetPartOfBasicEdit.Index() = True
        GetPartOfBasicEdit.MarkIn() = StartTime
        GetPartOfBasicEdit.MarkOut() = EndTime
        GetPartOfBasicEdit.Start()

        ' start timer
        ProgressTimer.Enabled = True

        ' waiting while running
        Do Until Finished = True
            ' DoEvents keeps the form responsive, so the Stop click, timer ticks and the editor's
            ' state-change event can run while this method waits.
            Application.DoEvents()
        Loop
        ' Cleared so a later Split is accepted again, undoing the Stopping set by the
        ' stopped-state handler.
        Stopping = False
        ' Forced to 100 because the timer is already off and may have shown a lower last value.
        ProgressBar.Value = 100

        LabelSplitState.Text = UiStrings.TextFinish

        ' complete and set button status
        ButtonStop.Enabled = False
        ExecuteClip = True
    End Function

#Region "Spliting Event Handlers"
    ' handle state_change event
    Private Sub GetPartOfBasicEdit_OnStateChange(ByVal NewState As WMEncoderLib.WMENC_BASICEDIT_STATE) Handles GetPartOfBasicEdit.OnStateChange

        ' If editting is stopped.
        If NewState = WMEncoderLib.WMENC_BASICEDIT_STATE.WMENC_BASICEDIT_STOPPED Then
            ' Setting Stopping as well makes a timer tick still pending switch the timer off; the
            ' wait loop in ExecuteClip clears it again once it ends.
            Finished = True
            Stopping = True

            '1 * Disable timer
            ProgressTimer.Enabled = False

            '2 * Change display of Encoding state to Finish.
            LabelSplitState.Text = UiStrings.TextFinish

            '3 * Refresh the recordings list
            Call My.Forms.MainForm.FileListBoxRecFileList.Refresh()
            ' Re-enables Split and Close for both a finished and a stopped edit. Stop is disabled
            ' afterwards by ExecuteClip.
            ButtonSplit.Enabled = True
            ButtonClose.Enabled = True
        End If

    End Sub

    ' handle timer event
    Private Sub ProgressTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProgressTimer.Tick

        ' The timer switches itself off once a stop has been signalled, so it does not poll the
        ' editor after it has finished.
        If Stopping = True Then
            ProgressTimer.Enabled = False
            Return
        End If

        '1* Refresh the status of ProgressBar
        Me.ProgressBar.Value = GetPartOfBasicEdit.ProgressPercent()

        '2* Refresh the status of Encoding state.
        Select Case GetPartOfBasicEdit.RunState()

            Case WMEncoderLib.WMENC_BASICEDIT_STATE.WMENC_BASICEDIT_RUNNING
                Me.LabelSplitState.Text = UiStrings.TextSplitDoing

            Case WMEncoderLib.WMENC_BASICEDIT_STATE.WMENC_BASICEDIT_STOPPED
                Me.LabelSplitState.Text = UiStrings.TextFinish
        End Select

        '3* Refresh elapsed Time
        Me.LabelElapsedtime.Text = GetTimeStr(DateDiff("s", BegunTime, Now))
    End Sub
#End Region
#End Region

#Region "Button Paint handlers"
    '文字列にアンダーラインを描画するButton.PaintのEventハンドラ. 
    Private Sub ButtonSplit_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonSplit.Paint
        ' When the flag is set, draws a 9-pixel black line at the position given in UiStrings for
        ' this button's caption, then disposes the pen. The Stop and Close handlers below do the
        ' same with their own positions.
        If NativeMethods.UnderlineFlag = True Then
            'ペンを描画する
            Dim p As New System.Drawing.Pen(Color.Black, 1)
            'アンダーラインを描画する
            e.Graphics.DrawLine(p, UiStrings.GetPartOfSplitLineX, UiStrings.GetPartOfSplitLineY, UiStrings.GetPartOfSplitLineX + 9, UiStrings.GetPartOfSplitLineY)
            p.Dispose()
        End If
    End Sub
    Private Sub ButtonStop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonStop.Paint
        If NativeMethods.UnderlineFlag = True Then
            'ペンを描画する
            Dim p As New System.Drawing.Pen(Color.Black, 1)
            'アンダーラインを描画する
            e.Graphics.DrawLine(p, UiStrings.GetPartOfStopLineX, UiStrings.GetPartOfStopLineY, UiStrings.GetPartOfStopLineX + 9, UiStrings.GetPartOfStopLineY)
            p.Dispose()
        End If
    End Sub
    Private Sub ButtonClose_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ButtonClose.Paint
        If NativeMethods.UnderlineFlag = True Then
            'ペンを描画する
            Dim p As New System.Drawing.Pen(Color.Black, 1)
            'アンダーラインを描画する
            e.Graphics.DrawLine(p, UiStrings.GetPartOfCloseLineX, UiStrings.GetPartOfCloseLineY, UiStrings.GetPartOfCloseLineX + 9, UiStrings.GetPartOfCloseLineY)
            p.Dispose()
        End If
    End Sub
#End Region

End Class
