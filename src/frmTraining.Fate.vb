Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class frmTraining
	Inherits System.Windows.Forms.Form
	
	'Bei MultipleChoice die BoxNr der aktiven Antwort.
	' Wenn ein SymbolPhr angeklickt wird, wenn man auf diese MC-Antwort klickt --> neuer Vok zur Abfr.

	'HotSpot bei MC.
	'Sagt, ob Precent oder Original
	'Genauerer Lerntyp
	'Kontrolle für VsbScroll. Wenn ein andere Text segewählt wurde.
	'Für übergabe in Progr. Pause
	'Für übergabe in Progr. Pause
	'Active Choice bei MC.
	
	Private Sub ToDo(ByVal vintIntoBox As Integer, ByVal vblnRSUnitNoMatch As Boolean, ByVal vblnAfterBreak As Boolean)
		Dim blnMis As Boolean
		Dim blnRepeat As Boolean
		Dim blnMove As Boolean
		Dim blnWrong As Boolean
		Dim blnPostPone As Boolean
		Dim intNumberWrong As Integer
		Dim intLeadingEntry, intDelay, intRecentEntry, intCurBox As Integer
		Dim intLin, intPos, intFillIn As Integer
		Dim intFirstPhrLin As Integer
		Dim intLearnedOldBox, intLearnedNewBox, intMoveOldBox, intMoveNewBox As Integer
		Dim intWrongOldBox, intWrongNewBox As Integer
		Dim objFillIn As clsFillIn
		Dim shoPerc As Short
		Dim sngDecrease, sngChangePoints, sngPointIncrease, sngPointDecrease As Single
		Dim sngRate As Single
        
		Dim strTotFate As String
		Dim strVocTask As String
		Dim strSentTask As String
		strVocTask = ""
		strSentTask = ""
		Dim dblFactor As Double
		
		Try 
			
			If vblnAfterBreak Then
			Else
				TimeAdd()
				If (gAbfs.Count + gUnitOpt.mintNPostPoned - gUnitOpt.mintAsked - gUnitOpt.mintNAbfSplit > 0 Or mToAsk.CountWithoutGaps > 5) And Not meintExactTrainType = menuExactTrainType.Super Then
					'Test,ob eine neue abf gestellt werden kann:
					If gOptionsOpt.mblnBreakOn And Now.Subtract(mdtmLastBreakDate).TotalSeconds > gOptionsOpt.msngBreakMin * 60 And Not vblnRSUnitNoMatch Then
						PauseBegin()
						'Für den Fall, dass Break für aktuelle Vok.
						mintToDoIntoBox = vintIntoBox
						mblnToDoRSUnitNoMatch = vblnRSUnitNoMatch
						
						gfrmFrame.ShowWithCmdGen(frmBreak, genuForm.Break)
						
						PauseEnd()
						picBox.Invalidate()
						modCommonControl.DoEvents(genuDoEventsReason.RefreshScreen)
						mdtmLastBreakDate = Now()
						' The arguments are parked in fields across the modal break and passed to
						' a recursive call with vblnAfterBreak True, which skips this break check;
						' the Exit Sub keeps the grading below from running twice.
						ToDo(mintToDoIntoBox, mblnToDoRSUnitNoMatch, True)
						
						Exit Sub
					End If
				End If
			End If
			
			'nur für eigentlich zum Wissen gestellte aufgaben:
			blnMis = (mAbfCur.mintBox < 0)
			'nur für eigentlich zum Beherrschern gestellte aufgaben:
			blnPostPone = (vintIntoBox = 0)
			
			' blnMis must be read from the sign before Abs removes it; a negative stored box marks
			' an entry first asked only to be known.
			mAbfCur.mintBox = Math.Abs(mAbfCur.mintBox)
			If mAbfCur.mintBox > mLearnSys.mintNBox Then
				mAbfCur.mintBox = mAbfCur.mintBox
			End If
			intCurBox = MinMaxInt(mAbfCur.mintBox, 1, mLearnSys.mintNBox)
			
			If vblnRSUnitNoMatch Then
				vintIntoBox = mLearnSys.mintNBox + 1
				intDelay = 0
			Else
				If vintIntoBox < 0 Then
					intDelay = -1
				Else
					' The first matching Case wins, so if RBox and WBox give the same box, the
					' right-answer delay is used. Int drops the fraction before CInt, so 3.7
					' becomes 3 rather than being rounded to 4.
					Select Case vintIntoBox
						Case 0
							intDelay = 0
						Case mLearnSys.mintNBox + 1
							intDelay = 0
						Case mLearnSys.RBox(intCurBox)
							intDelay = CInt(mLearnSys.RDelay(intCurBox))
						Case mLearnSys.WBox(intCurBox, gOptionsOpt.mblnMisThrowBack)
							intDelay = CInt(mLearnSys.WDelay(intCurBox, gOptionsOpt.mblnMisThrowBack))
						Case Is <= intCurBox
							intDelay = CInt(Int(mLearnSys.PassiveWDelay(vintIntoBox)))
						Case Else
							intDelay = CInt(Int(mLearnSys.PassiveRDelay(vintIntoBox)))
					End Select
				End If
				CalcTMFate(blnPostPone)
				' Without split fates, a negative target collapses to one box by the majority
				' fate: 2 learned, 1 right, -1 wrong. Any other majority value keeps intDelay at
				' -1, so the entry is not rescheduled below.
				If vintIntoBox < 0 And Not gOptionsOpt.mblnSplitFate Then
					'Wobei vintInto immer noch fälls faletype split dann negativ ist.
					Select Case mshoMajFate
						Case 2
							vintIntoBox = mLearnSys.mintNBox + 1
							intDelay = 0
						Case 1
							vintIntoBox = mLearnSys.RBox(intCurBox)
							intDelay = IIfInt(vintIntoBox <= mLearnSys.mintNBox, CInt(mLearnSys.RDelay(intCurBox)), 0)
						Case -1
							vintIntoBox = mLearnSys.WBox(intCurBox, gOptionsOpt.mblnMisThrowBack)
							intDelay = IIfInt(vintIntoBox <= mLearnSys.mintNBox, CInt(mLearnSys.WDelay(intCurBox, gOptionsOpt.mblnMisThrowBack)), 0)
					End Select
					vintIntoBox = MinMaxInt(vintIntoBox, 1, mLearnSys.mintNBox + 1)
				End If
			End If
            
			' A whole-entry target is classed by range: 1..intCurBox is wrong, intCurBox+1..NBox
			' is a move, and NBox+1 is learned. A target of 0 (postpone) sets none of the three.
			If vintIntoBox >= 0 Then
				blnWrong = vintIntoBox > 0 And vintIntoBox <= intCurBox
				blnMove = vintIntoBox < mLearnSys.mintNBox + 1 And vintIntoBox > intCurBox
				blnRepeat = vintIntoBox = mLearnSys.mintNBox + 1
			Else
				'DOKU Test: gblnInputTMOn = TRUE wenn inputbox versagt und nur
				'            eine copie erzeugt.
				strTotFate = ""
				intFirstPhrLin = -1
				For intLin = 0 To mVP(1).VEntry.mintNVLin - 1
					If intFirstPhrLin = -1 And mVP(1).VEntry.LinIsPhr(intLin) Then
						intFirstPhrLin = intLin
					End If
					Select Case mVP(1).VEntry.mVLin(intLin).Type
						Case clsVLin.menuType.Comment, clsVLin.menuType.GeneralComment
						Case Else
							'A bis Z oder leer durch ... und bei phr: keine leeren Zeilen.
							strTotFate = strTotFate & Mid(mstrTMFate, intLin + 1, 1)
					End Select
				Next 
				If intFirstPhrLin >= 0 Then
					strVocTask = Strings.Left(strTotFate, intFirstPhrLin + 1 - 1)
					strSentTask = Mid(strTotFate, intFirstPhrLin + 1)
				Else
					strVocTask = strTotFate
					strSentTask = ""
				End If
				' Pads with spaces, then cuts to the exact matrix length. For example, a 4-char
				' matrix turns "rw" into "rw  " and cuts "rwlr r" to "rwlr".
				strVocTask = Strings.Left(strVocTask & New String(" "c, Len(mAbfCur.mstrQVocMx)), Len(mAbfCur.mstrQVocMx))
				strSentTask = Strings.Left(strSentTask & New String(" "c, Len(mAbfCur.mstrQSentMx)), Len(mAbfCur.mstrQSentMx))
				If strVocTask <> "" Then
					' Only positions whose matrix char is "3" keep their fate letter; all others
					' become blanks.
					For intPos = 1 To Len(mAbfCur.mstrQVocMx)
						If Mid(mAbfCur.mstrQVocMx, intPos, 1) <> "3" Then
							Mid(strVocTask, intPos, 1) = " "
						End If
					Next 
				End If
				If strSentTask <> "" Then
					For intPos = 1 To Len(mAbfCur.mstrQSentMx)
						If Mid(mAbfCur.mstrQSentMx, intPos, 1) <> "3" Then
							Mid(strSentTask, intPos, 1) = " "
						End If
					Next 
				End If
				
				strTotFate = strVocTask & strSentTask
				'nur die neue offene aufgabe muss weiter beachtet werden,(wenn 2. task mit phrase, nur die erste phrase wird
				'zunächst erhalten bleiben.).
				If mLearnSys.RBox(intCurBox) = (mLearnSys.mintNBox + 1) Then
					strTotFate = SReplace(strTotFate, "r", "l")
					strVocTask = SReplace(strVocTask, "r", "l")
					strSentTask = SReplace(strSentTask, "r", "l")
				End If
				If mLearnSys.WBox(intCurBox, gOptionsOpt.mblnMisThrowBack) = (mLearnSys.mintNBox + 1) Then
					strTotFate = SReplace(strTotFate, "w", "l")
					strVocTask = SReplace(strVocTask, "w", "l")
					strSentTask = SReplace(strSentTask, "w", "l")
				End If
				' The letters w, r and l set these flags independently, so one answer can be
				' wrong, moved and learned at once.
				blnWrong = InStr(strTotFate, "w") > 0
				blnMove = InStr(strTotFate, "r") > 0
				blnRepeat = InStr(strTotFate, "l") > 0
			End If
			
			sngPointIncrease = 0
			sngPointDecrease = 0
			sngChangePoints = 0
			If Not vblnRSUnitNoMatch AndAlso mVP(1).FillIns.Count > 0 Then
				For intFillIn = 1 To mVP(1).FillIns.Count
					objFillIn = mVP(1).FillIns.FillIn(intFillIn)
					If objFillIn.IsTypeView Then
					Else
						mAbfCur.mintTry += 1
						Select Case objFillIn.mshoFate
							Case 1
								If gOptionsOpt.mblnSysChange And intCurBox > 0 Then
									mLearnSys.MakeMoreDiffiCult(intCurBox, gOptionsOpt.mblnMisThrowBack, gOptionsOpt.dblFactorRight)
								End If
								If (objFillIn.meintType = clsFillIn.menuType.Input Or objFillIn.meintType = clsFillIn.menuType.Translation) And Not meintExactTrainType = menuExactTrainType.Oral And Not meintExactTrainType = menuExactTrainType.Super Then
									' An mshoPerc below 0 becomes the marker 101, meaning no
									' percent was given. Mode 0 then scores full for right and
									' zero for wrong, mode 1 ignores percent, and mode 2 scores
									' zero.
									shoPerc = IIfSho(objFillIn.mshoPerc < 0, 101, objFillIn.mshoPerc)
									Select Case gOptionsOpt.mshoAbfMisMode
										Case 0
											'STANDART< PERCENT
											sngRate = IIfSng(shoPerc = 101, 100, MinMaxSng(shoPerc, 0, 100))
										Case 1
											sngRate = 100
										Case 2
											sngRate = IIfSng(shoPerc = 101, 0, MinMaxSng(shoPerc, 0, 100))
									End Select
									' Example: PassiveRDelay 15 and rate 80 give (10 + 3) * 0.8 =
									' 10.4 points and 20 added to mintMis; the delay bonus is
									' capped at 5.
									sngPointIncrease += (10 + MinMaxSng(mLearnSys.PassiveRDelay(intCurBox) / 5, 0, 5)) * (sngRate / 100)
									mAbfCur.mintMis += 100 - CInt(sngRate)
								Else
									sngPointIncrease += 7 + MinMaxSng(mLearnSys.PassiveRDelay(intCurBox) / 5, 0, 5)
								End If
								If intCurBox = mLearnSys.mintNBox Then
									'EXTRA An Wiederholungsvok denken.
									sngPointIncrease += 3
								End If
							Case -1
								' A wrong fill-in on a Mis entry counts only if mshoMisCountFirst
								' is above 0; the value 2 halves its weight.
								If Not blnMis Or gOptionsOpt.mshoMisCountFirst > 0 Then
									If gOptionsOpt.mblnSysChange And intCurBox > 0 Then
										dblFactor = gOptionsOpt.dblFactorWrong
										If blnMis And gOptionsOpt.mshoMisCountFirst = 2 Then
											' With mshoMisCountFirst 2, a factor of 4 is softened
											' to 2.
											dblFactor = Math.Sqrt(dblFactor)
										End If
										mLearnSys.MakeLessDiffiCult(intCurBox, gOptionsOpt.mblnMisThrowBack, dblFactor)
									End If
									If (objFillIn.meintType = clsFillIn.menuType.Input Or objFillIn.meintType = clsFillIn.menuType.Translation) And Not meintExactTrainType = menuExactTrainType.Oral And Not meintExactTrainType = menuExactTrainType.Super Then
										shoPerc = IIfSho(objFillIn.mshoPerc < 0, 101, objFillIn.mshoPerc)
										Select Case gOptionsOpt.mshoAbfMisMode
											Case 0
												'STANDART< PERCENT
												sngRate = IIfSng(shoPerc = 101, 0, MinMaxSng(shoPerc, 0, 100))
											Case 1
												sngRate = 0
											Case 2
												sngRate = IIfSng(shoPerc = 101, 0, MinMaxSng(shoPerc, 0, 100))
										End Select
										
										sngDecrease = 5 * ((100 - sngRate) / 100)
										intNumberWrong = 100 - CInt(sngRate)
									Else
										sngDecrease = 5
										intNumberWrong = 100
										'DOKU: Zahl wird gr. wenn höheres tippen. '
										If vintIntoBox < Math.Abs(intCurBox) Then
											' Counts 100 per box dropped: going from box 4 into
											' box 2 gives 200, plus 100 more when mblnMisExtra is
											' set and the box is above 1.
											intNumberWrong = 100 * (Math.Abs(intCurBox) - vintIntoBox)
										End If
										If gOptionsOpt.mblnMisExtra And Math.Abs(intCurBox) > 1 Then
											intNumberWrong = intNumberWrong + 100
										End If
									End If
									If blnMis And gOptionsOpt.mshoMisCountFirst = 2 Then
										sngDecrease = sngDecrease / 2
										intNumberWrong = intNumberWrong \ 2
									End If
									sngPointDecrease += sngDecrease
									mAbfCur.mintMis += intNumberWrong
								End If
							Case 2
								If (objFillIn.meintType = clsFillIn.menuType.Input Or objFillIn.meintType = clsFillIn.menuType.Translation) And Not meintExactTrainType = menuExactTrainType.Oral And Not meintExactTrainType = menuExactTrainType.Super Then
									shoPerc = IIfSho(objFillIn.mshoPerc < 0, 101, objFillIn.mshoPerc)
									Select Case gOptionsOpt.mshoAbfMisMode
										Case 0
											'STANDART< PERCENT
											sngRate = IIfSng(shoPerc = 101, 100, MinMaxSng(shoPerc, 0, 100))
										Case 1
											sngRate = 100
										Case 2
											sngRate = IIfSng(shoPerc = 101, 0, MinMaxSng(shoPerc, 0, 100))
									End Select
									
									sngChangePoints += (10 + MinMaxSng(mLearnSys.PassiveRDelay(intCurBox) / 5, 0, 5)) * (MinMaxSng(sngRate, 0, 100) / 100)
									mAbfCur.mintMis += 100 - CInt(sngRate)
									
								Else
									sngChangePoints += 10 + MinMaxSng(mLearnSys.PassiveRDelay(intCurBox) / 5, 0, 5)
								End If
						End Select
					End If
				Next
			Else
				' With no graded fill-ins, or on a forced learned, the whole answer still counts
				' as one try.
				mAbfCur.mintTry += 1 ' AUTO .mintTry am 7.7.96 eingesetzt.
			End If
			'bis hierher alles auswerten.
			'changes immer im bezug auf gUnit
			' gVocCount(0)   = plusacquired + curtot
			' gVOcCount(Learnsys.nbox+1) = minus?acqured
			'E.g.1:
			'Total = 20, 5 VOk rutschen nach 1 (1-3) es wird vor jedem Vok gejumpt zu aktueller  1    5
			'   neue Ok kommt dazu
			'   total wird neu gemacht.
			'   Wdv.
			'E.g. 2 Total = 20 und alle bisher 3 springen zu 4. 7 Vok springen immer direkt
			'von 1-4, erst jump von 1-... dan wieder jump von ...-4, und total 20--> 20-7+7.
			' Gleiches Voklume.
			intLeadingEntry = mToAsk.LeadingEntry
			
			' Box 0 shows the entries still pending and box NBox+1 shows learned ones; both are
			' recomputed from gUnitOpt after every change.
			mGraphStateLearn.mintVocCount(0) = gAbfs.Count + gUnitOpt.mintNPostPoned - gUnitOpt.mintAsked - gUnitOpt.mintNAbfSplit
			mGraphStateLearn.mintVocCount(mLearnSys.mintNBox + 1) = gUnitOpt.mintLearned
			
			If vintIntoBox >= 0 Then
				If Not vblnRSUnitNoMatch Then
					GraphJumpCall(intCurBox, vintIntoBox, False)
				End If
				'Reduce Box
				With mGraphStateLearn
					'UPGRADE_WARNING: Das Untergrenze des Arrays .mintVocCount ändert sich von 1 auf 0. Klicken Sie für weitere Informationen: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0F1C9BE9-D3E2-4FAD-BBD4-D29CD68E6DB4"'
					.mintVocCount(intCurBox) = .mintVocCount(intCurBox) - 1
					Select Case vintIntoBox
						Case 0
							' Postponed entries are appended as "/"-terminated items, and the
							' pending count is refreshed at once.
							gUnitOpt.mstrPostPone = gUnitOpt.mstrPostPone & DataStr(intLeadingEntry) & "/"
							gUnitOpt.mintNPostPoned = gUnitOpt.mintNPostPoned + 1
							mGraphStateLearn.mintVocCount(0) = gAbfs.Count + gUnitOpt.mintNPostPoned - gUnitOpt.mintAsked - gUnitOpt.mintNAbfSplit
						Case mLearnSys.mintNBox + 1
							gUnitOpt.mintLearned = gUnitOpt.mintLearned + 1
							mGraphStateLearn.mintVocCount(mLearnSys.mintNBox + 1) = gUnitOpt.mintLearned
						Case Else
							.mintVocCount(vintIntoBox) = .mintVocCount(vintIntoBox) + 1
					End Select
					
					' Learn Change end
				End With
				picBox.Invalidate()
				'Punkte:
				If gUnitOpt.meintTrainType <> genuTT.Super Then
					' On this path points change only outside Super training; the split path below
					' applies them in every train type.
					gUnitOpt.mintPoints = gUnitOpt.mintPoints + CInt(sngPointIncrease + sngChangePoints - sngPointDecrease)
				End If
				
				'Bei wissen bleibt gAsked ja gleich sonst erhöhen
				
				mUnitStat.ShowPoints(gUnitOpt.mintPoints)
				'AUF DEM LAUFENDEN BLEIBEN WEGEN FLIEGENDER FENSTER
				If intDelay > 0 Then
					intRecentEntry = intLeadingEntry
					mToAsk.DelayEntry(1, intDelay, intRecentEntry, gUnitOpt.meintTrainType)
				End If
				'die doku
				gAbfs.mAbf(intLeadingEntry).mintBox = vintIntoBox
			Else
				intWrongOldBox = 0
				intWrongNewBox = 0
				If blnWrong Then
					'einfügen hierein
					If blnMove Or blnRepeat Then
						' The wrong part gets its own entry only when other parts move or are
						' learned; the new entry is taken to be the last one in gAbfs.
						gAbfs.Split(gUnitOpt, intLeadingEntry, strVocTask, strSentTask, "w"c)
						intRecentEntry = gAbfs.Count
					Else
						intRecentEntry = intLeadingEntry
					End If
					'schreiben einfügen
					If intCurBox > 1 And Not mLearnSys.BoxRWLearned(intCurBox) Then
						gAbfs.mAbf(intRecentEntry).mintBox = mLearnSys.WBox(intCurBox, gOptionsOpt.mblnMisThrowBack)
					End If
					intDelay = CInt(Int(mLearnSys.WDelay(intCurBox, gOptionsOpt.mblnMisThrowBack)))
					mToAsk.DelayEntry(1, intDelay, intRecentEntry, gUnitOpt.meintTrainType)
					
					If mLearnSys.WDelay(intCurBox, gOptionsOpt.mblnMisThrowBack) > 0 Then
						intWrongOldBox = intCurBox
						intWrongNewBox = mLearnSys.WBox(intCurBox, gOptionsOpt.mblnMisThrowBack)
						
					End If
				End If
				
				intMoveOldBox = 0
				intMoveNewBox = 0
				If blnMove Then
					If blnRepeat Then
						gAbfs.Split(gUnitOpt, intLeadingEntry, strVocTask, strSentTask, "r"c)
						intRecentEntry = gAbfs.Count
					Else
						intRecentEntry = intLeadingEntry
					End If
					gAbfs.mAbf(intRecentEntry).mintBox = mLearnSys.RBox(intCurBox)
					intDelay = CInt(Int(mLearnSys.RDelay(intCurBox)))
					mToAsk.DelayEntry(1, intDelay, intRecentEntry, gUnitOpt.meintTrainType)
					intMoveOldBox = intCurBox
					intMoveNewBox = mLearnSys.RBox(intCurBox)
				End If
				
				intLearnedOldBox = 0
				intLearnedNewBox = 0
				If blnRepeat Then
					gAbfs.mAbf(intLeadingEntry).mintBox = mLearnSys.mintNBox + 1
					gUnitOpt.mintLearned = gUnitOpt.mintLearned + 1
					intLearnedOldBox = intCurBox
					intLearnedNewBox = mLearnSys.mintNBox + 1
				End If
				
				
				' Jumps run in the order wrong, move, learned, with each point change shown
				' between them. The third argument tells whether another jump follows.
				If intWrongOldBox > 0 And Not intWrongOldBox = intWrongNewBox Then
					GraphJumpCall(intWrongOldBox, intWrongNewBox, intMoveOldBox > 0 Or intLearnedOldBox > 0)
					With mGraphStateLearn
						'UPGRADE_WARNING: Untergrenze von .mintVocCount hat sich geändert von 1 zu 0. Klicken Sie für weitere Informationen: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0F1C9BE9-D3E2-4FAD-BBD4-D29CD68E6DB4"'
						.mintVocCount(intWrongNewBox) = .mintVocCount(intWrongNewBox) + 1
					End With
				End If
				
				gUnitOpt.mintPoints = gUnitOpt.mintPoints - CInt(sngPointDecrease)
				mUnitStat.ShowPoints(gUnitOpt.mintPoints)
				
				If intMoveOldBox > 0 And Not intMoveOldBox = intMoveNewBox Then
					GraphJumpCall(intMoveOldBox, intMoveNewBox, (intLearnedOldBox > 0))
					With mGraphStateLearn
						'UPGRADE_WARNING: Untergrenze von .mintVocCount hat sich geändert von 1 zu 0. Klicken Sie für weitere Informationen: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0F1C9BE9-D3E2-4FAD-BBD4-D29CD68E6DB4"'
						.mintVocCount(intMoveNewBox) = .mintVocCount(intMoveNewBox) + 1
					End With
				End If
				
				gUnitOpt.mintPoints = gUnitOpt.mintPoints + CInt(sngPointIncrease)
				mUnitStat.ShowPoints(gUnitOpt.mintPoints)
				
				If intLearnedOldBox > 0 And Not intLearnedOldBox = intLearnedNewBox Then
					GraphJumpCall(intLearnedOldBox, intLearnedNewBox, False)
					With mGraphStateLearn
						'UPGRADE_WARNING: Untergrenze von .mintVocCount hat sich geändert von 1 zu 0. Klicken Sie für weitere Informationen: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0F1C9BE9-D3E2-4FAD-BBD4-D29CD68E6DB4"'
						.mintVocCount(intLearnedNewBox) = .mintVocCount(intLearnedNewBox) + 1
					End With
				End If
				
				gUnitOpt.mintPoints = gUnitOpt.mintPoints + CInt(sngChangePoints)
				mUnitStat.ShowPoints(gUnitOpt.mintPoints)
				
				' The current box loses a count only when no part of the entry stays in it. Only
				' the wrong target can equal intCurBox.
				If Not intMoveNewBox = intCurBox And Not intWrongNewBox = intCurBox And Not intLearnedNewBox = intCurBox Then
					With mGraphStateLearn
						'UPGRADE_WARNING: Untergrenze von .mintVocCount hat sich geändert von 1 zu 0. Klicken Sie für weitere Informationen: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0F1C9BE9-D3E2-4FAD-BBD4-D29CD68E6DB4"'
						.mintVocCount(intCurBox) = .mintVocCount(intCurBox) - 1
					End With
				End If
			End If
			
			
			'wenn timegrow in showabf gleichgesetzt dann ist's rw oder l.
			'wenn timegrow abgeändert dann ist es w.
			'rLDelay NICHT vergleichsweise.
			'Folgedelay wird in init geschrieben. Aber richtig muss noch Box dann nrichtig eingetragen werden.
			mGraphStateLearn.mintVocCount(0) = gAbfs.Count + gUnitOpt.mintNPostPoned - gUnitOpt.mintAsked - gUnitOpt.mintNAbfSplit
			mGraphStateLearn.mintVocCount(mLearnSys.mintNBox + 1) = gUnitOpt.mintLearned
			
			
			picBox.Invalidate()
			
			mUnitStat.ShowPoints(gUnitOpt.mintPoints)
			SetTheFocus(True)
			EnableRightWrongLearned(gOptionsOpt.mblnSolveOmit)
			
			'scroll bar soll, nachdem weitergelaufen wurde wieder von vorne anfangen...
			'erst wieder unsichtbar machen, wenn neue aktueller sichtbare Scrollbars gerade angelickt wurden, d.h. 'neue
			'calculate work ist erst geschehen, dadurch auch auf assd... &
			'erst wenn texte reinlaufen mblnTextClear(MC?) = false
			'wg. löschen...
			If meintExactTrainType = menuExactTrainType.Super And gUnitOpt.msngSuperTime(3) > 0 And Not vblnRSUnitNoMatch Then
				'War früher obenNoModifyGue
				If gUnitOpt.mblnSuperKeepQu Then
					PrintVoc(genuCT.QU, False, True)
				End If
				If mblnTransTask Then
					PrintVoc(genuCT.AN, False, True)
				End If
			End If
			
			' Held above its prior value while the scroll bars are reset; keep the increment and
			' decrement paired.
			mintChangingVsb = mintChangingVsb + 1
			mblnPicTextClear(mshoPicAN) = True
			picText(mshoPicAN).Invalidate()
			
			vsbText(mshoPicAN).Visible = False
			vsbText(mshoPicAN).Value = 0
			If meintExactTrainType = menuExactTrainType.Super Then
				mblnPicTextClear(mshoPicQU) = True
				picText(mshoPicQU).Invalidate()
				vsbText(mshoPicQU).Visible = False
				vsbText(mshoPicQU).Value = 0
			End If
			mblnPicTextClear(mshoPicMC) = True
			picText(mshoPicMC).Invalidate()
			vsbText(mshoPicMC).Visible = False
			vsbText(mshoPicMC).Value = 0
			mblnPicTextClear(mshoPicHAPI) = True
			picText(mshoPicHAPI).Invalidate()
			
			mintChangingVsb = mintChangingVsb - 1 'end change.
			
			Me.Refresh()
			' The fate fields are cleared here so the next question starts without stale fates.
			mshoMajFate = 0
			mstrTMFate = ""
			mshoFate = 0
			' The input box stays visible only while it sits at its translation position.
			If Not rtfInput.Left = mintRtfTransL_Px Or Not rtfInput.Top = mintRtfTransT_Px Then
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
			
			mGraphStateLearn.mintHighlightBox = 0
			picBox.Invalidate()
			
			
			' Must follow the rescheduling and splitting above, which all use intLeadingEntry.
			mToAsk.RemoveLeadingEntry()
			
			
			' In Super training the next question is not requested from here.
			If meintExactTrainType <> menuExactTrainType.Super Then
				AskNextVoc()
			End If
			Exit Sub
			
		Catch ex As Exception
			' Changes made before the failure to boxes, points and counts stay in place.
			modMain.ErrorMsg(genuErrorLevel.High, ex, "", "")

		End Try
	End Sub
	
	'AVI ,BMP Graphik etc. abfangen
	Private Sub picText_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picText.MouseDown
		'DOKU:  Wenn bei Kampfuntermalung Typ gewählt --> view neu initialisieren und
		
		
		Dim koshoCheckFor As clsMedia.menuCheckFor
		Dim eintCT As genuCT
		Dim shoIndex As Short = picText.GetIndex(CType(eventSender, System.Windows.Forms.PictureBox))
		Try 
			'Cleaning mouse down on gap. Fehlfunktion..(geht leider nach vbmsg oder manchmal (?))
			mblnMouseDownWasOnGap = False
			mintMouseDownActivatedMChoice = 0
			eintCT = meintCTOfPic(shoIndex)
			If shoIndex > 3 Then Exit Sub
			Dim loXp_px As Integer = eventArgs.X - mintInsetX_Px(shoIndex)
			' Converts to content coordinates; for example, a click at Y 40 with scroll top 100
			' and inset 5 gives 135.
			Dim loYp_px As Integer = eventArgs.Y + mVP(eintCT).mintCurTop - mintInsetY_Px(shoIndex)
			
			'Vocab is empty:     ->used in static info.
			If mVP(eintCT).mintNPrin = 0 Then Exit Sub
			' For multiple choice only the gap hotspots are checked, and no media.
			If eintCT = genuCT.MC Then
				'muss zuerst nach Symbol suchen.
				PicTextMouseDownCheckGaps(eintCT, loXp_px, loYp_px)
				Exit Sub
			End If
			
			'Problem: Nur den richtigene Symbol-Hotspot einschalten, wenn Bild nicht grade verschwunden wird.
			
			Dim i As Integer
			'(ohne MC) wenn Picture verschwunden then exit sub
			If mblnPicTextClear(shoIndex) Then Exit Sub
			'eine Mischung von Sym und Phr.
			For i = 1 To 2
				Select Case i
					Case 1 : koshoCheckFor = clsMedia.menuCheckFor.Symbol
					Case 2 : koshoCheckFor = clsMedia.menuCheckFor.Text
				End Select
				Dim eintResult As clsMedia.menuResult
				eintResult = clsMedia.PlayMediaOrInfo(gVF, mVP(eintCT), HalfOfCT(eintCT).mshoLang, loXp_px, loYp_px, eventArgs.Button, koshoCheckFor, Me)
				Select Case eintResult
					Case clsMedia.menuResult.MediaPlayed 'and bei sonst aufrufen: Media found that was played...
						Exit Sub
					Case clsMedia.menuResult.SymbolInf
						SuperPause()
						CalcVP(eintCT, True, -1, True)
						Exit Sub
					Case clsMedia.menuResult.SymbolPhr
						If eintCT = genuCT.QU Then
							cmdAddSent_Click(mControlBlock.cmdAddSentQ1(), New System.EventArgs())
						Else
							cmdAddSent_Click(mControlBlock.cmdAddSentA1(), New System.EventArgs())
						End If
						Exit Sub
				End Select
				If i = 1 Then PicTextMouseDownCheckGaps(eintCT, loXp_px, loYp_px)
			Next

		Catch ex As Exception

		End Try

	End Sub

	'UPGRADE_WARNING: Durch den Argumenttyp 'ByVal' geändert. Weitere Informationen: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36D-6DEF4AA7BD99"'
	Private Sub PicTextMouseDownCheckGaps(ByVal veintCT As genuCT, ByVal vintXp_px As Integer, ByVal vintYp_px As Integer)
		If veintCT = genuCT.MC Then
			'  DOKU: Ohla, Möglichkeit eines absturz, wenn Scrollen erlaubt ist.
			'        (Wenn bei langer Zeile immermal Zeile nicht angezeigt... ist mit Scroll gelöst.)
			'  Scrollen bei Gaptexten:
			'           problem das doch so kompliziert,(iwiefern? 14.9.00)
			'           aber man kann beim Mauslos lassen auch schließen.
			If IsNothing(mActiveFillIn) Then Exit Sub
			' In the choice area, presses count only while a multiple or large choice fill-in is
			' active.
			If Not mActiveFillIn.meintType = clsFillIn.menuType.MultipleChoice And Not mActiveFillIn.meintType = clsFillIn.menuType.LargeChoice Then
				Exit Sub
			End If
		End If
		
		If mVP(veintCT).mintNPrinGap <= 0 Then Exit Sub
		
		Dim i As Integer 'control var.
		'Lösung: loHotSpot(gCT) soll nur angeschaltet sein, wenn text auch real da ist.
		'                  D.h. mach VisibleLast negativ beim Löschen und dann hot-spot
		'                  nur wenn nicht negativ. --> das machen wir: mintVisibleLast
		'                  wird in drawvoc ins Negative gecheckt, wenn Vok gelöscht
		'                  wird.
		Dim objHotSpot As clsPrinGap
		For i = 1 To mVP(veintCT).mintNPrinGap
			objHotSpot = mVP(veintCT).mPrinGap(i)
			' The first hotspot containing the point wins.
			If objHotSpot.Contains(vintXp_px, vintYp_px) Then
				Select Case veintCT
					'DOKU: UND HOTSPOTTEXT GESCHAFFT. 17.2.97 / else wurde vorher hingeschrieben.(End)
					Case genuCT.HAPI 'neuer begin 1.7.06
                       
					Case genuCT.QU, genuCT.AN
						If objHotSpot.mintFillIn > 0 Then
							mblnMouseDownWasOnGap = True
							' Gap indices always refer to the fill-ins of mVP(1).
							FillInFocus(mVP(1).FillIns.FillIn(objHotSpot.mintFillIn))
							Exit Sub
						End If
					Case genuCT.MC
						mintActiveMChoice = objHotSpot.mintFillIn 'DOKU hier nur assd.intDragGapX_px...!
						' The offset from the gap mark is kept so that dragging can keep the grab
						' point under the mouse.
						mintDragGapX_Px = vintXp_px - objHotSpot.mintXPosMark
						mintDragGapY_Px = vintYp_px - objHotSpot.mintYPos
						mblnDraggedToQ = False
						PrintVoc(genuCT.MC, False, False)
						picText(mshoPicMC).Invalidate()
						' Records that this press activated the choice, apart from
						' mintActiveMChoice.
						mintMouseDownActivatedMChoice = mintActiveMChoice
						Exit Sub
				End Select
			End If
		Next
	End Sub
End Class
