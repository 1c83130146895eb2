''' <summary>
''' Serves the virtual-mode vocabulary grid (dgvVoc) in the Table tab of frmDBEdit: it knows the
''' grid's columns, reads each cell's value from the vocabulary table or the learning results,
''' and keeps the values of the row in edit ("single edit values") until the row is validated
''' and they are written back.
''' </summary>
Friend Class clsVirtualDgvVoc

    ' Columns in the order they were added to the grid
    Private ReadOnly mCol As New List(Of clsVirtualDgvVocColumn)

    ' Values of the row in edit, by column name, and the names of the columns the user changed
    Private ReadOnly mEditValue As New Dictionary(Of String, Object)
    Private ReadOnly mEditChanged As New List(Of String)

    ''' <summary>
    ''' Grid row whose values are held in the single edit values; -1 if no row is in edit.
    ''' </summary>
    Friend mintRowInEdit As Integer = -1

    Friend Sub Add(ByVal vCol As clsVirtualDgvVocColumn)
        mCol.Add(vCol)
    End Sub

    ''' <summary>
    ''' The column of that name; Nothing if the grid has none.
    ''' </summary>
    Friend Function ColumnOfName(ByVal vstrName As String) As clsVirtualDgvVocColumn
        For Each objCol As clsVirtualDgvVocColumn In mCol
            If objCol.mstrName = vstrName Then Return objCol
        Next
        Return Nothing
    End Function

    '=================================================================================
    'single edit values
    '=================================================================================

    Friend Sub ClearEditValues()
        mEditValue.Clear()
        mEditChanged.Clear()
    End Sub

    ''' <summary>
    ''' Ends the edit of the current row: the edit values are dropped and no row is in edit.
    ''' </summary>
    Friend Sub RowValidated()
        ClearEditValues()
        mintRowInEdit = -1
    End Sub

    ''' <summary>
    ''' Loads the values of all columns of entry vintVocID into the single edit values.
    ''' </summary>
    Friend Sub ReadEditValues(ByVal vVF As clsVF, ByVal vResults As clsResults, ByVal vintVocID As Integer)
        ClearEditValues()
        For Each objCol As clsVirtualDgvVocColumn In mCol
            mEditValue(objCol.mstrName) = ColumnValue(objCol.mstrName, vVF, vResults, vintVocID)
        Next
    End Sub

    ''' <summary>
    ''' Writes the edit values the user changed into entry vintVocID.
    ''' </summary>
    Friend Sub WriteEditValues(ByVal vVF As clsVF, ByVal vResults As clsResults, ByVal vintVocID As Integer)
        Dim objCol As clsVirtualDgvVocColumn

        For Each strName As String In mEditChanged
            objCol = ColumnOfName(strName)
            If objCol IsNot Nothing AndAlso Not objCol.IsReadOnly Then
                ColumnValue(strName, vVF, vResults, vintVocID) = mEditValue(strName)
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

    '=================================================================================
    'cell values
    '=================================================================================

    ''' <summary>
    ''' The value of column vstrColName for entry vintVocID, as the grid shows it.
    ''' </summary>
    Friend Property ColumnValue(ByVal vstrColName As String, ByVal vVF As clsVF, ByVal vResults As clsResults, ByVal vintVocID As Integer) As Object
        Get
            Dim objCol As clsVirtualDgvVocColumn
            Dim drow As DataRow
            Dim sngDay As Single
            Dim strTable As String

            objCol = ColumnOfName(vstrColName)
            If objCol Is Nothing Or vintVocID <= 0 Then Return Nothing

            Try
                Select Case objCol.meintFT
                    Case genuFT.Value
                        Return vResults.bytValue(vintVocID)
                    Case genuFT.FirstLearned
                        Return DateTextOfDay(vResults.sngFirstLearned(vintVocID))
                    Case genuFT.LastLearned
                        Return DateTextOfDay(vResults.sngLastLearned(vintVocID))
                    Case genuFT.Age
                        ' Days since the entry was last learned; empty if it never was.
                        sngDay = vResults.sngLastLearned(vintVocID)
                        If sngDay = 0 Then Return ""
                        Return CInt(Math.Floor(Now.Date.ToOADate() - sngDay))
                    Case genuFT.Units
                        Return vResults.shoUnits(vintVocID)
                    Case genuFT.TutBox
                        Return clsResults.TutBoxCaption(vResults.bytTutBox(vintVocID))
                    Case genuFT.Book
                        Return (vResults.bytBook(vintVocID) <> 0)
                End Select

                drow = vVF.mdtabVoc.Rows.Find(vintVocID)
                If drow Is Nothing Then Return Nothing

                Select Case objCol.meintFT
                    Case genuFT.VocID
                        Return vintVocID
                    Case genuFT.DateCreated, genuFT.DateChanged
                        If IsDBNull(drow(vstrColName)) Then Return ""
                        If CDate(drow(vstrColName)) = DtmMinValue() Then Return ""
                        Return CDate(drow(vstrColName)).ToShortDateString()
                    Case genuFT.RefCont
                        ' The category's name, as the combo column shows and gives it back (Mono
                        ' shows the value itself and reads the chosen text as the value's type).
                        strTable = TableOfColumn(vVF, vstrColName)
                        Return vVF.GetTableCont(strTable, ObjInt(drow(clsVF.IDRefColumn(strTable))), strTable)
                    Case Else
                        If IsDBNull(drow(vstrColName)) Then Return Nothing
                        Return drow(vstrColName)
                End Select

            Catch exc As Exception
                ErrorMsg(genuErrorLevel.OnlyForDeveloper, exc, "", "")
                Return Nothing
            End Try
        End Get
        Set(ByVal value As Object)
            Dim objCol As clsVirtualDgvVocColumn
            Dim drow As DataRow
            Dim strCol As String

            objCol = ColumnOfName(vstrColName)
            If objCol Is Nothing Or vintVocID <= 0 Then Exit Property
            If objCol.IsReadOnly Then Exit Property

            Try
                If objCol.meintFT = genuFT.Book Then
                    vResults.ReDimResult(vintVocID)
                    vResults.bytBook(vintVocID) = CByte(IIf(ObjBln(value, False, False), 1, 0))
                    Exit Property
                End If

                drow = vVF.mdtabVoc.Rows.Find(vintVocID)
                If drow Is Nothing Then Exit Property

                If objCol.meintFT = genuFT.RefCont Then
                    strCol = clsVF.IDRefColumn(TableOfColumn(vVF, vstrColName))
                    value = CatIDOfName(vVF, TableOfColumn(vVF, vstrColName), value)
                Else
                    strCol = vstrColName
                End If
                drow(strCol) = ValueForColumn(vVF.mdtabVoc.Columns(strCol), value)

            Catch exc As Exception
                ErrorMsg(genuErrorLevel.Medium, exc, "", Tx(Ty("Der Wert '~1' passt nicht in die Spalte '~2'.§§"), ObjStr(value, "", ""), vstrColName))
            End Try
        End Set
    End Property

    ''' <summary>
    ''' A learning date (a day number of the results) as date text; empty for 0.
    ''' </summary>
    Private Shared Function DateTextOfDay(ByVal vsngDay As Single) As String
        If vsngDay = 0 Then Return ""
        Return Date.FromOADate(vsngDay).ToShortDateString()
    End Function

    ''' <summary>
    ''' The category table shown by a combo column: the table of that name, else the table that
    ''' has a column of that name.
    ''' </summary>
    Private Shared Function TableOfColumn(ByVal vVF As clsVF, ByVal vstrColName As String) As String
        If vVF.mdset.Tables.Contains(vstrColName) Then Return vstrColName
        For Each dtab As DataTable In vVF.mdset.Tables
            If dtab IsNot vVF.mdtabVoc AndAlso dtab.Columns.Contains(vstrColName) Then Return dtab.TableName
        Next
        Return vstrColName
    End Function

    ''' <summary>
    ''' The ID of the row of category table vstrTable named vobjName; the value itself if no row is.
    ''' </summary>
    Private Shared Function CatIDOfName(ByVal vVF As clsVF, ByVal vstrTable As String, ByVal vobjName As Object) As Object
        For Each drow As DataRow In vVF.mdset.Tables(vstrTable).Rows
            If ObjStr(drow(vstrTable)) = ObjStr(vobjName) Then Return drow(clsVF.IDColumn(vstrTable))
        Next
        Return vobjName
    End Function

    ''' <summary>
    ''' Converts a value typed into a cell to the data type of the table column; an empty value
    ''' becomes DBNull, or the type's empty value where the column allows no DBNull.
    ''' </summary>
    Friend Shared Function ValueForColumn(ByVal vdcol As DataColumn, ByVal vobjValue As Object) As Object
        If vobjValue Is Nothing OrElse IsDBNull(vobjValue) OrElse (TypeOf vobjValue Is String AndAlso Trim(CStr(vobjValue)) = "") Then
            If vdcol.AllowDBNull Then Return DBNull.Value
            If vdcol.DataType Is GetType(String) Then Return ""
            If vdcol.DataType Is GetType(Boolean) Then Return False
            If vdcol.DataType Is GetType(Date) Then Return DtmMinValue()
            Return Convert.ChangeType(0, vdcol.DataType)
        End If
        If vdcol.DataType Is GetType(String) Then Return CStr(vobjValue)
        Return Convert.ChangeType(vobjValue, vdcol.DataType)
    End Function

    Friend Sub DisplayReadOnlyErrorMsg(ByVal vstrColName As String)
        MsgBox(Tx(Ty("Die Spalte '~1' kann nicht bearbeitet werden.§§"), vstrColName), MsgBoxStyle.Exclamation)
    End Sub

    '=================================================================================
    'columns of the grid
    '=================================================================================

    ''' <summary>
    ''' Identifies the set and order of columns, e.g. "Nr|Kat|User_Value"; column widths are
    ''' stored per sequence in gVFUserOpt.mstrEditColWidth as "[sequence]w,w,...".
    ''' </summary>
    Friend ReadOnly Property ColTypeSequence() As String
        Get
            Dim sb As New Text.StringBuilder
            For Each objCol As clsVirtualDgvVocColumn In mCol
                If sb.Length > 0 Then sb.Append("|")
                sb.Append(objCol.mstrName)
            Next
            Return sb.ToString()
        End Get
    End Property

    ''' <summary>
    ''' The widths of the columns, in the order of ColTypeSequence, e.g. "47,120,60".
    ''' </summary>
    Friend ReadOnly Property ColWidthSequence(ByVal vdgv As DataGridView) As String
        Get
            Dim sb As New Text.StringBuilder
            For Each objCol As clsVirtualDgvVocColumn In mCol
                If sb.Length > 0 Then sb.Append(",")
                If vdgv.Columns.Contains(objCol.mstrName) Then
                    sb.Append(DataStr(vdgv.Columns(objCol.mstrName).Width))
                Else
                    sb.Append("0")
                End If
            Next
            Return sb.ToString()
        End Get
    End Property

    Friend Sub SetDisplayIndices(ByVal vdgv As DataGridView)
        Dim intI As Integer

        For intI = 0 To mCol.Count - 1
            If vdgv.Columns.Contains(mCol(intI).mstrName) Then vdgv.Columns(mCol(intI).mstrName).DisplayIndex = intI
        Next
    End Sub

    Friend Sub SetReadOnly(ByVal vdgv As DataGridView)
        For Each objCol As clsVirtualDgvVocColumn In mCol
            If vdgv.Columns.Contains(objCol.mstrName) Then vdgv.Columns(objCol.mstrName).ReadOnly = objCol.IsReadOnly
        Next
    End Sub

    ''' <summary>
    ''' Sets the row header width and the column widths: those stored for this column sequence
    ''' in gVFUserOpt.mstrEditColWidth, otherwise the ID column gets its fixed width and the other
    ''' columns share the rest of the grid's width (less the vertical scroll bar).
    ''' </summary>
    Friend Sub SetColWidth(ByVal vdgv As DataGridView, ByVal vintRowHeadersWidth As Integer, ByVal vintVsbWidth As Integer)
        Dim strStored As String
        Dim strWidths() As String = Nothing
        Dim intPosF, intPosL As Integer
        Dim intI As Integer
        Dim intRest, intNRest As Integer

        vdgv.RowHeadersWidth = MaxInt(vintRowHeadersWidth, 4)
        If mCol.Count = 0 Then Exit Sub

        strStored = gVFUserOpt.mstrEditColWidth
        intPosF = InStr(strStored, "[" & ColTypeSequence & "]", CompareMethod.Binary)
        If intPosF > 0 Then
            intPosF += Len("[" & ColTypeSequence & "]")
            intPosL = InStr(intPosF, strStored, "[", CompareMethod.Binary)
            If intPosL = 0 Then intPosL = Len(strStored) + 1
            strWidths = Split(Mid(strStored, intPosF, intPosL - intPosF), ",")
            If strWidths.Length <> mCol.Count Then strWidths = Nothing
        End If

        If strWidths IsNot Nothing Then
            For intI = 0 To mCol.Count - 1
                If vdgv.Columns.Contains(mCol(intI).mstrName) And Val(strWidths(intI)) > 0 Then
                    vdgv.Columns(mCol(intI).mstrName).Width = CInt(Val(strWidths(intI)))
                End If
            Next
            Exit Sub
        End If

        intRest = vdgv.ClientSize.Width - vdgv.RowHeadersWidth - vintVsbWidth
        intNRest = 0
        For Each objCol As clsVirtualDgvVocColumn In mCol
            If objCol.meintFT = genuFT.VocID Then
                intRest -= frmDBEdit.mintGRID_ID_COLUMN_WIDTH_PX
            Else
                intNRest += 1
            End If
        Next
        For Each objCol As clsVirtualDgvVocColumn In mCol
            If vdgv.Columns.Contains(objCol.mstrName) Then
                If objCol.meintFT = genuFT.VocID Then
                    vdgv.Columns(objCol.mstrName).Width = frmDBEdit.mintGRID_ID_COLUMN_WIDTH_PX
                Else
                    vdgv.Columns(objCol.mstrName).Width = MaxInt(intRest \ MaxInt(intNRest, 1), 30)
                End If
            End If
        Next
    End Sub

End Class
