' Stand-in for Windows Media Player's ActiveX control, a renderer that cannot be had here:
' it renders no sound, and shows on its face what it plays, or that it has stopped.
Namespace AxWMPLib
    Public Class AxWindowsMediaPlayer
        Inherits System.Windows.Forms.Label
        Public URL As String
        Public Shadows ReadOnly controls As New WMPLib.IWMPControls With {.Player = Me}
    End Class
End Namespace

Namespace WMPLib
    Public Class IWMPControls
        Friend Player As AxWMPLib.AxWindowsMediaPlayer

        ' A file that isn't there is not played.
        Public Sub play()
            Player.Text = If(IO.File.Exists(Player.URL), "Playing ", "Cannot play ") & Player.URL
        End Sub

        Public Sub [stop]()
            Player.Text = "Stopped"
        End Sub
    End Class
End Namespace
