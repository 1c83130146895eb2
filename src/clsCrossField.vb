''' <summary>
''' The grid of a crossword or word-search puzzle, cells 1..mintWidth x 1..mintHeight: the solution
''' (default Item), what the user has written (FieldText), the style of each letter, the display
''' status, the speakers in front of the crossword words and the bridges over found search words.
''' Create places the words.
''' </summary>
Friend Class clsCrossField

    ''' <summary>
    ''' Display status of one cell, kept in meintStatus and read and written through FieldStatus;
    ''' cells outside the grid always read as Normal.
    ''' </summary>
    Friend Enum menuStatus
        Normal = 0
        Cursor = 1
        Highlight = 2
    End Enum

    ' A black cell: no letter (also the separator between the parts of one answer)
    Friend Const FieldCharBlock As Char = ChrW(1)
    ' Outside the grid
    Friend Const FieldCharEmpty As Char = ChrW(0)
    ' A letter cell nothing has been written into
    Friend Const FieldCharSpace As Char = " "c

    ' Allowed directions (clsCrossAbf.menuDirec 0 to 3)
    Friend mblnDirec(3) As Boolean
    Friend mintPolygons As Integer = 4
    ''' <summary>
    ''' When True, GridText upper-cases each word before it is placed, so the grid and the crossing
    ''' comparisons in CrossFit use the upper-case form.
    ''' </summary>
    Friend mblnCapitals As Boolean = True
    Friend mblnStyleSens As Boolean
    ' Largest width and height of the grid
    Friend mintMaxSize As Integer = 25
    ' Attempts of the crossword placement; the best one is kept
    Friend mintAttempts As Integer = 30
    ' Optional progress display of the placement
    Friend mCalcDisplay As clsCrossFieldCalcDisplay

    ''' <summary>
    ''' Size of the current grid. Every cell array is sized (mintWidth + 1, mintHeight + 1), so
    ''' indexes 0 and mintWidth + 1 (likewise for the height) form a border around cells
    ''' 1..mintWidth x 1..mintHeight that PositionIsValid treats as outside.
    ''' </summary>
    Friend mintWidth As Integer
    Friend mintHeight As Integer
    ''' <summary>
    ''' Solution letters. After a crossword, every cell that is not part of a word holds
    ''' FieldCharBlock, including the border. After a word search, every cell 1..size holds a
    ''' letter.
    ''' </summary>
    Private mchrSolution(,) As Char
    ''' <summary>
    ''' What the user has written. Crossword letter cells start as FieldCharSpace and black cells as
    ''' FieldCharBlock; in a word search each cell is set to a copy of the solution.
    ''' </summary>
    Private mchrText(,) As Char
    Private mchrStyle(,) As Char
    Private meintStatus(,) As menuStatus
    ''' <summary>
    ''' Number of bridges covering each cell. WriteBridge adds one per bridge, so overlapping
    ''' bridges give 2 or more; ClearBridges and ReDimField reset all counts to 0.
    ''' </summary>
    Private mintBridge(,) As Integer
    ''' <summary>
    ''' Speaker cells of the crossword. CreateCross adds at most one per position, so two words that
    ''' share a speaker cell share one object.
    ''' </summary>
    Private mSpeakers As New List(Of clsCrossFieldSpeaker)
    Private mRandom As New Random

    ' Work canvas of the placement
    Private mintCanvas As Integer
    ''' <summary>
    ''' Square work arrays with indexes 0..mintCanvas. FieldCharEmpty in mchrCanvas marks a free
    ''' cell; canvas coordinates are shifted into grid coordinates only when the best attempt is
    ''' copied into the grid.
    ''' </summary>
    Private mchrCanvas(,) As Char
    Private mchrCanvasSty(,) As Char
    ''' <summary>
    ''' Bit mask per canvas cell: bit (1 &lt;&lt; direction) is set for each word passing through
    ''' the cell in that direction. A crossing cell therefore carries two bits, and CrossFit refuses
    ''' a second word of the same direction there.
    ''' </summary>
    Private mintCanvasDir(,) As Integer
    ''' <summary>
    ''' Cells reserved in front of a word as its speaker; CrossFit never lets a letter go into one.
    ''' </summary>
    Private mblnCanvasSpeaker(,) As Boolean
    ''' <summary>
    ''' Bounding box of every letter and speaker cell put on the canvas so far. ClearCanvas starts
    ''' them at MaxValue/MinValue, so the first CanvasBounds call sets all four.
    ''' </summary>
    Private mintMinX, mintMinY, mintMaxX, mintMaxY As Integer

    ''' <summary>
    ''' Only Right and Down are allowed until the caller changes mblnDirec. ReDimField(0, 0) gives
    ''' an empty grid with 2 x 2 arrays, so the cell properties return their outside values before
    ''' Create has run.
    ''' </summary>
    Friend Sub New()
        mblnDirec(clsCrossAbf.menuDirec.Right) = True
        mblnDirec(clsCrossAbf.menuDirec.Down) = True
        ReDimField(0, 0)
    End Sub

