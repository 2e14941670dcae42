' Starts a screen recording cropped to the video inside the media player control, and wraps
' another start routine in a retry loop. StartCroppedRecording turns the player's screen rectangle
' and the video size into crop margins for the encoder and into mouse bounds kept in shared
' NativeMethods fields. It names the output file from the current time, starts the encoder, and
' may launch a helper program with those bounds. It then waits for the file to exist and selects
' it in the file list. StartRec_AS_Pre copies the overlay form's bounds, closes the overlay and
' calls StartRec_AS until it returns 0.
Imports System.Threading
Imports System.Text
Imports System.IO
Imports System.Runtime.InteropServices

Partial Public Class MainForm
   Inherits System.Windows.Forms.Form

#Region "开始录像"

   ''' <summary>
   ''' 开始录像
   ''' </summary>
   Private Function StartCroppedRecording() As Long
      On Error GoTo DoErr

      Dim clientRect As New Rectangle(PointToScreen(Me.AxWindowsMediaPlayer1.Location), Me.AxWindowsMediaPlayer1.Size)
      ' Centres the recorded area inside the player, using _videoHeight as the height to keep. For
      ' example, a player height of 480 and _videoHeight of 360 add 60 to the top edge.
      Dim topMargin As Integer = clientRect.Top + CInt((AxWindowsMediaPlayer1.Height - _videoHeight) / 2) '防止视频拉伸变形

      ' The bottom margin is the gap below the player plus the centring offset. With a 1080-pixel
      ' screen, a player bottom at 700 and heights of 480 and 360, it is 380 + 60 = 440.
      Dim bottomMargin As Integer = Screen.PrimaryScreen.Bounds.Height - clientRect.Bottom + CInt((AxWindowsMediaPlayer1.Height - _videoHeight) / 2)

      Dim leftMargin As Integer = clientRect.Left + CInt((AxWindowsMediaPlayer1.Width - _videoWidth) / 2)

      Dim rightMargin As Integer = Screen.PrimaryScreen.Bounds.Width - clientRect.Right + CInt((AxWindowsMediaPlayer1.Width - _videoWidth) / 2)

      ' The mouse bounds go 16 pixels past the video's left edge and 28 past its top, but only 2
      ' past its right and bottom edges.
      NativeMethods.MouseAreaLeft = leftMargin - 16
      NativeMethods.MouseAreaRight = leftMargin + _videoWidth + 2
      NativeMethods.MouseAreaCenterX = leftMargin + CInt(_videoWidth / 2)
      NativeMethods.MouseAreaTop = topMargin - 28
      NativeMethods.MouseAreaBottom = topMargin + _videoHeight + 2
      NativeMethods.MouseAreaCenterY = topMargin + CInt(_videoHeight / 2)

      ' Each odd margin is lowered by one, so 61 becomes 60. The mouse bounds above were taken
      ' before this and keep the unrounded values.
      If bottomMargin Mod 2 <> 0 Then
         bottomMargin -= 1
      End If
      If topMargin Mod 2 <> 0 Then
         topMargin -= 1
      End If

      If leftMargin Mod 2 <> 0 Then
         leftMargin -= 1
      End If
      If rightMargin Mod 2 <> 0 Then
         rightMargin -= 1
      End If

      EncoderState.VideoSource3.CroppingBottomMargin = bottomMargin
      EncoderState.VideoSource3.CroppingTopMargin = topMargin
      EncoderState.VideoSource3.CroppingLeftMargin = leftMargin
      EncoderState.VideoSource3.CroppingRightMargin = rightMargin

      EncoderState.OutputFile3 = EncoderState.Encoder3.File

      Dim yy, MM, dd, HH, mi, ss As String
      ' Every part comes from the same instant.
      Dim startTime As Date = Now
      yy = ZeroPad(Year(startTime), 2)
      MM = ZeroPad(Month(startTime), 2)
      dd = ZeroPad(DateAndTime.Day(startTime), 2)
      HH = ZeroPad(Hour(startTime), 2)
      mi = ZeroPad(Minute(startTime), 2)
      ss = ZeroPad(Second(startTime), 2)

      Dim fileName As String = yy & MM & dd & HH & mi & ss & StringResolver.GetString(2131689747) '新的文件
      NativeMethods.RecFileName = NativeMethods.Display.RecordFolder & StringResolver.GetString(2131697972) & fileName

      EncoderState.OutputFile3.LocalFileName = NativeMethods.RecFileName

      '开始录像
      EncoderState.Encoder3.PrepareToEncode(True)
      EncoderState.Encoder3.Start()
      If NativeMethods.Options.RestrictMouseArea = True Then

         Dim DelimCoords As String
         ' Each coordinate gets the resolved prefix and keeps only its last five characters, so
         ' each field is five wide. If a string is shorter than five, Substring throws and the
         ' error goes to DoErr.
         DelimCoords = StringResolver.GetString(2131693280) & _
            (StringResolver.GetString(2131693267) & NativeMethods.MouseAreaLeft).Substring((StringResolver.GetString(2131693267) & NativeMethods.MouseAreaLeft).Length - 5, 5) & _
            (StringResolver.GetString(2131693267) & NativeMethods.MouseAreaTop).Substring((StringResolver.GetString(2131693267) & NativeMethods.MouseAreaTop).Length - 5, 5) & _
            (StringResolver.GetString(2131693267) & NativeMethods.MouseAreaRight).Substring((StringResolver.GetString(2131693267) & NativeMethods.MouseAreaRight).Length - 5, 5) & _
            (StringResolver.GetString(2131693267) & NativeMethods.MouseAreaBottom).Substring((StringResolver.GetString(2131693267) & NativeMethods.MouseAreaBottom).Length - 5, 5)

         ' The timer is enabled even when the helper program below is absent.
         TimerRestricMouse.Enabled = True

         If System.IO.File.Exists(NativeMethods.AppInfo.AppPath & StringResolver.GetString(2131693263)) Then
            _restrictMouseProcess = New Process()
            _restrictMouseProcess.StartInfo.FileName = NativeMethods.AppInfo.AppPath & StringResolver.GetString(2131693263)
            _restrictMouseProcess.StartInfo.Arguments = DelimCoords

            StartRestrictMouseProcess()

         End If
      End If
      ApplyRecordingState(2)
      TimerRecFileSize.Enabled = True

      ' DoEvents keeps the form and its timers running. This loop has no other exit, so the method
      ' returns only once the encoder's file exists.
      While True
         If System.IO.File.Exists(EncoderState.OutputFile3.LocalFileName) Then
            Exit While
         End If
         System.Windows.Forms.Application.DoEvents()
      End While

      FileListBoxRecFileList.Refresh()

      '设置选中项
      ' An empty list would take the UInt16 counter to -1, an overflow that NudgeWindowUntilReady would retry.
      If FileListBoxRecFileList.Items.Count > 0 Then
         ' Items are selected one at a time until one's FileName matches. If none matches, the
         ' last item stays selected.
         For m As UInt16 = 0 To FileListBoxRecFileList.Items.Count - 1
            FileListBoxRecFileList.SelectedIndex = m

            If FileListBoxRecFileList.FileName = fileName Then
               Exit For
            End If

         Next m
      End If

      ' A result of 0 means success. DoErr returns the error number, which is nonzero.
      Return 0
DoErr:
      Return Err.Number
   End Function
   ''' <summary>
   ''' 开始录像前
   ''' </summary>
   Public Sub StartRec_AS_Pre()
      On Error GoTo GOER

      ' With no encoder inputs, the user is asked whether to open the download address, and
      ' nothing is recorded.
      If EncoderState.InputCount = 0 Then
         If MessageBox.Show(UiStrings.DriverMissingMessage, _
          NativeMethods.AppInfo.Title, _
          MessageBoxButtons.YesNo, _
          MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            System.Diagnostics.Process.Start(UiStrings.DriverDownloadUrl)
         End If
         Return
      End If

      ' The area is read from the overlay before Close, so the bounds the user set are kept.
      NativeMethods.RecScreenArea.Top = My.Forms.RecScreenOverlayForm.Top
      NativeMethods.RecScreenArea.Left = My.Forms.RecScreenOverlayForm.Left
      NativeMethods.RecScreenArea.Height = My.Forms.RecScreenOverlayForm.Height
      NativeMethods.RecScreenArea.Width = My.Forms.RecScreenOverlayForm.Width

      My.Forms.RecScreenOverlayForm.Close()
      Dim R As Long
      Dim retryCount As UInt32
      retryCount = 0
Starting:
      R = 0

      R = StartRec_AS(NativeMethods.RecScreenArea.Top, NativeMethods.RecScreenArea.Left, NativeMethods.RecScreenArea.Height, NativeMethods.RecScreenArea.Width)
      If R = 0 Then
         Return
      End If

' A nonzero result or any error lands here and restarts the attempt, 20 times at most.
GOER:
      ' The file-size timer is stopped before each retry.
      TimerRecFileSize.Enabled = False

      NudgeRecordArea(StringResolver.GetString(2131693289), String.Empty)

      ' The label shows the count before the increment, so the first failure shows 0. After 21
      ' failed calls the count reaches 21 and the sub returns.
      Label1.Text = retryCount
      retryCount += 1
      If retryCount > 20 Then Return

      GoTo Starting

   End Sub
#End Region
End Class
