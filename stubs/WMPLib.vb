' Stand-in for the Windows Media Player COM library (WMPLib), which setup plays its music with.
' It plays nothing: the player keeps the file it was given and whether it was told to play.
Namespace Global.WMPLib
    Public Class WindowsMediaPlayer
        Public URL As String
        Public controls As New WMPControls
    End Class

    Public Class WMPControls
        Public playing As Boolean

        Public Sub play()
            playing = True
        End Sub
    End Class
End Namespace
