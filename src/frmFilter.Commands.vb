' Event handlers and helpers behind a vocabulary filter dialog that selects entries either by
' criteria rows in mdtabFilter or by chapters picked in a drawn chapter directory, with
' mblnShowingCrit choosing which mode is live. Edits to the bound text boxes and chapter combo
' boxes rebuild the directory through RefreshChapDir, which recounts the selection. OK, Enter and
' the frame call MakeSelection or PreOutputFrame; both first copy the form into gWinOpt and
' gVFUserOpt with OptionsGet and then apply the active mode to a clsSelection. mblnChanging and
' mblnInitializeDone are shared guards that make handlers ignore changes the code makes itself
' during setup.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Partial Friend Class frmFilter
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Overwrites gResults with random learning data: every value and last-learned entry up to
    ''' mintVocIDMax is zeroed, then a random top part of the IDs gets values and dates. The success
    ''' path has no MousePointerDefault of its own, because RefreshChapDir(True) at the end restores
    ''' the pointer.
    ''' </summary>
    Private Sub cmdCheat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCheat.Click
        Dim ii As Integer
        Dim lngTime As Integer
        Dim sngTimeInterval As Single
        Dim intValIncrement As Integer
        Dim lngTimeIncrement As Integer
        Dim intJustLearned As Integer
        Dim intNWrong, intNRight As Integer
        Dim sngCheatQuotaRight, sngCheatQuotaCurrent As Single
        Try
            MousePointerHourglass()
            gAbfs.Clear()
            gVF.CalcVocIDMax(gResults)
            For ii = 1 To gVF.mintVocIDMax
                gResults.bytValue(ii) = 0
                gResults.sngLastLearned(ii) = 0
            Next ii
            intJustLearned = gVF.mintVocIDMax
            ' Number of IDs to fill, counted down from the highest ID: with 400 IDs and a factor
            ' of 0.5 this is CInt(100 + 200) = 300, clamped to 1..400.
            intJustLearned = MinMaxInt(CInt(intJustLearned / 4 + RndSng(0, 0.7) * intJustLearned), 1, intJustLearned)
            sngCheatQuotaRight = RndSng(0.75, 1)
            sngTimeInterval = RndSng(0.0#, 15)
            ii = intJustLearned
            ' The IDs are walked in blocks of RndInt(10, 50). Each block has its own base value,
            ' spread and hit quota, so neighbouring entries look alike.
            Do While ii > 0
                intNRight = RndInt(10, 50)
                intValIncrement = RndInt(30, 100)
                lngTimeIncrement = RndInt(5, mintGRID_VSB_WIDTH_PX)
                sngCheatQuotaCurrent = MinMaxSng(RndSng(0.6, 1) * sngCheatQuotaRight, 0, 1)
                Do While (ii > 0 And intNRight > 0)
                    intNRight = intNRight - 1
                    If RndBool(sngCheatQuotaCurrent) Then
                        ' Rnd(1) is in [0,1), so the value lies within ±lngTimeIncrement of
                        ' intValIncrement; for example, 60 with a spread of 20 gives 40..80,
                        ' clamped to 0..100. Entries that miss the quota keep 0.
                        gResults.bytValue(ii) = MinMaxSho(CShort(CSng(intValIncrement + 2 * lngTimeIncrement * Rnd(1) - lngTimeIncrement)), 0, 100)
                    End If
                    ii = ii - 1
                Loop
            Loop
            ii = intJustLearned
            lngTime = 1
            ' Second pass over the same IDs. Only entries that got a value above 0 are dated.
            ' lngTime grows after each block, so lower IDs end up further back from IntOfDtm(Now).
            Do While ii > 0
                intNWrong = RndInt(10, 50)
                Do While (ii > 0 And intNWrong > 0)
                    intNWrong = intNWrong - 1
                    If gResults.bytValue(ii) > 0 Then
                        gResults.sngLastLearned(ii) = IntOfDtm(Now) - lngTime
                        ' Units grow with age: lngTime 30 divided by a random 10 gives 3, clamped
                        ' to 1..12.
                        gResults.shoUnits(ii) = MinMaxSho(CShort(lngTime / RndInt(7, mintGRID_VSB_WIDTH_PX)), 1, 12)
                    Else
                        gResults.sngLastLearned(ii) = 0
                        gResults.shoUnits(ii) = 0
                    End If
                    ii = ii - 1
                Loop
                lngTime = lngTime + (1 + CInt(RndSng(0.0#, sngTimeInterval)))
            Loop
            mChapDirs.Clear()
            RefreshChapDir(True)
        Catch excep As System.Exception
            MousePointerDefault()
        End Try
    End Sub

    ''' <summary>
    ''' The filter is prepared and applied only once per mblnFilterMade; later clicks just recount
    ''' and switch the criteria elements on.
    ''' </summary>
    Private Sub cmdCrit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCrit.Click
        If mblnChanging Then Exit Sub
        If Not mblnFilterMade Then
            FilterPrepare()
            lblSel.Text = CultStr(FilterApply(mSelection, gResults))
        End If
        FilterShowCount(2)
        ShowElements(True)
    End Sub

    Private Sub cmdFilterCount_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFilterCount.Click
        FilterShowCount(2)
    End Sub

    Private Sub cmdRangeRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRangeRefresh.Click
        Dim objRow As DataRow

        MousePointerHourglass()
        ' Range texts are blanked and the form is repainted before the slow recalculation, so
        ' stale ranges are not shown meanwhile.
        For Each objRow In mdtabFilter.Rows
            objRow.Item(mstrCOL_STR_RANGE) = ""
        Next objRow
        Refresh()
        If mintNRange > 0 Then
            FilterRangeCalc()
        Else
            FilterPrepare()
        End If
        MousePointerDefault()
    End Sub

    ''' <summary>
    ''' Resets the bound boxes to their widest ranges: value 0..100, age 0..9999, units 0..999. The
    ''' directory is then refreshed without an hourglass.
    ''' </summary>
    Private Sub cmdReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdReset.Click
        mTxtValFrom.FromInt(0, True)
        mTxtValTo.FromInt(100, True)
        mTxtAgeFrom.FromInt(0, True)
        mTxtAgeTo.FromInt(9999, True)
        mTxtUnitCountFrom.FromInt(0, True)
        mTxtUnitCountTo.FromInt(999, True)
        RefreshChapDir(False)
    End Sub

    Private Sub cmdResetFilter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdResetFilter.Click
        Dim objRow As DataRow
        For Each objRow In mdtabFilter.Rows
            ' "*" in the value column marks a criterion row as unrestricted.
            objRow.Item(mstrCOL_STR_VALUE) = "*"
        Next objRow
        ' The count mode passed depends on the filter-count checkbox: 1 when it is checked, 0
        ' otherwise.
        FilterShowCount(IIfSho(BlnOfChk(chkFilterCount), 1, 0))
    End Sub

    Private Sub cmdTutor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTutor.Click
        ' With the unit tutor enabled, bit 2 is ORed into the filter mode so bit 1, the criteria
        ' flag that OptionsSet reads, is kept. Otherwise, if new is enabled, that menu handler is
        ' run directly.
        If gfrmFrame.mmuUnit.Visible And gfrmFrame.mmuTutUnit.Enabled Then
            SetChapState()
            gVFUserOpt.mshoFilterMode = gVFUserOpt.mshoFilterMode Or 2
            gfrmFrame.SetMenuStep(False, 3)
        ElseIf gfrmFrame.mmuUnit.Visible And gfrmFrame.mmuTutNew.Enabled Then
            gfrmFrame.mmuTutNew_Click(gfrmFrame.mmuTutNew, New System.EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' When the frame hosts the form, keys go to the frame. Otherwise Enter acts as OK and Escape
    ''' as Cancel, and Handled stops further processing of the key.
    ''' </summary>
    Friend Sub frmFilter_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If meintCall_Client = menuClient.Frame Then
            gfrmFrame.GenKeyPress(e, False)
        Else
            Select Case e.KeyChar
                Case Chr(System.Windows.Forms.Keys.Enter) ' 13
                    cmdOK_Click(Nothing, Nothing)
                    e.Handled = True
                Case Chr(System.Windows.Forms.Keys.Escape)
                    cmdCancel_Click(Nothing, Nothing)
                    e.Handled = True
            End Select
        End If
    End Sub

    Friend Sub frmFilter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    End Sub

    Friend Sub frmFilter_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
    End Sub

    Private Sub frmFilter_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A user close is turned into Cancel and the close itself is cancelled, so the form is
        ' kept and cmdCancel_Click decides whether it is hidden or the frame closes the data.
        If UserIsClosing(Me, e) Then
            cmdCancel_Click(Nothing, Nothing)
            e.Cancel = True
        End If
    End Sub

    Private Sub frmFilter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub cmdSelNothing_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSelNothing.Click
        Dim intRow As Integer

        ' In chapter mode this clears the directory selection. In criteria mode the row whose
        ' field is "Nr" gets "0" and every other row gets "*", unlike cmdSelAll, which sets all
        ' rows to "*".
        If Not mblnShowingCrit Then
            mChapDirs.SelectAll(False)
            mChapDirs.blnVisible = True
            picChapDir.Invalidate()
        Else
            With mdtabFilter
                For intRow = 0 To .Rows.Count - 1
                    .Rows.Item(intRow).Item(mstrCOL_STR_VALUE) = IIfStr(mstrFilterRowField(intRow) = "Nr", "0", "*")
                Next intRow
            End With
            FilterShowCount(1)
        End If
    End Sub

    Private Sub cmdSelAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSelAll.Click
        Dim objRow As DataRow

        If mblnShowingCrit Then
            For Each objRow In mdtabFilter.Rows
                objRow.Item(mstrCOL_STR_VALUE) = "*"
            Next objRow
            FilterShowCount(1)
        Else
            mChapDirs.SelectAll(True)
            mChapDirs.blnVisible = True
            picChapDir.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the applied selection holds at least one entry. With vblnErrorIfEmpty
    ''' an empty result shows a warning that fits the mode and leaves the form open. A non-empty
    ''' result updates gStatus and hides the form unless the frame is the client.
    ''' </summary>
    Friend Function MakeSelection(ByVal vblnErrorIfEmpty As Boolean) As Boolean
        Dim blnFalse As Boolean

        Dim intInRange As Integer
        Dim strWarn As String
        ' On an exception the error is shown and False is returned without reading
        ' gResults.intFilterCount.
        Try
            ValidateControls(Me)
            MousePointerHourglass()

            OptionsGet()
            If mblnShowingCrit Then
                ' blnFalse is still False here and is passed as FilterRead's flag. The criteria
                ' path does not limit, set or save the selection the way the chapter path does.
                FilterRead(blnFalse)
                gStatus.mstrTopic = FilterCaption()
                intInRange = FilterApply(mSelection, gResults)
            Else
                MousePointerHourglass()
                mChapDirs.Apply(gVF, mSelection)
                gStatus.mstrTopic = mChapDirs.SelectionCaption()
                SetChapState()

                ' The chapter path narrows the selection by the limit criterion and count, writes
                ' it back into gResults as the filter, and saves the user data.
                mSelection.Limit(cboLimitCrit.SelectedIndex, mTxtLimit.ToInt, gResults)
                mSelection.SetToFilter(gResults, False)
                gAct.SaveVT3VFUser(gVF, gUser, gVFUserOpt, gResults, Nothing)
            End If
        Catch excep As System.Exception
            MousePointerDefault()
            ErrorMsg(genuErrorLevel.Medium, excep, "", "")
            Return False
        End Try
        MousePointerDefault()
        ' gResults.intFilterCount is read only after a successful apply and becomes the stored
        ' filtered count.
        gVFUserOpt.mintFiltered = gResults.intFilterCount
        If gVFUserOpt.mintFiltered <= 0 And vblnErrorIfEmpty Then
            If mblnShowingCrit Then
                strWarn = Ty("Bitte wählen Sie zuerst Vokabeln aus, indem Sie passende Filterkriterien eingeben!§01562§")
            Else
                blnFalse = False
                ' blnFalse is reused here as a flag. For limit criteria 12 and 13, an empty result
                ' with chapters selected means the limit emptied it, so the limit-specific text is
                ' shown instead of the ask-to-mark-chapters text.
                If cboLimitCrit.SelectedIndex = 12 Or cboLimitCrit.SelectedIndex = 13 Then
                    blnFalse = mChapDirs.blnSomethingSelected
                End If
                If blnFalse Then
                    If cboLimitCrit.SelectedIndex = 12 Then
                        strWarn = Ty("Diese Auswahl enthält keine Vokabeln mit Lesezeichen.§01563§") & vbNewLine & vbNewLine
                        strWarn = strWarn & Ty("Ändern Sie ggf. die Einstellung 'Alle mit Lesezeichen', um Vokabeln auszuwählen.§01564§")
                    Else
                        strWarn = Ty("Diese Auswahl enthält keine Vokabeln ohne Lesezeichen.§01565§") & vbNewLine & vbNewLine
                        strWarn = strWarn & Ty("Ändern Sie ggf. die Einstellung 'Alle ohne Lesezeichen', um Vokabeln auszuwählen.§01566§")
                    End If
                Else
                    strWarn = Ty("Bitte wählen Sie zuerst Vokabeln aus, indem Sie mit der Maus eine oder mehrere Kapitel im Inhaltsverzeichnis markieren!§01567§") & vbNewLine & vbNewLine
                    strWarn = strWarn & Ty("Wenn die Kapitel Unterkapitel haben, können Sie diese anzeigen lassen, indem Sie auf die Buchsymbole klicken.§01568§")
                End If
            End If
            MsgBox(strWarn)
            MousePointerDefault()
            Return False
        End If
        gStatus.mintSelected = gVFUserOpt.mintFiltered
        gStatus.Show()
        If meintCall_Client <> menuClient.Frame Then
            HideForm()
        End If
        Return gVFUserOpt.mintFiltered > 0
    End Function

    ''' <summary>
    ''' Applies the current form state to the caller's vSelection without captions, status updates,
    ''' warnings or hiding. Unlike MakeSelection, it does not write the selection back to gResults
    ''' with SetToFilter.
    ''' </summary>
    Friend Sub PreOutputFrame(ByVal vSelection As clsSelection)
        'By the Frame for calculating Vocs without Caption
        Dim blnFalse As Boolean

        ValidateControls(Me)
        MousePointerHourglass()

        OptionsGet()
        If mblnShowingCrit Then
            FilterRead(blnFalse)
            FilterApply(vSelection, Nothing) 'cannot be true while in uiFrame option
        Else
            mChapDirs.Apply(gVF, vSelection)
            SetChapState()

            vSelection.Limit(cboLimitCrit.SelectedIndex, mTxtLimit.ToInt, gResults)
            gAct.SaveVT3VFUser(gVF, gUser, gVFUserOpt, gResults, Nothing)
        End If
        MousePointerDefault()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        meintCall_Result = System.Windows.Forms.DialogResult.OK

        ' In show-change mode only the options are stored and the selection is kept. Otherwise the
        ' selection is made without a warning on empty. MakeSelection hides non-frame clients
        ' itself; HideForm below runs either way.
        If mblnCall_ShowChange Then  'Keep Selection
            OptionsGet()
        Else
            MakeSelection(False)
        End If
        HideForm()
    End Sub

    Friend Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' ValidateControls runs first so pending Validating handlers apply their values before the
        ' form closes. A frame client closes the vocabulary data and steps the menu back instead
        ' of hiding.
        ValidateControls(Me)
        meintCall_Result = System.Windows.Forms.DialogResult.Cancel
        CloseForm()
        If meintCall_Client <> menuClient.Frame Then
            HideForm()
        Else
            gAct.CloseVF(gVF, gUser, gVFUserOpt, gResults, True, Nothing)
            gfrmFrame.SetMenuStep(True, 2)
        End If
    End Sub

    Private Sub cboChapter_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cboChapter_0.SelectedIndexChanged, _cboChapter_1.SelectedIndexChanged, _cboChapter_2.SelectedIndexChanged, _cboChapter_3.SelectedIndexChanged
        ' Ignored during initialization and while code sets the combos (mblnChanging). A user
        ' change stores the combo content in the options and rebuilds the directory.
        If Not mblnInitializeDone Then Exit Sub
        If Not mblnChanging Then
            gVFUserOpt.mstrSetChapDir = mChapDirCbos.GetContent(gVF)
            RefreshChapDir(True)
        End If
    End Sub

    Friend Sub RefreshChapDir(ByVal vblnMousePointerHourglass As Boolean, Optional ByVal vblnWidthMayHaveChanged As Boolean = False)
        'Prepares dirStyles for information from clsChapDirs
        'Adds Emph as intChapEmph or intDirEmph to dirChaps.dirEmph-containing dirStyles
        'Builds a clsChapDirs structure with clsChapDirCalls that contain chapters to be printed and spaces between these.
        'Corresponding botching tables are applied to gCallEntry and gDirStyles

        If vblnMousePointerHourglass Then MousePointerHourglass()
        ' The call list is rebuilt before RefreshVsb and WidthChanged, so they work on the new
        ' content. MousePointerDefault runs at the end even when no hourglass was requested.
        ChapDirCallCreate()
        mChapDirs.RefreshVsb(False, False, mblnChanging, gDirStyles, -1, -1)
        If vblnWidthMayHaveChanged Then
            mChapDirs.WidthChanged()
        End If
        mChapDirs.blnMade = True
        mChapDirs.blnVisible = True
        ' The ranges may have changed: the selection is counted anew.
        ChapDirShowCount(2)
        picChapDir.Invalidate()
        MousePointerDefault()
    End Sub

    Private Sub frmFilter_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout
        If mblnInitializeDone Then
            If System.Windows.Forms.FormWindowState.Minimized = WindowState Then Exit Sub
            If Not LayoutAffectsControl(e, Me) Then Exit Sub
            ' In an MDI parent a normal window is forced to maximized. The method exits because
            ' maximizing raises another Layout. Only the active child: Mono sets the children behind
            ' an activated one to normal, and maximizing one of them would bring it to the front.
            If MdiParent Is Nothing Then
            ElseIf System.Windows.Forms.FormWindowState.Normal = WindowState AndAlso MdiParent.ActiveMdiChild Is Me Then
                WindowState = Windows.Forms.FormWindowState.Maximized
                Exit Sub
            End If

            ' Anchors the selection frame to the client bottom with a one-pixel gap, and stretches
            ' both upper frames down to it. For example, height 500 and frame height 60 give Top
            ' 439 when Pix(1) is 1.
            f3dSel.Top = Me.ClientRectangle.Height - f3dSel.Height - Pix(1)
            f3dChapDir.Height = f3dSel.Top - f3dChapDir.Top
            f3dCrit.Height = f3dSel.Top - f3dCrit.Top
            MovePicAndVsbChapDir()
            MoveFilterCmdAndHelp()
        End If
    End Sub


    ''' <summary>
    ''' Repaints and resizes the scrollbar only when the directory view is live, visible and already
    ''' built, because mChapDirs may not exist yet.
    ''' </summary>
    Private Sub picChapDir_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles picChapDir.Layout
        If mblnInitializeDone Then
            If WindowState = System.Windows.Forms.FormWindowState.Minimized Then Exit Sub
            If Not LayoutAffectsControl(e, picChapDir) Then Exit Sub
            If Me.Visible Then
                If Not mblnShowingCrit Then
                    If Not mChapDirs Is Nothing Then
                        If mChapDirs.blnMade Then
                            mChapDirs.blnVisible = True
                            picChapDir.Invalidate()
                            mChapDirs.RefreshVsb(False, False, mblnChanging, gDirStyles, -1, -1)
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub picChapDir_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picChapDir.MouseMove
        If mChapDirs.blnMade Then mChapDirs.pic_MouseMove(sender, e, gDirStyles, gWinOpt.mblnFiltChapUnderline, gWinOpt.mblnFiltStatsLeft, mblnChanging, ToolTip1)
    End Sub

    Private Sub picChapDir_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picChapDir.MouseDown
        ' With no chapters, a click rebuilds the directory when mblnCalcAnew is set;
        ' RefreshChapDir already counts, and the count is made again here. With chapters, the
        ' click goes to the directory's own handler.
        If Not mChapDirs.HasChaps Then
            If mblnCalcAnew Then
                RefreshChapDir(True)
                ChapDirShowCount(2)
            End If
        Else
            If mChapDirs.blnMade Then mChapDirs.pic_MouseDown(sender, e, gDirStyles, mblnChanging, True)
        End If
    End Sub

    Private Sub picChapDir_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picChapDir.MouseUp
        mChapDirs.pic_MouseUp()
    End Sub

    ''' <summary>
    ''' Each bound box is validated and the directory is refreshed right away, so counts follow the
    ''' new bound.
    ''' </summary>
    Private Sub txtAgeFrom_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtAgeFrom.Validating
        mTxtAgeFrom.Validating(sender, e)
        RefreshChapDir(False)
    End Sub

    Private Sub txtAgeTo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtAgeTo.Validating
        mTxtAgeTo.Validating(sender, e)
        RefreshChapDir(False)
    End Sub

    Private Sub txtUnitCountFrom_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtUnitCountFrom.Validating
        mTxtUnitCountFrom.Validating(sender, e)
        RefreshChapDir(False)
    End Sub

    Private Sub txtUnitCountTo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtUnitCountTo.Validating
        mTxtUnitCountTo.Validating(sender, e)
        RefreshChapDir(False)
    End Sub

    Private Sub txtLimit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLimit.TextChanged
        If Not mblnInitializeDone Then Exit Sub
        Try
            ' mintLimitCopy keeps the last parsed limit only while a limit criterion is chosen. A
            ' ToInt exception on partial text is swallowed and the previous copy stays.
            If cboLimitCrit.SelectedIndex <> 0 Then mintLimitCopy = mTxtLimit.ToInt
        Catch excep As System.Exception
        End Try
    End Sub

    Private Sub txtLimit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLimit.KeyDown
        ' A key that KeyDownChange reports as a change raises a synthetic KeyPress with char 0, so
        ' the criterion switch in txtLimit_KeyPress also runs for such keys.
        If mTxtLimit.KeyDownChange(sender, e) Then
            txtLimit_KeyPress(txtLimit, New System.Windows.Forms.KeyPressEventArgs(ChrW(0))) 'Empty char -> no change, but Click-condition met
        End If
    End Sub

    Private Sub txtLimit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLimit.KeyPress
        ' Typing a limit while criterion 0 or none (-1) is chosen switches to entry 2, but only if
        ' the list has at least three entries; otherwise SetCbo would get a missing index.
        If cboLimitCrit.SelectedIndex <= 0 And cboLimitCrit.Items.Count >= 3 Then
            mintLimitCopy = mTxtLimit.ToInt
            SetCbo(cboLimitCrit, 2)
        End If
    End Sub

    Private Sub txtLimit_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtLimit.Validating
        mTxtLimit.Validating(sender, e)
    End Sub

    Private Sub txtValFrom_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtValFrom.Validating
        mTxtValFrom.Validating(sender, e)
        RefreshChapDir(False)
    End Sub

    Private Sub txtValTo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtValTo.Validating
        mTxtValTo.Validating(sender, e)
        RefreshChapDir(False)
    End Sub

    ''' <summary>
    ''' Order matters: window options first, then element visibility from bit 1 of the filter mode,
    ''' then the user's vocabulary options, then ExecOptions to rebuild the styles that depend on
    ''' them.
    ''' </summary>
    Friend Sub OptionsSet()
        gWinOpt.SetToFrm(Me)
        ShowElements(gWinOpt.SelByUserLevel(False, False, (gVFUserOpt.mshoFilterMode And 1) = 1)) 'shouldn't contain user info
        gVFUserOpt.SetToFrm(Me)
        ExecOptions()
    End Sub

    Private Sub OptionsGet()
        gWinOpt.GetFromFrm(Me)
        ' The window options take the limit already held in the user options before GetFromFrm
        ' reloads the user options from the form.
        gWinOpt.mintFiltLimit = gVFUserOpt.mintFiltLimit
        gVFUserOpt.GetFromFrm(Me)
        If meintCall_Client = menuClient.Frame Then ' Keep Selection
            ' Both branches set the filter mode to 1 or 0 from the live view, which also clears
            ' bit 2 set by cmdTutor.
            gVFUserOpt.mshoFilterMode = IIfSho(mblnShowingCrit, 1, 0)
        Else
            gVFUserOpt.mshoFilterMode = IIfSho(mblnShowingCrit, 1, 0)
        End If
    End Sub

    Friend Sub ExecOptions()
        Dim intLev As Integer
        Dim objDirStyle As clsDirStyle

        ' Runs through every level from 0 to mintNDirStyle inclusive. Each size is moved 2·add
        ' steps along the font-size list: a size at index 5 with add 1 becomes Size(7). Row height
        ' is both distances plus the font height.
        For intLev = 0 To gDirStyles.mintNDirStyle
            objDirStyle = gDirStyles.mDirStyle(intLev)
            objDirStyle.msngSizeUse = gFontSizes.Size(gFontSizes.IndexOfSize(objDirStyle.msngSize) + 2 * gWinOpt.mshoFiltDirStyleSizeAdd)
            objDirStyle.mintHeight = objDirStyle.mintDistBefore + objDirStyle.mintDistAfter + objDirStyle.ToFont(False).Height
        Next intLev
        ' At most one of the further-filter frames is shown, picked by mintFiltFurtherFilter 0 or
        ' 1, and neither when the show-filter box is unchecked.
        f3dFurtherFilter2.Visible = BlnOfChk(chkShowFilter) And gWinOpt.mintFiltFurtherFilter = 0
        f3dFurtherFilter1.Visible = BlnOfChk(chkShowFilter) And gWinOpt.mintFiltFurtherFilter = 1
        ' The directory is cleared so the next build uses the new style sizes and heights.
        mChapDirs.Clear()
    End Sub

    Private Sub ChapDirPrepare()
        MousePointerHourglass()
        ' mblnChanging suppresses the combo handler while SetContent fills the combos. It is reset
        ' before RefreshVsb so the scrollbar sees normal state.
        mblnChanging = True
        Me.Refresh() 'After changing Styles, avoid events caused by close contact from prev to all other comps
        OptionsSet() 'Before gChapDirCbos.refresh shows chap more or less and determines gstrChapUp

        mChapDirCbos.Refresh(gVF)
        mChapDirCbos.SetContent(gVFUserOpt.mstrSetChapDir, gVF)
        Me.Refresh()
        ChapDirCallCreate()
        ' The scrollbar is put back to its top before the first count and paint of the new
        ' directory.
        vsbChapDir.Value = vsbChapDir.Minimum
        mblnChanging = False
        mChapDirs.RefreshVsb(False, False, mblnChanging, gDirStyles, -1, -1)
        ChapDirShowCount(0)
        mChapDirs.blnMade = True
        mChapDirs.blnVisible = True
        MousePointerDefault()
        picChapDir.Invalidate()
    End Sub


End Class
