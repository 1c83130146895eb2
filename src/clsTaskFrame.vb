''' <summary>
''' The tasks the main window starts for a selection (clsFrameAction.SetPerformTask).
''' </summary>
Friend Class clsTaskFrame

    ''' <summary>
    ''' Members after None take the values 1, 2, 3 and onward in declared order, so inserting a
    ''' member in the middle renumbers every member after it.
    ''' </summary>
    Friend Enum menuType
        None = 0
        View
        Train
        MChoice
        Super
        Dictation
        Connect
        Memo
        Cross
        Search
        TextExport
        TextImport
        ExportDB
        PrintCard
        DBEdit
    End Enum

    ''' <summary>
    ''' The train type of a training task; genuTT.None for the other tasks.
    ''' </summary>
    Friend Shared Function TrainTypeOf(ByVal veintTask As menuType) As genuTT
        ' Only the eight training and puzzle tasks have a case here; Memo, TextExport, TextImport,
        ' ExportDB, PrintCard, DBEdit and None fall through to the final Return.
        Select Case veintTask
            Case menuType.View : Return genuTT.View
            Case menuType.Train : Return genuTT.Train
            Case menuType.MChoice : Return genuTT.MChoice
            Case menuType.Super : Return genuTT.Super
            Case menuType.Dictation : Return genuTT.Dictation
            Case menuType.Connect : Return genuTT.Connect
            Case menuType.Cross : Return genuTT.Cross
            Case menuType.Search : Return genuTT.Search
        End Select
        Return genuTT.None
    End Function

    ''' <summary>
    ''' The caption of a task's button.
    ''' </summary>
    Friend Shared Function Caption(ByVal veintTask As menuType) As String
        ' Every member except None has a case, and each key is passed to Ty exactly as written,
        ' "§§" suffix included.
        Select Case veintTask
            Case menuType.View : Return Ty("Anschauen§§")
            Case menuType.Train : Return Ty("Eintippen§§")
            Case menuType.MChoice : Return Ty("Multiple Choice§§")
            Case menuType.Super : Return Ty("Supertraining§§")
            Case menuType.Dictation : Return Ty("Diktat§§")
            Case menuType.Connect : Return Ty("Verbinden§§")
            Case menuType.Memo : Return Ty("Memory§§")
            Case menuType.Cross : Return Ty("Kreuzworträtsel§§")
            Case menuType.Search : Return Ty("Suchrätsel§§")
            Case menuType.TextExport : Return Ty("Textexport§§")
            Case menuType.TextImport : Return Ty("Textimport§§")
            Case menuType.ExportDB : Return Ty("Export§§")
            Case menuType.PrintCard : Return Ty("Karten drucken§§")
            Case menuType.DBEdit : Return Ty("Bearbeiten§§")
        End Select
        ' Reached for None, or for any integer cast to menuType that matches no member; the caller
        ' then gets an empty caption.
        Return ""
    End Function

End Class
