''' <summary>
''' One element of the import template: a [field], an opening "{" or a closing "}", with the
''' literal text before it and its position in the template.
''' </summary>
Friend Class clsTextImportElem

    'literal text between the previous element and this one (the delimiter that leads it in)
    Friend mstrPrefix As String = ""
    'field name, or "{" / "}" for a group brace
    Friend mstrField As String = ""
    Friend mstrCaption As String = ""
    Friend meintFieldType As genuFT
    Friend mshoLang As Short
    Friend mshoMeanSent As Short

    'nesting level of braces, ID of the group, index of the group's opening brace
    Friend mintGroupLevel As Integer
    Friend mintGroupID As Integer
    Friend mintGroupMin As Integer

    'positions in the wrapped template: start of the prefix, first and last char of the element
    Friend mintTxtPosPrefix As Integer
    Friend mintTxtPosElemMin As Integer
    Friend mintTxtPosElemMax As Integer

    'some search leads to this element
    Friend mblnCanBeFound As Boolean

End Class
