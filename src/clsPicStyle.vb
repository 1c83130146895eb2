''' <summary>
''' The look of the PictureBox that a clsVP draws into: the colours of text, gaps and marks, by
''' the kind of form.
''' </summary>
Friend Class clsPicStyle

    Friend Enum menuType
        Unknown = 0
        Edit = 1
        Training = 2
        Connect = 3
        MemoCross = 4
    End Enum

    Friend meintType As menuType
    Friend mcolText As Color = SystemColors.WindowText
    Friend mcolAdd As Color = Color.DimGray
    Friend mcolSymbol As Color = Color.SteelBlue
    Friend mcolGapBack As Color = Color.FromArgb(232, 232, 240)
    Friend mcolGapMark As Color = Color.Gray
    Friend mcolGapActive As Color = Color.FromArgb(255, 255, 200)
    Friend mcolRight As Color = Color.FromArgb(0, 140, 0)
    Friend mcolWrong As Color = Color.FromArgb(200, 0, 0)
    Friend mcolChoice As Color = Color.FromArgb(200, 220, 255)

    Friend Sub New(ByVal veintType As menuType, ByVal vColors As clsColors)
        meintType = veintType
        If vColors Is Nothing Then Exit Sub
        Try
            mcolGapActive = vColors(clsColors.menuType.GapCurRTF)
            mcolRight = vColors(clsColors.menuType.ResultGood)
            mcolWrong = vColors(clsColors.menuType.ResultBad)
            mcolChoice = vColors(clsColors.menuType.MChoiceSelected)
        Catch exc As Exception
            ' The defaults above stay.
        End Try
    End Sub

End Class
