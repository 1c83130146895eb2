''' <summary>
''' The language of the user interface. The program's texts are German; texts of the data that
''' name program things (such as the standard style names) are shown as they are written.
''' </summary>
Friend Class clsUserInterface

    ''' <summary>
    ''' FirstTime translates a form; FirstTimeStoreIDs also keeps its text numbers (for a later
    ''' change of the language, RefreshFromIDs).
    ''' </summary>
    Friend Enum menuResolveMode
        FirstTime = 0
        FirstTimeStoreIDs
        RefreshFromIDs
    End Enum

    ''' <summary>
    ''' The kinds of data texts that Translate knows.
    ''' </summary>
    Friend Enum menuTranslationType
        clsSty_mstrStyleName = 0
    End Enum

    ''' <summary>
    ''' The text of a data text of the given kind in the user interface's language (without its
    ''' text number).
    ''' </summary>
    Friend Function Translate(ByVal vstrText As String, ByVal veintType As menuTranslationType) As String
        Return Ty(vstrText)
    End Function
End Class
