''' <summary>
''' The tutorial (gTutorial, also gTutor): a long-term plan that leads the learner through the
''' entries of a vocabulary file in units. Its state per entry lies in the learning results:
''' bytTutBox 0 waiting (supply), 1 .. TutSys.mintNBox the boxes, 99 learned, 254 not in the
''' tutorial, 255 new in the file; intTutPos the order of the waiting entries; sngTutNextDate the
''' day (number) an entry in a box is due again, 2^(box-1) days after it moved there.
''' The plan follows one of three models: EndDate (all waiting entries are introduced until an end
''' date), VocsPerDay (a number of new entries a day) or Leitner (the learner chooses how many new
''' and how many due entries each unit holds). A unit holds the due entries first, then waiting
''' ones; the tutorial keeps its entries and, when the next unit is planned (AdvanceTutPos), moves
''' those trained since on by their value.
''' The tutorial's own data lies in the user's .tu3 file of the vocabulary file ("Key=Value" lines).
''' </summary>
Friend Class clsTutorial

    Friend Enum menuModel
        EndDate = 0
        VocsPerDay = 1
        Leitner = 2
    End Enum

    ''' <summary>
    ''' An entry trained with at least this value moves one box on, else back to box 1.
    ''' </summary>
    Friend Const mintVALUE_KNOWN As Integer = 60
    Friend Const mintUNIT_SIZE_DEFAULT As Integer = 30

    Private meintModel As menuModel = menuModel.EndDate
    Private mintUsersUnitSize As Integer = mintUNIT_SIZE_DEFAULT
    Private mTutSys As New clsSys
    Private mGraphState As New clsGraphState
    Private mintUnit As New List(Of Integer)
    Private mintUnitDay As Integer
    Private mintStartDay As Integer
    Private mintEndDay As Integer
    Private mintVocsPerDay As Integer = 10
    Private mintLeitnerNew As Integer = 5
    Private mintLeitnerRepeat As Integer = 20

    ''' <summary>
    ''' The day of the status strip the mouse is on (-1: none).
    ''' </summary>
    Private mintStatusDay As Integer = -1
    ''' <summary>
    ''' The status strip last painted (for the day under the mouse).
    ''' </summary>
    Private mpicStatus As PictureBox

    Friend Sub New()
        Clear()
    End Sub

    Private Sub Clear()
        meintModel = menuModel.EndDate
        mintUsersUnitSize = mintUNIT_SIZE_DEFAULT
        mTutSys = New clsSys
        mGraphState = New clsGraphState
        mintUnit.Clear()
        mintStartDay = Today()
        mintEndDay = mintStartDay + 30
        mintUnitDay = 0
        mintVocsPerDay = 10
        mintLeitnerNew = 5
        mintLeitnerRepeat = 20
    End Sub

    Private Shared Function Today() As Integer
        Return IntOfDtm(Now)
    End Function

#Region "Properties"

    Friend Property Model() As menuModel
        Get
            Return meintModel
        End Get
        Set(ByVal value As menuModel)
            meintModel = value
        End Set
    End Property

    ''' <summary>
    ''' The unit size the learner chose last (EndDate and VocsPerDay).
    ''' </summary>
    Friend Property UsersUnitSize() As Integer
        Get
            Return mintUsersUnitSize
        End Get
        Set(ByVal value As Integer)
            mintUsersUnitSize = Math.Max(1, value)
        End Set
    End Property

    ''' <summary>
    ''' The number of entries of the planned unit.
    ''' </summary>
    Friend ReadOnly Property UnitSelCount() As Integer
        Get
            Return mintUnit.Count
        End Get
    End Property

    ''' <summary>
    ''' The tutor's box system.
    ''' </summary>
    Friend ReadOnly Property TutSys() As clsSys
        Get
            Return mTutSys
        End Get
    End Property

    ''' <summary>
    ''' The count of entries per box (0 waiting, NBox + 1 learned).
    ''' </summary>
    Friend ReadOnly Property GraphState() As clsGraphState
        Get
            Return mGraphState
        End Get
    End Property

    Friend ReadOnly Property EndDate() As Date
        Get
            Return DtmOfDbl(mintEndDay)
        End Get
    End Property

    Friend ReadOnly Property VocsPerDay() As Integer
        Get
            Return mintVocsPerDay
        End Get
    End Property

#End Region

#Region "Create"

    ''' <summary>
    ''' A new tutorial on the entries of the selection, in its order: they wait (box 0); all other
    ''' entries are left out (254). vdtmEnd is the end of the EndDate model, vintVocsPerDay the new
    ''' entries a day of the VocsPerDay model; vSys the box system.
    ''' </summary>
    Friend Sub Create(ByVal veintModel As menuModel, ByVal vSelection As clsSelection, ByVal vVF As clsVF, ByVal vResults As clsResults, _
                      ByVal vSys As clsSys, ByVal vdtmEnd As Date, ByVal vintVocsPerDay As Integer)
        Dim intVocID As Integer
        Dim intI As Integer

        Clear()
        meintModel = veintModel
        If Not vSys Is Nothing Then mTutSys.CopyFrom(vSys)
        mintStartDay = Today()
        mintEndDay = Math.Max(mintStartDay + 1, IntOfDtm(vdtmEnd))
        mintVocsPerDay = Math.Max(1, vintVocsPerDay)

        vVF.CalcVocIDMax(vResults)
        If vVF.mintVocIDMax > vResults.intNResult Then vResults.ReDimResult(vVF.mintVocIDMax)
        For intVocID = 1 To vVF.mintVocIDMax
            vResults.bytTutBox(intVocID) = clsResults.mbytTUT_BOX_OUT
            vResults.intTutPos(intVocID) = clsResults.mintTUT_POS_OUT
            vResults.sngTutNextDate(intVocID) = clsResults.msngTUT_NEXT_DATE_OUT
        Next intVocID
        For intI = 1 To vSelection.Count
            intVocID = vSelection.mintVocID(intI)
            If intVocID < 1 Or intVocID > vResults.intNResult Then Continue For
            vResults.bytTutBox(intVocID) = clsResults.mbytTUT_BOX_SUPPLY
            vResults.intTutPos(intVocID) = intI
            vResults.sngTutNextDate(intVocID) = clsResults.msngTUT_NEXT_DATE_SUPPLY
        Next intI
        CalcGraphState(vVF, vResults)
    End Sub

    ''' <summary>
    ''' A new schedule for the running tutorial: the boxes stay.
    ''' </summary>
    Friend Sub ChangeSchedule(ByVal veintModel As menuModel, ByVal vdtmEnd As Date, ByVal vintVocsPerDay As Integer)
        meintModel = veintModel
        mintEndDay = Math.Max(Today() + 1, IntOfDtm(vdtmEnd))
        mintVocsPerDay = Math.Max(1, vintVocsPerDay)
        mintUnit.Clear()
    End Sub

#End Region

#Region "Units"

    Private Shared Function InTutorial(ByVal vbytBox As Byte) As Boolean
        Return vbytBox <> clsResults.mbytTUT_BOX_OUT AndAlso vbytBox <> clsResults.mbytTUT_BOX_NEW
    End Function

    Private Function IsDue(ByVal vResults As clsResults, ByVal vintVocID As Integer, ByVal vintDay As Integer) As Boolean
        Dim bytBox As Byte = vResults.bytTutBox(vintVocID)
        Return bytBox >= 1 AndAlso bytBox <= mTutSys.mintNBox AndAlso vResults.sngTutNextDate(vintVocID) <= vintDay
    End Function

    ''' <summary>
    ''' The entries of the tutorial that exist in the file.
    ''' </summary>
    Private Shared Function TutVocIDs(ByVal vVF As clsVF, ByVal vResults As clsResults) As List(Of Integer)
        Dim objIDs As New List(Of Integer)
        vVF.CalcVocIDMax(vResults)
        For intVocID As Integer = 1 To Math.Min(vVF.mintVocIDMax, vResults.intNResult)
            If InTutorial(vResults.bytTutBox(intVocID)) AndAlso Not vVF.mdtabVoc.Rows.Find(intVocID) Is Nothing Then objIDs.Add(intVocID)
        Next intVocID
        Return objIDs
    End Function

    ''' <summary>
    ''' The waiting entries in their order.
    ''' </summary>
    Private Shared Function SupplyIDs(ByVal vResults As clsResults, ByVal vIDs As List(Of Integer)) As List(Of Integer)
        Dim objIDs As List(Of Integer) = vIDs.FindAll(Function(id) vResults.bytTutBox(id) = clsResults.mbytTUT_BOX_SUPPLY)
        objIDs.Sort(Function(a, b) IIf(vResults.intTutPos(a) <> vResults.intTutPos(b), vResults.intTutPos(a).CompareTo(vResults.intTutPos(b)), a.CompareTo(b)))
        Return objIDs
    End Function

    ''' <summary>
    ''' The entries in boxes, due ones first (earliest day, lowest box first).
    ''' </summary>
    Private Function BoxIDs(ByVal vResults As clsResults, ByVal vIDs As List(Of Integer), ByVal vblnOnlyDue As Boolean) As List(Of Integer)
        Dim intDay As Integer = Today()
        Dim objIDs As List(Of Integer) = vIDs.FindAll(Function(id) vResults.bytTutBox(id) >= 1 AndAlso vResults.bytTutBox(id) <= mTutSys.mintNBox AndAlso (Not vblnOnlyDue OrElse IsDue(vResults, id, intDay)))
        objIDs.Sort(Function(a, b)
                        Dim intC As Integer = vResults.sngTutNextDate(a).CompareTo(vResults.sngTutNextDate(b))
                        If intC = 0 Then intC = vResults.bytTutBox(a).CompareTo(vResults.bytTutBox(b))
                        If intC = 0 Then intC = a.CompareTo(b)
                        Return intC
                    End Function)
        Return objIDs
    End Function

    ''' <summary>
    ''' Before a unit is planned: the entries of the last unit that were trained since it was
    ''' planned move one box on (value at least mintVALUE_KNOWN) or back to box 1. True when an
    ''' entry moved, so the results must be saved.
    ''' </summary>
    Friend Function AdvanceTutPos(ByVal vVF As clsVF, ByVal vResults As clsResults) As Boolean
        Dim objKnown As New clsAbfEvals
        Dim objWrong As New clsAbfEvals
        Dim blnMoved As Boolean

        If mintUnit.Count = 0 Or mintUnitDay = 0 Then Return False
        For Each intVocID As Integer In mintUnit.ToArray()
            If intVocID > vResults.intNResult Then Continue For
            If Not InTutorial(vResults.bytTutBox(intVocID)) Then Continue For
            If vResults.sngLastLearned(intVocID) < mintUnitDay Then Continue For
            If vResults.bytValue(intVocID) >= mintVALUE_KNOWN Then
                objKnown.Add(intVocID)
            Else
                objWrong.Add(intVocID)
            End If
        Next intVocID
        blnMoved = objKnown.Count + objWrong.Count > 0
        If objKnown.Count > 0 Then WriteToAsk(vVF, vResults, objKnown, False, 1, False)
        If objWrong.Count > 0 Then WriteToAsk(vVF, vResults, objWrong, True, 1, False)
        Return blnMoved
    End Function

    ''' <summary>
    ''' Plans the next unit of vintUnitSize entries (EndDate, VocsPerDay): the due entries first,
    ''' then waiting ones, then the next due ones. False when the tutorial is at its end: no entry
    ''' waits and all are learned.
    ''' </summary>
    Friend Function NextUnit(ByVal vintUnitSize As Integer, ByVal vVF As clsVF, ByVal vResults As clsResults, ByRef rintStartDay As Integer, _
                             ByVal vWinOpt As clsWinOpt, ByVal vLearnSystems As clsLearnSystems, ByVal vlblNextUnit As Label) As Boolean
        Dim objIDs As List(Of Integer) = TutVocIDs(vVF, vResults)
        Dim objUnit As New List(Of Integer)

        If IsAtEnd(vResults, objIDs) Then
            mintUnit.Clear()
            CalcGraphState(vVF, vResults)
            Return False
        End If

        AddUpTo(objUnit, BoxIDs(vResults, objIDs, True), vintUnitSize)
        AddUpTo(objUnit, SupplyIDs(vResults, objIDs), vintUnitSize)
        AddUpTo(objUnit, BoxIDs(vResults, objIDs, False), vintUnitSize)
        SetUnit(objUnit, vVF, vResults, rintStartDay, vlblNextUnit)
        Return True
    End Function

    ''' <summary>
    ''' Plans the next Leitner unit: up to vintNewVocs waiting entries and up to vintRepeatVocs due
    ''' ones. Both 0 give an empty unit. False when the tutorial is at its end.
    ''' </summary>
    Friend Function NextUnit(ByVal vintNewVocs As Integer, ByVal vintRepeatVocs As Integer, ByVal vVF As clsVF, ByVal vResults As clsResults, ByRef rintStartDay As Integer, _
                             ByVal vWinOpt As clsWinOpt, ByVal vLearnSystems As clsLearnSystems, ByVal vlblNextUnit As Label) As Boolean
        Dim objIDs As List(Of Integer) = TutVocIDs(vVF, vResults)
        Dim objUnit As New List(Of Integer)

        If IsAtEnd(vResults, objIDs) Then
            mintUnit.Clear()
            CalcGraphState(vVF, vResults)
            Return False
        End If

        mintLeitnerNew = Math.Max(0, vintNewVocs)
        mintLeitnerRepeat = Math.Max(0, vintRepeatVocs)
        AddUpTo(objUnit, BoxIDs(vResults, objIDs, True), mintLeitnerRepeat)
        AddUpTo(objUnit, SupplyIDs(vResults, objIDs), objUnit.Count + mintLeitnerNew)
        SetUnit(objUnit, vVF, vResults, rintStartDay, vlblNextUnit)
        Return True
    End Function

    Private Shared Sub AddUpTo(ByVal rUnit As List(Of Integer), ByVal vIDs As List(Of Integer), ByVal vintMax As Integer)
        For Each intID As Integer In vIDs
            If rUnit.Count >= vintMax Then Exit Sub
            If Not rUnit.Contains(intID) Then rUnit.Add(intID)
        Next intID
    End Sub

    Private Function IsAtEnd(ByVal vResults As clsResults, ByVal vIDs As List(Of Integer)) As Boolean
        For Each intID As Integer In vIDs
            If vResults.bytTutBox(intID) <> clsResults.mbytTUT_BOX_LEARNED Then Return False
        Next intID
        Return True
    End Function

    Private Sub SetUnit(ByVal vUnit As List(Of Integer), ByVal vVF As clsVF, ByVal vResults As clsResults, ByRef rintStartDay As Integer, ByVal vlblNextUnit As Label)
        mintUnit = vUnit
        mintUnitDay = Today()
        rintStartDay = mintStartDay
        CalcGraphState(vVF, vResults)
        If Not vlblNextUnit Is Nothing Then
            vlblNextUnit.Text = Ty("Tutoriums-Lektion§03817§") & ": " & Tx(Ty("~1 Vokabeln§§"), CultStr(mintUnit.Count))
        End If
    End Sub

    ''' <summary>
    ''' Marks the unit's entries in the filter (1), in the unit's order; all others 0.
    ''' </summary>
    Friend Sub SetFilter(ByVal vResults As clsResults)
        Dim intI As Integer = 0
        vResults.ClearFilter()
        For Each intVocID As Integer In mintUnit
            If intVocID > vResults.intNResult Then Continue For
            intI += 1
            vResults(intVocID) = 1
            vResults.intSort(intVocID) = intI
        Next intVocID
    End Sub

    ''' <summary>
    ''' Moves the evaluated entries: with vblnWrong back to box 1, else vintBoxesOn boxes on (past
    ''' the last box: learned). Each is due again 2^(box-1) days later; they leave the planned unit.
    ''' With vblnOnlyUnit only entries of the planned unit move.
    ''' </summary>
    Friend Sub WriteToAsk(ByVal vVF As clsVF, ByVal vResults As clsResults, ByVal vEvals As clsAbfEvals, ByVal vblnWrong As Boolean, _
                          ByVal vintBoxesOn As Integer, ByVal vblnOnlyUnit As Boolean)
        Dim intVocID As Integer
        Dim intBox As Integer
        Dim intDay As Integer = Today()

        For intI As Integer = 1 To vEvals.Count
            intVocID = vEvals.mintVocID(intI)
            If intVocID < 1 Or intVocID > vResults.intNResult Then Continue For
            If Not InTutorial(vResults.bytTutBox(intVocID)) Then Continue For
            If vblnOnlyUnit AndAlso Not mintUnit.Contains(intVocID) Then Continue For
            If vResults.bytTutBox(intVocID) = clsResults.mbytTUT_BOX_LEARNED Then Continue For

            If vblnWrong Then
                intBox = 1
            Else
                intBox = vResults.bytTutBox(intVocID) + vintBoxesOn
            End If
            If intBox > mTutSys.mintNBox Then
                vResults.bytTutBox(intVocID) = clsResults.mbytTUT_BOX_LEARNED
                vResults.sngTutNextDate(intVocID) = clsResults.msngTUT_NEXT_DATE_LEARNED
            Else
                vResults.bytTutBox(intVocID) = CByte(Math.Max(1, intBox))
                vResults.sngTutNextDate(intVocID) = intDay + CInt(2 ^ (Math.Max(1, intBox) - 1))
            End If
            mintUnit.Remove(intVocID)
        Next intI
        CalcGraphState(vVF, vResults)
    End Sub

    ''' <summary>
    ''' Counts the entries per box for the graph.
    ''' </summary>
    Friend Sub CalcGraphState(ByVal vVF As clsVF, ByVal vResults As clsResults)
        Dim bytBox As Byte
        mGraphState.Clear()
        For Each intID As Integer In TutVocIDs(vVF, vResults)
            bytBox = vResults.bytTutBox(intID)
            If bytBox = clsResults.mbytTUT_BOX_LEARNED Then
                mGraphState.mintVocCount(mTutSys.mintNBox + 1) += 1
            ElseIf bytBox <= mTutSys.mintNBox Then
                mGraphState.mintVocCount(bytBox) += 1
            End If
        Next intID
    End Sub

#End Region

#Region "State"

    ''' <summary>
    ''' The state for the Leitner model: learned of all, the boxes, and the suggested counts of the
    ''' next unit (the learner's last new count and the due entries, at most the last repeat count).
    ''' </summary>
    Friend Sub ShowState(ByVal vVF As clsVF, ByVal vResults As clsResults, ByVal vlblDone As Label, ByVal vlblCalendar As Label, _
                         ByRef rintNewVocs As Integer, ByRef rintRepeatVocs As Integer)
        Dim objIDs As List(Of Integer) = TutVocIDs(vVF, vResults)
        Dim intDue As Integer = BoxIDs(vResults, objIDs, True).Count
        Dim intSupply As Integer = SupplyIDs(vResults, objIDs).Count

        CalcGraphState(vVF, vResults)
        vlblDone.Text = DoneText(objIDs.Count)
        vlblCalendar.Text = Tx(Ty("Wartend: ~1, fällig: ~2, gelernt: ~3§§"), CultStr(intSupply), CultStr(intDue), CultStr(mGraphState.mintVocCount(mTutSys.mintNBox + 1)))
        rintNewVocs = Math.Min(mintLeitnerNew, intSupply)
        rintRepeatVocs = Math.Min(Math.Max(mintLeitnerRepeat, 0), intDue)
        If rintRepeatVocs = 0 AndAlso intDue > 0 Then rintRepeatVocs = intDue
    End Sub

    ''' <summary>
    ''' The state for the EndDate and VocsPerDay models, and three suggestions for the unit size:
    ''' what is to do today (due plus the day's new entries), the learner's standard size, and
    ''' what is due by the next day.
    ''' </summary>
    Friend Sub ShowState(ByVal vVF As clsVF, ByVal vResults As clsResults, ByVal vWinOpt As clsWinOpt, _
                         ByVal vlblDone As Label, ByVal vlblDoToday As Label, ByVal vlblDoNext As Label, ByVal vlblDoNextCapt As Label, ByVal vlblCalendar As Label, _
                         ByRef rintToday As Integer, ByRef rintBoxStandard As Integer, ByRef rintNextTime As Integer)
        Dim objIDs As List(Of Integer) = TutVocIDs(vVF, vResults)
        Dim intDue As Integer = BoxIDs(vResults, objIDs, True).Count
        Dim intNew As Integer = NewPerDay(vResults, objIDs)
        Dim intDueNext As Integer = objIDs.FindAll(Function(id) IsDue(vResults, id, Today() + 1)).Count

        CalcGraphState(vVF, vResults)
        vlblDone.Text = DoneText(objIDs.Count)
        rintToday = Math.Max(1, intDue + intNew)
        rintBoxStandard = mintUsersUnitSize
        rintNextTime = Math.Max(1, intDueNext + intNew)
        vlblDoToday.Text = CultStr(rintToday)
        vlblDoNext.Text = CultStr(rintNextTime)
        vlblDoNextCapt.Text = Ty("Morgen:§§")
        If meintModel = menuModel.EndDate Then
            vlblCalendar.Text = Tx(Ty("Tutorium vom ~1 bis zum ~2 (noch ~3 Tage)§§"), CultStr(DtmOfDbl(mintStartDay), False), CultStr(DtmOfDbl(mintEndDay), False), CultStr(Math.Max(0, mintEndDay - Today())))
        Else
            vlblCalendar.Text = Tx(Ty("~1 neue Vokabeln pro Tag§§"), CultStr(mintVocsPerDay))
        End If
    End Sub

    ''' <summary>
    ''' New entries a day: VocsPerDay its number; EndDate the waiting entries spread over the days
    ''' left; Leitner the learner's count.
    ''' </summary>
    Private Function NewPerDay(ByVal vResults As clsResults, ByVal vIDs As List(Of Integer)) As Integer
        Dim intSupply As Integer = SupplyIDs(vResults, vIDs).Count
        Select Case meintModel
            Case menuModel.VocsPerDay
                Return Math.Min(mintVocsPerDay, intSupply)
            Case menuModel.EndDate
                Dim intDays As Integer = Math.Max(1, mintEndDay - Today())
                Return CInt(Math.Ceiling(intSupply / intDays))
            Case Else
                Return Math.Min(mintLeitnerNew, intSupply)
        End Select
    End Function

    Private Function DoneText(ByVal vintTotal As Integer) As String
        Return Tx(Ty("~1 von ~2 Vokabeln gelernt§§"), CultStr(mGraphState.mintVocCount(mTutSys.mintNBox + 1)), CultStr(vintTotal))
    End Function

    ''' <summary>
    ''' The tutor's remark on the state of the tutorial.
    ''' </summary>
    Friend Function Remark(ByVal vVF As clsVF, ByVal vResults As clsResults) As String
        Dim objIDs As List(Of Integer) = TutVocIDs(vVF, vResults)
        Dim intDue As Integer = BoxIDs(vResults, objIDs, True).Count
        CalcGraphState(vVF, vResults)
        Return DoneText(objIDs.Count) & "." & vbCrLf & Tx(Ty("Heute sind ~1 Vokabeln zu wiederholen.§§"), CultStr(intDue))
    End Function

    ''' <summary>
    ''' Keeps the calendar valid: an end date that has passed moves to a week from today, so the
    ''' waiting entries can still be planned.
    ''' </summary>
    Friend Sub CheckCalendar(ByVal vstrPathTrain As String, ByVal vstrUserName As String)
        If meintModel = menuModel.EndDate AndAlso mintEndDay <= Today() Then mintEndDay = Today() + 7
    End Sub

    ''' <summary>
    ''' The status strip (EndDate): the caption of the next unit.
    ''' </summary>
    Friend Sub StatusReset(ByVal vlblCapt As Label, ByVal vlbl As Label)
        If mintStatusDay = -1 Then Exit Sub
        mintStatusDay = -1
        vlblCapt.Text = Ty("Morgen:§§")
    End Sub

    ''' <summary>
    ''' On the status strip: the day under the mouse and the count planned for it.
    ''' </summary>
    Friend Sub StatusMove(ByVal vlblCapt As Label, ByVal vlbl As Label, ByVal e As MouseEventArgs)
        Dim intDays As Integer = Math.Max(1, mintEndDay - mintStartDay)
        Dim intWidth As Integer = 1
        If Not mpicStatus Is Nothing Then intWidth = Math.Max(1, mpicStatus.ClientSize.Width)
        Dim intDay As Integer = mintStartDay + CInt(Math.Floor(e.X / intWidth * intDays))
        If intDay = mintStatusDay Then Exit Sub
        mintStatusDay = intDay
        vlblCapt.Text = CultStr(DtmOfDbl(intDay), False) & ":"
        vlbl.Text = CultStr(mintUnit.Count)
    End Sub

    ''' <summary>
    ''' The time line of an EndDate tutorial: the days from start to end, the part that has passed
    ''' filled, and the share of learned entries as a bar below.
    ''' </summary>
    Friend Sub StatusPaint(ByVal g As Graphics, ByVal vpic As PictureBox)
        Dim intW As Integer = vpic.ClientSize.Width
        Dim intH As Integer = vpic.ClientSize.Height
        Dim intDays As Integer = Math.Max(1, mintEndDay - mintStartDay)
        Dim sngPast As Single = CSng(Math.Min(1, Math.Max(0, (Today() - mintStartDay) / intDays)))
        Dim intTotal As Integer = 0
        mpicStatus = vpic
        For intBox As Integer = 0 To mTutSys.mintNBox + 1
            intTotal += mGraphState.mintVocCount(intBox)
        Next intBox
        g.Clear(vpic.BackColor)
        g.FillRectangle(SystemBrushes.Highlight, 0.0F, 0.0F, intW * sngPast, CSng(intH \ 2))
        If intTotal > 0 Then
            g.FillRectangle(Brushes.Green, 0.0F, CSng(intH \ 2), CSng(intW * mGraphState.mintVocCount(mTutSys.mintNBox + 1) / intTotal), CSng(intH - intH \ 2))
        End If
        g.DrawRectangle(Pens.Gray, 0, 0, intW - 1, intH - 1)
    End Sub

#End Region

#Region "File"

    ''' <summary>
    ''' Reads the tutorial; a missing file gives a new tutorial. 0, or -1 on an error.
    ''' </summary>
    Friend Function LoadVT3(ByVal vstrPathFile As String) As Integer
        Dim strKey As String
        Dim strValue As String
        Dim intPos As Integer
        Dim intNBox As Integer = 5
        Dim strSysName As String = ""

        Clear()
        If vstrPathFile = "" OrElse Not IO.File.Exists(vstrPathFile) Then Return 0
        Try
            For Each strLine As String In IO.File.ReadAllLines(vstrPathFile, Text.Encoding.UTF8)
                intPos = strLine.IndexOf("="c)
                If intPos <= 0 Then Continue For
                strKey = strLine.Substring(0, intPos)
                strValue = strLine.Substring(intPos + 1)
                Select Case strKey
                    Case "Model" : meintModel = CType(CInt(strValue), menuModel)
                    Case "UnitSize" : mintUsersUnitSize = CInt(strValue)
                    Case "StartDay" : mintStartDay = CInt(strValue)
                    Case "EndDay" : mintEndDay = CInt(strValue)
                    Case "VocsPerDay" : mintVocsPerDay = CInt(strValue)
                    Case "LeitnerNew" : mintLeitnerNew = CInt(strValue)
                    Case "LeitnerRepeat" : mintLeitnerRepeat = CInt(strValue)
                    Case "SysName" : strSysName = strValue
                    Case "NBox" : intNBox = CInt(strValue)
                    Case "UnitDay" : mintUnitDay = CInt(strValue)
                    Case "Unit"
                        For Each strID As String In strValue.Split(","c)
                            If strID.Trim() <> "" Then mintUnit.Add(CInt(strID))
                        Next strID
                End Select
            Next strLine
            mTutSys.Create(strSysName, intNBox)
            Return 0
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.Medium, exc, vstrPathFile, "")
            Clear()
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Writes the tutorial. 0, or -1 on an error.
    ''' </summary>
    Friend Function SaveVT3(ByVal vstrPathFile As String) As Integer
        Dim objLines As New List(Of String)
        If vstrPathFile = "" Then Return -1
        objLines.Add("Model=" & CInt(meintModel).ToString())
        objLines.Add("UnitSize=" & mintUsersUnitSize.ToString())
        objLines.Add("StartDay=" & mintStartDay.ToString())
        objLines.Add("EndDay=" & mintEndDay.ToString())
        objLines.Add("VocsPerDay=" & mintVocsPerDay.ToString())
        objLines.Add("LeitnerNew=" & mintLeitnerNew.ToString())
        objLines.Add("LeitnerRepeat=" & mintLeitnerRepeat.ToString())
        objLines.Add("SysName=" & mTutSys.mstrName)
        objLines.Add("NBox=" & mTutSys.mintNBox.ToString())
        objLines.Add("UnitDay=" & mintUnitDay.ToString())
        objLines.Add("Unit=" & String.Join(",", mintUnit.ConvertAll(Function(id) id.ToString()).ToArray()))
        Try
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(IO.Path.GetFullPath(vstrPathFile)))
            IO.File.WriteAllLines(vstrPathFile, objLines.ToArray(), Text.Encoding.UTF8)
            Return 0
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.Medium, exc, vstrPathFile, "")
            Return -1
        End Try
    End Function

#End Region

End Class
