' Exports the vocabulary selection to a text file, or to a preview window, by filling user-defined
' header, body and footer templates. TextExport runs the whole job: it validates the body
' template, picks the target, and then writes the header once, the body once per found vocabulary
' row, and the footer once, all through TextExportWriteText. TextExportTreatText replaces each
' [Caption] placeholder in a row's body with field content. Vocabulary-entry fields go through
' TextExportTreatVocLang, which composes the entry with a mask from CalcComposeMask. Right-to-left
' pieces are buffered and reversed by AddRevString.
Partial Friend Class frmTextFile
	Inherits System.Windows.Forms.Form
#Region "Deklarationen"
	
#End Region
#Region "Export"
	
	''' <summary>
	''' Writes one body per selected vocabulary that still exists in gVF.mdtabVoc. In preview mode
	''' the output goes to frmMedShow.txtPreview and stops at mTxtPreviewChar characters; otherwise
	''' it goes to a file chosen in a save dialog. All exits pass through ErrHand, which restores
	''' the status labels, the preview button and the mouse pointer, except the body-template error,
	''' which jumps to ErrMsgSub.
	''' </summary>
	Friend Sub TextExport(ByVal vblnAsPreview As Boolean, ByVal vSelection As clsSelection)
		
		Dim strErrFile As String
		Dim strOutFile As String = ""
		Dim intPos As Integer
		Dim drow As DataRow
		Dim dtmNow As Date
		Dim fstrOutFile As System.IO.FileStream
		Dim intFirstBracketOpen As Integer
		Dim intFirstBracketClose As Integer
		Dim intSecondBracketOpen As Integer
		Dim intSecondBracketClose As Integer
		Dim intRowLenHead As Integer
		Dim intFirstLastWrote As Integer
		Dim intRowCurrent As Integer
		Dim chrGapMarker As Char
		Dim intRowCount As Integer
		Dim intI As Integer
		' Slot 1 or 2 holds the caption of the sentence field for that language, and slot 0 stays
		' empty. TextExportTreatVocLang reads slot 3 - language to find the partner sentence.
		Dim strTFieldSentCapt(2) As String
		Dim intSelInd As Integer
		Dim intVocID As Integer
		Dim strRowHead As String
		Dim strRowCont As String
		Dim strRowLast As String
		Dim intINum As Integer
		Dim sb As System.Text.StringBuilder
		Dim strRowText As String
		Dim intMaxTextLen As Integer
		Dim blnIsTextAtEnd As Boolean
		Dim blnMaxTextLenOverflow As Boolean
		Dim tsr As System.IO.StreamWriter
		Dim strReturn As String
		Dim strRowWork As String
		Dim blnFound As Boolean
		Dim TField As clsTextFileField
		Dim strDefaultDir As String
		
		
		drow = Nothing
		fstrOutFile = Nothing
		tsr = Nothing
		
		
		Try
			
			' Nothing is written and no UI state is changed when the selection is empty.
			If vSelection.IsEmpty Then
				MsgBox(Ty("Es sind keine Vokabeln geladen oder ausgewählt!§03459§"))
				Exit Sub
			End If
			
			If vblnAsPreview Then
				MousePointerHourglass()
			End If
			
			' --- Welche Feldinhalte wurden als Satz angegeben?
			For intI = 1 To mFields.Count
				TField = mFields.mField(intI)
				With TField
					' Only vocabulary-entry fields of part 3 (sentence) are recorded. If two such
					' fields share a language, the later one in mFields wins.
					If .meintFieldType = genuFT.VocEntry And .mshoMeanSent = 3 Then
						strTFieldSentCapt(MinMaxSho(.mshoLang, 1, 2)) = .mstrCaption
					End If
				End With
			Next intI
			
			
			' The header, body and footer templates are converted once here. Each body is then a
			' fresh copy of strRowCont, so placeholders are resolved again for every row.
			strRowHead = ChangeText(Me.txtFirst.Text)
			strRowCont = ChangeText(Me.txtCont.Text)
			strRowLast = ChangeText(Me.txtLast.Text)
			
			Call ReadMark()
			
			intMaxTextLen = Me.mTxtPreviewChar.ToInt
			sb = New System.Text.StringBuilder
			
			' A body without any "[" could contain no field placeholder, so the export is refused
			' before any dialog or file is opened.
			If strRowCont = vbNullString Or InStr(strRowCont, "[") = 0 Then
				strErrFile = Ty("Bitte geben Sie an, wie die Textdatei aufgebaut sein soll, in die Sie Vokabeln exportieren möchten!§03460§") & vbNewLine & vbNewLine
				strErrFile = strErrFile & Ty("Klicken Sie dazu in das Feld 'Hauptteil' im Register 'Aufbau' und klicken Sie in der Liste 'Element einfügen' nacheinander die Elemente an, aus denen ein Vokabeleintrag in der Textdatei bestehen soll.§03461§") & " "
				strErrFile = strErrFile & Ty("(Z.B. erst die fremdsprachigen Stichwörter, dann ein Tabulator <TAB>, dann die deutschen Stichwörter, dann ein Zeilenvorschub <ENTER>)§03462§")
				' With intFirstBracketClose at 0, ErrMsgSub computes SelectionStart as
				' MinMaxInt(-2, 0, len) = 0 and uses the full text length as the selection length,
				' so the whole body box is highlighted.
				intFirstBracketClose = 0
				intRowLenHead = Len(txtCont.Text)
				GoTo ErrMsgSub
			End If
			
			If Not vblnAsPreview Then
				
				With gfrmFrame
					
					' The start folder is the last export folder if it still exists, else the
					' user's Documents folder, else gUser.mstrPathTxt.
					If gWinOpt.mstrTextExportPath <> vbNullString AndAlso PathExists(gWinOpt.mstrTextExportPath) Then
						strDefaultDir = gWinOpt.mstrTextExportPath
					ElseIf System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal) <> vbNullString Then
						strDefaultDir = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)
					Else
						strDefaultDir = gUser.mstrPathTxt
					End If
					
					CreateDirTree(gUser.mstrPathTxt, False)
					
					With .dlgSave
						.DefaultExt = ".txt"
						.Title = Ty("Textdatei exportieren§03463§")
						.FileName = ""
						.Filter = Tx(("~1 (*.txt)|*.txt|~2 (*.*)|*.*"), New String() {Ty("Textdateien§03464§"), Ty("Alle Dateien§03465§")})
						.FilterIndex = 0
						.InitialDirectory = strDefaultDir
					End With
					
					' --- Speicherdialog aufrufen:
					If .dlgSave.ShowDialog = System.Windows.Forms.DialogResult.Cancel Then
						strReturn = ""
						GoTo ErrHand
					End If
					
					' --- Zieldatei:
					strOutFile = .dlgSave.FileName
					' --- abbrechen, falls keine Zieldatei gewählt
					If strOutFile = vbNullString Then
						strReturn = ""
						GoTo ErrHand
					End If
					
					' The chosen folder is remembered as the start folder for the next export.
					gWinOpt.mstrTextExportPath = PathOf(strOutFile)
					
					' --- Statusmeldung:
					Me.lblStatusCapt.Text = Ty("Vokabeln in die Textdatei schreiben:§03466§")
					
				End With
			Else
				Me.lblStatusCapt.Text = Ty("Vokabeln ins Vorschaufenster schreiben:§03467§")
			End If
			
			
			Me.lblStatusCapt.Visible = True
			Me.lblStatus.Text = ""
			Me.lblStatus.Visible = True
			gfrmOutputFrame.cmdPreview.Enabled = False
			
			Me.Refresh()
			
			' --- Initialisierungen:
			intINum = 0
			' --- Zeilenzahl zählen:
			intRowCount = Me.mTxtNum.ToInt - 1
			
			' Chr(0) is passed on to PrePrinToText for the default gap style.
			Select Case Me.cboGapStyle.SelectedIndex
				Case 1 ' Unterstrich
					chrGapMarker = "_"c
				Case 2 ' Punktlinie
					chrGapMarker = "."c
				Case Else
					chrGapMarker = Chr(0)
			End Select
			
			dtmNow = Now
			
			If vblnAsPreview Then
				With frmMedShow
					.Text = Ty("Vorschau§03468§")
					.imgBitmap.Visible = False
					.picAvi.Visible = False
					.rtfDisplay.Visible = False
					.txtPreview.Text = ""
					.txtPreview.ReadOnly = True
					.txtPreview.Visible = True
				End With
				FormShow(frmMedShow, genuForm.MedShow)
			Else
				' --- Ausgabedatei öffnen:
				fstrOutFile = New System.IO.FileStream(strOutFile, System.IO.FileMode.Create, System.IO.FileAccess.Write, System.IO.FileShare.None)
				With fstrOutFile
					Select Case Me.cboEncoding.SelectedIndex
						Case 0 ' ANSI
							tsr = New System.IO.StreamWriter(fstrOutFile, System.Text.Encoding.Default)
						Case 1 ' Unicode
							tsr = New System.IO.StreamWriter(fstrOutFile, System.Text.Encoding.Unicode)
						Case 2 ' Unicode Big Endian
							tsr = New System.IO.StreamWriter(fstrOutFile, System.Text.Encoding.BigEndianUnicode)
						Case Else ' UTF8
							tsr = New System.IO.StreamWriter(fstrOutFile, System.Text.Encoding.UTF8)
					End Select
				End With
			End If
			
			
			' --- Header-Zeile schreiben:
			
			strRowText = TextWithNum(strRowHead, intRowCount + 1)
			
			blnIsTextAtEnd = False
			
			' The header is not forced out, so in preview mode it only joins the cache.
			Call TextExportWriteText(strRowText, sb, intMaxTextLen, blnMaxTextLenOverflow, vblnAsPreview, blnIsTextAtEnd, tsr)
			
			' --- Einzelne Vokabeln schreiben:
			For intSelInd = 1 To vSelection.Count
				
				intVocID = vSelection.mintVocID(intSelInd)
				
				' Rows.Find looks up the primary key. IDs no longer in the table are skipped
				' silently, and their row number is not consumed.
				drow = gVF.mdtabVoc.Rows.Find(intVocID)
				
				If Not drow Is Nothing Then
					
					intRowCount = intRowCount + 1
					
					strRowText = strRowCont
					
					Call TextExportTreatText(drow, strRowText, intVocID, dtmNow, intRowCount, intFirstBracketOpen, intFirstBracketClose, intSecondBracketOpen, intSecondBracketClose, intFirstLastWrote, blnFound, chrGapMarker, strTFieldSentCapt)
					
					blnIsTextAtEnd = False
					
					Call TextExportWriteText(strRowText, sb, intMaxTextLen, blnMaxTextLenOverflow, vblnAsPreview, blnIsTextAtEnd, tsr)
					
					' The preview limit was reached, so the remaining rows are not processed. The
					' footer is still passed on below.
					If blnMaxTextLenOverflow Then Exit For
					
				End If
				
				intINum = intINum + 1
				
				' The remaining count is shown every 10 items. With 25 selected it updates after
				' items 5, 15 and 25, showing 20, 10 and 0.
				If (vSelection.Count - intINum) Mod 10 = 0 Then
					Me.lblStatus.Text = CultStr(vSelection.Count - intINum, True)
					Me.lblStatus.Refresh()
					DoEvents(genuDoEventsReason.RefreshScreen)
				End If
				
			Next intSelInd
			
			' --- Footer-Zeile:
			strRowText = TextWithNum(strRowLast, intRowCount)
			
			' Forcing the footer flushes whatever is still cached into the preview box.
			blnIsTextAtEnd = True
			
			Call TextExportWriteText(strRowText, sb, intMaxTextLen, blnMaxTextLenOverflow, vblnAsPreview, blnIsTextAtEnd, tsr)
			
			' The writer and the stream are closed together only in file mode. In preview mode
			' nothing was opened.
			If Not vblnAsPreview Then
				' --- Ausgabedatei schließen:
				SecureClose(tsr, fstrOutFile)
			Else
				With frmMedShow.txtPreview
					.SelectionStart = 0
					.SelectionLength = 0
				End With
			End If
			
			drow = Nothing
			
			' --- Statusmeldung:
			If vSelection.Count = 1 Then
				strReturn = Tx(Ty("1 Vokabel wurde erfolgreich in die Datei ~1 exportiert!§03469§"), New String() {strOutFile})
			Else
				strReturn = Tx(Ty("~1 Vokabeln wurden erfolgreich in die Datei ~2 exportiert!§03470§"), New String() {CultStr(vSelection.Count), strOutFile})
			End If
			
		Catch exErr As Exception
			
			If Not vblnAsPreview Then
				SecureClose(tsr, fstrOutFile)
			End If
			drow = Nothing
			Call ErrorMsg(genuErrorLevel.High, exErr, strOutFile, "")
			strReturn = ""
			
		End Try
		
' Reached after a cancelled dialog, after a normal run and after the Catch block.
ErrHand: 
		Me.lblStatus.Text = "0"
		Me.lblStatus.Visible = False
		
		Me.lblStatusCapt.Text = ""
		Me.lblStatusCapt.Visible = False
		gfrmOutputFrame.cmdPreview.Enabled = True
		
		
		MousePointerDefault()
		
		' The preview never shows the success message.
		If vblnAsPreview Then
			Exit Sub
		End If
		
		If strReturn <> vbNullString Then
			MsgBox(strReturn, MsgBoxStyle.OkOnly, Me.Text)
		End If
		
		Exit Sub
		
		
' Reached only from the body-template check. It shows the explanation and highlights the body text
' box if that box is visible.
ErrMsgSub: 
		MousePointerDefault()
		MsgBox(strErrFile, MsgBoxStyle.OkOnly, Ty("Aufbaufehler im Hauptteil§03471§"))
		If Me.txtCont.Visible Then
			' --- Fehler in einem grafischen Objekt
			Me.txtCont.SelectionStart = MinMaxInt(intFirstBracketClose - 2, 0, Len(Me.txtCont.Text))
			Me.txtCont.SelectionLength = MaxInt(intRowLenHead, 0)
			SecureSetFocus(Me.txtCont)
		End If
	End Sub
	
	''' <summary>
	''' In file mode each piece is written straight to swrTS. In preview mode pieces collect in
	''' rstbTextCache and reach the text box only when vblnForceTextAdd is set or the limit is
	''' reached, so the box's Text is rebuilt only at those points. rblnStopWriting reports that the
	''' limit was hit.
	''' </summary>
	Private Shared Sub TextExportWriteText(ByVal vstrText As String, ByRef rstbTextCache As System.Text.StringBuilder, ByVal vintMaxTextLen As Integer, ByRef rblnStopWriting As Boolean, ByVal vblnAsPreview As Boolean, ByVal vblnForceTextAdd As Boolean, ByVal swrTS As System.IO.StreamWriter)
		
		rblnStopWriting = False
		
		If vblnAsPreview Then
			rstbTextCache.Append(vstrText)
			' The inner test decides between truncating at the limit and appending the whole
			' cache.
			If vblnForceTextAdd Or (frmMedShow.txtPreview.Text.Length + rstbTextCache.Length) >= vintMaxTextLen Then
				If (frmMedShow.txtPreview.Text.Length + rstbTextCache.Length) >= vintMaxTextLen Then
					' With a limit of 1000, 900 characters shown and 150 cached, only the first
					' 100 cached characters are appended, followed by "...".
					frmMedShow.txtPreview.Text = frmMedShow.txtPreview.Text & Microsoft.VisualBasic.Left(rstbTextCache.ToString, MaxInt(vintMaxTextLen - Len(frmMedShow.txtPreview.Text), 0)) & "..."
					rblnStopWriting = True
				Else
					frmMedShow.txtPreview.Text = frmMedShow.txtPreview.Text & rstbTextCache.ToString
				End If
				
				' The caller's builder is replaced through ByRef, so a flushed cache starts empty
				' for the next call.
				rstbTextCache = New System.Text.StringBuilder
				
			End If
		Else
			swrTS.Write(vstrText)
		End If
		
	End Sub
	
	''' <summary>
	''' Repeatedly finds the next [Caption] pair and replaces it, brackets included, with the
	''' content of the first mFields entry whose caption matches. Captions that match no field
	''' become empty text. The position parameters are ByRef so TextExportTreatVocLang can see, and
	''' move, the current placeholder bounds.
	''' </summary>
	Private Sub TextExportTreatText(ByVal vdrow As DataRow, ByRef rstrText As String, ByVal vintIVocID As Integer, ByVal vdtmINow As Date, ByVal vintINum As Integer, ByRef rintHPos As Integer, ByRef rintIPos As Integer, ByRef rintJPos As Integer, ByRef rintKPos As Integer, ByRef rintLPos As Integer, ByRef rblnFound As Boolean, ByVal vchrGapStyle As Char, ByVal vstrTFieldSentCapt() As String)
		' --- Inhalte der Felder einfügen
		
		' --  Durchsuchen nach [vvv] -------------------------------
		' --- eckig eingeschlossene Zeichenkette als Feldüberschrift auffassen:
		
		Dim intJ As Integer
		Dim intI As Integer
		Dim strFieldHead As String
		Dim strFieldCont As String
		Dim strElemNext As String
		Dim TField As clsTextFileField
		
		' rintHPos is the position after which the next "[" is searched. It starts at 0, which
		' means the whole string.
		rintHPos = 0
		Do 
			
			' --- vorderer eckiger Klammer suchen:
			rintIPos = InStr(rintHPos + 1, rstrText, "[")
			rintJPos = InStr(rintIPos + 1, rstrText, "]") ' --- hintere eckige Klammer suchen
			
			If rintIPos > 0 And rintJPos > 0 Then
				' --- eckige Klammer gefunden
				strFieldHead = Mid(rstrText, rintIPos + 1, rintJPos - rintIPos - 1) ' --- Feldüberschrift isolieren
				
				strFieldCont = ""
				
				' --- ggfs. nur zur Feststellung, ob ein Satz schon von Anfang an eingetragen war,
				' --- d.h. rintKPos <> intC_NOT_FOUND.
				rintKPos = InStr(rintJPos + 1, rstrText, "[")
				rintLPos = InStr(rintKPos + 1, rstrText, "]") ' --- hintere eckige Klammer suchen
				
				If rintKPos > 0 And rintLPos > 0 Then
					strElemNext = Mid(rstrText, rintKPos + 1, rintLPos - rintKPos - 1) ' --- Feldüberschrift isolieren
				Else
					strElemNext = ""
				End If
				
				' --- in TField enthaltene Felder prüfen:
				rblnFound = False
				
				If mFields.Count > 0 Then
					For intI = 1 To mFields.Count
						
						TField = mFields.mField(intI)
						
						' Captions are compared case-insensitively, and the first matching field
						' wins.
						If StrComp(TField.mstrCaption, strFieldHead, CompareMethod.Text) = 0 Then
							' --- Feld gefunden.
							' --- Inhalt für das Feld feststellen ...
							
							With TField
								
								Select Case .meintFieldType
									Case genuFT.VocID, genuFT.SelRef
										strFieldCont = CultStr(ObjInt(vdrow.Item(.mstrField), 0, 0))
									Case genuFT.SelNum
										strFieldCont = CultStr(ObjSng(vdrow.Item(.mstrField), 0.0!, 0.0!))
									Case genuFT.SelText, genuFT.SelAttr
										strFieldCont = ObjStr(vdrow.Item(.mstrField), "", "")
									Case genuFT.RefCont
										' The row's reference field supplies an ID, and
										' gVF.GetTableCont reads mstrField from mstrTable for that
										' ID.
										strFieldCont = gVF.GetTableCont(.mstrTable, ObjInt(vdrow.Item(.mstrRefField), 0, 0), .mstrField)
									Case genuFT.DateCreated
										strFieldCont = Trim(CultStr(ObjDtm(vdrow.Item(.mstrField)), False))
									Case genuFT.DateChanged
										strFieldCont = Trim(CultStr(ObjDtm(vdrow.Item(.mstrField)), False))
									Case genuFT.Num
										strFieldCont = CultStr(vintINum)
									Case genuFT.Value
										strFieldCont = CultStr(gResults.bytValue(vintIVocID))
									Case genuFT.FirstLearned
										' Int drops the fractional part of the stored learn value,
										' so only the date is printed.
										strFieldCont = Trim(CultStr(DtmOfDbl(Int(gResults.sngFirstLearned(vintIVocID))), False)) '12.7.09 --- Int
									Case genuFT.LastLearned
										strFieldCont = Trim(CultStr(DtmOfDbl(Int(gResults.sngLastLearned(vintIVocID))), False))
									Case genuFT.Age
										' A value of 0 or less means never learned and prints
										' "---". Otherwise the age is in whole days, for example
										' today's value 45000 minus Int(44990.7) = 44990 gives 10.
										If gResults.sngLastLearned(vintIVocID) > 0 Then
											strFieldCont = CultStr(DblOfDtm(vdtmINow.Date) - Int(gResults.sngLastLearned(vintIVocID)))
										Else
											strFieldCont = "---"
										End If
									Case genuFT.VocEntry
										' For a sentence pair this call can move rintJPos to the
										' second placeholder's "]". The replacement below then
										' swallows both placeholders and the text between them.
										strFieldCont = TextExportTreatVocLang(vdrow, rstrText, strElemNext, vchrGapStyle, TField, rintHPos, rintIPos, rintJPos, rintKPos, rintLPos, vstrTFieldSentCapt)
										
									Case Else ' ReadOnly
										' nothing to do
								End Select
							End With
							
							Exit For
						End If
						
					Next intI
				End If
				' The text from "[" through rintJPos is replaced by the content.
				rstrText = Microsoft.VisualBasic.Left(rstrText, rintIPos - 1) & strFieldCont & Mid(rstrText, rintJPos + 1)
				
				' The search resumes after the inserted content, so brackets inside field values
				' are never treated as placeholders. For "a[X]b" with content "hello", rintHPos =
				' 2 + 5 - 1 = 6, and the search continues at "b".
				rintHPos = rintIPos + Len(strFieldCont) - 1 ' --- suche neu ab dem Ende vom letzten [ ... ]
			Else
				rintIPos = 0
				rintJPos = 0
			End If
			
		Loop Until rintIPos = 0 Or rintJPos = 0
		
	End Sub
	
	''' <summary>
	''' Composes the field's entry into plain text. When a sentence field is followed directly by
	''' the other language's sentence placeholder, both sentences are composed, and their lines are
	''' interleaved using the template text before and between the two placeholders. In that case
	''' rintJPos is moved to the second "]".
	''' </summary>
	Private Function TextExportTreatVocLang(ByVal vdrow As DataRow, ByVal vstrText As String, ByVal vstrElemNext As String, ByVal vchrGapStyle As Char, ByVal vTField As clsTextFileField, ByVal vintHPos As Integer, ByVal vintIPos As Integer, ByRef rintJPos As Integer, ByVal vintKPos As Integer, ByVal vintLPos As Integer, ByVal vstrTFieldSentCapt() As String) As String
		Dim blnFirstColumn As Boolean
		Dim blnFSentAnyway As Boolean
		Dim intIPart As Integer
		Dim intQuestionPart As Integer
		Dim intIVP As Integer
		Dim intPagePrePrin As Integer
		Dim intFirstPart As Integer
		Dim intIPrePrin(2) As Integer
		Dim intIPrePrinLin(2) As Integer
		Dim intHPrePrin As Integer
		Dim intJPrePrinCol As Integer
		Dim chrLanguageMask() As clsVPComposeFormat
		Dim intLang() As Integer
		Dim intPart() As Integer
		Dim chrVP As clsVP
		Dim strResultText As New System.Text.StringBuilder
		Dim strRevText As New System.Text.StringBuilder
		Dim strText() As String
		Dim chrPrePrin As clsPrePrin
		
		' --- In TField enthaltenen Vokabeleinträge auflösen
		ReDim strText(2)
		
		ReDim intPart(2)
		ReDim intLang(2)
		ReDim chrLanguageMask(2)
		intLang(1) = vTField.mshoLang
		intPart(1) = vTField.mshoMeanSent
		' The entry is loaded into mVP(part), where part is the field's mshoMeanSent, and composed
		' for translation output without the gap wizard.
		mVP(intPart(1)).VEntry = New clsVEntry(intLang(1), ObjStr(vdrow(vTField.mstrField), "", ""), True, True, True, True, gVF, 3, False, "")
		mVP(intPart(1)).FillIns = New clsFillIns
		chrLanguageMask(1) = CalcComposeMask(vTField.mshoMeanSent, vTField.mshoLang)
		mVP(intPart(1)).Compose(genuCT.Irrelevant, chrLanguageMask(1), clsVP.menuGapWizard.DontUse, 0, clsAbf.menuCont.Translation, False)
		
		' The pair case applies only to a sentence field (part 3) whose following placeholder
		' carries the sentence caption of the other language, so language 1 pairs with slot 2 and
		' language 2 with slot 1.
		blnFSentAnyway = vTField.mshoMeanSent = 3 And vstrElemNext = vstrTFieldSentCapt(3 - intLang(1))
		If Not blnFSentAnyway Then
			chrVP = mVP(intPart(1))
			' An entry that composes to nothing yields empty text for the placeholder.
			If chrVP.mintNPrePrin = 0 Then
				Return ""
			End If
			
			' --- der Text ist nur in einer Sprache
			intHPrePrin = 0
			intIPrePrin(1) = 1
			
			intPagePrePrin = chrVP.mPrePrin(1).mintPar
			
			Do While intIPrePrin(1) <= chrVP.mintNPrePrin
				
				chrPrePrin = chrVP.mPrePrin(intIPrePrin(1))
				
				intIVP = chrPrePrin.mintPar
				
				' A step from paragraph 1 to paragraph 3 appends "¶¶" and restarts the column
				' count.
				If intIVP > intPagePrePrin Then
					AddRevString(strRevText, strResultText)
					Do
						strResultText.Append("¶"c)
						intPagePrePrin = intPagePrePrin + 1
					Loop Until intPagePrePrin >= intIVP
					intPagePrePrin = intIVP
					intHPrePrin = 0
				End If
				
				intJPrePrinCol = chrPrePrin.mintCol
				
				' Each column step adds " - ", so column 2 after column 0 gets two separators.
				If intJPrePrinCol > intHPrePrin Then
					AddRevString(strRevText, strResultText)
					Do
						strResultText.Append(" - ")
						intHPrePrin = intHPrePrin + 1
					Loop Until intHPrePrin >= intJPrePrinCol
					intHPrePrin = intJPrePrinCol
				End If
				
				' Right-to-left pieces are only collected here. Any left-to-right piece, separator
				' or final flush first emits them reversed as one block.
				If Me.IsReverse(chrPrePrin) Then
					' --- der Text ist in Schreibrichtung Rechts->links
					strRevText.Append(Me.PrePrinToText(chrPrePrin, vchrGapStyle))
				Else
					' --- der Text ist in Schreibrichtung Links->rechts
					AddRevString(strRevText, strResultText)
					strResultText.Append(Me.PrePrinToText(chrPrePrin, vchrGapStyle))
				End If
				
				intIPrePrin(1) = intIPrePrin(1) + 1
				
			Loop 
			
			
		Else
			' --- 2 Sprachen in einem "Satz"-Eintrag
			intLang(2) = 3 - intLang(1)
			' The partner sentence is kept in mVP(language), which is 1 or 2, so it never shares
			' mVP(3) with the first sentence.
			intPart(2) = intLang(2)
			mVP(intPart(2)).VEntry = New clsVEntry(intLang(2), ObjStr(vdrow(gVF.mstrCOL_STR_ENT(intLang(2))), "", ""), True, True, True, True, gVF, 3, False, "")
			mVP(intPart(2)).FillIns = New clsFillIns
			chrLanguageMask(2) = CalcComposeMask(vTField.mshoMeanSent, vTField.mshoLang) ' --- Satz2 aufbauen
			mVP(intPart(2)).Compose(genuCT.Irrelevant, chrLanguageMask(2), clsVP.menuGapWizard.DontUse, 0, clsAbf.menuCont.Translation, False)
			
			If mVP(intPart(1)).mintNPrePrin = 0 And mVP(intPart(2)).mintNPrePrin = 0 Then
				Return ""
			End If
			
			' For a row "A:[S1] B:[S2]" searched from 0, strText(1) is "A:" and strText(2) is "
			' B:".
			strText(1) = Mid(vstrText, vintHPos + 1, vintIPos - vintHPos - 1)
			strText(2) = Mid(vstrText, rintJPos + 1, vintKPos - rintJPos - 1)
			
			' --- der Text soll in 2 Spalten aufgeteilt werden
			For intQuestionPart = 1 To 2
				' Each language's line counter starts one below the line of its first composed
				' piece, so the first round emits that line.
				intIPrePrinLin(intQuestionPart) = mVP(intPart(intQuestionPart)).mPrePrin(1).mVLin.IndexInEntry - 1
				intIPrePrin(intQuestionPart) = 0
			Next intQuestionPart
			
			blnFirstColumn = True
			Do 
				
				' --- bei der Vorlage vorwärts gehen
				' --- Zeilenindex im Eintag erhöhen:
				For intQuestionPart = 1 To 2
					
					chrVP = mVP(intPart(intQuestionPart))
					intIPrePrinLin(intQuestionPart) = intIPrePrinLin(intQuestionPart) + 1
					
					' Every block except the very first is preceded by its language's template
					' text. The first "A:" is already in the row, so the output reads "A:" l1 "
					' B:" m1 "A:" l2 " B:" m2.
					If Not blnFirstColumn Then
						' --- Sprachenwechsel
						AddRevString(strRevText, strResultText)
						strResultText.Append(strText(intQuestionPart))
					End If
					blnFirstColumn = False
					
					
					' --- alle Sondertext-Markierungen ausgeben, deren
					' --- IndexInEntry <= intIPrePrinLin(intQuestionPart) ist:
					Do While intIPrePrin(intQuestionPart) < chrVP.mintNPrePrin
						chrPrePrin = chrVP.mPrePrin(intIPrePrin(intQuestionPart) + 1)
						' Pieces are emitted while they belong to the current line or an earlier
						' one. Both counters advance by one per round until every piece of both
						' entries has been emitted.
						If chrPrePrin.mVLin.IndexInEntry > intIPrePrinLin(intQuestionPart) Then Exit Do
						
						If Me.IsReverse(chrPrePrin) Then
							' --- der Text ist in Schreibrichtung Rechts->links
							strRevText.Append(Me.PrePrinToText(chrPrePrin, vchrGapStyle))
						Else
							' --- der Text ist in Schreibrichtung Links->rechts
							AddRevString(strRevText, strResultText)
							strResultText.Append(Me.PrePrinToText(chrPrePrin, vchrGapStyle))
						End If
						
						intIPrePrin(intQuestionPart) = intIPrePrin(intQuestionPart) + 1
					Loop 
				Next intQuestionPart
				
			Loop Until intIPrePrin(1) >= mVP(intPart(1)).mintNPrePrin And intIPrePrin(2) >= mVP(intPart(2)).mintNPrePrin
			
			' The caller replaces up to the second placeholder's "]".
			rintJPos = vintLPos
			
		End If
		
		' Flushes reversed text left at the end.
		AddRevString(strRevText, strResultText)
		
		Return strResultText.ToString
		
	End Function
	
	''' <summary>
	''' A piece counts as right-to-left only if its style index is valid and that style is marked
	''' backwards.
	''' </summary>
	Private Function IsReverse(ByVal vPrePrin As clsPrePrin) As Boolean
		
		Return gVF.Stys.IsValidStyInd(vPrePrin.mintISty) AndAlso gVF.Stys.mSty(vPrePrin.mintISty).mblnBackwards
		
	End Function
	
	''' <summary>
	''' Reverses the whole cache at once, so cached "ab" then "cd" are emitted as "dcba". The cache
	''' is reset only when it held text.
	''' </summary>
	Private Sub AddRevString(ByRef rstbRev As System.Text.StringBuilder, ByVal vstbResult As System.Text.StringBuilder)
		
		If rstbRev.Length > 0 Then
			vstbResult.Append(StrReverse(rstbRev.ToString))
			rstbRev = New System.Text.StringBuilder
		End If
		
	End Sub
	
#End Region
#Region "ControlsAbhängigkeiten"
	
	''' <summary>
	''' Both option handlers ignore changes before initialization is done and then refresh the
	''' dependent controls.
	''' </summary>
	Private Sub optAppend_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optAppend.CheckedChanged
		If Not mblnInitializeDone Then Exit Sub
		
		' --- Oberfläche anpassen
		Call ShowControls()
		
	End Sub
	
	''' <summary>
	''' The selection panel is hidden only for an import that does not overwrite. The warning is
	''' shown only for an import that overwrites.
	''' </summary>
	Private Sub ShowControls()
		gfrmOutputFrame.panSelection.Visible = Not gNotify.TextFile_mblnImport Or BlnOfOpt(Me.optOverwrite)
		Me.lblWarning.Visible = gNotify.TextFile_mblnImport And BlnOfOpt(Me.optOverwrite)
	End Sub
	
	Private Sub optOverwrite_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optOverwrite.CheckedChanged
		If Not mblnInitializeDone Then Exit Sub
		
		' --- Oberfläche wechseln
		Call ShowControls()
		
	End Sub
	
	Private Sub txtFirst_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtFirst.Enter
		TxtEnter(sender, e)
	End Sub
	
	Private Sub txtLast_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtLast.Enter
		TxtEnter(sender, e)
	End Sub
	
#End Region
#Region "CalcComposeMask"
	
	''' <summary>
	''' Builds the compose format for one entry part (1, 2 or 3) from the form's options. The main
	''' line shows no brackets, and additions and media follow the check boxes. A part of 0 or less
	''' returns an empty, unconfigured format.
	''' </summary>
	Private Function CalcComposeMask(ByVal vshoIPart As Short, ByVal vshoILang As Short) As clsVPComposeFormat
		Dim enuMedStyle As clsVP.menuMedStyle
		Dim strSep As String
		Dim chrResult As New clsVPComposeFormat
		
		strSep = ""
		If vshoIPart > 0 Then
			' --- Maske für einzelne Vokabeln oder Infofelder
			chrResult.Clear()
			chrResult.mLinMain.SetValues(False, "", "", "") ' --- linke Klammer nicht anzeigen, keine Trennung der Zeilen, keine rechte Klammer anzeigen
			Select Case vshoIPart
				Case 1
					chrResult.mLinMain.AddType(False, False, True, clsVPComposeFormat.ExistingSep, clsVPComposeFormat.ExistingSep, "", 1, mintMAX_PREVIEW_LEN) ' sonst: Wort: "×"/Wortart
				Case 2
					chrResult.mLinMain.AddType(True, False, True, "", "", "", 1, 1) ' sonst: Phrase: *phrase
				Case 3
					chrResult.mLinMain.AddType(True, False, True, "", "", "", 2, mintMAX_PREVIEW_LEN) ' --- Satz: Ganzer Satz
			End Select
			
			' --- Zusatz aufbauen:
			If BlnOfChk(Me.chkShowAdd(0)) AndAlso (BlnOfChk(Me.chkShowAdd(1)) Or BlnOfChk(Me.chkShowAdd(2)) Or BlnOfChk(Me.chkShowAdd(3))) Then
				chrResult.mLinAddOfWrd.SetValues(False, " (", "; ", ")")
				If BlnOfChk(Me.chkShowAdd(1)) Then _
					chrResult.mLinAddOfWrd.AddType(genuAT.Rig, False, True, "= " & clsVPComposeFormat.ExistingSep, clsVPComposeFormat.ExistingSep, "", 1, mintMAX_PREVIEW_LEN)
				If BlnOfChk(Me.chkShowAdd(2)) Then _
					chrResult.mLinAddOfWrd.AddType(genuAT.Wro, False, True, Ty("nicht:§03472§") & " " & clsVPComposeFormat.ExistingSep, clsVPComposeFormat.ExistingSep, "", 1, mintMAX_PREVIEW_LEN)
				If BlnOfChk(Me.chkShowAdd(3)) Then _
					chrResult.mLinAddOfWrd.AddType(genuAT.Inf, False, True, clsVPComposeFormat.ExistingSep, clsVPComposeFormat.ExistingSep, "", 1, mintMAX_PREVIEW_LEN)
				
				' Phrases and gaps reuse the word addition settings.
				chrResult.mLinAddOfPhr.CopyFrom(chrResult.mLinAddOfWrd)
				chrResult.mLinAddOfGap.CopyFrom(chrResult.mLinAddOfWrd)
			End If
			
			' --- Media aufbauen:
			If BlnOfChk(Me.chkShowMed) Then ' --- Media ausgeben
				With chrResult.mLinMediaOfWrd
					.SetValues(False, " " & Me.mstrMedMark1, "; ", Me.mstrMedMark2)
					.AddType(genuMTView.PhoIPA, False, True, " [", "; ", "]", False, 1, mintMAX_PREVIEW_LEN)
					.AddType(genuMTView.PhoHAPI, False, True, "", ", ", "", False, 1, mintMAX_PREVIEW_LEN)
					.AddType(genuMTView.Aud, False, True, "", ", ", "", False, 1, mintMAX_PREVIEW_LEN)
					.AddType(genuMTView.Pic, False, True, "", ", ", "", False, 1, mintMAX_PREVIEW_LEN)
					.AddType(genuMTView.Vid, False, True, "", ", ", "", False, 1, mintMAX_PREVIEW_LEN)
					.AddType(genuMTView.Txt, False, True, "", ", ", "", False, 1, mintMAX_PREVIEW_LEN)
				End With
				
				With chrResult.mLinMediaOfPhr
					.SetValues(False, " " & Me.mstrMedMark1, "; ", Me.mstrMedMark2)
					.AddType(genuMTView.PhoIPA, False, True, " [", "; ", "]", False, 1, mintMAX_PREVIEW_LEN)
					.AddType(genuMTView.PhoHAPI, False, True, "", ", ", "", False, 1, mintMAX_PREVIEW_LEN)
					.AddType(genuMTView.Aud, False, True, "", ", ", "", False, 1, mintMAX_PREVIEW_LEN)
					.AddType(genuMTView.Pic, False, True, "", ", ", "", False, 1, mintMAX_PREVIEW_LEN)
					.AddType(genuMTView.Vid, False, True, "", ", ", "", False, 1, mintMAX_PREVIEW_LEN)
					.AddType(genuMTView.Txt, False, True, "", ", ", "", False, 1, mintMAX_PREVIEW_LEN)
				End With
			End If
			
			' Any other index leaves enuMedStyle at the enum's default value.
			Select Case Me.cboMedStyle.SelectedIndex
				Case 0
					enuMedStyle = clsVP.menuMedStyle.File
				Case 1
					enuMedStyle = clsVP.menuMedStyle.FolderFile
				Case 2
					enuMedStyle = clsVP.menuMedStyle.PathFile
			End Select
			
			' The media flags are set from chkShowMed. The gap style then shows gap solutions
			' between mstrGapMark1 and mstrGapMark2.
			chrResult.SetMedStyle(BlnOfChk(Me.chkShowMed), True, enuMedStyle, clsVP.menuIPAStyle.Text, True, clsVP.menuSortStyle.Delete, "")
			' --- Lückenmarker WRD (an den oberer Zeile?) ausgeben
			chrResult.SetGapStyle(True, True, clsVP.menuGapCont.Solution, clsVP.menuGapStyle.NoMark, Me.mstrGapMark1, Me.mstrGapMark2)
			
		End If
		
		CalcComposeMask = chrResult
		
	End Function
	
#End Region
	
End Class
