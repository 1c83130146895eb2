' Turns layout, mouse, button and list events of the crossword form into cursor, fix-point and
' highlight changes on the grid, and keeps the four direction text panels in step with them. Most
' handlers first check mblnCalculating and set it while they work, so overlapping events are
' dropped; the two word-list handlers use mblnChanging the same way. Each path updates mState and
' then calls ShowPosition, which finds the words through the cursor, chooses the current
' direction, repaints only the cells whose highlight changed, rebuilds changed text panels, may
' play media and refreshes the words-left labels. In search training, choosing a list entry while
' a cursor-to-fix-point span is marked places that word. MakeHalf builds the question or answer
' data for one word from its vocabulary row.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend Class frmCrossword
	Inherits System.Windows.Forms.Form
	
	'Q or A clear requested (including layout change):
	
    Private Sub frmCrossword_Layout(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout
        ' Layout passes before initialisation has finished, or while the form is hidden, are
        ' ignored, so MoveElements only runs on a built, shown form.
        If mblnInitializeDone = False Then Exit Sub
        If Me.Visible = False Then Exit Sub

        ' Only layout passes that LayoutAffectsControl reports as concerning the form itself get
        ' past this point.
        If LayoutAffectsControl(e, Me) = False Then Exit Sub

        ' A window in normal state is switched to maximized, and MoveElements is skipped for this
        ' pass.
        If Me.WindowState = FormWindowState.Normal Then
            Me.WindowState = FormWindowState.Maximized
            Exit Sub
        End If

        ' When minimized, or when either client dimension is below Pix(33), elements are not
        ' moved.
        If Me.WindowState = FormWindowState.Minimized Or _
            Me.ClientRectangle.Width < Pix(33) Or Me.ClientRectangle.Height < Pix(33) Then
            Exit Sub
        End If

        MoveElements()
    End Sub
	
    Private Sub picCrossword_Layout(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles picCrossword.Layout
        If mblnInitializeDone = False Then Exit Sub
        If Me.Visible = False Then Exit Sub

        ' Only layout passes that LayoutAffectsControl reports as concerning the grid picture box
        ' go on to the recalculation.
        If LayoutAffectsControl(e, picCrossword) = False Then Exit Sub

        ' mblnCalculating stays set during the recalculation, so mouse and button handlers that
        ' check it drop their events until it is done.
        If picCrossword.Visible = True And mblnCalculating = False Then
            mblnCalculating = True
            MousePointerHourglass()
            ' Display geometry is recalculated for the field at the picture box's current client
            ' size.
            Call mDisplay.Calc(mField, picCrossword.ClientRectangle.Width, picCrossword.ClientRectangle.Height)
            picCrossword.Invalidate()
            Dim d As Short
            ' Zeroing mintDispText for all four directions makes the next ShowPosition treat any
            ' panel that has a word through the cursor as stale, so the panel is rebuilt.
            For d = 0 To 3
                mState.mintDispText(d) = 0
            Next
            mblnCalculating = False
            MousePointerDefault()
        End If
    End Sub
		
    Private Sub cmdDirec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmdDirec_0.Click, _cmdDirec_1.Click, _cmdDirec_2.Click, _cmdDirec_3.Click

        ' The button's index is taken from its name and then passed to ShowNextWord as the
        ' direction, 0 to 3.
        Dim shoIndex As Short = IndexOfName(DirectCast(sender, Button).Name)

        If mblnCalculating = True Then Exit Sub
        mblnCalculating = True
        AddSomeTime()
        SetFocusToPic()

        ShowNextWord(shoIndex)

        mblnCalculating = False
    End Sub
	
    Private Sub lblWordsLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblWordsLeft.Click

        ' The label's index in its control array is the direction passed to ShowNextWord. Unlike
        ' the direction buttons, no AddSomeTime call is made here.
        Dim shoIndex As Short = lblWordsLeft.GetIndex(DirectCast(sender, Label))

        If mblnCalculating = True Then Exit Sub
        mblnCalculating = True
        SetFocusToPic()

        ShowNextWord(shoIndex)

        mblnCalculating = False
    End Sub
	
    Private Sub lstFound_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstFound.SelectedIndexChanged
		'Search-results:
        If mblnInitializeDone = False Then Exit Sub
        ' Selection changes made inside these list handlers raise the event again, and
        ' mblnChanging makes those nested calls return at once.
        If mblnChanging = True Then Exit Sub

        If lstFound.SelectedItem Is Nothing = False Then
            ToolTip1.SetToolTip(lstFound, ObjStr(lstFound.SelectedItem))
        End If

        ' With nothing selected, the book and correct vocabulary IDs are cleared.
        If lstFound.SelectedIndex < 0 Then
            gfrmFrame.BookVocID = 0
            gfrmFrame.CorrectVocID = 0
            Exit Sub
        End If

        Dim blnFound As Boolean = False

        mblnChanging = True 'no further interferences

        SetLst(lstToFind, -1)
        cmdAutoFind.Visible = False

        Dim blnHit As Boolean = False
        Dim intAbf As Integer
        ' Only entries after Crossword_mintToEnter are searched. The first one whose question
        ' equals the list text wins, so duplicate questions resolve to the lowest index.
        For intAbf = gNotify.Crossword_mintToEnter + 1 To gAbfs.Count
            If mCAbfs.mCAbf(intAbf).mstrQuestion = lstFound.Text Then
                blnHit = True
                Exit For
            End If
        Next intAbf

        If blnHit Then
            Dim objCAbf As clsCrossAbf = mCAbfs.mCAbf(intAbf)
            ' The cursor goes to the word's first cell and the fix point to its last, so
            ' ShowPosition in search mode highlights the whole found word.
            objCAbf.GetFirstCPos(mState.mintCurX, mState.mintCurY) 'Changes DispText
            objCAbf.GetLastCPos(mState.mintFixX, mState.mintFixY)
            ShowPosition(True)

            ' mblnChanging is false only while SearchPlayAnswer runs, then it is set again for the
            ' rest of the handler.
            mblnChanging = False 'allow further interference

            SearchPlayAnswer()

            mblnChanging = True 'no further interferences

            ' The fix point is cleared after playback, so the next click starts a new selection.
            mState.ClearFix()

            cmdBackToSearch.Visible = True

            blnFound = True

            gfrmFrame.BookVocID = objCAbf.mintVocID
            gfrmFrame.CorrectVocID = objCAbf.mintVocID
        End If

        If blnFound = False Then
            gfrmFrame.BookVocID = 0
            gfrmFrame.CorrectVocID = 0
        End If

        mblnChanging = False
    End Sub
	
    Private Sub lstToFind_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstToFind.SelectedIndexChanged
        If mblnInitializeDone = False Then Exit Sub
        LstToFindSelectedIndexChanged(False)
    End Sub
	
    ''' <summary>
    ''' vblnSuppresPlayMed only stops the media playback at the end. Placement, list updates and ID
    ''' publishing still happen.
    ''' </summary>
    Private Sub LstToFindSelectedIndexChanged(ByVal vblnSuppresPlayMed As Boolean)
		'Exercises:
        Dim objCAbf As clsCrossAbf = Nothing
        Dim blnFound As Boolean
        Dim blnHit As Boolean
        Dim i As Integer
        Dim intToDoubleClick As Integer

        If mblnChanging = True Then Exit Sub

        blnFound = False

        If lstToFind.SelectedItem IsNot Nothing Then ToolTip1.SetToolTip(lstToFind, ObjStr(lstToFind.SelectedItem))

        If lstToFind.SelectedIndex < 0 Then
            gfrmFrame.BookVocID = 0
            gfrmFrame.CorrectVocID = 0
            Exit Sub
        End If

        intToDoubleClick = 0

        mblnChanging = True 'no further interferences

        SetLst(lstFound, -1)
        cmdBackToSearch.Visible = False

        ' A placement is tried only when a fix point exists (both coordinates above 0) and differs
        ' from the cursor. Otherwise the else branch just identifies the chosen entry.
        If mState.mintFixX > 0 And mState.mintFixY > 0 And (mState.mintFixX <> mState.mintCurX Or mState.mintFixY <> mState.mintCurY) Then
            Dim intDiffX, intDiffY As Integer
            intDiffX = mState.mintFixX - mState.mintCurX
            intDiffY = mState.mintFixY - mState.mintCurY
            ' Length comes from the x distance unless that is 0. For example, cursor (2,3) and fix
            ' (5,6) give length 3 and direction (1,1); 2+3=5 and 3+3=6 match, so it is a straight
            ' track of 4 cells. Fix (5,4) fails the y test, and nothing is placed.
            Dim intLen As Integer = IIfInt(intDiffX <> 0, Math.Abs(intDiffX), Math.Abs(intDiffY))
            Dim intDirX, intDirY As Integer
            intDirX = 0
            If intDiffX <> 0 Then intDirX = IIfSho(intDiffX < 0, -1, 1)
            intDirY = 0
            If intDiffY <> 0 Then intDirY = IIfSho(intDiffY < 0, -1, 1)
            'at least one must be <> 0,
            'because Fixpoint <> Curpoint:

            If mState.mintFixX = mState.mintCurX + intLen * intDirX And _
                mState.mintFixY = mState.mintCurY + intLen * intDirY Then
                'Selection is a direct track:
                blnHit = False
                Dim intAbf As Integer
                ' If no entry matches, blnHit stays False and nothing is placed.
                For intAbf = gNotify.Crossword_mintToEnter + 1 To gAbfs.Count
                    objCAbf = mCAbfs.mCAbf(intAbf)
                    If objCAbf.mstrQuestion = lstToFind.Text Then
                        blnHit = True
                        Exit For
                    End If
                Next intAbf

                ' With show-mistakes on, the marked span must equal the entry's own start,
                ' direction and length, as checked by PosEquals. Otherwise an error sound plays
                ' and the word is not placed.
                If mmuShowMistakes.Checked Then
                    If objCAbf.PosEquals(mState.mintCurX, mState.mintCurY, intDirX, intDirY, intLen + 1) = False Then
                        clsAudio.PlayErrorSound()
                        blnHit = False
                    End If
                End If

                If blnHit Then
                    'Add word to field:
                    objCAbf.SetCPos(mState.mintCurX, mState.mintCurY, intDirX, intDirY, intLen + 1)
                    lstFound.Items.Add((objCAbf.mstrQuestion))
                    lstToFind.Items.RemoveAt(lstToFind.SelectedIndex)
                    SetLst(lstFound, -1)
                    SetLst(lstToFind, -1)
                    SearchShowStat()

                    'Erase any highlight that's on the toolbar or clicked in the middle of word:
                    mField.WriteBridge(mState.mintCurX, mState.mintCurY, intDirX, intDirY, intLen + 1)

                    ' With mintNLight at 0, ShowPosition has no earlier highlight list to compare
                    ' against, so no cell is reset to normal on this pass.
                    mState.mintNLight = 0
                    ShowPosition(True)
                    mState.ClearFix()

                    '1 or 2 or 3:
                    If gOptionsOpt.mshoAudioPlayMode(8) = 1 Or _
                        (gOptionsOpt.mshoAudioPlayMode(8) = 2 And objCAbf.WordIsCorrect(mField, gUnitOpt.meintTrainType) = True) Then
                        ' A placed word is queued for playback when audio mode 8 is 1, or when it
                        ' is 2 and WordIsCorrect holds. Any other value plays nothing.
                        intToDoubleClick = intAbf
                    End If
                End If
            End If
        Else
            ' Without a marked span, the chosen entry's vocabulary ID is published and the entry
            ' is queued for playback.
            cmdAutoFind.Visible = True
            For i = gNotify.Crossword_mintToEnter + 1 To gAbfs.Count
                If mCAbfs.mCAbf(i).mstrQuestion = lstToFind.Text Then
                    blnFound = True
                    gfrmFrame.BookVocID = mCAbfs.mCAbf(i).mintVocID
                    gfrmFrame.CorrectVocID = mCAbfs.mCAbf(i).mintVocID
                    intToDoubleClick = i
                    Exit For
                End If
            Next i
        End If

        ' blnFound is only set in the branch without a span, so after a placement the vocabulary
        ' IDs are cleared here as well.
        If blnFound = False Then
            gfrmFrame.BookVocID = 0
            gfrmFrame.CorrectVocID = 0
        End If

        ' Playback always uses half 1. The half and its VEntry are rebuilt for the queued entry,
        ' then the first question media is played.
        If intToDoubleClick > 0 And vblnSuppresPlayMed = False Then

            Dim shoHalf As Int16 = 1

            MakeHalf(mHalf(shoHalf), intToDoubleClick, False)
            mVP(shoHalf).VEntry = New clsVEntry(mHalf(shoHalf).mshoLang, mHalf(shoHalf).mstrText, True, True, True, True, gVF, gOptionsOpt.mshoDispInfoAbf, False, "")
            mVP(shoHalf).FillIns = New clsFillIns

            CallPPP(shoHalf, True)

            frmMedShow.Clear()

            clsMedia.PlayFirstMx3(gVF, mVP(shoHalf), mHalf(shoHalf).mshoLang, genuCT.QU, mHalf(shoHalf).mstrVocMx, mHalf(shoHalf).mstrSentMx, True, False, True, mHalf(shoHalf).meintCont)
        End If

        AutoSaveCheck()

        mblnChanging = False
    End Sub
	
    Private Sub picCrossword_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picCrossword.MouseDown

        ' The grid click is ignored while another handler holds mblnCalculating.
        If mblnCalculating = True Then Exit Sub
        mblnCalculating = True
        AddSomeTime()
        SetFocusToPic()

        ' In search training, any click clears the found-list selection and hides the
        ' back-to-search and auto-find buttons.
        If gUnitOpt.meintTrainType = genuTT.Search Then
            SetLst(lstFound, -1)
            cmdBackToSearch.Visible = False
            cmdAutoFind.Visible = False
        End If

        Dim shoX, shoY As Integer

        ' The pixel position is converted to field coordinates.
        mDisplay.GetFieldPosition(mField, e.X, e.Y, shoX, shoY)

        ' A click outside a valid cell only plays the error sound, and the cursor stays where it
        ' is.
        If mField.PositionIsValid(shoX, shoY) = False Then
            clsAudio.PlayErrorSound()
        Else
            Dim blnPlay As Boolean = True
            If gUnitOpt.meintTrainType = genuTT.Search Then
                ' In search mode, Shift+click moves only the fix point, which is the other end of
                ' the span. A plain click clears the fix point and moves the cursor.
                If ShiftPressed() Then
                    mState.SetFix(shoX, shoY)
                Else
                    mState.ClearFix()
                    mState.SetCur(shoX, shoY)
                End If
            Else
                ' In other modes, a click on a playable speaker plays the word itself, so blnPlay
                ' stops ShowPosition from also playing media.
                If SpeakerClicked(shoX, shoY) Then
                    blnPlay = False
                Else
                    mState.SetCur(shoX, shoY)
                End If
            End If
            ShowPosition(blnPlay)
        End If

        AutoSaveCheck()

        mblnCalculating = False
    End Sub
	
	Friend Function SpeakerClicked(ByVal vintX As Integer, ByVal vintY As Integer) As Boolean
		
		' While Shift is held, speaker cells are treated as ordinary cells.
		If ShiftPressed Then SpeakerClicked = False : Exit Function
		
		Dim objSpeaker As clsCrossFieldSpeaker = mField.Speaker(vintX, vintY)
		
		' The result stays at its default False when there is no speaker or it is hidden.
		If objSpeaker Is Nothing = False Then
			If objSpeaker.mblnSpeakerVisible = True Then
				
				Dim objCAbf As clsCrossAbf
				Dim shoDirec As Short
				Dim intAbf As Integer
				
				' Pass 1 checks only written words in the current direction, and pass 2 checks the
				' others. `shoDirec = 1 = (...)` compares two Booleans, so a speaker shared by two
				' words goes to the one in the current direction.
				For shoDirec = 1 To 2
					For intAbf = gNotify.Crossword_mintToEnter + 1 To gAbfs.Count
						
						objCAbf = mCAbfs.mCAbf(intAbf)
						
						If objCAbf.mblnWritten Then
							If shoDirec = 1 = (objCAbf.meintDirec = mState.meintCurDirec) Then
								
								Dim intSpeakerX, intSpeakerY As Integer
								objCAbf.GetSpeakerPos(intSpeakerX, intSpeakerY)
								
								If vintX = intSpeakerX And vintY = intSpeakerY Then
									' Only a correctly written word reacts to its speaker. A wrong
									' one falls through and the function returns False.
									If objCAbf.WordIsCorrect(mField, gUnitOpt.meintTrainType) Then
										
										' The answer is played, then the cursor and direction move
										' to this word. vintX and vintY are reused as output
										' variables.
										PlayCrossAn(intAbf, True)
										
										objCAbf.GetFirstPos(vintX, vintY)
										
										mState.SetCur(vintX, vintY)
										mState.meintCurDirec = objCAbf.meintDirec
										
										SpeakerClicked = True
										
										Exit Function
									End If
								End If
							End If
						End If
						
					Next intAbf
				Next shoDirec
				
			End If
		End If
	End Function
	
	Private Sub ShowPosition(ByVal vblnAllowMediaPlay As Boolean)
		
		' intWordDirec maps each direction, 0 to 3, to the entry through the cursor in that
		' direction, with 0 for none. If two entries in one direction cover the cursor, the later
		' one wins.
		Dim intWordDirec(3) As Integer 'Direc -> intAbfIndex for 1 word
		Static mblnBusy As Boolean
		Static mblnSupressCalc As Boolean
		
		' The Static mblnBusy flag keeps ShowPosition from re-entering itself while it is painting
		' or playing media.
		If mblnBusy Or Me.Visible = False Then Exit Sub
		mblnBusy = True
		
		Dim dc As System.Drawing.Graphics = picCrossword.CreateGraphics
		
		' Lights 1 to intNLightOld are the previous highlights. This call appends its own after
		' them, first the cursor and then the word cells, and the loops below compare the two
		' groups.
		Dim intNLightOld As Integer = mState.mintNLight
		
		Dim intAbf As Integer
		Dim intDirec As Integer
		Dim intW As Integer
		Dim i, j As Integer
		Dim intX, intY As Integer
		Dim shoHalf As Int16
		Dim blnDirecChanged As Boolean
		
		mState.mintNWords = 0
		mState.AddLight(mState.mintCurX, mState.mintCurY)
		
		If gUnitOpt.meintTrainType = genuTT.Search Then
			mState.AddLights() 'for search results
		Else
			'find intDispText for each direction:
			mState.mintNWords = 0
			'find out, where current letter should be displayed
			For intAbf = gNotify.Crossword_mintToEnter + 1 To gAbfs.Count
				With mCAbfs.mCAbf(intAbf)
					Dim blnStop As Boolean = False
					' For example, a word starting at (4,2) with step (1,0) and length 5, and the
					' cursor at (7,2), give a difference of (3,0) and an intLen of 3. Since 3<5
					' and 3×(1,0)=(3,0), the cursor is on the word. At (9,2), intLen 5 is not
					' below 5, so it is not.
					Dim intDiffX As Integer = mState.mintCurX - .mintPosX
					Dim intDiffY As Integer = mState.mintCurY - .mintPosY
					Dim intLen As Integer = 0
					If intDiffX <> 0 Then intLen = Math.Abs(intDiffX)
					If intDiffY <> 0 Then intLen = Math.Abs(intDiffY)
					' An intLen of 0 means the cursor is the word's start cell.
					If intLen = 0 Then
						blnStop = True
					Else
						If intLen < .mintLen Then
							If intLen * .mintDx = intDiffX And intLen * .mintDy = intDiffY Then
								blnStop = True
							End If
						End If
					End If
					
					If blnStop Then 'Right position found
                        mState.AddWord(intAbf)
					End If
				End With
			Next intAbf
			
			For intDirec = 0 To 3
				intWordDirec(intDirec) = 0
			Next intDirec
			
			If mState.mintNWords > 0 Then
				For intW = 1 To mState.mintNWords
					intAbf = mState.mintWord(intW)
					intDirec = mCAbfs.mCAbf(intAbf).meintDirec
					intWordDirec(intDirec) = intAbf
				Next intW
			End If
			
			blnDirecChanged = False
			' If no word runs through the cursor in the current direction, the lowest direction
			' that has one becomes current. If no direction has one, the direction is left
			' unchanged.
			If intWordDirec(mState.meintCurDirec) = 0 Then
                For intDirec = 0 To 3
					If intWordDirec(intDirec) <> 0 Then
						mState.meintCurDirec = intDirec
						blnDirecChanged = True
						Exit For
					End If
				Next intDirec
			End If
			
			Dim blnWordSelected As Boolean = False
			Dim objCAbf As clsCrossAbf
			
			' Every cell of the current-direction word is highlighted. The vocabulary IDs come
			' from that word, or from the last one if several match.
			If mState.mintNWords > 0 Then
				For intW = 1 To mState.mintNWords
					intAbf = mState.mintWord(intW)
					objCAbf = mCAbfs.mCAbf(intAbf)
					If objCAbf.meintDirec = mState.meintCurDirec Then
						Dim tmpX As Integer
						Dim tmpY As Integer
						
						objCAbf.GetFirstPos(tmpX, tmpY)
						For i = 1 To objCAbf.mintLen
							mState.AddLight(tmpX, tmpY)
							objCAbf.GetNextPos(tmpX, tmpY)
						Next i
						
						gfrmFrame.BookVocID = objCAbf.mintVocID
						gfrmFrame.CorrectVocID = objCAbf.mintVocID
						blnWordSelected = True
					End If
				Next intW
			End If
			
			If blnWordSelected = False Then
				gfrmFrame.BookVocID = 0
				gfrmFrame.CorrectVocID = 0
			End If
		End If
		
		' The cursor cell is painted first, in cursor status.
		mField.FieldStatus(mState.mintCurX, mState.mintCurY) = clsCrossField.menuStatus.Cursor
		mDisplay.PaintField(dc, mField, mState.mintCurX, mState.mintCurY, mmuShowMistakes.Checked, mState.mblnDeleteBridge)
		
		Dim blnFound As Boolean
		
		' The scan starts after the cursor's entry. Cells already lit last time are not repainted.
		' Light 1, the previous cursor, is repainted as a highlight, and the current cursor cell
		' is never overpainted.
		For i = intNLightOld + 2 To mState.mintNLight
			intX = mState.mintLightX(i)
			intY = mState.mintLightY(i)
			blnFound = False
			If intNLightOld > 1 Then
				For j = 2 To intNLightOld + 1
					If intX = mState.mintLightX(j) And intY = mState.mintLightY(j) Then
						blnFound = True
						Exit For
					End If
				Next j
			End If
			If intX = mState.mintLightX(1) And intY = mState.mintLightY(1) Then blnFound = False
			If intX = mState.mintCurX And intY = mState.mintCurY Then blnFound = True
			If blnFound = False Then
				mField.FieldStatus(intX, intY) = clsCrossField.menuStatus.Highlight
				mDisplay.PaintField(dc, mField, intX, intY, mmuShowMistakes.Checked, mState.mblnDeleteBridge)
			End If
		Next i
		
		' Old lights that are not among the new ones are set back to normal and repainted.
		For i = 1 To intNLightOld
			intX = mState.mintLightX(i)
			intY = mState.mintLightY(i)
			blnFound = False
			For j = intNLightOld + 1 To mState.mintNLight
				If intX = mState.mintLightX(j) And intY = mState.mintLightY(j) Then
					blnFound = True
					Exit For
				End If
			Next j
			If blnFound = False Then
				mField.FieldStatus(intX, intY) = clsCrossField.menuStatus.Normal
				mDisplay.PaintField(dc, mField, intX, intY, mmuShowMistakes.Checked, mState.mblnDeleteBridge)
			End If
		Next i
		
		' The old entries are dropped, so this call's lights become the previous list for the next
		' call.
		mState.RemoveFirstLights(intNLightOld)
		dc.Dispose()
		
		' Search mode ends here, without direction panels, media or word counts.
		If gUnitOpt.meintTrainType = genuTT.Search Then
			mblnBusy = False
			Exit Sub
		End If
		
		Dim colFore As System.Drawing.Color
		
		' Bit 2 of mshoStyleAbfQ chooses between the question text colour and the system control
		' colour for the panel background.
		colFore = gColors(clsColors.menuType.TrainTextQU)
        If (gOptionsOpt.mshoStyleAbfQ And 2) = 0 Then colFore = gColors(clsColors.menuType.SystemControl)
		
		Dim blnWordsDisplayChanged As Boolean = False
		
        For intDirec = 0 To 3
			blnFound = False
			If intDirec = mState.meintCurDirec And intWordDirec(intDirec) > 0 Then blnFound = True
			' The border is shown only for the current direction, and only when that direction has
			' a word under the cursor.
			If lblShpTextBorder(intDirec).Visible <> blnFound Then
				lblShpTextBorder(intDirec).Visible = blnFound
				lblShpTextBorder(intDirec).SendToBack()
			End If
			
			If colFore.Equals(picText(intDirec).BackColor) = False Then
				picText(intDirec).BackColor = colFore
				vsbText(intDirec).Visible = False 'Dreck wegputzen für den Fall, daß (wie gelegentlich) Scrollbars permanent angezeigt werden...
				' When the colour changes, mintDispText is set to -1, which no word index equals,
				' so the panel is rebuilt below.
				mState.mintDispText(intDirec) = -1
			End If
			
            shoHalf = mshoHalfOfPic(intDirec)

			' A panel is touched only when its word differs from the one it shows. When there is
			' no word, the panel, its half and its print count are cleared.
			If intWordDirec(intDirec) <> mState.mintDispText(intDirec) Then
				If intWordDirec(intDirec) = 0 Then
					mblnPicTextClear(intDirec) = True
					picText(intDirec).Invalidate()
					vsbText(intDirec).Visible = False
					mHalf(shoHalf).Clear()
					mVP(shoHalf).mintNPrin = 0
				Else
					If intDirec = mState.meintCurDirec Then
						blnWordsDisplayChanged = True
					End If
					
					MakeHalf(mHalf(shoHalf), intWordDirec(intDirec), False)
					mVP(shoHalf).VEntry = New clsVEntry(mHalf(shoHalf).mshoLang, mHalf(shoHalf).mstrText, True, True, True, True, gVF, gOptionsOpt.mshoDispInfoAbf, False, "")
					mVP(shoHalf).FillIns = New clsFillIns
					
					' The panel is laid out for its new word once its half and VEntry have been
					' rebuilt.
					CalcVP(shoHalf, -1, True)
					
					Dim blnRev As Boolean = mCAbfs.mCAbf(intWordDirec(intDirec)).mblnRev
					
					' The arrow shows the direction and whether the word is reversed. On a field
					' where mintPolygons is 6, direction 1 uses the diagonal arrows.
					Select Case intDirec
						Case 0
							cmdDirec(intDirec).ImageKey = IIfStr(blnRev, mstrIMAGE_KEY_ARROW_LEFT, mstrIMAGE_KEY_ARROW_RIGHT)
						Case 1
							If mField.mintPolygons = 6 Then
								cmdDirec(intDirec).ImageKey = IIfStr(blnRev, mstrIMAGE_KEY_ARROW_RIGHT_UP, mstrIMAGE_KEY_ARROW_LEFT_DOWN)
							Else
								cmdDirec(intDirec).ImageKey = IIfStr(blnRev, mstrIMAGE_KEY_ARROW_UP, mstrIMAGE_KEY_ARROW_DOWN)
							End If
						Case 2
							cmdDirec(intDirec).ImageKey = IIfStr(blnRev, mstrIMAGE_KEY_ARROW_LEFT_UP, mstrIMAGE_KEY_ARROW_RIGHT_DOWN)
						Case 3
							cmdDirec(intDirec).ImageKey = IIfStr(blnRev, mstrIMAGE_KEY_ARROW_LEFT_DOWN, mstrIMAGE_KEY_ARROW_RIGHT_UP)
					End Select
				End If
				
				mState.mintDispText(intDirec) = intWordDirec(intDirec)
				
			End If
		Next intDirec

        ' Media plays only after a switch of direction or a new word in the current direction, and
        ' only when allowed and audio mode 10 is nonzero. mblnCalculating is cleared during
        ' playback and then restored.
        If blnDirecChanged Or blnWordsDisplayChanged Then
            shoHalf = mshoHalfOfPic(mState.meintCurDirec)
            frmMedShow.Clear()
            If vblnAllowMediaPlay = True And gOptionsOpt.mshoAudioPlayMode(10) <> 0 Then
                mblnSupressCalc = mblnCalculating
                mblnCalculating = False
                clsMedia.PlayFirstMx3(gVF, mVP(shoHalf), mHalf(shoHalf).mshoLang, genuCT.QU, mHalf(shoHalf).mstrVocMx, mHalf(shoHalf).mstrSentMx, False, False, True, mHalf(shoHalf).meintCont)
                mblnCalculating = mblnSupressCalc
            End If
        End If

        ' The step is recalculated because the direction or the reversal of the shown word may
        ' have changed above.
        CalcDxDy()

        'Calc WordsLeft
        Dim shoLeft(3) As Int16
        ' Unwritten words are counted for each direction, for the words-left labels.
        For intAbf = gNotify.Crossword_mintToEnter + 1 To gAbfs.Count
            With mCAbfs.mCAbf(intAbf)
                If .mblnWritten = False Then
                    shoLeft(.meintDirec) += 1
                End If
            End With
        Next
        Dim strWordsLeft As String
        For intDirec = 0 To 3
            ' The singular text is used for exactly 1 word. The placeholder gets intDirec+2, which
            ' is 2 to 5 for directions 0 to 3.
            If shoLeft(intDirec) = 1 Then
                strWordsLeft = Tx(Ty("1 Wort (F~1)§00454§"), New String() {CultStr(intDirec + 2, False)})
            Else
                strWordsLeft = Tx(Ty("~1 Wörter (F~2)§00455§"), New String() {CultStr(shoLeft(intDirec)), CultStr(intDirec + 2, False)})
            End If
            lblWordsLeft(intDirec).Text = strWordsLeft
        Next

		mblnBusy = False
		
	End Sub
	
	''' <summary>
	''' vintAbfIndex indexes mCAbfs, and mintIAbf leads from there to the gAbfs entry.
	''' vblnMakeAnswer selects the answer side, which only differs for translation content.
	''' </summary>
	Friend Sub MakeHalf(ByVal vHalf As clsHalf, ByVal vintAbfIndex As Integer, ByVal vblnMakeAnswer As Boolean)
		Dim rowVoc As DataRow = Nothing
		
		Dim objAbf As clsAbf = gAbfs.mAbf(mCAbfs.mCAbf(vintAbfIndex).mintIAbf)
		
        rowVoc = gVF.mdtabVoc.Rows.Find(objAbf.mintVocID)
		
		With vHalf
			.Clear()
			
			.mintAbfNum = mCAbfs.mCAbf(vintAbfIndex).mintIAbf
			
			.meintBlock = objAbf.meintBlock
			.meintCont = objAbf.meintCont
			
			' For translation content, the question uses the source language and the answer the
			' other one. For example, with Lang1ToLang2 the question is in language 1 and the
			' answer in language 2. Other content always uses the source language.
			If objAbf.meintDirec = clsAbf.menuDirec.Lang1ToLang2 Then
				If .meintCont = clsAbf.menuCont.Translation Then
					.mshoLang = IIfSho(vblnMakeAnswer, 2, 1)
				Else
					.mshoLang = 1
				End If
			Else
				If .meintCont = clsAbf.menuCont.Translation Then
					.mshoLang = IIfSho(vblnMakeAnswer, 1, 2)
				Else
					.mshoLang = 2
				End If
			End If
			
			' When the vocabulary row is missing, NoMatchText is shown instead of the entry text.
			If rowVoc Is Nothing Then
				.mstrText = NoMatchText
			Else
                .mstrText = ObjStr(rowVoc(gVF.mstrCOL_STR_ENT(.mshoLang)))
			End If
			
			' Answer media and the AN content type are used only for a translation answer. Every
			' other case uses the question media.
			If vblnMakeAnswer And .meintCont = clsAbf.menuCont.Translation Then
                .meintCT = genuCT.AN
				.mstrVocMx = objAbf.mstrAVocMx
				.mstrSentMx = objAbf.mstrASentMx
			Else
                .meintCT = genuCT.QU
				.mstrVocMx = objAbf.mstrQVocMx
				.mstrSentMx = objAbf.mstrQSentMx
			End If
			
			.mintShowTillSent = -1
			' Word blocks show sentences up to index 0 when mshoDispSentAbf is 1 or 2. Otherwise
			' mintShowTillSent stays -1.
			If .meintBlock = clsAbf.menuBlock.Wrd And (gOptionsOpt.mshoDispSentAbf = 1 Or gOptionsOpt.mshoDispSentAbf = 2) Then
				.mintShowTillSent = 0
			End If
		End With
	End Sub
	
    ''' <summary>
    ''' Dragging with the left button moves the fix point on each move and redraws. This does
    ''' nothing in Cross training.
    ''' </summary>
    Private Sub picCrossword_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picCrossword.MouseMove
		Dim shoX, shoY As Integer
		
        Try
            If mblnCalculating = True Then Exit Sub
            If gUnitOpt.meintTrainType = genuTT.Cross Then Exit Sub
            mblnCalculating = True
            If e.Button = System.Windows.Forms.MouseButtons.Left Then
                mDisplay.GetFieldPosition(mField, e.X, e.Y, shoX, shoY)
                If mField.PositionIsValid(shoX, shoY) Then
                    mState.SetFix(shoX, shoY)
                    ShowPosition(True)
                End If
            End If
        Catch ex As System.Exception
        End Try

        mblnCalculating = False
    End Sub
	
    Private Sub picCrossword_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picCrossword.MouseUp
        ' In search mode, releasing a click without Shift plays the answer for the selection.
        If gUnitOpt.meintTrainType = genuTT.Search AndAlso ShiftPressed() = False Then
            SearchPlayAnswer()
        End If
    End Sub
	
	Private Sub SpecialCharClicked(ByVal vchrIText As Char)
        If CStr(vchrIText) <> "" _
            AndAlso (Me.Visible = True _
            And picCrossword.Visible = True) _
            Then

            ' The character is passed on as a synthetic key press, so it is entered exactly like
            ' typed input.
            frmCrossword_KeyPress(Me, New System.Windows.Forms.KeyPressEventArgs(vchrIText))
        End If
    End Sub

    Private Sub picSpecialChar_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSpecialChar.MouseDown
		Dim shoLang As Integer 'Not important for CrossWord
		
		Dim chrI As Char = mSpecialChar.CharOfMouseDown(picSpecialChar, e, shoLang)
		
        ' vbNullChar means the click did not land on a character.
        If chrI <> vbNullChar Then
            SpecialCharClicked(chrI)
        End If
    End Sub
	
    Private Sub picText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picText.Click
		Dim shoIndex As Short = picText.GetIndex(DirectCast(sender, PictureBox))
		
        If mblnCalculating = True Then Exit Sub
        mblnCalculating = True

        ' The clicked panel's index becomes the current direction, and CalcDxDy runs before
        ' ShowPosition repaints.
        mState.meintCurDirec = shoIndex

        CalcDxDy()

        ShowPosition(True)

        SetFocusToPic()

        mblnCalculating = False
    End Sub
	
	Private Sub CalcDxDy()
		
		' Each direction gets a unit step: Right (1,0), Down (0,1), RightDown (1,1), RightUp
		' (1,-1). Other values leave the step unchanged.
		Select Case mState.meintCurDirec
			Case clsCrossAbf.menuDirec.Right
				mState.SetDiff(1, 0)
			Case clsCrossAbf.menuDirec.Down
				mState.SetDiff(0, 1)
			Case clsCrossAbf.menuDirec.RightDown
				mState.SetDiff(1, 1)
			Case clsCrossAbf.menuDirec.RightUp
				mState.SetDiff(1, - 1)
		End Select
        ' With Option Strict Off, a nonzero entry index counts as True. If the shown word is
        ' reversed, the step is negated; for example, RightUp becomes (-1,1).
        If mState.DispTextOfCurDirec Then
            If mCAbfs.mCAbf(mState.DispTextOfCurDirec).mblnRev = True Then
                mState.SetDiff( - mState.mintCurDx, - mState.mintCurDy)
            End If
        End If

    End Sub
	
	''' <summary>
	''' Only the words currently through the cursor (mintWord 1 to mintNWords) are rechecked.
	''' </summary>
	Private Sub CheckWords()

        If mState.mintNWords = 0 Then Exit Sub

        Dim blnWritten As Boolean
        Dim intAbf As Integer
        Dim intWord As Integer
        Dim intPos As Integer
        With mCAbfs
            For intWord = 1 To mState.mintNWords
                blnWritten = True 'may be changed in loop...
                intAbf = mState.mintWord(intWord)
                Dim objCAbf As clsCrossAbf = mCAbfs.mCAbf(intAbf)
                Dim intX, intY As Integer
                objCAbf.GetFirstPos(intX, intY)
                For intPos = 1 To objCAbf.mintLen
                    ' A word counts as not written as soon as one cell has a space in FieldText
                    ' while mField at that cell is not a space. Otherwise mblnWritten becomes
                    ' True.
                    If mField.FieldText(intX, intY) = clsCrossField.FieldCharSpace And mField(intX, intY) <> clsCrossField.FieldCharSpace Then
                        blnWritten = False
                        Exit For 'intPos
                    End If
                    objCAbf.GetNextPos(intX, intY)
                Next intPos
                objCAbf.mblnWritten = blnWritten
            Next intWord
        End With
		
	End Sub
	
    ''' <summary>
    ''' The search is cyclic. It starts after the word shown in that direction and wraps to the
    ''' first entry after Crossword_mintToEnter. For example, with entries 1 to 10 and word 4 shown,
    ''' it checks 5 to 10 and then 1 to 4.
    ''' </summary>
    Private Sub ShowNextWord(ByVal veintIDirec As clsCrossAbf.menuDirec)
        Dim blnWordFound As Boolean
        Dim intCurWord As Integer
        Dim intAbfIndex As Integer
        Dim stopFromX, stopFromY As Integer
		
		intCurWord = mState.mintDispText(veintIDirec)
		' With no word shown, the search starts just after the first enterable entry, so that
		' entry is checked last.
		If intCurWord = 0 Then
            intCurWord = gNotify.Crossword_mintToEnter + 1
		End If
		
		intAbfIndex = intCurWord
		
		Do 
			intAbfIndex = intAbfIndex + 1
			If intAbfIndex > gAbfs.Count Then
                intAbfIndex = gNotify.Crossword_mintToEnter + 1
			End If
			
			With mCAbfs.mCAbf(intAbfIndex)
				
				If .meintDirec = veintIDirec And .mblnWritten = False Then
					blnWordFound = True
					mState.meintCurDirec = veintIDirec
					
					.GetFirstPos(mState.mintCurX, mState.mintCurY)
					.GetLastPos(stopFromX, stopFromY)
					' The cursor starts on the word's first cell, or on its last cell when
					' MoveBackward(mState) is True.
					If MoveBackward(mState) = True Then
						mState.SetCur(stopFromX, stopFromY)
					End If
					ShowPosition(True)
					
					CalcDxDy()
					
					Exit Do
				End If
				
			End With
			
		Loop Until intAbfIndex = intCurWord
		
	End Sub
End Class
