Option Strict Off
Option Explicit On
Partial Friend Class frmTextFile
	Inherits System.Windows.Forms.Form
	
	Friend Enum menuImportResult
		None = 0
		MenuStep_1_2 = 1
		MenuStep_3_4 = 2
	End Enum
	
	'=========================================================================
	'
	' Programmname:     Text-Datei
	' Kurzbeschreibung: Dialog, welcher Parameter nach dem Import einer Text-
	'                   datei erfragt.
	' Aufrufe:          BlnOfChk ( Function ) - Modul: CommonControl
	'                   DoNothingWith ( Sub ) - Modul: CommonControl
	'                   ValidateControls ( Function ) - Modul: CommonControl
	'                   FormHide ( Sub ) - Modul: Forms
	'                   MinInt ( Function ) - Modul: CommonVar
	'
	'=========================================================================
	
#Region "Vom Windows Form-Designer generierter Code "
#End Region 
	
	' Diese Dateivariable ist TRUE, solange das Formular geladen ist und
	' verarbeitet wird:
	
	' Auswertung:
	
	' Hier wird der zu bearbeitete Text in Elemente zerlegt:
	' Hier wird der Suchplan abgelegt, um den aktuellen Datensatz/Feld einer
	' bestimmten Vokabel zuzuordnen:
	' Auswertung Prinzip ENDE
	
	
	' Eigenschaften der ersten Sprache:
	
	Private Function PrePrinToText(ByVal vPrePrin As clsPrePrin, ByVal vchrGapStyle As Char) As String
		If vPrePrin.meintField = clsVP.menuField.Gap And vPrePrin.meintCont = clsVP.menuCont.Text And vchrGapStyle <> Chr(0) Then
			If BlnOfChk(chkGapLen) Then
				' The gap is masked with the style character. It keeps the original length when
				' chkGapLen is checked and is fixed at 10 otherwise. A style of Chr(0) leaves the
				' text unmasked.
				PrePrinToText = New String(vchrGapStyle, Len(vPrePrin.mstrText))
			Else
				PrePrinToText = New String(vchrGapStyle, 10)
			End If
		Else
			PrePrinToText = vPrePrin.mstrText
		End If
	End Function
	
	Private Function VocLangStr(ByVal vstrCurText As String, ByVal vshoILang As Short, ByVal vshoIMeanSent As Short) As String
		' Eine (der beiden) Sprache(n) einlesen
		Dim shoIAdd As Short
		Dim intHomeIBrac As Integer
		Dim intHomeIComma As Integer
		Dim strFieldLangBegin As String
		Dim strAdd As String
		Dim strMed As String = ""
		Dim strSubelem As String
		VocLangStr = ""
		strAdd = ""
		strSubelem = ""
		' Vokabeltext der ersten Sprache zusammenstellen:
		strFieldLangBegin = gVF.PreStyOfLang(vshoILang, True) ' "Wort:" etc.
		' Line breaks become a Chr(2) placeholder. vbCrLf is replaced first so that one CR LF pair
		' gives one placeholder, not two.
		vstrCurText = SReplace(vstrCurText, vbCrLf, Chr(2))
		vstrCurText = SReplace(vstrCurText, vbCr, Chr(2))
		vstrCurText = SReplace(vstrCurText, vbLf, Chr(2))
		' Präpositionale Wendungen auslesen:
		If vshoIMeanSent = 1 Then
			' Entsprechend alle Sinn der ersten Sprache:
			'----------------------------------------------------------------------
			' gehört zu allen:
			VocLangStrMedExtract(vstrCurText, strMed)
			' Hinzufügungen immer isolieren:
			VocLangStrAddExtract(vstrCurText, strAdd)
			' Gegebenenfalls Kommata als Trenner beachten:
			If BlnOfChk(chkUseSep) Then
				' Zeiger auf aktuellen (letzten Buchstaben des) String(/Element):
				intHomeIComma = Len(vstrCurText)
				If intHomeIComma > 0 Then
					' Letzten Buchstaben der Hauptfunktion (Wendung) finden:
					Do While intHomeIComma > 1 AndAlso (Mid(vstrCurText, intHomeIComma, 1) = vbNullChar Or Mid(vstrCurText, intHomeIComma, 1) = Chr(1))
						intHomeIComma = intHomeIComma - 1
					Loop
					' Phrases ending in . ! ? ¡ or ¿ are never split at separators. Only Case Else
					' splits.
					Select Case Mid(vstrCurText, intHomeIComma, 1)
						Case "."
						Case "!"
						Case "?"
						Case "¡"
						Case "¿"
							' Wendung ist zu Ende; nicht weiter bearbeiten!
						Case Else
							' Wendung gefunden; Ende suchen.
							intHomeIComma = 0
							Do
								intHomeIComma = CInt(NextSd(intHomeIComma + 1, vstrCurText, ", &; & / ", False, strSubelem))
								If intHomeIComma > 0 Then ' noch ein Trenner gefunden
									' Separators inside round brackets stay part of the phrase.
									If TagsEmbracePos(vstrCurText, intHomeIComma, "(", ")") Then ' bzw. -Zeichen
										' Trenner in Tags: nicht als Trenner sehen!
									Else
										' Ausgabe-String verlängern
										vstrCurText = Microsoft.VisualBasic.Left(vstrCurText, intHomeIComma - 1) & "[/lin]" & vbCrLf & "  [lin][sep]" & strSubelem & "[/sep]" & strFieldLangBegin & Mid(vstrCurText, intHomeIComma + Len(strSubelem))
										' Skips past the inserted markup, minus one because the
										' next search starts at +1. Example: a ", " found at 5
										' with an empty strFieldLangBegin inserts 6+2+12+2+6 = 28
										' characters. The pointer becomes 32, so the search
										' resumes at 33, the first original character after the
										' separator.
										intHomeIComma = intHomeIComma + Len("[/lin]" & vbCrLf & "  [lin][sep]" & strSubelem & "[/sep]" & strFieldLangBegin) - 1
									End If
								End If
							Loop Until intHomeIComma = 0
					End Select
				End If
			End If ' BlnOfChk(chkUseSep) Then
			' Line breaks left over start new lines marked as paragraph separators.
			If InStr(vstrCurText, Chr(2)) > 0 Then
				vstrCurText = SReplace(vstrCurText, Chr(2), "[/lin]" & vbCrLf & "  [lin][sep][par][/sep]" & strFieldLangBegin)
			End If
			' The whole text is wrapped as one line. It starts with the language prefix, so the
			' first line needs no separator.
			vstrCurText = vbCrLf & "  [lin]" & strFieldLangBegin & vstrCurText & "[/lin]"
			' Auszeichnung vorne einfügen!
			VocLangStrAddInsert(vstrCurText, strAdd)
			VocLangStrMedInsert(vstrCurText, strMed)
			VocLangStr = vstrCurText
		Else
			' Füllerzeilen in mindestens einer der beiden Sprachen:
			'----------------------------------------------------------------------------
			' gehört zu allen:
			VocLangStrMedExtract(vstrCurText, strMed)
			' Hinzufügungen immer isolieren:
			VocLangStrAddExtract(vstrCurText, strAdd)
			' Lücken finden:
			If mstrGapMark1 <> "" And mstrGapMark2 <> "" Then
				intHomeIComma = 0
				Do
					Dim strGap As String
					shoIAdd = 0
					intHomeIComma = InStr(intHomeIComma + 1, vstrCurText, mstrGapMark1)
					intHomeIBrac = InStr(intHomeIComma + 1, vstrCurText, mstrGapMark2)
					If intHomeIComma > 0 And intHomeIBrac > 0 Then
						shoIAdd = 1
						strGap = Mid(vstrCurText, intHomeIComma + Len(mstrGapMark1), intHomeIBrac - intHomeIComma - Len(mstrGapMark1))
						vstrCurText = Microsoft.VisualBasic.Left(vstrCurText, intHomeIComma - 1) & "[gap]" & strGap & "[/gap]" & Mid(vstrCurText, intHomeIBrac + Len(mstrGapMark2))
						' Points at the last character of "[/gap]". Example: marks "<" and ">" in
						' "a<bc>d" give p=2 and q=5. "a[gap]bc[/gap]d" then puts the pointer at
						' 5-1+5+6-1 = 14, the closing "]".
						intHomeIComma = intHomeIBrac - Len(mstrGapMark1) + Len("[gap]") + Len("[/gap]") - 1
					End If
				Loop Until shoIAdd = 0
			End If
			' Outside the phrase mode, line breaks are joined with " - " instead.
			If InStr(vstrCurText, Chr(2)) > 0 Then
				vstrCurText = SReplace(vstrCurText, Chr(2), " - ")
			End If
			' Auszeichnungen vorne einfügen
			' Hinzufügungen vorne einfügen
			VocLangStrAddInsert(vstrCurText, strAdd)
			VocLangStrMedInsert(vstrCurText, strMed)
			' Here the single line is always marked as a paragraph separator.
			VocLangStr = vbCrLf & "  [lin][sep][par][/sep]" & strFieldLangBegin & vstrCurText & "[/lin]"
		End If ' If vshoIMeanSent = 1 Then
	End Function
	
	Private Sub ShowElements()
		cboGapMarkStyle.Visible = BlnOfChk(chkGapMark)
		cboMedStyle.Visible = BlnOfChk(chkShowMed)
		cboMedMarkStyle.Visible = BlnOfChk(chkMedMark)
		' ckkShowAdd.Value kann Null sein!
		f3dShowAdd.Visible = BlnOfChk(chkShowAdd(0))
	End Sub
	
	Friend Shared Function TFieldLangBegin(ByVal vintILang As Integer) As String
		TFieldLangBegin = gVF.mstrLang(vintILang) & ": "
	End Function
	
	' Aktuell eingestellte Texte (fehlerfrei) auslesen:
	Private Sub ReadMark()
		ReadMarkCalcMarks(BlnOfChk(chkGapMark), cboGapMarkStyle.SelectedIndex, cboGapMarkStyle.Text, 1, mstrGapMark1, mstrGapMark2)
		ReadMarkCalcMarks(BlnOfChk(chkMedMark), cboMedMarkStyle.SelectedIndex, cboMedMarkStyle.Text, 2, mstrMedMark1, mstrMedMark2)
	End Sub
	
	Private Sub UnloadMe()
		DoNothingWith(Me)
	End Sub
	
	Private Sub TextImportCalcSearch(ByRef rintIElem As Integer, ByRef rintJElem As Integer, ByVal vintCurElem As Integer)
		Dim intMaxIElem As Integer
		Dim intGroupLevel As Integer
		Dim intGroLeToTest As Integer
		Dim intGroMaInd As Integer
		' Suchplan zu erstellen; vorher ist mintNElem, um die Zeile zu
		' trennen:
		mintNSearch = 0
		' Erfassungsumfang nach unten beschränkt; wenn ausgewertete Zeile
		' nicht mehr erfasst werden soll:
		intMaxIElem = mintNElem
		' Zeilen-Startelement:
		intGroMaInd = vintCurElem
		rintIElem = vintCurElem
		Dim curElem As clsTextImportElem = mElem(rintIElem)
		intGroupLevel = curElem.mintGroupLevel
		Do
			'------------------------------------------------------------------------
			'------------------------------------------------------------------------
			' nur, wenn Gruppe im Hauptteil nur in einem Element der Zeile
			' vorhanden ist, darf die maximale Gruppentiefe fest bleiben;
			'------------------------------------------------------------------------
			'------------------------------------------------------------------------
			If curElem.mstrField = "}" Then ' Ende einer Gruppe
				' Bestimmen, ob diese Gruppe alleine steht:
				rintJElem = curElem.mintGroupMin
				' Jeweils in selbem Grad höher gruppierter Teil
				intGroLeToTest = mElem(rintJElem + 1).mintGroupLevel
				Do
					rintJElem = rintJElem + 1
					If rintJElem <= intGroMaInd Then
						Dim nextElem As clsTextImportElem = mElem(rintJElem)
						intGroLeToTest = MinInt(intGroLeToTest, nextElem.mintGroupLevel)
						If nextElem.mstrPrefix <> "" Then
							' Nur, wenn Wendung gefunden wurde, weitersuchen:
							TextImportIncrNSearch()
							' The last argument is True only when the group closes at the final
							' element.
							mSearch(mintNSearch) = New clsTextImportSearch(nextElem.mstrPrefix, rintJElem, rintIElem = mintNElem)
							If nextElem.mintGroupLevel > intGroLeToTest Then
								' Wenn die Gruppe nicht in selber Mindest-Tiefe bleibt, wird (nur)
								' bis zum Ende der Gruppe gesucht:
								Dim intMaxGroupLevel As Integer
								intMaxGroupLevel = nextElem.mintGroupLevel
								' Runs to the end of the deeper group, then steps back one so the
								' index stays on the group's last element.
								Do While rintJElem <= intGroMaInd AndAlso mElem(rintJElem).mintGroupLevel >= intMaxGroupLevel
									rintJElem = rintJElem + 1
								Loop
								rintJElem = rintJElem - 1
							Else
								Exit Do ' gebe geschlossene Gruppe wieder frei...
							End If
						End If
					End If
				Loop Until rintJElem >= intGroMaInd
				' Later groups are searched only up to the start of the group just handled.
				intGroMaInd = curElem.mintGroupMin
			End If
			'------------------------------------------------------------------------
			'------------------------------------------------------------------------
			' ab hier jeweils nur einen höher gruppierten Teil tiefer:
			'------------------------------------------------------------------------
			'------------------------------------------------------------------------
			' Abbruch bei ersten Element außerhalb der aktuellen Zeile:
			rintIElem = rintIElem + 1
			' Stops at the last element so the search never runs past the line.
			If rintIElem > mintNElem Then
				' Wichtig, damit das Wort nicht zu weit zurückreicht.
				Exit Do
			End If
			curElem = mElem(rintIElem)
			intGroupLevel = MinInt(intGroupLevel, curElem.mintGroupLevel)
			If curElem.mstrPrefix <> "" Then
				' Nur, wenn Wendung gefunden wurde, weitersuchen:
				TextImportIncrNSearch()
				mSearch(mintNSearch) = New clsTextImportSearch(curElem.mstrPrefix, rintIElem, False)
				If curElem.mintGroupLevel > intGroupLevel Then
					' Wenn die Gruppe nicht in selber Mindest-Tiefe bleibt, wird (nur)
					' bis zum Ende der Gruppe gesucht:
					Dim intMaxGroupLevel As Integer
					Dim tmpElem As clsTextImportElem = curElem
					intMaxGroupLevel = tmpElem.mintGroupLevel
					' The bounds test comes first so that mElem is not read past intMaxIElem.
					Do While rintIElem <= intMaxIElem AndAlso mElem(rintIElem).mintGroupLevel >= intMaxGroupLevel
						rintIElem = rintIElem + 1
					Loop
					' The loop leaves the index on the first element outside the group, so step
					' back one.
					rintIElem = rintIElem - 1
				Else
					Exit Do ' gebe geschlossene Gruppe wieder frei...
				End If
			End If
		Loop Until rintIElem > mintNElem
	End Sub
	
	' Existierende Vokabel aktualisieren (da nur Teil-Felder eingegeben sind):
	Private Shared Sub TextImportUpdateDRow(ByVal vdrow As DataRow, ByVal vblnUseVLang() As Boolean, ByVal vstrVLang(,) As String, ByRef rintNRead As Integer)
		Dim shoILang As Short
		' Index 1 of the second dimension is the word and index 2 is the phrase. Empty parts are
		' left out, and the new entry replaces the whole column value.
		For shoILang = 1 To 2
			If vblnUseVLang(shoILang) Then
				Dim strCurEntry As String = "" & vbCrLf & "[ent]"
				If vstrVLang(shoILang, 1) <> "" Then
					strCurEntry = strCurEntry & vbCrLf & " [wrd]" & StyleSimplify(vstrVLang(shoILang, 1)) & vbCrLf & " [/wrd]"
				End If
				If vstrVLang(shoILang, 2) <> "" Then
					strCurEntry = strCurEntry & vbCrLf & " [phr]" & StyleSimplify(vstrVLang(shoILang, 2)) & vbCrLf & " [/phr]"
				End If
				strCurEntry = strCurEntry & vbCrLf & "[/ent]"
				vdrow(gVF.mstrCOL_STR_ENT(shoILang)) = strCurEntry
				gVF.VocCaptRefresh(vdrow, shoILang)
			End If
			' Bei VocImportS2 nötig (kann wohl nicht vorkommen!):
			If IsDBNull(vdrow(gVF.mstrCOL_STR_ENT(shoILang))) Then
				vdrow(gVF.mstrCOL_STR_ENT(shoILang)) = "" & vbCrLf & "[ent]" & vbCrLf & " [wrd]" & vbCrLf & "  [lin][/lin]" & vbCrLf & " [/wrd]" & vbCrLf & "[/ent]"
				gVF.VocCaptRefresh(vdrow, shoILang)
			End If
		Next shoILang
		' Counts once per row, however many languages were written.
		rintNRead = rintNRead + 1
	End Sub
	
	Private Sub VocLangStrAddInsert(ByRef rstrCurText As String, ByRef rstrAddStr As String)
		Dim shoICt1 As Integer
		Dim shoICt2 As Integer
		Dim shoIAdd As Integer
		If rstrAddStr <> "" Then
			shoICt1 = 0
			Do
				'------------------------------------------------------------------------
				' Auch in Sprach-String: (nur) Anmerkung durch [add][/add] kennzeichnen:
				'------------------------------------------------------------------------
				shoIAdd = 0
				' Each Chr(1) in the text, in order, takes the next Chr(1)-terminated chunk of
				' rstrAddStr. The loop stops when either one runs out. Chunks used here are
				' removed from the caller's string.
				shoICt1 = InStr(shoICt1 + 1, rstrCurText, Chr(1))
				shoICt2 = InStr(rstrAddStr, Chr(1))
				If shoICt1 > 0 And shoICt2 > 0 Then
					shoIAdd = 1
					rstrCurText = Microsoft.VisualBasic.Left(rstrCurText, shoICt1 - 1) & "[add]" & Microsoft.VisualBasic.Left(rstrAddStr, shoICt2 - 1) & "[/add]" & Mid(rstrCurText, shoICt1 + Len(CStr(Chr(1))))
					' The pointer stays inside the inserted markup rather than past it. This works
					' because the inserted chunk holds no Chr(1), which is stripped when the
					' additions are extracted.
					shoICt1 = shoICt1 + shoICt2 - 1 - 1
					rstrAddStr = Mid(rstrAddStr, shoICt2 + Len(CStr(Chr(1))))
				End If
			Loop Until shoIAdd = 0
		End If
	End Sub
	
	Private Shared Sub VocLangStrMedInsert(ByRef rstrCurText As String, ByRef rstrMedStr As String)
		Dim shoICt1 As Integer
		Dim shoICt2 As Integer
		Dim shoIAdd As Integer
		If rstrMedStr <> "" Then
			shoICt1 = 0
			Do
				'------------------------------------------------------------------------
				' Auch in Sprach-String: (nur) Genus durch [med][/med] kennzeichnen:
				'------------------------------------------------------------------------
				shoIAdd = 0
				shoICt1 = InStr(shoICt1 + 1, rstrCurText, vbNullChar)
				shoICt2 = InStr(rstrMedStr, vbNullChar)
				If shoICt1 > 0 And shoICt2 > 0 Then
					shoIAdd = 1
					rstrCurText = Microsoft.VisualBasic.Left(rstrCurText, shoICt1 - 1) & "[med]" & Microsoft.VisualBasic.Left(rstrMedStr, shoICt2 - 1) & "[/med]" & Mid(rstrCurText, shoICt1 + Len(vbNullChar))
					shoICt1 = shoICt1 + shoICt2 - 1 - 1
					rstrMedStr = Mid(rstrMedStr, shoICt2 + Len(vbNullChar))
				End If
			Loop Until shoIAdd = 0
		End If
	End Sub
	
	Private Sub VocLangStrAddExtract(ByRef rstrCurText As String, ByRef rstrAddStr As String)
		Dim rintAdd As genuAT ' genuAT
		Dim shoIAdd2 As Integer
		Dim shoIBrac As Integer
		Dim shoICt1 As Integer
		Dim shoICt2 As Integer
		Dim shoICt4 As Integer
		Dim shoICt5 As Integer
		Dim itemOfField As String
		Dim strtmpWrd As String
		Dim strSubElem As String
		Dim strSubElem2 As String
		Dim strtmpValAdd As String
		rstrAddStr = ""
		' With the box unchecked, rstrAddStr stays empty and VocLangStrAddInsert does nothing.
		If BlnOfChk(chkShowAdd(0)) Then
			Do
				shoIAdd2 = 0
				shoICt1 = InStr(rstrCurText, " (")
				shoIBrac = 1
				If shoICt1 > 0 Then
					' Eingebettete Klammerpaare beachten:
					shoICt2 = shoICt1 + Len(" (") - 1
					Do
						shoICt2 = shoICt2 + 1
						If shoICt2 > Len(rstrCurText) Then
							Exit Do ' keine Klammer vorhanden!
						End If
						Select Case Mid(rstrCurText, shoICt2, 1)
							Case "("
								shoIBrac = shoIBrac + 1
							Case ")"
								shoIBrac = shoIBrac - 1
						End Select
						If shoIBrac = 0 Then
							Exit Do
						End If
					Loop
					' Vorher gab es ein Leerzeichen:
					If shoIBrac = 0 AndAlso (shoICt2 = Len(rstrCurText) Or InStr(",;", Mid(rstrCurText, shoICt2 + 1, 1)) > 0) Then
						shoIAdd2 = 1
						' The trailing "; " acts as a sentinel, so the last item is split off like
						' the others.
						strSubElem = Mid(rstrCurText, shoICt1 + Len(" ("), shoICt2 - shoICt1 - Len(" (")) & "; "
						' Für Nebenbedeutungen/Hinzufügungen: Kann mehrere ; enthalten:
						strtmpValAdd = ""
						Do
							shoICt4 = InStr(strSubElem, "; ")
							If shoICt4 > 0 Then ' noch ein Trenner gefunden
								itemOfField = Microsoft.VisualBasic.Left(strSubElem, shoICt4 - 1)
								strSubElem = Mid(strSubElem, shoICt4 + Len("; "))
								' Art der Substring-Funktion im Prinzip festlegen:
								' wird dort nur weiterverwendet, wenn durch ";" getrennt:
								rintAdd = genuAT.None
								' Items starting with the Ty text plus a space become genuAT.Wro.
								' Items starting with "= " become genuAT.Rig. Everything else
								' becomes genuAT.Inf with its text kept whole.
								Select Case StrComp(Microsoft.VisualBasic.Left(itemOfField, Len(Ty("nicht:§03473§") & " ")), Ty("nicht:§03474§") & " ", CompareMethod.Text)
									Case 0
										rintAdd = genuAT.Wro
										itemOfField = Mid(itemOfField, Len(Ty("nicht:§03475§") & " ") + 1)
									Case Else
										If StrComp(Microsoft.VisualBasic.Left(itemOfField, Len("= ")), "= ", CompareMethod.Text) = 0 Then
											rintAdd = genuAT.Rig
											itemOfField = Mid(itemOfField, Len("= ") + 1)
										Else
											rintAdd = genuAT.Inf
										End If
								End Select
								If rintAdd <> genuAT.None Then
									If rintAdd = genuAT.Inf Then
										' BEIM Parsen von eingebetteten Elementen originale
										' Klammerzeichen verwenden:
										ReplaceBr(itemOfField)
										strtmpValAdd = strtmpValAdd & gstrSfAdd(rintAdd) & itemOfField & gstrSfAddE(rintAdd)
									Else
										' Wro and Rig items are split again at ", ". The trailing
										' ", " terminates the last part. Parts after the first are
										' joined with "[sep], [/sep]".
										itemOfField = itemOfField & ", "
										strSubElem2 = ""
										Do
											shoICt5 = InStr(itemOfField, ", ")
											If shoICt5 > 0 Then ' noch ein Trenner gefunden
												strtmpWrd = Microsoft.VisualBasic.Left(itemOfField, shoICt5 - 1)
												ReplaceBr(strtmpWrd)
												strtmpValAdd = strtmpValAdd & gstrSfAdd(rintAdd) & strSubElem2 & strtmpWrd & gstrSfAddE(rintAdd)
												strSubElem2 = "[sep], [/sep]"
												itemOfField = Mid(itemOfField, shoICt5 + Len(", "))
											End If
										Loop Until shoICt5 = 0
									End If
								End If
							End If
						Loop Until shoICt4 = 0
						' Runden Klammern zur Trennung anderer Zeichen untereinander und 1:1 - Teilen zu verhindern:
						strtmpValAdd = SReplace(strtmpValAdd, Chr(1), "")
						rstrAddStr = rstrAddStr & strtmpValAdd & Chr(1)
						' Klammer-Zeichen löschen:
						rstrCurText = Microsoft.VisualBasic.Left(rstrCurText, shoICt1 - 1) & Chr(1) & Mid(rstrCurText, shoICt2 + Len(")"))
					End If
				End If
			Loop While shoIAdd2 = 1
		End If
	End Sub
	
	Private Sub VocLangStrMedExtract(ByRef rstrCurText As String, ByRef rstrMedStr As String)
		Dim shoILang As Short
		Dim shoICt1 As Integer
		Dim shoICt2 As Integer
		Dim shoICt4 As Integer
		Dim shoIPrin As Integer
		Dim n2 As Integer
		Dim strtmpValMed As String
		Dim shoIMeanSent As Integer
		Dim strSubElem As String
		Dim strSubElem2 As String
		Dim strSubElem3 As String
		rstrMedStr = ""
		' Extrahierung nur, wenn Markierungen existieren:
		If mstrMedMark1 <> "" And mstrMedMark2 <> "" Then
			shoICt1 = 0
			Dim hasMatch As Boolean
			Do
				hasMatch = False
				shoICt1 = InStr(shoICt1 + 1, rstrCurText, mstrMedMark1)
				shoICt2 = InStr(shoICt1 + 1, rstrCurText, mstrMedMark2)
				If shoICt1 > 0 And shoICt2 > 0 Then
					hasMatch = True
					Dim genuFilled As Boolean
					genuFilled = False
					Dim genuStrSumUnchk As String
					strSubElem = Mid(rstrCurText, shoICt1 + Len(mstrMedMark1), shoICt2 - shoICt1 - Len(mstrMedMark1))
					genuStrSumUnchk = LCase(strSubElem)
					' Sollte KEINE Markierung = eines GENUS sein wird jetzt keine Auszeichnung
					' (GENUS...GENUS) gebildet...
					For shoILang = 0 To 4
						For shoIMeanSent = 1 To gMedType(shoILang).mintNSuffix
							If InStr(genuStrSumUnchk, "." & gMedType(shoILang).mstrSuffix(shoIMeanSent)) > 0 Then
								genuFilled = True
								Exit For
							End If
						Next shoIMeanSent
						If genuFilled Then Exit For
					Next shoILang
					' Intern-Trenner (immer): wieder "*"
					If genuFilled Then
						strSubElem = SReplace(strSubElem, vbNullChar, "")
						' "; " becomes the internal separator "*". Each non-empty part is tagged
						' with its own genus type.
						strSubElem = SReplace(strSubElem, "; ", "*")
						strtmpValMed = strSubElem
						strSubElem = ""
						Do
							shoICt4 = InStr(strtmpValMed, "*")
							If shoICt4 = 0 Then
								' Without another "*", the rest of the string is the last part, so
								' the test below always holds.
								shoICt4 = Len(strtmpValMed) + 1
							End If
							If shoICt4 > 0 Then ' noch ein Trenner gefunden
								strSubElem2 = Trim(Microsoft.VisualBasic.Left(strtmpValMed, shoICt4 - 1))
								strtmpValMed = Mid(strtmpValMed, shoICt4 + Len("*"))
								If strSubElem2 <> "" Then
									' Wrapping the suffix in "*" restricts the match to a whole
									' "*"-delimited entry of mstrSuffixSum. Parts with no match
									' fall back to gMedType(0).
									strSubElem3 = "*" & LCase(SuffixOfFile(strSubElem2, False)) & "*"
									shoIPrin = 0
									For shoILang = 0 To 4
										If InStr(LCase(gMedType(shoILang).mstrSuffixSum), strSubElem3) > 0 Then
											shoIPrin = shoILang
											Exit For
										End If
									Next shoILang
									strSubElem = strSubElem & gstrSfMed(shoIPrin) & strSubElem2 & gstrSfMedE(shoIPrin)
								End If
							End If
						Loop While strtmpValMed <> ""
						rstrMedStr = rstrMedStr & strSubElem & vbNullChar
						n2 = 0
						If shoICt1 > 1 Then
							' Leerzeichen entfernen:
							'      Wenn danach noch ein Trennzeichen kommt, kann ein
							'      führendes Leerzeichen nicht nur aus Gründen der Optik entfernt
							'      werden, sondern ist für die Syntax notwendig (Der "Sprung
							'      beim Buchstabieren" würde sonst auf die vorderste Ebene gehen).
							If Mid(rstrCurText, shoICt1 - 1, 1) = " " And cboMedMarkStyle.SelectedIndex >= 0 Then
								n2 = 1
							End If
						End If
						' The marked span is replaced by one vbNullChar placeholder. When a style
						' is selected, the space before it is dropped as well.
						rstrCurText = Microsoft.VisualBasic.Left(rstrCurText, shoICt1 - 1 - n2) & vbNullChar & Mid(rstrCurText, shoICt2 + Len(mstrMedMark2))
					Else
						' Non-genus marks stay as text, and the search resumes after the closing
						' mark.
						shoICt1 = shoICt2 + Len(mstrMedMark2) - 1
					End If
				End If
			Loop Until hasMatch = False
		End If
	End Sub
	
	Friend Sub CloseForm()
		ValidateControls(Me)
		FormHide(Me, genuForm.TextFile, mblnActivated)
		UnloadMe()
	End Sub
	
	' Formular ausblenden:
	Private Sub HideForm()
		FormHide(Me, genuForm.TextFile, mblnActivated)
	End Sub
End Class
