''' <summary>
''' One column of a virtual category grid (dgvCat_1 .. dgvCat_3) of frmDBEdit.
''' </summary>
Friend Class clsVirtualDgvCatColumn

    ''' <summary>
    ''' What a column of a category table holds: the ID, the category's name (the column named
    ''' after the table), the lower and upper bound of a number or text range, or an alias.
    ''' </summary>
    Friend Enum menuType
        ID
        Name
        MinNum
        MaxNum
        MinText
        MaxText
        AliasText
    End Enum

    ' Name of the grid column, which is also the name of the column in the category table
    Friend mstrName As String
    Friend meintType As menuType

    Friend Sub New(ByVal vstrName As String, ByVal veintType As menuType)
        mstrName = vstrName
        meintType = veintType
    End Sub

End Class
