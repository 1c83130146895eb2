''' <summary>
''' Music at events of the training (gMusic): the file "&lt;event&gt;.wav" in the folder "Music"
''' of the program plays at the event, if it is there.
''' </summary>
Friend Class clsMusic

    Friend Enum menuEvent
        Session = 0
    End Enum

    ''' <summary>Plays the music of the event (after a unit of the train type).</summary>
    Friend Sub Play(ByVal veintEvent As menuEvent, ByVal veintTrainType As genuTT)
        Dim strPathFile As String
        DoNothingWith(veintTrainType)
        strPathFile = PathAndFile(PathAndFile(Application.StartupPath, "Music"), veintEvent.ToString & ".wav")
        If FileExists(strPathFile) Then clsAudio.PlayFile(strPathFile, -1, -1)
    End Sub

End Class
