''' <summary>
''' The edition gate. The program holds no licence, so it answers as the unlicensed edition: at
''' most mintMAX_ENTRIES_UNLICENSED rows per table, and no export to a vocabulary file.
''' </summary>
Friend Class clsAccess

    Friend Enum menuEdition
        Unlicensed = 0
        Full = 1
    End Enum

    Friend Const mintMAX_ENTRIES_UNLICENSED As Integer = 100

    Private meintEdition As menuEdition = menuEdition.Unlicensed

    ''' <summary>
    ''' Sets another edition; only tests call it.
    ''' </summary>
    Friend Sub SetEditionForTest(ByVal veintEdition As menuEdition)
        meintEdition = veintEdition
    End Sub

    ''' <summary>
    ''' True if one more row may be added to the table. With vblnShowMsg a refusal is explained.
    ''' </summary>
    Friend Function AllowsNewEntry(ByVal vdtab As DataTable, ByVal vblnShowMsg As Boolean) As Boolean
        If meintEdition = menuEdition.Full Then Return True
        If vdtab Is Nothing OrElse vdtab.Rows.Count < mintMAX_ENTRIES_UNLICENSED Then Return True
        If vblnShowMsg Then
            MsgBox(Tx(Ty("Diese Ausgabe des Vokabeltrainers erlaubt höchstens ~1 Einträge je Tabelle. Es können keine weiteren Einträge aufgenommen werden."), _
                      CultStr(mintMAX_ENTRIES_UNLICENSED)), MsgBoxStyle.Exclamation)
        End If
        Return False
    End Function

    ''' <summary>
    ''' True if entries may be exported to a vocabulary file. With vblnShowMsg a refusal is
    ''' explained.
    ''' </summary>
    Friend Function AllowsExportVF(ByVal vblnShowMsg As Boolean) As Boolean
        If meintEdition = menuEdition.Full Then Return True
        If vblnShowMsg Then
            MsgBox(Ty("Diese Ausgabe des Vokabeltrainers kann keine Einträge in eine Vokabeldatei exportieren."), MsgBoxStyle.Exclamation)
        End If
        Return False
    End Function
End Class
