''' <summary>
''' A speaker cell in front of a crossword word; it shows its symbol once a word starting there is
''' solved, and a click on it plays the answer.
''' </summary>
Friend Class clsCrossFieldSpeaker

    Friend mintX As Integer
    Friend mintY As Integer
    Friend mblnSpeakerVisible As Boolean

    Friend Sub New(ByVal vintX As Integer, ByVal vintY As Integer)
        mintX = vintX
        mintY = vintY
    End Sub

End Class
