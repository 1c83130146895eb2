''' <summary>
''' Keeps a 1-based array of clsResult records indexed by vocabulary ID and exposes each record
''' field through an indexed property. mintMResult counts allocated slots and mintNResult counts
''' records in use. LoadVT3OrCreate is the entry point: it loads the current format, falls back to
''' converting the legacy file of 12-byte records, or builds a fresh set, then pads to the requested
''' ID count. It rewrites the current format when the data is new or converted. mblnActive gates
''' saving, so a refused load writes nothing, and TutBoxCaption and TutBoxOfCaption map box numbers
''' to short captions and back.
''' </summary>
Friend Class clsResults
    Friend mblnActive As Boolean
    Private mblnLoadRefused As Boolean

    ''' <summary>
    ''' Slot 0 is never used: every loop starts at 1, and ReDimResult fills each slot from 1 to
    ''' mintMResult with an instance.
    ''' </summary>
    Private mResult() As clsResult
    ''' <summary>
    ''' Saving, counting and copying stop at this count, while clearing and ClearFilter cover every
    ''' allocated slot up to mintMResult.
    ''' </summary>
    Private mintNResult As Integer
    Private mintMResult As Integer

    Friend Const mbytTUT_BOX_OUT As Byte = 254 ' Außerhalb der Box (ausgegliederte Vokabel)
    Friend Const mbytTUT_BOX_NEW As Byte = 255 ' NEW Box
    Friend Const mbytTUT_BOX_SUPPLY As Byte = 0 ' SUPPLY Box
    Friend Const mbytTUT_BOX_LEARNED As Byte = 99 ' LEARNED Box

    ''' <summary>
    ''' These positions and next dates are what Clear and the legacy loader assign to blank, new or
    ''' outside-the-box records.
    ''' </summary>
    Friend Const mintTUT_POS_NEW As Integer = -1 'Tutorial-Position der NEW-Vokabeln (Schlagzeile, noch zu vernachlässigen)
    Friend Const mintTUT_POS_OUT As Integer = 0 'Tutorial-Position der außerhalb der Box sich befindlichen Vokabeln

    Friend Const msngTUT_NEXT_DATE_NEW As Single = 0 'Tutorial-NEXT-Datum der NEW-Vokabeln (Schlagzeile, noch zu vernachlässigen)
    Friend Const msngTUT_NEXT_DATE_OUT As Single = 0 'Tutorial-NEXT-Datum der außerhalb der Box sich befindlichen Vokabeln
    Friend Const msngTUT_NEXT_DATE_SUPPLY As Single = 0
    Friend Const msngTUT_NEXT_DATE_LEARNED As Single = 0

    Friend Const mstrTUT_BOX_OUT_CAPT As String = "#"
    Friend Const mstrTUT_BOX_NEW_CAPT As String = "+"

    ''' <summary>
    ''' Resizes to the source count first so every target slot exists, then copies each record field
    ''' by field instead of sharing instances.
    ''' </summary>
    Friend Sub CopyFrom(ByVal vSource As clsResults)
        Dim i As Integer

        mintNResult = vSource.mintNResult
        ReDimResult(mintNResult)
        For i = 1 To mintNResult
            mResult(i).CopyFrom(vSource.mResult(i))
        Next
    End Sub

    Friend Sub CopyElement(ByVal vintIDest As Integer, ByVal vResultsSrc As clsResults, ByVal vintISrc As Integer)
        ' Both indices must already be allocated; nothing is resized here.
        mResult(vintIDest).CopyFrom(vResultsSrc.mResult(vintISrc))
    End Sub

    Default Friend Property bytFilter(ByVal vintVocID As Integer) As Byte
        Get
            ' A read past capacity grows the array and raises the in-use count to that index,
            ' returning a NEW-box record instead of failing. A read between mintNResult and
            ' mintMResult returns the slot as stored and leaves the count alone.
            If vintVocID > mintMResult Then ReDimResult(vintVocID)
            bytFilter = mResult(vintVocID).mbytFilter
        End Get
        Set(ByVal Value As Byte)
            ' Writes are accepted only within the in-use count; beyond it UnexpectedCase is called
            ' and the value is dropped.
            If vintVocID > mintNResult Then
                UnexpectedCase("")
                Return
            End If
            mResult(vintVocID).mbytFilter = Value
        End Set
    End Property
    Friend Property bytBook(ByVal vintVocID As Integer) As Byte
        Get
            If vintVocID > mintMResult Then ReDimResult(vintVocID)
            bytBook = mResult(vintVocID).mbytBook
        End Get
        Set(ByVal Value As Byte)
            If vintVocID > mintNResult Then
                UnexpectedCase("")
                Return
            End If
            mResult(vintVocID).mbytBook = Value
        End Set
    End Property
    Friend Property intSort(ByVal vintVocID As Integer) As Integer
        Get
            If vintVocID > mintMResult Then ReDimResult(vintVocID)
            intSort = mResult(vintVocID).mintSort
        End Get
        Set(ByVal Value As Integer)
            If vintVocID > mintNResult Then
                UnexpectedCase("")
                Return
            End If
            mResult(vintVocID).mintSort = Value
        End Set
    End Property
    Friend Property sngFirstLearned(ByVal vintVocID As Integer) As Single
        Get
            If vintVocID > mintMResult Then ReDimResult(vintVocID)
            sngFirstLearned = mResult(vintVocID).msngFirstLearned
        End Get
        Set(ByVal Value As Single)
            If vintVocID > mintNResult Then
                UnexpectedCase("")
                Return
            End If
            mResult(vintVocID).msngFirstLearned = Value
        End Set
    End Property
    Friend Property sngLastLearned(ByVal vintVocID As Integer) As Single
        Get
            If vintVocID > mintMResult Then ReDimResult(vintVocID)
            sngLastLearned = mResult(vintVocID).msngLastLearned
        End Get
        Set(ByVal Value As Single)
            If vintVocID > mintNResult Then
                UnexpectedCase("")
                Return
            End If
            mResult(vintVocID).msngLastLearned = Value
        End Set
    End Property
    Friend Property bytValue(ByVal vintVocID As Integer) As Byte
        Get
            If vintVocID > mintMResult Then ReDimResult(vintVocID)
            bytValue = mResult(vintVocID).mbytValue
        End Get
        Set(ByVal Value As Byte)
            If vintVocID > mintNResult Then
                UnexpectedCase("")
                Return
            End If
            mResult(vintVocID).mbytValue = Value
        End Set
    End Property
    Friend Property shoUnits(ByVal vintVocID As Integer) As Short
        Get
            If vintVocID > mintMResult Then ReDimResult(vintVocID)
            shoUnits = mResult(vintVocID).mshoUnits
        End Get
        Set(ByVal Value As Short)
            If vintVocID > mintNResult Then
                UnexpectedCase("")
                Return
            End If
            mResult(vintVocID).mshoUnits = Value
        End Set
    End Property
    Friend Property bytWeightAvg(ByVal vintVocID As Integer) As Byte
        Get
            If vintVocID > mintMResult Then ReDimResult(vintVocID)
            bytWeightAvg = mResult(vintVocID).mbytWeightAvg
        End Get
        Set(ByVal Value As Byte)
            If vintVocID > mintNResult Then
                UnexpectedCase("")
                Return
            End If
            mResult(vintVocID).mbytWeightAvg = Value
        End Set
    End Property

    Friend Property bytTutBox(ByVal vintVocID As Integer) As Byte
        Get
            If vintVocID > mintMResult Then ReDimResult(vintVocID)
            bytTutBox = mResult(vintVocID).mbytTutBox
        End Get
        Set(ByVal Value As Byte)
            If vintVocID > mintNResult Then
                UnexpectedCase("")
                Return
            End If
            mResult(vintVocID).mbytTutBox = Value
        End Set
    End Property
    Friend Property intTutPos(ByVal vintVocID As Integer) As Integer
        Get
            If vintVocID > mintMResult Then ReDimResult(vintVocID)
            intTutPos = mResult(vintVocID).mintTutPos
        End Get
        Set(ByVal Value As Integer)
            If vintVocID > mintNResult Then
                UnexpectedCase("")
                Return
            End If
            mResult(vintVocID).mintTutPos = Value
        End Set
    End Property
    Friend Property sngTutNextDate(ByVal vintVocID As Integer) As Single
        Get
            If vintVocID > mintMResult Then ReDimResult(vintVocID)
            sngTutNextDate = mResult(vintVocID).msngTutNextDate
        End Get
        Set(ByVal Value As Single)
            If vintVocID > mintNResult Then
                UnexpectedCase("")
                Return
            End If
            mResult(vintVocID).msngTutNextDate = Value
        End Set
    End Property

    Friend ReadOnly Property intFilterCount() As Integer
        Get
            Dim i As Integer
            Dim intFilterCount_Renamed As Integer
            intFilterCount_Renamed = 0
            ' Only records 1 to mintNResult are counted; any nonzero filter byte counts.
            For i = 1 To mintNResult
                If mResult(i).mbytFilter <> 0 Then intFilterCount_Renamed = intFilterCount_Renamed + 1
            Next
            intFilterCount = intFilterCount_Renamed
        End Get
    End Property
    Friend Property intNResult() As Integer
        Get
            intNResult = mintNResult
        End Get
        Set(ByVal Value As Integer)
            ' Sets the count with no capacity check, so ReDimResult must already have allocated at
            ' least this many slots before records are read, saved or copied.
            mintNResult = Value
        End Set
    End Property
    Friend ReadOnly Property intMResult() As Integer
        Get
            intMResult = mintMResult
        End Get
    End Property

    ''' <summary>
    ''' Covers every allocated slot, not only those in use.
    ''' </summary>
    Private Sub Clear(ByVal vblnTutPosNew As Boolean)
        Dim i As Integer

        For i = 1 To mintMResult
            mResult(i).Clear(vblnTutPosNew)
        Next
    End Sub

    Friend Sub ClearTrainResults()
        Dim i As Integer

        For i = 1 To mintMResult
            mResult(i).ClearTrainResults()
        Next
    End Sub

    ''' <summary>
    ''' Never shrinks. The clearing loop runs to mintMResult, not to vintNewDim: with capacity 10,
    ''' count 5 and vintNewDim 8, slots 6 to 10 become NEW records and the count becomes 8.
    ''' </summary>
    Friend Sub ReDimResult(ByVal vintNewDim As Integer)
        Dim i As Integer
        If mintMResult < vintNewDim Then
            'Throws OutOfMemoryException
            ReDim Preserve mResult(vintNewDim)
            For i = mintMResult + 1 To vintNewDim
                mResult(i) = New clsResult
            Next i
            mintMResult = vintNewDim
        End If
        If mintNResult < vintNewDim Then
            For i = mintNResult + 1 To mintMResult
                mResult(i).Clear(True)
            Next i
            mintNResult = vintNewDim
        End If
    End Sub

    Friend Sub ClearFilter()
        Dim i As Integer

        For i = 1 To mintMResult
            mResult(i).mbytFilter = 0
        Next
    End Sub

    Friend Sub LoadVT3OrCreate( _
        ByVal vstrPathFile As String, _
        ByVal vintVocIDMax As Integer _
        )
        Dim blnCreateNew As Boolean
        Dim blnNewKey As Boolean
        Dim i As Integer

        ' The count starts at zero so a skipped or failed load builds on an empty set.
        mintNResult = 0
        mblnLoadRefused = False
        blnCreateNew = True
        blnNewKey = False
        If vstrPathFile <> "" Then
            If FileExists(vstrPathFile) Then
                LoadVT3(vstrPathFile, vintVocIDMax)
                blnCreateNew = False
            Else
                ' The legacy file is found by swapping the .tr3 suffix for .trt. A successful
                ' conversion sets blnNewKey so the data is rewritten at vstrPathFile in the
                ' current format, while a failed one refuses the load.
                Dim strPathFileVT2 As String = WithSuffix(NoSuffix(vstrPathFile, ".tr3"), ".trt")
                If FileExists(strPathFileVT2) Then
                    If LoadVT2(strPathFileVT2, vintVocIDMax) <> 0 Then mblnLoadRefused = True
                    blnCreateNew = False
                    If Not mblnLoadRefused Then blnNewKey = True
                End If
            End If
        End If

        ' With no file, or with an empty path, every ID up to vintVocIDMax gets an OUT record;
        ' with an empty path the final save returns without writing.
        If blnCreateNew Then
            'no file: create a new default database

            ReDimResult(vintVocIDMax)
            mintNResult = vintVocIDMax
            Clear(False)
            blnNewKey = True
        ElseIf (vintVocIDMax > mintNResult) Then
            ' Vocabulary IDs missing from the loaded file become NEW-box records. A load may
            ' return before reserving capacity for them, so it is reserved here.
            ReDimResult(vintVocIDMax)
            For i = mintNResult + 1 To vintVocIDMax
                mResult(i).Clear(True)
            Next i
            mintNResult = vintVocIDMax
        ElseIf (vintVocIDMax < mintNResult) Then
        End If

        ' SaveVT3 returns early when mblnActive is False, so a refused load never overwrites the
        ' file on disk.
        mblnActive = Not mblnLoadRefused
        If blnNewKey Then SaveVT3(vstrPathFile, Nothing)
    End Sub

    Friend Function LoadVT2( _
        ByVal vstrPathFile As String, _
        Optional ByVal vintIVocIDMax As Integer = 0 _
        ) As Integer
        'returns 0, if successful
        'returns -1, if NOT successful

        Dim brd As System.IO.BinaryReader = Nothing
        Dim fst As System.IO.FileStream = Nothing
        Dim bytData() As Byte
        Dim intVersion As Integer
        Dim lngValueMax As Long
        Try
            lngValueMax = SecureFileSize(vstrPathFile)
            ' Capacity is estimated at 12 bytes per record and rounded by CInt: a 130-byte file
            ' gives 10.83, so 11 slots unless vintIVocIDMax is larger.
            ReDimResult(MaxInt(CInt(lngValueMax / 12), vintIVocIDMax))
            fst = New System.IO.FileStream(vstrPathFile, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.Read)
            brd = New System.IO.BinaryReader(fst)

            mintNResult = 0
            If fst.Position < fst.Length Then
                ' The first 12 bytes are a header, not a record; only its first two bytes are
                ' combined into intVersion.
                bytData = brd.ReadBytes(12)
                intVersion = bytData(1) * 256 + bytData(0)
                ' Each following 12-byte block becomes the next record, and its 1-based position
                ' becomes its sort key. A trailing block shorter than 12 bytes makes the record
                ' read throw, so the function returns -1.
                Do Until (fst.Position >= fst.Length)
                    mintNResult = mintNResult + 1
                    mResult(mintNResult).LoadVT2(brd, mintNResult)
                Loop
            End If
            mblnActive = True
            LoadVT2 = 0
        Catch exc As Exception
            LoadVT2 = -1
        Finally
            SecureClose(brd, fst)
        End Try
    End Function

    Friend Sub LoadVT3( _
        ByVal vstrPathFile As String, _
        ByVal vintIVocIDMax As Integer _
        )
        Dim fst As System.IO.FileStream
        Dim brd As System.IO.BinaryReader

        fst = Nothing : brd = Nothing
        Try
            fst = New System.IO.FileStream(vstrPathFile, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.Read)
            brd = New System.IO.BinaryReader(fst)

            ' The header holds two integers. The first is checked against 30033, and the second
            ' goes to each record to decide whether a next date follows.
            Dim intVersion As Integer = brd.ReadInt32()
            Dim intFileSubVersion As Integer = brd.ReadInt32()
            If 30033 < intVersion Then
                ' A newer file is refused: every slot becomes a NEW record, and mblnLoadRefused
                ' leads LoadVT3OrCreate to leave mblnActive False.
                VersionError(vstrPathFile, intVersion)
                Clear(True)
                mblnLoadRefused = True
                Return
            End If

            Dim intNVoc As Integer = brd.ReadInt32()
            mintNResult = intNVoc
            ' Capacity covers both the stored records and the requested ID count, so the caller's
            ' padding finds the slots already allocated.
            ReDimResult(MaxInt(mintNResult, vintIVocIDMax))
            For i As Integer = 1 To intNVoc
                mResult(i).LoadVT3(brd, intFileSubVersion)
            Next

            mblnActive = True
        Catch exc As Exception
            ' Errors are reported, not rethrown, and mblnActive keeps its previous value;
            ' LoadVT3OrCreate still treats the file as loaded.
            ErrorMsg(genuErrorLevel.High, exc, vstrPathFile, "")
        Finally
            SecureClose(brd, fst)
        End Try
    End Sub

    Friend Sub SaveVT3( _
          ByVal vstrPathFile As String, _
          ByVal vVF As clsVF _
          )
        Dim fst As System.IO.FileStream = Nothing
        Dim brw As System.IO.BinaryWriter = Nothing
        Dim i As Integer

        If vstrPathFile = "" Then Return
        If mblnActive = False Then Return

        If Not (vVF Is Nothing) Then
            ' CalcVocIDMax is given this object before anything is written.
            vVF.CalcVocIDMax(Me)
        End If

        Try
            'Throws: System.IO.IOException, System.UnauthorizedAccessException, System.ArgumentException, 
            'System.Security.SecurityException, System.ArgumentNullException, NotSupportedException
            CreateDirTree(vstrPathFile, True)
            ' FileMode.Create replaces any existing file at this path.
            fst = New System.IO.FileStream(vstrPathFile, System.IO.FileMode.Create, System.IO.FileAccess.Write, System.IO.FileShare.None)
            brw = New System.IO.BinaryWriter(fst)
            ' The header order must match LoadVT3. 30011 is read back as the version checked
            ' against 30033, and 30033 as the sub-version that makes records read their next date.
            brw.Write(30011)
            brw.Write(30033)

            brw.Write(mintNResult)
            For i = 1 To mintNResult
                mResult(i).SaveVT3(brw)
            Next i
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.High, exc, vstrPathFile, "")
        Finally
            SecureClose(brw, fst)
        End Try
    End Sub

    Friend Overloads Shared Function TutBoxCaption( _
          ByVal vbytTutBox As Byte _
          ) As String

        ' Boxes 0 and 99 show the style's short captions only when the two differ. If they are
        ' equal, the number is shown instead so the two boxes stay distinguishable.
        Select Case vbytTutBox
        Case 0
            If gGraphStyleTut.mstrSupplyCaptShort <> gGraphStyleTut.mstrLearnedCaptShort Then
                Return gGraphStyleTut.mstrSupplyCaptShort
            Else
                Return CultStr(CShort(0))
            End If
        Case 99
            If gGraphStyleTut.mstrSupplyCaptShort <> gGraphStyleTut.mstrLearnedCaptShort Then
                Return gGraphStyleTut.mstrLearnedCaptShort
            Else
                Return CultStr(CShort(99))
            End If
        Case mbytTUT_BOX_OUT : Return mstrTUT_BOX_OUT_CAPT
        Case mbytTUT_BOX_NEW : Return mstrTUT_BOX_NEW_CAPT
        Case Else : Return CultStr(CShort(vbytTutBox))
        End Select

    End Function
    Friend Overloads Shared Function TutBoxOfCaption( _
          ByVal vstrCaption As String _
          ) As Byte
        Dim strCaptFormated As String

        ' Matching uses the trimmed, uppercased text, and an empty caption counts as the NEW box.
        strCaptFormated = UCase(Trim(vstrCaption))
        Select Case strCaptFormated
        Case "", "+" : Return 255 'mbytTUT_BOX_NEW
        Case "#" : Return mbytTUT_BOX_OUT
        Case gGraphStyleTut.mstrSupplyCaptShort : Return 0
        Case gGraphStyleTut.mstrLearnedCaptShort : Return 99
        ' Other text goes to CultInt in its original form with 0 as the second argument, and CByte
        ' throws OverflowException for results outside 0 to 255.
        Case Else : Return CByte(CultInt(vstrCaption, 0))
        End Select

    End Function

End Class
