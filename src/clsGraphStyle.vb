''' <summary>
''' How the box graph is drawn and named: for training (gGraphStyleLearn) or for the tutorial
''' (gGraphStyleTut). The boxes are cards piled in columns; column 0 is the supply of items not
''' yet taken, the last column the learned ones.
''' </summary>
Friend Class clsGraphStyle

    Friend mblnTut As Boolean
    Friend mstrSupplyCaptShort As String
    Friend mstrLearnedCaptShort As String
    Friend mcolCard As Color
    Friend mcolCardBorder As Color
    Friend mcolBox As Color
    Friend mcolHighlight As Color
    Friend mcolText As Color

    Friend Sub New(ByVal vblnTut As Boolean)
        mblnTut = vblnTut
        mstrSupplyCaptShort = "V"
        mstrLearnedCaptShort = If(vblnTut, "F", "G")
        mcolCard = If(vblnTut, Color.LightYellow, Color.White)
        mcolCardBorder = Color.DimGray
        mcolBox = Color.SteelBlue
        mcolHighlight = Color.OrangeRed
        mcolText = Color.Black
    End Sub

    ''' <summary>
    ''' The caption of the learned column, with a mnemonic for a button when vblnCmd is set.
    ''' </summary>
    Friend Function LearnedCapt(ByVal vblnCmd As Boolean) As String
        If mblnTut Then Return If(vblnCmd, "&Fertig", "Fertig")
        Return If(vblnCmd, "&Gelernt", "Gelernt")
    End Function

    ''' <summary>
    ''' The caption of a column: supply, box number or learned.
    ''' </summary>
    Friend Function BoxCapt(ByVal vintBox As Integer, ByVal vintNBox As Integer) As String
        If vintBox <= 0 Then Return mstrSupplyCaptShort
        If vintBox > vintNBox Then Return mstrLearnedCaptShort
        Return CultStr(vintBox)
    End Function

End Class
