' Finds the search text in the vocabulary entries of the current selection, shows the current
' entry with its rendered preview, and routes scrollbar, label and separator-box events to the two
' per-language entry objects in mCurEntry. cmdSearch_Click walks the selection from the current
' position and composes each language side of an entry. It resumes after a remembered match in
' mSearchResultPos, and on a hit it calls ShowCurVoc, which loads both sides, places the selection
' and calls RefreshView. Most event handlers first check mblnInitializeDone or a mblnChanging…
' flag, so they ignore events raised while the form is still setting up or is setting control
' values itself. The separator-box handlers store the edited text into the focused line or
' additional element, then save the entry and refresh the preview.
Option Explicit On
Option Strict On

Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Partial Friend Class frmDBEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts at the current entry and checks language part 1, then part 2, in each entry. For each
    ''' part with SearchInLang set, the raw entry text is composed into printable pieces and
    ''' FindMatch scans them from a start position. On a hit, the entry is shown, the match position
    ''' is remembered so the next click continues after it, and the sub returns. Otherwise it moves
    ''' through mSelection, wrapping at either end, until it is back at the start ID. Exceptions are
    ''' caught and ignored, so no message appears if one occurs.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Dim blnFirstTry As Boolean
        Dim blnIsFirstMatch As Boolean
        Dim vDR As DataRow
        Dim nowStart As Date
        Dim intVocID, intVocPos, intLoopCount, intStartVocID As Integer
        Dim vobjSearchArgs As clsSearchArgs
        Dim vobjComposeFormat As clsVPComposeFormat
        Dim vVP As clsVP
        Dim vstr As String
        Dim vintIPart As Integer
        Dim vintSearchResultLang, intSearchStartPosID As Integer
        Dim vobjSearchResult As clsSearchResult

        Try
            If String.IsNullOrEmpty(txtSearch.Text) Then
                MsgBox(Ty("Bitte geben Sie einen Suchtext ein!§00743§"))
                SecureSetFocus(txtSearch)
                Exit Sub
            End If

            ' An empty selection has two causes: the file holds no entries, or the active filter
            ' excludes all of them. The two cases get different messages.
            If mSelection.IsEmpty Then
                If gVF.mintNVoc = 0 Then
                    MsgBox(Ty("Diese Vokabeldatei enthält keine Vokabeleinträge!§00744§"))
                    Exit Sub
                Else
                    vstr = Ty("Gegenwärtig sind im Filter keine Vokabeleinträge ausgewählt.§00745§")
                    vstr = vstr & " " &
                           Ty("Bitte deaktivieren Sie die Option 'Filter anwenden', wenn Sie alle Vokabeleinträge durchsuchen möchten, oder klicken Sie auf die Schaltfläche 'Filter', um die Vokabelauswahl zu ändern.§00746§")
                    MsgBox(vstr)
                    SecureSetFocus(cmdFilter)
                    Exit Sub
                End If
            End If

            Call ShowSearchControls(True)

            ' The start time decides below whether the search has run long enough to show an
            ' hourglass and progress text.
            nowStart = Now()
            blnFirstTry = False
            intStartVocID = CurVocID
            ' CurVocPos is zero-based, but mSelection.mintVocID is indexed from 1, as the
            ' wrap-around below keeps intVocPos in 1..mSelection.Count. Adding one gives the
            ' one-based position of the start entry.
            intVocPos = CurVocPos + 1

            Call FocusSetAway()

            ' One composer is reused for every entry examined and is disposed on both the found
            ' and not-found exits.
            vVP = New clsVP
            Call vVP.Initialize(gVF, gUnitOpt, gOptionsOpt, gColors, gSpellWrong, gUser, clsPicStyle.menuType.Edit)
            vobjSearchArgs = New clsSearchArgs
            Call vobjSearchArgs.GetFromFrm(Me)
            vobjComposeFormat = vobjSearchArgs.ComposeFormat
            blnIsFirstMatch = True

            ' A remembered match is kept only if IsOutdated says it still fits these search
            ' arguments and this start entry. In that case the search continues after it, and
            ' failure reports that there is no further occurrence rather than no occurrence at
            ' all.
            If Not mSearchResultPos Is Nothing Then
                If mSearchResultPos.IsOutdated(vobjSearchArgs, intStartVocID) Then
                    mSearchResultPos = Nothing
                Else
                    blnIsFirstMatch = False
                End If
            End If

            intVocID = intStartVocID
            intLoopCount = 0
            Do

                ' Rows.Find looks up the primary key. An ID with no row is skipped, and the walk
                ' moves on to the next position.
                vDR = gVF.mdtabVoc.Rows.Find(intVocID)

                If Not vDR Is Nothing Then

                    ' Only the first entry examined can start at language 2. This happens when the
                    ' previous match was in part 2, so part 1 of that entry is not searched again.
                    If mSearchResultPos Is Nothing Then
                        vintSearchResultLang = 1
                    Else
                        vintSearchResultLang = mSearchResultPos.Lang
                    End If

                    For vintIPart = vintSearchResultLang To 2

                        If vobjSearchArgs.SearchInLang(vintIPart) Then

                            ' Starting one past the previous match's SearchPosID keeps FindMatch
                            ' from returning the same match again; a fresh search starts at 0.
                            If mSearchResultPos Is Nothing Then
                                intSearchStartPosID = 0
                            Else
                                intSearchStartPosID = mSearchResultPos.SearchPosID + 1
                            End If

                            ' The entry is rebuilt from the stored column text for this language,
                            ' using the chkEmpty setting, and Compose fills vVP.mPrePrin, the
                            ' pieces FindMatch searches.
                            vVP.VEntry = New clsVEntry(vintIPart, ObjStr(vDR.Item(gVF.mstrCOL_STR_ENT(vintIPart))), False, False, False, False, Nothing, -1, BlnOfChk(chkEmpty), "")
                            Call vVP.Compose(genuCT.Irrelevant, vobjComposeFormat, clsVP.menuGapWizard.DontUse, 0,
                                clsAbf.menuCont.Translation, False)

                            vobjSearchResult = vobjSearchArgs.FindMatch(vVP.mintNPrePrin, vVP.mPrePrin, intSearchStartPosID)
                            If Not vobjSearchResult Is Nothing Then
                                ' Gefunden
                                CurVocID = intVocID
                                Call ShowCurVoc(False, vobjSearchResult, vintIPart)
                                ' Storing the entry, the language part and the match position lets
                                ' the next click resume right after this match.
                                mSearchResultPos = New clsSearchResultPos(vobjSearchArgs, intVocID, vintIPart, vobjSearchResult.mintSearchPosID)
                                Call vVP.Dispose()
                                Call ShowSearchControls(False)
                                Exit Sub
                            End If
                        End If

                        ' Once the first part checked has been searched, the remembered position
                        ' is cleared. All later parts and entries therefore start at position 0.
                        ' For example, after resuming in part 1 at position 5, part 2 of the same
                        ' entry is searched from 0.
                        mSearchResultPos = Nothing

                    Next
                End If

                ' The position wraps in both directions. With 10 selected entries, moving forward
                ' from position 10 gives 1, and moving up from position 1 gives 10.
                If vobjSearchArgs.SearchUp Then
                    intVocPos = intVocPos - 1
                    If intVocPos < 1 Then intVocPos = mSelection.Count
                Else
                    intVocPos = intVocPos + 1
                    If intVocPos > mSelection.Count Then intVocPos = 1
                End If
                intVocID = mSelection.mintVocID(intVocPos)

                ' Bin schon mal dagewesen
                If intVocID = intStartVocID Or intVocID < 0 Then Exit Do

                ' Every 137 steps the elapsed time is checked. Once more than 0.25 s has passed,
                ' the hourglass is set. After that, every further 137th step shows the current
                ' position and lets the screen repaint. For example, if the check at step 137
                ' finds 0.3 s, the hourglass appears then, and progress text appears from step 274
                ' on.
                intLoopCount = intLoopCount + 1
                If intLoopCount Mod 137 = 0 Then
                    If Not blnFirstTry Then
                        If Now().Subtract(nowStart).TotalSeconds > 0.25 Then
                            Call MousePointerHourglass()
                            blnFirstTry = True
                        End If
                    Else
                        lblSearchPos.Text = Tx(Ty("Pos ~1§00747§"), CultStr(intVocPos, True))
                        lblSearchPos.Refresh()
                        Call DoEvents(genuDoEventsReason.RefreshScreen)
                    End If
                End If
            Loop

            ' This point is reached only after the walk came back to the start entry, or hit a
            ' negative ID, without finding a match.
            Call vVP.Dispose()
            Call ShowSearchControls(False)

            If blnIsFirstMatch Then
                MsgBox(Ty("Dieser Suchtext konnte nicht gefunden werden!§00748§"))
            Else
                MsgBox(Ty("Dieser Suchtext konnte kein weiteres Mal gefunden werden!§00749§"))
            End If

            ' Selecting the whole search text lets the user type a new term straight over it.
            Call SecureSetFocus(txtSearch)
            txtSearch.SelectionStart = 0
            txtSearch.SelectionLength = Len(txtSearch.Text)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Because the search loop pumps window messages, disabling cmdSearch while searching keeps a
    ''' second click from starting a nested search. The position label is cleared each time, and the
    ''' normal mouse pointer comes back when searching ends.
    ''' </summary>
    Private Sub ShowSearchControls(ByVal vblnSearching As Boolean)
        cmdSearch.Enabled = Not vblnSearching
        lblSearchPos.Text = ""
        lblSearchPos.Visible = vblnSearching
        If Not vblnSearching Then Call MousePointerDefault()
    End Sub

