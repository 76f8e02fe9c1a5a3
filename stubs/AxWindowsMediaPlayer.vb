' Stand-in for the Windows Media Player ActiveX control, which needs COM and is not on this machine.
' It holds only the members that WinScribe's form and designer call; the player behind it is WMPLib.Player.
Namespace AxWMPLib

    Public Class AxWindowsMediaPlayer
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly player As New WMPLib.Player

        ''' <summary>Accepted and kept; the stand-in has no ActiveX state to read.</summary>
        Public Property OcxState As AxHost.State

        ''' <summary>Setting the URL opens that file, stopped at 0.</summary>
        Public WriteOnly Property URL As String
            Set(value As String)
                player.Open(value)
            End Set
        End Property

        ''' <summary>Like the ActiveX control, whose player is released on Dispose, it throws once disposed.</summary>
        Public ReadOnly Property Ctlcontrols As WMPLib.IWMPControls
            Get
                If IsDisposed Then Throw New ObjectDisposedException(Name)
                Return player
            End Get
        End Property

        Public ReadOnly Property settings As WMPLib.IWMPSettings
            Get
                Return player
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
