''' <summary>
''' The additional categories of a vocabulary file: one per category table, with its type
''' (reference, number, text or attribute).
''' </summary>
Friend Class clsCats
    Implements IDisposable

    Friend mstrTable As New List(Of String)
    Friend meintType As New List(Of genuFT)

    Friend ReadOnly Property Count As Integer
        Get
            Return mstrTable.Count
        End Get
    End Property

    ''' <summary>
    ''' Collects the categories of the file, in the order of the vocabulary table's columns.
    ''' </summary>
    Friend Sub Calc(ByVal vVF As clsVF)
        mstrTable.Clear()
        meintType.Clear()
        If vVF.mdtabVoc Is Nothing Then Exit Sub
        For Each col As DataColumn In vVF.mdtabVoc.Columns
            Dim eintFT As genuFT = clsVF.GetFieldType(col)
            Select Case eintFT
                Case genuFT.SelRef
                    mstrTable.Add(clsVF.TableOfIDRefColumn(col.ColumnName))
                    meintType.Add(eintFT)
                Case genuFT.SelNum, genuFT.SelText, genuFT.SelAttr
                    mstrTable.Add(col.ColumnName)
                    meintType.Add(eintFT)
            End Select
        Next
    End Sub

    Friend Sub Dispose() Implements IDisposable.Dispose
        mstrTable.Clear()
        meintType.Clear()
    End Sub
End Class
