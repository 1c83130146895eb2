''' <summary>
''' The query items of the running unit (gAbfs), 1-based. A training form links its queue,
''' learning system and box graph here (mUnitToAsk, mUnitLearnSys, mUnitGraphState), so that
''' SaveVT3 and LoadVT3 keep the whole unit and a saved unit continues where it stopped.
''' </summary>
Friend Class clsAbfs

    ' Marks an evaluated item as learned for frmEvaluate (above every box of a system)
    Friend Const mintBOX_EVAL_LEARNED As Integer = 32000

    Private mAbfArr() As clsAbf
    Private mintN As Integer

    Friend mUnitToAsk As clsToAsk
    Friend mUnitLearnSys As clsSys
    Friend mUnitGraphState As clsGraphState

    Friend Sub New()
        Clear()
    End Sub

    Friend Sub Clear()
        mintN = 0
        ReDim mAbfArr(16)
        ' Item 0 is empty (no vocabulary): a screen's unused slot points at it
        mAbfArr(0) = New clsAbf
        mUnitToAsk = Nothing
        mUnitLearnSys = Nothing
        mUnitGraphState = Nothing
    End Sub

    Friend ReadOnly Property Count() As Integer
        Get
            Return mintN
        End Get
    End Property

    Friend ReadOnly Property mAbf(ByVal vintIndex As Integer) As clsAbf
        Get
            Return mAbfArr(vintIndex)
        End Get
    End Property

    Friend Function Add(ByVal vAbf As clsAbf) As Integer
        If mintN + 1 > UBound(mAbfArr) Then ReDim Preserve mAbfArr(2 * UBound(mAbfArr) + 1)
        mintN += 1
        mAbfArr(mintN) = vAbf
        Return mintN
    End Function

    ''' <summary>
    ''' Makes the unit from a selection: one item per vocabulary, all not yet asked (box 0). The
    ''' word lines of the entry are asked ("3"), its sentences are hidden ("0").
    ''' </summary>
    Friend Sub CreateFromSelection(ByVal vSelection As clsSelection, ByVal veintCont As clsAbf.menuCont, ByVal veintDirec As clsAbf.menuDirec)
        Dim intI As Integer
        Dim objAbf As clsAbf
        Dim dtrVoc As DataRow
        Clear()
        For intI = 1 To vSelection.Count
            dtrVoc = gVF.mdtabVoc.Rows.Find(vSelection.mintVocID(intI))
            If Not dtrVoc Is Nothing Then
                objAbf = New clsAbf
                With objAbf
                    .mintVocID = vSelection.mintVocID(intI)
                    .meintCont = veintCont
                    .meintBlock = clsAbf.menuBlock.Wrd
                    .meintDirec = veintDirec
                    MatricesOfText(ObjStr(dtrVoc(gVF.mstrCOL_STR_ENT(1)), "", ""), 1, .mstrQVocMx, .mstrQSentMx)
                    MatricesOfText(ObjStr(dtrVoc(gVF.mstrCOL_STR_ENT(2)), "", ""), 2, .mstrAVocMx, .mstrASentMx)
                    .mintSuperLenQ = NWordsOfText(ObjStr(dtrVoc(gVF.mstrCOL_STR_ENT(1)), "", ""))
                    .mintSuperLenA = NWordsOfText(ObjStr(dtrVoc(gVF.mstrCOL_STR_ENT(2)), "", ""))
                End With
                Add(objAbf)
            End If
        Next intI
    End Sub

    ''' <summary>
    ''' The number of words of an entry without its markup: Superlearning gives a longer entry more
    ''' time to read (msngSuperTime(4) percent of a second per word).
    ''' </summary>
    Private Shared Function NWordsOfText(ByVal vstrText As String) As Integer
        Dim strPlain As String = Text.RegularExpressions.Regex.Replace(vstrText, "\[[^\]]*\]", " ")
        Return Strings.Split(Trim(Text.RegularExpressions.Regex.Replace(strPlain, "\s+", " ")), " ").Count(Function(str) str <> "")
    End Function

    ''' <summary>
    ''' One char per word line ("3") and per sentence line ("0"), as the training reads its fates
    ''' per line; comment lines have none.
    ''' </summary>
    Private Sub MatricesOfText(ByVal vstrText As String, ByVal vshoLang As Short, ByRef rstrVocMx As String, ByRef rstrSentMx As String)
        Dim objVEntry As clsVEntry
        Dim intLin As Integer
        Dim blnSent As Boolean = False
        rstrVocMx = ""
        rstrSentMx = ""
        Try
            objVEntry = New clsVEntry(vshoLang, vstrText, True, True, True, True, gVF, 0, False, "")
            For intLin = 0 To objVEntry.mintNVLin - 1
                Select Case objVEntry.mVLin(intLin).Type
                    Case clsVLin.menuType.Comment, clsVLin.menuType.GeneralComment
                    Case Else
                        ' From the first sentence on every line belongs to the sentences
                        If blnSent Or objVEntry.LinIsPhr(intLin) Then
                            blnSent = True
                            rstrSentMx &= "0"
                        Else
                            rstrVocMx &= "3"
                        End If
                End Select
            Next intLin
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.OnlyForDeveloper, exc)
        End Try
        If rstrVocMx = "" Then rstrVocMx = "3"
    End Sub

    Friend Sub Swap(ByVal vintI As Integer, ByVal vintJ As Integer)
        Dim objAbf As clsAbf = mAbfArr(vintI)
        mAbfArr(vintI) = mAbfArr(vintJ)
        mAbfArr(vintJ) = objAbf
    End Sub

    Friend Function IsValidIndex(ByVal vintIndex As Integer) As Boolean
        Return vintIndex >= 1 And vintIndex <= mintN
    End Function

    ''' <summary>
    ''' The index clamped to 1..Count (1 for an empty unit).
    ''' </summary>
    Friend Function ValidIndex(ByVal vintIndex As Integer) As Integer
        Return MinMaxInt(vintIndex, 1, MaxInt(mintN, 1))
    End Function

    ''' <summary>
    ''' Appends a copy of item vintIAbf that holds only the parts whose task letter is vchrFate
    ''' ("w" wrong, "r" right); those parts are removed from the original item. The task strings
    ''' hold one letter per matrix char.
    ''' </summary>
    Friend Sub Split(ByVal vUnitOpt As clsUnitOpt, ByVal vintIAbf As Integer, ByVal vstrVocTask As String, ByVal vstrSentTask As String, ByVal vchrFate As Char)
        Dim objOld As clsAbf = mAbfArr(vintIAbf)
        Dim objNew As New clsAbf
        objNew.CopyFrom(objOld)
        objNew.mintTry = 0
        objNew.mintMis = 0
        objNew.mintTime = 0
        SplitMx(objOld.mstrQVocMx, objNew.mstrQVocMx, vstrVocTask, vchrFate)
        SplitMx(objOld.mstrQSentMx, objNew.mstrQSentMx, vstrSentTask, vchrFate)
        If objOld.meintCont = clsAbf.menuCont.Translation Then
            SplitMx(objOld.mstrAVocMx, objNew.mstrAVocMx, vstrVocTask, vchrFate)
            SplitMx(objOld.mstrASentMx, objNew.mstrASentMx, vstrSentTask, vchrFate)
        End If
        Add(objNew)
        vUnitOpt.mintNAbfSplit += 1
    End Sub

    Private Sub SplitMx(ByRef rstrOld As String, ByRef rstrNew As String, ByVal vstrTask As String, ByVal vchrFate As Char)
        Dim intPos As Integer
        Dim chrOld As Char
        Dim strOld As String = ""
        Dim strNew As String = ""
        For intPos = 1 To Len(rstrOld)
            chrOld = CChar(Mid(rstrOld, intPos, 1))
            If chrOld = "3"c And intPos <= Len(vstrTask) AndAlso Mid(vstrTask, intPos, 1) = vchrFate Then
                strOld &= "0"
                strNew &= "3"
            ElseIf chrOld = "3"c Then
                strOld &= "3"
                strNew &= "0"
            Else
                strOld &= chrOld
                strNew &= chrOld
            End If
        Next intPos
        rstrOld = strOld
        rstrNew = strNew
    End Sub

    Friend Sub StoreExamResult()
        Dim intI As Integer
        For intI = 1 To mintN
            With mAbfArr(intI)
                .mintExamResBox = .mintBox
                .mintExamResMis = .mintMis
                .mintExamResTry = .mintTry
                .mintExamResTime = .mintTime
            End With
        Next intI
    End Sub

    Friend Sub RestoreExamResult()
        Dim intI As Integer
        For intI = 1 To mintN
            With mAbfArr(intI)
                .mintBox = .mintExamResBox
                .mintMis = .mintExamResMis
                .mintTry = .mintExamResTry
                .mintTime = .mintExamResTime
            End With
        Next intI
    End Sub

    Friend Function CountTried() As Integer
        Dim intI As Integer
        Dim intN As Integer = 0
        For intI = 1 To mintN
            If mAbfArr(intI).mintTry > 0 Then intN += 1
        Next intI
        Return intN
    End Function

    ''' <summary>
    ''' Turns exam results (mintBox = percent answered, mintMis = average percent) into the
    ''' evaluation form: a tried item is learned, its mistakes are (100 - percent) per try.
    ''' Returns the number of tried items.
    ''' </summary>
    Friend Function PrepareEvalForTrainingExam() As Integer
        Dim intI As Integer
        Dim intN As Integer = 0
        Dim intPerc As Integer
        For intI = 1 To mintN
            With mAbfArr(intI)
                If .mintTry > 0 Then
                    intPerc = MinMaxInt(.mintMis, 0, 100) * MinMaxInt(.mintBox, 0, 100) \ 100
                    .mintMis = (100 - intPerc) * .mintTry
                    .mintBox = mintBOX_EVAL_LEARNED
                    intN += 1
                Else
                    .mintBox = 0
                End If
            End With
        Next intI
        Return intN
    End Function

    ''' <summary>
    ''' A connect exam counts tries and mistakes per item in the exam results (mintExamResBox 100
    ''' = tried). Returns the number of tried items.
    ''' </summary>
    Friend Function PrepareEvalForConnectExam() As Integer
        Dim intI As Integer
        Dim intN As Integer = 0
        For intI = 1 To mintN
            With mAbfArr(intI)
                If .mintExamResTry > 0 And .mintExamResBox > 0 Then
                    .mintTry = .mintExamResTry
                    .mintMis = .mintExamResMis
                    .mintTime = .mintExamResTime
                    .mintBox = mintBOX_EVAL_LEARNED
                    intN += 1
                Else
                    .mintBox = 0
                End If
            End With
        Next intI
        Return intN
    End Function

    ''' <summary>
    ''' Viewing counts every tried item as learned; returns the points, vintPointsPerAbf per item
    ''' seen.
    ''' </summary>
    Friend Function PrepareEvalForView(ByVal vintPointsPerAbf As Integer) As Integer
        Dim intI As Integer
        Dim intPoints As Integer = 0
        For intI = 1 To mintN
            With mAbfArr(intI)
                If .mintTry > 0 Then
                    .mintBox = mintBOX_EVAL_LEARNED
                    intPoints += vintPointsPerAbf
                Else
                    .mintBox = 0
                End If
            End With
        Next intI
        Return intPoints
    End Function

    ''' <summary>
    ''' Exam progress in percent: the share of fill-ins answered over all items.
    ''' </summary>
    Friend Function Progress() As Single
        Dim intI As Integer
        Dim dblSum As Double = 0
        If mintN = 0 Then Return 0
        For intI = 1 To mintN
            With mAbfArr(intI)
                If .mintTry > 0 Then dblSum += MinMaxInt(.mintBox, 0, 100)
            End With
        Next intI
        Return CSng(Int(dblSum / mintN))
    End Function

    ''' <summary>
    ''' While the exam runs an item is incomplete until all its fill-ins are answered; afterwards
    ''' until it was answered fully right.
    ''' </summary>
    Private Function IsIncomplete(ByVal vintIndex As Integer, ByVal vblnRunning As Boolean) As Boolean
        With mAbfArr(vintIndex)
            If .mintTry = 0 Then Return True
            If vblnRunning Then Return .mintBox < 100
            Return .mintMis < 100 Or .mintBox < 100
        End With
    End Function

    ''' <summary>
    ''' The next incomplete item after vintCur, going round; -1 when there is none.
    ''' </summary>
    Friend Function IndexOfNextIncomplete(ByVal vblnRunning As Boolean, ByVal vintCur As Integer) As Integer
        Dim intK As Integer
        Dim intI As Integer
        For intK = 1 To mintN - 1
            intI = ((vintCur - 1 + intK) Mod mintN) + 1
            If intI >= 1 AndAlso IsIncomplete(intI, vblnRunning) Then Return intI
        Next intK
        Return -1
    End Function

    Friend Function IndexOfPrevIncomplete(ByVal vblnRunning As Boolean, ByVal vintCur As Integer) As Integer
        Dim intK As Integer
        Dim intI As Integer
        For intK = 1 To mintN - 1
            intI = ((vintCur - 1 - intK + 2 * mintN) Mod mintN) + 1
            If IsIncomplete(intI, vblnRunning) Then Return intI
        Next intK
        Return -1
    End Function

    Friend Function IndexOfFirstIncomplete(ByVal vblnRunning As Boolean) As Integer
        Dim intI As Integer
        For intI = 1 To mintN
            If IsIncomplete(intI, vblnRunning) Then Return intI
        Next intI
        Return -1
    End Function

    Friend Function IndexOfLastIncomplete(ByVal vblnRunning As Boolean) As Integer
        Dim intI As Integer
        For intI = mintN To 1 Step -1
            If IsIncomplete(intI, vblnRunning) Then Return intI
        Next intI
        Return -1
    End Function

    ''' <summary>
    ''' Sets each item's category key from the columns named in vstrCatMatch ("," separated), so
    ''' items of the same categories can be matched.
    ''' </summary>
    Friend Sub CalcCatMatch(ByVal vVF As clsVF, ByVal vstrCatMatch As String)
        Dim intI As Integer
        Dim dtrVoc As DataRow
        Dim strCols() As String = Strings.Split(vstrCatMatch, ",")
        Dim strCol As String
        For intI = 1 To mintN
            With mAbfArr(intI)
                .mstrCatMatch = ""
                dtrVoc = vVF.mdtabVoc.Rows.Find(.mintVocID)
                If Not dtrVoc Is Nothing Then
                    For Each strCol In strCols
                        strCol = Trim(strCol)
                        If strCol <> "" AndAlso vVF.mdtabVoc.Columns.Contains(strCol) Then
                            .mstrCatMatch &= ObjStr(dtrVoc(strCol), "", "") & Chr(0)
                        End If
                    Next strCol
                End If
            End With
        Next intI
    End Sub

    ''' <summary>
    ''' Writes the items and, where linked, the queue, learning system and box counts of the
    ''' unit. Order must match LoadVT3.
    ''' </summary>
    Friend Sub SaveVT3(ByVal bwr As IO.BinaryWriter)
        Dim intI As Integer
        bwr.Write(mintN)
        For intI = 1 To mintN
            mAbfArr(intI).SaveVT3(bwr)
        Next intI
        bwr.Write(Not mUnitToAsk Is Nothing)
        If Not mUnitToAsk Is Nothing Then mUnitToAsk.SaveVT3(bwr)
        bwr.Write(Not mUnitLearnSys Is Nothing)
        If Not mUnitLearnSys Is Nothing Then mUnitLearnSys.SaveVT3(bwr)
        bwr.Write(Not mUnitGraphState Is Nothing)
        If Not mUnitGraphState Is Nothing Then mUnitGraphState.SaveVT3(bwr)
    End Sub

    Friend Sub LoadVT3(ByVal brd As IO.BinaryReader)
        Dim intI As Integer
        Dim intN As Integer
        Dim objAbf As clsAbf
        Clear()
        intN = brd.ReadInt32
        For intI = 1 To intN
            objAbf = New clsAbf
            objAbf.LoadVT3(brd)
            Add(objAbf)
        Next intI
        If brd.ReadBoolean Then
            mUnitToAsk = New clsToAsk
            mUnitToAsk.LoadVT3(brd)
        End If
        If brd.ReadBoolean Then
            mUnitLearnSys = New clsSys
            mUnitLearnSys.LoadVT3(brd)
        End If
        If brd.ReadBoolean Then
            mUnitGraphState = New clsGraphState
            mUnitGraphState.LoadVT3(brd)
        End If
    End Sub

    ''' <summary>
    ''' The unit's items in their own file beside the unit file (vstrPathFile), which
    ''' clsUnitOpt.SaveVT3 writes: a saved unit needs both to be continued.
    ''' </summary>
    Friend Function SaveVT3(ByVal vstrPathFile As String) As Boolean
        If vstrPathFile = "" Then Return False
        Try
            Using bwr As New IO.BinaryWriter(IO.File.Create(PathFileOfUnit(vstrPathFile)))
                SaveVT3(bwr)
            End Using
            Return True
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.Medium, exc)
            Return False
        End Try
    End Function

    Friend Function LoadVT3(ByVal vstrPathFile As String) As Boolean
        Dim strPathFile As String = PathFileOfUnit(vstrPathFile)
        If vstrPathFile = "" OrElse Not IO.File.Exists(strPathFile) Then Return False
        Try
            Using brd As New IO.BinaryReader(IO.File.OpenRead(strPathFile))
                LoadVT3(brd)
            End Using
            Return True
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.Medium, exc)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The file of the items of the unit file vstrPathFile.
    ''' </summary>
    Friend Shared Function PathFileOfUnit(ByVal vstrPathFile As String) As String
        Return vstrPathFile & ".abf"
    End Function

End Class
