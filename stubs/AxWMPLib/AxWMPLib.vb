' Stand-in for Windows Media Player's ActiveX control (AxWMPLib and WMPLib), which needs COM and a
' renderer that this machine does not have. It renders nothing: play() writes one line to standard
' output naming the URL and whether it loops, and stop() one line. A looped item stays playing; any
' other ends at once.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace WMPLib
    Public Enum WMPPlayState
        wmppsStopped
        wmppsPlaying
    End Enum
End Namespace

Namespace AxWMPLib
    Public Class AxWindowsMediaPlayer
        Inherits Control
        Implements ISupportInitialize

        Public Property OcxState As Object
        Public Property URL As String
        Public Property playState As WMPLib.WMPPlayState
        Public ReadOnly Property settings As New PlayerSettings
        Public ReadOnly Property Ctlcontrols As PlayerControls

        Public Sub New()
            Ctlcontrols = New PlayerControls(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class PlayerSettings
        Friend looped As Boolean

        Public Sub setMode(name As String, value As Boolean)
            If name = "Loop" Then looped = value
        End Sub
    End Class

    Public Class PlayerControls
        Private ReadOnly player As AxWindowsMediaPlayer

        Friend Sub New(player As AxWindowsMediaPlayer)
            Me.player = player
        End Sub

        Public Sub play()
            Dim looped = player.settings.looped
            Console.WriteLine("winplayer: play " & player.URL & If(looped, " (loop)", ""))
            player.playState = If(looped, WMPLib.WMPPlayState.wmppsPlaying, WMPLib.WMPPlayState.wmppsStopped)
        End Sub

        Public Sub [stop]()
            Console.WriteLine("winplayer: stop")
            player.playState = WMPLib.WMPPlayState.wmppsStopped
        End Sub
    End Class
End Namespace
