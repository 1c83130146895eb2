''' <summary>A laid-out piece of text (clsVP.Layout): a part of a clsPrePrin at its place.</summary>
Friend Class clsPrin

    Friend mintPrePrin As Integer
    Friend mstrText As String = ""
    Friend mintX As Integer
    Friend mintY As Integer
    Friend mintW As Integer
    Friend mintH As Integer
    Friend mFont As Font

    Friend Function Contains(ByVal vintX As Integer, ByVal vintY As Integer) As Boolean
        Return vintX >= mintX And vintX < mintX + mintW And vintY >= mintY And vintY < mintY + mintH
    End Function

End Class
