''' <summary>
''' Links the rows of a category table to the items of a combo box: for each item the ID of its
''' category row.
''' </summary>
Friend Class clsCatEntryRef

    Private mdtabCat As DataTable
    Private mdicCatIDOfItem As New Dictionary(Of Integer, Integer)
    Private mdicItemOfCatID As New Dictionary(Of Integer, Integer)

    Friend Sub New(ByVal vdtabCat As DataTable)
        mdtabCat = vdtabCat
    End Sub

    Friend Sub AddRef(ByVal vintCatID As Integer, ByVal vintCboItem As Integer)
        mdicCatIDOfItem(vintCboItem) = vintCatID
        If Not mdicItemOfCatID.ContainsKey(vintCatID) Then mdicItemOfCatID(vintCatID) = vintCboItem
    End Sub

    ''' <summary>
    ''' The category ID of a combo item; 0 (no category) for an item without one, such as -1.
    ''' </summary>
    Friend Function CatIDOfCboItem(ByVal vintCboItem As Integer) As Integer
        Dim intID As Integer
        If mdicCatIDOfItem.TryGetValue(vintCboItem, intID) Then Return intID
        Return 0
    End Function

    ''' <summary>
    ''' The combo item of a category ID; -1 if no item has it.
    ''' </summary>
    Friend Function CboItemOfCatID(ByVal vintCatID As Integer) As Integer
        Dim intItem As Integer
        If mdicItemOfCatID.TryGetValue(vintCatID, intItem) Then Return intItem
        Return -1
    End Function
End Class
