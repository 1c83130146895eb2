' Menu and button commands for a form that runs either a crossword or a search puzzle.
' gUnitOpt.meintTrainType picks the Cross or the Search branch in most handlers. The form-level
' flag mblnCalculating blocks re-entry while a solve, back-to-search or mistake-marking pass runs.
' mmuCancel_Click is the one exit path: a user close is cancelled and sent there, and it evaluates
' or saves the puzzle, hides and closes the form, then chooses the frame menu to show next. Help,
' info and options items hand off to the matching handlers on gfrmFrame.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility   'move into local code as qualifier for VB6 library functions and types
Partial Friend Class frmCrossword
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Solves the whole puzzle after the user confirms. In Cross mode every query is solved into
    ''' the grid. In Search mode words are found one at a time until the to-find list is empty or
    ''' stops shrinking.
    ''' </summary>
    Friend Sub cmdSolveAll_Click()
        ' A click during another pass is dropped. The flag is only set after the prompt, so
        ' declining the prompt leaves it clear.
        If mblnCalculating Then Exit Sub
        ValidateControls(Me)    'sonst bleibt _lblInfoExample_? aktiviert
        'Ich frage 'Möchten Sie das gesamte Rätsel jetzt auflösen lassen?'
        '         '      00450 'Kreuzworträtsel auflösen
        '     00447 'Diese Funktion zeigt die Auflösung des Kreuzworträtsels an; Ihre eigenen Eingaben werden dabei vollständig überschrieben.
        '     00448 '(Verwenden Sie dagegen das Menü 'Fehler / Anzeigen', um Fehler in Ihren Eingaben rot markieren zu lassen bzw. diese Markierung auszuschalten.)
        '     00451 'Diese Funktion löst alle noch gesuchten Begriffe.
        '     00452 'Möchten Sie das gesamte Rätsel jetzt auflösen lassen?
        '     00453 'Suchrätsel auflösen
        Dim r As Integer
        Dim blnNoNewForSearch As Boolean
        Dim mintSpeakerR As Integer
        Dim mstrMsg3 As String
        ' DefaultButton2 makes No the default button. Both No and Cancel leave without changes. A
        ' train type other than Cross or Search gets no prompt, and the second Select Case does
        ' nothing for it.
        Select Case gUnitOpt.meintTrainType
            Case genuTT.Cross
                mstrMsg3 = Ty("Diese Funktion zeigt die Auflösung des Kreuzworträtsels an; Ihre eigenen Eingaben werden dabei vollständig überschrieben.§00447§") & " "
                mstrMsg3 = mstrMsg3 & Ty("(Verwenden Sie dagegen das Menü 'Fehler / Anzeigen', um Fehler in Ihren Eingaben rot markieren zu lassen bzw. diese Markierung auszuschalten.)§00448§") & vbNewLine & vbNewLine
                mstrMsg3 = mstrMsg3 & Ty("Möchten Sie das gesamte Rätsel jetzt auflösen lassen?§00449§")
                If MsgBox(mstrMsg3, MsgBoxStyle.YesNoCancel + MsgBoxStyle.DefaultButton2, Ty("Kreuzworträtsel auflösen§00450§")) _
                        <> MsgBoxResult.Yes Then Exit Sub
            Case genuTT.Search
                mstrMsg3 = Ty("Diese Funktion löst alle noch gesuchten Begriffe.§00451§") & vbNewLine & vbNewLine
                mstrMsg3 = mstrMsg3 & Ty("Möchten Sie das gesamte Rätsel jetzt auflösen lassen?§00452§")
                If MsgBox(mstrMsg3, MsgBoxStyle.YesNoCancel + MsgBoxStyle.DefaultButton2, Ty("Suchrätsel auflösen§00453§")) _
                        <> MsgBoxResult.Yes Then Exit Sub
        End Select
        mblnCalculating = True
        picCrossword.Refresh()
        MousePointerHourglass()

        Select Case gUnitOpt.meintTrainType
            Case genuTT.Cross
                With mField
                    ' Queries are numbered from 1 to gAbfs.Count. The extra parentheses pass a
                    ' copy of r, so SolveWord cannot change the loop counter.
                    For r = 1 To gAbfs.Count
                        SolveWord((r))
                    Next r

                    'Sprecher über die Rätsellösung informieren:
                    Dim frmCrossTmpSpeaker As clsCrossFieldSpeaker
                    ' Each speaker slot is made visible once the solution is shown. Empty slots
                    ' (Nothing) are skipped.
                    For mintSpeakerR = 1 To .SpeakerCount
                        frmCrossTmpSpeaker = .Speaker(mintSpeakerR)
                        If Not frmCrossTmpSpeaker Is Nothing Then
                            frmCrossTmpSpeaker.mblnSpeakerVisible = True
                        End If
                    Next mintSpeakerR

                End With
                ' The display, the grid and the position readout are refreshed only after all
                ' words are solved, so the solve loop draws nothing.
                mDisplay.Refresh()
                picCrossword.Invalidate()
                ShowPosition(True)
                SetFocusToPic()
            Case genuTT.Search
                ' Each pass selects the first remaining entry and calls the selection handler
                ' directly with True. AutoFindCurWord(False) then places that word, and both lists
                ' are repainted so progress shows during the loop.
                Do While lstToFind.Items.Count > 0
                    r = lstToFind.Items.Count
                    ' mblnChanging is True only while SetLst changes the selection. The handler is
                    ' then run explicitly on the next line.
                    mblnChanging = True
                    SetLst(lstToFind, 0)
                    mblnChanging = False
                    LstToFindSelectedIndexChanged(True)
                    blnNoNewForSearch = AutoFindCurWord(False)
                    lstToFind.Refresh()
                    lstFound.Refresh()
                    ' If a pass did not reduce the to-find count, the loop stops. Without this, an
                    ' entry that cannot be found would loop forever. For example, if the count is
                    ' 4 before and 4 after, the loop exits.
                    If lstToFind.Items.Count = r Then Exit Do
                Loop
        End Select
        ' The cursor and the re-entry flag are reset on both branches, and also when no branch
        ' matched.
        MousePointerDefault()
        mblnCalculating = False
    End Sub
    ''' <summary>
    ''' Solves only the word under the cursor in the current direction (from DispTextOfCurDirec) and
    ''' moves the highlight counter back to 1. It then redraws, plays the cue, refocuses the grid
    ''' and triggers the autosave check.
    ''' </summary>
    Friend Sub cmdSolveWord_Click()
        If mblnCalculating Then Exit Sub
        mblnCalculating = True
        SolveWord((mState.DispTextOfCurDirec()))
        mState.mintNLight = 1
        ShowPosition(True)
        PlayCrossAn()
        SetFocusToPic()
        AutoSaveCheck()
        mblnCalculating = False
    End Sub
    ''' <summary>
    ''' When UserIsClosing reports a user close, the close is cancelled and the full exit sequence
    ''' of mmuCancel_Click runs instead. Other close reasons pass through unchanged.
    ''' </summary>
    Private Sub frmCrossword_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not UserIsClosing(Me, e) Then Exit Sub
        mmuCancel_Click(Nothing, Nothing)
        e.Cancel = True
    End Sub
    ''' <summary>
    ''' Adds elapsed time before SearchBackToSearch so the puzzle timer includes the work done so
    ''' far. Focus goes back to the grid after the flag is cleared.
    ''' </summary>
    Private Sub cmdBackToSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBackToSearch.Click
        If mblnCalculating Then Exit Sub
        mblnCalculating = True
        AddSomeTime()
        SearchBackToSearch()
        AutoSaveCheck()
        mblnCalculating = False
        SetFocusToPic()
    End Sub
    ''' <summary>
    ''' Leaves the puzzle. It asks whether to save, evaluates or saves, stops media, hides and
    ''' closes the form, then chooses the next frame screen. If the user cancels the save prompt, it
    ''' returns early with the form still open.
    ''' </summary>
    Friend Sub mmuCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuCancel.Click
        Dim blnWordToSolve As Boolean, blnSaved As Boolean
        Dim r As Short, t As Short

        ' Any failing step is skipped and execution continues with the next line, so the exit
        ' sequence runs to its end.
        On Error Resume Next

        ValidateControls(Me)    'sonst bleibt _lblInfoExample_? aktiviert

        AddSomeTime()   'am Schluss, da Rätsel-Laufzeit bestimmend für Ergebnis und Rätselfarbe
        ' A hidden grid means no puzzle is shown, so the learned count is zeroed and no save or
        ' evaluation happens.
        If Not picCrossword.Visible Then
            gUnitOpt.mintLearned = 0
        Else
            Select Case gUnitOpt.meintTrainType
                Case genuTT.Search
                    blnWordToSolve = lstToFind.Items.Count > 0
                Case genuTT.Cross
                    ' CountSpaces fills r and t by reference. Words remain to be solved when t is
                    ' greater than r.
                    mField.CountSpaces(r, t)
                    blnWordToSolve = t > r
            End Select
            ' A CorrectEntry action counts as saved without asking, and records the save file as
            ' the unit to continue.
            If gNotify.Frame_mAction.Type = clsFrameAction.menuType.CorrectEntry Then
                '22.11.06
                blnSaved = True
                gNotify.Frame_mAction.SetContUnit(gNotify.Train_mstrSaveUnitPathFile, gUnitOpt.mblnThisIsTutUnit)
            ElseIf blnWordToSolve Then
                ' Cancel clears the pending frame action and the shutdown request, so neither runs
                ' after this early return. Yes means save. Any other answer means discard.
                Select Case gUnitOpt.SaveUnitMsg()
                    Case MsgBoxResult.Cancel
                        gNotify.Frame_mAction.Clear()
                        gNotify.Frame_mblnShutDown = False
                        Exit Sub
                    Case MsgBoxResult.Yes
                        blnSaved = True
                    Case Else
                        blnSaved = False
                End Select
            End If
            ' Evaluation runs only for an unsaved puzzle. This includes a finished puzzle, which
            ' gets no prompt.
            If Not blnSaved Then
                MousePointerHourglass()
                If gUnitOpt.meintTrainType = genuTT.Search Then
                    EvaluateSearchPuzzle()
                Else
                    EvaluateCrossword()
                End If
            End If
        End If
        Dim blnRunFromVocTrainer As Boolean
        ' This is computed after the evaluation step, so it uses mintLearned as that step left it.
        ' A saved puzzle never counts as run from the trainer.
        blnRunFromVocTrainer = gUnitOpt.mintLearned > 0 And Not blnSaved
        gcAudCurr.StopAudio()                              '18.01.07
        gcVidCurr.StopVideo()                              '18.01.07

        If frmMedShow.Visible Then frmMedShow.HideForm()
        gMusic.Play(clsMusic.menuEvent.Session, genuTT.None)
        If blnSaved Then
            ' After a local save only bit 0 of the filter mode is kept. For example, 3 becomes 1
            ' and 2 becomes 0. Without a save, the save file is deleted.
            SaveVT3UnitLocal()
            'shoFilterMode nur bei Abfragemodus 'Filter' sinnvoll
            gVFUserOpt.mshoFilterMode = CShort(gVFUserOpt.mshoFilterMode And 1)    '09.11.05
        Else
            SecureKill(gNotify.Train_mstrSaveUnitPathFile)
        End If
        ' These steps apply only when the app is not shutting down and nothing was saved. The time
        ' sum is kept when running from the trainer, and in that case the evaluation screen is
        ' shown with a fresh evaluation flag.
        If gNotify.Frame_mblnShutDown = False And Not blnSaved Then
            If Not blnRunFromVocTrainer Then gUnitOpt.mintTimeSum = 0
            ' 25.02.01 löschen bzw. die Rätsellösung zurücksetzen statt sie anzuzeigen
            ' mAutorScroll wird allerdings nicht beeinflusst!
            If blnRunFromVocTrainer Then
                gNotify.Evaluate_mblnEvaluationMade = False 'auch daheim neues Rätsel
                gfrmFrame.ShowWithCmdGen(frmEvaluate, genuForm.Evaluate)
            End If
        End If
        ' The frame of whichever puzzle type is active is hidden, then the grid and display.
        ' mDisplay is hidden in every case.
        If gUnitOpt.meintTrainType = genuTT.Search Then f3dSearchPuzzle.Visible = False Else f3dCrossword.Visible = False
        picCrossword.Visible = False
        mDisplay.Hide()          'auf jeden Fall, sonst wird es nicht ausgeblendet
        ClearVP()
        gVF.ShowChapter(0, gUnitOpt) 'Kapitelanzeige löschen 27.01.04
        OptionsGet()
        FormHide(Me, genuForm.Crossword, mblnActivated)

        ' Everything after Close() uses only locals and global state to choose the next screen.
        Close()

        ' Order of precedence: shutdown first, then a saved correction (back to vocabulary
        ' editing), then other saves or trainer runs (menu 3,3). Otherwise the user data is saved,
        ' with the tutorial reloaded first for a tutorial unit.
        If gNotify.Frame_mblnShutDown Then
            gfrmFrame.ShutDown()
        ElseIf blnSaved Then
            If gNotify.Frame_mAction.Type = clsFrameAction.menuType.CorrectEntry Then 'stammt von einer Fehlerkorrektur
                '22.11.06
                gfrmFrame.mmuEditVoc_Click(gfrmFrame.mmuEditVoc, New System.EventArgs())
            Else
                gfrmFrame.ShowMenu(3, 3)
            End If
        ElseIf blnRunFromVocTrainer Then
            gfrmFrame.ShowMenu(3, 3)
        Else
            If gUnitOpt.mblnThisIsTutUnit Then
                gAct.LoadVT3Tutorial(gVF, gUser, gTutorial)
                gAct.SaveVT3VFUser(gVF, gUser, gVFUserOpt, gResults, gTutorial)
            Else
                gAct.SaveVT3VFUser(gVF, gUser, gVFUserOpt, gResults, Nothing)
            End If
            gfrmFrame.ShowMenu(3, 3)
        End If
    End Sub
    ''' <summary>
    ''' The index IndexOfName derives from the clicked item's name is passed on to the font map with
    ''' frmMedShow.
    ''' </summary>
    Friend Sub mmuFontMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mmuFontMap_1.Click
        Dim r As Short
        r = IndexOfName(DirectCast(sender, ToolStripMenuItem).Name)
        gFontMap.Show(CInt(r), frmMedShow)
    End Sub
    ''' <summary>
    ''' Works like radio buttons: of the six items 0 to 5, only the one whose index matches the
    ''' clicked item stays checked. SetFontSize then applies the choice.
    ''' </summary>
    Friend Sub mmuFontSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mmuFontSize_0.Click, _mmuFontSize_1.Click, _mmuFontSize_2.Click, _mmuFontSize_3.Click, _mmuFontSize_4.Click, _mmuFontSize_5.Click
        Dim r As Short, i As Short
        r = IndexOfName(DirectCast(sender, ToolStripMenuItem).Name)
        For i = 0 To 5
            mmuFontSize(i).Checked = i = r
        Next i
        SetFontSize()
    End Sub
    ''' <summary>
    ''' Help and info items forward to the frame's handlers, passing the frame's own menu item as
    ''' the sender.
    ''' </summary>
    Friend Sub mmuHelpContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuHelpContents.Click
        gfrmFrame.mmuHelpContents_Click(gfrmFrame.mmuHelpContents, New System.EventArgs())
    End Sub
    Friend Sub mmuHelpContext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuHelpContext.Click
        gfrmFrame.mmuHelpContext_Click(gfrmFrame.mmuHelpContext, New System.EventArgs())
    End Sub
    Friend Sub mmuHelpIndex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuHelpIndex.Click
        gfrmFrame.mmuHelpIndex_Click(gfrmFrame.mmuHelpIndex, New System.EventArgs())
    End Sub
    'nur Daten anzeigen: hierbei nichts aktualisieren, änderbar nur durch mmuOptions
    Friend Sub mmuInfoAbbrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuInfoAbbrev.Click
        gfrmFrame.mmuInfoAbbrev_Click(gfrmFrame.mmuInfoAbbrev, New System.EventArgs())
    End Sub
    Friend Sub mmuInfoFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuInfoFile.Click
        gfrmFrame.mmuInfoFile_Click(gfrmFrame.mmuInfoFile, New System.EventArgs())
    End Sub
    Friend Sub mmuInfoMusic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuInfoMusic.Click
        gfrmFrame.mmuInfoMusic_Click(gfrmFrame.mmuInfoMusic, New System.EventArgs())
    End Sub
    ''' <summary>
    ''' The pause and media stop bracket the whole options dialog. Options_mblnFromFrame = False
    ''' marks that the dialog was opened from this form.
    ''' </summary>
    Friend Sub mmuOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuOptions.Click
        PauseBegin()
        gNotify.Options_mblnFromFrame = False
        MousePointerHourglass()
        gcAudCurr.StopAudio()
        gcVidCurr.StopVideo()
        ' Current settings are collected before the dialog and applied after it. The dialog opens
        ' only if it is not already visible.
        If Not frmOptions.Visible Then
            OptionsGet() 'sonst sind die Zuweisungen nicht aktuell
            gfrmFrame.ShowWithCmdGen(frmOptions, genuForm.Options)
            OptionsSet() 'für gAutor..., vorzugs- treu/vorzugs- Reihe/zuf..
        End If
        PauseEnd()
        ' A layout pass with "Bounds" is forced so option changes affect the form's arrangement.
        Call frmCrossword_Layout(Me, New System.Windows.Forms.LayoutEventArgs(CType(Me, System.Windows.Forms.Control), "Bounds"))
    End Sub
    ''' <summary>
    ''' Sets all four mintDispText entries to -1 before ShowPosition(True), so the texts of the
    ''' current position are rebuilt, then repaints the grid.
    ''' </summary>
    Friend Sub RefreshTextAndIPA()
        Dim r As Short
        ' neue Sicht anzeigen
        For r = 0 To 3
            mState.mintDispText(r) = -1
        Next r
        ShowPosition(True)
        picCrossword.Invalidate()
    End Sub
    ' vgl. auch mAutoFindCurWord
    Friend Sub mmuShowMistakes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuShowMistakes.Click
        ' Toggles error marking. In Cross mode it only redraws. In Search mode, found words that
        ' are placed but incorrect are sent back to the to-find list.
        Dim r As Integer, j As Integer
        Dim objCrossAbf As clsCrossAbf
        If mblnCalculating Then Exit Sub
        mblnCalculating = True
        ' The check state flips before any redraw, so drawing sees the new value.
        mmuShowMistakes.Checked = Not mmuShowMistakes.Checked
        MousePointerHourglass()
        Select Case gUnitOpt.meintTrainType
            Case genuTT.Cross
                ' Minimieren / Rücksetzen der Fehlerwörter bzgl. crossField:
                mDisplay.Refresh()
                ' 12.05.00 Kreuzung rot markieren, unbewegt
                picCrossword.Invalidate()
                ShowPosition(True)
                SetFocusToPic()
            Case genuTT.Search
                ' Minimieren / Rücksetzen nur bei gefundenen Wörtern:
                If lstFound.Items.Count > 0 Then
                    ' Only queries after gNotify.Crossword_mintToEnter are checked. A word counts
                    ' as placed when both its X and Y positions are positive.
                    For r = gNotify.Crossword_mintToEnter + 1 To gAbfs.Count
                        objCrossAbf = mCAbfs.mCAbf(r)
                        ' wieso 25.02.01 kein Abbruch der Schleife
                        ' 06.03.01 Abbruch mit wegfallendem Multi-Köder-Mehrfach-Anzeigen doch kein Fehler:
                        With objCrossAbf
                            If .mintCPosX > 0 And .mintCPosY > 0 Then
                                ' lstFound is scanned from the end because SearchBackToSearch can
                                ' remove the selected entry, and going backwards keeps the lower
                                ' indices valid. Every matching entry is moved, and the outer loop
                                ' ends once lstFound is empty.
                                If Not .WordIsCorrect(mField, gUnitOpt.meintTrainType) Then
                                    ' Falschwörter mobil machen:
                                    For j = lstFound.Items.Count - 1 To 0 Step -1
                                        ' Entries are matched by their text against the query's
                                        ' question, so duplicate questions are all sent back.
                                        If ObjStr(lstFound.Items(j), "", "") = .mstrQuestion Then
                                            SetLst(lstFound, j)
                                            '05.03.01 Zurück zur Suche, trotz 'Mehrfachzeile':
                                            SearchBackToSearch()
                                        End If
                                    Next j
                                    ' alle sichtbaren Falschwörter gefunden
                                    If lstFound.Items.Count <= 0 Then Exit For
                                End If
                            End If
                        End With
                    Next r
                End If
        End Select

        MousePointerDefault()
        mblnCalculating = False
    End Sub
    ''' <summary>
    ''' Four text-position items act as radio buttons. The choice takes effect through the forced
    ''' layout pass, which reads the checked item.
    ''' </summary>
    Friend Sub mmuTextPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mmuTextPos_0.Click, _mmuTextPos_1.Click, _mmuTextPos_2.Click, _mmuTextPos_3.Click
        Dim r As Short, i As Short
        r = IndexOfName(DirectCast(sender, ToolStripMenuItem).Name)
        For i = 0 To 3
            mmuTextPos(i).Checked = i = r
        Next i
        Call frmCrossword_Layout(Me, New System.Windows.Forms.LayoutEventArgs(CType(Me, System.Windows.Forms.Control), "Bounds"))
    End Sub
    ''' <summary>
    ''' The same pattern is used for the five text-size items: check only the clicked one, then
    ''' force a layout pass.
    ''' </summary>
    Friend Sub mmuTextSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mmuTextSize_0.Click, _mmuTextSize_1.Click, _mmuTextSize_2.Click, _mmuTextSize_3.Click, _mmuTextSize_4.Click
        Dim r As Short, i As Short
        r = IndexOfName(DirectCast(sender, ToolStripMenuItem).Name)
        For i = 0 To 4
            mmuTextSize(i).Checked = i = r
        Next i
        Call frmCrossword_Layout(Me, New System.Windows.Forms.LayoutEventArgs(CType(Me, System.Windows.Forms.Control), "Bounds"))
    End Sub
End Class
