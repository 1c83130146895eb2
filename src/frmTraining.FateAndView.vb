Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Friend Class frmTraining
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Converts a position given in client pixels of picText(vshoPicInd) into form pixels, then
	''' into coordinates relative to the question picture and to pictures 0, 1 and 3, and updates
	''' their mblnMouseInPic flags; the flag of picture 2 is left untouched.
	''' </summary>
	Private Sub CalcMousePos(ByVal vshoPicInd As Short, ByVal vintXPos_Px As Integer, ByVal vintYPos_Px As Integer)
		Try 
			
			Dim intMouseQX_Px, intMouseQy_Px, intMouseOffsetX_Px, intMouseOffsetY_Px As Integer
			Dim shoPic, shoPicQU As Short
            shoPicQU = mshoPicQU
			' Set new mouse positions
			intMouseOffsetX_Px = picText(vshoPicInd).Left + (picText(vshoPicInd).Width - picText(vshoPicInd).ClientRectangle.Width) \ 2
			intMouseOffsetY_Px = picText(vshoPicInd).Top + (picText(vshoPicInd).Height - picText(vshoPicInd).ClientRectangle.Height) \ 2
			
			' The form-relative point is kept in fields so it can still be read after this call
			' returns.
			mintDragFormX_Px = intMouseOffsetX_Px + vintXPos_Px
			mintDragFormY_Px = intMouseOffsetY_Px + vintYPos_Px
			
			' The question-relative point can be negative or beyond the client size when the mouse
			' is over another picture.
			mintDragPicQX_Px = mintDragFormX_Px - (picText(shoPicQU).Left + (picText(shoPicQU).Width - picText(shoPicQU).ClientRectangle.Width) \ 2)
			mintDragPicQY_Px = mintDragFormY_Px - (picText(shoPicQU).Top + (picText(shoPicQU).Height - picText(shoPicQU).ClientRectangle.Height) \ 2)
			For shoPic = 0 To 3
				If shoPic <> 2 Then
					If picText(shoPic).Visible Then
						intMouseQX_Px = mintDragFormX_Px - (picText(shoPic).Left + (picText(shoPic).Width - picText(shoPic).ClientRectangle.Width) \ 2)
						intMouseQy_Px = mintDragFormY_Px - (picText(shoPic).Top + (picText(shoPic).Height - picText(shoPic).ClientRectangle.Height) \ 2)
                        ' Inside means a half-open range: from Pix(0) up to, but excluding, the
                        ' client width or height.
                        mblnMouseInPic(shoPic) = (intMouseQX_Px >= Pix(0) And intMouseQX_Px < picText(shoPic).ClientRectangle.Width) And (intMouseQy_Px >= Pix(0) And intMouseQy_Px < picText(shoPic).ClientRectangle.Height)
					Else
						' A hidden picture never counts as hit.
						mblnMouseInPic(shoPic) = False
					End If
				End If
			Next shoPic
		Catch ex As Exception
			' Errors are reported at High level and swallowed, so some flags may already be
			' updated and others not.
			ErrorMsg(genuErrorLevel.High, ex, "", "")
		End Try
	End Sub
	''' <summary>
	''' With vblnForAll every fill-in of mVP(1) is marked solved with fate vshoFate; otherwise only
	''' vForFillIn is marked solved, and its fate goes to every solved fill-in on the same view
	''' line. In Oral mode a negative fate forces percent 0 and a positive fate forces 100, while
	''' fate 0 leaves the percent as it was.
	''' </summary>
	Private Sub MakeFate(ByVal vshoFate As Short, ByVal vblnForAll As Boolean, ByVal vForFillIn As clsFillIn)
		Try 
			' Problem: Wenn abgefragter Wert nicht als leer gewertet wird : erschlagen bei weiterem Drücken
			' Wenn abgefragter Wert leer ist: Score kann noch nicht starten (TickerTimer ist ausgeschaltet)
			
			Dim intForFillIn As Integer
			Dim objFillIn As clsFillIn
			If vblnForAll Then
				
				' Sets mblnSolved = true for all FillIn's and sets
				' all fates to vshoFate
				For intForFillIn = 1 To mVP(1).FillIns.Count
					objFillIn = mVP(1).FillIns.FillIn(intForFillIn)
					objFillIn.mblnSolved = True
					objFillIn.mshoFate = vshoFate
					' Only Oral training overwrites the percent and, outside TransTask, the
					' entered text.
					If meintExactTrainType = menuExactTrainType.Oral Then
						If vshoFate < 0 Then
							objFillIn.mshoPerc = 0
						End If
						If vshoFate > 0 Then
							objFillIn.mshoPerc = 100
						End If
						If Not mblnTransTask Then
							' Copying the solution into mstrCurrent makes the redraw show the
							' correct answer as the entry.
							objFillIn.mstrCurrent = objFillIn.mstrSolve
						End If
					End If
				Next intForFillIn
				' Recount after the flags change so mintUnSolved and mintUnFated match the new
				' state.
				CountUnSolved()
				
				' Vsb position -1 makes CalcVP keep the question view's relative scroll position.
				If meintExactTrainType = menuExactTrainType.Oral And Not mblnTransTask Then CalcVP(genuCT.QU, True, -1)
				
				FillInFocus(Nothing)
				picText(mshoPicQU).Invalidate()
			Else
				' A Nothing fill-in changes nothing and only refreshes the counts in the last
				' branch.
				If Not IsNothing(vForFillIn) Then
					vForFillIn.mblnSolved = True
					If meintExactTrainType = menuExactTrainType.Oral And Not mblnTransTask Then
						vForFillIn.mstrCurrent = vForFillIn.mstrSolve
					End If
					' These changes this of other views
					For intForFillIn = 1 To mVP(1).FillIns.Count
						objFillIn = mVP(1).FillIns.FillIn(intForFillIn)
						If (objFillIn.mblnSolved And objFillIn.mintIVLinIndexPlus1 = vForFillIn.mintIVLinIndexPlus1) Then
							objFillIn.mshoFate = vshoFate
							If meintExactTrainType = menuExactTrainType.Oral Then
								If vshoFate < 0 Then
									objFillIn.mshoPerc = 0
								End If
								If vshoFate > 0 Then
									objFillIn.mshoPerc = 100
								End If
							End If
						End If
					Next intForFillIn
					If meintExactTrainType = menuExactTrainType.Oral And Not mblnTransTask Then CalcVP(genuCT.QU, True, -1)
					
					CountUnSolved()
					
					' Focus moves on to the fill-in after vForFillIn while anything is still
					' unsolved or unfated; otherwise focus goes back to the input or command side
					' and no fill-in gets it.
					If mintUnSolved > 0 Or mintUnFated > 0 Then
						' There are unsolved FillIn(s)
						FillInFocus(mVP(1).FillIns.NextFillIn(vForFillIn))
					Else
						' FillIn all solved and fated
						SetCmdFocus(False)
						FillInFocus(Nothing)
					End If
                    

                    ' A second relayout after the focus change; CalcVP itself calls FillInFocus
                    ' again when an active fill-in exists.
                    If meintExactTrainType = menuExactTrainType.Oral And Not mblnTransTask Then CalcVP(genuCT.QU, True, -1)

                    picText(mshoPicQU).Invalidate()
                Else
                    CountUnSolved()
                End If
            End If

        Catch ex As Exception
            ErrorMsg(genuErrorLevel.High, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Builds mstrTMFate with one character per line of the full text view from the fates of
    ''' non-view fill-ins, then sets mshoMajFate by majority. The fate is clamped to -1..2 and
    ''' fate+1 indexes mchaFate: -1 gives 'w', 0 gives 'w' (or a blank when postponed), 1 gives 'r',
    ''' 2 gives 'l'.
    ''' </summary>
    Private Sub CalcTMFate(ByVal vblnPostPone As Boolean)
        Try
            Dim intFillIn, intPos As Integer
            Dim objFillIn As clsFillIn
            Dim mchaFate(3) As Char
            Dim intTMWrong, intTMRight, intTMLeft, intSumPerc, intNPercItem As Integer

            mchaFate(0) = "w"c
            mchaFate(1) = "w"c
            mchaFate(2) = "r"c
            mchaFate(3) = "l"c

            ' When postponed, unfated fill-ins leave a blank, which the tally below ignores.
            If vblnPostPone Then
                mchaFate(1) = " "c
            End If
            ' Lines without a fill-in stay blank and so do not vote.
            mstrTMFate = Space(mVP(1).VEntry.mintNVLin)
            intTMWrong = 0
            intTMRight = 0
            intTMLeft = 0
            intSumPerc = 0
            intNPercItem = 0

            For intFillIn = 1 To mVP(1).FillIns.Count
                objFillIn = mVP(1).FillIns.FillIn(intFillIn)
                If Not objFillIn.IsTypeView Then
                    ' mshoMajFate serves as a scratch value inside the loop and is overwritten
                    ' after it.
                    mshoMajFate = MinMaxSho(objFillIn.mshoFate, -1, 2)

                    ' Summationof the Percent
                    If meintExactTrainType = menuExactTrainType.Oral Then
                        ' In Oral mode an unfated fill-in counts as right, and each right or 'l'
                        ' fill-in adds 100 to the percent sum.
                        If mshoMajFate = 0 Then mshoMajFate = 1
                        If mshoMajFate > 0 Then intSumPerc = intSumPerc + 100
                    Else ' Solve and Super
                        ' Solve and Super add the stored percent, with 101 counted as 0.
                        intSumPerc = intSumPerc + IIfInt(objFillIn.mshoPerc = 101, 0, objFillIn.mshoPerc)
                    End If
                    intNPercItem = intNPercItem + 1

                    ' The character goes to the fill-in's line, clamped into 1..mintNVLin; if
                    ' several fill-ins share a line, the last one wins.
                    If objFillIn.mintIVLinIndexPlus1 > 0 Then
                        ' FillIn is in full text view, append mshoMajFate to mstrTMFate
                        Mid$(mstrTMFate, MinMaxInt(objFillIn.mintIVLinIndexPlus1, 1, mVP(1).VEntry.mintNVLin), 1) = mchaFate(mshoMajFate + 1)
                    Else
                        ' FillIn is in item view
                        mstrTMFate = New String(mchaFate(mshoMajFate + 1), mVP(1).VEntry.mintNVLin)
                        Exit For
                    End If
                End If
            Next intFillIn
            ' Count right & wrong
            For intPos = 1 To Len(mstrTMFate)
                Select Case Mid$(mstrTMFate, intPos, 1)
                    Case "w"
                        intTMWrong = intTMWrong + 1
                    Case "r"
                        intTMRight = intTMRight + 1
                    Case "l"
                        intTMLeft = intTMLeft + 1
                End Select
            Next intPos

            ' Right plus 'l' against wrong decides; e.g. "rrw " gives 2 against 1, so 1. A tie,
            ' including 0 against 0, falls back to the percent average.
            Select Case (intTMRight + intTMLeft)
                Case Is < intTMWrong
                    mshoMajFate = -1
                Case Is > intTMWrong
                    mshoMajFate = 1
                Case intTMWrong
                    ' No counted items means nothing was rated, and the result is right.
                    If intNPercItem > 0 Then
                        ' And binds tighter than Or: the average must reach mshoRateLimit when the
                        ' rate limit is used, else 80. E.g. a 1:1 tie with sum 150 over 2 items
                        ' gives 75, so -1 without the option.
                        If gOptionsOpt.mblnRateLimitUse And intSumPerc / intNPercItem >= gOptionsOpt.mshoRateLimit Or Not gOptionsOpt.mblnRateLimitUse And intSumPerc / intNPercItem >= 80 Then
                            mshoMajFate = 1
                        Else
                            mshoMajFate = -1
                        End If
                    Else
                        ' Item view
                        mshoMajFate = 1
                    End If
            End Select
            ' A right majority with more 'l' than 'r' becomes 2; e.g. "llr" gives 3 against 0, so
            ' 1, then 2 because 2 > 1.
            If mshoMajFate = 1 And intTMLeft > intTMRight Then mshoMajFate = 2
        Catch ex As Exception
            ErrorMsg(genuErrorLevel.High, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Oral mode forces focus onto the commands (picture 0) whatever is passed; otherwise False
    ''' puts focus into rtfInput.
    ''' </summary>
    Private Sub SetCmdFocus(ByVal vblnBool As Boolean)
        mblnFocusOnCmds = vblnBool
        If meintExactTrainType = menuExactTrainType.Oral Then mblnFocusOnCmds = True 'Oral
        If mblnFocusOnCmds Then
            SecureSetFocus(picText(0))
        Else
            SecureSetFocus(rtfInput)
        End If
    End Sub
    ''' <summary>
    ''' Finds the style index of the current rtfInput selection from its colour and stores it in
    ''' mintCurStyleAbf, in the range -1..mintNMmuStyle.
    ''' </summary>
    Private Sub ShowStyle()
        Try
            Dim intMuStyleOfSelection As Integer

            ' When the text is a single space, that space is selected so the colour read refers to
            ' it.
            If rtfInput.Text = " " Then
                rtfInput.SelectionStart = 0
                rtfInput.SelectionLength = 1
            End If
            ' The selection is cut back to the end of the text; MaxInt keeps the length from going
            ' negative when the start lies past the end.
            If rtfInput.SelectionStart + rtfInput.SelectionLength > Len(rtfInput.Text) Then
                rtfInput.SelectionLength = MaxInt(Len(rtfInput.Text) - rtfInput.SelectionStart, 0)
            End If
            If IsDBNull(rtfInput.SelectionColor) Then
                intMuStyleOfSelection = -1
            Else
                ' StyOfCol maps the colour to a style index, and clamping keeps it inside
                ' -1..mintNMmuStyle.
                intMuStyleOfSelection = clsRTF.StyOfCol(rtfInput.SelectionColor)
                intMuStyleOfSelection = MinMaxInt(intMuStyleOfSelection, -1, mintNMmuStyle)
            End If
            mintCurStyleAbf = intMuStyleOfSelection
        Catch ex As Exception
            ErrorMsg(genuErrorLevel.High, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' For multiple- or large-choice fill-ins, a key's 1-based position in mstrKEY_CHOICE picks
    ''' that choice, but only within the choice count max-min+1; e.g. min 1 and max 4 accept the
    ''' first four keys.
    ''' </summary>
    Private Sub KeyPressed(ByVal e As KeyPressEventArgs)
        If Not IsNothing(mActiveFillIn) Then
            If mActiveFillIn.meintType = clsFillIn.menuType.MultipleChoice Or mActiveFillIn.meintType = clsFillIn.menuType.LargeChoice Then
                Dim intKey As Integer = InStr(mstrKEY_CHOICE, e.KeyChar)
                If intKey > 0 And intKey <= mActiveFillIn.mintChoiceMax - mActiveFillIn.mintChoiceMin + 1 Then
                    mintActiveMChoice = intKey
                    PrintVoc(genuCT.MC, False, False)
                    picText(mshoPicMC).Invalidate()
                    ' The choice is then handled as a left mouse-up at 0,0 on the choice picture,
                    ' with mintMouseDownActivatedMChoice reset to -1 first, so a key and a click
                    ' take the same path.
                    mintMouseDownActivatedMChoice = -1
                    Call picText_MouseUp(picText(CShort(mshoPicMC)), New System.Windows.Forms.MouseEventArgs(System.Windows.Forms.MouseButtons.Left, 0, 0, 0, 0))
                    ' Marking the event handled stops the key from reaching the control as typed
                    ' text.
                    e.Handled = True
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Takes a snapshot of the current task: fill-in texts and fates, score fields in mAbfCur, the
    ''' active fill-in, the try count and the scroll positions, all stored under vintAbfIndex.
    ''' </summary>
    Private Sub PreserveData(ByVal vintAbfIndex As Integer)
        Try

            Dim intFillIn, intNoOfFillIns, intNote, intNSelected As Integer
            Dim objFillIn As clsFillIn
            Dim objFillIns As clsFillIns
            Dim strCurrent As String
            objFillIns = mVP(1).FillIns
            intNoOfFillIns = 0
            ' Fill in results and put percent in 'mintPercent'
            
            If objFillIns.Count > 0 Then
                ' Unfinished typing in the editor is written into the active fill-in first, so the
                ' snapshot and scoring see it.
                If rtfInput.Visible And Not IsNothing(mActiveFillIn) Then
                    mRTF.FromControl(rtfInput, gVF.Stys)
                    strCurrent = mRTF.ToVocFormat(gVF.Stys, False, False, False)
                    mActiveFillIn.mstrCurrent = strCurrent
                End If
                intNote = 0
                intNSelected = 0
                For intFillIn = 1 To objFillIns.Count
                    objFillIn = objFillIns.FillIn(intFillIn)
                    If Not objFillIn.IsTypeView Then ' Help texts and annotation in AN ignored
                        intNoOfFillIns = intNoOfFillIns + 1
                        ' Not needed for transtask:
                        objFillIns.FillIn(intFillIn).mshoPerc = CShort(-1) ' Not in picText() for Superlearn and Transtask
                        FillInFate(objFillIns, objFillIn, True)
                        If objFillIn.mshoPerc >= 0 Then
                            intNSelected = intNSelected + 1
                            ' Percent 101 adds 0 to the sum but still counts as rated.
                            intNote = intNote + IIfInt(objFillIn.mshoPerc = 101, 0, objFillIn.mshoPerc)
                        End If
                    End If
                Next intFillIn

                ' Preserve values of transtask
                objFillIns.PreserveHalfMxVT3(mblnTransTask, mHalfQU.mstrTransMx, mHalfAN.mstrTransMx)
            End If

            ' mintMis is the average percent over all non-view fill-ins, with unrated ones in the
            ' divisor; mintBox is the rated share. E.g. 4 fill-ins rated 100, 50 and 101 give
            ' CInt(37.5)=38 and 75; no fill-ins give 100 for both.
            If intNoOfFillIns > 0 Then
                mAbfCur.mintMis = MinMaxInt(CInt(intNote / intNoOfFillIns), 0, 100)
                mAbfCur.mintBox = MinMaxInt(CInt(intNSelected / intNoOfFillIns * 100), 0, 100)
            Else
                mAbfCur.mintMis = 100
                mAbfCur.mintBox = 100
            End If

            ' A new collection is filled by CopyFrom instead of storing the live mVP(1).FillIns
            ' reference.
            mFillInsOfAbf(vintAbfIndex) = New clsFillIns
            mFillInsOfAbf(vintAbfIndex).CopyFrom(objFillIns)
            
            With mAbfCur
                .mintNFillIn = objFillIns.Count
                ' RestoreData treats a value above 0 as a fill-in to focus again.
                .mintActiveFillIn = objFillIns.IndexOf(mActiveFillIn)
                .mintTry += 1
                .mintVsbValue(1) = 0
                .mintVsbValue(2) = 0
                .mintVsbValue(3) = 0
            End With

            ' Preserve scrollbar positions
            If vsbText(mshoPicQU).Visible And vsbText(mshoPicQU).Maximum - vsbText(mshoPicQU).LargeChange + 1 > 0 Then
                mAbfCur.mintVsbValue(1) = MinMaxInt(CInt(vsbText(mshoPicQU).Value / (vsbText(mshoPicQU).Maximum - vsbText(mshoPicQU).LargeChange + 1) * 32000), 0, 32000)
            End If
            If vsbText(mshoPicAN).Visible And vsbText(mshoPicAN).Maximum - (vsbText(mshoPicAN).LargeChange) + 1 > 0 Then
                mAbfCur.mintVsbValue(2) = MinMaxInt(CInt(vsbText(mshoPicAN).Value / (vsbText(mshoPicAN).Maximum - (vsbText(mshoPicAN).LargeChange) + 1) * 32000), 0, 32000)
            End If
            ' Preserve Time Sentence scroll postion
            mAbfCur.mintShowTillSent(1) = mHalfQU.mintShowTillSent
            mAbfCur.mintShowTillSent(2) = mHalfAN.mintShowTillSent
            ' Restore Answer view
            If Not mblnAnswerVisible Then
                ' -1 records that the answer was hidden.
                mAbfCur.mintVsbValue(2) = -1
            End If
        Catch ex As Exception
            ErrorMsg(genuErrorLevel.High, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Reverses PreserveData for mintAbfIndex. A missing snapshot yields an empty collection, and
    ''' both views then share that same collection object.
    ''' </summary>
    Private Sub RestoreData()
        Try

            Dim fiDummy As New clsFillIns
            If mFillInsOfAbf(mintAbfIndex) Is Nothing Then
            Else
                fiDummy.CopyFrom(mFillInsOfAbf(mintAbfIndex))
            End If
            mVP(1).FillIns = fiDummy
            mVP(2).FillIns = fiDummy
            If fiDummy.Count > 0 Then
                fiDummy.RestoreHalfMxVT3(mblnTransTask, mHalfQU.mstrTransMx, mHalfAN.mstrTransMx)
            End If

            ' The answer view is hidden while an exam runs.
            mblnAnswerVisible = Not (gUnitOpt.mblnExamRunning)
            ' Avoid problems due to fading and so on
            mHalfQU.mintShowTillSent = mAbfCur.mintShowTillSent(1)
            mHalfAN.mintShowTillSent = mAbfCur.mintShowTillSent(2)


            ' Layout and draw
            ' ---------------
            CallPPP(mHalfQU, meintWinOfCT(1), genuCT.QU, False)

            ' The answer half is laid out unless learn mode 1 runs together with an exam; the same
            ' test guards its CalcVP below.
            If gUnitOpt.mshoLearnMode <> 1 Or Not gUnitOpt.mblnExamRunning Then
                CallPPP(mHalfAN, meintWinOfCT(2), genuCT.AN, False)
            End If
            EqualizeScale()

            CalcVP(genuCT.QU, False)
            If gUnitOpt.mshoLearnMode <> 1 Or Not gUnitOpt.mblnExamRunning Then
                CalcVP(genuCT.AN, False)
            End If

            Dim sngVsbPosQU As Single
            ' 0..32000 is turned back into a 0..1 fraction; e.g. 16000 gives 0.5.
            sngVsbPosQU = CSng(mAbfCur.mintVsbValue(1) / 32000)
            mVP(1).MakeVsbText(vsbText(mshoPicQU), sngVsbPosQU)
            PrintVoc(genuCT.QU, False, False)

            If mblnAnswerVisible Then
                Dim sngVsbPosAN As Single
                sngVsbPosAN = CSng(mAbfCur.mintVsbValue(2) / 32000)
                mVP(2).MakeVsbText(vsbText(mshoPicAN), sngVsbPosAN)
                PrintVoc(genuCT.AN, False, False)
            End If
            ' Focus
            ' -----
            Dim objFillIn As clsFillIn
            ' Index 0 or below means no fill-in was active, so picture 0 takes focus.
            If mAbfCur.mintActiveFillIn > 0 Then
                objFillIn = mVP(1).FillIns.FillIn(mAbfCur.mintActiveFillIn)
                FillInFocus(objFillIn)
            Else
                SecureSetFocus(picText(0))
            End If
            ' Runs last, so focus ends in rtfInput except in Oral mode, after FillInFocus.
            SetCmdFocus(False) ' Test neu 15.11.02
        Catch ex As Exception
            ErrorMsg(genuErrorLevel.High, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' vintNextAbf -1 only refreshes the exam display. An invalid index plays an error sound and
    ''' stops. Otherwise the current task is preserved, the exam may be stopped and marked, the
    ''' views are cleared, and the next task is asked.
    ''' </summary>
    Private Sub ToDoExam(ByVal vintNextAbf As Integer, ByVal vblnStopRunning As Boolean)
        Try

            Dim intAbf, intFillIn, intNoOfAbf, intSumPoints, intSumPerc, intNSolvedAbf As Integer
            Dim objAbf As clsAbf
            Dim shoPerc As Short
            If gUnitOpt.mblnExamRunning Then
                TimeAdd()
            End If
            If vintNextAbf = -1 Then
                mExam.intCurTask = gUnitOpt.mintLastAsked
                picBox.Invalidate()
                SecureSetFocus(rtfInput)
            Else
                If Not gAbfs.IsValidIndex(vintNextAbf) Then
                    clsAudio.PlayErrorSound()
                    SecureSetFocus(rtfInput)
                    Exit Sub
                End If

                ' Preserving must come before the views and fate fields are cleared below.
                PreserveData(mintAbfIndex)
                ShowProgress(mGraphStateLearn, mUnitStat.lblProgress)
                If vblnStopRunning Then
                    ' SuperLearn is terminated
                    gUnitOpt.mblnExamRunning = False
                    mExam.blnExamRunning = False
                    mExam.intCurTask = gUnitOpt.mintLastAsked

                    ' It must be drawn again afterwards
                    picBox.Invalidate()
                    ShowProgress(mGraphStateLearn, mUnitStat.lblProgress)
                    cmdExamEval.Visible = False

                    'Calculation of the marks
                    intSumPoints = 0
                    intNSolvedAbf = 0
                    intNoOfAbf = 0
                    ' For every task with a snapshot and fill-ins, each non-view fill-in is marked
                    ' solved. When mintBox > 0 it earns 5 points plus 10 times its percent/100; a
                    ' negative percent becomes 101 and earns only 5, while 80 earns 13.
                    ' intNSolvedAbf counts these fill-ins.
                    gAbfs.StoreExamResult()
                    With gAbfs
                        For intAbf = 1 To .Count
                            objAbf = .mAbf(intAbf)
                            If objAbf.mintNFillIn > 0 And Not mFillInsOfAbf(intAbf) Is Nothing Then
                                For intFillIn = 1 To objAbf.mintNFillIn
                                    With mFillInsOfAbf(intAbf).mFillIn(intFillIn)
                                        If Not .IsTypeView Then
                                            If objAbf.mintBox > 0 Then
                                                shoPerc = IIfSho(.mshoPerc < 0, 101, .mshoPerc)
                                                'Punktzahl nach Recall-Zeit
                                                intSumPoints = intSumPoints + (5 + CInt(10 * (IIfSng(shoPerc = 101, 0, shoPerc) / 100)))
                                                intSumPerc = intSumPerc + IIfInt(shoPerc = 101, 0, shoPerc)
                                                intNSolvedAbf = intNSolvedAbf + 1
                                            End If
                                            .mblnSolved = True
                                        End If
                                    End With
                                Next intFillIn
                                If objAbf.mintBox > 0 Then
                                    intNoOfAbf = intNoOfAbf + 1
                                End If
                            Else
                                ' A task without fill-ins or a snapshot gets its mintExamResTry
                                ' set to 0.
                                objAbf.mintExamResTry = 0
                            End If
                        Next intAbf
                    End With
                    gUnitOpt.mintPoints = intSumPoints
                    If intNSolvedAbf > 0 And gAbfs.Count > 0 Then
                        ' Mark = average fill-in percent times the share of tasks with mintBox >
                        ' 0, rounded half up and clamped to 0..100; e.g. 300 over 4 fill-ins with
                        ' 3 of 6 tasks gives 37.5, so 38.
                        gNotify.ExamResult_mintExamMark = MinMaxInt(CInt(Int(intSumPerc / intNSolvedAbf * (intNoOfAbf / gAbfs.Count) + 0.5)), 0, 100)
                    Else
                        gNotify.ExamResult_mintExamMark = 0
                    End If
                    ShowProgress(mGraphStateLearn, mUnitStat.lblProgress)
                    gfrmFrame.ShowWithCmdGen(frmExamResult, genuForm.ExamResult)
                    ' Layout and captions are rebuilt after the result form appears, because the
                    ' exam flag has changed.
                    Positions() ' nach gfrmFrame.ShowWithCmdGen
                    MakeLblInfoCapts(True)
                End If

                SetTheFocus(True)

                ' Because it is not after restoring by position
                mintChangingVsb = mintChangingVsb + 1
                mblnPicTextClear(mshoPicAN) = True
                picText(mshoPicAN).Invalidate()
                vsbText(mshoPicAN).Visible = False
                vsbText(mshoPicAN).Value = 0

                ' Multiple choice
                mblnPicTextClear(mshoPicMC) = True
                picText(mshoPicMC).Invalidate()
                vsbText(mshoPicMC).Visible = False
                vsbText(mshoPicMC).Value = 0

                ' Help
                mblnPicTextClear(mshoPicHAPI) = True
                picText(mshoPicHAPI).Invalidate()
                mintChangingVsb = mintChangingVsb - 1

                ' Fate state is cleared so the next task starts unfated.
                mshoMajFate = CShort(0)
                mstrTMFate = ""
                mshoFate = CShort(0)
                ' The editor stays visible only at its TransTask position.
                If rtfInput.Left <> mintRtfTransL_Px Or rtfInput.Top <> mintRtfTransT_Px Then
                    rtfInput.Visible = False
                End If
                rtfInput.Rtf = ""
                rtfInput.Refresh()
                picAvi.Visible = False
                imgBitmap.Visible = False
                rtfDisplay.Visible = False
                frmMedShow.Clear()
                mblnPerCentActive = False
                ShowPercent()
                ' AskNextVoc reads the next task from mintAskNext, so the index is set first.
                gUnitOpt.mintAskNext = vintNextAbf
                AskNextVoc()
            End If
        Catch ex As Exception
            ErrorMsg(genuErrorLevel.High, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Resets the colours, alignment and tooltips of the five info labels, rebuilds the mUnitStat
    ''' fields for the learn mode and training type, sets the button captions through Ty, and
    ''' optionally refreshes the shown values.
    ''' </summary>
    Private Sub MakeLblInfoCapts(ByVal vblnRefreshLabels As Boolean)
        Try ' MUSS
            
            Dim shoLBI As Short
            Dim blnHasExplicitTimeCopy As Boolean

            For shoLBI = 1 To 5
                With lblInfo(shoLBI)
                    .BackColor = gOptionsOpt.ColOfStatBg()
                    .ForeColor = gColors(clsColors.menuType.SystemControlText)
                    .TextAlign = ContentAlignment.TopRight
                    ToolTip1.SetToolTip(lblInfo(shoLBI), "")
                End With
            Next shoLBI

            ' The time-copy state is read before Reset and applied again afterwards, so it
            ' survives the rebuild.
            blnHasExplicitTimeCopy = mUnitStat.HasTimeCopy
            mUnitStat.Reset()
            ' Mode 0 is training and mode 1 is repetition; any other mode adds no fields and keeps
            ' the captions.
            Select Case gUnitOpt.mshoLearnMode
                Case 0 ' Training
                    mUnitStat.AddProgress()

                    If meintExactTrainType <> menuExactTrainType.Super Then mUnitStat.AddPoints()
                    If meintExactTrainType <> menuExactTrainType.Oral And meintExactTrainType <> menuExactTrainType.Super Then mUnitStat.AddPerCent()
                    If gUnitOpt.mblnTimeUse And gUnitOpt.mblnExamRunning Then
                        mUnitStat.AddTime()
                        mUnitStat.AddSpeed()
                    End If
                    If meintExactTrainType = menuExactTrainType.Super Then
                        mUnitStat.AddTime()
                    End If
                    ' With mblnControlsBackFwd the right and wrong buttons read as forward and
                    ' back.
                    If gOptionsOpt.mblnControlsBackFwd Then
                        cmdRight.Text = Ty("&Vor§03527§")
                        cmdWrong.Text = Ty("&Zurück§03528§")
                    Else
                        cmdRight.Text = Ty("&Richtig§03529§")
                        cmdWrong.Text = Ty("&Falsch§03530§")
                    End If
                    mstrSolveText = Ty("&Lösung§03531§")
                    cmdLearned.Text = gGraphStyleLearn.LearnedCapt(True)
                Case 1 ' Repetition
                    If gUnitOpt.mblnExamRunning Then
                        mUnitStat.AddProgress()
                        If gUnitOpt.mblnTimeUse Then
                            mUnitStat.AddSpeed()
                            mUnitStat.AddTime()
                        End If
                        cmdRight.Text = Tx("~1 ->", Ty("Ü&brig§03532§"))
                        cmdWrong.Text = Tx("<- ~1", Ty("Üb&rig§03533§"))
                        cmdLearned.Text = Ty("&Voriges§03534§")
                        cmdSolve.Text = Ty("&Nächstes§03535§")
                    Else
                        mUnitStat.AddProgress()
                        mUnitStat.AddPoints()
                        mUnitStat.AddPerCent()
                        mUnitStat.AddMark()
                        cmdRight.Text = Tx("~1 ->", Ty("&Falsch§03536§"))
                        cmdWrong.Text = Tx("<- ~1", Ty("F&alsch§03537§"))
                        cmdLearned.Text = Ty("&Voriges§03538§")
                        cmdSolve.Text = Ty("&Nächstes§03539§")
                    End If
                    EnableRightWrongLearned(True)
                    EnableSolve(True)
            End Select
            mUnitStat.Show(ToolTip1, Ty("Bearbeitet§03540§"), Ty("Punkte§03541§"), Ty("Bewertung§03542§"), Ty("Restzeit§03543§"), Ty("Arbeitstempo§03544§"), Ty("Gesamtwertung§03545§"))
            If blnHasExplicitTimeCopy Then
                mUnitStat.TimeCopySet()
            End If

            If vblnRefreshLabels Then
                If mUnitStat.HasProgress Then ShowProgress(mGraphStateLearn, mUnitStat.lblProgress)
                If mUnitStat.HasPoints Then mUnitStat.ShowPoints(gUnitOpt.mintPoints)
                If mUnitStat.HasPerCent Then ShowPercent()
                If mUnitStat.HasMark Then mUnitStat.ShowMark(gNotify.ExamResult_mintExamMark)
            End If
        Catch ex As Exception
            ErrorMsg(genuErrorLevel.High, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Lays out one view (question or answer) and sets its scrollbar. vshoVsbPosition 0 sets
    ''' position 0 and 1 sets 1. Any other value keeps the current relative position when the view
    ''' uses a scrollbar, and 0 otherwise.
    ''' </summary>
    Private Sub CalcVP(ByVal veintCT As genuCT, ByVal vblnCallPrintVoc As Boolean, Optional ByVal vshoVsbPosition As Short = 0, Optional ByVal vblnDisallowFade As Boolean = False)
        ' if vshoVsbPosition:
        ' -1 = 0 - 1 (left - right)
        '  0                  (do not change)
        '  1 = 0 + 1 (left + right)
        Try
            Dim sngVsbPos As Single
            Dim blnIsAdjustPhrYPos As Boolean
            
            Select Case vshoVsbPosition
                Case 0 ' do not change
                    sngVsbPos = 0
                Case 1 ' change = 1
                    sngVsbPos = 1
                Case Else
                    sngVsbPos = 0
                    ' Relative position = Value/(Maximum-LargeChange+1); e.g. 30/(69-10+1) = 0.5.
                    If mVP(CInt(veintCT)).mblnUseVsb Then sngVsbPos = vsbText(mshoPicOfCT(CInt(veintCT))).Value / _
                    (vsbText(mshoPicOfCT(CInt(veintCT))).Maximum - vsbText(mshoPicOfCT(CInt(veintCT))).LargeChange + 1)
            End Select

            CallPPP(HalfOfCT(veintCT), meintWinOfCT(CInt(veintCT)), veintCT, False)

            Using grLayout As System.Drawing.Graphics = picText(mshoPicOfCT(CInt(veintCT))).CreateGraphics()
                ' The layout area is the client size minus the inset on both sides.
                mVP(CInt(veintCT)).Layout(grLayout, veintCT, _
                picText(mshoPicOfCT(CInt(veintCT))).ClientRectangle.Width - 2 * mintInsetX_Px(CInt(mshoPicOfCT(CInt(veintCT)))), _
                picText(mshoPicOfCT(CInt(veintCT))).ClientRectangle.Height - 2 * mintInsetY_Px(CInt(mshoPicOfCT(CInt(veintCT)))), _
                mshoScAlX(CInt(veintCT)), mshoScAlY(CInt(veintCT)), mintCurExpNorm, mintCurExpMin, mintCurExpMax, _
                False, gVF.Stys.msngParaFact(2), Not mblnTransTask, False, gColors, 1, 1)
            End Using

            ' AdjustPhrYPos decides whether both columns must be printed again.
            blnIsAdjustPhrYPos = AdjustPhrYPos()

            mVP(CInt(veintCT)).MakeVsbText(vsbText(mshoPicOfCT(CInt(veintCT))), sngVsbPos)

            If vblnCallPrintVoc Then
                ' With adjusted rows the question is always printed, with fading off when the
                ' answer view started this call; the answer is printed if it started the call or
                ' is visible.
                If blnIsAdjustPhrYPos Then
                    ' Spalten stehen ungleich: Alle QU werden ausgegeben, alle AN wenn !mblnAnswerVisible gleich mit
                    PrintVoc(genuCT.QU, vblnDisallowFade Or veintCT = genuCT.AN, False)
                    If veintCT = genuCT.AN Or mblnAnswerVisible Then
                        PrintVoc(genuCT.AN, vblnDisallowFade, False)
                    End If
                Else
                    PrintVoc(veintCT, vblnDisallowFade, False)
                End If
                ' The active fill-in is focused again after printing, so its box matches the new
                ' layout.
                If Not IsNothing(mActiveFillIn) Then FillInFocus(mActiveFillIn)
                ' 29.8.04: scrolled in FillInFocus if needed
            End If

        Catch ex As Exception
            ErrorMsg(genuErrorLevel.High, ex, "", "")
        End Try
    End Sub
End Class
