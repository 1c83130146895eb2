''' <summary>The phonetic spelling (HAPI) of entries.</summary>
Friend Class clsHAPI

    ''' <summary>The languages of the phonetic spelling.</summary>
    Friend Enum menuLang
        GE = 0
    End Enum

End Class
