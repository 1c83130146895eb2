''' <summary>
''' A media type (gMedType, indexed by genuMT) and the suffixes of its files.
''' </summary>
Friend Class clsMedType

    ' The suffixes (without dot, lower case), 1-based.
    Friend mstrSuffix() As String
    Friend mintNSuffix As Integer
    ' All suffixes in one string, each enclosed by "*": "*wav*mp3*".
    Friend mstrSuffixSum As String

    Friend Sub New(ByVal veintType As genuMT)
        Dim astr() As String
        Select Case veintType
            Case genuMT.Pic : astr = {"bmp", "jpg", "jpeg", "gif", "png", "wmf", "emf", "tif", "tiff"}
            Case genuMT.Aud : astr = {"wav", "mp3", "wma", "ogg"}
            Case genuMT.Vid : astr = {"avi", "mpg", "mpeg", "wmv", "mp4"}
            Case genuMT.Txt : astr = {"txt", "rtf"}
            Case genuMT.Pho : astr = {"pho"}
            Case Else : astr = {}
        End Select
        mintNSuffix = astr.Length
        ReDim mstrSuffix(mintNSuffix)
        Array.Copy(astr, 0, mstrSuffix, 1, mintNSuffix)
        mstrSuffixSum = "*" & String.Join("*", astr) & "*"
    End Sub

    ''' <summary>True when the file has a suffix of this type.</summary>
    Friend Function HasSuffixOf(ByVal vstrFile As String) As Boolean
        Dim strSuffix As String = LCase(SuffixOfFile(vstrFile, False))
        Return strSuffix <> "" AndAlso InStr(mstrSuffixSum, "*" & strSuffix & "*") > 0
    End Function

End Class
