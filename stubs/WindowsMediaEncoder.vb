' Stands in for Windows Media Encoder's type libraries WMEncoderLib and WMPREVIEWLib, which can't be had here.
' This is a plain stand-in for the encoder and its capture devices, not an encoder: WMEncoder "records"
' silence as a WAV file (PCM, 8 kHz mono 16-bit) that grows while it runs, WMEncBasicEdit cuts a time range
' out of such a WAV file, and WMEncDataView accepts a window handle and renders nothing.
' Only the members the program calls are here; the other types exist because the program names them.

Namespace WMEncoderLib

    ''' <summary>
    ''' Only two states exist here; the real enum also has starting, paused, stopping and other
    ''' transitional states, which this stub never reports.
    ''' </summary>
    Public Enum WMENC_ENCODER_STATE
        WMENC_ENCODER_RUNNING = 2
        WMENC_ENCODER_STOPPED = 5
    End Enum

    Public Enum WMENC_SOURCE_TYPE
        WMENC_AUDIO = 1
        WMENC_VIDEO = 2
    End Enum

    Public Enum WMENC_BASICEDIT_STATE
        WMENC_BASICEDIT_RUNNING = 1
        WMENC_BASICEDIT_STOPPED = 2
    End Enum

    ' Types the program only names as field types.
    Public Interface IWMEncSourceGroupCollection : End Interface
    Public Interface IWMEncSourceGroup2 : End Interface
    Public Interface IWMEncAudioSource : End Interface
    Public Interface IWMEncProfileCollection : End Interface
    Public Interface IWMEncProfile : End Interface
    Public Interface IWMEncAudienceObj : End Interface
    Public Interface IWMEncDataViewCollection : End Interface
    Public Class WMEncProfile2 : End Class
    Public Class WMEncProfileManager : End Class

    Public Interface IWMEncVideoSource2
        Property CroppingTopMargin As Integer
        Property CroppingBottomMargin As Integer
        Property CroppingLeftMargin As Integer
        Property CroppingRightMargin As Integer
        Property Height As Integer
        Property Width As Integer
    End Interface

    ''' <summary>A video source that only keeps its crop margins and its frame size (320x240 unless set).</summary>
    Public Class WMEncVideoSource
        Implements IWMEncVideoSource2
        Public Property CroppingTopMargin As Integer Implements IWMEncVideoSource2.CroppingTopMargin
        Public Property CroppingBottomMargin As Integer Implements IWMEncVideoSource2.CroppingBottomMargin
        Public Property CroppingLeftMargin As Integer Implements IWMEncVideoSource2.CroppingLeftMargin
        Public Property CroppingRightMargin As Integer Implements IWMEncVideoSource2.CroppingRightMargin
        Public Property Height As Integer = 240 Implements IWMEncVideoSource2.Height
        Public Property Width As Integer = 320 Implements IWMEncVideoSource2.Width
    End Class

    Public Interface IWMEncFile
        Property LocalFileName As String
    End Interface

    Public Class WMEncFile
        Implements IWMEncFile
        Public Property LocalFileName As String = "" Implements IWMEncFile.LocalFileName
    End Class

    Public Interface IWMEncPluginInfo
        ReadOnly Property SchemeType As String
        ReadOnly Property Resources As Boolean
        ReadOnly Property MediaType As WMENC_SOURCE_TYPE
        ReadOnly Property Count As Integer
        Function Item(ByVal index As Integer) As String
    End Interface

    ''' <summary>A source plug-in offering a fixed list of stand-in device names.</summary>
    Public Class WMEncPluginInfo
        Implements IWMEncPluginInfo
        Private ReadOnly m_devices As String()
        Public Sub New(ByVal schemeType As String, ByVal mediaType As WMENC_SOURCE_TYPE, ByVal ParamArray devices As String())
            Me.SchemeType = schemeType : Me.MediaType = mediaType : m_devices = devices
        End Sub
        Public ReadOnly Property SchemeType As String Implements IWMEncPluginInfo.SchemeType
        Public ReadOnly Property MediaType As WMENC_SOURCE_TYPE Implements IWMEncPluginInfo.MediaType
        Public ReadOnly Property Resources As Boolean Implements IWMEncPluginInfo.Resources
            Get
                Return m_devices.Length > 0
            End Get
        End Property
        Public ReadOnly Property Count As Integer Implements IWMEncPluginInfo.Count
            Get
                Return m_devices.Length
            End Get
        End Property
        Public Function Item(ByVal index As Integer) As String Implements IWMEncPluginInfo.Item
            Return m_devices(index)
        End Function
    End Class

    Public Interface IWMEncSourcePluginInfoManager
        ReadOnly Property Count As Integer
        Function Item(ByVal index As Integer) As IWMEncPluginInfo
    End Interface

    Public Interface IWMEncDeviceControlPluginInfoManager
        ReadOnly Property Count As Integer
    End Interface

    ''' <summary>Lists the two stand-in plug-ins: one audio capture device and one video capture device.</summary>
    Public Class WMEncPluginInfoManager
        Implements IWMEncSourcePluginInfoManager, IWMEncDeviceControlPluginInfoManager
        Private ReadOnly m_plugins As IWMEncPluginInfo()
        Public Sub New(ByVal ParamArray plugins As IWMEncPluginInfo())
            m_plugins = plugins
        End Sub
        Public ReadOnly Property Count As Integer Implements IWMEncSourcePluginInfoManager.Count, IWMEncDeviceControlPluginInfoManager.Count
            Get
                Return m_plugins.Length
            End Get
        End Property
        Public Function Item(ByVal index As Integer) As IWMEncPluginInfo Implements IWMEncSourcePluginInfoManager.Item
            Return m_plugins(index)
        End Function
    End Class

    ''' <summary>
    ''' Start creates File.LocalFileName (and its folder) as a PCM WAV file and, while running, appends
    ''' silence once a second so the data length follows the time recorded. Stop brings the file up to
    ''' date and leaves a finished WAV file. An empty LocalFileName runs without writing a file.
    ''' </summary>
    Public Class WMEncoder
        Private Const SampleRate As Integer = 8000, BlockAlign As Integer = 2
        Private ReadOnly m_file As New WMEncFile
        Private ReadOnly m_lock As New Object
        Private ReadOnly m_clock As New Diagnostics.Stopwatch
        Private m_state As WMENC_ENCODER_STATE = WMENC_ENCODER_STATE.WMENC_ENCODER_STOPPED
        Private m_path As String
        Private m_written As Long
        Private m_timer As Threading.Timer

        Public ReadOnly Property SourcePluginInfoManager As IWMEncSourcePluginInfoManager
            Get
                ' Each read builds a new manager with these two fixed device names, instead of
                ' listing the source plug-ins and capture devices installed on the machine as the
                ' real encoder does.
                Return New WMEncPluginInfoManager(
                    New WMEncPluginInfo("{3b21eacd-02fe-11d2-aae1-00805fc2ed9d}", WMENC_SOURCE_TYPE.WMENC_AUDIO, "Stand-in Audio Device"),
                    New WMEncPluginInfo("device", WMENC_SOURCE_TYPE.WMENC_VIDEO, "Stand-in Video Device"))
            End Get
        End Property

        Public ReadOnly Property DeviceControlPluginInfoManager As IWMEncDeviceControlPluginInfoManager
            Get
                ' Always empty here, whereas the real manager lists the installed device-control
                ' plug-ins.
                Return New WMEncPluginInfoManager()
            End Get
        End Property

        Public ReadOnly Property File As IWMEncFile
            Get
                Return m_file
            End Get
        End Property

        Public ReadOnly Property RunState As WMENC_ENCODER_STATE
            Get
                Return m_state
            End Get
        End Property

        ''' <summary>
        ''' Empty here; the real encoder does its setup work in this call so that a later Start
        ''' begins sooner.
        ''' </summary>
        Public Sub PrepareToEncode(ByVal prepare As Boolean)
        End Sub

        ''' <summary>
        ''' The state becomes RUNNING before Start returns, without the starting state the real
        ''' encoder passes through, and the output is WAV silence rather than Windows Media content.
        ''' </summary>
        Public Sub Start()
            SyncLock m_lock
                If m_state = WMENC_ENCODER_STATE.WMENC_ENCODER_RUNNING Then Return
                m_clock.Reset() : m_written = 0 : m_path = Nothing
                If Not String.IsNullOrEmpty(m_file.LocalFileName) Then
                    Dim path As String = IO.Path.GetFullPath(m_file.LocalFileName)
                    Dim folder As String = IO.Path.GetDirectoryName(path)
                    If Not String.IsNullOrEmpty(folder) Then Directory.CreateDirectory(folder)
                    Using fs As New FileStream(path, FileMode.Create, FileAccess.Write, FileShare.ReadWrite Or FileShare.Delete)
                        Dim header As Byte() = Wave.Header(Wave.Pcm(1, SampleRate, 16), 0)
                        fs.Write(header, 0, header.Length)
                    End Using
                    m_path = path
                End If
                m_clock.Start()
                m_state = WMENC_ENCODER_STATE.WMENC_ENCODER_RUNNING
                If m_timer Is Nothing Then m_timer = New Threading.Timer(AddressOf OnTick, Nothing, 1000, 1000)
            End SyncLock
        End Sub

        ''' <summary>
        ''' Likewise ends in STOPPED at once, without the stopping state the real encoder reports
        ''' first.
        ''' </summary>
        Public Sub [Stop]()
            SyncLock m_lock
                If m_state = WMENC_ENCODER_STATE.WMENC_ENCODER_STOPPED Then Return
                m_clock.Stop()
                If m_timer IsNot Nothing Then m_timer.Dispose() : m_timer = Nothing
                Flush()
                m_state = WMENC_ENCODER_STATE.WMENC_ENCODER_STOPPED
            End SyncLock
        End Sub

        Private Sub OnTick(ByVal state As Object)
            SyncLock m_lock
                If m_state <> WMENC_ENCODER_STATE.WMENC_ENCODER_RUNNING Then Return
                Try
                    Flush()
                Catch ex As IOException
                    ' The file may be briefly locked by a reader; the next tick catches up.
                Catch ex As UnauthorizedAccessException
                End Try
            End SyncLock
        End Sub

        ' Appends the silence owed for the time recorded so far and rewrites the header sizes.
        Private Sub Flush()
            If m_path Is Nothing Then Return
            Dim target As Long = CLng(Math.Floor(m_clock.Elapsed.TotalSeconds * SampleRate)) * BlockAlign
            If target <= m_written AndAlso IO.File.Exists(m_path) Then Return
            Dim header As Byte() = Wave.Header(Wave.Pcm(1, SampleRate, 16), target)
            Using fs As New FileStream(m_path, FileMode.OpenOrCreate, FileAccess.Write, FileShare.ReadWrite Or FileShare.Delete)
                If fs.Length < header.Length + m_written Then m_written = Math.Max(0, fs.Length - header.Length)
                fs.Position = header.Length + m_written
                Dim zeros(16383) As Byte
                While m_written < target
                    Dim n As Integer = CInt(Math.Min(zeros.Length, target - m_written))
                    fs.Write(zeros, 0, n)
                    m_written += n
                End While
                fs.Position = 0
                fs.Write(header, 0, header.Length)
            End Using
        End Sub
    End Class

    ''' <summary>
    ''' Start writes the part of the source WAV file (MediaFile) from MarkIn to MarkOut (milliseconds) to
    ''' OutputFile as a WAV file, then raises OnStateChange(RUNNING) and OnStateChange(STOPPED), posted to
    ''' the caller's synchronization context (raised at once if there is none). Index is accepted and ignored.
    ''' </summary>
    Public Class WMEncBasicEdit
        Public Event OnStateChange(ByVal enumState As WMENC_BASICEDIT_STATE)
        Public Property MediaFile As String = ""
        Public Property OutputFile As String = ""
        ''' <summary>
        ''' In the real editor this asks for the output file to be indexed for seeking.
        ''' </summary>
        Public Property Index As Boolean
        Public Property MarkIn As Decimal
        Public Property MarkOut As Decimal
        Private m_state As WMENC_BASICEDIT_STATE = WMENC_BASICEDIT_STATE.WMENC_BASICEDIT_STOPPED
        Private m_progress As Integer

        ''' <summary>Length of MediaFile in milliseconds; 0 if it is not a readable WAV file.</summary>
        Public ReadOnly Property Duration As Decimal
            Get
                Dim info As Wave = Wave.Read(MediaFile)
                If info Is Nothing OrElse info.ByteRate <= 0 Then Return 0D
                Return Decimal.Round(CDec(info.DataLength) * 1000D / info.ByteRate)
            End Get
        End Property

        Public ReadOnly Property ProgressPercent As Integer
            Get
                Return m_progress
            End Get
        End Property

        Public ReadOnly Property RunState As WMENC_BASICEDIT_STATE
            Get
                Return m_state
            End Get
        End Property

        ''' <summary>
        ''' The whole cut is done before Start returns, while the real editor works in the
        ''' background, so ProgressPercent here is already 100 when Start returns and only the state
        ''' events arrive later.
        ''' </summary>
        Public Sub Start()
            ' Only WAV sources are accepted here and anything else throws, while the real editor
            ' cuts Windows Media files.
            Dim info As Wave = Wave.Read(MediaFile)
            If info Is Nothing OrElse info.ByteRate <= 0 OrElse info.BlockAlign <= 0 Then
                Throw New InvalidDataException("Not a readable WAV file: " & MediaFile)
            End If
            m_progress = 0
            Dim first As Long = ToOffset(info, MarkIn)
            Dim last As Long = If(MarkOut <= 0D, info.DataLength, ToOffset(info, MarkOut))
            Dim length As Long = Math.Max(0L, last - first)
            Dim folder As String = IO.Path.GetDirectoryName(IO.Path.GetFullPath(OutputFile))
            If Not String.IsNullOrEmpty(folder) Then Directory.CreateDirectory(folder)
            Using src As New FileStream(MediaFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite Or FileShare.Delete),
                  dst As New FileStream(OutputFile, FileMode.Create, FileAccess.Write)
                Dim header As Byte() = Wave.Header(info.Format, length)
                dst.Write(header, 0, header.Length)
                src.Position = info.DataOffset + first
                Dim buffer(65535) As Byte, done As Long = 0
                While done < length
                    Dim n As Integer = src.Read(buffer, 0, CInt(Math.Min(buffer.Length, length - done)))
                    If n <= 0 Then Exit While
                    dst.Write(buffer, 0, n)
                    done += n
                    m_progress = CInt(done * 100 \ length)
                End While
                If done < length Then dst.Write(New Byte(CInt(length - done) - 1) {}, 0, CInt(length - done))
                If length Mod 2 = 1 Then dst.WriteByte(0)
            End Using
            m_progress = 100
            m_state = WMENC_BASICEDIT_STATE.WMENC_BASICEDIT_RUNNING
            Dim context As Threading.SynchronizationContext = Threading.SynchronizationContext.Current
            If context Is Nothing Then
                RaiseEvent OnStateChange(WMENC_BASICEDIT_STATE.WMENC_BASICEDIT_RUNNING)
                Finish(Nothing)
            Else
                context.Post(AddressOf Running, Nothing)
                context.Post(AddressOf Finish, Nothing)
            End If
        End Sub

        Public Sub [Stop]()
            Finish(Nothing)
        End Sub

        Private Sub Running(ByVal state As Object)
            If m_state = WMENC_BASICEDIT_STATE.WMENC_BASICEDIT_RUNNING Then RaiseEvent OnStateChange(WMENC_BASICEDIT_STATE.WMENC_BASICEDIT_RUNNING)
        End Sub

        ' Raises STOPPED once per run: whichever of Stop and the posted completion comes first.
        Private Sub Finish(ByVal state As Object)
            If m_state = WMENC_BASICEDIT_STATE.WMENC_BASICEDIT_STOPPED Then Return
            m_state = WMENC_BASICEDIT_STATE.WMENC_BASICEDIT_STOPPED
            RaiseEvent OnStateChange(WMENC_BASICEDIT_STATE.WMENC_BASICEDIT_STOPPED)
        End Sub

        Private Shared Function ToOffset(ByVal info As Wave, ByVal ms As Decimal) As Long
            Dim blocks As Decimal = Decimal.Floor(Math.Max(0D, ms) * info.ByteRate / 1000D / info.BlockAlign)
            Return Math.Min(info.DataLength, CLng(blocks) * info.BlockAlign)
        End Function
    End Class

    ''' <summary>The fmt chunk and data position of a RIFF WAVE file, and the header writer.</summary>
    Friend Class Wave
        Public Format As Byte()
        Public DataOffset As Long
        Public DataLength As Long
        Public ReadOnly Property ByteRate As Integer
            Get
                Return BitConverter.ToInt32(Format, 8)
            End Get
        End Property
        Public ReadOnly Property BlockAlign As Integer
            Get
                Return BitConverter.ToInt16(Format, 12)
            End Get
        End Property

        Public Shared Function Pcm(ByVal channels As Short, ByVal rate As Integer, ByVal bits As Short) As Byte()
            Dim align As Short = CShort(channels * bits \ 8)
            Dim ms As New MemoryStream
            Using w As New BinaryWriter(ms)
                w.Write(CShort(1)) : w.Write(channels) : w.Write(rate) : w.Write(rate * align) : w.Write(align) : w.Write(bits)
            End Using
            Return ms.ToArray()
        End Function

        Public Shared Function Header(ByVal format As Byte(), ByVal dataLength As Long) As Byte()
            Dim ms As New MemoryStream
            Using w As New BinaryWriter(ms, Text.Encoding.ASCII)
                w.Write("RIFF".ToCharArray()) : w.Write(CUInt(4 + 8 + format.Length + 8 + dataLength + (dataLength Mod 2)))
                w.Write("WAVEfmt ".ToCharArray()) : w.Write(format.Length) : w.Write(format)
                w.Write("data".ToCharArray()) : w.Write(CUInt(dataLength))
            End Using
            Return ms.ToArray()
        End Function

        ''' <summary>Reads the chunk layout of a WAV file; Nothing if the file is missing or not WAV.</summary>
        Public Shared Function Read(ByVal path As String) As Wave
            Try
                If String.IsNullOrEmpty(path) OrElse Not IO.File.Exists(path) Then Return Nothing
                Using fs As New FileStream(path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite Or FileShare.Delete),
                      r As New BinaryReader(fs, Text.Encoding.ASCII)
                    If New String(r.ReadChars(4)) <> "RIFF" Then Return Nothing
                    r.ReadUInt32()
                    If New String(r.ReadChars(4)) <> "WAVE" Then Return Nothing
                    Dim result As New Wave
                    While fs.Position + 8 <= fs.Length
                        Dim id As New String(r.ReadChars(4))
                        Dim size As Long = r.ReadUInt32()
                        If id = "fmt " Then
                            If size > 1024 Then Return Nothing
                            result.Format = r.ReadBytes(CInt(size))
                        ElseIf id = "data" Then
                            result.DataOffset = fs.Position
                            result.DataLength = Math.Min(size, fs.Length - fs.Position)
                            Exit While
                        Else
                            fs.Position += size
                        End If
                        If size Mod 2 = 1 Then fs.Position += 1
                    End While
                    If result.Format Is Nothing OrElse result.Format.Length < 16 OrElse result.DataOffset = 0 Then Return Nothing
                    Return result
                End Using
            Catch ex As IOException
                Return Nothing
            Catch ex As UnauthorizedAccessException
                Return Nothing
            End Try
        End Function
    End Class

End Namespace

Namespace WMPREVIEWLib

    ''' <summary>A preview view that accepts the window handle to draw in and renders nothing.</summary>
    Public Class WMEncDataView
        Public Sub SetViewProperties(ByVal lStreamCookie As Integer, ByVal hWnd As Integer)
        End Sub

        Public Sub StartView(ByVal lStreamCookie As Integer)
        End Sub

        Public Sub StopView(ByVal lStreamCookie As Integer)
        End Sub
    End Class

End Namespace