#Region "Cells"
    ''' <summary>
    ''' Only 1..mintWidth and 1..mintHeight are valid; the border indexes 0 and size + 1 exist in
    ''' the arrays but count as outside.
    ''' </summary>
    Friend Function PositionIsValid(ByVal vintX As Integer, ByVal vintY As Integer) As Boolean
        Return vintX >= 1 And vintX <= mintWidth And vintY >= 1 And vintY <= mintHeight
    End Function

    ''' <summary>
    ''' The solution of a cell; FieldCharEmpty outside the grid.
    ''' </summary>
    Default Friend ReadOnly Property Item(ByVal vintX As Integer, ByVal vintY As Integer) As Char
        Get
            If Not PositionIsValid(vintX, vintY) Then Return FieldCharEmpty
            Return mchrSolution(vintX, vintY)
        End Get
    End Property

    ''' <summary>
    ''' Reads outside the grid give FieldCharEmpty, and writes outside the grid are ignored without
    ''' error.
    ''' </summary>
    Friend Property FieldText(ByVal vintX As Integer, ByVal vintY As Integer) As Char
        Get
            If Not PositionIsValid(vintX, vintY) Then Return FieldCharEmpty
            Return mchrText(vintX, vintY)
        End Get
        Set(ByVal vchrValue As Char)
            If PositionIsValid(vintX, vintY) Then mchrText(vintX, vintY) = vchrValue
        End Set
    End Property

    Friend Property FieldStatus(ByVal vintX As Integer, ByVal vintY As Integer) As menuStatus
        Get
            If Not PositionIsValid(vintX, vintY) Then Return menuStatus.Normal
            Return meintStatus(vintX, vintY)
        End Get
        Set(ByVal veintValue As menuStatus)
            If PositionIsValid(vintX, vintY) Then meintStatus(vintX, vintY) = veintValue
        End Set
    End Property

    ''' <summary>
    ''' Style shortcut of the letter in a cell (vbNullChar if none).
    ''' </summary>
    Friend ReadOnly Property FieldStyle(ByVal vintX As Integer, ByVal vintY As Integer) As Char
        Get
            If Not PositionIsValid(vintX, vintY) Then Return vbNullChar
            Return mchrStyle(vintX, vintY)
        End Get
    End Property

    ''' <summary>
    ''' Count of bridges over the cell, from WriteBridge; 0 outside the grid.
    ''' </summary>
    Friend ReadOnly Property Bridge(ByVal vintX As Integer, ByVal vintY As Integer) As Integer
        Get
            If Not PositionIsValid(vintX, vintY) Then Return 0
            Return mintBridge(vintX, vintY)
        End Get
    End Property

    ''' <summary>
    ''' Always returns (1, 1), whatever the grid holds.
    ''' </summary>
    Friend Sub PositionTopLeft(ByRef rintX As Integer, ByRef rintY As Integer)
        rintX = 1
        rintY = 1
    End Sub

    ''' <summary>
    ''' The next cell after (vintX, vintY) in reading order, wrapping round, whose letter is
    ''' vchrChar (any case); the same cell when there is none.
    ''' </summary>
    Friend Sub FindNextChar(ByVal vchrChar As Char, ByVal vintX As Integer, ByVal vintY As Integer, ByRef rintX As Integer, ByRef rintY As Integer)
        Dim intN, intI, intPos As Integer
        rintX = vintX
        rintY = vintY
        ' In an empty grid (0 cells), the given position is returned unchanged.
        intN = mintWidth * mintHeight
        If intN = 0 Then Exit Sub
        ' Zero-based index in reading order. With width 5, cell (3, 2) gives 1 * 5 + 2 = 7.
        intPos = (vintY - 1) * mintWidth + (vintX - 1)
        ' Positions before the first cell, such as (0, 1) giving -1 or (1, 0) giving -5, become
        ' -1, so the search starts at cell (1, 1).
        If intPos < 0 Then intPos = -1
        ' Visits every cell once, starting with the one after the given cell and ending with the
        ' given cell itself. If only the current cell matches, it is found last and returned.
        For intI = 1 To intN
            ' Wraps round past the last cell. With width 5 and height 4, intN is 20; from cell (5,
            ' 4), intPos is 19, and intI = 1 gives index 0, which is cell (1, 1).
            Dim intP As Integer = (intPos + intI) Mod intN
            Dim intX As Integer = intP Mod mintWidth + 1
            Dim intY As Integer = intP \ mintWidth + 1
            ' Both sides are upper-cased with the invariant culture, so the match ignores case.
            If Char.ToUpperInvariant(mchrSolution(intX, intY)) = Char.ToUpperInvariant(vchrChar) Then
                rintX = intX
                rintY = intY
                Exit Sub
            End If
        Next intI
    End Sub

    ''' <summary>
    ''' CrossFit limits the box of letters plus speaker cells to mintMaxSize - 2, leaving room for
    ''' the black frame. A word and its speaker cell must fit in that box, so with 25 the longest
    ''' word is 22.
    ''' </summary>
    Friend Function MaxWordLen() As Integer
        ' The word, its speaker cell and the frame of the grid must fit
        Return mintMaxSize - 3
    End Function

    ''' <summary>
    ''' Letter cells: rintTotal all (spaces inside answers not counted), rintWritten those with a
    ''' character written.
    ''' </summary>
    Friend Sub CountSpaces(ByRef rshoWritten As Short, ByRef rshoTotal As Short)
        ' A cell counts when its solution is neither black nor a space inside an answer. It counts
        ' as written when the text differs from FieldCharSpace. After a word search the text
        ' equals the solution, so every counted cell is written.
        Dim intX, intY As Integer
        rshoWritten = 0
        rshoTotal = 0
        For intY = 1 To mintHeight
            For intX = 1 To mintWidth
                If mchrSolution(intX, intY) <> FieldCharBlock And mchrSolution(intX, intY) <> FieldCharSpace Then
                    rshoTotal = CShort(rshoTotal + 1)
                    If mchrText(intX, intY) <> FieldCharSpace Then rshoWritten = CShort(rshoWritten + 1)
                End If
            Next intX
        Next intY
    End Sub
#End Region

#Region "Speakers and bridges"
    Friend ReadOnly Property Speaker(ByVal vintX As Integer, ByVal vintY As Integer) As clsCrossFieldSpeaker
        Get
            ' Linear search through the list that returns the first speaker at that position, or
            ' Nothing when none is there.
            For Each objSpeaker As clsCrossFieldSpeaker In mSpeakers
                If objSpeaker.mintX = vintX And objSpeaker.mintY = vintY Then Return objSpeaker
            Next
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Speaker 1 to SpeakerCount.
    ''' </summary>
    Friend ReadOnly Property Speaker(ByVal vintI As Integer) As clsCrossFieldSpeaker
        Get
            ' One-based: 0 or anything above SpeakerCount gives Nothing instead of an exception.
            If vintI < 1 Or vintI > mSpeakers.Count Then Return Nothing
            Return mSpeakers(vintI - 1)
        End Get
    End Property

    Friend ReadOnly Property SpeakerCount() As Integer
        Get
            Return mSpeakers.Count
        End Get
    End Property

    ''' <summary>
    ''' Adds one to each of vintLen cells from (vintX, vintY) in steps of (vintDx, vintDy). Cells
    ''' outside the grid are skipped, so a partly outside bridge still marks its inside part; a
    ''' length of 0 or less changes nothing.
    ''' </summary>
    Friend Sub WriteBridge(ByVal vintX As Integer, ByVal vintY As Integer, ByVal vintDx As Integer, ByVal vintDy As Integer, ByVal vintLen As Integer)
        Dim intI As Integer
        For intI = 0 To vintLen - 1
            If PositionIsValid(vintX + intI * vintDx, vintY + intI * vintDy) Then
                mintBridge(vintX + intI * vintDx, vintY + intI * vintDy) += 1
            End If
        Next intI
    End Sub

    ''' <summary>
    ''' Bridge over the track marked for a word (vblnFound) or over its own position.
    ''' </summary>
    Friend Sub WriteBridge(ByVal vCAbf As clsCrossAbf, ByVal vblnFound As Boolean)
        ' With vblnFound, the bridge follows the mintCPos/mintCD/mintCLen track of the word;
        ' otherwise it follows the placement that Create stored in mintPos/mintD/mintLen.
        If vblnFound Then
            WriteBridge(vCAbf.mintCPosX, vCAbf.mintCPosY, vCAbf.mintCDx, vCAbf.mintCDy, vCAbf.mintCLen)
        Else
            WriteBridge(vCAbf.mintPosX, vCAbf.mintPosY, vCAbf.mintDx, vCAbf.mintDy, vCAbf.mintLen)
        End If
    End Sub

    Friend Sub ClearBridges()
        ' ReDim without Preserve zeroes every count, sized to the current grid including its
        ' border.
        ReDim mintBridge(mintWidth + 1, mintHeight + 1)
    End Sub

    Friend Sub ClearPreview()
        ' Only clears the picture when a progress display with a preview box is attached.
        If mCalcDisplay Is Nothing Then Exit Sub
        If mCalcDisplay.picPreview Is Nothing Then Exit Sub
        mCalcDisplay.picPreview.Image = Nothing
    End Sub
