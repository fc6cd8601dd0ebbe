' Stands in for AxWMPLib/WMPLib (the Windows Media Player ActiveX control); written here from the callers in src. A plain stand-in: it plays nothing.
Imports System.ComponentModel

Namespace Global.WMPLib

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

    ''' <summary>The current media item; its length stays unknown ("00:00").</summary>
    Public Class IWMPMedia
        Public ReadOnly Property durationString As String
            Get
                Return "00:00"
            End Get
        End Property
    End Class

    ''' <summary>Play, pause and stop only change the player's playState.</summary>
    Public Class IWMPControls
        Private ReadOnly _player As AxWMPLib.AxWindowsMediaPlayer

        Friend Sub New(ByVal player As AxWMPLib.AxWindowsMediaPlayer)
            _player = player
        End Sub

        Public ReadOnly Property currentItem As IWMPMedia
            Get
                Return New IWMPMedia
            End Get
        End Property

        Public Sub play()
            _player.SetPlayState(WMPPlayState.wmppsPlaying)
        End Sub

        Public Sub pause()
            _player.SetPlayState(WMPPlayState.wmppsPaused)
        End Sub

        Public Sub [stop]()
            _player.SetPlayState(WMPPlayState.wmppsStopped)
        End Sub
    End Class

End Namespace

Namespace Global.AxWMPLib

    Public Class _WMPOCXEvents_PlayStateChangeEvent
        Public newState As Integer

        Public Sub New(ByVal newState As Integer)
            Me.newState = newState
        End Sub
    End Class

    Public Delegate Sub _WMPOCXEvents_PlayStateChangeEventHandler(ByVal sender As Object, ByVal e As _WMPOCXEvents_PlayStateChangeEvent)

    ''' <summary>A panel in place of the player; it shows the name of the media set in URL.</summary>
    Public Class AxWindowsMediaPlayer
        Inherits Panel
        Implements ISupportInitialize

        Private _url As String = ""
        Private _playState As WMPLib.WMPPlayState = WMPLib.WMPPlayState.wmppsUndefined
        Private ReadOnly _controls As WMPLib.IWMPControls

        Public Event PlayStateChange As _WMPOCXEvents_PlayStateChangeEventHandler

        Public Sub New()
            _controls = New WMPLib.IWMPControls(Me)
            BackColor = Color.Black
            ForeColor = Color.White
        End Sub

        ' Saved state of the ActiveX control in the form's resources; not used.
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property OcxState As AxHost.State

        Public Property URL As String
            Get
                Return _url
            End Get
            Set(ByVal value As String)
                _url = If(value, "")
                ' Setting URL only moves the state to Ready (or Undefined when empty) and raises
                ' one PlayStateChange; Windows Media Player, whose autoStart is on by default,
                ' goes on to start playing the new media.
                SetPlayState(If(_url = "", WMPLib.WMPPlayState.wmppsUndefined, WMPLib.WMPPlayState.wmppsReady))
                Invalidate()
            End Set
        End Property

        Public ReadOnly Property Ctlcontrols As WMPLib.IWMPControls
            Get
                Return _controls
            End Get
        End Property

        Public ReadOnly Property playState As WMPLib.WMPPlayState
            Get
                Return _playState
            End Get
        End Property

        ''' <summary>
        ''' Kept as set but never read, so nothing is scaled; the real player uses it to stretch
        ''' video to fill the control.
        ''' </summary>
        Public Property stretchToFit As Boolean

        Friend Sub SetPlayState(ByVal state As WMPLib.WMPPlayState)
            If state = _playState Then Return
            _playState = state
            RaiseEvent PlayStateChange(Me, New _WMPOCXEvents_PlayStateChangeEvent(state))
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If _url <> "" Then TextRenderer.DrawText(e.Graphics, IO.Path.GetFileName(_url.Replace("\", "/")), Font, ClientRectangle, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
