''' <summary>
''' Sound files that play one after another: the next starts when the one before has ended
''' (checked by a timer while the program's window runs).
''' </summary>
Friend Class clsAudioQueue

    Private mqueFile As New Queue(Of String)
    Private WithEvents mtmrNext As Timer

    Friend ReadOnly Property Count As Integer
        Get
            Return mqueFile.Count
        End Get
    End Property

    Friend Sub Add(ByVal vstrPathFile As String)
        mqueFile.Enqueue(vstrPathFile)
    End Sub

    ''' <summary>Drops the files that have not started yet.</summary>
    Friend Sub Clear()
        mqueFile.Clear()
        If mtmrNext IsNot Nothing Then mtmrNext.Stop()
    End Sub

    ''' <summary>
    ''' Starts the first file that plays; the others follow. False if none of them plays.
    ''' </summary>
    Friend Function Start() As Boolean
        If Not PlayNext() Then Return False
        If mqueFile.Count > 0 Then
            If mtmrNext Is Nothing Then mtmrNext = New Timer With {.Interval = 50}
            mtmrNext.Start()
        End If
        Return True
    End Function

    Private Function PlayNext() As Boolean
        Do While mqueFile.Count > 0
            If clsAudio.PlayFile(mqueFile.Dequeue, -1, -1) Then Return True
        Loop
        Return False
    End Function

    Private Sub mtmrNext_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mtmrNext.Tick
        If clsAudio.IsPlaying Then Exit Sub
        If mqueFile.Count = 0 OrElse Not PlayNext() OrElse mqueFile.Count = 0 Then mtmrNext.Stop()
    End Sub

End Class
