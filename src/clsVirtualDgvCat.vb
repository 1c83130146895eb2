''' <summary>
''' Serves one virtual-mode category grid (dgvCat_1 .. dgvCat_3) in the Table tab of frmDBEdit:
''' the grid shows the rows of a category table mdtabCat, one grid row per table row plus the
''' new-row placeholder, and the values of the row in edit are held here until the row is
''' validated.
''' </summary>
Friend Class clsVirtualDgvCat

    ' The category table shown by the grid and its field type (SelRef, SelNum, SelText, SelAttr)
    Friend mdtabCat As DataTable
    Friend meintType As genuFT

    ''' <summary>
    ''' Grid row whose values are held in the single edit values; -1 if no row is in edit.
    ''' </summary>
    Friend mintRowInEdit As Integer = -1

    ' Columns in the order they were added to the grid
    Private ReadOnly mCol As New List(Of clsVirtualDgvCatColumn)

    ' Values of the row in edit, by column name, and the names of the columns the user changed
    Private ReadOnly mEditValue As New Dictionary(Of String, Object)
    Private ReadOnly mEditChanged As New List(Of String)

    Friend Sub New(ByVal vdtabCat As DataTable, ByVal veintType As genuFT)
        mdtabCat = vdtabCat
        meintType = veintType
    End Sub

    Friend Sub Add(ByVal vCol As clsVirtualDgvCatColumn)
        mCol.Add(vCol)
    End Sub

    Private Function ColumnOfName(ByVal vstrName As String) As clsVirtualDgvCatColumn
        For Each objCol As clsVirtualDgvCatColumn In mCol
            If objCol.mstrName = vstrName Then Return objCol
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' True if the user changed a value of the row in edit.
    ''' </summary>
    Friend ReadOnly Property EntryChanged() As Boolean
        Get
            Return mEditChanged.Count > 0
        End Get
    End Property

    '=================================================================================
    'single edit values
    '=================================================================================

    Friend Sub ClearEditValues()
        mEditValue.Clear()
        mEditChanged.Clear()
    End Sub

    Friend Sub RowValidated()
        ClearEditValues()
        mintRowInEdit = -1
    End Sub

    ''' <summary>
    ''' Loads the values of table row vintRow into the single edit values.
    ''' </summary>
    Friend Sub ReadEditValues(ByVal vintRow As Integer)
        ClearEditValues()
        For Each objCol As clsVirtualDgvCatColumn In mCol
            mEditValue(objCol.mstrName) = ColumnValue(objCol.mstrName, vintRow)
        Next
    End Sub

    ''' <summary>
    ''' Writes the edit values the user changed into table row vintRow (the ID is never
    ''' written).
    ''' </summary>
    Friend Sub WriteEditValues(ByVal vintRow As Integer)
        Dim objCol As clsVirtualDgvCatColumn
        Dim dtr As DataRow

        If vintRow < 0 Or vintRow >= mdtabCat.Rows.Count Then Exit Sub
        dtr = mdtabCat.Rows(vintRow)
        For Each strName As String In mEditChanged
            objCol = ColumnOfName(strName)
            If objCol IsNot Nothing AndAlso objCol.meintType <> clsVirtualDgvCatColumn.menuType.ID AndAlso mdtabCat.Columns.Contains(strName) Then
                Try
                    dtr(strName) = clsVirtualDgvVoc.ValueForColumn(mdtabCat.Columns(strName), mEditValue(strName))
                Catch exc As Exception
                    ErrorMsg(genuErrorLevel.Medium, exc, "", Tx(Ty("Der Wert '~1' passt nicht in die Spalte '~2'.§§"), ObjStr(mEditValue(strName), "", ""), strName))
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' Gives every column of a new row that still holds DBNull and allows none its empty value
    ''' ("" or 0), so that columns not shown in the grid are valid too.
    ''' </summary>
    Friend Sub WriteEmptyValues(ByVal vdtr As DataRow)
        For Each dcol As DataColumn In mdtabCat.Columns
            If IsDBNull(vdtr(dcol)) AndAlso Not dcol.AllowDBNull AndAlso Not dcol.AutoIncrement Then
                vdtr(dcol) = clsVirtualDgvVoc.ValueForColumn(dcol, Nothing)
            End If
        Next
    End Sub

    Friend Property SingleEditValue(ByVal vstrColName As String, ByVal vdgv As DataGridView) As Object
        Get
            Dim objValue As Object = Nothing
            If mEditValue.TryGetValue(vstrColName, objValue) Then Return objValue
            Return Nothing
        End Get
        Set(ByVal value As Object)
            mEditValue(vstrColName) = value
            If Not mEditChanged.Contains(vstrColName) Then mEditChanged.Add(vstrColName)
        End Set
    End Property

    ''' <summary>
    ''' The value of column vstrColName in table row vintRow; Nothing outside the table.
    ''' </summary>
    Friend ReadOnly Property ColumnValue(ByVal vstrColName As String, ByVal vintRow As Integer) As Object
        Get
            If vintRow < 0 Or vintRow >= mdtabCat.Rows.Count Then Return Nothing
            If Not mdtabCat.Columns.Contains(vstrColName) Then Return Nothing
            If IsDBNull(mdtabCat.Rows(vintRow)(vstrColName)) Then Return Nothing
            Return mdtabCat.Rows(vintRow)(vstrColName)
        End Get
    End Property

    Friend Sub DisplayReadOnlyErrorMsg(ByVal vstrColName As String)
        MsgBox(Tx(Ty("Die Spalte '~1' kann nicht bearbeitet werden.§§"), vstrColName), MsgBoxStyle.Exclamation)
    End Sub

    '=================================================================================
    'columns of the grid
    '=================================================================================

    ''' <summary>
    ''' Row header width, the ID column's width, and the rest of the grid's width (less the
    ''' vertical scroll bar) shared by the other columns.
    ''' </summary>
    Friend Sub SetColWidth(ByVal vdgv As DataGridView, ByVal vintRowHeadersWidth As Integer, ByVal vintVsbWidth As Integer, ByVal vintIDWidth As Integer)
        Dim intRest As Integer
        Dim intNRest As Integer

        vdgv.RowHeadersWidth = MaxInt(vintRowHeadersWidth, 4)
        intRest = vdgv.ClientSize.Width - vdgv.RowHeadersWidth - vintVsbWidth
        For Each objCol As clsVirtualDgvCatColumn In mCol
            If objCol.meintType = clsVirtualDgvCatColumn.menuType.ID Then
                intRest -= vintIDWidth
            Else
                intNRest += 1
            End If
        Next
        For Each objCol As clsVirtualDgvCatColumn In mCol
            If vdgv.Columns.Contains(objCol.mstrName) Then
                If objCol.meintType = clsVirtualDgvCatColumn.menuType.ID Then
                    vdgv.Columns(objCol.mstrName).Width = vintIDWidth
                Else
                    vdgv.Columns(objCol.mstrName).Width = MaxInt(intRest \ MaxInt(intNRest, 1), 30)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' The ID column is kept by the program; all other columns may be edited.
    ''' </summary>
    Friend Sub SetReadOnly(ByVal vdgv As DataGridView)
        For Each objCol As clsVirtualDgvCatColumn In mCol
            If vdgv.Columns.Contains(objCol.mstrName) Then
                vdgv.Columns(objCol.mstrName).ReadOnly = (objCol.meintType = clsVirtualDgvCatColumn.menuType.ID)
            End If
        Next
    End Sub

End Class
