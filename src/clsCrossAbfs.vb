''' <summary>
''' The words of a puzzle, 1-based (mCAbf(1) .. mCAbf(mintNCAbf)).
''' </summary>
Friend Class clsCrossAbfs

    Friend mCAbf() As clsCrossAbf = New clsCrossAbf() {Nothing}
    Friend mintNCAbf As Integer

    ''' <summary>
    ''' Makes room for words 1 to vintN, each a new empty word.
    ''' </summary>
    Friend Sub ReDimCAbf(ByVal vintN As Integer)
        Dim intI As Integer
        ReDim mCAbf(vintN)
        For intI = 0 To vintN
            mCAbf(intI) = New clsCrossAbf
        Next intI
    End Sub

End Class
