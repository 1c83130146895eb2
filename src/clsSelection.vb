''' <summary>
''' An ordered list of vocabulary IDs, 1-based (mintVocID(1) .. mintVocID(Count)). It is made from the
''' filter bytes of clsResults, from the whole file, from a training unit or from a puzzle, and it is
''' written back to the filter bytes with SetToFilter.
''' </summary>
Friend Class clsSelection

    Private mintID() As Integer
    Private mintN As Integer

    Friend Sub New()
        Clear()
    End Sub

    Friend Sub Clear()
        mintN = 0
        ReDim mintID(16)
    End Sub

    ''' <summary>
    ''' Makes room for vintM IDs; the IDs already held are kept.
    ''' </summary>
    Friend Sub ReDimVocID(ByVal vintM As Integer)
        If vintM > UBound(mintID) Then ReDim Preserve mintID(vintM)
    End Sub

    Friend ReadOnly Property Count() As Integer
        Get
            Return mintN
        End Get
    End Property

    Friend ReadOnly Property IsEmpty() As Boolean
        Get
            Return mintN = 0
        End Get
    End Property

    ''' <summary>
    ''' The ID at the 1-based position; 0 outside 1 .. Count.
    ''' </summary>
    Friend ReadOnly Property mintVocID(ByVal vintIndex As Integer) As Integer
        Get
            If vintIndex < 1 Or vintIndex > mintN Then Return 0
            Return mintID(vintIndex)
        End Get
    End Property

    Friend Sub Add(ByVal vintVocID As Integer)
        If mintN + 1 > UBound(mintID) Then ReDim Preserve mintID(2 * UBound(mintID) + 1)
        mintN += 1
        mintID(mintN) = vintVocID
    End Sub

    ''' <summary>
    ''' The 1-based position of the ID, 0 when it is not held.
    ''' </summary>
    Friend Function IndexOf(ByVal vintVocID As Integer) As Integer
        Dim intI As Integer
        For intI = 1 To mintN
            If mintID(intI) = vintVocID Then Return intI
        Next intI
        Return 0
    End Function

    Friend Function Contains(ByVal vintVocID As Integer) As Boolean
        Return IndexOf(vintVocID) > 0
    End Function

    ''' <summary>
    ''' Removes the ID, if held; the order of the others is kept.
    ''' </summary>
    Friend Sub Remove(ByVal vintVocID As Integer)
        Dim intI As Integer = IndexOf(vintVocID)
        If intI = 0 Then Exit Sub
        For intI = intI To mintN - 1
            mintID(intI) = mintID(intI + 1)
        Next intI
        mintN -= 1
    End Sub

    ''' <summary>
    ''' All entries whose filter byte is set, in ascending ID order, or in the user's order
    ''' (intSort) when vblnSortByUserOrder is True.
    ''' </summary>
    Friend Sub GetFromFilter(ByVal vVF As clsVF, ByVal vResults As clsResults, ByVal vblnSortByUserOrder As Boolean, ByVal vblnDescending As Boolean)
        Dim intVocID As Integer

        Clear()
        vVF.CalcVocIDMax(vResults)
        ReDimVocID(vVF.mintVocIDMax + 1)
        For intVocID = 1 To vVF.mintVocIDMax
            If vResults(intVocID) <> 0 Then
                If Not vVF.mdtabVoc.Rows.Find(intVocID) Is Nothing Then Add(intVocID)
            End If
        Next intVocID
        If vblnSortByUserOrder Then SortByUserOrder(vResults, vblnDescending)
    End Sub

    ''' <summary>
    ''' All entries of the file in ascending ID order.
    ''' </summary>
    Friend Sub GetFromVF(ByVal vVF As clsVF, ByVal vResults As clsResults)
        Dim drow As DataRow
        Clear()
        ReDimVocID(vVF.mdtabVoc.Rows.Count + 1)
        For Each drow In vVF.mdtabVoc.Rows
            If drow.RowState <> DataRowState.Deleted Then Add(ObjInt(drow("Nr"), 0, 0))
        Next drow
        SortBy(Function(vintID As Integer) CDbl(vintID), False)
    End Sub

    ''' <summary>
    ''' The entries of the current unit, in the unit's order, each once.
    ''' </summary>
    Friend Sub GetFromAbfs(ByVal vVF As clsVF, ByVal vResults As clsResults, ByVal vAbfs As clsAbfs)
        Dim intI As Integer
        Clear()
        For intI = 1 To vAbfs.Count
            AddOnce(vAbfs.mAbf(intI).mintVocID)
        Next intI
    End Sub

    ''' <summary>
    ''' The entries of a crossword or search puzzle, in the puzzle's order, each once.
    ''' </summary>
    Friend Sub GetFromCAbfs(ByVal vVF As clsVF, ByVal vResults As clsResults, ByVal vCAbfs As clsCrossAbfs)
        Dim intI As Integer
        Clear()
        For intI = 1 To vCAbfs.mintNCAbf
            AddOnce(vCAbfs.mCAbf(intI).mintVocID)
        Next intI
    End Sub

    Private Sub AddOnce(ByVal vintVocID As Integer)
        If vintVocID > 0 AndAlso Not Contains(vintVocID) Then Add(vintVocID)
    End Sub

    ''' <summary>
    ''' Writes the selection to the filter bytes: 1 for each held ID, and the position as the
    ''' user's order. With vblnAdd False all other filter bytes are cleared first.
    ''' </summary>
    Friend Sub SetToFilter(ByVal vResults As clsResults, ByVal vblnAdd As Boolean)
        Dim intI As Integer
        If Not vblnAdd Then vResults.ClearFilter()
        For intI = 1 To mintN
            If mintID(intI) > vResults.intNResult Then vResults.ReDimResult(mintID(intI))
            vResults(mintID(intI)) = 1
            vResults.intSort(mintID(intI)) = intI
        Next intI
    End Sub

    ''' <summary>
    ''' Keeps a part of the selection, as chosen by the index of frmFilter's cboLimitCrit:
    ''' 0 all, 2 the first n, 3 the last n, 4 n at random, 6 the n worst, 7 the n best,
    ''' 9 the n oldest, 10 the n freshest, 12 all with a bookmark, 13 all without one
    ''' (1, 5, 8 and 11 are separators and keep all). The order of the kept IDs is unchanged.
    ''' </summary>
    Friend Sub Limit(ByVal vintLimitCrit As Integer, ByVal vintN As Integer, ByVal vResults As clsResults)
        Dim intI As Integer
        Dim dblKey() As Double
        Dim intOrder() As Integer
        Dim blnKeep() As Boolean
        Dim intN As Integer

        If mintN = 0 Then Exit Sub
        If vintN < 0 Then vintN = 0

        ReDim blnKeep(mintN)
        Select Case vintLimitCrit
            Case 12, 13
                For intI = 1 To mintN
                    blnKeep(intI) = ((vResults.bytBook(mintID(intI)) <> 0) = (vintLimitCrit = 12))
                Next intI
            Case 2, 3, 4, 6, 7, 9, 10
                If vintN >= mintN Then Exit Sub
                ReDim dblKey(mintN - 1)
                ReDim intOrder(mintN - 1)
                For intI = 1 To mintN
                    intOrder(intI - 1) = intI
                    Select Case vintLimitCrit
                        Case 2 : dblKey(intI - 1) = intI
                        Case 3 : dblKey(intI - 1) = -intI
                        Case 4 : dblKey(intI - 1) = Rnd()
                        Case 6 : dblKey(intI - 1) = vResults.bytValue(mintID(intI))
                        Case 7 : dblKey(intI - 1) = -CDbl(vResults.bytValue(mintID(intI)))
                        Case 9 : dblKey(intI - 1) = vResults.sngLastLearned(mintID(intI))
                        Case 10 : dblKey(intI - 1) = -CDbl(vResults.sngLastLearned(mintID(intI)))
                    End Select
                Next intI
                ' A stable order: equal keys keep the selection's order.
                Array.Sort(dblKey, intOrder)
                StableFix(dblKey, intOrder)
                For intI = 0 To vintN - 1
                    blnKeep(intOrder(intI)) = True
                Next intI
            Case Else
                Exit Sub
        End Select

        intN = 0
        For intI = 1 To mintN
            If blnKeep(intI) Then
                intN += 1
                mintID(intN) = mintID(intI)
            End If
        Next intI
        mintN = intN
    End Sub

    ''' <summary>
    ''' Array.Sort is not stable: within runs of equal keys, the positions are put back in
    ''' ascending order.
    ''' </summary>
    Private Shared Sub StableFix(ByVal vdblKey() As Double, ByVal rintOrder() As Integer)
        Dim intA As Integer = 0
        Dim intB As Integer
        Do While intA <= UBound(vdblKey)
            intB = intA
            Do While intB < UBound(vdblKey) AndAlso vdblKey(intB + 1) = vdblKey(intA)
                intB += 1
            Loop
            If intB > intA Then Array.Sort(rintOrder, intA, intB - intA + 1)
            intA = intB + 1
        Loop
    End Sub

    ''' <summary>
    ''' Orders the IDs by the user's order (intSort of the results).
    ''' </summary>
    Friend Sub SortByUserOrder(ByVal vResults As clsResults, ByVal vblnDescending As Boolean)
        SortBy(Function(vintID As Integer) CDbl(vResults.intSort(vintID)), vblnDescending)
    End Sub

    ''' <summary>
    ''' Orders the IDs by a sort string such as "{Voc.[DateCreated] DESC}{[Rnd-Var]}" (see clsSort).
    ''' With vblnStoreUserOrder the new order is stored as the user's order (intSort).
    ''' </summary>
    Friend Sub Sort(ByVal vVF As clsVF, ByVal vResults As clsResults, ByVal vstrSort As String, ByVal vblnStoreUserOrder As Boolean)
        Dim objSort As New clsSort
        Dim intF As Integer
        Dim intI As Integer
        Dim objKeys()() As Object
        Dim intPos() As Integer

        objSort.FromString(vstrSort, vVF)
        If mintN = 0 Then Exit Sub

        If objSort.mintNField > 0 Then
            ReDim objKeys(mintN - 1)
            ReDim intPos(mintN - 1)
            For intI = 1 To mintN
                intPos(intI - 1) = intI
                ReDim objKeys(intI - 1)(objSort.mintNField)
                For intF = 1 To objSort.mintNField
                    objKeys(intI - 1)(intF) = SortKey(vVF, vResults, objSort.mField(intF).mstrField, mintID(intI))
                Next intF
                objKeys(intI - 1)(0) = intI
            Next intI

            Array.Sort(intPos, New Comparison(Of Integer)(Function(a As Integer, b As Integer) As Integer
                                   Dim intC As Integer
                                   For intF2 As Integer = 1 To objSort.mintNField
                                       intC = CompareKeys(objKeys(a - 1)(intF2), objKeys(b - 1)(intF2))
                                       If objSort.mField(intF2).mblnDesc Then intC = -intC
                                       If intC <> 0 Then Return intC
                                   Next intF2
                                   Return a.CompareTo(b)
                               End Function))
            Dim intNew(mintN) As Integer
            For intI = 1 To mintN
                intNew(intI) = mintID(intPos(intI - 1))
            Next intI
            For intI = 1 To mintN
                mintID(intI) = intNew(intI)
            Next intI
        End If

        If vblnStoreUserOrder Then
            For intI = 1 To mintN
                vResults.intSort(mintID(intI)) = intI
            Next intI
        End If
    End Sub

    Private Shared Function CompareKeys(ByVal vobjA As Object, ByVal vobjB As Object) As Integer
        If TypeOf vobjA Is String OrElse TypeOf vobjB Is String Then
            Return String.Compare(CStr(vobjA), CStr(vobjB), StringComparison.CurrentCultureIgnoreCase)
        End If
        Return CDbl(vobjA).CompareTo(CDbl(vobjB))
    End Function

    Private Shared Function SortKey(ByVal vVF As clsVF, ByVal vResults As clsResults, ByVal vstrField As String, ByVal vintVocID As Integer) As Object
        Dim drow As DataRow
        Dim objValue As Object

        Select Case vstrField
            Case "Nr" : Return CDbl(vintVocID)
            Case "Rnd-Var" : Return CDbl(Rnd())
            ' A fixed random order: the same ID always gets the same key.
            Case "Rnd-Fix" : Return CDbl((vintVocID * 7919L) Mod 10007L)
            Case "User_Value" : Return CDbl(vResults.bytValue(vintVocID))
            Case "User_Age" : Return -CDbl(vResults.sngLastLearned(vintVocID))
            Case "User_FirstLearned" : Return CDbl(vResults.sngFirstLearned(vintVocID))
            Case "User_LastLearned" : Return CDbl(vResults.sngLastLearned(vintVocID))
            Case "User_Book" : Return CDbl(vResults.bytBook(vintVocID))
            Case "User_Units" : Return CDbl(vResults.shoUnits(vintVocID))
            Case "User_TutBox" : Return CDbl(vResults.bytTutBox(vintVocID))
            Case "User_TutPos" : Return CDbl(vResults.intTutPos(vintVocID))
            Case "User_TutNextDate" : Return CDbl(vResults.sngTutNextDate(vintVocID))
        End Select

        drow = vVF.mdtabVoc.Rows.Find(vintVocID)
        If drow Is Nothing Then Return ""
        ' The caption of a language is taken from its entry, so that it needs no computed column.
        For intLang As Integer = 1 To 2
            If vstrField = vVF.mstrCOL_STR_CAPT(intLang) Then Return clsVF.CaptionOfEntry(ObjStr(drow(vVF.mstrCOL_STR_ENT(intLang)), "", ""))
        Next intLang
        If Not vVF.mdtabVoc.Columns.Contains(vstrField) Then Return ""
        objValue = drow(vstrField)
        If IsDBNull(objValue) Then Return ""
        If TypeOf objValue Is Date Then Return CDate(objValue).ToOADate()
        If TypeOf objValue Is String Then Return CStr(objValue)
        If IsNumeric(objValue) Then Return CDbl(objValue)
        Return CStr(objValue)
    End Function

    Private Sub SortBy(ByVal vKey As Func(Of Integer, Double), ByVal vblnDescending As Boolean)
        Dim intI As Integer
        If mintN < 2 Then Exit Sub
        Dim dblKey(mintN - 1) As Double
        Dim intIDs(mintN - 1) As Integer
        For intI = 1 To mintN
            intIDs(intI - 1) = mintID(intI)
            dblKey(intI - 1) = IIf(vblnDescending, -vKey(mintID(intI)), vKey(mintID(intI)))
        Next intI
        Dim intPos(mintN - 1) As Integer
        For intI = 0 To mintN - 1
            intPos(intI) = intI
        Next intI
        Array.Sort(dblKey, intPos)
        StableFix(dblKey, intPos)
        For intI = 1 To mintN
            mintID(intI) = intIDs(intPos(intI - 1))
        Next intI
    End Sub

End Class
