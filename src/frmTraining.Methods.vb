' Holds the training form's working methods: applying options, timing answers, pausing,
' auto-saving, pacing the Super timer, fitting both halves to one text scale, revealing solution
' characters, painting and handling keys in the input box. OptionsSet turns options into expansion
' limits, alignments and meintExactTrainType, and EqualizeScale narrows those limits using mVP(1)
' and mVP(2). AddKeyTime builds up mdblKeyTimeSub, which TimeAdd then subtracts from the question
' stopwatch. PauseBegin and PauseEnd must run as a pair around the pause dialog, because PauseEnd
' moves every stored deadline forward by the pause length and restores the timer and stopwatch
' states that PauseBegin saved.
Partial Friend Class frmTraining
	Inherits System.Windows.Forms.Form

#Region "Methods"
	''' <summary>
	''' Changes cmdSolve only when mintUnSolved is zero and either mintUnFated is zero or the
	''' training is oral; otherwise the caption is left as it is. The first match wins: the
	''' example-sentence caption if that option is set and an add-sentence button is enabled, then
	''' the learning-aid caption on the same terms, then disabling the button in oral mode, and
	''' otherwise "OK".
	''' </summary>
	Private Sub NewSolveCaption()
		If mintUnSolved = 0 And (mintUnFated = 0 Or meintExactTrainType = menuExactTrainType.Oral) Then
			If gOptionsOpt.mblnSolveShowsSent And (cmdAddSent(0).Enabled Or cmdAddSent(1).Enabled) Then
				cmdSolve.Text = Ty("&Beispielsatz§03546§")
			ElseIf gOptionsOpt.mblnSolveShowsInfo And (cmdAddInfo(0).Enabled Or cmdAddInfo(1).Enabled) Then 
				cmdSolve.Text = Ty("&Lernhilfe§03547§")
			ElseIf meintExactTrainType = menuExactTrainType.Oral Then 
				EnableSolve(False)
			Else 
				cmdSolve.Text = Ty("&OK§03548§")
			End If
		End If
	End Sub

	Private Sub SetRtfBackColor()

		' Style 0 uses the system control colour, 1 the training input colour, and any other value
		' the current-gap colour.
		Select Case gOptionsOpt.mshoStyleRtf

		    Case 0
                rtfInput.BackColor = gColors(clsColors.menuType.SystemControl)

		    Case 1
                rtfInput.BackColor = gColors(clsColors.menuType.TrainRtfInput)

		    Case Else
                rtfInput.BackColor = gColors(clsColors.menuType.GapCurRTF)

		End Select

	End Sub

	Private Sub OptionsSet()

		Dim intGapMin As Integer
		Dim sngGapMinAbf As Single
		Dim sngGapMaxAbf As Single

		If picBox.Visible Then picBox.BringToFront()
		If f3dControls.Visible Then f3dControls.BringToFront()
		' The general training command is shown or hidden only in plain Train mode, following
		' whether typed input is on.
		If gUnitOpt.meintTrainType = genuTT.Train Then
			gfrmFrame.ShowCmdGenTrain(gOptionsOpt.mblnInputOn)
		End If

		' mblnHasCont1 decides whether the gap limits or the Abf limits set the font range.
		sngGapMinAbf = IIfSng(gUnitOpt.mblnHasCont1, gOptionsOpt.msngExpMinGap, gOptionsOpt.msngExpMinAbf)
		sngGapMaxAbf = IIfSng(gUnitOpt.mblnHasCont1, gOptionsOpt.msngExpMaxGap, gOptionsOpt.msngExpMaxAbf)

        ' Expansion steps are counted relative to the size index of style 0. For example, base
        ' index 5, min index 4 and max index 8 give min -1 and max 3.
        intGapMin = gFontSizes.IndexOfSize(gVF.Stys.mSty(0).msngSize)
		mintExpMin = gFontSizes.IndexOfSize(sngGapMinAbf) - intGapMin
		mintExpMax = gFontSizes.IndexOfSize(sngGapMaxAbf) - intGapMin
		' Integer division truncates, so min -1 and max 3 give norm 1, and min -1 and max 2 give
		' norm 0.
		mintExpNorm = (mintExpMin + mintExpMax) \ 2

		If gUnitOpt.mblnHasCont1 Then
			mshoScAlX(1) = clsOptionsOpt.AlignX(gOptionsOpt.mshoAlignQGap)
			mshoScAlY(1) = clsOptionsOpt.AlignY(gOptionsOpt.mshoAlignQGap)
			mshoScAlX(2) = clsOptionsOpt.AlignX(gOptionsOpt.mshoAlignAGap)
			mshoScAlY(2) = clsOptionsOpt.AlignY(gOptionsOpt.mshoAlignAGap)
		Else 
			mshoScAlX(1) = clsOptionsOpt.AlignX(gOptionsOpt.mshoAlignQAbf)
			mshoScAlY(1) = clsOptionsOpt.AlignY(gOptionsOpt.mshoAlignQAbf)
			mshoScAlX(2) = clsOptionsOpt.AlignX(gOptionsOpt.mshoAlignAAbf)
			mshoScAlY(2) = clsOptionsOpt.AlignY(gOptionsOpt.mshoAlignAAbf)
		End If
		' Slot 3 takes the question alignment and slot 4 is set to zero, whichever branch ran.
		mshoScAlX(3) = mshoScAlX(1)
		mshoScAlY(3) = mshoScAlY(1)
		mshoScAlX(4) = 0
		mshoScAlY(4) = 0

		' Train becomes Written or Oral depending on mblnInputOn. Any other train type leaves
		' meintExactTrainType unchanged.
		Select Case gUnitOpt.meintTrainType

		    Case genuTT.Train
                If gOptionsOpt.mblnInputOn Then
                    meintExactTrainType = menuExactTrainType.Written
                Else
                    meintExactTrainType = menuExactTrainType.Oral
                End If

            Case genuTT.Super
                meintExactTrainType = menuExactTrainType.Super

            Case genuTT.Dictation
                meintExactTrainType = menuExactTrainType.Dictation

		End Select

        ' InitializeVP runs only after the expansion range, alignments and exact train type have
        ' all been set.
        InitializeVP()

	End Sub

	''' <summary>
	''' Adds this answer's time to the item and to the unit total, both in hundredths of a second.
	''' Example: question time 12.345 s minus 2.0 s of key time gives 10.345 s, and CInt(1034.5)
	''' rounds to even, giving 1034. The question-and-answer stopwatch is clamped to 0..60 s with no
	''' key time subtracted.
	''' </summary>
	Private Sub TimeAdd()

		Dim dblTimeCur, dblTimeCurAbf As Double

		Try
            dblTimeCur = mStopWatchQ.SWTime()
            ' Key time is subtracted only when it is smaller than the measured time, so the result
            ' never drops below zero here.
            If dblTimeCur > mdblKeyTimeSub Then
                dblTimeCur = dblTimeCur - mdblKeyTimeSub
            End If
            ' Clamping to 60 s stops an answer left open for a long time from inflating the
            ' statistics.
            dblTimeCur = MinMaxDbl(dblTimeCur, 0, 60)
            With mAbfCur
                .mintTime = .mintTime + CInt(dblTimeCur * 100)
            End With

            dblTimeCurAbf = mStopWatchQA.SWTime()
            dblTimeCurAbf = MinMaxDbl(dblTimeCurAbf, 0, 60)
            With gUnitOpt
                .mintTimeSum = .mintTimeSum + CInt(dblTimeCurAbf * 100)
            End With
        Catch exp As Exception
            ErrorMsg(genuErrorLevel.High, exp)
        End Try

	End Sub

    ''' <summary>
    ''' Ignored while mintChangingVsb is above zero. The setting is toggled and saved, then
    ''' OptionsSet switches between Written and Oral before the pictures are rebuilt.
    ''' </summary>
    Friend Sub SwitchInputOn()

        If mintChangingVsb > 0 Then
            Exit Sub
        End If

        gOptionsOpt.mblnInputOn = Not gOptionsOpt.mblnInputOn
        gOptionsOpt.SaveVT3(clsFile.menuLocation.Personal, gUser)

        OptionsSet()
        RestorePictures()

    End Sub


    Friend Sub SwitchBoxStat()

        Dim vblnVisible As Boolean

        If mintChangingVsb > 0 Then
            Exit Sub
        End If

        ' If either the box or the statistics is visible, both get hidden; only when neither is
        ' shown do both get shown.
        vblnVisible = Not (gOptionsOpt.mblnShowBox Or gOptionsOpt.mblnShowStat)

        gOptionsOpt.mblnShowBox = vblnVisible
        gOptionsOpt.mblnShowStat = vblnVisible
        gOptionsOpt.SaveVT3(clsFile.menuLocation.Personal, gUser)

        RestorePictures()

    End Sub

	Private Sub ControlVis()
		Select Case gUnitOpt.meintTrainType
		Case genuTT.Train, genuTT.Dictation
			mControlBlock.ShowInfoAndSent(2)
			mControlBlock.ShowRecordAndCursor2()
		' Super training changes no control visibility here.
		Case genuTT.Super
		End Select
	End Sub

	Friend Sub Pause()
		
		' PauseEnd runs when ShowWithCmdGen returns, so the time spent in the pause form is
		' measured and then removed from every deadline.
		PauseBegin()
		gfrmFrame.ShowWithCmdGen(frmPause, genuForm.Pause)
		PauseEnd()

	End Sub

    ''' <summary>
    ''' Saves which timers were enabled and which stopwatches were already paused, so that PauseEnd
    ''' restores the same state and resumes only the stopwatches paused here.
    ''' </summary>
    Private Sub PauseBegin()

        mblnTmrExamEnabled = tmrExam.Enabled
        tmrExam.Enabled = False
        mblnTmrSuperEnabled = tmrSuper.Enabled
        tmrSuper.Enabled = False
        mblnStopWatchQWasPaused = mStopWatchQ.SWPaused()
        If Not mblnStopWatchQWasPaused Then
            mStopWatchQ.SWPause()
        End If
        mblnStopWatchQAWasPaused = mStopWatchQA.SWPaused()
        If Not mblnStopWatchQAWasPaused Then
            mStopWatchQA.SWPause()
        End If

        mdtmPauseBeginDate = Now

    End Sub

    Private Sub PauseEnd()

        Dim shoNextSuper As Short
        Dim lngBreakLen As System.TimeSpan

        ' All stored instants move forward by the break length, so the pause counts as neither
        ' idle time nor exam time.
        lngBreakLen = Now.Subtract(mdtmPauseBeginDate)
        mdtmLastBreakDate = mdtmLastBreakDate.Add(lngBreakLen)
        ' mdtmLastKeyDate is shifted only once it holds a real keystroke time; the DtmMinValue
        ' marker stays as it is so AddKeyTime can still recognise the first key.
        If mdtmLastKeyDate > DtmMinValue() Then
            mdtmLastKeyDate = mdtmLastKeyDate.Add(lngBreakLen)
        End If
        gUnitOpt.ExamOffsetAdd(lngBreakLen.TotalSeconds)

        ' The four Super deadlines, indices 0 to 3, matter only in Super mode.
        If gUnitOpt.meintTrainType = genuTT.Super Then
            For shoNextSuper = 0 To 3
                mdtmNextSuperDate(shoNextSuper) = mdtmNextSuperDate(shoNextSuper).Add(lngBreakLen)
            Next
        End If
        tmrExam.Enabled = mblnTmrExamEnabled
        tmrSuper.Enabled = mblnTmrSuperEnabled
        If Not mblnStopWatchQWasPaused Then
            mStopWatchQ.SWResume()
        End If
        If Not mblnStopWatchQAWasPaused Then
            mStopWatchQA.SWResume()
        End If

    End Sub

    Private Sub AutoSaveCheck()

        If gOptionsOpt.mblnAutoSaveUnit Then
            ' The interval option is in minutes. For example, 5 means a save once 300 s have
            ' passed since the last save time.
            If Now.Subtract(gNotify.Train_mdtmSaveUnitDate).TotalSeconds >= 60 * gOptionsOpt.mshoAutoSaveUnitMin Then
                SaveVT3UnitLocal()
            End If
        End If

    End Sub

    Private Sub SaveVT3UnitLocal()

        ' The save time is updated only after the unit file and the user data are both written, so
        ' an exception leaves it unchanged. A tutorial unit also passes gTutorial.
        gUnitOpt.SaveVT3(gNotify.Train_mstrSaveUnitPathFile)
        If gUnitOpt.mblnThisIsTutUnit Then
            gAct.SaveVT3VFUser(gVF, gUser, gVFUserOpt, gResults, gTutorial)
        Else
            gAct.SaveVT3VFUser(gVF, gUser, gVFUserOpt, gResults)
        End If

		gNotify.Train_mdtmSaveUnitDate = Now

    End Sub

    Private Sub SuperEnableCmd(ByVal vblnFromAskNextVoc As Boolean)

        ' mshoSuperFate 1, -1 and 2 highlight the right, wrong and learned buttons. The pause
        ' button shows "Anhalten" in the normal colour while the timer runs or when called from
        ' AskNextVoc, and otherwise shows a highlighted "Fortsetzen".
        cmdSuperRight.BackColor = IIfCol(mshoSuperFate = 1, gColors(clsColors.menuType.SystemControlCmdHighlight), gColors(clsColors.menuType.SystemControlCmd))
        cmdSuperWrong.BackColor = IIfCol(mshoSuperFate = -1, gColors(clsColors.menuType.SystemControlCmdHighlight), gColors(clsColors.menuType.SystemControlCmd))
        cmdSuperLearned.BackColor = IIfCol(mshoSuperFate = 2, gColors(clsColors.menuType.SystemControlCmdHighlight), gColors(clsColors.menuType.SystemControlCmd))
        cmdSuperPauseResume.BackColor = IIfCol(tmrSuper.Enabled Or vblnFromAskNextVoc, gColors(clsColors.menuType.SystemControlCmd), gColors(clsColors.menuType.SystemControlCmdHighlight))
        cmdSuperPauseResume.Text = IIfStr(tmrSuper.Enabled Or vblnFromAskNextVoc, Ty("Anhalten§03549§"), Ty("Fortsetzen§03550§"))

    End Sub

    Private Sub NextSuperDelay()

        Dim dblStillToWait As Double
        Dim intSuper As Integer
        Dim intNextSuper As Integer
        Dim dblDiffFromBeginOfUnit(3) As Double

        ' The index is clamped to 0..2, so there is always a later deadline to move.
        intNextSuper = MinMaxInt(mintSuperIndex, 0, 2)
        dblStillToWait = mdtmNextSuperDate(intNextSuper).Subtract(Now).TotalSeconds
        ' When the next deadline has already passed, it is set to now and each later deadline
        ' keeps its gap to the one before. Example: deadlines at now-5, +10, +20 and +30 s with
        ' index 0 have gaps of 15, 10 and 10, so they become now, +15, +25 and +35.
        If dblStillToWait < 0 And intNextSuper < 3 Then
            For intSuper = intNextSuper + 1 To 3
                ' The gaps are read before any deadline is moved, because the rebuild loop
                ' overwrites the values they come from.
                dblDiffFromBeginOfUnit(intSuper) = mdtmNextSuperDate(intSuper).Subtract(mdtmNextSuperDate(intSuper - 1)).TotalSeconds
            Next
            mdtmNextSuperDate(intNextSuper) = Now

            For intSuper = intNextSuper + 1 To 3
                mdtmNextSuperDate(intSuper) = mdtmNextSuperDate(intSuper - 1)
                mdtmNextSuperDate(intSuper) = mdtmNextSuperDate(intSuper).AddSeconds(dblDiffFromBeginOfUnit(intSuper))
            Next
        End If
        mdtmSuperStartDate = Now
        ' The timer polls every 50 ms from mdtmSuperStartDate.
        tmrSuper.Interval = 50
        tmrSuper.Enabled = True

    End Sub

    Friend Sub EqualizeScale()
        '----------------------------------------------------------------------------------------
        '   Max expansion must always be the same for both halfs, otherwise KeyStroke might
        '   divert expansion before user gets aware of different scales
        '   Min expansion is less important
        '   Norm expansion does never leave the square [min expand, max expand]
        '----------------------------------------------------------------------------------------
        mintCurExpMin = mintExpMin
        ' Starts from the range OptionsSet derived, so every call recomputes from the option
        ' values and not from earlier narrowing.
        mintCurExpMax = mintExpMax
        mintCurExpNorm = mintExpNorm

        If gOptionsOpt.mshoEqualizeScale Then
            'Question
            Using grQU As System.Drawing.Graphics = picText(mshoPicQU).CreateGraphics
                ' The layout gets the client area minus the inset on each side and the current
                ' expansion range; its mintScaleAdd then caps the maximum.
                mVP(1).Layout(grQU, genuCT.QU, _
                    picText(mshoPicQU).ClientRectangle.Width - 2 * mintInsetX_Px(mshoPicQU), _
                    picText(mshoPicQU).ClientRectangle.Height - 2 * mintInsetY_Px(mshoPicQU), _
                    mshoScAlX(1), mshoScAlY(1), mintCurExpNorm, mintCurExpMin, mintCurExpMax, False, _
                    gVF.Stys.msngParaFact(2), Not mblnTransTask, , gColors)
            End Using
            ' Example: option max 3 and question scale 2 give max 2; an answer scale of 1 then
            ' gives max 1.
            mintCurExpMax = MinInt(mintCurExpMax, mVP(1).mintScaleAdd)
            mintCurExpNorm = MinInt(mintCurExpNorm, mintCurExpMax)
            'Answer
            If Not (gUnitOpt.mshoLearnMode = 1 And gUnitOpt.mblnExamRunning) Then
                Using grAN As System.Drawing.Graphics = picText(mshoPicAN).CreateGraphics
                    mVP(2).Layout(grAN, genuCT.AN, _
                        picText(mshoPicAN).ClientRectangle.Width - 2 * mintInsetX_Px(mshoPicAN), _
                        picText(mshoPicAN).ClientRectangle.Height - 2 * mintInsetY_Px(mshoPicAN), _
                        mshoScAlX(2), mshoScAlY(2), mintCurExpNorm, mintCurExpMin, mintCurExpMax, False, _
                        gVF.Stys.msngParaFact(2), Not mblnTransTask, , gColors)
                End Using
                mintCurExpMax = MinInt(mintCurExpMax, mVP(2).mintScaleAdd)
                mintCurExpNorm = MinInt(mintCurExpNorm, mintCurExpMax)
            End If
            ' Norm is moved up to the narrowed max; with option value 2 the min follows, so all
            ' three become one fixed scale.
            mintCurExpNorm = mintCurExpMax
            If gOptionsOpt.mshoEqualizeScale = 2 Then
                mintCurExpMin = mintCurExpNorm
            End If
        End If

    End Sub

    Friend Sub AddKeyTime()
        '------------------------------------------------------------------------------------
        '   sub this from QA-Stopwatch to get pure exp time
        '------------------------------------------------------------------------------------
        If mdtmLastKeyDate > DtmMinValue() Then

            ' Each gap between keystrokes adds at most 0.6 s. Keys 0.3 s apart add 0.3 s, and a 2
            ' s gap adds only 0.6 s. TimeAdd subtracts this total from the question time.
            mdblKeyTimeSub = mdblKeyTimeSub + _
                MinMaxDbl(Now.Subtract(mdtmLastKeyDate).TotalSeconds, 0, 0.6)

        End If
        ' The first keystroke after the DtmMinValue marker only sets the date and adds nothing.
        mdtmLastKeyDate = Now

    End Sub

    ''' <summary>
    ''' Reveals the first wrong or missing character, or the rest of the word, by walking the typed
    ''' text and the solution side by side in style-tagged form. Index 0 is the input and index 1 is
    ''' the solution, with "[par]" turned into "; " before comparing. A differing character is
    ''' replaced by the solution's, wrapped in style tags, and the control is rebuilt with the caret
    ''' after the correction.
    ''' </summary>
    Friend Sub SolveChar(ByVal vblnWord As Boolean)

        Dim i As Integer
        Dim intLang As Integer
        Dim intQueStartVF As Integer
        Dim blnFound As Boolean

        Dim vstrSolveQueVF(1) As String
        Dim vstrCharVF(1) As String
        Dim vintSolvePos1(1) As Integer
        Dim vintSolveLen1(1) As Integer
        Dim vstrQueStyleVF(1) As String

        If Not rtfInput.Visible Or IsNothing(mActiveFillIn) Then
            clsAudio.PlayErrorSound()
            Exit Sub
        End If

        mRTF.FromControl(rtfInput, gVF.Stys)
        vstrSolveQueVF(0) = mRTF.ToVocFormat(gVF.Stys)
        vstrSolveQueVF(1) = mActiveFillIn.mstrSolve
        vstrSolveQueVF(1) = SReplace(vstrSolveQueVF(1), "[par]", "; ")
        For intLang = 0 To 1
            ' Both sides start with the base style of the fill-in's language, so an untagged start
            ' compares the same.
            vstrQueStyleVF(intLang) = gVF.PreStyOfLang(mActiveFillIn.mintLang)
            vstrCharVF(intLang) = ""
            vintSolvePos1(intLang) = 1
            intQueStartVF = 0
        Next intLang

        'character extraction loop
        i = 0
        blnFound = False
        Do
            For intLang = 0 To 1
                ' vintSolveLen1 keeps the position before any style tags for this unit are
                ' skipped, and edits are inserted there.
                vintSolveLen1(intLang) = vintSolvePos1(intLang)
                Do
                    If vintSolvePos1(intLang) > Len(vstrSolveQueVF(intLang)) Then
                        vstrCharVF(intLang) = ""
                        Exit Do
                    Else
                        vstrCharVF(intLang) = Mid(vstrSolveQueVF(intLang), vintSolvePos1(intLang), 1)
                        If vstrCharVF(intLang) = "[" Then
                            ' A bracket token runs to the next "]". Example: "[sty 2]ab" at
                            ' position 1 finds "]" at 7, so the token is the seven characters
                            ' "[sty 2]". With no "]", only the "[" is taken.
                            intQueStartVF = InStr(vintSolvePos1(intLang) + Len("["), vstrSolveQueVF(intLang), "]")
                            '          queVF = "[sty x]text[sty y]"
                            '                  |-----|    |-----|
                            '                     |          |
                            '        SolvePos1 ---+  intQueStart
                            intQueStartVF = IIfInt(intQueStartVF > 0, intQueStartVF, vintSolvePos1(intLang)) + 1
                            vstrCharVF(intLang) = Mid(vstrSolveQueVF(intLang), vintSolvePos1(intLang), intQueStartVF - vintSolvePos1(intLang))
                            '                                       |---------|
                            '                                             |
                            '        SolvePos1 ----------------------------
                            vintSolvePos1(intLang) = intQueStartVF
                            ' Style tags only update the current style and the scan goes on. Any
                            ' other bracket token counts as one character unit.
                            If StrBeginsWith(vstrCharVF(intLang), "[sty ") Then
                                vstrQueStyleVF(intLang) = vstrCharVF(intLang)
                            Else
                                Exit Do
                            End If
                        Else
                            vintSolvePos1(intLang) = vintSolvePos1(intLang) + 1
                            Exit Do
                        End If
                    End If
                Loop
            Next intLang
            ' i counts compared units and later becomes the caret position.
            i = i + 1
            If vstrCharVF(0) <> vstrCharVF(1) Then
                ' In word mode, when the solution has ended after a correction and the input
                ' continues with a space, the word is finished.
                If vblnWord And blnFound = True And vstrCharVF(1) = "" And vstrCharVF(0) = " " Then
                    '1.end of word (nothing to do)
                    Exit Do
                ElseIf vstrCharVF(1) = "" Then 
                    ' Once the solution has run out, the extra input character is cut out and
                    ' replaced by the input's current style tag; i steps back because no visible
                    ' unit remains.
                    vstrSolveQueVF(0) = Microsoft.VisualBasic.Left(vstrSolveQueVF(0), vintSolveLen1(0) - 1) & _
                        vstrQueStyleVF(0) & Mid(vstrSolveQueVF(0), vintSolvePos1(0))
                    vintSolvePos1(0) = vintSolveLen1(0) + Len(vstrQueStyleVF(0))
                    i = i - 1

                Else 
                    ' Inserts the solution's style, its character and the input's style before the
                    ' input's current character, which is kept for the next comparison.
                    vstrSolveQueVF(0) = Microsoft.VisualBasic.Left(vstrSolveQueVF(0), vintSolveLen1(0) - 1) & _
                        vstrQueStyleVF(1) & vstrCharVF(1) & _
                        vstrQueStyleVF(0) & Mid(vstrSolveQueVF(0), vintSolveLen1(0))

                    vintSolvePos1(0) = vintSolveLen1(0) + _
                        Len(vstrQueStyleVF(1) & vstrCharVF(1) & vstrQueStyleVF(0))

                End If

                ' Word mode keeps correcting until a solution space follows a correction.
                ' Character mode stops after the first correction unless that corrected character
                ' was a space, in which case it stops after the next one.
                If vblnWord Then
                    If blnFound And vstrCharVF(1) = " " Then
                        '2.end of word (nothing to do)
                        Exit Do
                    End If
                ElseIf blnFound Or vstrCharVF(1) <> " " Then 
                    blnFound = True
                    Exit Do
                End If
                blnFound = True

            Else 
                'characters identical
            End If
        Loop Until vstrCharVF(0) = "" And vstrCharVF(1) = ""

        ' The error sound means input and solution already matched to the end.
        If Not blnFound Then
            clsAudio.PlayErrorSound()
        End If

        ' The edited tagged text is simplified and loaded back into the control. The spelling
        ' marks are left out while an exam runs.
        mRTF.FromVocFormat(StyleSimplify(vstrSolveQueVF(0)), gVF.PreStyOfLang(mActiveFillIn.mintLang), True, False, gVF.Stys)
        mRTF.ToControl(rtfInput, , mActiveFillIn.mintScaleAddOfCT(1), IIfStr(ExamIsRunning(), "", mActiveFillIn.mstrSpChMark), gVF.Stys, gVF.MainCS(mActiveFillIn.mintLang), gColors)
        rtfInput.SelectionStart = MaxInt(i, 0)
        rtfInput.SelectionLength = 0
        SecureSetFocus(rtfInput)

    End Sub

    Friend Sub SuperPause()

        ' Only works by simulating the pause-button click, and only while the Super timer runs, so
        ' it never resumes a paused timer.
        If meintExactTrainType = menuExactTrainType.Super And tmrSuper.Enabled Then
            cmdSuperPauseResume_Click(cmdSuperPauseResume, New System.EventArgs())
        End If

    End Sub

    Private Sub picText_Paint(ByVal sender As Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) _
        Handles picText.Paint

        Dim shoPic As Short
        Dim blnUsefDic As Boolean
        Dim intCT As genuCT
        Dim shoCrossTask As Short
        Dim sngFade As Single


        shoPic = picText.GetIndex(CType(sender, System.Windows.Forms.PictureBox))

        Select Case shoPic

            ' The picture at mshoPicHAPI is never painted by this handler.
            Case Is <> mshoPicHAPI
                ' A picture flagged as clear is only filled with its back colour.
                If mblnPicTextClear(shoPic) Then
                    eventArgs.Graphics.Clear(picText(shoPic).BackColor)
                    Exit Sub
                End If

                ' Only Written and Dictation set the dictionary flag; every other type leaves it
                ' False.
                Select Case meintExactTrainType
                    Case menuExactTrainType.Super, menuExactTrainType.Oral
                        blnUsefDic = False
                    Case menuExactTrainType.Written, menuExactTrainType.Dictation
                        blnUsefDic = True
                End Select

                intCT = meintCTOfPic(shoPic)
                ' Scrollbar, insets, height and back colour come from the picture assigned to this
                ' content type, clamped to 0..3, not necessarily from the picture being painted.
                shoCrossTask = MinMaxSho(mshoPicOfCT(intCT), 0, 3)

                If Not mFader Is Nothing Then
                    ' Without a fader the text is painted at full strength, factor 1.
                    sngFade = mFader.FadeFacOfPic(picText(shoPic))
                Else
                    sngFade = 1
                End If

                '********* Paint Voc *********
                mVP(intCT).Paint(intCT, False, _
                    eventArgs.Graphics, vsbText(shoCrossTask), 0, 0, mintInsetX_Px(shoCrossTask), mintInsetY_Px(shoCrossTask), 1, picText(shoCrossTask).ClientRectangle.Height, _
                    mblnTransTask, mHalfQU.mstrTransMx, mHalfAN.mstrTransMx, False, rtfInput.Visible, False, blnUsefDic, True, sngFade, _
                    picText(shoCrossTask).BackColor, mActiveFillIn, mintActiveMChoice)

        End Select

    End Sub

	Private Sub picBox_Paint(ByVal sender As Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs)  Handles picBox.Paint

		' Learn mode 0 draws the learning-state graph and 1 draws the exam; any other mode paints
		' nothing.
		Select Case gUnitOpt.mshoLearnMode
		Case 0
            mGraphStateLearn.Paint(eventArgs.Graphics, mGraphData, gGraphStyleLearn, mLearnSys, True, False)
		Case 1
            mExam.Paint(eventArgs.Graphics, picBox, ToolTip1)
        End Select

    End Sub

	Private Sub picSpecialChar_Paint(ByVal sender As Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles picSpecialChar.Paint

        mSpecialChar.Paint(eventArgs.Graphics, picSpecialChar, gVF.Stys)

    End Sub

    Private Sub GraphJumpCall(ByVal vintBoxFrom As Integer, ByVal vintBoxTo As Integer, ByVal vblnDoubleCard As Boolean)

        ' Animates a card moving between boxes only when animation is on, the box is visible and
        ' the training is not Super; it draws straight onto a Graphics created for picBox.
        If gOptionsOpt.mblnBoxAnim And picBox.Visible And gUnitOpt.meintTrainType <> genuTT.Super Then
            Using grBox As System.Drawing.Graphics = picBox.CreateGraphics
                mGraphStateLearn.Jump(grBox, mGraphData, gGraphStyleLearn, gOptionsOpt.mblnBoxShowNums, vintBoxFrom, vintBoxTo, 1, vblnDoubleCard, gOptionsOpt.msngBoxAnimLen)
            End Using
        End If

    End Sub

	Private Sub rtfInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtfInput.Click

        ShowStyle()

    End Sub

	Private Sub rtfInput_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtfInput.Enter

        ShowStyle()
        SetCmdFocus(False)

    End Sub

	Private Sub rtfInput_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rtfInput.KeyDown

		Dim intBegSpelling As Integer
		Dim intEndSpelling As Integer
		Dim chrFunc As Char
		Dim sngSpelling As Single

		Try
            Select Case e.KeyCode

                ' Every key other than a lone modifier counts as a keystroke for AddKeyTime.
                Case System.Windows.Forms.Keys.ShiftKey, System.Windows.Forms.Keys.ControlKey, System.Windows.Forms.Keys.Menu
                    '----Do not change last KeyTime!-----------------------------------------------------------

                Case Else
                    AddKeyTime()

            End Select

            ' The Down and Up shortcuts work only with at most one fill-in, and only when the
            ' configured key is that same arrow without Shift.
            If mVP(1).FillIns.Count <= 1 Then
                ' A plain Down arrow acts as the solve button; focus moves to the commands except
                ' in learn mode 1.
                If e.KeyCode = System.Windows.Forms.Keys.Down And Not e.Shift And Not e.Control And Not e.Alt And gOptionsOpt.mshoKey(1) = System.Windows.Forms.Keys.Down And gOptionsOpt.mshoKeyShift(1) = 0 Then
                    cmdSolve_Click(cmdSolve, New System.EventArgs)
                    SetCmdFocus(gUnitOpt.mshoLearnMode <> 1)
                    e.Handled = True
                End If

                ' A plain Up arrow in learn mode 1 acts as the learned button.
                If e.KeyCode = System.Windows.Forms.Keys.Up And Not e.Shift And Not e.Control And Not e.Alt And gUnitOpt.mshoLearnMode = 1 And gOptionsOpt.mshoKey(4) = System.Windows.Forms.Keys.Up And gOptionsOpt.mshoKeyShift(4) = 0 Then
                    cmdLearned_Click(cmdLearned, New System.EventArgs)
                    SetCmdFocus(False)
                    e.Handled = True
                End If
            End If

            If e.KeyCode = System.Windows.Forms.Keys.Delete And e.Shift And Not e.Control And Not e.Alt Then
                mmuTutRemove_Click(mmuTutRemove, New System.EventArgs)
                Exit Sub
            End If

            ' A plain Delete on empty input plays the error sound and is swallowed.
            If e.KeyCode = System.Windows.Forms.Keys.Delete And Not e.Shift And Not e.Control And Not e.Alt Then 
                If Len(rtfInput.Text) = 0 Then
                    clsAudio.PlayErrorSound()
                    e.Handled = True
                End If
            End If

            ' Shift+Enter either shows the spelling marks and selects the first run of "x", or
            ' computes a spelling score and shows the percentage.
            If e.KeyCode = System.Windows.Forms.Keys.Enter And e.Shift And Not e.Control And Not e.Alt Then 
                If gOptionsOpt.mblnInputMarkShEnter Then
                    ShowSpellCheck()
                    ' Example: mark "  xxx  x" finds "x" at 3 and a space at 6, selecting from
                    ' index 2 for 3 characters. With no space after it, the selection runs to the
                    ' end of the mark.
                    intBegSpelling = InStr(mActiveFillIn.mstrSpChMark, "x")
                    If intBegSpelling > 0 Then
                        rtfInput.SelectionStart = intBegSpelling - 1
                        intEndSpelling = InStr(intBegSpelling, mActiveFillIn.mstrSpChMark, " ")
                        If intEndSpelling = 0 Then
                            rtfInput.SelectionLength = MaxInt(Len(mActiveFillIn.mstrSpChMark) - intBegSpelling + 1, 0)
                        Else
                            rtfInput.SelectionLength = MaxInt(intEndSpelling - intBegSpelling, 0)
                        End If
                    End If
                    rtfInput.Refresh() 
                Else
                    '----calculate spelling factor-------------------------------------------------
                    mRTF.FromControl(rtfInput, gVF.Stys)
                    ' The score is clamped to 0..100 before the percentage display is turned on.
                    sngSpelling = mSpelling.Check(mRTF.mstrText, mVP(1).FillIns, mActiveFillIn, gVF.mstrLang(mActiveFillIn.mintLang), gVF.mshoMainCS(mActiveFillIn.mintLang), gVF.Stys, gOptionsOpt)
                    sngSpelling = MinMaxSng(sngSpelling, 0, 100)
                    mblnPerCentActive = True
                    ShowPercent()
                End If
                e.Handled = True
                Exit Sub
            End If

            ' A function key mapped to a special character inserts that character instead of its
            ' default action.
            chrFunc = mSpecialChar.CharOfFuncKey(picSpecialChar, e, True)
            If chrFunc <> vbNullChar Then
                SpecialCharClicked(chrFunc)
                e.Handled = True
            End If
        Catch exp As Exception
            ErrorMsg(genuErrorLevel.High, exp)
        End Try

End Sub

	Private Sub rtfInput_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles rtfInput.KeyPress

        If Not IsNothing(mActiveFillIn) Then
            ' Without an active fill-in, key handling falls back to scale 0, the main style of
            ' language 1 and the main character set of language 0.
            mRTF.RTFKeyPress(rtfInput, e, False, mintCurStyleAbf, , mActiveFillIn.mintScaleAddOfCT(1), , gVF.Stys, gVF.mintMainSty(mActiveFillIn.mintLang), gVF.MainCS(mActiveFillIn.mintLang), gColors)
        Else
            mRTF.RTFKeyPress(rtfInput, e, False, mintCurStyleAbf, , 0, , gVF.Stys, gVF.mintMainSty(1), gVF.MainCS(0), gColors)
        End If

    End Sub

	Private Sub rtfInput_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rtfInput.KeyUp

        Dim chrFunc As Char

        ' The extra flag makes this the key-up check for function-key special characters, next to
        ' the one in KeyDown.
        chrFunc = mSpecialChar.CharOfFuncKey(picSpecialChar, e, False, True)
        If chrFunc <> vbNullChar Then
            SpecialCharClicked(chrFunc)
            e.Handled = True
        End If

        If Not IsNothing(mActiveFillIn) AndAlso _
            gVF.IMESupport(mActiveFillIn.mintLang) AndAlso e.KeyCode <> System.Windows.Forms.Keys.PrintScreen Then
            'Leave RTF and spelling properties untouched before character generation is finished

        Else
            If Not IsNothing(mActiveFillIn) Then
                ' Marks are refreshed for a solved fill-in when permanent marking is on and
                ' Shift+Enter marking is off or a percentage is shown, or in learn mode 1 while no
                ' exam runs.
                If mActiveFillIn.mblnSolved And _
                    ((gOptionsOpt.mblnInputMarkShEnter = False Or mUnitStat.lblPerCent.Text <> "") And gOptionsOpt.mblnInputMarkPerm) Or _
                    (gUnitOpt.mshoLearnMode = 1 And Not gUnitOpt.mblnExamRunning) Then
                    ShowSpellCheck()
                End If
            End If
            ShowStyle()

        End If

    End Sub

	Private Sub rtfInput_MouseUp(ByVal sender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles rtfInput.MouseUp

        ShowStyle()

    End Sub

	Private Sub ShowProgress(ByVal vGraphState As clsGraphState, ByVal lbl As System.Windows.Forms.Label)

		Dim i As Integer
		Dim intNCount As Integer
		Dim intNCardsAll As Integer
		Dim intNCardsLeft As Integer
        Dim sngProgress As Single

        ' Learn mode 1 and View mode use the stored progress value. Other modes count box steps:
        ' each item needs mintNBox steps, learned items count all of them, and an item in box i
        ' has done i-1.
        If gUnitOpt.mshoLearnMode = 1 Or gUnitOpt.meintTrainType = genuTT.View Then
			sngProgress = gAbfs.Progress
        Else
            intNCount = mLearnSys.mintNBox
            intNCardsAll = gAbfs.Count * intNCount
            intNCardsLeft = intNCardsAll - gUnitOpt.mintLearned * intNCount
            If mLearnSys.mintNBox >= 2 Then
                For i = 2 To mLearnSys.mintNBox
                    ' Example: 3 boxes and 10 items give 30 steps. 2 learned leave 24, and 4 items
                    ' in box 2 plus 1 in box 3 remove 6 more, leaving 18, which gives 40%.
                    intNCardsLeft = intNCardsLeft - vGraphState.mintVocCount(i) * (i - 1)
                Next i
            End If
            If intNCardsAll > 0 Then
                sngProgress = MinMaxSng(100 - intNCardsLeft / intNCardsAll * 100, 0, 100)
            Else
                ' With no items the value -1 marks that there is no progress; it shows a blank
                ' label and is stored as 0.
                sngProgress = -1
            End If
        End If

		If sngProgress >= 0 Then
			lbl.Text = CultStr(sngProgress) & "%"
		Else
			lbl.Text = ""
			sngProgress = 0
		End If
		gUnitOpt.msngProgress = sngProgress
		lbl.Refresh()

    End Sub

    ''' <summary>
    ''' Returns Nothing for any content type other than question and answer.
    ''' </summary>
    Private Function HalfOfCT(ByVal veintCT As genuCT) As clsHalf

        Select Case veintCT

            Case genuCT.QU
                Return mHalfQU

            Case genuCT.AN
                Return mHalfAN

            Case Else
                Return Nothing

        End Select

    End Function

    ''' <summary>
    ''' The same picture that picText_Paint skips.
    ''' </summary>
    Friend Function picHAPI() As System.Windows.Forms.PictureBox

        picHAPI = picText(mshoPicHAPI)

    End Function

    ''' <summary>
    ''' Returning False without calling the base class means the form never handles Tab, arrows,
    ''' Enter or Escape itself, so these keys reach the controls' KeyDown handlers.
    ''' </summary>
    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        'Beware of Tab key as a replacement of the down key: If the down key
        'is changed toTab, Form would otherwise use it for tab change
        Return False 
    End Function
#End Region

End Class
