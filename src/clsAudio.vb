''' <summary>
''' The sound output of the program: plays sound files (one at a time) through the sound
''' device and gives the error sound.
''' </summary>
Friend Class clsAudio

    ''' <summary>
    ''' Plays a sound file from vintFrom_ms to vintTo_ms (-1: its start or end). False if it
    ''' cannot be played (missing, no sound file); the error is reported to the developer.
    ''' </summary>
    Friend Shared Function PlayFile(ByVal vstrPathFile As String, ByVal vintFrom_ms As Integer, ByVal vintTo_ms As Integer) As Boolean
        Dim tspFrom As TimeSpan? = Nothing
        Dim tspTo As TimeSpan? = Nothing
        If Not FileExists(vstrPathFile) Then Return False
        If vintFrom_ms >= 0 Then tspFrom = TimeSpan.FromMilliseconds(vintFrom_ms)
        If vintTo_ms >= 0 Then tspTo = TimeSpan.FromMilliseconds(vintTo_ms)
        Try
            AudioDevice.SoundOut.Play(vstrPathFile, tspFrom, tspTo)
            Return True
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.OnlyForDeveloper, exc, vstrPathFile, "")
            Return False
        End Try
    End Function

    ''' <summary>True while a sound plays.</summary>
    Friend Shared ReadOnly Property IsPlaying As Boolean
        Get
            Return AudioDevice.SoundOut.IsPlaying
        End Get
    End Property

    ''' <summary>Waits (the window messages still run) until the sound has ended.</summary>
    Friend Shared Sub WaitEnd()
        Do While AudioDevice.SoundOut.IsPlaying
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Friend Shared Sub StopAudio()
        AudioDevice.SoundOut.StopPlaying()
    End Sub

    ''' <summary>The sound for a wrong key or an action that is not possible.</summary>
    Friend Shared Sub PlayErrorSound()
        Try
            AudioDevice.SoundOut.Beep()
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.OnlyForDeveloper, exc, "", "")
        End Try
    End Sub

End Class
