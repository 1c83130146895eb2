Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports System.IO
Partial Friend Class frmTraining
	Inherits System.Windows.Forms.Form

	'#################################################################################################
	'###   all PARTS ORGANIZATIONALLY AFFECTIVE CODE   ################################
	'#################################################################################################

	'path and filename of the index, used for the RichEdit controls

	' # some arrays to help keep wrap of text and kind of information in pics !!!
	' entry maybe is dummy one (for text lines in output, iMaybe is only -1) !
	'needed when kind of information is phrase

	Private Enum menuWin
		QU = 1
		AN = 2
	End Enum


    Private Sub picDrag_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picDrag.Paint
        If Not (mPicDrag Is Nothing) Then
            mPicDrag.Paint(e.Graphics)
        End If
    End Sub

	Private Sub vsbText_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles vsbText.ValueChanged
        Dim mshoIndex As Short
		Dim strCurrent As String

		If Not mblnInitializeDone Then Exit Sub

		mshoIndex = vsbText.GetIndex(CType(sender, System.Windows.Forms.VScrollBar))

		' Programmatic scrollbar moves set one of these guards, so those moves never re-sync the
		' panes.
		If gNotify.All_mblnChangingVsb Or (mintChangingVsb > 0) Then Exit Sub


		' Only the question pane with an open fill-in needs its typed text saved and its edit box
		' closed.
		If (meintCTOfPic(mshoIndex) = genuCT.QU) And Not IsNothing(mActiveFillIn) Then
			'we can take the current active text and compare it with
			'the saved one
			If rtfInput.Visible And Not IsNothing(mActiveFillIn) Then
                mRTF.FromControl(rtfInput, modMain.gVF.Stys)
                strCurrent = mRTF.ToVocFormat(modMain.gVF.Stys, False, False, False)

				If mActiveFillIn.mstrCurrent <> strCurrent Then
					'=> we must have learnt the old answer again !!!
					'(this can only be done, if maybe type was Focus_QU,
					' and the current value not locked)
					mActiveFillIn.mstrCurrent = strCurrent
					' The view positions are recalculated only when the edited text differs from
					' the saved text.
					CalcVP(genuCT.QU, False, -1, True)
				End If
			End If

			'the editbox selected here has to be removed, no FillIn needed any more
			mActiveFillIn = Nothing
			'text editbox should be hided
			If rtfInput.Visible Then rtfInput.Visible = False
			'the text should be cleared
			mblnPicTextClear(mshoPicMC) = True
			picText(mshoPicMC).Invalidate()

		End If

		' Every accepted scroll redraws the pane whose content kind is stored for this scrollbar
		' index.
		PrintVoc(meintCTOfPic(mshoIndex), True, False)

	End Sub

	Private Enum menuExactTrainType
		Super = 1
		Oral = 2
		Written = 3
		Dictation = 4
	End Enum

	Private Function ExamIsRunning() As Boolean

		ExamIsRunning = ((gUnitOpt.mshoLearnMode = 1) And gUnitOpt.mblnExamRunning)

	End Function

	Friend Sub PreOutputFrame(ByVal vSelection As clsSelection)

        ValidateControls(Me)

		PauseBegin()

		vSelection.GetFromAbfs(modMain.gVF, modMain.gResults, modMain.gAbfs)

	End Sub

	Friend Sub PostOutputFrame()

		PauseEnd()

	End Sub

	Private Sub CreateIndex()

		Dim vblnTryPersonalFolder As Boolean
		Dim vintReply As Integer
		Dim vIndexDict As clsDictIndex
		Dim vstrStatus As String

		' A failed build leaves mIndex as Nothing, so the next call tries again.
		If Not (mIndex Is Nothing) Then Exit Sub

		mIndex = New clsIndex

		MousePointerHourglass()

		vstrStatus = gfrmFrame.lblStatus.Text
		gfrmFrame.lblStatus.Text = Ty("Index der Vokabeldatei aktualisieren ...§03551§")

		vIndexDict = New clsDictIndex

		mstrIndexPathFile = ""
		vblnTryPersonalFolder = (gAct.meintLocation = clsFile.menuLocation.Personal)

		' At most two passes: the current location, then the personal folder. The loop stops after
		' the first pass if that was already the personal folder.
		Do
			'the cancel function is needed, at each time this
			'function is called the cancel flag is reseted
			gNotify.Index_mblnCancelCreate = False
			vintReply = mIndex.Create(gVF, vblnTryPersonalFolder, True, False, Nothing, False, False, vIndexDict)

			' Reply -3 gets one more try with the ignore flag, unless the user cancelled.
			If (vintReply = -3) And Not gNotify.Index_mblnCancelCreate Then
				'we must have another try with the ignore flag
				'to fix a disalignment, which normally is not existing
				vintReply = mIndex.Create(gVF, vblnTryPersonalFolder, True, True, Nothing, False, False, vIndexDict)
			End If

			If (vintReply = 0) Or vblnTryPersonalFolder Or gNotify.Index_mblnCancelCreate Then
				Exit Do
			End If

			'if desired (when a file isn't writable) we should at this
			'point try with user's application data folder
			vblnTryPersonalFolder = True

		Loop

		' A missing dictionary index also counts as failure, so index and path are reset together.
		If (vintReply <> 0) Or (vIndexDict Is Nothing) Then
			mIndex = Nothing
			mstrIndexPathFile = ""
		Else
			mstrIndexPathFile = vIndexDict.mstrIndexPathFile
		End If

		' The status text saved before the build is restored even on failure or cancel.
		gfrmFrame.lblStatus.Text = vstrStatus

		MousePointerDefault()

	End Sub

	''' <summary>
	''' Both button sets are switched together so they always show the same state.
	''' </summary>
	Private Sub EnableRightWrongLearned(ByVal vblnEnabled As Boolean)

		cmdRight.Enabled = vblnEnabled
		cmdWrong.Enabled = vblnEnabled
		cmdLearned.Enabled = vblnEnabled
		cmdRight2.Enabled = vblnEnabled
		cmdWrong2.Enabled = vblnEnabled
		cmdLearned2.Enabled = vblnEnabled

	End Sub

	Private Sub EnableSolve(ByVal vblnEnabled As Boolean)

		cmdSolve.Enabled = vblnEnabled
		cmdSolve2.Enabled = vblnEnabled

	End Sub

	'### Function for variable positioning the main phrase
	Friend Function AdjustPhrYPos() As Boolean

		' Returns True only when none of these checks excludes adjustment.
		If (gUnitOpt.mshoLearnMode = 1) And gUnitOpt.mblnExamRunning Then
			'exams are timed and mustn't be decorated
			Return False
		End If

		' Only position modes 2 and 3 allow adjustment.
		If gOptionsOpt.mshoPosQa = 0 Or gOptionsOpt.mshoPosQa = 1 Then
			' 0: question and answer have fix ypos from beginning
			' 1: question and answer have free ypos
			' 2: question has only one line
			' 3: answer has only one line
			Return False
		End If

		If gOptionsOpt.mblnPosQaDict And (gUnitOpt.meintTrainType = genuTT.Dictation) Then
			Return False
		End If

		If Not gOptionsOpt.mblnAdjustPhrYPos Then Return False

		clsVP.AdjustPhrYPos(mVP(1), mVP(2))
		Return True

	End Function

	''' <summary>
	''' mVP needs indices 1 to 4: menuWin.QU + 2 = 3 and menuWin.AN + 2 = 4.
	''' </summary>
	Private Sub ClearVP()

		mVP(menuWin.QU).Clear()
		mVP(menuWin.AN).Clear()
		mVP(menuWin.QU + 2).Clear()
		mVP(menuWin.AN + 2).Clear()

	End Sub


End Class
