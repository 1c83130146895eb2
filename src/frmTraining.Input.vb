' Handles mouse and keyboard input on the training form. It covers dragging multiple-choice
' entries from the choice picture onto gaps in the question picture, dropping or clicking them
' into a fill-in, mapping configured hotkeys onto the command buttons, and showing the active
' fill-in's percentage rating. picText_MouseMove tracks the drag, moves the flying picDrag label
' and may refocus the nearest large-choice gap. picText_MouseUp then writes the chosen entry into
' the target fill-in and moves the focus on. The handlers share mActiveFillIn, mintActiveMChoice,
' mblnDraggedToQ and mblnMouseInPic. ShowPercent sets mshoFate, which SetTheFocus later reads to
' decide whether cmdRight or cmdWrong is highlighted.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Imports Microsoft.DirectX
Imports Microsoft.DirectX.DirectSound
Imports stdole
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Partial Friend Class frmTraining
	Inherits System.Windows.Forms.Form

	'Wird bei jedem change der Zeiteinstellungen aktualisiert!
	
	'dragging a mChoice choice:
	
    Private Sub picText_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picText.MouseMove
		
		' All pictures of the picText control array share this handler, so the sender's array
		' index tells which picture (question, answer, choice, HAPI) the pointer is over.
		Dim shoIndex As Short = picText.GetIndex(sender)
		Try 
			
			'Changed: 21.11.01: nicht mehr Beschriften bei Maus drüber, vermutete Bug nicht repro, erweitert um AN
			If shoIndex = mshoPicHAPI Then
			End If 
			
			' Hover feedback goes to the view for that picture's content type, with the picture's
			' current insets so the view can map pixels to text; the answer picture only takes
			' part once the answer is shown.
			If shoIndex = mshoPicQU Or (shoIndex = mshoPicAN And mblnAnswerVisible) Then
				mVP(meintCTOfPic(shoIndex)).Pic_MouseMove(picText(shoIndex), e, mintInsetX_Px(shoIndex), mintInsetY_Px(shoIndex), True, gUnitOpt.mblnHapiUse)
			End If
			
			' Drag handling needs the left button held over the choice picture while a choice is
			' active; a plain move without a button leaves the choice picture untouched.
			If shoIndex = mshoPicMC And mintActiveMChoice > 0 And e.Button = Windows.Forms.MouseButtons.Left Then 
				
				' picDrag stays visible for the rest of the drag, so FormatMChoiceDrag runs only
				' on the first move of each drag.
				If Not picDrag.Visible Then FormatMChoiceDrag() 'create visible flying text, check in sub for invisible!
				
				'set the tolerance formula depending on distance from/between gaps:
				CalcMousePos(shoIndex, e.X, e.Y)
				
				' Once set, this flag stays true for the rest of the drag, even if the pointer
				' goes back to the choice picture; picText_MouseUp uses it to cancel such a return
				' drop and to keep focus on the gap.
				If mblnMouseInPic(mshoPicQU) Then mblnDraggedToQ = True
				
				' Only a large-choice target gets the nearest-gap search; other fill-in types keep
				' their focus while dragging.
				If mblnMouseInPic(mshoPicQU) And mActiveFillIn.meintType = clsFillIn.menuType.LargeChoice Then
					Dim shoTolRef As Integer
					Dim udtActiveFillInLargeChoice As clsFillIn = Nothing
					Dim shoMyDistSq As Integer
					Dim shoMyGapHeight_Px As Integer
					Dim shoMyTolSq As Integer
					Dim intGap As Integer
					Dim udtFillIn As clsFillIn
					Dim intDistX_Px As Integer
					
					' A negative reference means "no gap found yet", so the first large-choice gap
					' always wins the comparison below.
					shoTolRef = -1
					' Fallback gap height if no large-choice gap exists; then no target is found
					' and the tolerance is never used.
					shoMyGapHeight_Px = Pix(0)
					'Additions to make Drag with dragged text in focus:
					
					mintDragPicQY_Px = mintDragPicQY_Px + (mVP(1).mintCurTop - mintInsetY_Px(mshoPicQU)) 'Bildausschnitt
					' The X position is shifted only by the inset, while the Y position above also
					' adds mVP(1).mintCurTop for the scrolled part, so both now are in the
					' question picture's text coordinates.
					mintDragPicQX_Px = mintDragPicQX_Px - mintInsetX_Px(mshoPicQU) 'kein scrollen hier...
					
					'Tolerance limit reduced to one gap by advenced formula:
					For intGap = 1 To mVP(1).mintNPrinGap
						' Each printed gap is checked, but only gaps whose fill-in is a large
						' choice count.
						With mVP(1).mPrinGap(intGap)
							udtFillIn = mVP(1).FillIns.mFillIn(.mintFillIn)
							If udtFillIn.meintType = clsFillIn.menuType.LargeChoice Then
								' The x-distance is zero while the pointer lies between the gap's
								' left and right marks, else it is the distance to the nearer
								' edge; with marks 100 to 160 and pointer at 180 this gives
								' max(-80, Pix(0)) and then max(20, that).
								intDistX_Px = MaxInt(.mintXPosMark - mintDragPicQX_Px, Pix(0)) 'x-distance to the lefter gap border
								intDistX_Px = MaxInt(mintDragPicQX_Px - Pix(.mintXEndMark), intDistX_Px) 'x-distance to the righter
								' The y-distance is found the same way against mintYPos and
								' mintYEnd, so a pointer inside the gap rectangle has distance
								' zero in both axes.
								Dim intDistY As Integer = MaxInt(.mintYPos - mintDragPicQY_Px, Pix(0))
								intDistY = MaxInt(mintDragPicQY_Px - .mintYEnd, intDistY)
								' Squared distance is enough because it is only compared, never
								' shown; x 20 and y 0 give 400.
								shoMyDistSq = intDistX_Px * intDistX_Px + intDistY * intDistY 'only relative comparison
								' The strict comparison keeps the earlier gap on ties, so among
								' equally near gaps the first printed one wins.
								If shoMyDistSq < shoTolRef Or shoTolRef < 0 Then
									udtActiveFillInLargeChoice = udtFillIn
									shoTolRef = shoMyDistSq
									' The winning gap's own height later sets the tolerance.
									shoMyGapHeight_Px = .mintYEnd - .mintYPos
								End If
							End If
						End With
					Next intGap
					
					' The pointer must lie within one gap height of the nearest gap to switch
					' focus; height 18 gives 324, so a distance of 20 (400) does not switch, but
					' 15 (225) does.
					shoMyTolSq = 1 * shoMyGapHeight_Px * shoMyGapHeight_Px
					If Not IsNothing(udtActiveFillInLargeChoice) Then
						' Skipping the gap that already has focus avoids calling FillInFocus again
						' on every mouse move over it.
						If Not udtActiveFillInLargeChoice Is mActiveFillIn Then
							If shoTolRef <= shoMyTolSq Then 
								FillInFocus(udtActiveFillInLargeChoice) 
							End If
						End If
					End If
				End If
				
				' The flying label keeps the offset at which it was grabbed; width and height of
				' zero are ignored because only the location is specified.
				picDrag.SetBounds(mintDragFormX_Px - mintDragGapX_Px, mintDragFormY_Px - mintDragGapY_Px, 0, 0, Windows.Forms.BoundsSpecified.Location)
			End If
		Catch
			
		End Try
	End Sub
	
    Private Sub picText_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picText.MouseUp
		
		' Same control-array lookup as in the move handler.
		Dim shoIndex As Short = picText.GetIndex(sender)
		
		Dim eintCT As genuCT
		Dim udtDistinctFillIn As clsFillIn
		Try
			' Only the choice picture handles a drop or click; any other picture just returns the
			' keyboard focus to the input box.
			eintCT = meintCTOfPic(shoIndex)
			If eintCT = genuCT.MC Then
				
				' A visible picDrag means a drag just ended; a hidden one means a plain click on a
				' choice.
				If picDrag.Visible Then 'Success or failed drop
					CalcMousePos(shoIndex, e.X, e.Y)
					picDrag.Visible = False 'Flying text invisible
					' A drop outside both the question and the choice picture discards the drag.
					If Not mblnMouseInPic(mshoPicQU) And Not mblnMouseInPic(mshoPicMC) Then Exit Sub
					' Dragging onto the question and back onto the choice picture counts as
					' cancelled.
					If mblnDraggedToQ And mblnMouseInPic(mshoPicMC) Then Exit Sub
				End If
				
				' Besides printed gaps, a choice must have been activated at mouse down and still
				' be active, so a release without a matching press does nothing.
				If mVP(eintCT).mintNPrinGap > 0 And Not mintMouseDownActivatedMChoice = 0 And mintActiveMChoice > 0 Then
					
					' A target exists when there is an active fill-in, or when the unit has
					' exactly one fill-in, which is then used even without focus.
					If Not IsNothing(mActiveFillIn) Or mVP(1).FillIns.Count = 1 Then 'Gültiger Click im PicMC
						
						udtDistinctFillIn = mActiveFillIn
						If udtDistinctFillIn Is Nothing And mVP(1).FillIns.Count = 1 Then
							udtDistinctFillIn = mVP(1).FillIns.FillIn(1)
						End If
						
						'udtDistinctFillIn can't be Nothing anymore (only in one unit with Bubble style), because of test above
						If udtDistinctFillIn.meintType = clsFillIn.menuType.MultipleChoice Or udtDistinctFillIn.meintType = clsFillIn.menuType.LargeChoice Then
							' mintActiveMChoice is 1-based within the fill-in's choice range, so
							' the entry is mintChoiceMin + offset - 1; with mintChoiceMin 5 and
							' the third choice this reads choice 7.
							Dim shoClickOffset As Short = mintActiveMChoice
							Dim shoInd As Integer
							With udtDistinctFillIn
								.mstrCurrent = mVP(1).FillIns.mFillChoice(.mintChoiceMin + shoClickOffset - 1).mstrText
								.mintCurChoice = mintActiveMChoice 'wof. wichtig??
								' Only a fill-in whose fate is still 0 is evaluated here; one
								' already judged keeps its fate.
								If .mshoFate = 0 Then 
									FillInFate(mVP(1).FillIns, udtDistinctFillIn, False) 'Aufwändige Ausnahmeerkennung nicht ganz so extrem, da nur eine Box 
								End If
								'Da sie angeklickt wurde, keine Ausnahmeerkennung anbringen
							End With
							'mintActiveMChoice: MChoice - Control-Array Index
							
							For shoInd = 1 To mVP(1).FillIns.Count
								' Other fill-ins that share the same choice range and hold the
								' same choice are emptied, so within a shared range each choice
								' sits in one fill-in at a time.
								With mVP(1).FillIns.FillIn(shoInd)
									If .mintCurChoice = mintActiveMChoice Then
										If .mintChoiceMin = udtDistinctFillIn.mintChoiceMin And Not ReferenceEquals(mVP(1).FillIns.FillIn(shoInd), udtDistinctFillIn) Then
											.mstrCurrent = ""
											.mintCurChoice = 0 'Konsistenz, Hauptsache mcurrent = ""
											If .mshoFate = 0 Then FillInFate(mVP(1).FillIns, mVP(1).FillIns.FillIn(shoInd), False)
										End If
									End If
								End With
							Next shoInd
							' The choice picture is reprinted and repainted so used and freed
							' choices show their new state.
							PrintVoc(genuCT.MC, False, False)
							picText.Item(mshoPicMC).Invalidate()
							
							' After dragging a large choice onto the question, focus stays on that
							' gap. Otherwise focus moves to the next fill-in that is not a view
							' type, wrapping from the last index to 1 (with 3 fill-ins, index 3
							' goes to 1). The search also stops when it comes back to
							' mActiveFillIn.
							If ((udtDistinctFillIn.meintType = clsFillIn.menuType.LargeChoice) And mblnDraggedToQ) Then
							Else
								Dim intNewActiveFIIndex As Integer = mVP(1).FillIns.IndexOf(udtDistinctFillIn)
								Do
									intNewActiveFIIndex += 1
									If intNewActiveFIIndex > mVP(1).FillIns.Count Then intNewActiveFIIndex = 1
									udtDistinctFillIn = mVP(1).FillIns.FillIn(intNewActiveFIIndex)
								Loop Until (ReferenceEquals( udtDistinctFillIn, mActiveFillIn) Or udtDistinctFillIn.IsTypeView = False)
							End If
							' The question view is recalculated with the new text before the focus
							' is set on the chosen fill-in.
							CalcVP(genuCT.QU, True, -1, True)
							FillInFocus(udtDistinctFillIn)
						End If 'Type MC, LC
					End If 'ActiveFillIn or just onw
				End If 'Active MChoice
			Else
				' The focus is not taken from frmMedShow while it is shown.
				If Not frmMedShow.Visible Then SecureSetFocus(rtfInput) 'change: modify VP always does it, but bug in Multiple Configurations
			End If 'eintCT = MC
		Catch
			
		End Try
    End Sub

    ''' <summary>
    ''' On each tick mUnitStat decides whether the exam time has run out; if so, the evaluation runs
    ''' as if cmdExamEval were clicked, except in Super training.
    ''' </summary>
    Private Sub tmrExam_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrExam.Tick
        If mUnitStat.ExamTimer(gAbfs, gUnitOpt, gOptionsOpt, tmrExam, mLearnSys.mintNBox) Then
            If Not meintExactTrainType = frmTraining.menuExactTrainType.Super Then cmdExamEval_Click(cmdExamEval, New System.EventArgs)
        End If
    End Sub
	
	''' <summary>
	''' Writes the active fill-in's rating into lblPerCent in one of three styles and derives
	''' mshoFate from the same bands.
	''' </summary>
	Private Sub ShowPercent() 'runs also when no FillIn...
		Try
			
			' The label is cleared when percent display is off, when there is no active fill-in,
			' or when the active fill-in is a view type.
			If Not mblnPerCentActive Or Not (Not mActiveFillIn Is Nothing AndAlso mActiveFillIn.IsTypeView = False) Then
				If mUnitStat.HasPerCent Then
					mUnitStat.lblPerCent.BackColor = gOptionsOpt.ColOfStatBg
					mUnitStat.lblPerCent.Text = ""
					mUnitStat.ResetPerCentToolTip(ToolTip1) '30.06.2004, indep. from mbln...Active expressed now in bln...Use
				End If
			Else
				Dim shoPerc As Short
				Const shoNotSet As Short = -1
				Dim shoMyRateLimit As Short = shoNotSet
				Dim blnRateOk As Boolean
				
				'Now always with category levels, therefore:
                shoPerc = IIfSho(mActiveFillIn.mshoPerc = 101, 0, mActiveFillIn.mshoPerc)
				
				' Lambda:
				' 1.Benutzer erfährt Delta, was an Training "verschenkt" wird
				' 2. Lern-Algorithmus wird durch unterschiedliche Prozentzahlen austariert, Hier: mshoRateLimit
				' Geht nicht mit differenzierter Prozent-Rueckmeldung
				
				If shoMyRateLimit = shoNotSet Then shoMyRateLimit = gOptionsOpt.mshoRateLimit
				' shoMyRateLimit is still unset here, so it always takes the option value. A rate
				' counts as OK only when the limit is in use and reached, and a stored 101 has
				' already been turned into 0 percent.
				blnRateOk = (gOptionsOpt.mblnRateLimitUse) And (shoPerc >= shoMyRateLimit)
				
				' Style 0 shows the number coloured by the rate, style 1 shows only a background
				' colour, and style 2 shows a word; styles 1 and 2 add the number to the tooltip.
				Select Case gOptionsOpt.mshoRateStyle
					Case 0 'Nur Prozent, egal wie hoch
						mUnitStat.lblPerCent.BackColor = gOptionsOpt.ColOfStatBg
						
						' Learn mode 1 uses the neutral text colour instead of right/wrong
						' colouring.
						If gUnitOpt.mshoLearnMode = 1 Then
							mUnitStat.lblPerCent.ForeColor = gColors.Item(clsColors.menuType.SystemControlText)
						Else
							mUnitStat.lblPerCent.ForeColor = IIfCol(blnRateOk, gColors.Item(clsColors.menuType.TrainStatActionRight), gColors.Item(clsColors.menuType.TrainStatActionWrong))
                        End If
                        mUnitStat.lblPerCent.Text = CultStr(shoPerc) + "%"
                        mUnitStat.ResetPerCentToolTip(ToolTip1)
					Case 1 'Nur Farbe, entsprechend: Also Rate-Behandlung auch bereits hier!
						mUnitStat.lblPerCent.Text = " "
						' The bands are: 100 is perfect; good if the rate is OK, or if there is no
						' limit and at least 80; at least 50 is medium; below that bad. With no
						' limit, 85 is good; with a limit of 90, 85 falls to medium.
						If shoPerc = 100 Then
							mUnitStat.lblPerCent.BackColor = gColors.Item(clsColors.menuType.ResultPerfect)
						ElseIf (Not gOptionsOpt.mblnRateLimitUse And shoPerc >= 80) Or blnRateOk Then
							mUnitStat.lblPerCent.BackColor = gColors.Item(clsColors.menuType.ResultGood)
						Else
							mUnitStat.lblPerCent.BackColor = IIfCol(shoPerc >= 50, gColors.Item(clsColors.menuType.ResultMedium), gColors.Item(clsColors.menuType.ResultBad))
						End If
						mUnitStat.ResetPerCentToolTip(ToolTip1)
						' The tooltip is first reset, then gets the percentage appended, so
						' repeated calls do not stack numbers.
						ToolTip1.SetToolTip(mUnitStat.lblPerCent, ToolTip1.GetToolTip(mUnitStat.lblPerCent) & ": " & CultStr(shoPerc) + "%")
					Case 2 'alles
						mUnitStat.lblPerCent.BackColor = gOptionsOpt.ColOfStatBg
						mUnitStat.lblPerCent.Text = " "
						If gUnitOpt.mshoLearnMode = 1 Then
							mUnitStat.lblPerCent.ForeColor = gColors.Item(clsColors.menuType.SystemControlText)
						Else
							mUnitStat.lblPerCent.ForeColor = IIfCol(blnRateOk, gColors(clsColors.menuType.TrainStatActionRight), gColors(clsColors.menuType.TrainStatActionWrong))
						End If
						If shoPerc = 100 Then
							' The words follow the same four bands as the colours of style 1.
							mUnitStat.lblPerCent.Text = Ty("richtig§03522§")
                        ElseIf (Not gOptionsOpt.mblnRateLimitUse And shoPerc >= 80) Or blnRateOk Then 'Force only set to avoid ToolTips
                            mUnitStat.lblPerCent.Text = Ty("fast richtig§03523§")
						Else
                            mUnitStat.lblPerCent.Text = IIfStr(shoPerc >= 50, Ty("fehlerhaft§03524§"), Ty("falsch§03525§"))
						End If
                        mUnitStat.ResetPerCentToolTip(ToolTip1)
                        ToolTip1.SetToolTip(mUnitStat.lblPerCent, ToolTip1.GetToolTip(mUnitStat.lblPerCent) & ": " & CultStr(shoPerc) + "%") 'but not also make this sub dependent on mintrate...
                End Select
				
				' Hence mshoFate is 1 when the answer counts as (almost) right, by the same bands:
				' the rate limit reached, or 80 with no limit; -1 otherwise. SetTheFocus highlights
				' cmdRight or cmdWrong from it.
				mshoFate = IIfSho((Not gOptionsOpt.mblnRateLimitUse And shoPerc >= 80) Or blnRateOk, 1, -1)
				
			End If 'mblnPerCentActive
			
		Catch exception As System.Exception
			' Any error here is reported at high level instead of being ignored.
			ErrorMsg(genuErrorLevel.High, exception, "", "")
		End Try
	End Sub
	
	' Ändert auch Focus! Ganz allgemeines Change/KeyDown Event!
	Private Sub KeyCommand(ByVal e As System.Windows.Forms.KeyEventArgs, ByVal vblnKeyDown As Boolean)
		' Static, so it survives between calls; auto-repeated KeyDown events of a held record key
		' do not restart the recording, and the release stops it.
		Static blnKeyRecDown As Boolean
		Dim blnFocusOnActiveCmdAllowed As Boolean
		' Modifier flags live above the low 16 bits of KeyData, so integer division by 65536 gives
		' Shift 1, Ctrl 2, Alt 4, or sums such as Shift+Ctrl 3.
		Dim shoKeyShift As Short = e.KeyData \ 65536
		
		Try
			' The record key works as push-to-talk on both key down and key up, by feeding
			' synthetic left-button events to the record button's mouse handlers.
			If e.KeyCode = gOptionsOpt.mshoKey(clsOptionsOpt.menuKey.Rec) And shoKeyShift = gOptionsOpt.mshoKeyShift(clsOptionsOpt.menuKey.Rec) AndAlso IsClickable(cmdRecord) Then
				If vblnKeyDown And (Not blnKeyRecDown) Then
					blnKeyRecDown = True
					cmdRecord_MouseDown(cmdRecord, New System.Windows.Forms.MouseEventArgs(MouseButtons.Left, 0, 0, 0, 0))
				ElseIf Not vblnKeyDown Then
					cmdRecord_MouseUp(cmdRecord, New System.Windows.Forms.MouseEventArgs(MouseButtons.Left, 0, 0, 0, 0))
					blnKeyRecDown = False
				End If
                e.Handled = True
            End If
			
			If vblnKeyDown Then
				
				' Right, wrong and learned keys only act when the commands have focus and the
				' answer is visible or solving is skipped.
				blnFocusOnActiveCmdAllowed = mblnFocusOnCmds And (mblnAnswerVisible Or gOptionsOpt.mblnSolveOmit)
				Dim shoKey As Short
				' The configured keys 1 to 18 are scanned; the first key and modifier match is
				' handled and the scan ends.
				For shoKey = 1 To 18
					If e.KeyCode = gOptionsOpt.mshoKey(shoKey) And shoKeyShift = gOptionsOpt.mshoKeyShift(shoKey) Then
						Select Case shoKey
							Case clsOptionsOpt.menuKey.Solve
								' In Super training the solve key pauses or resumes instead of
								' solving, and the right, wrong and learned keys drive the Super
								' buttons.
								If meintExactTrainType = frmTraining.menuExactTrainType.Super Then
									If IsClickable(cmdSuperPauseResume) Then
                                        cmdSuperPauseResume_Click(cmdSuperPauseResume, New System.EventArgs)
                                        e.Handled = True
                                    End If
								Else
                                    If IsClickable(cmdSolve) Then
                                        cmdSolve_Click(cmdSolve, New System.EventArgs)
                                        e.Handled = True
                                    End If
								End If
							Case clsOptionsOpt.menuKey.Wrong
								If meintExactTrainType = frmTraining.menuExactTrainType.Super Then
									If IsClickable(cmdSuperWrong) Then
                                        cmdSuperWrong_Click(cmdSuperWrong, New System.EventArgs)
                                        e.Handled = True
                                    End If
                                ElseIf blnFocusOnActiveCmdAllowed And IsClickable(cmdWrong) Then
                                    cmdWrong_Click(cmdWrong, New System.EventArgs)
                                    e.Handled = True
                                End If
							Case clsOptionsOpt.menuKey.Right
								If meintExactTrainType = frmTraining.menuExactTrainType.Super Then
									If IsClickable(cmdSuperRight) Then
                                        cmdSuperRight_Click(cmdSuperRight, New System.EventArgs)
                                        e.Handled = True
                                    End If
                                ElseIf blnFocusOnActiveCmdAllowed And IsClickable(cmdRight) Then
                                    cmdRight_Click(cmdRight, New System.EventArgs)
                                    e.Handled = True
                                End If
							Case clsOptionsOpt.menuKey.Learned
								If meintExactTrainType = frmTraining.menuExactTrainType.Super Then
									If IsClickable(cmdSuperLearned) Then
                                        cmdSuperLearned_Click(cmdSuperLearned, New System.EventArgs)
                                        e.Handled = True
                                    End If
                                ElseIf blnFocusOnActiveCmdAllowed And IsClickable(cmdLearned) Then
                                    cmdLearned_Click(cmdLearned, New System.EventArgs)
                                    e.Handled = True
                                End If
							Case clsOptionsOpt.menuKey.Solve2
                                If IsClickable(cmdSolve2) Then
                                    cmdSolve2_Click(cmdSolve2, New System.EventArgs)
                                    e.Handled = True
                                End If
							Case clsOptionsOpt.menuKey.Wrong2
                                If blnFocusOnActiveCmdAllowed And IsClickable(cmdWrong2) Then
                                    cmdWrong2_Click(cmdWrong2, New System.EventArgs)
                                    e.Handled = True
                                End If
							Case clsOptionsOpt.menuKey.Right2
                                If blnFocusOnActiveCmdAllowed And IsClickable(cmdRight2) Then
                                    cmdRight2_Click(cmdRight2, New System.EventArgs)
                                    e.Handled = True
                                End If
							Case clsOptionsOpt.menuKey.Learned2
                                If blnFocusOnActiveCmdAllowed And IsClickable(cmdLearned2) Then
                                    cmdLearned2_Click(cmdLearned2, New System.EventArgs)
                                    e.Handled = True
                                End If
                            Case clsOptionsOpt.menuKey.AddInfo1st
                                If IsClickable(cmdAddInfo.Item(0)) Then
                                    cmdAddInfo_Click(cmdAddInfo.Item(0), New System.EventArgs)
                                    e.Handled = True
                                End If
                            Case clsOptionsOpt.menuKey.AddInfo2nd
                                If IsClickable(cmdAddInfo.Item(1)) Then
                                    cmdAddInfo_Click(cmdAddInfo.Item(1), New System.EventArgs)
                                    e.Handled = True
                                End If
                            Case clsOptionsOpt.menuKey.AddSent1st
                                If IsClickable(cmdAddSent.Item(0)) Then
                                    cmdAddSent_Click(cmdAddSent.Item(0), New System.EventArgs)
                                    e.Handled = True
                                End If
                            Case clsOptionsOpt.menuKey.AddSent2nd
                                If IsClickable(cmdAddSent.Item(1)) Then
                                    cmdAddSent_Click(cmdAddSent.Item(1), New System.EventArgs)
                                    e.Handled = True
                                End If
                            Case clsOptionsOpt.menuKey.AddInfo3rd
                                If IsClickable(cmdAddInfo.Item(2)) Then
                                    cmdAddInfo_Click(cmdAddInfo.Item(2), New System.EventArgs)
                                    e.Handled = True
                                End If
                            Case clsOptionsOpt.menuKey.AddInfo4th
                                If IsClickable(cmdAddInfo.Item(3)) Then
                                    cmdAddInfo_Click(cmdAddInfo.Item(3), New System.EventArgs)
                                    e.Handled = True
                                End If
                            Case clsOptionsOpt.menuKey.AddSent3rd
                                If IsClickable(cmdAddSent.Item(2)) Then
                                    cmdAddSent_Click(cmdAddSent.Item(2), New System.EventArgs)
                                    e.Handled = True
                                End If
                            Case clsOptionsOpt.menuKey.AddSent4th
                                If IsClickable(cmdAddSent.Item(3)) Then
                                    cmdAddSent_Click(cmdAddSent.Item(3), New System.EventArgs)
                                    e.Handled = True
                                End If
							' Rec is already handled above and BoxX does nothing here; a match
							' still ends the scan.
							Case clsOptionsOpt.menuKey.Rec
							Case clsOptionsOpt.menuKey.Replay
                                If IsClickable(cmdReplay) Then
                                    cmdReplay_Click(cmdReplay, New System.EventArgs)
                                    e.Handled = True
                                End If
							Case clsOptionsOpt.menuKey.BoxX
						End Select
						Exit For
					End If
                Next shoKey
                'tab box index move needs to know not to work in case of remaining commands...
                'then KeyPostView will handle remaining action, thus:
                If blnFocusOnActiveCmdAllowed Then
					' Shift with digit keys from 0 up to the box count + 1 sorts the item into
					' that box; with 5 boxes that covers 0 to 6, and Shift+3 gives PutIntoBox(3).
					If e.KeyCode >= Keys.D0 And e.KeyCode <= (Keys.D0 + 1 + mLearnSys.mintNBox) And e.Shift And Not e.Control And Not e.Alt Then
						PutIntoBox(CShort(e.KeyCode - 48)) 'ACHTUNG: VK_0 = $30! CShort wegen Welt-Zahlenformat
                        e.Handled = True
                    End If
                End If
				
				' Enter without modifiers is always marked handled, whether or not cmdSolve was
				' clickable.
				If e.KeyCode = Keys.Enter And Not e.Shift And Not e.Control And Not e.Alt Then
					If IsClickable(cmdSolve) Then cmdSolve_Click(cmdSolve, New System.EventArgs)
					If Not mblnFocusOnCmds And Not gUnitOpt.mshoLearnMode = 1 Then
					End If
                    e.Handled = True
                End If
				' Tab with fill-ins present cycles the focus between them; because Ctrl and Alt
				' are excluded, any nonzero shift state here is Shift, which goes backward.
				If e.KeyCode = Keys.Tab And Not e.Control And Not e.Alt And Not mVP(1).FillIns Is Nothing AndAlso mVP(1).FillIns.Count > 0 Then 
                    e.Handled = True
                    Dim udtNextActFill As clsFillIn
                    If shoKeyShift = 0 Then ' Neu: 02.02.04
						udtNextActFill = mVP(1).FillIns.NextFillIn(mActiveFillIn)
					Else
						udtNextActFill = mVP(1).FillIns.PreviousFillIn(mActiveFillIn)
					End If
					
					' Command focus is cleared first so FillInFocus can take over the keyboard
					' focus.
					SetCmdFocus(False)
					
					FillInFocus(udtNextActFill) 'Schaltet  focus um. Tab braucht deshalb hier nicht focusiert zu werden
				End If
				
			End If 'vblnKeyDown
			
        Catch exa As Exception
            ' Key errors are reported at high level.
            ErrorMsg(genuErrorLevel.High, exa, "", "")
		End Try
	End Sub
	
	''' <summary>
	''' Gives the keyboard focus to the commands or the input box and colours cmdRight and cmdWrong
	''' from mshoFate or mshoMajFate.
	''' </summary>
	Private Sub SetTheFocus(ByVal vblnResetCmds As Boolean) 'indep. shows but... - color and possilby text on screen.
		
		Dim shoCmdRightStyleOffset As Short
		Dim shoCmdWrongStyleOffset As Short
		Dim shoCmd2RightStyleOffset As Short
		Dim shoCmd2WrongStyleOffset As Short
		
		Dim colRight As System.Drawing.Color
		Dim colWrong As System.Drawing.Color
		
		Try
			' A hidden form is left alone, so focus calls cannot fail on invisible controls.
			If Not Me.Visible Then Exit Sub
			shoCmdRightStyleOffset = 0
			shoCmdWrongStyleOffset = 0
			shoCmd2RightStyleOffset = 0
			shoCmd2WrongStyleOffset = 0
			' With vblnResetCmds all offsets stay 0, so both buttons get the normal colour and the
			' focus is not moved.
			If Not vblnResetCmds Then 'cmdSolve
				If (mblnAnswerVisible) Then
					If Not IsNothing(mActiveFillIn) Then 
						' Oral training gives the commands focus but highlights neither button
						' from mshoFate.
						If (meintExactTrainType <> frmTraining.menuExactTrainType.Oral) Then
							If mshoFate = 1 Then
								shoCmdRightStyleOffset = 1
							Else
								shoCmdWrongStyleOffset = 1
							End If
						End If
						SetCmdFocus(True)
					ElseIf mshoMajFate <> 0 Then
						Select Case mshoMajFate
							Case -1
								shoCmd2WrongStyleOffset = 1
							Case 1
								shoCmd2RightStyleOffset = 1
						End Select
						SetCmdFocus(True)
					End If
					
				Else
					SecureSetFocus(rtfInput)
				End If
			End If
			' The offsets of both command sets feed the colours of cmdRight and cmdWrong; any
			' positive sum highlights.
			If (shoCmdRightStyleOffset + shoCmd2RightStyleOffset) = 0 Then
				colRight = gColors.Item(clsColors.menuType.SystemControlCmd)
			End If
			If (shoCmdRightStyleOffset + shoCmd2RightStyleOffset) > 0 Then
				colRight = gColors.Item(clsColors.menuType.SystemControlCmdHighlight)
			End If
			
			If (shoCmdWrongStyleOffset + shoCmd2WrongStyleOffset) = 0 Then
				colWrong = gColors.Item(clsColors.menuType.SystemControlCmd)
			End If
			If (shoCmdWrongStyleOffset + shoCmd2WrongStyleOffset) > 0 Then
				colWrong = gColors.Item(clsColors.menuType.SystemControlCmdHighlight)
			End If
			
			' Colours are only assigned when they change, which avoids needless repaints.
			If Not colRight.Equals(cmdRight.BackColor) Then cmdRight.BackColor = colRight
			If Not colWrong.Equals(cmdWrong.BackColor) Then cmdWrong.BackColor = colWrong
		Catch udtException As Exception
			
		End Try
		
	End Sub

    ''' <summary>
    ''' Enables the right, wrong and learned commands and pauses the question stopwatch, except in
    ''' Super training, where it keeps running.
    ''' </summary>
    Private Sub PauseStopWatchQ()
        EnableRightWrongLearned(True)
        If meintExactTrainType <> frmTraining.menuExactTrainType.Super Then
            mStopWatchQ.SWPause()
        End If
    End Sub
	
	Private Sub StartRecording()
		Try
			' Marks this recording as not started through HAPI.
			mblnLastRecByHAPI = False

            ' Any earlier recorder is disposed before a new one is created on the same temporary
            ' file, which each recording overwrites.
            If Not mWavRecording Is Nothing Then mWavRecording.Dispose()
            mWavRecording = New clsWavRecording(gUser.mstrPathDataTmp & "RecUnit.tmp", Nothing, 44100, 16, 1, clsWavRecording.menuTimerAction.None, clsWavRecording.menuAutoStopAction.None, clsWavRecording.menuOverflowAction.None)

            mWavRecording.StartRecording("", -1D)

        Catch exa As Exception
            ' The error message names the temporary file so a failed recording can be traced.
            ErrorMsg(genuErrorLevel.Medium, exa, gUser.mstrPathDataTmp & "RecUnit.tmp", Ty("Fehler bei der Aufnahme§03526§"))
        End Try
    End Sub
	
End Class
