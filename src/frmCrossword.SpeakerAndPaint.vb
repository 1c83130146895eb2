' Saves unit progress, plays audio for solved crossword or search-puzzle entries, marks speaker
' icons on the grid, and repaints the grid, text panels and special-character strip. Answer
' playback follows one path: MakeHalf fills a half record, a new clsVEntry and CallPPP prepare the
' matching mVP object, frmMedShow is cleared, and clsMedia.PlayFirstMx3 starts the media. Search
' code writes the current and fixed cells and the bridge-delete flag into mState, and the paint
' handlers read them. SearchBackToSearch therefore raises mblnDeleteBridge only around its
' ShowPosition call.
Partial Friend Class frmCrossword
	Inherits System.Windows.Forms.Form

	
	
    Private Sub SaveVT3UnitLocal()
        ' Progress is recomputed first so the saved unit file holds the current state.
        CalcProgress()
        gUnitOpt.SaveVT3(gNotify.Train_mstrSaveUnitPathFile)
        ' Only tutorial units pass gTutorial to the user save; every other unit passes Nothing in
        ' that slot.
        If gUnitOpt.mblnThisIsTutUnit = True Then
            gAct.SaveVT3VFUser(gVF, gUser, gVFUserOpt, gResults, gTutorial)
        Else
            gAct.SaveVT3VFUser(gVF, gUser, gVFUserOpt, gResults, Nothing)
        End If
        gNotify.Train_mdtmSaveUnitDate = Now
    End Sub
	
	
	
	Friend Sub PlayCrossAn()
		Dim intWord As Integer
		Dim intAbfIndex As Integer
		Dim cAbf As clsCrossAbf
		
		If mState.mintNWords = 0 Then Exit Sub
		
		' Walks the entries stored in mState.mintWord slots 1 to mintNWords and handles only those
		' that are written, run in the current direction and are correct.
		For intWord = 1 To mState.mintNWords
			intAbfIndex = mState.mintWord(intWord)
			cAbf = mCAbfs.mCAbf(intAbfIndex)
			
			If cAbf.mblnWritten And cAbf.meintDirec = mState.meintCurDirec Then
				If cAbf.WordIsCorrect(mField, gUnitOpt.meintTrainType) = True Then
					ShowSpeaker(intAbfIndex)
					
					' Audio mode 1 and mode 2 both play the answer; any other value only marks the
					' speaker.
					Select Case gOptionsOpt.mshoAudioPlayMode(11)
						Case 1
							PlayCrossAn(intAbfIndex, False)
						Case 2
							PlayCrossAn(intAbfIndex, False)
					End Select
				End If
			End If
		Next intWord
	End Sub
	
	Friend Sub PlayCrossAn(ByVal vintAbfIndex As Integer, ByVal vblnSpeakerClicked As Boolean)
		
        ' Fills mHalfAnswer for this entry, then builds a fresh entry and an empty fill-in set, so
        ' nothing carries over from an earlier answer.
        MakeHalf(mHalfAnswer, vintAbfIndex, True)

        mVPAnswer.VEntry = New clsVEntry(mHalfAnswer.mshoLang, mHalfAnswer.mstrText, True, True, True, True, gVF, gOptionsOpt.mshoDispInfoAbf, False, "")
        mVPAnswer.FillIns = New clsFillIns()
        CallPPP(mHalfAnswer, mVPAnswer, True)

        frmMedShow.Clear()
        ' Plays as answer type (genuCT.AN), passing through whether the user clicked the speaker.
        clsMedia.PlayFirstMx3(gVF, mVPAnswer, mHalfAnswer.mshoLang, genuCT.AN, _
                              mHalfAnswer.mstrVocMx, mHalfAnswer.mstrSentMx, True, _
                              vblnSpeakerClicked, True, mHalfAnswer.meintCont)

	End Sub
	
    '-Lautsprecher kennzeichnen.
    Friend Sub ShowSpeaker(ByVal vintAbfIndex As Integer)
        Dim intX As Integer
        Dim intY As Integer
        Dim cSpeaker As clsCrossFieldSpeaker

        ' The entry supplies the grid cell that holds its speaker.
        mCAbfs.mCAbf(vintAbfIndex).GetSpeakerPos(intX, intY)

        cSpeaker = mField.Speaker(intX, intY)
        If cSpeaker IsNot Nothing Then
            cSpeaker.mblnSpeakerVisible = True
        End If

        ' Repaints only that one cell through a temporary Graphics, which the Using block
        ' disposes.
        Using g As System.Drawing.Graphics = picCrossword.CreateGraphics
            mDisplay.PaintField(g, mField, intX, intY, False, False)
        End Using
    End Sub
	
    '-Initialisieren Statuszeile Positionssuche.
    Friend Sub SearchShowStat()
        lblToFind.Text = Ty("Gesucht:§00456§") & CultStr(lstToFind.Items.Count, True)
        lblFound.Text = Ty("Gefunden:§00457§") & CultStr(lstFound.Items.Count, True)
    End Sub
	
    Friend Sub SearchBackToSearch()
        Dim intAbfIndex As Integer
        Dim blnFound As Boolean
        Dim cAbf As clsCrossAbf

        ' Without a selection there is nothing to move back.
        If lstFound.SelectedIndex = -1 Then Exit Sub

        blnFound = False

        ' Search entries start after the first Crossword_mintToEnter entries, and the first
        ' question matching the selected text wins; the flag is needed because the loop variable
        ' ends past gAbfs.Count when nothing matches.
        For intAbfIndex = gNotify.Crossword_mintToEnter + 1 To gAbfs.Count
            If mCAbfs.mCAbf(intAbfIndex).mstrQuestion = lstFound.Text Then
                blnFound = True
                Exit For
            End If
        Next intAbfIndex
        If blnFound = True Then
            cAbf = mCAbfs.mCAbf(intAbfIndex)

            lstFound.Items.RemoveAt(lstFound.SelectedIndex)
            lstToFind.Items.Add(cAbf.mstrQuestion)
            SearchShowStat()

            '   Hilfslinien zur Positionsklärung kennzeichnen.
            cAbf.GetFirstCPos(mState.mintCurX, mState.mintCurY)
            cAbf.GetLastCPos(mState.mintFixX, mState.mintFixY)

            ' Zeroing the position unplaces this entry; bridges are then rebuilt only for entries
            ' whose X and Y are both nonzero.
            cAbf.mintCPosX = 0
            cAbf.mintCPosY = 0
            mField.ClearBridges()
            For intAbfIndex = gNotify.Crossword_mintToEnter + 1 To gAbfs.Count
                If Not (mCAbfs.mCAbf(intAbfIndex).mintCPosX = 0) And Not (mCAbfs.mCAbf(intAbfIndex).mintCPosY = 0) Then
                    mField.WriteBridge(mCAbfs.mCAbf(intAbfIndex), True)
                End If
            Next intAbfIndex
            ' The flag is set only for the ShowPosition call; any paint during it passes the flag
            ' to PaintAll.
            mState.mblnDeleteBridge = True
            mState.mintNLight = 0
            ShowPosition(True)

            mState.mblnDeleteBridge = False
            mState.ClearFix()

        End If
    End Sub
	
	'-Bei Positionssuche Antwort abspielen.
	
	Private Sub SearchPlayAnswer()
		Dim intAbfIndex As Integer
		Dim intWord As Integer
		Dim cAbf As clsCrossAbf
		
		' Playback is skipped while a calculation is running.
		If mblnCalculating = True Then Exit Sub
		
		Try
			If gOptionsOpt.mshoAudioPlayMode(9) = 1 Then 
				'       Bei gefundener Lösung Lösung abspielen.
				intAbfIndex = 0
				' Finds the entry whose first cell is the current cell and whose last cell is the
				' fixed cell; intAbfIndex stays 0 when none matches.
				For intWord = gNotify.Crossword_mintToEnter + 1 To gAbfs.Count
					cAbf = mCAbfs.mCAbf(intWord)
					If cAbf.IsFirstPos(mState.mintCurX, mState.mintCurY) Then
						If cAbf.IsLastPos(mState.mintFixX, mState.mintFixY) Then
							intAbfIndex = intWord
							Exit For
						End If
					End If
				Next intWord
				
				If intAbfIndex > 0 Then
					MakeHalf(mHalf(1), intAbfIndex, True)
					With mHalf(1)
                        mVP(1).VEntry = New clsVEntry(.mshoLang, .mstrText, True, True, True, True, gVF, gOptionsOpt.mshoDispInfoAbf, False, "")
                        mVP(1).FillIns = New clsFillIns()

                        CallPPP(1, True)
                        frmMedShow.Clear()
                        ' Played as question type (genuCT.QU) through slot 1. Any exception is
                        ' caught and ignored.
                        clsMedia.PlayFirstMx3(gVF, mVP(1), .mshoLang, genuCT.QU, .mstrVocMx, .mstrSentMx, True, False, True, .meintCont)
					End With
				End If
			End If
		Catch ex As Exception
		End Try
	End Sub
	
	Private Sub picCrossword_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picCrossword.Paint
        ' Full repaint that honors the bridge-delete flag and the show-mistakes menu state.
        mDisplay.PaintAll(e.Graphics, mField, mState.mblnDeleteBridge, mmuShowMistakes.Checked)
	End Sub
	
	Private Sub picText_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picText.Paint
		Dim typeCT As genuCT
		Dim intIndex As Short
		Dim intHalfindex As Short
		Dim blnTrans As Boolean
		Dim intX_Px As Integer
		Dim intY_Px As Integer
		
		intIndex = picText.GetIndex(sender)
		' A panel flagged for clearing is only filled with its back color.
		If mblnPicTextClear(intIndex) = True Then
			e.Graphics.Clear(picText(intIndex).BackColor)
			Exit Sub
		End If
		If mState.mintDispText(intIndex) <= 0 Then Exit Sub
		
		' Each text panel is mapped to a half record, which supplies the content type and the
		' translation flag.
		intHalfindex = mshoHalfOfPic(intIndex)
		typeCT = mHalf(intHalfindex).meintCT
		blnTrans = mHalf(intHalfindex).meintCont = clsAbf.menuCont.Translation
		
		With picText(intIndex)
			' A FixedSingle border already frames the panel, so no offset is added; otherwise
			' Pix(1) is added on each axis.
			If .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle Then
				intX_Px = 0
				intY_Px = 0
			Else
				intX_Px = Pix(1)
				intY_Px = Pix(1)
			End If
			
			mVP(intHalfindex).Paint(typeCT, False, e.Graphics, _
				vsbText(intIndex), intX_Px, intY_Px, mintInsetX_Px, mintInsetY_Px, _
				1, .ClientRectangle.Height, blnTrans, mHalf(intHalfindex).mstrTransMx, _
				"", False, False, False, True, True, 1.0F, .BackColor, Nothing, -1, 1.0F, 1.0F, Nothing)
		End With
	End Sub
	
	Private Sub picSpecialChar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picSpecialChar.Paint
		mSpecialChar.Paint(e.Graphics, picSpecialChar, gVF.Stys)
	End Sub
	
	Private Function OnlyGaps(ByVal vstrText As String) As String
        Dim intI As Integer
        Dim intJ As Integer
        Dim strText As String

        strText = ""
		intI = 0
		Do 
            ' Example: in "a[gap x]bc[/gap]d" the "]" is at 8 and "[/gap]" at 11, so Mid takes 2
            ' chars, "bc", tagged with the StyleAt result for position 8.
            intI = InStr(intI + 1, vstrText, "[gap", CompareMethod.Binary)
            If intI = 0 Then Exit Do
			
			intI = InStr(intI, vstrText, "]", CompareMethod.Binary)
			If intI = 0 Then Exit Do
			
			intJ = InStr(intI + 1, vstrText, "[/gap]", CompareMethod.Binary)
			If intJ = 0 Then Exit Do
			
			' Empty gaps, where "[/gap]" directly follows "]", are skipped.
			If intJ > intI + 1 Then
                If strText <> "" Then strText = strText & vbNullChar
				strText = strText & _
					"[sty " & StyleAt(vstrText, intI, gVF.Stys.mSty(0).mstrShortcut) & _
					"]" & Mid(vstrText, intI + 1, intJ - intI - 1)
			End If
			' Lands on the closing "]" of "[/gap]", so the next search starts just after it (16 in
			' the example).
			intI = intJ + Len("[/gap]") - 1
		Loop 
		
		' Several gaps are joined by vbNullChar; if no gap was found, the whole text is used.
		OnlyGaps = NoGapRefs(IIfStr(strText <> "", strText, vstrText))
	End Function
	
	Friend WriteOnly Property TrainType() As genuTT
		Set(ByVal vType As genuTT)
			' Any other type leaves the title and menu caption unchanged.
			Select Case vType
				Case genuTT.Cross
					SetFrmTitle(Me, Ty("Kreuzworträtsel§00458§"))
					mmuShowMistakes.Text = Ty("&Anzeigen§00459§")
				Case genuTT.Search
					SetFrmTitle(Me, Ty("Suchrätsel§00460§"))
					mmuShowMistakes.Text = Ty("&Verhindern§00461§")
			End Select
		End Set
	End Property
	
	Protected Overloads Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' Returning False without calling the base skips the form's default dialog-key handling,
        ' such as Tab focus moves, leaving those keys to the controls.
        Return False
	End Function
	
	Private Sub vsbText_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles vsbText.ValueChanged
		Dim intIndex As Short
		
		If mblnInitializeDone = False Then Exit Sub
        ' Scroll changes made by code while any of the change flags is set do not trigger
        ' repaints.
        If mblnChangingVsb = True Or gNotify.All_mblnChangingVsb = True Or mblnChanging Then Exit Sub
		
		intIndex = vsbText.GetIndex(sender)
		' Repainting the matching panel makes picText_Paint draw at the new scroll value.
		picText(intIndex).Invalidate()

	End Sub
	
	Private Sub SetFocusToPic()
        ' Focus is only moved when the form can accept it.
        If Me.Visible = True And Me.Enabled = True Then
            SecureSetFocus(picCrossword)
        End If
	End Sub
	
	Private Sub ClearVP()
		Dim intI As Integer
		
		' Clears slots 1 to 4 of mVP.
		For intI = 1 To 4
			mVP(intI).Clear()
		Next intI
	End Sub


End Class
