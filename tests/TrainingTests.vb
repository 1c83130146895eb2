Imports System.Reflection

''' <summary>
''' Training (frmTraining with the learning engine): each test builds a small vocabulary file in
''' memory, makes the unit from a selection as the frame does (gAbfs.CreateFromSelection) and starts
''' the form with the frame's flags.
''' </summary>
Public Class TrainingTests

    Private Shared ReadOnly mstrWords(,) As String = {{"Haus", "house"}, {"Baum", "tree"}, {"Maus", "mouse"}}
    Private Shared ReadOnly mstrDir As String = IO.Path.Combine(IO.Path.GetTempPath(), "vt_training_" & Guid.NewGuid().ToString("N"))

    ' ---------- helpers ----------

    Private Shared Sub SetUpVF(ByVal vintN As Integer)
        clsUser.mstrPathRoot = IO.Path.Combine(mstrDir, "root")
        CreateGlobals()
        gUser.Login("Test", "t")
        gfrmFrame = New frmFrame
        gfrmFrame.Show()
        Application.DoEvents()
        gVF.Clear()
        For intI As Integer = 1 To vintN
            Dim row As DataRow = gVF.mdtabVoc.NewRow()
            row("Nr") = intI
            row("L1") = mstrWords(intI - 1, 0)
            row("L2") = mstrWords(intI - 1, 1)
            gVF.mdtabVoc.Rows.Add(row)
        Next
        gVF.CalcVocIDMax(gResults)
        gOptionsOpt.mblnInputOn = True
        gOptionsOpt.mblnBoxAnim = False
        gOptionsOpt.mblnBreakOn = False
        gOptionsOpt.mblnAutoSaveUnit = False
        gOptionsOpt.mblnSplitFate = False
        IO.Directory.CreateDirectory(mstrDir)
        gNotify.Train_mstrSaveUnitPathFile = IO.Path.Combine(mstrDir, "Unit.vt3")
    End Sub

    ''' <summary>
    ''' A new unit of the first vintN words, as frmFrame.StartUnit makes it.
    ''' </summary>
    Private Shared Function StartUnit(ByVal vintN As Integer, Optional ByVal vshoLearnMode As Short = 0, Optional ByVal veintTT As genuTT = genuTT.Train) As frmTraining
        SetUpVF(vintN)
        Dim sel As New clsSelection
        For intI As Integer = 1 To vintN
            sel.Add(intI)
        Next
        gUnitOpt.meintTrainType = veintTT
        gUnitOpt.mshoLearnMode = vshoLearnMode
        gUnitOpt.mblnExamRunning = (vshoLearnMode = 1)
        gUnitOpt.mblnTimeUse = False
        gAbfs.CreateFromSelection(sel, clsAbf.menuCont.Translation, clsAbf.menuDirec.Lang1ToLang2)
        gUnitOpt.mintNAbfStart = gAbfs.Count
        gNotify.Train_mLearnSys = gLearnSystems.mSys(gUnitOpt.mshoISysLearn)
        gNotify.Train_mblnStartUnit = True
        gNotify.Train_mblnContinueUnit = False
        Return ShowForm()
    End Function

    Private Shared Function ShowForm() As frmTraining
        Dim frm As New frmTraining
        frm.Show()
        Application.DoEvents()
        ' An MDI child without a screen may get no activation; the frame's showing activates it
        If Not CBool(Field(frm, "mblnActivated")) Then
            frm.GetType().GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, New Object() {EventArgs.Empty})
        End If
        Return frm
    End Function

    Private Shared Function Field(ByVal vobj As Object, ByVal vstrName As String) As Object
        Return vobj.GetType().GetField(vstrName, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(vobj)
    End Function

    Private Shared Sub Invoke(ByVal vobj As Object, ByVal vstrName As String, ByVal ParamArray vArgs() As Object)
        Dim types As Type() = vArgs.Select(Function(a) a.GetType()).ToArray()
        vobj.GetType().GetMethod(vstrName, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance, Nothing, types, Nothing).Invoke(vobj, vArgs)
    End Sub

    ''' <summary>
    ''' Types the answer into the active gap.
    ''' </summary>
    Private Shared Sub Type(ByVal vfrm As frmTraining, ByVal vstrAnswer As String)
        vfrm.rtfInput.Text = vstrAnswer
        Dim objFillIn As clsFillIn = CType(Field(vfrm, "mActiveFillIn"), clsFillIn)
        If objFillIn IsNot Nothing Then objFillIn.mstrCurrent = vstrAnswer
    End Sub

    ''' <summary>
    ''' Types and solves the answer, then goes on to the next question (the grade follows from the
    ''' typed answer).
    ''' </summary>
    Private Shared Sub Answer(ByVal vfrm As frmTraining, ByVal vstrAnswer As String)
        Type(vfrm, vstrAnswer)
        Invoke(vfrm, "cmdSolve2_Click", vfrm.cmdSolve2, EventArgs.Empty)
        Invoke(vfrm, "cmdSolve_Click", vfrm.cmdSolve, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Closes the result dialogs that a call shows modally.
    ''' </summary>
    Friend Shared Function DialogCloser() As Timer
        Dim tmr As New Timer
        tmr.Interval = 50
        AddHandler tmr.Tick, Sub()
                                 For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                     If frm.Visible AndAlso (TypeOf frm Is frmExamResult OrElse TypeOf frm Is frmEvaluate) Then frm.Close()
                                 Next
                             End Sub
        tmr.Start()
        Return tmr
    End Function

    ' ---------- training ----------

    <Fact>
    Public Sub RightTypedAnswer_IsGradedRight_AndMovesTheEntryUpABox()
        Dim frm As frmTraining = StartUnit(1)
        Assert.Equal(-1, gAbfs.mAbf(1).mintBox)     ' newly taken

        Answer(frm, "house")

        Assert.Equal(2, gAbfs.mAbf(1).mintBox)
        Assert.Equal(0, gAbfs.mAbf(1).mintMis)
        Assert.True(gUnitOpt.mintPoints > 0)
        Assert.Equal(1, frm.mGraphStateLearn.mintVocCount(2))
        FormClose(frm)
    End Sub

    <Fact>
    Public Sub WrongTypedAnswer_MovesTheEntryBack_AndCountsAMistake()
        Dim frm As frmTraining = StartUnit(1)
        Answer(frm, "house")
        Assert.Equal(2, gAbfs.mAbf(1).mintBox)
        ' The only entry comes back at once

        Answer(frm, "horse house garden")

        Assert.Equal(1, gAbfs.mAbf(1).mintBox)
        Assert.True(gAbfs.mAbf(1).mintMis > 0)
        Assert.Equal(1, frm.mGraphStateLearn.mintVocCount(1))
        Assert.Equal(0, frm.mGraphStateLearn.mintVocCount(2))
        FormClose(frm)
    End Sub

    <Fact>
    Public Sub EmptyAnswer_CountsAsNoInput_AWholeMistakeAndFivePointsOff()
        Dim frm As frmTraining = StartUnit(1)

        Answer(frm, "")

        ' No input gives percent 101: wrong, the full mistake of 100 and 5 points less
        Assert.Equal(1, gAbfs.mAbf(1).mintBox)
        Assert.Equal(100, gAbfs.mAbf(1).mintMis)
        Assert.Equal(-5, gUnitOpt.mintPoints)
        FormClose(frm)
    End Sub

    <Fact>
    Public Sub StatisticsPanel_ShowsTheProgressAndPointsOfTheUnit()
        Dim frm As frmTraining = StartUnit(2)
        Answer(frm, "house")
        Dim lblShown As New List(Of String)
        For intRow As Integer = 0 To 5
            Dim lbl As Label = frm.lblInfo(intRow)
            ' A value is shown where no caption or other row covers its text (top right)
            If lbl.Visible AndAlso lbl Is lbl.Parent.GetChildAtPoint(New Point(lbl.Right - 8, lbl.Top + 5), GetChildAtPointSkip.Invisible) Then lblShown.Add(lbl.Text)
        Next
        Assert.Contains(CType(Field(frm, "mUnitStat"), clsUnitStat).lblProgress.Text, lblShown)
        Assert.Contains(CultStr(gUnitOpt.mintPoints), lblShown)
        FormClose(frm)
    End Sub

    <Fact>
    Public Sub Dictation_AsksAPlainEntryAsAFillIn_AndGradesTheTypedAnswer()
        Dim frm As frmTraining = StartUnit(1, 0, genuTT.Dictation)

        Answer(frm, "Haus")

        Assert.Equal(2, gAbfs.mAbf(1).mintBox)
        Assert.Equal(0, gAbfs.mAbf(1).mintMis)
        FormClose(frm)
    End Sub

    <Fact>
    Public Sub Exam_GivesTheMarkOfItsAnswers_AndEvaluatesTheTriedEntries()
        Dim frm As frmTraining = StartUnit(2, 1)
        Assert.Equal(1, gUnitOpt.mintLastAsked)
        Type(frm, "house")
        Invoke(frm, "cmdSolve_Click", frm.cmdSolve, EventArgs.Empty)      ' next task
        Assert.Equal(2, gUnitOpt.mintLastAsked)

        Dim tmr As Timer = DialogCloser()
        Invoke(frm, "ToDoExam", gUnitOpt.mintLastAsked, True)
        tmr.Stop()

        ' Task 1 right (100 %), task 2 unanswered: 100 % times half the tasks
        Assert.False(gUnitOpt.mblnExamRunning)
        Assert.Equal(50, gNotify.ExamResult_mintExamMark)

        ' Back: the tried task is evaluated into the results
        tmr = DialogCloser()
        frm.mmuCancel_Click(Nothing, EventArgs.Empty)
        tmr.Stop()
        Assert.True(gNotify.Evaluate_mblnEvaluationMade)
        Assert.Equal(CByte(100), gResults.bytValue(1))
        Assert.Equal(CShort(1), gResults.shoUnits(1))
        FormClose(frm)
    End Sub

    <Fact>
    Public Sub ExamStartedFromTheFrame_GivesTheMarkOfItsAnswers()
        SetUpVF(0)
        Assert.True(gfrmFrame.OpenVF(FrameSelectionTests.MakeVF(mstrDir, 2)))
        Application.DoEvents()
        gfrmFrame.FilterFrame().GetType().GetMethod("cmdSelAll_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(gfrmFrame.FilterFrame(), {Nothing, EventArgs.Empty})
        gfrmFrame.mmuUnit.DropDownItems("mmuExam").PerformClick()
        gfrmFrame.StartTask(clsTaskFrame.menuType.Train)
        Dim frm As frmTraining = gfrmFrame.MdiChildren.OfType(Of frmTraining)().First()
        Type(frm, "word1")
        Invoke(frm, "cmdSolve_Click", frm.cmdSolve, EventArgs.Empty)      ' next task

        Dim tmr As Timer = DialogCloser()
        Invoke(frm, "ToDoExam", gUnitOpt.mintLastAsked, True)
        tmr.Stop()

        Assert.Equal(50, gNotify.ExamResult_mintExamMark)
        FormClose(frm)
    End Sub

    <Fact>
    Public Sub SavedUnit_ContinuesWhereItStopped()
        Dim frm As frmTraining = StartUnit(2)
        Answer(frm, "house")
        Assert.Equal(2, gUnitOpt.mintLastAsked)
        Dim intPoints As Integer = gUnitOpt.mintPoints
        ' The unit file as the form saves it, with its items
        Assert.True(gUnitOpt.SaveVT3(gNotify.Train_mstrSaveUnitPathFile))
        Assert.True(gAbfs.SaveVT3(gNotify.Train_mstrSaveUnitPathFile))
        FormClose(frm)

        ' A new session continues the saved unit
        Dim strPathFile As String = gNotify.Train_mstrSaveUnitPathFile
        SetUpVF(2)
        Assert.True(gUnitOpt.LoadVT3(strPathFile))
        Assert.True(gAbfs.LoadVT3(strPathFile))
        gNotify.Train_mstrSaveUnitPathFile = strPathFile
        gNotify.Train_mblnStartUnit = False
        gNotify.Train_mblnContinueUnit = True
        frm = ShowForm()

        Assert.Equal(2, CType(Field(frm, "mAbfCur"), clsAbf).mintVocID)
        Assert.Equal(2, gAbfs.mAbf(1).mintBox)
        Assert.Equal(intPoints, gUnitOpt.mintPoints)
        Assert.Equal(1, frm.mGraphStateLearn.mintVocCount(2))
        ' The first entry is still queued and comes after the second
        Answer(frm, "tree")
        Assert.Equal(1, gUnitOpt.mintLastAsked)
        FormClose(frm)
    End Sub

    ' ---------- the engine's rules ----------

    <Fact>
    Public Sub Queue_LearnedEntryWithoutDelayIsNotAskedAgain()
        ' A connect half marked learned has delay 0
        Dim q As New clsToAsk
        q.DelayEntry(0, 0, 1, genuTT.Connect)
        Assert.True(q.IsEmpty)
    End Sub

    <Fact>
    Public Sub Queue_DelayedEntryComesBackAfterItsDelay_GapsAreFilledByNewEntries()
        SetUpVF(3)
        For intI As Integer = 1 To 3
            Dim abf As New clsAbf
            abf.mintVocID = intI
            gAbfs.Add(abf)
        Next
        Dim q As New clsToAsk
        q.LeadingEntry = 1
        q.DelayEntry(1, 2, 1, genuTT.Train)      ' after two other questions
        q.RemoveLeadingEntry()
        Assert.False(q.HasLeadingEntry)          ' a gap: a new entry may come
        q.LeadingEntry = 2
        q.RemoveLeadingEntry()
        Assert.False(q.IsEmpty)
        q.RemoveLeadingGaps()
        Assert.Equal(1, q.LeadingEntry)

        ' The same vocabulary is not asked twice in a row while another one waits
        q.DelayEntry(1, 1, 3, genuTT.Train)
        q.PreventTwin(1)
        Assert.Equal(3, q.LeadingEntry)
    End Sub

    <Fact>
    Public Sub Split_KeepsTheWrongPartsInANewEntry()
        SetUpVF(1)
        Dim abf As New clsAbf
        abf.mintVocID = 1
        abf.mstrQVocMx = "33"
        abf.mstrAVocMx = "33"
        gAbfs.Add(abf)
        gUnitOpt.mintNAbfSplit = 0

        gAbfs.Split(gUnitOpt, 1, "rw", "", "w"c)

        Assert.Equal(2, gAbfs.Count)
        Assert.Equal("30", gAbfs.mAbf(1).mstrAVocMx)
        Assert.Equal("03", gAbfs.mAbf(2).mstrAVocMx)
        Assert.Equal(1, gAbfs.mAbf(2).mintVocID)
        Assert.Equal(1, gUnitOpt.mintNAbfSplit)
    End Sub

    <Fact>
    Public Sub UnitEnd_EvaluatesTheLearnedEntryIntoTheResults()
        Dim frm As frmTraining = StartUnit(1)
        Dim tmr As Timer = DialogCloser()
        ' Right in each of the five boxes: learned, and the unit ends by itself
        For intI As Integer = 1 To 5
            Answer(frm, "house")
        Next
        tmr.Stop()

        Assert.Equal(6, gAbfs.mAbf(1).mintBox)
        Assert.Equal(1, gUnitOpt.mintLearned)
        Assert.True(gNotify.Evaluate_mblnEvaluationMade)
        Assert.Equal(CByte(100), gResults.bytValue(1))
        Assert.Equal(CShort(1), gResults.shoUnits(1))
        Assert.Equal(CSng(IntOfDtm(Now)), gResults.sngLastLearned(1))
        Assert.False(frm.Visible)
    End Sub

    <Fact>
    Public Sub HeldRecordKey_RecordsUntilItIsReleased()
        Dim frm As frmTraining = StartUnit(1)
        Dim kea As New KeyEventArgs(Keys.F9)
        frm.frmTraining_KeyDown(frm, kea)
        Threading.Thread.Sleep(300)
        ' The key repeats while it is held: the recording goes on
        frm.frmTraining_KeyDown(frm, kea)
        frm.frmTraining_KeyUp(frm, kea)

        Assert.True(AudioDevice.SoundOut.ReadWaveLength(gUser.mstrPathDataTmp & "RecUnit.tmp").TotalSeconds >= 0.25)
        Assert.True(frm.cmdReplay.Enabled)
        FormClose(frm)
    End Sub

End Class
