''' <summary>
''' One field that a text file template can name as [Caption]: its type and where its value lives
''' in the vocabulary file.
''' </summary>
Friend Class clsTextFileField

    'caption as written in the template, without brackets
    Friend mstrCaption As String = ""
    'column in the table (for RefCont the lookup table, whose content column has the same name)
    Friend mstrField As String = ""
    'table of the field ("Voc" or a category table)
    Friend mstrTable As String = ""
    'column of mdtabVoc that refers to the lookup table (RefCont only)
    Friend mstrRefField As String = ""
    Friend meintFieldType As genuFT
    'language 1 or 2 of a vocabulary entry field, else 0
    Friend mshoLang As Short
    '1 keywords, 2 (first) sentence, 3 further sentences; 0 for other fields
    Friend mshoMeanSent As Short

End Class
