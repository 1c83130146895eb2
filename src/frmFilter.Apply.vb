' Turns the text typed into a filter row into the comparison kinds and bounds of a clsFilterCond.
' It then runs the form's condition list over every vocabulary row to build a selection and a hit
' count. FilterReadTreatNumber parses one value; it uses FilterReadSetCompType for the comparison
' kinds and OtherFilterDate to keep the Age and LastLearned rows of mdtabFilter showing the same
' limit in the other unit. FilterApply reads mCond(1..mintNCond) and the cboBoole choice, fills
' the given clsSelection and trims it with the limit controls. FilterShowCount and
' ChapDirShowCount write the counts to lblSel and lblLimit; the latter goes through mChapDirs
' instead of FilterApply.
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmFilter
	Inherits System.Windows.Forms.Form
	
	'%%% neu, clsChapDirs ersetzen frmFilter.Filter

    Private Sub FilterReadTreatNumber(ByVal vNewCond As clsFilterCond, _
                                      ByRef rstrIFilt As String, _
                                      ByVal veintFT As genuFT, _
                                      ByRef rblnHasLastLearn As Boolean, _
                                      ByRef rblnHasAge As Boolean)
		
		' Parses rstrIFilt for a field of type veintFT, writes comparison kinds and bounds into
		' vNewCond, and rewrites rstrIFilt in a normalized form for display. Yes/no words become
		' tests against zero, a lone dash is a closed range, and anything else is an operator
		' prefix followed by one value. The value is then converted per field type; for
		' LastLearned or Age the twin row is rewritten and the ByRef flags are set.
		Dim intSepPos As Integer, i As Integer
		' strOvrUM holds the first (lower) value text and strUntUM the second (upper) one; both
		' are passed ByRef to FilterReadSetCompType, which may move or clear them.
		Dim strUntUM As String, strOvrUM As String
		Dim strValComp As String
		Dim eintCompTypeMax As menuCompTypeMax
		Dim eintCompTypeMin As menuCompTypeMin
		Dim strMinAge As String
		Dim strMaxAge As String
		
		' Typed box captions are replaced by the box numbers they belong to, so the numeric parse
		' below sees digits; e.g. the caption for box 0 becomes the text 0.
		If veintFT = genuFT.TutBox Then
			'hoffentlich noch CultStr protokollieren für ordentliche übertragbarkeit
			rstrIFilt = UCase(rstrIFilt)
			rstrIFilt = SReplace(rstrIFilt, clsResults.TutBoxCaption(254), CultStr(CShort(254)))
			rstrIFilt = SReplace(rstrIFilt, clsResults.TutBoxCaption(255), CultStr(CShort(255)))
			rstrIFilt = SReplace(rstrIFilt, clsResults.TutBoxCaption(0), CultStr(CShort(0)))
			rstrIFilt = SReplace(rstrIFilt, clsResults.TutBoxCaption(99), CultStr(CShort(99)))
		End If
		
		' Compares the trimmed, lower-cased text with English words and their translated forms
		' from Ty; a match tests the field for non-zero (TRUE) or zero (FALSE), whatever the
		' field's meaning.
		Select Case LCase(Trim(rstrIFilt))
			Case "true", LCase(Ty("wahr§01591§")), "yes", "y", LCase(Ty("ja§01592§")), LCase(Ty("j§01593§")), "set", LCase(Ty("gesetzt§01594§")), "with", LCase(Ty("mit§01595§"))
				
				' Only the minimum bound is used, with NotEqual 0 meaning "set"; the zero goes
				' into the integer or single slot according to meintVarType, and a Str condition
				' gets neither.
				rstrIFilt = "TRUE"
				With vNewCond
					Select Case .meintVarType
						Case menuVarType.Int
							.mintIntegerMin = 0
						Case menuVarType.Sng, menuVarType.Dtm
							.msngSingleMin = 0
					End Select
					.meintCompTypeMin = menuCompTypeMin.NotEqual
				End With
				
			Case "false", LCase(Ty("falsch§01596§")), "no", LCase(Ty("nein§01597§")), LCase(Ty("n§01598§")), "not set", LCase(Ty("nicht gesetzt§01599§")), "without", LCase(Ty("ohne§01600§"))
				
				rstrIFilt = "FALSE"
				With vNewCond
					Select Case .meintVarType
						Case menuVarType.Int
							.mintIntegerMin = 0
						Case menuVarType.Sng, menuVarType.Dtm
							.msngSingleMin = 0
					End Select
					.meintCompTypeMin = menuCompTypeMin.Equal
				End With
				
			Case Else
				
				'Modus wegen Unterscheidung von "-" und "="
				'anders als sonst, zuerst Bereichsstrich
				If InStr(rstrIFilt, "-") > 0 And InStr(rstrIFilt, "=") = 0 And InStr(rstrIFilt, ">") = 0 And InStr(rstrIFilt, "<") = 0 Then
					strValComp = "-"
					
					intSepPos = InStr(rstrIFilt, "-")
					vNewCond.meintCompTypeMin = menuCompTypeMin.GreaterOrEqual
					vNewCond.meintCompTypeMax = menuCompTypeMax.LessOrEqual
					
					strOvrUM = Trim(VB.Left(rstrIFilt, intSepPos - 1))
					strUntUM = Trim(Mid(rstrIFilt, intSepPos + 1))
					rstrIFilt = strOvrUM & " - " & strUntUM
				Else
					strValComp = ""
					strOvrUM = ""
					strUntUM = ""
					
					'Wert1 einlesen
					'%%% SatzzeichenWerte
					For i = 1 To Len(rstrIFilt)
						If InStr("<>=", Mid(rstrIFilt, i, 1)) > 0 Then
							strValComp = strValComp & Mid(rstrIFilt, i, 1)
						End If
						If InStr("0123456789-.,", Mid(rstrIFilt, i, 1)) > 0 Then
							strOvrUM = Mid(rstrIFilt, i)
							Exit For
						End If
					Next i
					FilterReadCorrectCompStr(strValComp)
					
					' A bare "=" is shown as the value alone, or "*" when no value followed it.
					If strValComp = "=" Then
						rstrIFilt = IIfStr(strOvrUM = "", "*", strOvrUM)
					Else
						rstrIFilt = strValComp & " " & strOvrUM
					End If
					
					' For "<" forms this moves the value into strUntUM and sets strOvrUM to
					' CultStr(0); for ">" forms it clears strUntUM.
					FilterReadSetCompType(vNewCond, strValComp, strOvrUM, strUntUM)
					
				End If
				
				' The bounds are still text here; this converts them into the slot and unit that
				' each field type is compared in.
				Select Case veintFT
					Case genuFT.FirstLearned, genuFT.LastLearned
						If strOvrUM <> "" Then
							' The date is stored as IntOfDtm in the single slot, then the text is
							' replaced by the days from that date to today, clamped to 0..100000,
							' so the mirrored Age row receives days.
							vNewCond.msngSingleMin = IntOfDtm(CultDtm(strOvrUM))
							
							strOvrUM = CultStr(MinMaxInt(CInt(Now.Date.Subtract(CultDtm(strOvrUM).Date).TotalDays), 0, 100000))
						End If
						
						If strUntUM <> "" Then
							vNewCond.msngSingleMax = IntOfDtm(CultDtm(strUntUM))
							
							strUntUM = CultStr(MinMaxInt(CInt(Now.Date.Subtract(CultDtm(strUntUM).Date).TotalDays), 0, 100000))
						End If
						
						' Only LastLearned has an Age twin: the first Age row in mdtabFilter gets
						' the same limit with the comparison flipped by OtherFilterDate.
						' FirstLearned only stores its bounds.
						If veintFT = genuFT.LastLearned Then
							rblnHasLastLearn = True
							For i = 0 To mdtabFilter.Rows.Count - 1
								If meintFilterRowFT(i) = genuFT.Age Then
									mdtabFilter.Rows(i).Item(mstrCOL_STR_VALUE) = OtherFilterDate(strValComp, strOvrUM, strUntUM)
									Exit For
								End If
							Next i
						End If
						
					' Age is typed in days before today but matched against last-learned dates, so
					' each comparison flips: more days means an earlier date. E.g. "> 30" becomes
					' date Less than today minus 30, and "3 - 10" becomes dates from today minus
					' 10 to today minus 3, which is why strUntUM feeds the minimum.
					Case genuFT.Age
						eintCompTypeMin = menuCompTypeMin.Unused
						eintCompTypeMax = menuCompTypeMax.Unused
						strMinAge = ""
						strMaxAge = ""
						Select Case strValComp
							Case "="
								eintCompTypeMin = menuCompTypeMin.Equal
								strMinAge = strOvrUM
							Case "-"
								eintCompTypeMin = menuCompTypeMin.GreaterOrEqual
								eintCompTypeMax = menuCompTypeMax.LessOrEqual
								strMinAge = strUntUM
								strMaxAge = strOvrUM
							Case ">"
								eintCompTypeMax = menuCompTypeMax.Less
								strMaxAge = strOvrUM
							Case ">="
								eintCompTypeMax = menuCompTypeMax.LessOrEqual
								strMaxAge = strOvrUM
							' For "<" and "<=", FilterReadSetCompType has already moved the typed
							' value into strUntUM, so it is read from there.
							Case "<"
								eintCompTypeMin = menuCompTypeMin.Greater
								strMinAge = strUntUM
							Case "<="
								eintCompTypeMin = menuCompTypeMin.GreaterOrEqual
								strMinAge = strUntUM
							Case "<>"
								eintCompTypeMin = menuCompTypeMin.NotEqual
								strMinAge = strOvrUM
						End Select
						vNewCond.meintCompTypeMin = eintCompTypeMin
						vNewCond.meintCompTypeMax = eintCompTypeMax
						
						' Each age in days becomes the date that many days before today, stored
						' through DblOfDtm as the bound.
						If strMinAge <> "" Then
							vNewCond.msngSingleMin = DblOfDtm(Now.Date.AddDays(-CultInt(strMinAge, 0)))
						End If
						If strMaxAge <> "" Then
							vNewCond.msngSingleMax = DblOfDtm(Now.Date.AddDays(-CultInt(strMaxAge, 0)))
						End If
						' The value texts become date strings so the LastLearned row written below
						' shows dates; e.g. "< 10" leaves strOvrUM at CultStr(0) and strUntUM at
						' 10, giving today and today minus 10, and OtherFilterDate returns "> "
						' with today minus 10.
						If strOvrUM <> "" Then
							strOvrUM = CultStr(Now.Date.AddDays(-CultInt(strOvrUM, 0)), False)
						End If
						If strUntUM <> "" Then
							strUntUM = CultStr(Now.Date.AddDays(-CultInt(strUntUM, 0)), False)
						End If
						' Both flags are set because an Age condition is matched on the
						' last-learned data, just like a LastLearned condition.
						rblnHasAge = True
						rblnHasLastLearn = True
						For i = 0 To mdtabFilter.Rows.Count - 1
							If meintFilterRowFT(i) = genuFT.LastLearned Then
								mdtabFilter.Rows(i).Item(mstrCOL_STR_VALUE) = OtherFilterDate(strValComp, strOvrUM, strUntUM)
								Exit For
							End If
						Next i
						
					' DateCreated and DateChanged keep their bounds as IntOfDtm values and have no
					' twin row.
					Case genuFT.DateCreated
						If strOvrUM <> "" Then
							vNewCond.msngSingleMin = IntOfDtm(CultDtm(strOvrUM))
						End If
						If strUntUM <> "" Then
							vNewCond.msngSingleMax = IntOfDtm(CultDtm(strUntUM))
						End If
						
					Case genuFT.DateChanged
						If strOvrUM <> "" Then
							vNewCond.msngSingleMin = IntOfDtm(CultDtm(strOvrUM))
						End If
						If strUntUM <> "" Then
							vNewCond.msngSingleMax = IntOfDtm(CultDtm(strUntUM))
						End If
						
					' SelNum bounds stay fractional in the single slot; every other field type
					' falls through to integer bounds.
					Case genuFT.SelNum
						If strOvrUM <> "" Then
							vNewCond.msngSingleMin = CultSng(strOvrUM, 0)
						End If
						If strUntUM <> "" Then
							vNewCond.msngSingleMax = CultSng(strUntUM, 0)
						End If
						
					Case Else
						If strOvrUM <> "" Then
							vNewCond.mintIntegerMin = CultInt(strOvrUM, 0)
						End If
						If strUntUM <> "" Then
							vNewCond.mintIntegerMax = CultInt(strUntUM, 0)
						End If
						
				End Select
		End Select
		
		' Clamps only bounds whose comparison kind is above zero: Value and Book to 0..100, Units
		' to 0..32767, the learn and age bounds to plus or minus 200000. Those date-based fields
		' are then forced to Sng, so FilterApply compares them as singles.
		Select Case veintFT
			Case genuFT.Value, genuFT.Book
				If vNewCond.meintCompTypeMin > 0 Then
					vNewCond.mintIntegerMin = MinMaxInt(vNewCond.mintIntegerMin, 0, 100)
				End If
				If vNewCond.meintCompTypeMax > 0 Then
					vNewCond.mintIntegerMax = MinMaxInt(vNewCond.mintIntegerMax, 0, 100)
				End If
				
			Case genuFT.Units
				If vNewCond.meintCompTypeMin > 0 Then
					vNewCond.mintIntegerMin = MinMaxInt(vNewCond.mintIntegerMin, 0, 32767)
				End If
				If vNewCond.meintCompTypeMax > 0 Then
					vNewCond.mintIntegerMax = MinMaxInt(vNewCond.mintIntegerMax, 0, 32767)
				End If
				
			Case genuFT.LastLearned, genuFT.FirstLearned, genuFT.Age
				If vNewCond.meintCompTypeMin > 0 Then
					vNewCond.msngSingleMin = MinMaxSng(vNewCond.msngSingleMin, -200000.0F, 200000.0F)
				End If
				If vNewCond.meintCompTypeMax > 0 Then
					vNewCond.msngSingleMax = MinMaxSng(vNewCond.msngSingleMax, -200000.0F, 200000.0F)
				End If
				vNewCond.meintVarType = menuVarType.Sng
		End Select
		
	End Sub
	
	''' <summary>
	''' Sets the comparison kinds from the collected signs and arranges the bound texts to match.
	''' Any "&gt;" makes a lower bound: inclusive with "=", not-equal with "&lt;" as in "&lt;&gt;".
	''' Any "&lt;" without "&gt;" makes an upper bound, and anything else is an equality test.
	''' </summary>
	Private Sub FilterReadSetCompType(ByVal vNewCond As clsFilterCond, ByVal vstrCompStr As String, ByRef rstrMinStr As String, ByRef rstrMaxStr As String)
		
		If InStr(vstrCompStr, ">") > 0 Then
			vNewCond.meintCompTypeMax = menuCompTypeMax.Unused
			rstrMaxStr = ""
			If InStr(vstrCompStr, "=") > 0 Then
				vNewCond.meintCompTypeMin = menuCompTypeMin.GreaterOrEqual
			ElseIf InStr(vstrCompStr, "<") > 0 Then 
				vNewCond.meintCompTypeMin = menuCompTypeMin.NotEqual
			Else
				vNewCond.meintCompTypeMin = menuCompTypeMin.Greater
			End If
			
		ElseIf InStr(vstrCompStr, "<") > 0 Then 
			' The typed value becomes the upper bound and the lower text becomes CultStr(0); e.g.
			' "<= 7" leaves min "0", max "7", and only the upper comparison is used.
			rstrMaxStr = rstrMinStr
			rstrMinStr = CultStr(0)
			vNewCond.meintCompTypeMin = menuCompTypeMin.Unused
			If InStr(vstrCompStr, "=") > 0 Then
				vNewCond.meintCompTypeMax = menuCompTypeMax.LessOrEqual
			Else
				vNewCond.meintCompTypeMax = menuCompTypeMax.Less
			End If
			
		Else
			vNewCond.meintCompTypeMax = menuCompTypeMax.Unused
			vNewCond.meintCompTypeMin = menuCompTypeMin.Equal
		End If
		
	End Sub
	
	''' <summary>
	''' Rewrites a limit for the twin row in the other unit (days before today versus dates), where
	''' a larger value in one is a smaller value in the other. A range keeps its ends but swaps
	''' their order, a one-sided comparison is mirrored, "&lt;&gt;" stays, and "=" drops its sign.
	''' </summary>
	Private Shared Function OtherFilterDate(ByVal vstrCompStr As String, ByVal vstrMinStr As String, ByVal vstrMaxStr As String) As String
		If vstrCompStr = "-" Then
			Return vstrMaxStr & " - " & vstrMinStr
		Else
            Select Case VB.Left(vstrCompStr, 2)
                Case "<>", "><"
                    vstrCompStr = "<> "
                Case "<=", "=<"
                    vstrCompStr = ">= "
                Case ">=", "=>"
                    vstrCompStr = "<= "
                Case ">>", ">"
                    vstrCompStr = "< "
                Case "<<", "<"
                    vstrCompStr = "> "
                Case "==", "="
                    vstrCompStr = ""
            End Select
            ' Mirrored lower-bound forms take the value from vstrMaxStr, all others from
            ' vstrMinStr; e.g. ">" with min "30" yields "< 30", while "<" yields "> " plus the max
            ' string.
            Select Case vstrCompStr
                Case "> ", ">= "
                    Return vstrCompStr & vstrMaxStr
                Case Else
                    Return vstrCompStr & vstrMinStr
            End Select
        End If
    End Function


    ''' <summary>
    ''' Runs all conditions over every row of gVF.mdtabVoc and returns how many rows passed, counted
    ''' before the limit step. A given vSelection is cleared, sized to the highest id plus one,
    ''' filled with passing ids, limited by cboLimitCrit and mTxtLimit, and applied to vResults when
    ''' that is given. An exception, or a highest id of 0, returns 0.
    ''' </summary>
    Private Function FilterApply(ByVal vSelection As clsSelection, ByVal vResults As clsResults) As Integer
        Try
            FilterApply = 0

            Call gVF.CalcVocIDMax(gResults)
            If gVF.mintVocIDMax = 0 Then
                Exit Function
            End If

            Dim vnTotal As Integer = 0
            Dim vCurrentVok As Boolean
            Dim vCurrOR As Boolean
            Dim i As Integer

            Dim vAndOr As Integer = Me.cboBoole.SelectedIndex
            Dim vLimValSrc As Integer = mTxtLimit.ToInt()
            If Not vSelection Is Nothing Then
                Call vSelection.Clear()
                Call vSelection.ReDimVocID(gVF.mintVocIDMax + 1)
            End If

            For Each drVoc As DataRow In gVF.mdtabVoc.Rows

                '-------------------------
                Dim intVoc As Integer = ObjInt(drVoc(strCOL_INT_VOC_ID), 0, 0)

                'Modus einzel or und, wenn gesetzt
                'für OR erstes vCurrentVok vor Filter auf Voc-Tabelle setzen und echtes True verlangen
                '----------------------

                vCurrentVok = True
                ' With no conditions every row passes this step, and only the cboBoole combination
                ' below can exclude it.
                If (mintNCond <> 0) Then

                    Dim vCurrCond As clsFilterCond

                    ' Runs of adjacent conditions on the same field (per UsesSameFieldAs) form OR
                    ' groups, and the groups are ANDed. A hit skips the rest of its run, a miss
                    ' tries the next condition of the run, and a miss at a run's end leaves the
                    ' loop with vCurrentVok False. E.g. with Value >= 50, Value < 10, Book = 1, a
                    ' row with Value 5 fails the first, passes the second, then must pass Book =
                    ' 1.
                    For i = 1 To mintNCond
                        vCurrCond = mCond(i)

                        Select Case vCurrCond.meintVarType
                            Case menuVarType.Int
                                Dim vnIntValue As Integer

                                ' Book, Value, Units and TutBox come from the per-id arrays in
                                ' gResults, not from the row; other integer fields read the column
                                ' named by mstrField through ObjInt.
                                Select Case vCurrCond.meintFieldType
                                    Case genuFT.Book
                                        vnIntValue = gResults.bytBook(intVoc)
                                    Case genuFT.Value
                                        vnIntValue = gResults.bytValue(intVoc)
                                    Case genuFT.Units
                                        vnIntValue = gResults.shoUnits(intVoc)
                                    Case genuFT.TutBox
                                        vnIntValue = gResults.bytTutBox(intVoc)
                                        'unverändert übernehmen

                                    Case Else
                                        vnIntValue = ObjInt(drVoc(vCurrCond.mstrField), 0, 0)

                                End Select

                                vCurrentVok = vCurrCond.Matches(CType(vnIntValue, Single))

                            Case menuVarType.Sng
                                Dim vnSngValue As Single

                                Select Case vCurrCond.meintFieldType
                                    ' Learn dates are cut to whole days with Int so they compare
                                    ' with the whole-day IntOfDtm bounds; Age reads the
                                    ' last-learned value because FilterReadTreatNumber turned its
                                    ' day counts into date bounds.
                                    Case genuFT.FirstLearned
                                        vnSngValue = Int(gResults.sngFirstLearned(intVoc))
                                    Case genuFT.LastLearned, genuFT.Age
                                        vnSngValue = Int(gResults.sngLastLearned(intVoc))
                                        'sonst unverändert betrachten
                                    Case Else
                                        vnSngValue = CType(drVoc(vCurrCond.mstrField), Single)
                                End Select

                                vCurrentVok = vCurrCond.Matches(vnSngValue)

                            Case menuVarType.Dtm
                                Dim vnSngValue As Single
                                vnSngValue = CType(DblOfDtm(drVoc(vCurrCond.mstrField)), Single)
                                vCurrentVok = vCurrCond.Matches(vnSngValue)

                            Case menuVarType.Str
                                Dim strvValue As String
                                If vCurrCond.mstrTable = "Voc" Then
                                    strvValue = ObjStr(drVoc(vCurrCond.mstrField))
                                    Select Case vCurrCond.meintFieldType
                                        Case genuFT.VocCapt
                                            ' Caption text goes through TagCont with the [lin
                                            ' markers. The escaped brackets [H61] and [H63] are
                                            ' parked in strH61 and strH63 while RemoveTags strips
                                            ' every bracket tag, then turned into literal
                                            ' brackets.
                                            strvValue = TagCont(1, strvValue, "[lin", "[/lin]", False, "")
                                            strvValue = SReplace(strvValue, "[H61]", strH61)
                                            strvValue = SReplace(strvValue, "[H63]", strH63)
                                            strvValue = RemoveTags(strvValue, "[", "]")
                                            strvValue = SReplace(strvValue, strH61, "[")
                                            strvValue = SReplace(strvValue, strH63, "]")
                                        Case genuFT.VocEntry
                                            ' Entry text drops the bracket escapes and [par]
                                            ' markers before TagsOnly is applied.
                                            strvValue = SReplace(strvValue, "[H61]", "")
                                            strvValue = SReplace(strvValue, "[H63]", "")
                                            strvValue = SReplace(strvValue, "[par]", "")
                                            strvValue = TagsOnly(strvValue, "[", "]", True, False)
                                        Case genuFT.Filter, genuFT.Sort
                                            Debug.Assert(False)
                                        Case Else
                                            Debug.Assert(vCurrCond.meintFieldType = genuFT.VocCapt)
                                    End Select
                                Else

                                    ' Fields of other tables are looked up through the row's
                                    ' reference-id column for that field.
                                    strvValue = gVF.GetTableCont(vCurrCond.mstrTable, _
                                        ObjInt(drVoc(clsVF.IDRefColumn(vCurrCond.mstrField)), 0, 0), vCurrCond.mstrField)
                                End If

                                vCurrentVok = vCurrCond.Matches(strvValue)

                        End Select

                        If vCurrentVok Then
                            'nicht ganz eindeutig bei einer Oder-Verknüpfung, ob dann nicht
                            '  auch mehrere Prüfungen auszuführen wären an der Stelle?
                            Do While (i < mintNCond)
                                If vCurrCond.UsesSameFieldAs(mCond(i + 1)) Then
                                    i = i + 1
                                Else
                                    Exit Do
                                End If
                            Loop

                        ElseIf i < mintNCond Then
                            If (vCurrCond.UsesSameFieldAs(mCond(i + 1))) Then
                                'zur nächsten Bedingung springen
                            Else
                                Exit For
                            End If
                        End If
                    Next i

                    'Verknüpfung Nächstes aktuelles Bedingungspaar
                    '----------------------------
                End If

                ' Index 0 of cboBoole keeps the condition result as it is; any other index
                ' combines it with the row's flag from gResults(intVoc). Each case is its own
                ' formula: LER_AND_y and NOT_LER_AND_y use only the gResults flag, and x_AND_y and
                ' NOT_y use only the condition result.
                If vAndOr <> 0 Then
                    Dim vCurrentLer As Boolean = gResults(intVoc)
                    vCurrOR = vCurrentVok

                    Select Case vAndOr
                        Case menuAndOr.x_AND_y : vCurrentVok = (vCurrOR)
                        Case menuAndOr.LER_AND_y : vCurrentVok = (vCurrentLer)
                        Case menuAndOr.NOT_y : vCurrentVok = (Not vCurrOR)
                        Case menuAndOr.NOT_LER_AND_y : vCurrentVok = (Not vCurrentLer)
                        Case menuAndOr.x_OR_y : vCurrentVok = (vCurrentLer Or vCurrOR)
                        Case menuAndOr.LER_OR_y : vCurrentVok = (vCurrentLer And vCurrOR)
                        Case menuAndOr.x_XOR_y : vCurrentVok = (vCurrentLer Xor vCurrOR)
                        Case menuAndOr.NOT_x_OR_NOT_y : vCurrentVok = ((Not vCurrentLer) Or (Not vCurrOR))
                        Case menuAndOr.NOT_x_AND_NOT_y : vCurrentVok = ((Not vCurrentLer) And (Not vCurrOR))
                        Case menuAndOr.NOT_x_XOR_NOT_y : vCurrentVok = ((Not vCurrentLer) Xor (Not vCurrOR))
                        Case menuAndOr.x_OR_NOT_y : vCurrentVok = (vCurrentLer Or Not vCurrOR)
                        Case menuAndOr.x_AND_NOT_y : vCurrentVok = (vCurrentLer And Not vCurrOR)
                        Case menuAndOr.x_XOR_NOT_y : vCurrentVok = (vCurrentLer Xor Not vCurrOR)
                        Case menuAndOr.NOT_x_OR_y : vCurrentVok = (Not vCurrentLer Or vCurrOR)
                        Case menuAndOr.NOT_x_AND_y : vCurrentVok = ((Not vCurrentLer) And vCurrOR)
                        Case menuAndOr.NOT_x_XOR_y : vCurrentVok = ((Not vCurrentLer) Xor vCurrOR)
                        Case Else
                            Debug.Assert(False)
                    End Select

                End If

                'Selection-Eintrag
                If vCurrentVok Then
                    ' vnTotal counts every passing row even without a selection, so the returned
                    ' total is not reduced by the limit below.
                    vnTotal = vnTotal + 1
                    If Not vSelection Is Nothing Then
                        Call vSelection.Add(intVoc)
                    End If
                End If

            Next 'drVoc in gvF.mdtabVoc.Rows

            'Einschränkungen
            If Not vSelection Is Nothing Then
                ' The limit runs only after all rows are added, so callers read the trimmed size
                ' from vSelection.Count while the return value stays untrimmed.
                Call vSelection.Limit(cboLimitCrit.SelectedIndex, mTxtLimit.ToInt(), gResults)
                If Not vResults Is Nothing Then
                    Call vSelection.SetToFilter(vResults, False)
                End If
            End If

            Return vnTotal

        Catch exc As Exception
            Return 0
        End Try

    End Function
	
	''' <summary>
	''' Dialog-mode count display driven by mChapDirs instead of FilterApply. A vshoTask of 0, or a
	''' chapter list not yet made, clears the remembered select string so the next call
	''' recalculates. A value of 1 recalculates only when mChapDirs.strSelect has changed; 2 always
	''' recalculates.
	''' </summary>
	Private Sub ChapDirShowCount(ByVal vshoTask As Short)
		
		'%%% chapdir, direkter Ersatz für FilterShowCount für Dialogmodus
		'1 anders als früher
		Dim strNew As String
		' Static, so the last applied select string is kept per form instance between calls.
		Static strLastSelect As String
		
		'0 ausblenden, 1 selbst rechnen 2 erzwingen
		
		If vshoTask = 0 Or Not mChapDirs.blnMade Then
			'd.h bei Aufruf mit vshotask als 0 kann ich außerhalb
			'eine neue Zeile aufbauen, die den Filter ungleich "" hat
			'dann aber Zeile auch neu nach unten rücken
			strLastSelect = ""
		Else
			
			strNew = mChapDirs.strSelect
			If strNew = strLastSelect And vshoTask <> 2 Then
				'1, minimieren unnütze Neuberechnung
			Else
				strLastSelect = strNew
				' Fills mSelection from the chapter list, trims it with the same limit controls as
				' FilterApply and writes it into gResults. lblSel then shows the chapter-dir count
				' and lblLimit the trimmed selection size.
				mChapDirs.Apply(gVF, mSelection)
				
				Call mSelection.Limit(Me.cboLimitCrit.SelectedIndex, mTxtLimit.ToInt(), gResults)
				mSelection.SetToFilter(gResults, False)
				
				lblSel.Text = CultStr(mChapDirs.intChapDirCount)
				lblSel.Refresh()
				
				lblLimit.Text = CultStr(mSelection.Count)
				lblLimit.Refresh()
			End If
		End If
		
	End Sub
	
	''' <summary>
	''' Rebuilds mChapDirs from the six age, learn and unit values handed through CalcValAge, then
	''' positions its directories with gDirStyles. Create must come before CalcDirPos, and
	''' mblnCalcAnew is cleared only after both.
	''' </summary>
	Friend Sub ChapDirCallCreate()
		
        Dim neuAge, neuAgeVal As Integer
		Dim neuLearnMin As Integer
		Dim neuLearnPos As Integer
		Dim neuUnitsMin As Integer
		Dim neuUnitsPos As Integer
		
		'% analog aus dem alten Filter0 Filter übernehmen
		Call CalcValAge(neuAge, neuAgeVal, neuLearnMin, neuLearnPos, neuUnitsMin, neuUnitsPos)
        Call mChapDirs.Create(neuAge, neuAgeVal, neuLearnMin, neuLearnPos, neuUnitsMin, neuUnitsPos, _
          False, gWinOpt.mblnFiltShowId, gVF, gResults, gVFUserOpt, False, True, mblnCall_CurTutSelection)
		Call mChapDirs.CalcDirPos(False, False, gDirStyles)
		
		mblnCalcAnew = False
		
	End Sub
	
	''' <summary>
	''' Filter-mode count display. FilterRead always runs first, and the flag it leaves in x decides
	''' whether task 1 recounts; 0 only clears lblSel, 2 always recounts. lblSel gets the untrimmed
	''' FilterApply total and lblLimit the trimmed mSelection count; passing Nothing as results
	''' skips SetToFilter here, unlike ChapDirShowCount.
	''' </summary>
	Private Sub FilterShowCount(ByVal vshoTask As Short)
		
		Dim x As Boolean
		FilterRead(x)
		
		If vshoTask = 0 Then
			'd.h bei Aufruf mit vshotask als 0 kann ich außerhalb
			'eine neue Zeile aufbauen, die den Filter ungleich "" hat
			'dann aber Zeile auch neu nach unten rücken
			lblSel.Text = ""
		Else
			'0 anders als früher
			'1 verschwideligt, aber naja, airbag bei Aufruf
			'  aus Eigenentscheid, falls mal was passiert, oft (nach Eingabe)
			'  außerdem blöd, immer 2 zeilen, die sich ändern, also dann doch
			'  wieder jedes mal ein >> Voc (nach Button)
			'2 anders als früher
			If x Or vshoTask = 2 Then
				lblSel.Text = CultStr(FilterApply(mSelection, Nothing))
				lblLimit.Text = CultStr(mSelection.Count)
			End If
		End If
		
	End Sub
End Class
