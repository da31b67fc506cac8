' Stand-in for WMPLib.WindowsMediaPlayer, the Windows Media Player (a device not on this machine):
' setting URL prints the file it was asked to play instead of playing it.
Public Class WindowsMediaPlayer
    Public WriteOnly Property URL As String
        Set(ByVal value As String)
            Console.WriteLine("WindowsMediaPlayer: play " & value)
        End Set
    End Property
End Class
