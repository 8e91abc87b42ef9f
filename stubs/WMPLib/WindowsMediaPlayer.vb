' Stand-in for the Windows Media Player control (COM, WMPLib), which does not exist outside
' Windows. It keeps the player's state as the real one reports it: the media length is read from
' the file (TagLibSharp), the position runs with the elapsed time times the rate while playing,
' every state change raises PlayStateChange and the end of the media gives wmppsMediaEnded.
' There is no sound device here: it plays no sound.
Imports System.Runtime.InteropServices

''' <summary>
''' The real WMPPlayState also has scan forward and reverse, buffering, waiting, reconnecting and
''' last (4 to 7, 11 and 12), which this stub neither defines nor reports.
''' </summary>
Public Enum WMPPlayState
    wmppsUndefined = 0
    wmppsStopped = 1
    wmppsPaused = 2
    wmppsPlaying = 3
    wmppsMediaEnded = 8
    wmppsTransitioning = 9
    wmppsReady = 10
End Enum

''' <summary>
''' Only two open states exist here, while the real WMPOpenState has many more for the stages of
''' opening media.
''' </summary>
Public Enum WMPOpenState
    wmposUndefined = 0
    wmposMediaOpen = 13
End Enum

<ProgId("WMPlayer.ocx")>
Public Class WindowsMediaPlayer
    Public Event PlayStateChange(NewState As Integer)

    Public ReadOnly controls As IWMPControls
    Public ReadOnly settings As New IWMPSettings
    Public ReadOnly currentMedia As New IWMPMedia
    Private _URL As String = ""
    Private _openState As WMPOpenState = WMPOpenState.wmposUndefined
    Private _playState As WMPPlayState = WMPPlayState.wmppsUndefined
    Private WithEvents EndTimer As New System.Windows.Forms.Timer With {.Interval = 100}

    Public Sub New()
        controls = New IWMPControls(Me)
        settings.Owner = Me
    End Sub

    Public ReadOnly Property openState As WMPOpenState
        Get
            Return _openState
        End Get
    End Property

    Public ReadOnly Property playState As WMPPlayState
        Get
            Return _playState
        End Get
    End Property

    ''' <summary>Opens the media file; with settings.autoStart it starts playing at once.</summary>
    Public Property URL As String
        Get
            Return _URL
        End Get
        Set(value As String)
            controls.stop()
            _URL = value
            currentMedia.duration = 0
            ' A file TagLib cannot read still counts as open here, with duration 0, where the real
            ' player raises a media error.
            Try
                Using f = TagLib.File.Create(value)
                    currentMedia.duration = f.Properties.Duration.TotalSeconds
                End Using
            Catch
            End Try
            _openState = WMPOpenState.wmposMediaOpen
            If settings.autoStart Then controls.play() Else SetState(WMPPlayState.wmppsReady)
        End Set
    End Property

    Public Sub close()
        controls.stop()
        _URL = ""
        currentMedia.duration = 0
        _openState = WMPOpenState.wmposUndefined
        SetState(WMPPlayState.wmppsUndefined)
    End Sub

    Friend Sub SetState(state As WMPPlayState)
        EndTimer.Enabled = (state = WMPPlayState.wmppsPlaying)
        If state = _playState Then Exit Sub
        _playState = state
        RaiseEvent PlayStateChange(state)
    End Sub

    Private Sub EndTimer_Tick(sender As Object, e As EventArgs) Handles EndTimer.Tick
        If controls.currentPosition >= currentMedia.duration Then
            controls.Hold(0)
            SetState(WMPPlayState.wmppsMediaEnded)
        End If
    End Sub
End Class

Public Class IWMPMedia
    ''' <summary>Length in seconds.</summary>
    Public duration As Double
End Class

Public Class IWMPSettings
    Friend Owner As WindowsMediaPlayer
    Private _rate As Double = 1
    Public volume As Integer = 50
    Public autoStart As Boolean = True

    Public Property rate As Double
        Get
            Return _rate
        End Get
        Set(value As Double)
            Dim position As Double = Owner.controls.currentPosition
            _rate = value
            Owner.controls.currentPosition = position
        End Set
    End Property
End Class

Public Class IWMPControls
    Private ReadOnly Player As WindowsMediaPlayer
    Private ReadOnly Clock As New Stopwatch
    Private StartPosition As Double

    Friend Sub New(owner As WindowsMediaPlayer)
        Player = owner
    End Sub

    ''' <summary>Position in seconds.</summary>
    Public Property currentPosition As Double
        Get
            Return Math.Min(StartPosition + Clock.Elapsed.TotalSeconds * Player.settings.rate, Player.currentMedia.duration)
        End Get
        Set(value As Double)
            Hold(Math.Max(0, Math.Min(value, Player.currentMedia.duration)))
            If Player.playState = WMPPlayState.wmppsPlaying Then Clock.Start()
        End Set
    End Property

    Friend Sub Hold(position As Double)
        Clock.Reset()
        StartPosition = position
    End Sub

    Public Sub play()
        If Player.openState <> WMPOpenState.wmposMediaOpen Then Exit Sub
        If Player.playState = WMPPlayState.wmppsMediaEnded Then Hold(0)
        Clock.Start()
        Player.SetState(WMPPlayState.wmppsPlaying)
    End Sub

    Public Sub pause()
        If Player.playState <> WMPPlayState.wmppsPlaying Then Exit Sub
        Hold(currentPosition)
        Player.SetState(WMPPlayState.wmppsPaused)
    End Sub

    Public Sub [stop]()
        Hold(0)
        If Player.openState = WMPOpenState.wmposMediaOpen Then Player.SetState(WMPPlayState.wmppsStopped)
    End Sub
End Class
