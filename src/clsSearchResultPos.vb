''' <summary>Where the last editor search stopped: entry, language and position, for the search to go on.</summary>
Friend Class clsSearchResultPos

    Private ReadOnly mstrArgsKey As String
    Private ReadOnly mintVocID As Integer
    Private ReadOnly mintLang As Integer
    Private ReadOnly mintSearchPosID As Integer

    Friend Sub New(ByVal vArgs As clsSearchArgs, ByVal vintVocID As Integer, ByVal vintLang As Integer, ByVal vintSearchPosID As Integer)
        mstrArgsKey = vArgs.Key()
        mintVocID = vintVocID
        mintLang = vintLang
        mintSearchPosID = vintSearchPosID
    End Sub

    ''' <summary>True when the search arguments or the current entry have changed since.</summary>
    Friend Function IsOutdated(ByVal vArgs As clsSearchArgs, ByVal vintVocID As Integer) As Boolean
        Return vArgs.Key() <> mstrArgsKey Or vintVocID <> mintVocID
    End Function

    Friend ReadOnly Property Lang() As Integer
        Get
            Return mintLang
        End Get
    End Property

    Friend ReadOnly Property SearchPosID() As Integer
        Get
            Return mintSearchPosID
        End Get
    End Property

End Class
