' Imports a plain text file of vocabulary into the open vocabulary file, following a layout
' template typed into the form. TextImport first breaks the template into an element array of
' braces and bracketed field names, each with the literal text before it. It then works out which
' delimiter texts can follow each element and rejects layouts whose elements cannot be told apart.
' Only after that does it ask for the file, take write access, decode and trim the text, and walk
' it delimiter by delimiter, filling rows from the passed selection or new rows. The members
' mElem/mintNElem and mSearch/mintNSearch carry state between this parsing and
' TextImportCalcSearch, and TextImportUpdateDRow stores each finished entry.
Imports System.IO

Partial Friend Class frmTextFile
	Inherits System.Windows.Forms.Form
	
	
	''' <summary>
	''' vSelection supplies existing entries to overwrite in order when appending is off; once its
	''' rows are used up, or in append mode, new rows are created. Control moves through labels:
	''' TextImportFehler reports template errors and selects the faulty template text,
	''' TextImport_Exit saves and releases the file, and
	''' TextImportErgebnisHaempel/TextImportZeileLesen form the parse loop.
	''' </summary>
	Friend Sub TextImport(ByVal vSelection As clsSelection)
		Dim blnAppend, blnNewEntry, blnCalcColAnz As Boolean
		Dim intIndElemFound, intSearchFound, intNRowFound, intIndElemAct As Integer
		Dim intIndSearch, intIndElem, intNVoc, ilf, ilc As Integer
		' intGroup(level) holds the group ID of the innermost open brace at that nesting level;
		' its bounds 0..8 match the nesting limit checked when a brace opens.
		Dim intGroup(8), intVocID As Integer
		Dim drowVoc, drowPerson As DataRow
		Dim dtmDateNow As Date
		Dim blnOK As Boolean
		Dim fs As FileStream
		Dim ts As StreamReader
		Dim intPosStartText, intNLoop, intSearchFound2 As Integer
		Dim intivoc, ilgr As Integer
		Dim strText As String
		Dim intPosEndText As Integer
		Dim shoLang, shoMean As Short
		Dim sho As Integer
		Dim strLines As String
		Dim strPrefix, strKurzz As String
		Dim strText2 As String = ""
		Dim strOrgCont As String = ""
		Dim strName, strTitle As String
		Dim blnSuccess As Boolean
		Dim intGroupLevel, intGroupMax, intIndElemMinFind As Integer
		Dim strText1 As String = ""
		Dim blnNextEntry, blnFirstEntry, blnFound, DoTextImport As Boolean
		Dim strOpen As String = ""
		Dim strFile As String = ""
		Dim strLast As String = ""
		' strTextImImport(lang, meaning/sentence) collects entry text per language and per
		' mshoMeanSent value, and blnColAnz(lang) records that a language received text for the
		' current entry; both are reset whenever a new entry begins.
		Dim strTextImImport(2, 2) As String
		Dim blnColAnz(2) As Boolean
		Dim strFirst As String = ""
		Dim strMsg As String
		Dim objElem As clsTextImportElem
		Dim objElemFound As clsTextImportElem
		Dim objSearchFound As clsTextImportSearch
		Dim objSearchFound2 As clsTextImportSearch
		Dim objElemFound2 As clsTextImportElem
		Dim objField As clsTextFileField
		Dim strFileImportDir As String
		Dim objElemMin As clsTextImportElem

		Try

			modCommonVar.FixedLenStrInit(strOrgCont, 256)

			'Initialisieren
			blnCalcColAnz = False

			DoTextImport = True

			'========================================================
			'Importoptionen abfragen:

			'Anhängen oder ersetzen:
			blnAppend = blnOfOpt(optAppend)

			' In append mode, checks whether the row with the highest ID is empty in both
			' languages; if so, blnCalcColAnz lets the first imported entry reuse that row instead
			' of adding one.
			If blnAppend Then
				'Einträge anhängen

				gVF.CalcVocIDMax(gResults)

				'drowVoc: DataRow mit größter ID
				drowVoc = gVF.mdtabVoc.Rows.Find(gVF.mintVocIDMax)
				' Falls back to the last row in table order when no row has mintVocIDMax as its
				' key.
				If (drowVoc Is Nothing) And gVF.mdtabVoc.Rows.Count > 0 Then
					drowVoc = gVF.mdtabVoc.Rows(gVF.mdtabVoc.Rows.Count - 1)
				End If

				'Prüfen, ob der letzte Eintrag in beiden Sprachen leer ist
				If (drowVoc IsNot Nothing) Then
					blnCalcColAnz = True
					For ilc = 1 To 2
						strName = ObjStr(drowVoc(gVF.mstrCOL_STR_ENT(ilc)), "", "")
						' Only the text from the first '[ent]' onward is compared, so anything
						' before it in the stored value or in the empty-entry template is ignored.
						intivoc = InStr(strName, "[ent]")
						If intivoc > 0 Then strName = Mid(strName, intivoc)
						strTitle = clsVEntry.EmptyEntryText(gVF.PreStyOfLang(ilc, True))
						intivoc = InStr(strTitle, "[ent]")
						If intivoc > 0 Then strTitle = Mid(strTitle, intivoc)
						' A language counts as empty only if it equals the style's empty-entry
						' text or one of the two literal empty markups; other content in either
						' language clears the flag.
						If strName <> strTitle AndAlso strName <> "[ent]" & vbCrLf & " [wrd]" & vbCrLf & "  [lin][/lin]" & vbCrLf & " [/wrd]" & vbCrLf & "[/ent]" AndAlso strName <> "[ent]" & vbCrLf & "[/ent]" Then
							blnCalcColAnz = False
						End If
					Next
				End If

				' The row is looked up again when the first entry is written, so no reference is
				' kept across the file dialog.
				drowVoc = Nothing

			End If

			strFirst = ChangeText(txtFirst.Text)
			strOpen = txtCont.Text
			strLast = ChangeText(txtLast.Text)
			Call ReadMark()

			' A template without '[' contains no field, so nothing could be imported; the handler
			' then selects the whole text box (start 0, its full length).
			If strOpen = "" Or InStr(strOpen, "[") = 0 Then
				strMsg = ty("Bitte geben Sie an, wie die Textdatei aufgebaut ist, aus der Sie Vokabeln importieren möchten!§03434§") & vbCrLf & vbCrLf
				strMsg = strMsg & ty("Klicken Sie dazu in das Feld 'Hauptteil' im Register 'Aufbau' und klicken Sie in der Liste 'Element einfügen' nacheinander die Elemente an, aus denen ein Vokabeleintrag in der Textdatei aufgebaut ist.§03435§") & " "
				strMsg = strMsg & ty("(Z.B. erst die fremdsprachigen Stichwörter, dann ein Tabulator <TAB>, dann die deutschen Stichwörter, dann ein Zeilenvorschub <ENTER>)§03436§")

				'Cursor auf falsche Position im Textfeld Hauptteil setzen
				intPosStartText = 0
				intNLoop = Len(txtCont.Text)
				GoTo TextImportFehler

			Else
				'Anführungszeichen setzen
				strOpen = "{" & strOpen & "}"

				'intPosEndText = Bis einschließlich wohin bereits untersucht (=0 am Anfang)
				'intGroupMax = Größte ID der Verschachtelungsklammern
				mintNElem = 0
				intPosEndText = 0
				intGroupLevel = 0
				intGroupMax = 0

				' Because the template was wrapped in braces, mElem(1) is an outer '{' with group
				' ID 0 at level 1 and mElem(mintNElem) is its '}', so the first real element is
				' always index 2.
				Do
					' === Element suchen ===

					'objElem suchen und festlegen:
					objElem = New clsTextImportElem

					'Nach geschweifter oder eckiger Klammer suchen:
					intPosStartText = NextSd(intPosEndText + 1, strOpen, "{&[&}", False, strText2)
					If intPosStartText > 0 Then
						'Neues Element endeckt

						'Neues Element festlegen:
						With objElem
							' These positions serve only to select template text when an error is
							' reported; in strOpen they run one ahead of the text box because of
							' the added '{'.
							.mintTxtPosPrefix = intPosEndText + 1
							.mintTxtPosElemMin = intPosStartText
							.mintTxtPosElemMax = intPosStartText
						End With

						'Vor diesem Element gefundener Text:
						If intPosStartText - intPosEndText - 1 > 0 Then
							' Example: in '{[A]\t[B]}' the first ']' is at 4 and the next '[' at
							' 6, so the prefix of [B] is Mid(strOpen, 5, 1), the tab.
							objElem.mstrPrefix = Mid(strOpen, intPosEndText + 1, intPosStartText - intPosEndText - 1)
						Else
							objElem.mstrPrefix = ""
						End If

						Select Case Strings.Left(strText2, 1)

							Case "{"
								'Geschweifte Klammer
								With objElem
									'Die oeffnende geschweifte Klammer hat keinen Namen und keine Klassenbezeichnung
									.mstrField = "{"
									.mstrCaption = "{"
									.mintGroupLevel = intGroupLevel
								End With

								'Diese Verschachtelungsklammer speichern
								intGroupLevel = intGroupLevel + 1
								' The wrapper brace already takes level 1, so the limit of 8
								' leaves the user seven levels, the number shown in the message.
								' Leaving here is possible because nothing has been opened or
								' locked yet.
								If intGroupLevel > 8 Then
									strMsg = ty("Mehr als ~1 Ebenen von geschweiften Klammern sind nicht erlaubt!§03437§")
									Call MsgBox(Tx(strMsg, CultStr(7)))
									Exit Sub
								End If
								'Der Klammer eine Gruppe zuordnen
								objElem.mintGroupID = intGroupMax
								intGroup(intGroupLevel) = objElem.mintGroupID
								intGroupMax = intGroupMax + 1

								'Nächsten Platz vorbereiten
								intPosEndText = intPosStartText


							Case "["
								'Eckige Klammer

								'Name des Element auslesen
								intPosEndText = InStr(intPosStartText + 1, strOpen, "]")
								If intPosEndText = 0 Then
									strMsg = ty("Klammer ~1 fehlt!§03438§")
									strMsg = Tx(strMsg, "]")
									intNLoop = Len(txtCont.Text)
									GoTo TextImportFehler
								End If

								strText = Mid(strOpen, intPosStartText + 1, intPosEndText - intPosStartText - 1)

								'Feldnamen festlegen
								With objElem

									'Feldnamen aus einer eckigen Klammer lesen
									.mstrCaption = "[" & strText & "]"
									.mintTxtPosElemMax = intPosEndText

									.mintGroupLevel = intGroupLevel
									' A field takes the ID of the innermost group that is still
									' open.
									.mintGroupID = intGroup(intGroupLevel)

								End With

								blnOK = False
								' Compares case-insensitively against every known field caption;
								' the loop does not stop, so if several captions match, the last
								' one sets the field.
								For ilf = 1 To mFields.Count
									objField = mFields.mField(ilf)
									If StrComp(strText, objField.mstrCaption, CompareMethod.Text) = 0 Then
										blnOK = True
										With objElem
											.mstrField = objField.mstrField
											.meintFieldType = objField.meintFieldType
											.mshoLang = objField.mshoLang
											.mshoMeanSent = objField.mshoMeanSent
										End With
									End If
								Next

								If Not blnOK Then
									strMsg = ty("Unbekanntes Element ~1!§03439§")
									strMsg = Tx(strMsg, objElem.mstrCaption)
									'Cursor richtig stellen
									intNLoop = Len(strText) + 2
									GoTo TextImportFehler
								End If

							Case "}"
								'Geschweifte Klammer
								With objElem
									'Die schliessende geschweifte Klammer hat keinen Namen und keine Klassenbezeichnung
									.mstrField = "}"
									.mstrCaption = "}"
									.mintGroupLevel = intGroupLevel
									' The group ID is read before the level drops, so a closing
									' brace carries the same ID as its opening brace.
									.mintGroupID = intGroup(intGroupLevel)
								End With

								intGroupLevel = intGroupLevel - 1
								' Level 0 is legal only at the wrapper's own '}', the last
								' character of strOpen; reaching it earlier means more braces were
								' closed than opened, and one character is selected.
								If (intGroupLevel <= 0) And intPosStartText < Len(strOpen) Then
									strMsg = ty("Überschüssige Klammer ~1 !§03440§")
									strMsg = Tx(strMsg, "}")
									intNLoop = 1
									GoTo TextImportFehler
								End If

								'nächsten Platz vorbereiten:
								intPosEndText = intPosStartText

							Case Else
						End Select

						'Element in EL-Array aufnehmen:
						mintNElem = mintNElem + 1

						With objElem

							'Element in Array einfügen
							If mintNElem > mintMElem Then
								' The array grows five slots beyond the count; counting starts at
								' 1, so index 0 stays unused.
								mintMElem = mintNElem + 5
								ReDim Preserve mElem(mintMElem)
							End If
							mElem(mintNElem) = objElem

						End With

					Else
						'Kein weiteres Element endeckt
					End If

				Loop While intPosStartText <> 0

				' Braces still open after the scan leave the level above 0; the cursor goes to the
				' end of the text box with nothing selected.
				If intGroupLevel > 0 Then
					strMsg = ty("Klammer ~1 fehlt!§03441§")
					strMsg = Tx(strMsg, "}")
					intPosStartText = Len(strOpen)
					intNLoop = 0
					GoTo TextImportFehler
				End If


				'========================================================
				'Suche vorbereiten:

				'Jedem Element einer Gruppe den Index der öffnenden Klammer zuordnen
				For ilgr = 1 To mintNElem
					' Example: '[A]\t{[B],}' becomes '{[A]\t{[B],}}' with elements 1 '{' (ID 0), 2
					' [A], 3 '{' (ID 1), 4 [B], 5 '}', 6 '}'. Elements 1, 2 and 6 get mintGroupMin
					' 1, and elements 3 to 5 get 3. Deeper groups are not touched because only
					' matching IDs are set.
					If mElem(ilgr).mstrField = "{" Then
						For intNLoop = ilgr + 1 To mintNElem
							If mElem(intNLoop).mstrField = "}" And mElem(intNLoop).mintGroupID = mElem(ilgr).mintGroupID Then
								'Die schliessende Klammer wurde gefunden
								For ilc = ilgr To intNLoop
									If mElem(ilc).mintGroupID = mElem(ilgr).mintGroupID Then
										mElem(ilc).mintGroupMin = ilgr
									End If
								Next
								Exit For
							End If
						Next
					End If
				Next


				'intIndElemMinFind = Element ohne Suchtext
				'intIndElemAct = Kleinstes Element, mit dem ein neuer Eintrag beginnt
				intIndElemMinFind = 0
				' Starting past the last element lets MinInt find the smallest element that any
				' new-entry delimiter leads to.
				intIndElemAct = mintNElem + 1

				For intNLoop = 1 To mintNElem
					mElem(intNLoop).mblnCanBeFound = False
				Next intNLoop
				' Element 2 is where reading begins, so it counts as findable without any
				' delimiter unless it is a brace.
				If mElem(2).mstrField <> "{" And mElem(2).mstrField <> "}" Then
					mElem(2).mblnCanBeFound = True
				End If

				For intNLoop = 2 To mintNElem - 1
					objElemFound = mElem(intNLoop)

					'Bei allen findbaren eine Suche durchführen
					If intNLoop = 2 Or objElemFound.mstrPrefix <> "" Then
						intIndElemFound = intNLoop

						'Suche festlegen:
						TextImportCalcSearch(intSearchFound, intSearchFound2, intIndElemFound)

						If mintNSearch > 0 Then
							For intSearchFound = 1 To mintNSearch
								objSearchFound = mSearch(intSearchFound)

								If objSearchFound.mblnNextEntry Then intIndElemAct = MinInt(intIndElemAct, objSearchFound.mintElem)

								'Wenn Suchtexte gleich sind, die zugehörigen EL vergleichen:
								intIndElem = objSearchFound.mintElem
								objElemFound2 = mElem(intIndElem)
								objElemFound2.mblnCanBeFound = True

								' Two delimiters from the same element with equal text would leave
								' the next element ambiguous, so the layout is rejected. intNLoop
								' is then reused as the selection length; the jump leaves both
								' loops, so the outer count is not needed again.
								If intSearchFound < mintNSearch Then
									For intSearchFound2 = intSearchFound + 1 To mintNSearch
										objSearchFound2 = mSearch(intSearchFound2)
										If objSearchFound.mstrText = objSearchFound2.mstrText Then
											'Die suchenden EL bestimmen:
											intNLoop = objSearchFound2.mintElem

											strMsg = ty("Element Nr. ~1 '~2' und Nr. ~3 '~4' werden mit derselben Zeichenfolge ~5 eingeleitet!§03442§")
											strMsg = Tx(strMsg, CultStr(intIndElem), objElemFound2.mstrCaption, CultStr(intNLoop), mElem(intNLoop).mstrCaption, objSearchFound.mstrText)
											'Cursor auf falsches TextObjElem bringen

											intPosStartText = objElemFound2.mintTxtPosPrefix + 0
											intNLoop = objElemFound2.mintTxtPosElemMin - objElemFound2.mintTxtPosPrefix

											GoTo TextImportFehler
										End If
									Next intSearchFound2
								End If
							Next intSearchFound
						Else
							'Kein Suchtext für un suchbare EL gefunden
							intIndElemMinFind = intNLoop
						End If

					End If

				Next intNLoop

				'========================================================
				'Prüfen, ob alle Elemente Suchtexte besitzen,
				'wenn nicht, die fehlende eingeben lassen

				For intNLoop = 1 To mintNElem
					objElemFound = mElem(intNLoop)
					' Every field must be the target of some delimiter or be element 2; braces are
					' exempt.
					If objElemFound.mblnCanBeFound = False And objElemFound.mstrField <> "{" And objElemFound.mstrField <> "}" Then
						'Fehler wenn keine Abgrenzende Zeichenfolge vorgegeben wurde
						If mElem(intNLoop).mstrPrefix = "" Then
							strMsg = ty("Das Element Nr. ~1 '~2' ist nicht eindeutig abgegrenzt.§03443§")
							strMsg = Tx(strMsg, CultStr(intNLoop), mElem(intNLoop).mstrCaption) & " "
							strMsg = strMsg & ty("Bitte geben Sie an, mit welcher Zeichenfolge es eingeleitet wird!§03444§")
							'Cursor auf TextObjElem bringen
							intPosStartText = mElem(intNLoop).mintTxtPosElemMin
							intNLoop = 0
							GoTo TextImportFehler
						Else
							' An unreachable field that does have a prefix goes to UnexpectedCase
							' instead of a user message.
							UnexpectedCase("")
						End If

					End If
				Next intNLoop


				If intIndElemMinFind > 0 Then
					objElemMin = mElem(intIndElemMinFind)
					strMsg = ty("Die Abgrenzung des Elements Nr. ~1 '~2' zum nächsten Element fehlt!§03445§")
					strMsg = Tx(strMsg, CultStr(intIndElemMinFind), objElemMin.mstrCaption)
					intPosStartText = objElemMin.mintTxtPosElemMin
					' Selects the element's marker from its first to its last character, e.g.
					' positions 6 to 9 give length 4; a brace has min = max and gives 1.
					intNLoop = objElemMin.mintTxtPosElemMax - objElemMin.mintTxtPosElemMin + 1
					GoTo TextImportFehler
				End If

				' Checked only when some delimiter starts a new entry: every field must come at or
				' after the first element such a delimiter leads to. For example, if that element
				' is 4 while element 2 is a field, the layout is rejected.
				If intIndElemAct <= mintNElem Then
					'Jedes Element muß eindeutig mit Text abgegrenzt sein

					For intNLoop = 1 To mintNElem
						If mElem(intNLoop).mstrField <> "{" And mElem(intNLoop).mstrField <> "}" AndAlso intNLoop < intIndElemAct Then

							'Wenn Abgrenzung fehlt, das als Fehler melden:
							strMsg = ty("Das Ende eines Vokabeleintrags bzw. der Beginn eines neuen Eintrags ist nicht klar bestimmt!§03446§")
							strMsg = strMsg & " " & ty("Bitte geben Sie ein, mit welcher Zeichenfolge ein Vokabeleintrag eingeleitet oder beendet wird!§03447§")
							'Cursor auf TextObjElem bringen
							intPosStartText = 1
							intNLoop = 0
							GoTo TextImportFehler

						End If
					Next intNLoop

				End If

				'========================================================
				'Nach Text suchen und Spracheinträge festlegen:

				'Elemente übersetzen
				For intNLoop = 1 To mintNElem
					' Prefixes are converted only after validation; the parse loop recomputes its
					' searches from these converted prefixes, which are processed the same way as
					' strFirst and strLast.
					mElem(intNLoop).mstrPrefix = ChangeText(mElem(intNLoop).mstrPrefix)
				Next intNLoop

			End If

			'Pfad anpassen
			If Not String.IsNullOrEmpty(gWinOpt.mstrTextImportPath) AndAlso PathExists(gWinOpt.mstrTextImportPath) Then
				strFileImportDir = gWinOpt.mstrTextImportPath
			ElseIf Not String.IsNullOrEmpty(Environment.GetFolderPath(Environment.SpecialFolder.Personal)) Then
				strFileImportDir = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
			Else
				strFileImportDir = gUser.mstrPathTxt
			End If
			' The user's text folder is created whichever folder the dialog starts in.
			Call CreateDirTree(gUser.mstrPathTxt, False)

			'Datei öffnen
			Do
				With gfrmFrame.dlgOpen
					.DefaultExt = ".txt"
					.Title = ty("Textdatei importieren§03448§")
					.FileName = ""
					.Filter = Tx("~1 (*.txt)|*.txt|~2 (*.*)|*.*", ty("Textdateien§03449§"), ty("Alle Dateien§03450§"))
					.FilterIndex = 0
					.InitialDirectory = strFileImportDir
				End With
				' Cancel or an empty name ends without import and without a message; a name that
				' does not exist shows a warning and reopens the dialog.
				If gfrmFrame.dlgOpen.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
					strMsg = ""
					DoTextImport = False
					GoTo TextImport_Exit
				End If
				strFile = gfrmFrame.dlgOpen.FileName
				If String.IsNullOrEmpty(strFile) Then
					strMsg = ""
					DoTextImport = False
					GoTo TextImport_Exit
				End If
				If FileExists(strFile) Then
					Exit Do
				Else
					Call MsgBox(ty("Datei nicht gefunden!§03451§"), MsgBoxStyle.Exclamation, ty("Fehler§03452§"))
				End If
			Loop

			' Remembers the folder so the next import starts there.
			gWinOpt.mstrTextImportPath = PathOf(strFile)

			'Schreibzugriff auf die Vokabeldatei holen
			If gVF.SetWriteAccess(gAct.meintLocation, gAct.PathFile, False) <> genuVFOpenError.None Then
				strMsg = ""
				GoTo TextImport_Exit
			End If

			lblStatus.Text = ""
			lblStatusCapt.Text = ty("Vokabeln aus der Textdatei isolieren:§03453§")
			lblStatusCapt.Visible = True
			lblStatus.Visible = True
			Me.Refresh()

			MousePointerHourglass()

			' intNVoc counts stored entries, intNRowFound counts used rows of vSelection, and
			' intIndSearch is the element whose content is read next, starting at element 2.
			intNVoc = 0
			intNRowFound = 0

			intIndSearch = 2

			' blnNextEntry makes the first delimiter open an entry; blnFirstEntry marks a row
			' whose collected text still has to be stored.
			blnNextEntry = True

			strText1 = ""
			blnFirstEntry = False

			' One timestamp is used for all created and changed dates of this import.
			dtmDateNow = Now

			'Datei öffnen:
			fs = New FileStream(strFile, FileMode.Open, FileAccess.Read, FileShare.Read)
			'Encoding je nach Wunsch setzen
			Select Case cboEncoding.SelectedIndex
				Case 0
					'Automatisch die Kodierung feststellen. Wir gehen davon aus, dass Applikationen, die überhaupt eine Codepage angeben, auch eine BOM schreiben (dies ist auch in der UII-FAQ empfohlen)
					'es können aber leider auch Dateien erkannt werden, die ANSI enthalten und nur zufällig 239 187 191 an den Anfang schreiben
					Dim blnUTF8 As Boolean = False
					Try
						' The three bytes are the UTF-8 byte order mark; the stream is rewound so
						' the reader sees the file from the start.
						If fs.ReadByte() = 239 AndAlso fs.ReadByte() = 187 AndAlso fs.ReadByte() = 191 Then
							blnUTF8 = True
						End If
						fs.Position = 0
					Catch ex As Exception
						'NOP
					End Try
					ts = New StreamReader(fs, True)
					' The byte order mark is only evaluated on the first read.
					ts.Peek()
					' If the reader reports UTF-8 although the first bytes were not the UTF-8
					' mark, the file is reopened and read with the system default code page.
					If ts.CurrentEncoding Is System.Text.Encoding.UTF8 And Not blnUTF8 Then
						'in diesem Falle wieder alles zurückdrehen und ohne BOM die Standard-Codepage verwenden
						ts.Close()
						fs.Close()
						fs = New FileStream(strFile, FileMode.Open, FileAccess.Read, FileShare.Read)
						ts = New StreamReader(fs, System.Text.Encoding.Default)
					End If
				Case 1
					ts = New StreamReader(fs, System.Text.Encoding.Default)
				Case 2
					ts = New StreamReader(fs, System.Text.Encoding.Unicode)
				Case 3
					ts = New StreamReader(fs, System.Text.Encoding.BigEndianUnicode)
				Case Else
					ts = New StreamReader(fs, System.Text.Encoding.UTF8)
			End Select

			' The whole file is read into one string and the file is closed before any parsing.
			strLines = ts.ReadToEnd()
			SecureClose(ts, fs)
			If strLines Is Nothing Then strLines = ""

			' intPosEndText becomes the first character after strFirst; if strFirst is missing, it
			' points past the end, and the text is cut to nothing.
			intPosEndText = 1
			If strFirst <> "" Then
				intPosEndText = InStr(strLines, strFirst)
				If intPosEndText = 0 Then
					intPosEndText = strLines.Length + 1
				Else
					intPosEndText += strFirst.Length
				End If
			End If

			intPosStartText = strLines.Length + 1
			If strLast <> "" Then
				intPosStartText = InStr(intPosEndText, strLines, strLast)
				If intPosStartText = 0 Then intPosStartText = strLines.Length + 1
			End If

			' Cutting happens only when a marker narrowed the range. Example: 'HEAD|a\tb|END' with
			' first 'HEAD|' and last 'END' gives start 6 and end 10 and keeps the four characters
			' 'a\tb|'. Without markers the difference equals the length and nothing is cut.
			If intPosStartText - intPosEndText < strLines.Length Then
				strLines = Mid(strLines, intPosEndText, intPosStartText - intPosEndText)
				intPosEndText = 1
			End If


TextImportErgebnisHaempel:
			' Each pass recomputes the delimiters that may follow element intIndSearch; when there
			' are none, reading ends at TextImportErgebnis.
			TextImportCalcSearch(intSearchFound, intSearchFound2, intIndSearch)
			If mintNSearch > 0 Then
TextImportZeileLesen:
				'Zeichenkette lesen:

				'Position des ersten zu suchenden Textes ermitteln:

				blnFound = False

				' Picks the earliest delimiter in the buffer; on equal positions the first in
				' mSearch wins. Example: 'house\tHaus\r\n' with searches '\t' and '\r\n' picks the
				' tab at 6.
				If Len(strText1) > 0 Then
					intSearchFound = 0
					intIndElemFound = 0
					For intNLoop = 1 To mintNSearch
						intSearchFound2 = InStr(strText1, mSearch(intNLoop).mstrText)
						If intSearchFound2 > 0 AndAlso (intIndElemFound = 0 Or intSearchFound2 < intIndElemFound) Then
							blnFound = True
							intSearchFound = intNLoop
							intIndElemFound = intSearchFound2
						End If
					Next intNLoop
				End If

				' Without a match, 256 more characters are appended and the whole buffer is
				' searched again, so a delimiter split across two slices is still found.
				If Not blnFound Then
					If intPosEndText > strLines.Length Then
						If strText1 <> "" Then
							'Bis zum Ende, wenn Text nicht gefunden
							intIndElemFound = strText1.Length + 1
							intSearchFound = mintNSearch
						Else
							GoTo TextImportErgebnis
						End If
					Else
						strText1 = strText1 & Mid(strLines, intPosEndText, 256)
						intPosEndText += 256
						GoTo TextImportZeileLesen
					End If
				End If

				' Text before the delimiter is the element's content; the buffer keeps only what
				' follows the delimiter.
				strPrefix = Strings.Left(strText1, intIndElemFound - 1)
				strText1 = Mid(strText1, intIndElemFound + Len(mSearch(intSearchFound).mstrText))

				If blnNextEntry Then
					'Letzten Eintrag speichern
					If blnFirstEntry Then
						' Stores the previous entry before the row variable is reused; intNVoc is
						' only passed here and never changed elsewhere in this method.
						TextImportUpdateDRow(drowVoc, blnColAnz, strTextImImport, intNVoc)
						blnFirstEntry = False
					End If

					strTextImImport(1, 1) = ""
					strTextImImport(1, 2) = ""
					blnColAnz(1) = False
					strTextImImport(2, 1) = ""
					strTextImImport(2, 2) = ""
					blnColAnz(2) = False
					blnNewEntry = False
					' Append mode, or a selection already used up, creates new rows; otherwise the
					' next selected entry is overwritten.
					If blnOfOpt(optAppend) Or intNRowFound >= vSelection.Count Then
						'Neuen Eintrag beginnen
						blnNewEntry = True
						' The empty last row found at the start is reused only for the first
						' entry, since the flag is cleared here.
						If blnCalcColAnz Then
							blnCalcColAnz = False

							'Letzten leeren Eintrag wiederverwenden
							drowVoc = gVF.mdtabVoc.Rows.Find(gVF.mintVocIDMax)
							If (drowVoc Is Nothing) And gVF.mdtabVoc.Rows.Count > 0 Then
								drowVoc = gVF.mdtabVoc.Rows(gVF.mdtabVoc.Rows.Count - 1)
							End If
							If Not (drowVoc Is Nothing) Then
								intVocID = ObjInt(drowVoc("Nr"), 0, 0)
								gResults.ReDimResult(intVocID)
								' The reused row keeps its ID and is entered in gResults the same
								' way as a new row.
								gResults(intVocID) = 1
								gResults.intSort(intVocID) = intVocID

								drowVoc("DateChanged") = IIfDtm(True, dtmDateNow.Date, dtmDateNow)
								blnNewEntry = False
							End If
						End If
					Else
						'Existierenden Eintrag ändern
						intNRowFound = intNRowFound + 1

						' A selected ID without a row falls back to creating a new one.
						intVocID = vSelection.mintVocID(intNRowFound)
						drowVoc = gVF.mdtabVoc.Rows.Find(intVocID)
						If Not (drowVoc Is Nothing) Then
							drowVoc("DateChanged") = IIfDtm(True, dtmDateNow.Date, dtmDateNow)
						Else
							'kein Eintrag gefunden
							blnNewEntry = True
						End If

					End If

					If blnNewEntry Then
						' When no further entry is allowed, reading stops; entries stored so far
						' remain.
						If Not gAccess.AllowsNewEntry(gVF.mdtabVoc, True) Then
							'Import abbrechen
							GoTo TextImportErgebnis
						End If

						'Neuen Eintrag festlegen
						drowVoc = gVF.mdtabVoc.NewRow

						'Neue Nr festlegen und Nr eintragen
						intVocID = gVF.mintVocIDMax + 1

						drowVoc("Nr") = intVocID
						gResults.ReDimResult(intVocID)
						gResults(intVocID) = 1
						gResults.intSort(intVocID) = intVocID

						drowVoc("DateCreated") = IIfDtm(True, dtmDateNow.Date, dtmDateNow)
						drowVoc("DateChanged") = IIfDtm(True, dtmDateNow.Date, dtmDateNow)

						gVF.mdtabVoc.Rows.Add(drowVoc)
						gVF.mintNVoc = gVF.mintNVoc + 1
						gVF.mintVocIDMax = intVocID
					End If

					'Hinzufügenden Eintrag in Autorenliste aufnehmen
					If gVF.mblnEnterAuthor Then gVF.AuthorAdd(drowVoc, gUser.Shortcut)

					intVocID = ObjInt(drowVoc("Nr"), 0, 0)
					blnFirstEntry = True
				End If


				'Element in Spalte speichern:
				strKurzz = mElem(intIndSearch).mstrField

				If strKurzz <> "{" And strKurzz <> "}" Then
					With mElem(intIndSearch)
						Select Case .meintFieldType
							Case genuFT.VocEntry
								shoLang = .mshoLang
								shoMean = .mshoMeanSent
								' Several elements mapped to the same language and part are
								' concatenated in order of appearance.
								strTextImImport(shoLang, shoMean) = strTextImImport(shoLang, shoMean) & VocLangStr(strPrefix, shoLang, shoMean)
								blnColAnz(shoLang) = True
							Case genuFT.VocID
								'Das darf natürlich nicht geändert werden, die ID wird immer neu festgelegt
							Case genuFT.DateChanged, genuFT.DateCreated
								drowVoc(strKurzz) = CultDtm(strPrefix)
							Case genuFT.SelRef
								drowVoc(strKurzz) = CultInt(strPrefix, 0)
							Case genuFT.RefCont
								'prüfen, ob Tabelle vorhanden ist:
								If Not gVF.TableExists(strKurzz) Then Exit Select

								'Zuerst prüfen, ob neuer Eintrag schon bekannt ist:
								blnSuccess = False
								' sho tracks the highest ID seen. The loop stops at a match, but
								' then sho is unused; without a match all rows are scanned, so a
								' new row gets max + 1, e.g. IDs 1 and 4 give 5. Empty content
								' without a match sets no reference.
								sho = 0

								'gefunden festlegen
								For Each drowPerson In gVF.mdset.Tables(strKurzz).Rows
									sho = MaxInt(sho, ObjInt(drowPerson(clsVF.IDColumn(strKurzz)), 0, 0))
									If ObjStr(drowPerson(strKurzz), "", "") = strPrefix Then
										blnSuccess = True
										drowVoc(clsVF.IDRefColumn(strKurzz)) = ObjInt(drowPerson(clsVF.IDColumn(strKurzz)), 0, 0)
										Exit For
									End If
								Next

								'wenn nicht gefunden: neuen Eintrag aufnehmen
								If Not blnSuccess Then
									If strPrefix <> "" Then
										drowPerson = gVF.mdset.Tables(strKurzz).NewRow
										drowPerson(strKurzz) = strPrefix
										drowPerson(clsVF.IDColumn(strKurzz)) = sho + 1
										drowVoc(clsVF.IDRefColumn(strKurzz)) = ObjInt(drowPerson(clsVF.IDColumn(strKurzz)), 0, 0)
										gVF.mdset.Tables(strKurzz).Rows.Add(drowPerson)
									End If

								End If

								'reset fields
								drowPerson = Nothing

							Case genuFT.SelNum
								drowVoc(strKurzz) = CultInt(strPrefix, 0)
							Case genuFT.SelText, genuFT.SelAttr
								If strPrefix <> "" Then
									drowVoc(strKurzz) = strPrefix
								End If

							Case genuFT.Value
								' Values outside 0..100 are clamped before conversion to a byte.
								gResults.bytValue(intVocID) = CByte(MinMaxInt(CultInt(strPrefix, 0), 0, 100))
							Case genuFT.FirstLearned
								' Learning dates are clamped between DtmMinValue and today.
								gResults.sngFirstLearned(intVocID) = CSng(DblOfDtm(MinMaxDtm(CultDtm(strPrefix).Date, DtmMinValue, dtmDateNow.Date)))
							Case genuFT.LastLearned
								gResults.sngLastLearned(intVocID) = CSng(DblOfDtm(MinMaxDtm(CultDtm(strPrefix).Date, DtmMinValue, dtmDateNow.Date)))
							Case genuFT.Age
								' The age in days is clamped to 0..today's serial value and
								' truncated, then subtracted from today; e.g. 3.7 sets the last
								' learned date to three days ago.
								gResults.sngLastLearned(intVocID) = CSng(DblOfDtm(dtmDateNow.Date.AddDays(-Int(MinMaxDbl(CultDbl(strPrefix, 0.0#), 0.0#, DblOfDtm(dtmDateNow.Date))))))

						End Select
					End With
				End If

				'Nächst auszuwertendes Element bestimmen
				intIndSearch = mSearch(intSearchFound).mintElem
				blnNextEntry = mSearch(intSearchFound).mblnNextEntry

				' When the next element is the wrapper's closing brace and element 2 has no
				' leading text, reading wraps to element 2 and starts a new entry.
				If intIndSearch = mintNElem Then
					If mElem(2).mstrPrefix = "" Then
						intIndSearch = 2
						blnNextEntry = True
					End If
				End If

				'Kontrollausgabe:
				If intNVoc Mod 10 = 0 Then
					lblStatus.Text = CultStr(intNVoc, True)
					lblStatus.Refresh()
					modCommonControl.DoEvents(modCommonControl.genuDoEventsReason.RefreshScreen)
				End If

				GoTo TextImportErgebnisHaempel

			End If


TextImportErgebnis:
			' The last entry is stored here because only the next new-entry delimiter would
			' otherwise store it.
			If blnFirstEntry Then
				TextImportUpdateDRow(drowVoc, blnColAnz, strTextImImport, intNVoc)
				blnFirstEntry = False
			End If

			drowVoc = Nothing

			'Prüfen, ob überhaupt Vokabeln eingetragen wurden:
			If intNVoc > 0 Then
				' The date index is rebuilt only when at least one entry was stored.
				gVF.IndexDateTimeSet()

				If intNVoc = 1 Then
					strMsg = ty("1 Vokabel wurde aus der Textdatei ~1 in die Vokabeldatei importiert!§03454§")
					strMsg = Tx(strMsg, strFile)
				Else
					strMsg = ty("~1 Vokabeln wurden aus der Textdatei ~2 in die Vokabeldatei importiert!§03455§")
					strMsg = Tx(strMsg, CultStr(intNVoc, True), strFile)
				End If
			Else

				strMsg = ty("Es wurden keine Vokabeln gefunden. Bitte überprüfen Sie, ob der Aufbau der Textdatei mit dem von Ihnen angegebenen Aufbau übereinstimmt!§03456§")

				DoTextImport = False

			End If


		Catch ex As Exception
			' Any exception shows its own error message, and the summary message is cleared.
			ErrorMsg(genuErrorLevel.Medium, ex, strFile, ty("Fehler beim Einlesen der Datei§03457§"))
			strMsg = ""
		End Try

' Reached after a normal finish, after cancelling the dialog, after a failed write access, or
' after an exception.
TextImport_Exit:

		drowVoc = Nothing

		lblStatusCapt.Text = ""
		lblStatusCapt.Visible = False
		lblStatus.Visible = False

		'Nach der Grundfunktion

		If gVF.HasWriteAccess Then
			'Anzahl der Vokabeln berechnen
			gVF.CalcNVoc()
			'Vokabeldatei speichern
			gAct.SaveVF(gVF, gUser, False)
			' The user results are saved with the file because new and reused rows were entered in
			' gResults.
			gAct.SaveVT3VFUser(gVF, gUser, gVFUserOpt, gResults, Nothing)
		End If

		If strMsg <> "" Then
			Call MsgBox(strMsg, MsgBoxStyle.OkOnly, Me.Text)
		End If

		' DoTextImport stays true unless the dialog was cancelled or nothing was found, and it
		' selects the notification step for both frames.
		If DoTextImport Then
			If gVF.IsLoaded Then
				gVF.SetReadAccess()
				gNotify.OutputFrame_meintTextFileImportResult = menuImportResult.MenuStep_3_4
				gNotify.Frame_meintTextFileImportResult = menuImportResult.MenuStep_3_4
			Else
				gNotify.OutputFrame_meintTextFileImportResult = menuImportResult.MenuStep_1_2
				gNotify.Frame_meintTextFileImportResult = menuImportResult.MenuStep_1_2
			End If
		Else
			gNotify.OutputFrame_meintTextFileImportResult = menuImportResult.None
			gNotify.Frame_meintTextFileImportResult = menuImportResult.None
			If gVF.IsLoaded Then
				gVF.SetReadAccess()
			End If
		End If

		MousePointerDefault()

		Exit Sub


' Every jump here comes from the template checks, which run before the file dialog, write access
' and the hourglass, so nothing needs undoing.
TextImportFehler:
		'Fehler bei der Eingabe, Meldung abgeben und auffordern, weiterzumachen
		Call MsgBox(strMsg, MsgBoxStyle.OkOnly, ty("Aufbaufehler im Hauptteil§03458§"))

		If txtCont.Visible Then
			' Positions in strOpen are 1-based and shifted by the added '{', so subtracting 2
			' gives the zero-based position in the text box.
			txtCont.SelectionStart = MinMaxInt((intPosStartText - 2), 0, Len(txtCont.Text))
			txtCont.SelectionLength = MaxInt(intNLoop, 0)
			SecureSetFocus(txtCont)
		End If


	End Sub

End Class
