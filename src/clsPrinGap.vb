''' <summary>The place of a laid-out gap (clsVP.Layout) in the coordinates of the whole text.</summary>
Friend Class clsPrinGap

    Friend mintFillIn As Integer
    Friend mintPrePrin As Integer
    Friend mintXPosMark As Integer
    Friend mintXEndMark As Integer
    Friend mintYPos As Integer
    Friend mintYEnd As Integer

    Friend Function Contains(ByVal vintX As Integer, ByVal vintY As Integer) As Boolean
        Return vintX >= mintXPosMark And vintX < mintXEndMark And vintY >= mintYPos And vintY < mintYEnd
    End Function

End Class
