''' <summary>
''' One condition of frmFilter's criteria grid: a field of a table, a lower bound with its
''' comparison (NotEqual, Equal, GreaterOrEqual, Greater) and an upper bound with its comparison
''' (LessOrEqual, Less). An unused comparison lets every value pass. Numbers use the Integer or
''' Single bounds by meintVarType; texts compare without case, and Equal allows the wildcards of
''' Like ("b*", "*ver*").
''' </summary>
Friend Class clsFilterCond

    Friend mstrTable As String
    Friend mstrField As String
    Friend meintFieldType As genuFT
    Friend meintVarType As frmFilter.menuVarType

    Friend meintCompTypeMin As frmFilter.menuCompTypeMin
    Friend meintCompTypeMax As frmFilter.menuCompTypeMax

    Friend mintIntegerMin As Integer
    Friend mintIntegerMax As Integer
    Friend msngSingleMin As Single
    Friend msngSingleMax As Single
    Friend mstrStrMin As String = ""
    Friend mstrStrMax As String = ""

    Friend Sub New(ByVal vstrTable As String, ByVal vstrField As String, ByVal veintFieldType As genuFT, ByVal veintVarType As frmFilter.menuVarType)
        mstrTable = vstrTable
        mstrField = vstrField
        meintFieldType = veintFieldType
        meintVarType = veintVarType
    End Sub

    ''' <summary>
    ''' A number: Int conditions compare with the Integer bounds, all others with the Single ones.
    ''' </summary>
    Friend Function Matches(ByVal vsngValue As Single) As Boolean
        Dim sngMin As Single
        Dim sngMax As Single

        If meintVarType = frmFilter.menuVarType.Int Then
            sngMin = mintIntegerMin
            sngMax = mintIntegerMax
        Else
            sngMin = msngSingleMin
            sngMax = msngSingleMax
        End If

        Select Case meintCompTypeMin
            Case frmFilter.menuCompTypeMin.NotEqual : If Not (vsngValue <> sngMin) Then Return False
            Case frmFilter.menuCompTypeMin.Equal : If Not (vsngValue = sngMin) Then Return False
            Case frmFilter.menuCompTypeMin.GreaterOrEqual : If Not (vsngValue >= sngMin) Then Return False
            Case frmFilter.menuCompTypeMin.Greater : If Not (vsngValue > sngMin) Then Return False
        End Select
        Select Case meintCompTypeMax
            Case frmFilter.menuCompTypeMax.LessOrEqual : If Not (vsngValue <= sngMax) Then Return False
            Case frmFilter.menuCompTypeMax.Less : If Not (vsngValue < sngMax) Then Return False
        End Select
        Return True
    End Function

    Friend Function Matches(ByVal vstrValue As String) As Boolean
        Dim intC As Integer

        If vstrValue Is Nothing Then vstrValue = ""

        Select Case meintCompTypeMin
            Case frmFilter.menuCompTypeMin.Equal
                If Not LikeNoCase(vstrValue, mstrStrMin) Then Return False
            Case frmFilter.menuCompTypeMin.NotEqual
                If LikeNoCase(vstrValue, mstrStrMin) Then Return False
            Case frmFilter.menuCompTypeMin.GreaterOrEqual, frmFilter.menuCompTypeMin.Greater
                intC = String.Compare(vstrValue, mstrStrMin, StringComparison.CurrentCultureIgnoreCase)
                If intC < 0 Then Return False
                If intC = 0 And meintCompTypeMin = frmFilter.menuCompTypeMin.Greater Then Return False
        End Select
        Select Case meintCompTypeMax
            Case frmFilter.menuCompTypeMax.LessOrEqual, frmFilter.menuCompTypeMax.Less
                ' A range 'a' - 'm' takes every text that begins with m as well.
                intC = String.Compare(vstrValue, mstrStrMax, StringComparison.CurrentCultureIgnoreCase)
                If intC > 0 And meintCompTypeMax = frmFilter.menuCompTypeMax.LessOrEqual Then
                    If Not vstrValue.StartsWith(mstrStrMax, StringComparison.CurrentCultureIgnoreCase) Then Return False
                ElseIf intC >= 0 And meintCompTypeMax = frmFilter.menuCompTypeMax.Less Then
                    Return False
                End If
        End Select
        Return True
    End Function

    Private Shared Function LikeNoCase(ByVal vstrValue As String, ByVal vstrPattern As String) As Boolean
        If vstrPattern Is Nothing Then vstrPattern = ""
        If InStr(vstrPattern, "*") = 0 And InStr(vstrPattern, "?") = 0 Then
            Return String.Compare(vstrValue, vstrPattern, StringComparison.CurrentCultureIgnoreCase) = 0
        End If
        ' Brackets and # have a meaning in Like; they are taken literally here.
        Dim strPattern As String = vstrPattern.Replace("[", "[[]").Replace("#", "[#]")
        Return LCase(vstrValue) Like LCase(strPattern)
    End Function

    ''' <summary>
    ''' Conditions on the same field form an OR group in FilterApply.
    ''' </summary>
    Friend Function UsesSameFieldAs(ByVal vCond As clsFilterCond) As Boolean
        If vCond Is Nothing Then Return False
        Return mstrTable = vCond.mstrTable AndAlso mstrField = vCond.mstrField AndAlso meintFieldType = vCond.meintFieldType
    End Function

    Friend Function IsEqualTo(ByVal vCond As clsFilterCond) As Boolean
        If vCond Is Nothing Then Return False
        Return UsesSameFieldAs(vCond) _
            AndAlso meintVarType = vCond.meintVarType _
            AndAlso meintCompTypeMin = vCond.meintCompTypeMin _
            AndAlso meintCompTypeMax = vCond.meintCompTypeMax _
            AndAlso mintIntegerMin = vCond.mintIntegerMin _
            AndAlso mintIntegerMax = vCond.mintIntegerMax _
            AndAlso msngSingleMin = vCond.msngSingleMin _
            AndAlso msngSingleMax = vCond.msngSingleMax _
            AndAlso mstrStrMin = vCond.mstrStrMin _
            AndAlso mstrStrMax = vCond.mstrStrMax
    End Function

End Class