#End Region

#Region "Placement"
    ''' <summary>
    ''' ReDim without Preserve resets every cell array to its default value: ChrW(0)
    ''' (FieldCharEmpty) for characters, Normal, and 0. It also drops all speakers, so callers must
    ''' fill the grid afterwards. Each array gets one extra index on each side for the border.
    ''' </summary>
    Private Sub ReDimField(ByVal vintWidth As Integer, ByVal vintHeight As Integer)
        mintWidth = vintWidth
        mintHeight = vintHeight
        ReDim mchrSolution(vintWidth + 1, vintHeight + 1)
        ReDim mchrText(vintWidth + 1, vintHeight + 1)
        ReDim mchrStyle(vintWidth + 1, vintHeight + 1)
        ReDim meintStatus(vintWidth + 1, vintHeight + 1)
        ReDim mintBridge(vintWidth + 1, vintHeight + 1)
        mSpeakers.Clear()
    End Sub

    ''' <summary>
    ''' Places the words of vCAbfs (1 to mintNCAbf) in a new grid for a crossword or a word search.
    ''' The words left out (empty, or no room) are moved to the front of vCAbfs, so the placed ones
    ''' are mCAbf(result + 1) to mCAbf(mintNCAbf); the result is the number left out.
    ''' </summary>
    Friend Function Create(ByVal vCAbfs As clsCrossAbfs, ByVal veintTT As genuTT) As Integer
        ' CreateSearch and CreateCross both return arrays indexed 1..intN (index 0 unused), with
        ' True for each word that got a place.
        Dim intN As Integer = vCAbfs.mintNCAbf
        Dim intI As Integer
        Dim blnPlaced() As Boolean

        If veintTT = genuTT.Search Then
            blnPlaced = CreateSearch(vCAbfs)
        Else
            blnPlaced = CreateCross(vCAbfs)
        End If

        ' Left-out words first, the order of each group kept
        Dim lstOut As New List(Of clsCrossAbf)
        Dim lstIn As New List(Of clsCrossAbf)
        For intI = 1 To intN
            If blnPlaced(intI) Then
                lstIn.Add(vCAbfs.mCAbf(intI))
            Else
                ' A left-out word gets position (0, 0) and counts as written.
                vCAbfs.mCAbf(intI).mintPosX = 0
                vCAbfs.mCAbf(intI).mintPosY = 0
                vCAbfs.mCAbf(intI).mblnWritten = True
                lstOut.Add(vCAbfs.mCAbf(intI))
            End If
        Next intI
        ' The words are written back into vCAbfs.mCAbf over indexes 1..intN, so the same list
        ' holds the new order.
        For intI = 1 To lstOut.Count
            vCAbfs.mCAbf(intI) = lstOut(intI - 1)
        Next intI
        For intI = 1 To lstIn.Count
            vCAbfs.mCAbf(lstOut.Count + intI) = lstIn(intI - 1)
        Next intI
        Return lstOut.Count
    End Function

    Private Function GridText(ByVal vCAbf As clsCrossAbf) As String
        ' The style string stays as given; CanvasPut and the grid copy pair its characters with
        ' the text by index.
        Return If(mblnCapitals, vCAbf.mstrText.ToUpper(), vCAbf.mstrText)
    End Function

    Private Sub ClearCanvas()
        ' With the default size of 25, the canvas is 54. CreateCross centres the first word on
        ' cell 27, and any box of at most 23 cells containing the centre stays within 5..49. That
        ' is inside the range 1..mintCanvas - 1 that CrossFit enforces.
        mintCanvas = 2 * mintMaxSize + 4
        ReDim mchrCanvas(mintCanvas, mintCanvas)
        ReDim mchrCanvasSty(mintCanvas, mintCanvas)
        ReDim mintCanvasDir(mintCanvas, mintCanvas)
        ReDim mblnCanvasSpeaker(mintCanvas, mintCanvas)
        mintMinX = Integer.MaxValue
        mintMinY = Integer.MaxValue
        mintMaxX = Integer.MinValue
        mintMaxY = Integer.MinValue
    End Sub

    Private Function CanvasLetter(ByVal vintX As Integer, ByVal vintY As Integer) As Boolean
        ' Indexes off the canvas count as free, so the neighbour checks in CrossFit need no bounds
        ' test of their own.
        If vintX < 0 Or vintY < 0 Or vintX > mintCanvas Or vintY > mintCanvas Then Return False
        Return mchrCanvas(vintX, vintY) <> FieldCharEmpty
    End Function

    ''' <summary>
    ''' Crossings of a crossword word put at (vintX, vintY) with step (vintDx, vintDy); -1 if it
    ''' does not fit: a letter differs, it runs along a word of its direction, it touches a letter
    ''' end to end or side by side, its speaker cell holds a letter, or the grid grows too big.
    ''' </summary>
    Private Function CrossFit(ByVal vstrText As String, ByVal vintX As Integer, ByVal vintY As Integer, ByVal veintDirec As clsCrossAbf.menuDirec, ByVal vintDx As Integer, ByVal vintDy As Integer) As Integer
        Dim intLen As Integer = vstrText.Length
        Dim intK, intX, intY, intCross As Integer
        Dim intMinX, intMinY, intMaxX, intMaxY As Integer

        ' Speaker cell and the cell after the end hold no letter
        intX = vintX - vintDx : intY = vintY - vintDy
        ' The speaker cell must lie inside 1..mintCanvas - 1 and be free of letters. Keeping
        ' indexes 0 and mintCanvas unused lets the side checks at one step further stay inside the
        ' arrays.
        If intX < 1 Or intY < 1 Or intX >= mintCanvas Or intY >= mintCanvas Then Return -1
        If CanvasLetter(intX, intY) Then Return -1
        ' The cell just after the last letter must be free, so the word cannot run on into another
        ' one.
        If CanvasLetter(vintX + intLen * vintDx, vintY + intLen * vintDy) Then Return -1
        intX = vintX + (intLen - 1) * vintDx : intY = vintY + (intLen - 1) * vintDy
        ' With the first and last cells in range, every cell of the straight line between them is
        ' in range for the loop below.
        If intX < 1 Or intY < 1 Or intX >= mintCanvas Or intY >= mintCanvas Then Return -1

        ' Bounding box as it would be with this speaker cell and word added to what is already
        ' placed.
        intMinX = Math.Min(mintMinX, Math.Min(vintX - vintDx, intX))
        intMaxX = Math.Max(mintMaxX, Math.Max(vintX - vintDx, intX))
        intMinY = Math.Min(mintMinY, Math.Min(vintY - vintDy, intY))
        intMaxY = Math.Max(mintMaxY, Math.Max(vintY - vintDy, intY))
        ' With a maximum size of 25, the box may be 23 cells in each direction; CreateCross then
        ' adds one black cell on each side, giving at most 25.
        If intMaxX - intMinX + 1 > mintMaxSize - 2 Or intMaxY - intMinY + 1 > mintMaxSize - 2 Then Return -1

        intCross = 0
        ' For a free cell, the ElseIf checks the two side neighbours by swapping the step. For
        ' Right with step (1, 0), it looks at (x, y + 1) and (x, y - 1); that check runs only for
        ' Right and Down.
        For intK = 0 To intLen - 1
            intX = vintX + intK * vintDx
            intY = vintY + intK * vintDy
            ' A reserved speaker cell can never take a letter, even a matching one.
            If mblnCanvasSpeaker(intX, intY) Then Return -1
            ' A crossing needs the same character exactly, and the cell must not already belong to
            ' a word of this direction, which would mean running along that word. Each accepted
            ' crossing counts one.
            If CanvasLetter(intX, intY) Then
                If mchrCanvas(intX, intY) <> vstrText.Chars(intK) Then Return -1
                If (mintCanvasDir(intX, intY) And (1 << veintDirec)) <> 0 Then Return -1
                intCross = intCross + 1
            ElseIf veintDirec = clsCrossAbf.menuDirec.Right Or veintDirec = clsCrossAbf.menuDirec.Down Then
                ' No letter side by side with a cell that crosses nothing
                If CanvasLetter(intX + vintDy, intY + vintDx) Or CanvasLetter(intX - vintDy, intY - vintDx) Then Return -1
            End If
        Next intK
        ' 0 means the word fits without touching any letter. CreateCross uses that value in its
        ' search for a place without a crossing, and requires more than 0 when crossing.
        Return intCross
    End Function

    Private Sub CanvasPut(ByVal vCAbf As clsCrossAbf, ByVal vstrText As String, ByVal vintX As Integer, ByVal vintY As Integer, ByVal veintDirec As clsCrossAbf.menuDirec, ByVal vblnRev As Boolean, ByVal vblnSpeaker As Boolean)
        Dim intK, intX, intY, intDx, intDy As Integer
        ' CreateCross always passes vblnRev = False, so crossword words run forwards.
        clsCrossAbf.StepOfDirec(veintDirec, vblnRev, intDx, intDy)
        For intK = 0 To vstrText.Length - 1
            intX = vintX + intK * intDx
            intY = vintY + intK * intDy
            mchrCanvas(intX, intY) = vstrText.Chars(intK)
            ' Only as many cells get a style as mstrStyle has characters; the rest keep whatever
            ' style the canvas held.
            If intK < vCAbf.mstrStyle.Length Then mchrCanvasSty(intX, intY) = vCAbf.mstrStyle.Chars(intK)
            ' OR keeps the bit of a word already crossing here, so the cell then carries both
            ' directions.
            mintCanvasDir(intX, intY) = mintCanvasDir(intX, intY) Or (1 << veintDirec)
            CanvasBounds(intX, intY)
        Next intK
        ' The speaker cell is one step before the first letter. It is reserved and widens the
        ' bounding box like a letter.
        If vblnSpeaker Then
            mblnCanvasSpeaker(vintX - intDx, vintY - intDy) = True
            CanvasBounds(vintX - intDx, vintY - intDy)
        End If
        ' Canvas coordinates, which are overwritten by each attempt; CreateCross keeps the best
        ' ones in intBestPos and shifts them into grid coordinates at the end.
        vCAbf.mintPosX = vintX
        vCAbf.mintPosY = vintY
        vCAbf.mintDx = intDx
        vCAbf.mintDy = intDy
        vCAbf.meintDirec = veintDirec
        vCAbf.mblnRev = vblnRev
    End Sub

    Private Sub CanvasBounds(ByVal vintX As Integer, ByVal vintY As Integer)
        mintMinX = Math.Min(mintMinX, vintX)
        mintMaxX = Math.Max(mintMaxX, vintX)
        mintMinY = Math.Min(mintMinY, vintY)
        mintMaxY = Math.Max(mintMaxY, vintY)
    End Sub

    Private Function AllowedDirecs() As List(Of clsCrossAbf.menuDirec)
        Dim lstDirec As New List(Of clsCrossAbf.menuDirec)
        Dim intD As Integer
        ' The list follows the direction order 0 to 3. When no direction is allowed, Right is
        ' used, so the list is never empty and mRandom.Next(Count) gets a positive bound.
        For intD = 0 To 3
            If mblnDirec(intD) Then lstDirec.Add(CType(intD, clsCrossAbf.menuDirec))
        Next intD
        If lstDirec.Count = 0 Then lstDirec.Add(clsCrossAbf.menuDirec.Right)
        Return lstDirec
    End Function

    ''' <summary>
    ''' Several attempts, each word in turn at the place where it crosses most letters (or, if it
    ''' crosses none, where the grid grows least); the attempt with the most words, then the most
    ''' crossings, then the smallest grid is kept.
    ''' </summary>
    Private Function CreateCross(ByVal vCAbfs As clsCrossAbfs) As Boolean()
        Dim intN As Integer = vCAbfs.mintNCAbf
        Dim lstDirec As List(Of clsCrossAbf.menuDirec) = AllowedDirecs()
        Dim intAttempt, intI, intJ, intK As Integer
        ' Placement flags of the best attempt so far, indexed 1..intN.
        Dim blnBest(intN) As Boolean
        ' For each word of the best attempt, canvas x, y and direction in columns 0, 1 and 2.
        Dim intBestPos(intN, 2) As Integer
        ' intBestEntered starts at -1, so the first attempt, even with no word placed, always
        ' becomes the best.
        Dim intBestEntered As Integer = -1, intBestCross As Integer = -1, intBestArea As Integer = Integer.MaxValue
        Dim intBestMinX, intBestMinY, intBestMaxX, intBestMaxY As Integer

        ' At least one attempt runs, even when mintAttempts is 0 or negative.
        For intAttempt = 1 To Math.Max(1, mintAttempts)
            ClearCanvas()
            Dim blnPlaced(intN) As Boolean
            Dim intEntered As Integer = 0
            Dim intCrossings As Integer = 0

            ' Longest first; from the second attempt on, neighbours are swapped at random
            Dim lstOrder As New List(Of Integer)
            For intI = 1 To intN
                ' Empty words and words longer than MaxWordLen never enter the order, so they stay
                ' unplaced and Create moves them to the front.
                If vCAbfs.mCAbf(intI).mintLen > 0 And vCAbfs.mCAbf(intI).mintLen <= MaxWordLen() Then lstOrder.Add(intI)
            Next intI
            ' Longest first. List.Sort is not a stable sort, so the order among words of equal
            ' length is not fixed.
            lstOrder.Sort(Function(a As Integer, b As Integer) vCAbfs.mCAbf(b).mintLen.CompareTo(vCAbfs.mCAbf(a).mintLen))
            If intAttempt > 1 Then
                ' Each neighbouring pair is swapped with a chance of 1 in 3, working left to
                ' right, so a word just swapped forward can be swapped again and move several
                ' places.
                For intI = 0 To lstOrder.Count - 2
                    If mRandom.Next(3) = 0 Then
                        intJ = lstOrder(intI) : lstOrder(intI) = lstOrder(intI + 1) : lstOrder(intI + 1) = intJ
                    End If
                Next intI
            End If

            For Each intAbf As Integer In lstOrder
                Dim objCAbf As clsCrossAbf = vCAbfs.mCAbf(intAbf)
                Dim strText As String = GridText(objCAbf)
                Dim intBestX As Integer = 0, intBestY As Integer = 0, intBestScore As Integer = Integer.MinValue
                Dim eintBestDirec As clsCrossAbf.menuDirec
                Dim intDx, intDy, intX, intY, intFit, intScore As Integer

                ' The first word is placed without CrossFit, in a random allowed direction, around
                ' the centre. With the default canvas of 54, a word of length 7 starts 3 steps
                ' before cell 27. Its score of 0 means it is placed with no crossings.
                If intEntered = 0 Then
                    eintBestDirec = lstDirec(mRandom.Next(lstDirec.Count))
                    clsCrossAbf.StepOfDirec(eintBestDirec, False, intDx, intDy)
                    intBestX = mintCanvas \ 2 - (strText.Length \ 2) * intDx
                    intBestY = mintCanvas \ 2 - (strText.Length \ 2) * intDy
                    intBestScore = 0
                Else
                    ' Crossing an existing letter
                    For intX = Math.Max(1, mintMinX) To Math.Min(mintCanvas - 1, mintMaxX)
                        For intY = Math.Max(1, mintMinY) To Math.Min(mintCanvas - 1, mintMaxY)
                            If CanvasLetter(intX, intY) Then
                                For intK = 0 To strText.Length - 1
                                    If strText.Chars(intK) = mchrCanvas(intX, intY) Then
                                        For Each eintDirec As clsCrossAbf.menuDirec In lstDirec
                                            clsCrossAbf.StepOfDirec(eintDirec, False, intDx, intDy)
                                            intFit = CrossFit(strText, intX - intK * intDx, intY - intK * intDy, eintDirec, intDx, intDy)
                                            ' Only places with at least one crossing qualify here;
                                            ' places touching nothing are handled below.
                                            If intFit > 0 Then
                                                ' More crossings always win, and ties are broken at
                                                ' random. Two crossings score 200..299, which beats
                                                ' any single crossing at 100..199.
                                                intScore = intFit * 100 + mRandom.Next(100)
                                                If intScore > intBestScore Then
                                                    intBestScore = intScore
                                                    intBestX = intX - intK * intDx
                                                    intBestY = intY - intK * intDy
                                                    eintBestDirec = eintDirec
                                                End If
                                            End If
                                        Next eintDirec
                                    End If
                                Next intK
                            End If
                        Next intY
                    Next intX
                    ' Without a crossing: where the grid grows least
                    If intBestScore = Integer.MinValue Then
                        ' Starts from the word length plus one before the box to two cells past
                        ' it, clamped to 2..mintCanvas - 2. Only places where CrossFit returns 0
                        ' are taken, so the word touches no other letter.
                        For intX = Math.Max(2, mintMinX - strText.Length - 1) To Math.Min(mintCanvas - 2, mintMaxX + 2)
                            For intY = Math.Max(2, mintMinY - strText.Length - 1) To Math.Min(mintCanvas - 2, mintMaxY + 2)
                                For Each eintDirec As clsCrossAbf.menuDirec In lstDirec
                                    clsCrossAbf.StepOfDirec(eintDirec, False, intDx, intDy)
                                    If CrossFit(strText, intX, intY, eintDirec, intDx, intDy) = 0 Then
                                        Dim intEndX As Integer = intX + (strText.Length - 1) * intDx
                                        Dim intEndY As Integer = intY + (strText.Length - 1) * intDy
                                        ' Area of the box after adding the word; the speaker cell
                                        ' widens only the lower bounds here.
                                        Dim intArea As Integer = (Math.Max(mintMaxX, Math.Max(intX, intEndX)) - Math.Min(mintMinX, Math.Min(intX - intDx, intEndX)) + 1) * _
                                            (Math.Max(mintMaxY, Math.Max(intY, intEndY)) - Math.Min(mintMinY, Math.Min(intY - intDy, intEndY)) + 1)
                                        ' Smaller area gives a higher score, and ties are broken
                                        ' at random. Area 40 scores -4000..-4099, which beats area
                                        ' 42 at -4200..-4299. Every such score is below 0, so no
                                        ' crossings are added for it.
                                        intScore = -intArea * 100 - mRandom.Next(100)
                                        If intScore > intBestScore Then
                                            intBestScore = intScore
                                            intBestX = intX
                                            intBestY = intY
                                            eintBestDirec = eintDirec
                                        End If
                                    End If
                                Next eintDirec
                            Next intY
                        Next intX
                    End If
                End If

                ' Integer.MinValue means no place was found; the word stays unplaced in this
                ' attempt only.
                If intBestScore <> Integer.MinValue Then
                    ' Integer division recovers the number of crossings from the score: 237 \ 100
                    ' = 2.
                    If intBestScore > 0 Then intCrossings = intCrossings + intBestScore \ 100
                    CanvasPut(objCAbf, strText, intBestX, intBestY, eintBestDirec, False, True)
                    blnPlaced(intAbf) = True
                    intEntered = intEntered + 1
                End If
            Next intAbf

            Dim intAreaNow As Integer = 0
            ' The area stays 0 when nothing was placed, because the bounds are still at their
            ' start values.
            If intEntered > 0 Then intAreaNow = (mintMaxX - mintMinX + 1) * (mintMaxY - mintMinY + 1)
            ShowCalc(False, intAttempt, intEntered, intCrossings, intAreaNow)
            ' Ranking: more words placed, then more crossings, then a smaller box.
            If intEntered > intBestEntered Or (intEntered = intBestEntered And (intCrossings > intBestCross Or (intCrossings = intBestCross And intAreaNow < intBestArea))) Then
                intBestEntered = intEntered
                intBestCross = intCrossings
                intBestArea = intAreaNow
                intBestMinX = mintMinX : intBestMinY = mintMinY : intBestMaxX = mintMaxX : intBestMaxY = mintMaxY
                ' Unplaced words may still carry positions from an earlier attempt; only entries
                ' with blnBest set are used afterwards.
                For intI = 1 To intN
                    blnBest(intI) = blnPlaced(intI)
                    intBestPos(intI, 0) = vCAbfs.mCAbf(intI).mintPosX
                    intBestPos(intI, 1) = vCAbfs.mCAbf(intI).mintPosY
                    intBestPos(intI, 2) = vCAbfs.mCAbf(intI).meintDirec
                Next intI
                ' Called while the canvas still holds this attempt, so the preview shows the new
                ' best layout.
                ShowCalc(True, intAttempt, intEntered, intCrossings, intAreaNow)
            End If
            ' Attempts stop early only when there are at most one candidate word and all are
            ' placed, since further attempts cannot do better.
            If intBestEntered = lstOrder.Count And lstOrder.Count <= 1 Then Exit For
        Next intAttempt

        ' The best attempt becomes the grid, with a frame of one black cell
        If intBestEntered <= 0 Then
            ' Nothing placed gives an empty grid. Every flag stays False, so Create moves all
            ' words to the front.
            ReDimField(0, 0)
            Return blnBest
        End If
        ' The box holds maxX - minX + 1 cells, and one black cell is added on each side. A box
        ' from x = 20 to 30 gives a grid 13 wide.
        ReDimField(intBestMaxX - intBestMinX + 3, intBestMaxY - intBestMinY + 3)
        ' Canvas minX maps to grid x = 2, just inside the frame at 1: 20 - 18 = 2.
        Dim intX0 As Integer = intBestMinX - 2
        Dim intY0 As Integer = intBestMinY - 2
        Dim intGX, intGY As Integer
        ' Every cell, including the border indexes, starts black. The letters below overwrite only
        ' word cells, so the frame and every gap stay black.
        For intGX = 0 To mintWidth + 1
            For intGY = 0 To mintHeight + 1
                mchrSolution(intGX, intGY) = FieldCharBlock
                mchrText(intGX, intGY) = FieldCharBlock
            Next intGY
        Next intGX
        For intI = 1 To intN
            If blnBest(intI) Then
                Dim objCAbf As clsCrossAbf = vCAbfs.mCAbf(intI)
                Dim strText As String = GridText(objCAbf)
                Dim eintDirec As clsCrossAbf.menuDirec = CType(intBestPos(intI, 2), clsCrossAbf.menuDirec)
                Dim intDx, intDy As Integer
                clsCrossAbf.StepOfDirec(eintDirec, False, intDx, intDy)
                ' Positions come from intBestPos, not from the word's fields, because later
                ' attempts overwrote those; subtracting the offset turns them into grid
                ' coordinates.
                objCAbf.mintPosX = intBestPos(intI, 0) - intX0
                objCAbf.mintPosY = intBestPos(intI, 1) - intY0
                objCAbf.mintDx = intDx
                objCAbf.mintDy = intDy
                objCAbf.meintDirec = eintDirec
                objCAbf.mblnRev = False
                objCAbf.mblnWritten = False
                For intK = 0 To objCAbf.mintLen - 1
                    intGX = objCAbf.mintPosX + intK * intDx
                    intGY = objCAbf.mintPosY + intK * intDy
                    mchrSolution(intGX, intGY) = strText.Chars(intK)
                    ' A separator between two parts stays black, a space stays as it is
                    mchrText(intGX, intGY) = If(strText.Chars(intK) = FieldCharBlock, FieldCharBlock, FieldCharSpace)
                    If intK < objCAbf.mstrStyle.Length Then mchrStyle(intGX, intGY) = objCAbf.mstrStyle.Chars(intK)
                Next intK
                ' A speaker cell shared by two words gets only one speaker object.
                If Speaker(objCAbf.mintPosX - intDx, objCAbf.mintPosY - intDy) Is Nothing Then
                    mSpeakers.Add(New clsCrossFieldSpeaker(objCAbf.mintPosX - intDx, objCAbf.mintPosY - intDy))
                End If
            End If
        Next intI
        Return blnBest
    End Function

    ''' <summary>
    ''' A square grid as small as the words allow; each word at a random place and direction
    ''' (backwards too) where its letters agree with those already there; the free cells get
    ''' letters of the words.
    ''' </summary>
    Private Function CreateSearch(ByVal vCAbfs As clsCrossAbfs) As Boolean()
        Dim intN As Integer = vCAbfs.mintNCAbf
        Dim lstDirec As List(Of clsCrossAbf.menuDirec) = AllowedDirecs()
        Dim blnPlaced(intN) As Boolean
        Dim intI, intK, intX, intY, intSize, intLetters, intLongest As Integer
        Dim strLetters As String = ""

        Dim lstOrder As New List(Of Integer)
        For intI = 1 To intN
            ' Search words need no speaker cell, so the limit is the full mintMaxSize.
            If vCAbfs.mCAbf(intI).mintLen > 0 And vCAbfs.mCAbf(intI).mintLen <= mintMaxSize Then
                lstOrder.Add(intI)
                intLetters = intLetters + vCAbfs.mCAbf(intI).mintLen
                intLongest = Math.Max(intLongest, vCAbfs.mCAbf(intI).mintLen)
            End If
        Next intI
        lstOrder.Sort(Function(a As Integer, b As Integer) vCAbfs.mCAbf(b).mintLen.CompareTo(vCAbfs.mCAbf(a).mintLen))
        ' Side length is the longest word, at least 6, and at least the square root of twice the
        ' total letters, capped at mintMaxSize. For example, 50 letters with a longest word of 9
        ' gives sqrt(100) = 10, so the grid is 10 x 10.
        intSize = Math.Min(mintMaxSize, Math.Max(Math.Max(intLongest, 6), CInt(Math.Ceiling(Math.Sqrt(intLetters * 2)))))
        ' ReDimField leaves every solution cell as FieldCharEmpty, which marks it free below. It
        ' also clears any old speakers, and a word search adds none.
        ReDimField(intSize, intSize)

        For Each intAbf As Integer In lstOrder
            Dim objCAbf As clsCrossAbf = vCAbfs.mCAbf(intAbf)
            Dim strText As String = GridText(objCAbf)
            Dim lstFit As New List(Of Integer())
            For Each eintDirec As clsCrossAbf.menuDirec In lstDirec
                ' Each allowed direction is tried both forwards (intRev = 0) and backwards (intRev
                ' = 1).
                For intRev As Integer = 0 To 1
                    Dim intDx, intDy As Integer
                    clsCrossAbf.StepOfDirec(eintDirec, intRev = 1, intDx, intDy)
                    For intX = 1 To intSize
                        For intY = 1 To intSize
                            ' The start cell is always inside the grid, so checking the last cell
                            ' covers the whole line.
                            Dim blnFit As Boolean = PositionIsValid(intX + (strText.Length - 1) * intDx, intY + (strText.Length - 1) * intDy)
                            For intK = 0 To strText.Length - 1
                                If Not blnFit Then Exit For
                                Dim chrCell As Char = mchrSolution(intX + intK * intDx, intY + intK * intDy)
                                ' A cell fits when it is free or already holds the same letter, so
                                ' words may share letters.
                                If chrCell <> FieldCharEmpty And chrCell <> strText.Chars(intK) Then blnFit = False
                            Next intK
                            ' A candidate is stored as x, y, direction and reversed flag.
                            If blnFit Then lstFit.Add(New Integer() {intX, intY, eintDirec, intRev})
                        Next intY
                    Next intX
                Next intRev
            Next eintDirec
            If lstFit.Count > 0 Then
                ' One candidate is picked uniformly at random, so places that share letters are
                ' not preferred over free ones.
                Dim intFit() As Integer = lstFit(mRandom.Next(lstFit.Count))
                Dim intDx, intDy As Integer
                clsCrossAbf.StepOfDirec(CType(intFit(2), clsCrossAbf.menuDirec), intFit(3) = 1, intDx, intDy)
                For intK = 0 To strText.Length - 1
                    mchrSolution(intFit(0) + intK * intDx, intFit(1) + intK * intDy) = strText.Chars(intK)
                    If intK < objCAbf.mstrStyle.Length Then mchrStyle(intFit(0) + intK * intDx, intFit(1) + intK * intDy) = objCAbf.mstrStyle.Chars(intK)
                Next intK
                objCAbf.mintPosX = intFit(0)
                objCAbf.mintPosY = intFit(1)
                objCAbf.mintDx = intDx
                objCAbf.mintDy = intDy
                objCAbf.meintDirec = CType(intFit(2), clsCrossAbf.menuDirec)
                objCAbf.mblnRev = intFit(3) = 1
                objCAbf.mblnWritten = False
                objCAbf.SetCPos(0, 0, 0, 0, 0)
                blnPlaced(intAbf) = True
                ' Collects the text of the placed words as the pool for the filler letters.
                strLetters = strLetters & strText
            End If
        Next intAbf

        ' Free cells: letters taken from the words
        strLetters = strLetters.Replace(FieldCharBlock, "").Replace(" ", "")
        ' When the placed words give no usable letters, the filler falls back to a single fixed
        ' letter.
        If strLetters = "" Then strLetters = "E"
        For intX = 1 To intSize
            For intY = 1 To intSize
                ' Free cells get a random character from the pool, so letters that occur often in
                ' the words also occur often as filler.
                If mchrSolution(intX, intY) = FieldCharEmpty Then
                    mchrSolution(intX, intY) = strLetters.Chars(mRandom.Next(strLetters.Length))
                End If
                ' In a word search, the whole grid is shown from the start, so the text mirrors
                ' the solution.
                mchrText(intX, intY) = mchrSolution(intX, intY)
            Next intY
        Next intX
        Return blnPlaced
    End Function

    ''' <summary>
    ''' Shows the current (or best) attempt in the progress display, where there is one.
    ''' </summary>
    Private Sub ShowCalc(ByVal vblnBest As Boolean, ByVal vintAttempt As Integer, ByVal vintEntered As Integer, ByVal vintCrossings As Integer, ByVal vintFieldCount As Integer)
        ' vintFieldCount is the area of the attempt's bounding box, as computed in CreateCross.
        If mCalcDisplay Is Nothing Then Exit Sub
        With mCalcDisplay
            If vblnBest Then
                If .lblAttemptBest IsNot Nothing Then .lblAttemptBest.Text = CStr(vintAttempt)
                If .lblEnteredBest IsNot Nothing Then .lblEnteredBest.Text = CStr(vintEntered)
                If .lblCrossingsBest IsNot Nothing Then .lblCrossingsBest.Text = CStr(vintCrossings)
                If .lblFieldCountBest IsNot Nothing Then .lblFieldCountBest.Text = CStr(vintFieldCount)
                If .picPreview IsNot Nothing And vintEntered > 0 Then
                    ' One pixel per canvas cell of the current bounding box, black for a letter
                    ' and white otherwise; speaker cells show as white.
                    Dim bmpPreview As New Bitmap(mintMaxX - mintMinX + 1, mintMaxY - mintMinY + 1)
                    For intX As Integer = mintMinX To mintMaxX
                        For intY As Integer = mintMinY To mintMaxY
                            bmpPreview.SetPixel(intX - mintMinX, intY - mintMinY, If(CanvasLetter(intX, intY), Color.Black, Color.White))
                        Next intY
                    Next intX
                    ' Zoom scales the small bitmap up to the size of the picture box while keeping
                    ' its proportions.
                    .picPreview.SizeMode = PictureBoxSizeMode.Zoom
                    .picPreview.Image = bmpPreview
                End If
            Else
                If .lblAttemptCur IsNot Nothing Then .lblAttemptCur.Text = CStr(vintAttempt)
                If .lblEnteredCur IsNot Nothing Then .lblEnteredCur.Text = CStr(vintEntered)
                If .lblCrossingsCur IsNot Nothing Then .lblCrossingsCur.Text = CStr(vintCrossings)
                If .lblFieldCountCur IsNot Nothing Then .lblFieldCountCur.Text = CStr(vintFieldCount)
            End If
        End With
    End Sub
#End Region

End Class
