' Stand-in for the Windows Media Player ActiveX control (AxWMPLib / WMPLib), which is a device
' and host program that cannot be had outside Windows. It plays nothing: it keeps the URL it is
' given and reports playing from then until it is stopped, so the program's Play and StopPlayer
' code can run.
Namespace WMPLib
    Public Enum WMPPlayState
        wmppsUndefined = 0
        wmppsStopped = 1
        wmppsPlaying = 3
    End Enum
End Namespace

Namespace AxWMPLib
    Public Class AxWindowsMediaPlayer
        Inherits System.Windows.Forms.Control
        Implements System.ComponentModel.ISupportInitialize

        Private mUrl As String = ""

        Public Property OcxState As System.Windows.Forms.AxHost.State
        Public Property playState As WMPLib.WMPPlayState = WMPLib.WMPPlayState.wmppsUndefined
        Public ReadOnly Property Ctlcontrols As New PlayerControls(Me)

        Public Property URL As String
            Get
                Return mUrl
            End Get
            Set(value As String)
                mUrl = value
                playState = WMPLib.WMPPlayState.wmppsPlaying
            End Set
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public Class PlayerControls
            Private ReadOnly owner As AxWindowsMediaPlayer

            Public Sub New(player As AxWindowsMediaPlayer)
                owner = player
            End Sub

            Public Sub [stop]()
                owner.playState = WMPLib.WMPPlayState.wmppsStopped
            End Sub
        End Class
    End Class
End Namespace
