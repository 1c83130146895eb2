' Turns the current query list into answer and question data for a crossword or word-search grid,
' and handles keyboard input on that grid. PrepareCreation walks gAbfs once. For each entry it
' builds an answer string, a parallel style string, reversed copies of both and, in search mode, a
' question text, then stores them in the mCAbfs slot with the same index. KeyDown, KeyPress and
' KeyUp move the cursor and anchor held in mState across mField and write typed characters. They
' share mblnCalculating as a re-entrance guard, and ac blocks KeyPress while PlayCrossAn runs.
' AddSomeTime runs at every KeyDown and folds the stopwatch time into gUnitOpt.mintTimeSum.
Partial Friend Class frmCrossword
	Inherits System.Windows.Forms.Form
	
	' Felder im Formular:
	' --->> Sub PrepareCreation

	' <<---
	' --->> Sub PrepareCreation
	' <<---
	' --->> Function mState.LMove
	' <<---
    Private ac As Boolean

	
	
	' ************************************************************
	' Subs und Functions:
	' ************************************************************
	
	
	
	' --->> neu 6.1.16
	Friend Sub PrepareCreation(ByRef rblnSuggestStyleSens As Boolean)
        ' Fills one mCAbfs entry per gAbfs entry, with indices kept equal. Through the ByRef
        ' argument it reports whether any chosen answer part uses a style from the fixed name list
        ' below. In search mode it also picks a common font for the two lists. The flag starts
        ' False and only ever turns True.
        Dim blnEmpf As Boolean
        Dim blnStyleSens As Boolean
        Dim rowVoc As DataRow
        Dim intABf As Integer
        Dim strA As String
        Dim intZ As Integer
        Dim lngNoGap As Integer
        Dim intStynr As Integer
        Dim lngOGap As Integer
        Dim lngNGap As Integer
        Dim intGap As Integer
        Dim intGap2 As Integer
        Dim Z As Integer
        Dim intGapPre As Integer
        Dim varPutzCap As Integer
        Dim intVPNr As Short
        Dim strGap As String
        Dim strNoGap As String
        Dim strText As String = ""
        Dim strStyle As String = ""
        Dim strA1 As String
        Dim strA2 As String
        Dim strSoundText As String = ""
        Dim strAsk = ""
        Dim strHelp = ""
        Dim VL As clsVLin
        Dim VPC As clsVPComposeFormat
        Dim Abf As clsAbf
        Dim CAbf As clsCrossAbf
        Dim Adds As clsVAdds
        Dim VE As clsVEntry = Nothing
        Dim strPutzText As String

        VPC = New clsVPComposeFormat
        ' The VP slots are reset before the loop, which writes mVP(1) and mVP(2) again for every
        ' query.
        Call InitializeVP()

        f3dCrossword.Visible = False
        f3dSearchPuzzle.Visible = False
        picCrossword.Visible = False
        mDisplay.Hide()
        mField.ClearPreview()
        mmuFont.Visible = False

        strPutzText = ""

        blnStyleSens = False
        ' mintQLang counts the search questions per language side. It is reset here because the
        ' search branch below only increments it.
        mintQLang(1) = 0
        mintQLang(2) = 0

        ' Nur Cross oder nur Search:
        mCAbfs.ReDimCAbf(gAbfs.Count)
        ' Sizes the target array to the query count up front, so mCAbf(intABf) exists for every
        ' index in the loop.
        mCAbfs.mintNCAbf = gAbfs.Count

        For intABf = 1 To gAbfs.Count
            Abf = gAbfs.mAbf(intABf)

            ' VP übergeben: Ist
            If Abf.meintCont = clsAbf.menuCont.Translation Then
                ' For translation queries the answer entry comes from the side opposite the query
                ' direction (Lang1ToLang2 gives side 2). For every other content type it comes
                ' from the same side.
                intVPNr = IIfSho(Abf.meintDirec = clsAbf.menuDirec.Lang1ToLang2, 2, 1)
            Else
                intVPNr = IIfSho(Abf.meintDirec = clsAbf.menuDirec.Lang1ToLang2, 1, 2)
            End If
            ' Rows.Find looks up by primary key and returns Nothing when no row matches. A
            ' placeholder entry built from NoMatchText() then keeps the rest of the loop working.
            rowVoc = gVF.mdtabVoc.Rows.Find(Abf.mintVocID)
            If rowVoc Is Nothing Then
                mVP(intVPNr).VEntry = New clsVEntry(intVPNr, NoMatchText(), False, False, False, False, Nothing, -1, False, "")
            Else
                mVP(intVPNr).VEntry = New clsVEntry(intVPNr, ObjStr(rowVoc.Item(gVF.mstrCOL_STR_ENT(intVPNr)), "", ""), False, False, False, False, Nothing, -1, False, "")
            End If
            mVP(intVPNr).VEntry.AddAutoText(gVF.mAutoTexts(intVPNr), clsAutoText.menuAutoType.Puz, gVF.Stys, False, Nothing, clsHAPI.menuLang.GE)
            mVP(intVPNr).FillIns = New clsFillIns
            VE = mVP(intVPNr).VEntry

            ' VP --->> Frage,
            '   evtl. nur ein Teil:
            If Abf.meintCont = clsAbf.menuCont.Translation Then
                ' Only translation queries keep a question matrix. It ends up in
                ' CAbf.mstrTransQMx, and other content types store an empty string.
                strGap = mVP(intVPNr).VEntry.TransMatrix(Abf.mstrQVocMx, Abf.mstrQSentMx)
            Else
                strGap = ""
            End If

            ' VP --->> Antwort
            '	 --->> Vokabeln
            strNoGap = ""
            ' Builds one matrix character per VLin, first over the word lines and then over the
            ' sentence lines. The character is appended before the type check, but the pointer
            ' only advances on Normal or Form lines, so other lines repeat the next character.
            ' Example: strA = "31" with types Normal, Other, Normal gives "3", "1", "1", so
            ' strNoGap = "311".
            strA = IIfStr(Abf.meintCont = clsAbf.menuCont.Translation, Abf.mstrAVocMx, Abf.mstrQVocMx)
            lngNoGap = 1
            For intZ = 0 To VE.mintNWrd - 1
                ' Stops when the matrix runs out, so strNoGap can be shorter than mintNVLin. The
                ' word pass and the sentence pass each have their own short matrix.
                If lngNoGap > Len(strA) Then Exit For
                strNoGap = strNoGap & Mid(strA, lngNoGap, 1)
                Select Case VE.mVLin(intZ).Type
                    Case clsVLin.menuType.Normal, clsVLin.menuType.Form
                    Case Else
                        Continue For
                End Select
                lngNoGap = lngNoGap + 1
            Next
            '	 <<---
            '	 --->> Sätze
            strA = IIfStr(Abf.meintCont = clsAbf.menuCont.Translation, Abf.mstrASentMx, Abf.mstrQSentMx)
            lngNoGap = 1
            ' Sentence lines follow the word lines in mVLin, so this pass continues the same
            ' strNoGap. Its position stays aligned with VLin index + 1.
            For intZ = VE.mintNWrd To VE.mintNVLin - 1
                If lngNoGap > Len(strA) Then Exit For
                strNoGap = strNoGap & Mid(strA, lngNoGap, 1)
                Select Case VE.mVLin(intZ).Type
                    Case clsVLin.menuType.Normal, clsVLin.menuType.Form
                    Case Else
                        Continue For
                End Select
                lngNoGap = lngNoGap + 1
            Next
            '	 <<---
            '    ' Zerleg. in Worte + Suche:
            strA1 = ""
            strA2 = ""
            For lngOGap = 1 To Len(strNoGap)
                VL = VE.mVLin(lngOGap - 1)
                ' Only Normal or Form lines whose matrix character is "3" contribute text to the
                ' answer. All other lines are ignored.
                If Mid(strNoGap, lngOGap, 1) = "3" And (VL.Type = clsVLin.menuType.Normal Or VL.Type = clsVLin.menuType.Form) Then
                    ' Sollte auch stimmen, wenn VL.Matr = ".3." ist --> Entweder in AUC diesen Anteil geändert oder hier so genommen !
                    ' Also von jedem Anteil zwangsläufig --->> 1
                    blnEmpf = False
                    Adds = VL.mVAdds
                    ' A media-reference addition on the line replaces the line text itself. Only
                    ' its first element is used, with media references stripped.
                    If Adds.mType(clsVAdds.menuType.MedRef).mintNElem > 0 Then
                        strText = NoMedRefs(Adds.mType(clsVAdds.menuType.MedRef).mElem(0).mstrText)
                        blnEmpf = True
                    End If
                    If Not blnEmpf Then
                        strText = ""
                        ' For form/gap queries only the gap content of the line is kept. For the
                        ' others the gap references are removed, and sort markers and media
                        ' references are stripped first in both cases.
                        If Abf.meintCont = clsAbf.menuCont.FormOrGap Then
                            strText = OnlyGaps(NoSort(NoMedRefs(VL.mstrText)))
                        Else
                            strText = NoGapRefs(NoSort(NoMedRefs(VL.mstrText)))
                        End If
                    End If
                    RemoveBr(strText)
                    ' Splits styled text into plain text plus a style string with one style
                    ' character per text character. All the trimming below keeps the two strings
                    ' aligned.
                    strText = gVF.Stys.TextWithoutStyle(strText, True, strStyle)

                    gPuzzleChars.TreatString(gVF.Stys, strText, strStyle)
                    ' Checks every style used in this part against a fixed list of font names,
                    ' case-insensitively. One hit sets blnStyleSens for the rest of the call, and
                    ' later parts skip the check.
                    For lngNGap = 1 To Len(strStyle)
                        intStynr = gVF.Stys.ValidStyInd(strStyle.Chars(lngNGap - 1))
                        If Not blnStyleSens Then
                            Select Case LCase(gVF.Stys.mSty(intStynr).mstrName)
                                Case _
                                    LCase("XSerif CE"), LCase("XSerif Cyr"), _
                                     LCase("XSerif Old Russian"), LCase("XSerif Trans Rus-DIN"), _
                                     LCase("XSerif Trans Rus-LC"), LCase("XSerif Trans UA-DIN"), _
                                     LCase("XSerif Trediakovskij"), LCase("Times Glas")
                                    blnStyleSens = True
                                Case LCase("Sgreek"), LCase("Bwgrkl"), LCase("Bwgrki")
                                    blnStyleSens = True
                                Case LCase("LeedsBit EuroSouth"), LCase("Turkish Arial"), LCase("Turkish Courier New"), LCase("Turkish Curier"), LCase("Turkish Times New Roman"), LCase("Turkish Tms Roman")
                                    blnStyleSens = True
                                Case LCase("Shebrew"), LCase("Bwhebb"), LCase("Bwhebl"), LCase("Shalom Old Style")
                                    blnStyleSens = True
                                Case LCase("XSerif Baltic"), LCase("XSerif Unicode")
                                    blnStyleSens = True
                            End Select
                        End If
                    Next
                    ' Trailing spaces are removed from the text, then the style string is cut to
                    ' the same length. Leading spaces are then dropped from both strings together,
                    ' so the positions still match.
                    Do While Strings.Right(strText, 1) = " "
                        strText = Strings.Left(strText, Len(strText) - 1)
                    Loop
                    strStyle = Strings.Left(strStyle, Len(strText))
                    Do While Strings.Left(strText, 1) = " "
                        strText = Mid(strText, 2)
                        strStyle = Mid(strStyle, 2)
                    Loop
                    ' Each Chr(0) in the text becomes "/" and the style at that position becomes
                    ' Chr(0). InStr restarts one past the last hit, so every occurrence is
                    ' replaced.
                    intGap2 = 0
                    Do
                        intGap2 = InStr(intGap2 + 1, strText, Chr(0))
                        If intGap2 = 0 Then Exit Do
                        Mid(strText, intGap2, 1) = "/"
                        Mid(strStyle, intGap2, 1) = Chr(0)
                    Loop
                    ' Later parts are appended with a Chr(1) separator only if the whole string
                    ' still fits MaxWordLen; a part that does not fit is dropped. Example: with a
                    ' limit of 10, "HOUSE" plus "CAR" needs 5+1+3=9 and is kept, but adding "DOG"
                    ' would need 13 and is skipped.
                    If strA1 <> "" Then
                        If Len(strA1) + 1 + Len(strText) <= mField.MaxWordLen() Then
                            strA1 = strA1 & Chr(1) & strText
                            strA2 = strA2 & vbNullChar & strStyle
                        End If
                    Else
                        ' The first part is always kept. It is cut to MaxWordLen if it is too
                        ' long, with its style string cut to match.
                        strA1 = strText
                        strA2 = strStyle
                        If Len(strA1) > mField.MaxWordLen() Then
                            strA1 = Strings.Left(strA1, mField.MaxWordLen())
                            strA2 = Strings.Left(strA2, mField.MaxWordLen())
                        End If
                    End If
                End If
                '   <<--
            Next

            ' VP --->> Die Frage:
            '   --->> Suche:
            If gUnitOpt.meintTrainType = genuTT.Search Then
                strAsk = ""
                ' Search questions use the side named by the direction, unlike the answer side
                ' chosen above. mVP of that side is therefore rebuilt here.
                intVPNr = IIfSho(Abf.meintDirec = clsAbf.menuDirec.Lang1ToLang2, 1, 2)
                mintQLang(intVPNr) = mintQLang(intVPNr) + 1
                If rowVoc Is Nothing Then
                    mVP(intVPNr).VEntry = New clsVEntry(intVPNr, NoMatchText(), False, False, False, False, Nothing, -1, False, "")
                Else
                    mVP(intVPNr).VEntry = New clsVEntry(intVPNr, ObjStr(rowVoc.Item(gVF.mstrCOL_STR_ENT(intVPNr)), "", ""), False, False, False, False, Nothing, -1, False, "")
                End If
                mVP(intVPNr).VEntry.AddAutoText(gVF.mAutoTexts(intVPNr), clsAutoText.menuAutoType.Puz, gVF.Stys, False, Nothing, clsHAPI.menuLang.GE)
                mVP(intVPNr).FillIns = New clsFillIns
                Abf.mintShowTillSent(1) = -1
                VPC.Clear()
                VPC.SetLinMainForTrain(mVP(intVPNr).VEntry, Abf.mstrQVocMx, Abf.mstrQSentMx)
                ' Translation questions show gaps as empty blocks with no fill-ins. Other content
                ' composes its current gap content and creates fill-ins, which the "___" markers
                ' below rely on.
                VPC.SetMedStyle(True, False, clsVP.menuMedStyle.SmallSymbol, clsVP.menuIPAStyle.Text, True, clsVP.menuSortStyle.Delete, "")
                If Abf.meintCont = clsAbf.menuCont.Translation Then
                    VPC.SetGapStyle(False, True, clsVP.menuGapCont.Empty, clsVP.menuGapStyle.Block, "", "")
                    mVP(intVPNr).Compose(genuCT.Irrelevant, VPC, clsVP.menuGapWizard.DontUse, 0, Abf.meintCont, False)
                Else
                    VPC.SetGapStyle(True, True, clsVP.menuGapCont.Current, clsVP.menuGapStyle.Block, "", "")
                    mVP(intVPNr).Compose(genuCT.QU, VPC, clsVP.menuGapWizard.CreateFillIns, 0, Abf.meintCont, False)
                End If

                ' Flattens the composed pre-print items into one line. A new paragraph adds " / "
                ' and a new column inside a paragraph adds " - ", unless such a separator already
                ' ends the text. Paragraph tracking starts at 1, so the first paragraph gets no
                ' separator. Setting intGapPre on a paragraph change stops the column rule from
                ' firing for the same item.
                varPutzCap = 1
                intGapPre = 0

                For Z = 1 To mVP(intVPNr).mintNPrePrin
                    If mVP(intVPNr).mPrePrin(Z).mintPar > varPutzCap Then
                        varPutzCap = mVP(intVPNr).mPrePrin(Z).mintPar
                        intGapPre = mVP(intVPNr).mPrePrin(Z).mintCol
                        If strAsk <> "" And Not StrEndsWith(strAsk, " - ") Then strAsk = strAsk & " / "
                    End If

                    If mVP(intVPNr).mPrePrin(Z).mintCol > intGapPre Then
                        intGapPre = mVP(intVPNr).mPrePrin(Z).mintCol
                        If Not StrEndsWith(strAsk, " / ") Then strAsk = strAsk & " - "
                    End If

                    ' A fill-in that is not a type-view fill-in shows as "___" in front of its
                    ' text. Indices beyond FillIns.Count are skipped.
                    If mVP(intVPNr).mPrePrin(Z).mintFillIn > 0 Then
                        intGap = mVP(intVPNr).mPrePrin(Z).mintFillIn
                        If intGap <= mVP(intVPNr).FillIns.Count Then
                            If Not mVP(intVPNr).FillIns.mFillIn(intGap).IsTypeView Then
                                strAsk = strAsk & "___"
                            End If
                        End If
                    End If

                    ' Text in a style marked backwards is reversed character by character before
                    ' it is appended.
                    If gVF.Stys.mSty(gVF.Stys.ValidStyMainInd(mVP(intVPNr).mPrePrin(Z).mintISty)).mblnBackwards Then
                        strAsk = strAsk & StrReverse(mVP(intVPNr).mPrePrin(Z).mstrText)
                    Else
                        strAsk = strAsk & mVP(intVPNr).mPrePrin(Z).mstrText
                    End If
                Next
                ' Records one character per search query: the style shortcut when the question
                ' starts with a "[sty X]" tag, where X is the sixth character, or a space
                ' otherwise. The font choice after the loop counts these characters.
                If StrBeginsWith(strAsk, "[sty ") And Mid(strAsk, 7, 1) = "]" Then
                    strPutzText = strPutzText & Mid(strAsk, 6, 1)
                Else
                    strPutzText = strPutzText & " "
                End If
            End If
            '   <<---
            strHelp = ""
            strSoundText = ""
            ' Builds reversed copies of the answer and its style string. Example: "ABC" gives
            ' "CBA". The two variables are reused here for that purpose.
            For intGap = 1 To Len(strA1)
                strHelp = Mid(strA1, intGap, 1) & strHelp
                strSoundText = Mid(strA2, intGap, 1) & strSoundText
            Next

            ' Clear comes first, so no field from an earlier preparation survives in this slot.
            ' The position is reset to 0,0 and the written flag to False.
            CAbf = mCAbfs.mCAbf(intABf)
            CAbf.Clear()
            CAbf.mintVocID = Abf.mintVocID
            CAbf.mstrText = strA1
            CAbf.mstrTextR = strHelp
            CAbf.mstrStyle = strA2
            CAbf.mstrStyleR = strSoundText
            CAbf.mintLen = Len(strA1)
            CAbf.mstrQuestion = strAsk
            CAbf.mblnWritten = False
            CAbf.mintIAbf = intABf
            CAbf.mstrTransQMx = strGap
            CAbf.mintPosX = 0
            CAbf.mintPosY = 0
        Next

        rblnSuggestStyleSens = blnStyleSens


        ' Both lists fall back to a fixed font first, and are only switched below when a style
        ' dominates the question tags.
        If gUnitOpt.meintTrainType = genuTT.Search Then
            lstToFind.Font = NewSecureFont("Arial", lstToFind.Font.Size)
            lstFound.Font = NewSecureFont("Arial", lstFound.Font.Size)

            strPutzText = strPutzText & New String(" "c, gAbfs.Count - Len(strPutzText))
            intGap2 = 0
            intGapPre = 0
            ' Finds the style whose shortcut appears most often in the collected tag characters.
            ' Only a strictly higher count replaces the current pick, so on a tie the lower index
            ' wins.
            For Z = 0 To gVF.Stys.mintNSty - 1
                intGap = 0
                For lngNGap = 1 To Len(strPutzText)
                    If Mid(strPutzText, lngNGap, 1) = gVF.Stys.mSty(Z).mstrShortcut Then
                        intGap = intGap + 1
                    End If
                Next
                If intGap > intGapPre Then
                    intGap2 = Z
                    intGapPre = intGap
                End If
            Next
            ' Only a winning style index above 1 switches the list fonts. That style's "[sty X]"
            ' prefix is then removed from every question that starts with it.
            If intGap2 > 1 Then
                lstToFind.Font = NewSecureFont(gVF.Stys.mSty(intGap2).mstrName, lstToFind.Font.Size, lstToFind.Font.Style, lstToFind.Font.Unit, lstToFind.Font.GdiCharSet)
                lstFound.Font = NewSecureFont(gVF.Stys.mSty(intGap2).mstrName, lstFound.Font.Size, lstFound.Font.Style, lstFound.Font.Unit, lstFound.Font.GdiCharSet)
                For intABf = 1 To gAbfs.Count
                    CAbf = mCAbfs.mCAbf(intABf)
                    If StrBeginsWith(CAbf.mstrQuestion, "[sty " & gVF.Stys.mSty(intGap2).mstrShortcut & "]") Then
                        CAbf.mstrQuestion = Mid(CAbf.mstrQuestion, Len("[sty " & gVF.Stys.mSty(intGap2).mstrShortcut & "]") + 1)
                    End If
                Next
            End If

        End If
        MousePointerDefault()

    End Sub

    ''' <summary>
    ''' Handles navigation keys, function keys, Home and End. The mblnCalculating guard drops keys
    ''' that arrive while another handler is working, and every path that leaves after setting it
    ''' clears it again.
    ''' </summary>
    Friend Sub frmCrossword_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim intDx, intDy As Integer
        Dim intSpecialChar As Char
        Dim intAbf As Integer
        Dim lngTastcod As Integer
        Dim asgnKeyCode As System.Windows.Forms.Keys

        If mblnCalculating Then Exit Sub
        mblnCalculating = True

        Call AddSomeTime()
        asgnKeyCode = e.KeyCode
        ' Backspace counts as a navigation key only in crossword mode. In search mode only the
        ' four arrows move.
        If asgnKeyCode = System.Windows.Forms.Keys.Down Or asgnKeyCode = System.Windows.Forms.Keys.Up Or asgnKeyCode = System.Windows.Forms.Keys.Left Or asgnKeyCode = System.Windows.Forms.Keys.Right Or (gUnitOpt.meintTrainType = genuTT.Cross And asgnKeyCode = System.Windows.Forms.Keys.Back) Then
            If gUnitOpt.meintTrainType = genuTT.Search Then
                Call SetLst(lstFound, -1)
                Me.cmdBackToSearch.Visible = False
                Me.cmdAutoFind.Visible = False
            End If

            ' In search mode an unmodified arrow drops the selection anchor, while Shift+arrow
            ' extends it below.
            If gUnitOpt.meintTrainType = genuTT.Search And Not e.Shift And Not e.Control And Not e.Alt Then
                mState.ClearFix()
            End If

            intDx = 0
            intDy = 0
            Select Case asgnKeyCode
                Case System.Windows.Forms.Keys.Down : intDy = 1
                Case System.Windows.Forms.Keys.Up : intDy = -1
                Case System.Windows.Forms.Keys.Left : intDx = -1
                Case System.Windows.Forms.Keys.Right : intDx = 1
                ' Backspace steps against the current writing direction. Example: writing to the
                ' right (CurDx = 1) gives intDx = -1.
                Case System.Windows.Forms.Keys.Back : intDx = -mState.mintCurDx : intDy = -mState.mintCurDy
            End Select

            If gUnitOpt.meintTrainType = genuTT.Search And e.Shift And Not e.Control And Not e.Alt Then
                ' An anchor at 0,0 counts as unset, so the first Shift+arrow starts the selection
                ' at the cursor.
                If mState.mintFixX = 0 And mState.mintFixY = 0 Then
                    mState.SetFix(mState.mintCurX, mState.mintCurY)
                End If
                ' A move is allowed when the target cell is not the empty marker or the position
                ' is valid. Backspace may still not step onto a block cell. A refused move plays
                ' the error sound.
                If Not (mField.FieldText(mState.mintFixX + intDx, mState.mintFixY + intDy) = clsCrossField.FieldCharEmpty) Or mField.PositionIsValid(mState.mintFixX + intDx, mState.mintFixY + intDy) Then
                    If Not (asgnKeyCode = System.Windows.Forms.Keys.Back) Or Not (mField.FieldText(mState.mintFixX + intDx, mState.mintFixY + intDy) = clsCrossField.FieldCharBlock) Then
                        mState.mintFixX = mState.mintFixX + intDx
                        mState.mintFixY = mState.mintFixY + intDy
                        ShowPosition(True)
                    End If
                Else
                    Call clsAudio.PlayErrorSound()
                End If
            Else
                If asgnKeyCode = System.Windows.Forms.Keys.Back Then
                    ' When this state moves backward, the Backspace delta is flipped again, so
                    ' Backspace steps along CurDx/CurDy.
                    If MoveBackward(mState) Then
                        intDx = -intDx
                        intDy = -intDy
                    End If
                End If
                If Not (mField.FieldText(mState.mintCurX + intDx, mState.mintCurY + intDy) = clsCrossField.FieldCharEmpty) Or mField.PositionIsValid(mState.mintCurX + intDx, mState.mintCurY + intDy) Then
                    If Not (asgnKeyCode = System.Windows.Forms.Keys.Back) Or Not (mField.FieldText(mState.mintCurX + intDx, mState.mintCurY + intDy) = clsCrossField.FieldCharBlock) Then
                        mState.mintCurX = mState.mintCurX + intDx
                        mState.mintCurY = mState.mintCurY + intDy
                        ShowPosition(True)
                    End If
                Else
                    Call clsAudio.PlayErrorSound()
                End If
            End If

            e.Handled = True
        End If

        ' Search mode uses only the navigation handled above. Special characters, function keys
        ' and Home/End apply only to the crossword.
        If gUnitOpt.meintTrainType = genuTT.Search Then
            mblnCalculating = False
            Exit Sub
        End If

        ' A function key mapped to a special character inserts that character and ends the
        ' handler. The guard is released before SpecialCharClicked runs.
        intSpecialChar = mSpecialChar.CharOfFuncKey(Me.picSpecialChar, e, True, False, lngTastcod)
        If intSpecialChar <> ChrW(0) Then
            mblnCalculating = False
            Call SpecialCharClicked(intSpecialChar)
            e.Handled = True
            Exit Sub
        End If

        ' F2 to F5 map to indices 0 to 3 by subtracting F2. An unmodified key whose index is not
        ' the current direction and that has display text selects that text. Any other combination
        ' goes to the matching words-left label.
        If asgnKeyCode > System.Windows.Forms.Keys.F1 And asgnKeyCode < System.Windows.Forms.Keys.F6 Then
            ' Beschränkt auf F2 bis F5 - kann aber erweitert werden !
            ' -, wenn Unterbrechung noch nicht exist.
            ' -, wenn Testen/Lernen zusammen genommen (EoL-Modus 1)
            ' -, Wenn keine Unterbrechung des gerade aktuellen Textes.
            If Not (e.Shift Or e.Control Or e.Alt) And
                (mState.meintCurDirec <> asgnKeyCode - System.Windows.Forms.Keys.F2) And
                mState.mintDispText(asgnKeyCode - System.Windows.Forms.Keys.F2) > 0 Then
                mblnCalculating = False
                Me.picText_Click(Me.picText(asgnKeyCode - System.Windows.Forms.Keys.F2), New System.EventArgs())
            Else
                mblnCalculating = False
                Call Me.lblWordsLeft_Click(Me.lblWordsLeft(asgnKeyCode - System.Windows.Forms.Keys.F2), New System.EventArgs())
            End If
            e.Handled = True
        End If

        ' VK_HOME
        If asgnKeyCode = System.Windows.Forms.Keys.Home And mState.DispTextOfCurDirec() <> 0 Then
            intAbf = mState.DispTextOfCurDirec()
            If MoveBackward(mCAbfs.mCAbf(intAbf)) Then
                mCAbfs.mCAbf(intAbf).GetLastPos(mState.mintCurX, mState.mintCurY)
            Else
                mCAbfs.mCAbf(intAbf).GetFirstPos(mState.mintCurX, mState.mintCurY)
            End If
            ShowPosition(True)
            e.Handled = True
        End If

        ' VK_END
        If asgnKeyCode = System.Windows.Forms.Keys.End And mState.DispTextOfCurDirec() <> 0 Then
            intAbf = mState.DispTextOfCurDirec()
            If MoveBackward(mCAbfs.mCAbf(intAbf)) Then
                mCAbfs.mCAbf(intAbf).GetFirstPos(mState.mintCurX, mState.mintCurY)
            Else
                mCAbfs.mCAbf(intAbf).GetLastPos(mState.mintCurX, mState.mintCurY)
            End If
            ShowPosition(True)
            e.Handled = True
        End If

        mblnCalculating = False

    End Sub

    ''' <summary>
    ''' Writes typed characters into the crossword or, in search mode, jumps to the next grid cell
    ''' holding the typed character. The frame gets the key first, before the mblnCalculating and ac
    ''' guards, so it sees keys even when this handler then ignores them.
    ''' </summary>
    Friend Sub frmCrossword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim intDx, intDy As Integer
        Dim intStynr As Integer

        If Not Me.Visible Then Exit Sub
        Call gfrmFrame.GenKeyPress(e, False)
        If mblnCalculating Or ac Then Exit Sub
        mblnCalculating = True

        If gUnitOpt.meintTrainType = genuTT.Search Then
            Dim lngXNeu As Integer
            Dim lngYNeu As Integer
            ' FindNextChar starts from the cursor. The cursor and anchor change only if a
            ' different cell was found, otherwise the key stays unhandled.
            mField.FindNextChar(e.KeyChar, mState.mintCurX, mState.mintCurY, lngXNeu, lngYNeu)
            If Not mState.CurEquals(lngXNeu, lngYNeu) Then
                mState.SetCur(lngXNeu, lngYNeu)
                mState.ClearFix()
                ShowPosition(True)
                e.Handled = True
            End If
            mblnCalculating = False
            Exit Sub
        End If

        ' Control characters below space skip the edit. They still run CheckWords, ShowPosition
        ' and the autosave check below.
        If e.KeyChar >= " "c Then

            If e.KeyChar = " "c Then
                ' Space on a speaker cell is consumed by SpeakerClicked and ends the handler
                ' without writing to the grid.
                If SpeakerClicked(mState.mintCurX, mState.mintCurY) Then
                    e.Handled = True
                    Call ShowPosition(False)
                    mblnCalculating = False
                    Exit Sub
                End If
            End If

            ' In a style-sensitive field the allowed characters depend on the style of the current
            ' cell. A rejected character is marked handled and only plays the error sound.
            If mField.mblnStyleSens Then
                intStynr = gVF.Stys.ValidStyInd(mField.FieldStyle(mState.mintCurX, mState.mintCurY))
                If Not gPuzzleChars.AllowChar(gVF.Stys, e.KeyChar, intStynr) Then
                    e.Handled = True
                End If
            End If

            If e.Handled Then
                Call clsAudio.PlayErrorSound()
            Else
                Dim strNewChar As Char = e.KeyChar
                If mField.mblnCapitals Then strNewChar = UCase(strNewChar)
                ' Block cells keep their content, but the cursor still advances from them.
                If mField.FieldText(mState.mintCurX, mState.mintCurY) <> clsCrossField.FieldCharBlock Then
                    mField.FieldText(mState.mintCurX, mState.mintCurY) = strNewChar
                End If
                If MoveBackward(mState) Then
                    intDx = -mState.mintCurDx
                    intDy = -mState.mintCurDy
                Else
                    intDx = mState.mintCurDx
                    intDy = mState.mintCurDy
                End If

                ' With skipping on, the cursor keeps moving in the writing direction until the
                ' next step would be invalid or a block. It also stops on a cell showing a mistake
                ' while mistakes are displayed, or on a cell holding the space marker. The move
                ' happens before the checks, so the stop cell is the one that failed them.
                If gOptionsOpt.mblnCrossSkipChars Then
                    Do While True
                        If Not mField.PositionIsValid(mState.mintCurX + intDx, mState.mintCurY + intDy) Then Exit Do
                        If mField.FieldText(mState.mintCurX + intDx, mState.mintCurY + intDy) = clsCrossField.FieldCharBlock Then Exit Do
                        mState.mintCurX = mState.mintCurX + intDx
                        mState.mintCurY = mState.mintCurY + intDy
                        If mmuShowMistakes.Checked And Not (mField.FieldText(mState.mintCurX, mState.mintCurY) = mField(mState.mintCurX, mState.mintCurY)) Then
                            Exit Do
                        End If
                        If mField.FieldText(mState.mintCurX, mState.mintCurY) = clsCrossField.FieldCharSpace Then Exit Do
                    Loop
                Else
                    ' Without skipping the cursor moves exactly one cell, and only onto a valid
                    ' cell that is not a block.
                    If mField.PositionIsValid(mState.mintCurX + intDx, mState.mintCurY + intDy) _
                        AndAlso mField.FieldText(mState.mintCurX + intDx, mState.mintCurY + intDy) <> clsCrossField.FieldCharBlock Then
                        mState.mintCurX = mState.mintCurX + intDx
                        mState.mintCurY = mState.mintCurY + intDy
                    End If
                End If
                e.Handled = True
            End If

        End If

        Call CheckWords()
        Call ShowPosition(True)
        mblnCalculating = False

        ' While PlayCrossAn runs, ac makes any nested KeyPress return early. mblnCalculating is
        ' already False at that point, so ac is what blocks re-entry.
        ac = True
        If e.KeyChar >= " "c Then
            Call PlayCrossAn()
        End If
        ac = False

        ' AutoSaveCheck runs under the guard, so keys arriving during the save are dropped.
        mblnCalculating = True
        Call AutoSaveCheck()
        mblnCalculating = False

    End Sub
    ' <<---

    Friend Sub frmCrossword_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Special characters can also be bound to key release. Releasing Shift alone in search
        ' mode plays the answer for the current selection.
        Dim intSpecialChar As Char
        Dim lngTastcod As Integer

        intSpecialChar = mSpecialChar.CharOfFuncKey(Me.picSpecialChar, e, False, True, lngTastcod)
        If intSpecialChar <> ChrW(0) Then
            Call SpecialCharClicked(intSpecialChar)
            e.Handled = True
        End If

        If e.KeyCode = System.Windows.Forms.Keys.ShiftKey And Not e.Shift And Not e.Control And Not e.Alt Then
            If gUnitOpt.meintTrainType = genuTT.Search Then
                Call SearchPlayAnswer()
                e.Handled = True
            End If
        End If

    End Sub

    Private Sub frmCrossword_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Adds the stopwatch reading to gUnitOpt.mintTimeSum, scaled by 100 and rounded by CInt, then
    ''' restarts the stopwatch at 0. Example: a reading of 1.234 adds 123. Because of the reset,
    ''' each KeyDown adds only the time since the previous call.
    ''' </summary>
    Private Sub AddSomeTime()

        With gUnitOpt
            .mintTimeSum = .mintTimeSum + CInt(mStopWatchQA.SWTime(60) * 100)
        End With

        mStopWatchQA.SWSet(0)

    End Sub

End Class
