''' <summary>
''' The range of values a field of frmFilter's criteria grid takes in the file: Reset before a
''' scan, the scan widens the bounds, ClearIfNull sets them to zero when nothing was seen.
''' </summary>
Friend Class clsFilterRange

    Friend mintRowIndex As Integer
    Friend mstrFieldName As String
    Friend meintFieldType As genuFT
    Friend meintVarType As frmFilter.menuVarType

    Friend mintIntegerMin As Integer
    Friend mintIntegerMax As Integer
    Friend msngSingleMin As Single
    Friend msngSingleMax As Single
    Friend mstrStrMin As String = ""
    Friend mstrStrMax As String = ""

    Friend Sub New(ByVal vintRowIndex As Integer, ByVal vstrFieldName As String, ByVal veintFieldType As genuFT, ByVal veintVarType As frmFilter.menuVarType)
        mintRowIndex = vintRowIndex
        mstrFieldName = vstrFieldName
        meintFieldType = veintFieldType
        meintVarType = veintVarType
        Reset()
    End Sub

    ''' <summary>
    ''' Min above max, so that the first value seen sets both.
    ''' </summary>
    Friend Sub Reset()
        mintIntegerMin = Integer.MaxValue
        mintIntegerMax = Integer.MinValue
        msngSingleMin = Single.MaxValue
        msngSingleMax = Single.MinValue
        mstrStrMin = ChrW(&HFFFF)
        mstrStrMax = ""
    End Sub

    Friend Sub ClearIfNull()
        If mintIntegerMin > mintIntegerMax Then
            mintIntegerMin = 0
            mintIntegerMax = 0
        End If
        If msngSingleMin > msngSingleMax Then
            msngSingleMin = 0
            msngSingleMax = 0
        End If
        If mstrStrMin = ChrW(&HFFFF) Then
            mstrStrMin = ""
            mstrStrMax = ""
        End If
    End Sub

End Class
