' Stands in for the Windows Media Player ActiveX control (WMPLib / AxWMPLib interop).
' No sound is played: a clock driven by a Stopwatch and settings.rate gives the position.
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
        wmppsLast = 12
    End Enum

    Public Class IWMPMedia
        Private ReadOnly _duration As Double
        Friend Sub New(ByVal duration As Double)
            _duration = duration
        End Sub
        Public ReadOnly Property duration As Double
            Get
                Return _duration
            End Get
        End Property
    End Class

    Public Class IWMPSettings
        Private ReadOnly _player As AxWMPLib.AxWindowsMediaPlayer
        Private _volume As Integer = 50
        Friend Sub New(ByVal player As AxWMPLib.AxWindowsMediaPlayer)
            _player = player
        End Sub
        Public Property volume As Integer
            Get
                Return _volume
            End Get
            Set(ByVal value As Integer)
                _volume = Math.Max(0, Math.Min(100, value))
            End Set
        End Property
        Public Property rate As Double
            Get
                Return _player.Rate
            End Get
            Set(ByVal value As Double)
                _player.Rate = value
            End Set
        End Property
    End Class

    Public Class IWMPControls
        Private ReadOnly _player As AxWMPLib.AxWindowsMediaPlayer
        Friend Sub New(ByVal player As AxWMPLib.AxWindowsMediaPlayer)
            _player = player
        End Sub
        Public Sub play()
            _player.Play()
        End Sub
        Public Sub pause()
            _player.Pause()
        End Sub
        Public Sub [stop]()
            _player.StopPlay()
        End Sub
        Public Property currentPosition As Double
            Get
                Return _player.Position
            End Get
            Set(ByVal value As Double)
                _player.Position = value
            End Set
        End Property
    End Class
End Namespace

Namespace AxWMPLib
    Public Class _WMPOCXEvents_PlayStateChangeEvent
        Inherits EventArgs
        Public newState As Integer
        Public Sub New(ByVal newState As Integer)
            Me.newState = newState
        End Sub
    End Class

    Public Delegate Sub _WMPOCXEvents_PlayStateChangeEventHandler(ByVal sender As Object, ByVal e As _WMPOCXEvents_PlayStateChangeEvent)

    Public Class AxWindowsMediaPlayer
        Inherits Control

        Public Event PlayStateChange As _WMPOCXEvents_PlayStateChangeEventHandler

        Private _url As String = String.Empty
        Private _media As WMPLib.IWMPMedia
        Private _state As WMPLib.WMPPlayState = WMPLib.WMPPlayState.wmppsUndefined
        Private _rate As Double = 1
        Private _base As Double          ' position when the clock was last (re)started
        Private ReadOnly _clock As New Diagnostics.Stopwatch()
        Private WithEvents _endTimer As New Timer() With {.Interval = 100}

        Public ReadOnly Property Ctlcontrols As New WMPLib.IWMPControls(Me)
        Public ReadOnly Property settings As New WMPLib.IWMPSettings(Me)
        Public Property uiMode As String = "full"
        Public Property windowlessVideo As Boolean

        Public Sub New()
            BackColor = Drawing.Color.Black
        End Sub

        ' Setting the URL opens the file: its duration is read and the player is ready.
        Public Property URL As String
            Get
                Return _url
            End Get
            Set(ByVal value As String)
                _url = If(value, String.Empty)
                Halt(0)
                _media = New WMPLib.IWMPMedia(WavDuration(_url))
                SetState(WMPLib.WMPPlayState.wmppsReady)
            End Set
        End Property

        Public ReadOnly Property currentMedia As WMPLib.IWMPMedia
            Get
                Return _media
            End Get
        End Property

        Public ReadOnly Property playState As WMPLib.WMPPlayState
            Get
                CheckEnd()
                Return _state
            End Get
        End Property

        Friend Property Rate As Double
            Get
                Return _rate
            End Get
            Set(ByVal value As Double)
                Rebase()
                _rate = value
            End Set
        End Property

        Friend Property Position As Double
            Get
                CheckEnd()
                Return Math.Min(_base + _clock.Elapsed.TotalSeconds * _rate, Duration)
            End Get
            Set(ByVal value As Double)
                If _media Is Nothing Then Return
                _base = Math.Max(0, Math.Min(value, Duration))
                If _clock.IsRunning Then _clock.Restart()
            End Set
        End Property

        Friend Sub Play()
            If _media Is Nothing OrElse playState = WMPLib.WMPPlayState.wmppsPlaying Then Return
            _clock.Restart()
            _endTimer.Start()
            SetState(WMPLib.WMPPlayState.wmppsPlaying)
        End Sub

        Friend Sub Pause()
            If playState <> WMPLib.WMPPlayState.wmppsPlaying Then Return
            Rebase()
            Halt(_base)
            SetState(WMPLib.WMPPlayState.wmppsPaused)
        End Sub

        Friend Sub StopPlay()
            If _media Is Nothing Then Return
            Halt(0)
            SetState(WMPLib.WMPPlayState.wmppsStopped)
        End Sub

        Private ReadOnly Property Duration As Double
            Get
                Return If(_media Is Nothing, 0, _media.duration)
            End Get
        End Property

        ' Folds the elapsed time into _base so a new rate applies from now on.
        Private Sub Rebase()
            If _clock.IsRunning Then
                _base = Math.Min(_base + _clock.Elapsed.TotalSeconds * _rate, Duration)
                _clock.Restart()
            End If
        End Sub

        Private Sub Halt(ByVal position As Double)
            _clock.Reset()
            _endTimer.Stop()
            _base = position
        End Sub

        ' Playing past the end stops the player at position 0.
        Private Sub CheckEnd()
            If _state = WMPLib.WMPPlayState.wmppsPlaying AndAlso _base + _clock.Elapsed.TotalSeconds * _rate >= Duration Then
                Halt(0)
                SetState(WMPLib.WMPPlayState.wmppsStopped)
            End If
        End Sub

        Private Sub OnEndTimerTick(ByVal sender As Object, ByVal e As EventArgs) Handles _endTimer.Tick
            CheckEnd()
        End Sub

        Private Sub SetState(ByVal state As WMPLib.WMPPlayState)
            If state = _state Then Return
            _state = state
            RaiseEvent PlayStateChange(Me, New _WMPOCXEvents_PlayStateChangeEvent(CInt(state)))
        End Sub

        ' Seconds of sound in a PCM WAV file (data bytes / byte rate); 0 for any other file.
        Private Shared Function WavDuration(ByVal path As String) As Double
            Try
                Using r As New BinaryReader(File.OpenRead(path))
                    If New String(r.ReadChars(4)) <> "RIFF" Then Return 0
                    r.ReadInt32()
                    If New String(r.ReadChars(4)) <> "WAVE" Then Return 0
                    Dim byteRate As Integer = 0
                    Do While r.BaseStream.Position + 8 <= r.BaseStream.Length
                        Dim id As New String(r.ReadChars(4))
                        Dim size As Long = r.ReadUInt32()
                        Dim start As Long = r.BaseStream.Position
                        If id = "fmt " Then
                            r.ReadInt32()              ' format tag, channels
                            r.ReadInt32()              ' sample rate
                            byteRate = r.ReadInt32()
                        ElseIf id = "data" Then
                            Return If(byteRate > 0, size / byteRate, 0)
                        End If
                        r.BaseStream.Position = start + size + (size And 1)
                    Loop
                End Using
            Catch
            End Try
            Return 0
        End Function
    End Class
End Namespace
