' Stand-in for the Windows Media Player control and its type library, which need COM/ActiveX
' and cannot be had here. It plays nothing: setting URL to a file marks the player as playing,
' and setting it to "" stops it. It is a plain Control, since a class built on AxHost fails
' under Mono when the form is made.
Imports System.ComponentModel

Namespace Global.AxWMPLib
    Public Class AxWindowsMediaPlayer
        Inherits Control
        Implements ISupportInitialize

        Private sURL As String = ""

        Public Property OcxState As AxHost.State

        Public Property URL As String
            Get
                Return sURL
            End Get
            Set(ByVal value As String)
                sURL = If(value, "")
            End Set
        End Property

        Public ReadOnly Property playState As WMPLib.WMPPlayState
            Get
                If sURL = "" Then Return WMPLib.WMPPlayState.wmppsStopped
                Return WMPLib.WMPPlayState.wmppsPlaying
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace Global.WMPLib
    Public Enum WMPPlayState
        wmppsStopped
        wmppsPlaying
    End Enum

    Public Class WindowsMediaPlayer
        Public ReadOnly settings As New PlayerSettings
    End Class

    Public Class PlayerSettings
        Public playCount As Integer
    End Class
End Namespace
