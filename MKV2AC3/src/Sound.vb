''' <summary>
''' Plays a .wav file without waiting for it to end.
''' </summary>
Public Class Sound
    Public Shared Sub PlayWaveFile(ByVal path As String)
        Dim player As New System.Media.SoundPlayer(path)
        player.Play()
    End Sub
End Class
