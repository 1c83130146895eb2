''' <summary>The halves kept for the screens of a connect unit (1-based).</summary>
Friend Class clsHalfExts

    Friend mHalfExt() As clsHalfExt
    Private mintCount As Integer

    Friend Sub New()
        ReDim mHalfExt(0)
    End Sub

    ''' <summary>The number of halves; a larger count adds cleared ones.</summary>
    Friend Property Count() As Integer
        Get
            Return mintCount
        End Get
        Set(ByVal value As Integer)
            value = Math.Max(value, 0)
            ReDim Preserve mHalfExt(value)
            For i As Integer = mintCount + 1 To value
                mHalfExt(i) = New clsHalfExt
                mHalfExt(i).Clear()
            Next
            mintCount = value
        End Set
    End Property

    Friend Sub Clear()
        Count = 0
    End Sub

    ''' <summary>Swaps two halves.</summary>
    Friend Sub Mix(ByVal vintI As Integer, ByVal vintJ As Integer)
        Dim objHelp As clsHalfExt = mHalfExt(vintI)
        mHalfExt(vintI) = mHalfExt(vintJ)
        mHalfExt(vintJ) = objHelp
    End Sub

End Class
