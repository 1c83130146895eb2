''' <summary>
''' Texts of one language side that are added to every entry automatically for a kind of
''' exercise (for the puzzle: e.g. the article rules). Stored in the file's table "_Info".
''' </summary>
Friend Class clsAutoText

    Friend Enum menuAutoType
        Puz = 0
    End Enum
    Friend Const mintN_AUTO_TYPE As Integer = 1

    ' The text (in entry format) per kind, indexed by menuAutoType.
    Friend mstrText(mintN_AUTO_TYPE - 1) As String

    Friend Sub New()
        For i As Integer = 0 To mintN_AUTO_TYPE - 1
            mstrText(i) = ""
        Next
    End Sub

    ''' <summary>
    ''' The automatic addition of the kind for an entry line: the file's text of that kind, for
    ''' every line that holds text ("" for an empty line or if the file has none).
    ''' </summary>
    Friend Function TextOfLine(ByVal vstrLine As String, ByVal veintType As menuAutoType, ByVal vStys As clsSty) As String
        Dim strStyle As String = ""
        If Trim(vStys.TextWithoutStyle(vstrLine, True, strStyle)) = "" Then Return ""
        Return mstrText(veintType)
    End Function
End Class
