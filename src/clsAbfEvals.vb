''' <summary>
''' The vocabularies of a unit that were evaluated (learned), in order, 1-based; the tutorial
''' moves them on.
''' </summary>
Friend Class clsAbfEvals

    Private mlstVocID As New List(Of Integer)

    Friend Sub Add(ByVal vintVocID As Integer)
        mlstVocID.Add(vintVocID)
    End Sub

    Friend ReadOnly Property Count() As Integer
        Get
            Return mlstVocID.Count
        End Get
    End Property

    Friend ReadOnly Property mintVocID(ByVal vintIndex As Integer) As Integer
        Get
            Return mlstVocID(vintIndex - 1)
        End Get
    End Property

End Class
