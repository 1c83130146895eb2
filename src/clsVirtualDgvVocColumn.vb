''' <summary>
''' One column of the virtual vocabulary grid (dgvVoc) of frmDBEdit: the grid column's name and
''' the field type that decides where its values come from and whether it may be edited.
''' </summary>
Friend Class clsVirtualDgvVocColumn

    ' Name of the grid column (a Voc column, a category table or a "User_..." pseudo-field)
    Friend mstrName As String
    ' Field type of the column
    Friend meintFT As genuFT

    Friend Sub New(ByVal vstrName As String, ByVal veintFT As genuFT)
        mstrName = vstrName
        meintFT = veintFT
    End Sub

    ''' <summary>
    ''' True for columns whose values are computed or kept by the program: the number, the
    ''' caption, the dates and the learning results (the bookmark may be set by the user).
    ''' </summary>
    Friend ReadOnly Property IsReadOnly() As Boolean
        Get
            Select Case meintFT
                Case genuFT.SelRef, genuFT.SelNum, genuFT.SelText, genuFT.SelAttr, genuFT.RefCont, genuFT.Book
                    Return False
                Case Else
                    Return True
            End Select
        End Get
    End Property

End Class
