''' <summary>
''' A piece of a composed entry (clsVP.Compose): a run of text in one style, a gap, a separator or
''' a symbol, with the paragraph and column it belongs to and the element it comes from.
''' </summary>
Friend Class clsPrePrin

    Friend mstrText As String = ""
    Friend mintISty As Integer
    Friend mintPar As Integer = 1             ' paragraph (1-based)
    Friend mintCol As Integer                 ' column within the paragraph (form lines)
    Friend meintField As clsVP.menuField
    Friend meintCont As clsVP.menuCont
    Friend mVLin As clsVLin
    Friend mVAddElem As clsVAddElem
    Friend mVMedElem As clsVMedElem
    Friend mintFillIn As Integer              ' the fill-in of a gap (or the gap number), 0 none
    Friend mblnIsFillIn As Boolean            ' mintFillIn is an index of the clsVP's FillIns
    Friend mblnVisible As Boolean = True
    Friend mblnNewLine As Boolean             ' starts a new screen line
    Friend mintPosInElem As Integer = 1       ' start of mstrText within its element's plain text
    Friend mblnLarge As Boolean               ' a large symbol

End Class
