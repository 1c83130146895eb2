''' <summary>A kept half of a connect screen (clsHalfExts): a clsHalf with its partner.</summary>
Friend Class clsHalfExt
    Inherits clsHalf

    Friend mintOtherHalfExt As Integer

    Friend Shadows Sub Clear()
        MyBase.Clear()
        mintOtherHalfExt = 0
    End Sub

    Friend Sub CopyTo(ByVal vHalf As clsHalf)
        vHalf.CopyFrom(Me)
    End Sub

End Class
