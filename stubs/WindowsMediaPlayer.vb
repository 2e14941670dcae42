' Stands in for the Windows Media Player ActiveX control (AxWMPLib.AxWindowsMediaPlayer) and the
' WMPLib types it hands out, which can't be had here. This is a plain stand-in that keeps the state
' the program's code reads (URL, play state, status text, position, volume, rate, current media).
' It renders nothing: the control is only a black area, and positions advance on a clock.

Namespace WMPLib

    Public Enum WMPPlayState
        wmppsUndefined = 0
        wmppsStopped = 1
        wmppsPaused = 2
        wmppsPlaying = 3
        wmppsScanForward = 4
        wmppsScanReverse = 5
        wmppsBuffering = 6
        wmppsWaiting = 7
        wmppsMediaEnded = 8
        wmppsTransitioning = 9
        wmppsReady = 10
        wmppsReconnecting = 11
    End Enum

    ''' <summary>The loaded media. Nothing is decoded; a stream's picture size is the player control's.</summary>
    Public Class IWMPMedia
        Friend Sub New(duration As Double)
            Me.duration = duration
        End Sub

        ''' <summary>Seconds; 0 for a live stream or when the length is unknown.</summary>
        Public ReadOnly Property duration As Double
        ''' <summary>
        ''' A file is a WAV (no picture): 0. A stream is shown in the player control, so its picture
        ''' is taken as the control's size, the area the program records from.
        ''' </summary>
        Public ReadOnly Property imageSourceWidth As Integer
            Get
                Return If(Area Is Nothing, 0, Area.Width)
            End Get
        End Property
        Public ReadOnly Property imageSourceHeight As Integer
            Get
                Return If(Area Is Nothing, 0, Area.Height)
            End Get
        End Property
        ''' <summary>The player control a stream plays in; Nothing for a file.</summary>
        Friend Area As Control

        ''' <summary>Nothing is decoded, so no attribute is known: an empty string.</summary>
        Public Function getItemInfo(attribute As String) As String
            Return String.Empty
        End Function
    End Class

    Public Class IWMPSettings
        Private _volume As Integer = 50
        Private _rate As Double = 1
        Friend Owner As AxWMPLib.AxWindowsMediaPlayer

        ''' <summary>0..100; values outside are clamped.</summary>
        Public Property volume As Integer
            Get
                Return _volume
            End Get
            Set(value As Integer)
                _volume = Math.Max(0, Math.Min(100, value))
            End Set
        End Property

        ''' <summary>Playback speed; 1 is normal. Changing it while playing keeps the position.</summary>
        Public Property rate As Double
            Get
                Return _rate
            End Get
            Set(value As Double)
                _rate = value
                If Owner Is Nothing Then Return
                Owner.CheckEnd()
                If Owner.State = WMPPlayState.wmppsPlaying Then Owner.Go(WMPPlayState.wmppsPlaying, "Playing")
            End Set
        End Property
    End Class

    ''' <summary>Transport controls. Scanning needs a known length, so a live stream ignores it.</summary>
    Public Class IWMPControls
        Private ReadOnly _p As AxWMPLib.AxWindowsMediaPlayer

        Friend Sub New(owner As AxWMPLib.AxWindowsMediaPlayer)
            _p = owner
        End Sub

        ''' <summary>Starts or resumes; after the end or a stop it starts again from 0.</summary>
        Public Sub play()
            If Not _p.Loaded OrElse _p.playState = WMPPlayState.wmppsPlaying Then Return
            Dim restart As Boolean = _p.State = WMPPlayState.wmppsMediaEnded OrElse _p.State = WMPPlayState.wmppsStopped
            _p.Go(WMPPlayState.wmppsPlaying, "Playing", If(restart, 0, -1))
        End Sub

        Public Sub pause()
            _p.CheckEnd()
            If _p.Loaded AndAlso _p.Moving Then _p.Go(WMPPlayState.wmppsPaused, "Paused")
        End Sub

        Public Sub fastForward()
            Scan(WMPPlayState.wmppsScanForward, "Fast forward")
        End Sub

        Public Sub fastReverse()
            Scan(WMPPlayState.wmppsScanReverse, "Fast reverse")
        End Sub

        Private Sub Scan(state As WMPPlayState, text As String)
            If _p.Loaded AndAlso _p.currentMedia.duration > 0 AndAlso _p.playState <> WMPPlayState.wmppsMediaEnded Then _p.Go(state, text)
        End Sub

        ''' <summary>Seconds from the start. Setting it seeks (files only; after the end it pauses there).</summary>
        Public Property currentPosition As Double
            Get
                _p.CheckEnd()
                Return _p.Position()
            End Get
            Set(value As Double)
                Dim length As Double = _p.currentMedia.duration
                If Not _p.Loaded OrElse length <= 0 Then Return
                Dim state As WMPPlayState = _p.playState
                If state = WMPPlayState.wmppsMediaEnded Then state = WMPPlayState.wmppsPaused
                _p.Go(state, If(state = WMPPlayState.wmppsPaused, "Paused", _p.status), Math.Max(0, Math.Min(length, value)))
            End Set
        End Property
    End Class

End Namespace

Namespace AxWMPLib

    ''' <summary>
    ''' A plain Control (an AxHost can't be shown under Mono) that keeps the player's state.
    ''' Positions are computed from a Stopwatch; reaching the end is noticed when the state or
    ''' position is read. Events are raised synchronously on the caller's thread.
    ''' </summary>
    Public Class AxWindowsMediaPlayer
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Private Const ScanSpeed As Double = 5
        Private ReadOnly _clock As New Stopwatch()
        Private _media As New WMPLib.IWMPMedia(0)
        Private _url As String = String.Empty
        Private _failed As Boolean
        Private _status As String = String.Empty
        Private _basePos As Double
        Private _speed As Double
        Friend Loaded As Boolean
        Friend State As WMPLib.WMPPlayState = WMPLib.WMPPlayState.wmppsUndefined

        Public Event StatusChange As EventHandler

        Public Sub New()
            Ctlcontrols = New WMPLib.IWMPControls(Me)
            settings = New WMPLib.IWMPSettings With {.Owner = Me}
            BackColor = System.Drawing.Color.Black
        End Sub

        ''' <summary>Designer state of the real control; ignored.</summary>
        Public Property OcxState As AxHost.State
        Public ReadOnly Property Ctlcontrols As WMPLib.IWMPControls
        Public ReadOnly Property settings As WMPLib.IWMPSettings

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        ''' <summary>Never Nothing: an empty media object when nothing is loaded.</summary>
        Public ReadOnly Property currentMedia As WMPLib.IWMPMedia
            Get
                Return _media
            End Get
        End Property

        Public ReadOnly Property playState As WMPLib.WMPPlayState
            Get
                CheckEnd()
                Return State
            End Get
        End Property

        Public ReadOnly Property status As String
            Get
                CheckEnd()
                Return _status
            End Get
        End Property

        ''' <summary>
        ''' Setting opens the file or stream and starts playing. A scheme other than file: means a
        ''' live stream (duration 0); a local path that doesn't exist leaves the player stopped.
        ''' </summary>
        Public Property URL As String
            Get
                Return _url
            End Get
            Set(value As String)
                Unload()
                _url = If(value, String.Empty).Trim()
                If _url.Length = 0 Then
                    SetState(WMPLib.WMPPlayState.wmppsStopped, String.Empty)
                    Return
                End If
                Dim uri As Uri = Nothing
                Dim path As String = _url
                If _url.Contains("://") AndAlso Uri.TryCreate(_url, UriKind.Absolute, uri) Then
                    If Not uri.IsFile Then
                        _media = New WMPLib.IWMPMedia(0) With {.Area = Me}
                        Open("Connecting to " & _url)
                        Return
                    End If
                    path = uri.LocalPath
                End If
                If Not File.Exists(path) Then
                    _failed = True
                    SetState(WMPLib.WMPPlayState.wmppsStopped, "File not found: " & path)
                    Return
                End If
                ' A WAV file's length is its data size over its byte rate; anything else has none.
                Dim wave As WMEncoderLib.Wave = WMEncoderLib.Wave.Read(path)
                _media = New WMPLib.IWMPMedia(If(wave Is Nothing OrElse wave.ByteRate <= 0, 0, wave.DataLength / wave.ByteRate))
                Open("Opening " & path)
            End Set
        End Property

        ''' <summary>Stops and unloads; the state becomes wmppsUndefined. A load failure's text stays.</summary>
        Public Sub close()
            Dim keep As Boolean = _failed
            Unload()
            _url = String.Empty
            SetState(WMPLib.WMPPlayState.wmppsUndefined, If(keep, _status, String.Empty))
        End Sub

        Friend ReadOnly Property Moving As Boolean
            Get
                Return _speed <> 0
            End Get
        End Property

        Friend Function Position() As Double
            Dim pos As Double = _basePos + _clock.Elapsed.TotalSeconds * _speed
            If _media.duration > 0 Then pos = Math.Min(_media.duration, pos)
            Return Math.Max(0, pos)
        End Function

        ''' <summary>Moves to a state, restarting the clock from pos (or, if negative, the current position).</summary>
        Friend Sub Go(newState As WMPLib.WMPPlayState, text As String, Optional pos As Double = -1)
            _basePos = If(pos >= 0, pos, Position())
            Select Case newState
                Case WMPLib.WMPPlayState.wmppsPlaying : _speed = settings.rate
                Case WMPLib.WMPPlayState.wmppsScanForward : _speed = ScanSpeed
                Case WMPLib.WMPPlayState.wmppsScanReverse : _speed = -ScanSpeed
                Case Else : _speed = 0
            End Select
            If _speed <> 0 Then _clock.Restart() Else _clock.Reset()
            SetState(newState, text)
        End Sub

        ''' <summary>A file that ran past its end has ended; reversing past the start plays on.</summary>
        Friend Sub CheckEnd()
            If _speed = 0 OrElse _media.duration <= 0 Then Return
            Dim pos As Double = _basePos + _clock.Elapsed.TotalSeconds * _speed
            If pos >= _media.duration Then
                Go(WMPLib.WMPPlayState.wmppsMediaEnded, "Finished", _media.duration)
            ElseIf pos <= 0 AndAlso _speed < 0 Then
                Go(WMPLib.WMPPlayState.wmppsPlaying, "Playing", 0)
            End If
        End Sub

        Private Sub Open(text As String)
            Loaded = True
            SetState(WMPLib.WMPPlayState.wmppsTransitioning, text)
            Go(WMPLib.WMPPlayState.wmppsPlaying, "Playing", 0)
        End Sub

        Private Sub Unload()
            _clock.Reset()
            _speed = 0
            _basePos = 0
            Loaded = False
            _failed = False
            _media = New WMPLib.IWMPMedia(0)
        End Sub

        Private Sub SetState(newState As WMPLib.WMPPlayState, text As String)
            Dim statusChanged As Boolean = text <> _status
            State = newState
            _status = text
            If statusChanged Then RaiseEvent StatusChange(Me, EventArgs.Empty)
        End Sub

    End Class

End Namespace