#If NoDgvEdit = 0 Then

    ''' <summary>
    ''' Reorders the columns, makes them read-only, sets their font size and applies the widths.
    ''' mblnChangingDgvVocColumnWidth is set only for the duration of these changes, marking column
    ''' changes that come from here.
    ''' </summary>
    Private Sub RefreshDgvVocCols()
        If mVirtualDgvVoc Is Nothing Then Exit Sub
        mblnChangingDgvVocColumnWidth = True
        Call mVirtualDgvVoc.SetDisplayIndices(dgvVoc)
        Call mVirtualDgvVoc.SetReadOnly(dgvVoc)
        Call RefreshDgvFontSize()
        Call mVirtualDgvVoc.SetColWidth(dgvVoc, 24, 24)
        mblnChangingDgvVocColumnWidth = False
    End Sub

#End If

    ''' <summary>
    ''' Maps the stored size option to a point size: -1, 0 or any unknown value gives 8, 1 gives 10,
    ''' 2 gives 12, 3 gives 14 and 4 gives 18. The chosen size goes to all four grids, dgvEdit(0) to
    ''' dgvEdit(3), keeping each grid's font name, style and character set. For example, option 3
    ''' gives every grid a 14-point font.
    ''' </summary>
    Private Sub RefreshDgvFontSize()
        Dim vintIdxTab As Integer
        Dim vntFontSize As Single

        Select Case gWinOpt.mshoEditDbgFontSize
            Case -1, 0
                vntFontSize = 8
            Case 1
                vntFontSize = 10
            Case 2
                vntFontSize = 12
            Case 3
                vntFontSize = 14
            Case 4
                vntFontSize = 18
            Case Else
                vntFontSize = 8
        End Select

        For vintIdxTab = 0 To 3
            dgvEdit(vintIdxTab).Font = NewSecureFont(dgvEdit(vintIdxTab).Font.Name, vntFontSize, dgvEdit(vintIdxTab).Font.Style, GraphicsUnit.Point, dgvEdit(vintIdxTab).Font.GdiCharSet)
        Next

    End Sub

    ''' <summary>
    ''' Redraws the two preview pictures only when a current entry exists, the second tab is
    ''' selected and the view is visible. mViewCache tells whether a side's text or picture size
    ''' changed since the last drawing. If neither side changed, nothing is recomposed. When phrase
    ''' alignment is on, both sides are recomposed, because AdjustPhrYPos needs both layouts.
    ''' </summary>
    Private Sub RefreshView()
        Dim vstrVok(2) As String
        Dim vintIPart As Integer
        Dim vblnChanged() As Boolean
        Dim vblnAdjustPhrYPos As Boolean
        Dim vDR As DataRow
        Dim vobjComposeFormat As clsVPComposeFormat

        Try
            If mintCurVocID < 0 Or tabEdit.SelectedIndex <> 1 Or Not mblnVisView Then Exit Sub

            vDR = Nothing

            vDR = gVF.mdtabVoc.Rows.Find(mintCurVocID)
            ' A missing row shows as two empty previews rather than an error.
            If vDR Is Nothing Then
                vstrVok(1) = ""
                vstrVok(2) = ""
            Else
                vstrVok(1) = ObjStr(vDR.Item(gVF.mstrCOL_STR_ENT(1)))
                vstrVok(2) = ObjStr(vDR.Item(gVF.mstrCOL_STR_ENT(2)))
            End If
            vDR = Nothing

            ' The array is sized 0..2 so that it can be indexed by language parts 1 and 2.
            ReDim vblnChanged(2)
            For vintIPart = 1 To 2
                vblnChanged(vintIPart) = mViewCache(vintIPart).ValuesDiffer(vstrVok(vintIPart), picView(vintIPart).ClientRectangle)
            Next

            If Not vblnChanged(1) And Not vblnChanged(2) Then Exit Sub

            vblnAdjustPhrYPos = gWinOpt.mblnEditAdjustPhrYPos

            For vintIPart = 1 To 2

                ' With alignment on, an unchanged side is still laid out again, because the
                ' alignment below moves phrases on both sides together.
                If vblnAdjustPhrYPos Or vblnChanged(vintIPart) Then

                    mVPView(vintIPart).VEntry = New clsVEntry(vintIPart, vstrVok(vintIPart), True, True, True, True, gVF, -1, False, "")
                    mVPView(vintIPart).FillIns = New clsFillIns()
                    vobjComposeFormat = New clsVPComposeFormat()
                    vobjComposeFormat.Clear()
                    vobjComposeFormat.SetLinMainForEdit()
                    vobjComposeFormat.SetLinAddForEdit(gWinOpt.mblnEditViewWithRigWro, gWinOpt.mblnEditViewWithRigWro, gWinOpt.mblnEditViewWithInf, gWinOpt.mblnEditViewWithPuz)
                    vobjComposeFormat.SetLinMediaForEdit(gWinOpt.mblnEditViewWithMed, gWinOpt.mblnEditViewWithIPA)
                    vobjComposeFormat.SetMedStyle(True, True, clsVP.menuMedStyle.LargeSymbol, clsVP.menuIPAStyle.Text, True, clsVP.menuSortStyle.Delete, "")
                    vobjComposeFormat.SetGapStyle(True, True, clsVP.menuGapCont.Solution, clsVP.menuGapStyle.Block, "", "")

                    mVPView(vintIPart).Compose(genuCT.Irrelevant, vobjComposeFormat, clsVP.menuGapWizard.CreateFillIns, 0, clsAbf.menuCont.Translation, False)
                    ' The layout area is the client rectangle minus the inset on both sides. For
                    ' example, a 300-pixel-wide picture with mintInsetX_Px of 4 is laid out 292
                    ' pixels wide.
                    Using vGr As Graphics = picView(vintIPart).CreateGraphics
                        mVPView(vintIPart).Layout(vGr, genuCT.QU, picView(vintIPart).ClientRectangle.Width - 2 * mintInsetX_Px, picView(vintIPart).ClientRectangle.Height - 2 * mintInsetY_Px, mshoAlX, mshoAlY, mintExpNorm, mintExpMin, mintExpMax, False, gVF.Stys.msngParaFact(1), False, False, gColors)
                    End Using
                End If

            Next

            If vblnAdjustPhrYPos Then Call clsVP.AdjustPhrYPos(mVPView(1), mVPView(2))

            ' Scrollbar text and repainting follow the same rule as the layout: a side is done
            ' only if it changed or if alignment is on.
            For vintIPart = 1 To 2
                If vblnAdjustPhrYPos Or vblnChanged(vintIPart) Then
                    mVPView(vintIPart).MakeVsbText(vsbView(vintIPart))
                    picView(vintIPart).Invalidate()
                End If
            Next


            Exit Sub

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Loads the current entry into both per-language entry objects and updates everything that
    ''' depends on it: the number scrollbar, the position label, the IDs passed to gfrmFrame, the
    ''' focus or search selection, the preview and the category combo boxes. mintChanging is saved
    ''' at the start and restored at the end, also on error.
    ''' </summary>
    Private Sub ShowCurVoc(ByVal vblnIsNewEntry As Boolean, Optional vSearchResult As clsSearchResult = Nothing, Optional vintSearchResultLang As Integer = 0)
        Dim vDR As DataRow = Nothing
        Dim vintSaveChanging As Integer
        Dim vintIPart As Integer
        Dim vintIdxTab As Integer
        Dim vintPos As Integer
        Dim vCurEntry As clsCurEntry
        Dim vstrCol As String
        Dim vstrIDRef As String
        Dim vintPosID As Integer

        Try
            vintSaveChanging = mintChanging

            SetFrmTitle(Me, Ty("Vokabeln eingeben§00750§"))

            ' With no rows, no valid ID, or the current entry in edit mode, the fields are cleared
            ' and both sides get empty entries instead of showing a record.
            If gVF.mdtabVoc.Rows.Count <= 0 Or CurVocID < 0 Or CurVocIsInEditMode Then
                mintCurVocID = -1
                Call ClearFields()
                For vintIPart = 1 To 2
                    mCurEntry(vintIPart).VEntry = New clsVEntry(vintIPart, "", False, False, False, False, Nothing, -1, False, "")
                Next
                ' While the flag is set, vsbNum_ValueChanged returns at once, so setting the
                ' scrollbar here cannot call ShowCurVoc again.
                mblnChangingVsbNum = True
                SetVsb(vsbNum, 1)
                mblnChangingVsbNum = False
                gfrmFrame.BookVocID = 0
                gfrmFrame.CorrectVocID = 0
                Exit Sub
            End If

            ' If the current ID no longer exists, the first table row is shown and its "Nr"
            ' becomes the current ID.
            vDR = gVF.mdtabVoc.Rows.Find(CurVocID)
            If vDR Is Nothing Then
                vDR = gVF.mdtabVoc.Rows(0)
                CurVocID = ObjInt(vDR.Item("Nr"))
            End If
            mintCurVocID = CurVocID

            mblnChangingVsbNum = True
            SetVsb(vsbNum, CurVocPos)
            mblnChangingVsbNum = False
            gfrmFrame.BookVocID = mintCurVocID
            gfrmFrame.CorrectVocID = 0

            If Not frmMedShow.Visible Then
                mblnShowingFontMap = False
            ElseIf Not mblnShowingFontMap Then
                frmMedShow.Clear()
            End If

            ' The label shows one-based positions. For CurVocPos 0 and ID 17, it reads the "Nr"
            ' field name with 17, then "/ Pos 1". IDs of 0 or below show only the position.
            vintPos = CurVocPos + 1
            If mintCurVocID > 0 Then
                lblNum.Text = Tx("~1 ~2 /", "Nr", CultStr(mintCurVocID, True)) & " " & Tx(Ty("Pos ~1§00751§"), CultStr(vintPos, True))
                ToolTip1.SetToolTip(lblNum, Tx(Ty("'~1' gibt die Datensatznummer des Eintrags an, 'Pos' die Position gemäß der aktuellen Sortierung und Filterung§00752§"), "Nr"))
            Else
                lblNum.Text = Tx(Ty("Pos ~1§00753§"), CultStr(vintPos, True))
                ToolTip1.SetToolTip(lblNum, "")
            End If
            lblNum.Refresh()

            ' For an existing entry, both flags are set only when both language sides are empty. A
            ' new entry keeps the flags as they were.
            If Not vblnIsNewEntry Then
                mblnGiveVoc = EntryIsEmpty(ObjStr(vDR.Item(gVF.mstrCOL_STR_ENT(1)))) And EntryIsEmpty(ObjStr(vDR.Item(gVF.mstrCOL_STR_ENT(2))))
                mblnGivePoints = mblnGiveVoc
            End If

            For vintIPart = 1 To 2
                vCurEntry = mCurEntry(vintIPart)
                vCurEntry.VEntry = New clsVEntry(vintIPart, ObjStr(vDR.Item(gVF.mstrCOL_STR_ENT(vintIPart))), False, False, False, False, gVF, -1, BlnOfChk(chkEmpty), "")
                vCurEntry.FirstVMeds = Nothing
                ' Only the language part holding a search match gets the match selection. The
                ' other parts get the default focus, where True is passed only for part 1.
                If vSearchResult Is Nothing Or vintIPart <> vintSearchResultLang Then
                    vCurEntry.SetFocus(vintIPart = 1)
                Else
                    Call ShowCurVocSetSearchResultFocus(vCurEntry, vSearchResult, vintSearchResultLang)
                End If
                vCurEntry.CreateAddsList(True)
                vCurEntry.CreateMedsList(True)
            Next

            Call RefreshView()

            If mintNTabControl > 0 Then
                For vintIdxTab = 1 To mintNTabControl
                    If cboCatField(vintIdxTab).SelectedIndex >= 0 And cboCatEntry(vintIdxTab).Visible Then

                        vstrCol = cboCatField(vintIdxTab).Text
                        ' The flag is set around each assignment to the combo box text and cleared
                        ' again afterwards, including in the error handler.
                        mblnChangingCboCatEntry = True
                        Select Case meintCboCatFieldType(vintIdxTab)

                            ' A referenced category is shown only when the ID column holds a
                            ' non-zero value and a reference map exists for this combo box. The ID
                            ' is then turned into a combo item index, and that item's text is
                            ' shown. A null or zero ID, or a missing map, shows empty text.
                            Case genuFT.SelRef

                                ' Beobachten: wenn man neue Felder einführt, die mehrere IDRef-Felder enthalten, wird diese Funktion
                                ' nicht mehr genügen
                                vstrIDRef = clsVF.IDRefColumn(vstrCol)
                                If IsDBNull(vDR.Item(vstrIDRef)) Then
                                    cboCatEntry(vintIdxTab).Text = ""
                                ElseIf ObjInt(vDR.Item(vstrIDRef)) = 0 Then
                                    cboCatEntry(vintIdxTab).Text = ""
                                ElseIf mCatEntryRef(vintIdxTab) Is Nothing Then
                                    cboCatEntry(vintIdxTab).Text = ""
                                Else
                                    vintPosID = mCatEntryRef(vintIdxTab).CboItemOfCatID(ObjInt(vDR.Item(vstrIDRef)))
                                    cboCatEntry(vintIdxTab).Text = ObjStr(cboCatEntry(vintIdxTab).Items.Item(vintPosID))
                                End If

                            Case genuFT.SelNum, genuFT.SelText, genuFT.SelAttr
                                cboCatEntry(vintIdxTab).Text = ObjStr(vDR.Item(vstrCol))

                        End Select
                        mblnChangingCboCatEntry = False
                    End If
                Next

            End If

            mintChanging = vintSaveChanging

            Exit Sub

        Catch ex As Exception
            mintChanging = vintSaveChanging
            mblnChangingCboCatEntry = False
            ErrorMsg(genuErrorLevel.Medium, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' ShowCurVoc built a new VEntry, so the match is first rebound to it. Focus then goes to the
    ''' most specific element found: a media element, then an additional element, then a line, and
    ''' otherwise the entry as a whole. After that, the matched characters are selected in the
    ''' focused rich text or text box.
    ''' </summary>
    Private Sub ShowCurVocSetSearchResultFocus(vCurEntry As clsCurEntry, vSearchResult As clsSearchResult, vintSearchResultLang As _
                                      Integer)
        Dim vintFirstPos As Integer, vintLastPos As Integer
        Dim vintIPart As Integer
        Dim vRTF_Str As clsRTF

        vSearchResult.SetRefsToNewVEntry(vCurEntry.VEntry)

        If Not vSearchResult.mVMedElem Is Nothing Then
            vCurEntry.SetFocus(vSearchResult.mVMedElem, True)
        ElseIf Not vSearchResult.mVAddElem Is Nothing Then
            Call vCurEntry.SetFocus(vSearchResult.mVAddElem, vSearchResult.meintCont = clsVP.menuCont.TextSep, True)
        ElseIf Not vSearchResult.mVLin Is Nothing Then
            Call vCurEntry.SetFocus(vSearchResult.mVLin, vSearchResult.meintCont = clsVP.menuCont.TextSep, True)
        Else
            vCurEntry.SetFocus(True)
        End If

        ' mintSelStart is treated as one-based: one is subtracted and the result is kept at 0 or
        ' more. The end is the start plus the match length.
        vintFirstPos = MaxInt(vSearchResult.mintSelStart - 1, 0)
        vintLastPos = vintFirstPos + vSearchResult.mintSelLength
        If Not vCurEntry.FocusedRtf Is Nothing Then
            If vCurEntry.Focus.Type = clsCurFocus.menuType.Vok Then
                vRTF_Str = New clsRTF
                Call vRTF_Str.FromControl(vCurEntry.FocusedRtf, gVF.Stys)
                ' In the vocabulary rich text box, each non-null character in mstrMeta shifts the
                ' selection by one position. Example: start 3 and length 2 give first 2 and last
                ' 4. A meta character at index 1 moves first to 3 and last to 5, so the selection
                ' is 3..5.
                If Not String.IsNullOrEmpty(vRTF_Str.mstrMeta) Then
                    For vintIPart = 0 To vRTF_Str.mstrMeta.Length - 1
                        If vRTF_Str.mstrMeta.Chars(vintIPart) <> ControlChars.NullChar Then
                            If vintIPart <= vintFirstPos Then vintFirstPos = vintFirstPos + 1
                            If vintIPart >= vintLastPos Then Exit For
                            vintLastPos = vintLastPos + 1
                        End If
                    Next
                End If
            End If

            ' The selection length is never negative.
            With vCurEntry.FocusedRtf
                .SelectionStart = vintFirstPos
                .SelectionLength = MaxInt(vintLastPos - vintFirstPos, 0)
            End With

        ElseIf Not vCurEntry.FocusedTxt Is Nothing Then
            ' In a plain text box, the positions are used without any meta adjustment.
            With vCurEntry.FocusedTxt
                .SelectionStart = vintFirstPos
                .SelectionLength = MaxInt(vintLastPos - vintFirstPos, 0)
            End With
        End If

    End Sub

    ''' <summary>
    ''' The four horizontal scrollbar handlers pass language part 1 or 2 to a shared routine.
    ''' </summary>
    Private Sub hsbAdd1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles hsbAdd1.ValueChanged
        Call HsbAddValueChanged(1)
    End Sub

    Private Sub hsbAdd2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles hsbAdd2.ValueChanged
        Call HsbAddValueChanged(2)
    End Sub

    Private Sub hsbMed1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles hsbMed1.ValueChanged
        Call HsbMedValueChanged(1)
    End Sub

    Private Sub hsbMed2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles hsbMed2.ValueChanged
        Call HsbMedValueChanged(2)
    End Sub

    ''' <summary>
    ''' Changes made while the form is initializing, or while the media scrollbar is set from code,
    ''' are ignored. Otherwise the focus follows the scrollbar.
    ''' </summary>
    Private Sub HsbMedValueChanged(ByVal vintIPart As Integer)

        If Not mblnInitializeDone Or mblnChangingHsbMeds Then Exit Sub

        mCurEntry(vintIPart).SetFocusOfHsbMeds()
    End Sub

    ''' <summary>
    ''' Works the same way as the media scrollbar, guarded by the flag for the additional-element
    ''' scrollbar.
    ''' </summary>
    Private Sub HsbAddValueChanged(ByVal vintIPart As Integer)

        If Not mblnInitializeDone Or mblnChangingHsbAdds Then Exit Sub

        mCurEntry(vintIPart).SetFocusOfHsbAdds()
    End Sub

    ''' <summary>
    ''' Only on the second tab does the scrollbar value move the current position, clamped to
    ''' 0..CurVocCount-1. For example, a value of 50 with 40 entries gives 39. The entry is
    ''' redisplayed in every case that gets past the guards.
    ''' </summary>
    Private Sub vsbNum_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles vsbNum.ValueChanged
        If Not mblnInitializeDone Then Exit Sub
        If mblnChangingVsbNum Or mVirtualDgvVoc Is Nothing Or mSelection.IsEmpty Then Exit Sub

        If tabEdit.SelectedIndex = 1 Then
            CurVocPos = MinMaxInt(vsbNum.Value, 0, CurVocCount - 1)
        End If

        Call ShowCurVoc(False)
    End Sub

    ''' <summary>
    ''' The vertical scrollbars pass their values, converted to Short, as offsets or media level to
    ''' the entry object of the matching part.
    ''' </summary>
    Private Sub vsbVok1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles vsbVok1.ValueChanged
        If Not mblnInitializeDone Then Exit Sub

        mCurEntry(1).VokOffset = CShort(vsbVok1.Value)
    End Sub

    Private Sub vsbVok2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles vsbVok2.ValueChanged
        If Not mblnInitializeDone Then Exit Sub

        mCurEntry(2).VokOffset = CShort(vsbVok2.Value)
    End Sub

    Private Sub vsbAdd1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles vsbAdd1.ValueChanged
        If Not mblnInitializeDone Then Exit Sub

        mCurEntry(1).AddOffset = CShort(vsbAdd1.Value)
    End Sub

    Private Sub vsbAdd2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles vsbAdd2.ValueChanged
        If Not mblnInitializeDone Then Exit Sub

        mCurEntry(2).AddOffset = CShort(vsbAdd2.Value)
    End Sub

    Private Sub vsbMed1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles vsbMed1.ValueChanged
        If Not mblnInitializeDone Then Exit Sub

        mCurEntry(1).MedLevel = CShort(vsbMed1.Value)
    End Sub

    Private Sub vsbMed2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles vsbMed2.ValueChanged
        If Not mblnInitializeDone Then Exit Sub

        mCurEntry(2).MedLevel = CShort(vsbMed2.Value)
    End Sub

    ''' <summary>
    ''' Moving focus to chkEmpty makes the control that loses focus run its Validating handler. For
    ''' the separator boxes, that handler stores their text.
    ''' </summary>
    Private Sub ProvokeValidating()
        Call SecureSetFocus(chkEmpty)
    End Sub

    ''' <summary>
    ''' The handlers for part 1 and part 2 media icons both pass the clicked label to a shared
    ''' routine with their part number.
    ''' </summary>
    Private Sub lblMedIcon1_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles lblMedIcon_1_0.Click, lblMedIcon_1_1.Click, lblMedIcon_1_2.Click, lblMedIcon_1_3.Click, lblMedIcon_1_4.Click

        Call LblMedIconClick(1, CType( _
            sender, _
            System.Windows.Forms.Label))
    End Sub

    Private Sub lblMedIcon2_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles lblMedIcon_2_0.Click, lblMedIcon_2_1.Click, lblMedIcon_2_2.Click, lblMedIcon_2_3.Click, lblMedIcon_2_4.Click

        Call LblMedIconClick(2, CType( _
            sender, _
            System.Windows.Forms.Label))
    End Sub

    ''' <summary>
    ''' The index in the label's name picks the matching media text box of the same part. That box
    ''' gets focus before playback starts, and errors are ignored.
    ''' </summary>
    Private Sub LblMedIconClick(ByVal vintIPart As Integer, ByVal lbl As Label)
        Dim vtxt As TextBox
        Try
            vtxt = txtMed(vintIPart, IndexOfName(lbl.Name))
            Call FocusSetAway()
            Call SecureSetFocus(vtxt)
            Call MediaPlay()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clicking a line label cycles its line type: Normal to Form, Form to Comment, and Comment or
    ''' GeneralComment back to Normal. Lines are then renumbered and the line refocused. If the
    ''' separator box had focus before, it gets focus again. Finally the entry is saved and the
    ''' preview redrawn.
    ''' </summary>
    Private Sub LblVok_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblVok_1_1.Click, lblVok_2_1.Click
        Dim vintIPart As Integer
        Dim vintIndex As Short
        Dim vLbl As Label

        Dim vLin As clsVLin
        Dim vobjCurEntry As clsCurEntry

        vLbl = CType(sender, Label)
        vintIPart = PartOfControl(vLbl)
        vintIndex = IndexOfName(vLbl.Name)
        vobjCurEntry = mCurEntry(vintIPart)
        If vobjCurEntry Is Nothing Then Exit Sub

        vLin = vobjCurEntry.VLinOfVokControl(vintIndex)

        If vLin Is Nothing Then Exit Sub

        Call FocusSetAway()
        Select Case vLin.meintType
            Case clsVLin.menuType.Normal
                vLin.meintType = clsVLin.menuType.Form
            Case clsVLin.menuType.Form
                vLin.meintType = clsVLin.menuType.Comment

            Case clsVLin.menuType.Comment, clsVLin.menuType.GeneralComment
                vLin.meintType = clsVLin.menuType.Normal
        End Select

        vLin.ParentEntry.RefreshLinNum()


        If mCurEntry(vintIPart).Focus IsNot Nothing AndAlso mCurEntry(vintIPart).Focus.Type = clsCurFocus.menuType.VokSep Then
            Call mCurEntry(vintIPart).SetFocus(vLin, True, True)
        Else
            Call mCurEntry(vintIPart).SetFocus(vLin, False, True)
        End If

        Call SaveEntry(vintIPart)
        Call RefreshView()

    End Sub

    ''' <summary>
    ''' A click is handled exactly like entering the box.
    ''' </summary>
    Private Sub TxtAddSep_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddSep_2_1.Click, txtAddSep_1_1.Click
        Call TxtAddSep_Enter(sender, e)
    End Sub

    Private Sub TxtAddSep_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddSep_2_1.Enter, txtAddSep_1_1.Enter
        Dim txtAddSep As TextBox
        Dim vintIPart As Integer

        txtAddSep = CType(sender, TextBox)
        vintIPart = PartOfControl(txtAddSep)

        Call mCurEntry(vintIPart).EnterAddSep(txtAddSep)
        Call TxtEnter(txtAddSep, Nothing)
    End Sub

    ''' <summary>
    ''' Arrow, Tab and Return keys go to the shared navigation routine for additional elements, with
    ''' True for the separator box.
    ''' </summary>
    Private Sub TxtAddSep_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
        txtAddSep_2_1.KeyDown, _
        txtAddSep_1_1.KeyDown

        Dim txt As TextBox
        Dim vintIPart As Integer
        txt = CType(sender, TextBox)
        vintIPart = PartOfControl(txt)

        Select Case e.KeyCode
            Case Keys.Down, Keys.Up, Keys.Tab, Keys.Return
                Call AddMainOrSepKeyDown(vintIPart, e, True)
                If e.Handled Then Exit Sub
        End Select

    End Sub

    ''' <summary>
    ''' The box's current text is loaded into mTXTSep before the key is processed. The flag passed
    ''' says whether no line has focus.
    ''' </summary>
    Private Sub TxtAddSep_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAddSep_2_1.KeyPress, txtAddSep_1_1.KeyPress
        Dim txt As TextBox
        Dim vintIPart As Integer
        txt = CType(sender, TextBox)
        vintIPart = PartOfControl(txt)

        Call mTXTSep.FromControl(txt)
        Call mTXTSep.TxtSepKeyPress(txt, e, mCurEntry(vintIPart).Focus.CurLin Is Nothing, True)
    End Sub

    ''' <summary>
    ''' With permanent view refresh on, the text is stored and the preview redrawn on each key
    ''' release, not only when the box is validated.
    ''' </summary>
    Private Sub TxtAddSep_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAddSep_2_1.KeyUp, txtAddSep_1_1.KeyUp
        Dim txt As TextBox
        Dim vintIPart As Integer
        txt = CType(sender, TextBox)
        vintIPart = PartOfControl(txt)

        If gWinOpt.mblnEditViewRefreshPerm Then
            Call TxtAddSepRead(vintIPart, txt, Nothing)
        End If
    End Sub
    Private Sub TxtAddSep_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtAddSep_2_1.MouseUp, txtAddSep_1_1.MouseUp
        Dim txt As TextBox
        Dim vintIPart As Integer
        txt = CType(sender, TextBox)
        vintIPart = PartOfControl(txt)

    End Sub

    ''' <summary>
    ''' The separator text is converted to vocabulary format and set on the focused additional
    ''' element. The entry is then saved and the preview redrawn.
    ''' </summary>
    Private Sub TxtAddSepRead(ByVal vintIPart As Integer, ByVal txt As TextBox, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim vVAddElem As clsVAddElem = mCurEntry(vintIPart).Focus.CurAddElem

        ' Without a focused additional element, the box text is not stored; nor is that of
        ' another row's box.
        If vVAddElem Is Nothing OrElse Not txt Is mCurEntry(vintIPart).FocusedTxt Then Exit Sub

        Call mTXTSep.FromControl(txt)
        Call vVAddElem.SetNewSepText(mTXTSep.ToVocFormat(False))

        Call SaveEntry(vintIPart)
        Call RefreshView()

    End Sub

    ''' <summary>
    ''' Leaving the box stores its text through the same routine used for key releases.
    ''' </summary>
    Private Sub TxtAddSep_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtAddSep_2_1.Validating, txtAddSep_1_1.Validating
        Dim txt As TextBox
        Dim vintIPart As Integer

        txt = CType(sender, TextBox)
        vintIPart = PartOfControl(txt)

        Call TxtAddSepRead(vintIPart, txt, Nothing)
    End Sub

    Private Sub TxtVokSep_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVokSep_2_1.Click, txtVokSep_1_1.Click
        Call TxtVokSep_Enter(sender, e)
    End Sub

    ''' <summary>
    ''' The entry object is told which vocabulary separator box now has focus before the common
    ''' enter handling runs.
    ''' </summary>
    Private Sub TxtVokSep_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVokSep_2_1.Enter, txtVokSep_1_1.Enter
        Dim txtVokSep As TextBox
        Dim vintIPart As Integer

        txtVokSep = CType(sender, TextBox)
        vintIPart = PartOfControl(txtVokSep)

        Call mCurEntry(vintIPart).EnterVokSep(txtVokSep)
        Call TxtEnter(txtVokSep, Nothing)

    End Sub

    ''' <summary>
    ''' Arrow, Tab and Return keys go to the shared navigation routine for vocabulary lines, with
    ''' True for the separator box.
    ''' </summary>
    Private Sub TxtVokSep_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles _
        txtVokSep_2_1.KeyDown, _
        txtVokSep_1_1.KeyDown

        Dim txt As TextBox
        Dim vintIPart As Integer
        txt = CType(sender, TextBox)
        vintIPart = PartOfControl(txt)

        Select Case e.KeyCode
            Case Keys.Down, Keys.Up, Keys.Tab, Keys.Return
                Call VokMainOrSepKeyDown(vintIPart, e, True)
                If e.Handled Then Exit Sub
            Case Else
        End Select

    End Sub

    Private Sub TxtVokSep_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVokSep_2_1.KeyPress, txtVokSep_1_1.KeyPress
        Dim txt As TextBox
        Dim vintIPart As Integer
        txt = CType(sender, TextBox)
        vintIPart = PartOfControl(txt)

        Call mTXTSep.FromControl(txt)
        Call mTXTSep.TxtSepKeyPress(txt, e, mCurEntry(vintIPart).Focus.CurLin Is Nothing, True)
    End Sub

    Private Sub TxtVokSep_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtVokSep_2_1.KeyUp, txtVokSep_1_1.KeyUp
        Dim txt As TextBox
        Dim vintIPart As Integer
        txt = CType(sender, TextBox)
        vintIPart = PartOfControl(txt)

        If gWinOpt.mblnEditViewRefreshPerm Then
            Call TxtVokSepRead(vintIPart, txt, Nothing)
        End If
    End Sub


    ''' <summary>
    ''' Works like TxtAddSepRead, but the text goes to the focused line and ToVocFormat gets True.
    ''' </summary>
    Private Sub TxtVokSepRead(ByVal vintIPart As Integer, ByVal txt As TextBox, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim vLin As clsVLin = mCurEntry(vintIPart).Focus.CurLin

        ' Without a focused line, the box text is not stored; nor is that of another row's box,
        ' which ValidateChildren validates too.
        If vLin Is Nothing OrElse Not txt Is mCurEntry(vintIPart).FocusedTxt Then Exit Sub

        Call mTXTSep.FromControl(txt)
        Call vLin.SetNewSepText(mTXTSep.ToVocFormat(True))
        Call SaveEntry(vintIPart)
        Call RefreshView()

    End Sub

    Private Sub TxtVokSep_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtVokSep_2_1.MouseUp, txtVokSep_1_1.MouseUp
        Dim txt As TextBox
        Dim vintIPart As Integer
        txt = CType(sender, TextBox)
        vintIPart = PartOfControl(txt)

    End Sub

    ''' <summary>
    ''' Validation stores the separator text into the focused line.
    ''' </summary>
    Private Sub TxtVokSep_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtVokSep_2_1.Validating, txtVokSep_1_1.Validating

        Dim txt As TextBox
        Dim vintIPart As Integer

        txt = CType(sender, TextBox)
        vintIPart = PartOfControl(txt)

        Call TxtVokSepRead(vintIPart, txt, e)
    End Sub

    ''' <summary>
    ''' A click is handled exactly like entering the rich text box.
    ''' </summary>
    Private Sub RtfAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtfAdd_2_1.Click, rtfAdd_1_1.Click
        Call RtfAdd_Enter(sender, e)
    End Sub
End Class
