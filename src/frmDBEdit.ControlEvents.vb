Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Friend Class frmDBEdit
	Inherits System.Windows.Forms.Form
	
	
	
	

	'increased every time a routine is entered, decreased upon exit; if >0, the
	'Changed-event-routines of controls that may cause an infinite loop must not be executed:
	
	'True: Changed-events of chkEmpty are not processed (is set in chkEmpty_Changed()):


#Region "Mnemotechnik-Menü"
	
    Friend Sub mmuZKeyInfoWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuZKeyInfoWrite.Click
    End Sub
	
    Friend Sub mmuZWordsRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuZWordsRead.Click
    End Sub
	
    Friend Sub mmuZWordsWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuZWordsWrite.Click
    End Sub

    Friend Sub mmuZSHebrewToBwhebb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuZSHebrewToBwHebb.Click
    End Sub

    Friend Sub mmuZSGreekToBwGrkl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuZSGreekToBwGrkl.Click
    End Sub

    Friend Sub mmuZGreekToBwGrkl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuZGreekToBwGrkl.Click
    End Sub

#End Region

#Region "Ereignisbehandlungs-Unterprogramme (Steuerelement-Ereignisse)"
	Private Sub chkApplyFilter_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkApplyFilter.CheckStateChanged
		
		'execute only if not changing or being changed by program code:
		If mblnInitializeDone Then
			' mintChanging > 0 means program code is setting the checkbox, so the reset and the
			' option update below must not run.
			If mintChanging <> 0 Then Exit Sub
			
			' Options are read before the virtual grids are reset. The filter flag is taken from
			' the checkbox afterwards and may override the read value.
			OptionsGet()
			
			'because filtering setup may have changed (at least it could have been changed)
			'by selecting this checkbox by program, reset the virtual dgvs at all times:
			'(this is done before BlnOfChk() to prevent flashing of tables due to multiple
			'resets, once here and again in the BlnFilterOfUsage-routine:)
			ResetVirtualDgvs()
			
			gVFUserOpt.mblnApplyFilter = BlnOfChk(chkApplyFilter)
			If gVFUserOpt.mblnApplyFilter Then
				'the filter may hide the selected entries so that a freeform sort is no
				'longer possible; therefore, set the sortby to freeform to the default value:
				gVFUserOpt.mblnEditSortByUserOrder = False
			End If
			
			ActivateForm()
		End If
	End Sub
	
	Private Sub chkEmpty_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEmpty.CheckStateChanged
		' Skips changes made by program code, whether during initialisation, while chkEmpty is
		' being set, or while mintChanging > 0.
		If Not mblnInitializeDone Or mblnChangingChkEmpty Or (mintChanging <> 0) Then Exit Sub
		
		'chkEmpty contains the cmdShow-value, so changing the entries in
		'chkEmpty affects cmdShow and must therefore call its Click-Event:
		cmdShow_Click(cmdShow, New System.EventArgs())
	End Sub
	
	Private Sub ChkShow_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVok1.CheckStateChanged, chkAdd1.CheckStateChanged, chkMed1.CheckStateChanged, chkView1.CheckStateChanged, chkTab.CheckStateChanged, chkSearch.CheckStateChanged
		'execute only if not changing or being changed by program code:
		If mblnInitializeDone Then
			If mintChanging <> 0 Then Exit Sub
			
			'when immediate update is desired:
			If gWinOpt.mblnEditShowImmediately Then
				cmdShow_Click(cmdShow, New System.EventArgs())
			End If
		End If
	End Sub
	
	Private Sub cmdHeightLarger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHeightLarger.Click
		
		' The range of the RTF height factor is 0.5 to 5. At the upper end the click only plays
		' the error sound.
		If msngRTFHeightFac >= 5 Then
			clsAudio.PlayErrorSound()
		Else
			FocusSetAway()
			' Steps by a factor of 1.2 and clamps the result; for example, 4.5 * 1.2 = 5.4 becomes
			' 5.
			msngRTFHeightFac = MinMaxSng(msngRTFHeightFac * 1.2!, 0.5!, 5)
			cmdShow_Click(cmdShow, New System.EventArgs())
		End If
	End Sub
	
	Private Sub cmdHeightNormal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHeightNormal.Click
		' Nothing is redrawn when the factor is already 1.
		If msngRTFHeightFac <> 1 Then
			FocusSetAway()
			msngRTFHeightFac = 1
			cmdShow_Click(cmdShow, New System.EventArgs())
		End If
	End Sub
	
	Private Sub cmdHeightSmaller_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHeightSmaller.Click
		
		If msngRTFHeightFac <= 0.5! Then
			clsAudio.PlayErrorSound()
		Else
			FocusSetAway()
			' For example, 0.55 / 1.2 is about 0.46 and is clamped up to 0.5.
			msngRTFHeightFac = MinMaxSng(msngRTFHeightFac / 1.2!, 0.5!, 5)
			cmdShow_Click(cmdShow, New System.EventArgs())
		End If
	End Sub

	Private Sub cmdAddEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddEntry.Click
		Dim lngID As Integer
		
		
		FocusSetAway()
        lngID = AddEntry(False, gWinOpt.mblnEditTransferCatEntries)
		' A negative ID means the new entry is not taken as the current entry by ID. Instead the
		' grid moves to its last row, where the new entry was appended.
		If lngID >= 0 Then
			CurVocID = lngID
		Else
			'set the focus to the last (i.e. the new) entry (only if in the dgv, as otherwise
			'the single edit entry has the focus):
			DgvMoveLast(dgvVoc)
		End If
		' The scroll range is updated after the entry count has changed and before the entry is
		' shown.
		SetVsbNumMinMaxLarge()
		'show the current selected entry (i.e. the new entry):
		ShowCurVoc(True, Nothing, 0)
	End Sub

	Private Sub mmuEditAddCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mmuEditAddCopy.Click
		Dim lngID As Integer


		'only execute when in edit tab:
		If tabEdit.SelectedTab IsNot tpgEntry Then Exit Sub
		
		FocusSetAway()
		
		' Copies the current entry; the True arguments also carry over its category values.
		lngID = AddEntry(True, True)
		If lngID >= 0 Then
			CurVocID = lngID
		Else
			'set the focus to the last (i.e. the new) entry (only if in the dgv, as otherwise
			'the single edit entry has the focus):
			DgvMoveLast(dgvVoc)
		End If
		SetVsbNumMinMaxLarge()
		'show the current selected entry (i.e. the new entry):
		ShowCurVoc(True, Nothing, 0)
	End Sub
	
	Private Sub cmdAddLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddLine.Click
		Dim blnError As Boolean
		Dim objVEntry As clsVEntry
		
		
		FocusSetAway()
		
		blnError = False
		With clsCurEntry.mFocEntry
			objVEntry = .VEntry
			
			Select Case .Focus.Type
				
				Case clsCurFocus.menuType.VokSep, clsCurFocus.menuType.Vok 
					Dim objLin As clsVLin
					objLin = .Focus.CurLin
					If objLin Is Nothing Then
						blnError = True
					Else
						'insert new line before current line:
						Dim lngIndex As Integer
						lngIndex = objLin.IndexInEntry
						.InsertVokLine(objLin.IsPhr, lngIndex)
						'set focus to new line:
						.SetFocus(objVEntry.mVLin(lngIndex), False, True)
						
						'because the replacement rules may change the Adds-and/or-Meds-List:
						'(do not create Lists yet, so e.g. the Lin or AddElem-focus is still present in the list(s))
						.CreateAddsList(True)
						.CreateMedsList(True)
					End If
					
				Case clsCurFocus.menuType.AddSep, clsCurFocus.menuType.Add 
					Dim objAddElem As clsVAddElem
					objAddElem = .Focus.CurAddElem
					If objAddElem Is Nothing Then
						blnError = True
					Else
						Dim objAddType As clsVAddType
						objAddType = objAddElem.ParentAddType
						'allow only one text of type Giv:
						If objAddType.Type = genuAT.Giv Then
							MsgBox(Ty("Es ist nicht möglich, mehrere Texte vorzugeben!§00709§"))
							.SetFocus(objAddElem, False, True)
						Else
							'insert new line before current line:
							Dim lngIndex As Integer
							' Same index rule as for vocabulary lines: after the insert,
							' mElem(lngIndex) is the new element.
							lngIndex = objAddElem.IndexInType
							.InsertAddLine(objAddType, lngIndex)
							'set focus to new line:
							.SetFocus(objAddType.mElem(lngIndex), False, True)

							'because the replacement rules may change the Adds-and/or-Meds-List:
							'(do not create Lists yet, so e.g. the Lin or AddElem-focus is still present in the list(s))
							.CreateAddsList(True)
							.CreateMedsList(True)
						End If
					End If
					
				Case Else
					blnError = True
			End Select
		End With
		
		If blnError Then
			clsAudio.PlayErrorSound()
		End If
	End Sub

	Private Sub cmdAddSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddSort.Click
		Dim intSty As Integer
		

        With clsCurEntry.mFocEntry
            ' With evaluates clsCurEntry.mFocEntry only once. OrElse stops before .Focus is read
            ' when the entry is Nothing.
            If clsCurEntry.mFocEntry Is Nothing OrElse .Focus.CurLin Is Nothing OrElse (.Focus.Type <> clsCurFocus.menuType.Vok) Then
                clsAudio.PlayErrorSound()
                Exit Sub
            End If

            intSty = cboStyle.SelectedIndex()
            'implies that the sort-part still uses the main style:
            If intSty < 0 Then intSty = gVF.mintMainSty(.Part)
            .ReplaceSelectedTextBySort(intSty)

            ' Runs the same routine that handles key presses in the focused box, so this edit is
            ' processed like typed input; the box is read into the entry at once, as the button
            ' has the focus and no leaving of the box reads it later.
            RtfVokKeyPressOrUp(.Part, .FocusedRtf())
            RtfVokRead(.Part, .FocusedRtf(), Nothing)
        End With
	End Sub
	
	Private Sub cmdAddGap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddGap.Click
		Dim intSty As Integer


        With clsCurEntry.mFocEntry
            ' The first check only needs a focused line. The line type is checked separately so
            ' that each case gets its own message.
            If clsCurEntry.mFocEntry Is Nothing OrElse .Focus.CurLin Is Nothing Then
                MsgBox(Ty("Bitte markieren Sie zunächst einen Text, den Sie in eine Lücke umwandeln möchten!§00710§"))
                Exit Sub
            End If

            If .Focus.Type <> clsCurFocus.menuType.Vok Then
                MsgBox(Ty("Lücken können nur in den Hauptteil der Vokabel einfügt werden, nicht in die Zusatzinformationen oder Media-Verweise!§00711§"))
                Exit Sub
            End If

            intSty = Me.cboStyle.SelectedIndex()
            'implies that the gap-part still uses the main style:
            If intSty < 0 Then intSty = gVF.mintMainSty(.Part)
            .CreateGap(intSty)

            RtfVokKeyPressOrUp(.Part, .FocusedRtf())
            RtfVokRead(.Part, .FocusedRtf(), Nothing)
        End With
	End Sub
	
	Private Sub cmdDeleteEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteEntry.Click

        Try

            Dim lngID As Integer
            Dim R As DataRow
            Dim lngRow As Integer
            Dim lngCol As Integer

            FocusSetAway()

            'ensure the number of vocs is correct:
            gVF.CalcNVoc()
            gStatus.Show()

            If gVF.mintNVoc < 2 Then
                MsgBox(Ty("Vokabeldateien müssen mindestens eine Vokabel enthalten!§00712§"))
                Exit Sub
            End If

            If CurVocCount = 0 Then Exit Sub

            lngID = CurVocID

            'find the DataRow whose ID is the same as displayed in the current entry:
            R = gVF.mdtabVoc.Rows.Find(lngID)
            If R Is Nothing Then
                'should not happen:
                Exit Sub
            End If

            ' DefaultButton2 makes No the default button, so pressing Enter does not delete.
            ' Cancel is treated like No.
            If Not MsgBox(Ty("Möchten Sie diesen Vokabeleintrag unwiderruflich löschen?§00713§"), MsgBoxStyle.YesNoCancel Or MsgBoxStyle.DefaultButton2, Ty("Vokabeleintrag löschen§00714§")) = MsgBoxResult.Yes Then Exit Sub


            'First of all, set the focus to the line which shall be focused after the
            'deletion of this line (as the Lin events are fired as soon as this line is removed
            'from the entry):
            lngRow = Me.CurVocPos
            If dgvVoc.CurrentCell IsNot Nothing Then
                'use the current col (because the new row may have an entirely different cell
                'to be focused in the current col):
                lngCol = dgvVoc.CurrentCell.ColumnIndex
            Else
                lngCol = 0
            End If

            ' The table row is removed before the counts, the highest ID and the selection are
            ' recalculated, and the selection is reduced before RowCount is set. This way the
            ' virtual grid never asks for the deleted ID. RowCount is the selection count plus the
            ' edit row.
            gVF.mdtabVoc.Rows.Remove(R)
            gVF.CalcNVoc()
            gVF.CalcVocIDMax(gResults)
            mSelection.Remove(lngID)
            dgvVoc.RowCount = mSelection.Count + 1
            gStatus.Show()

            'select the line with the stored col and the line number of the row following
            'the deleted row (i.e. the same line number as the deleted row once had), but at
            'most the last row (which is the edit row):
            'NOTE: WHEN ONE LINE IS REMOVED, TWO GOTFOCUS-Y-POS EVENTS ARE FIRED (ONE WHEN
            'THE CELL IS MADE INVISIBLE, AND A SECOND TIME (WITH Y.row REDUCED BY 1) WHEN
            'CHANGING TO THE NEXT LINE. DETECTION OF THE SECOND EVENT IS (though not
            'necessary) IS IMPOSSIBLE, BECAUSE BY THEN DgvVoc.CurrentCellAddress.Y ALREADY
            'HAS THE VALUE OF THE FOLLOWING ROW:
            'then simply fire the Change-Event:

            DgvSet(dgvVoc, lngRow, lngCol, True)
            SetVsbNumMinMaxLarge()
            ShowCurVoc(False, Nothing, 0)

        Catch ex As Exception

        End Try
	End Sub


    Private Sub cmdRemoveLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveLine.Click
        Dim blnError As Boolean
        Dim intPart As Integer
        Dim objVEntry As clsVEntry


        FocusSetAway()

        blnError = False
        With clsCurEntry.mFocEntry
            objVEntry = .VEntry
            ' The part is captured before the deletion, so SaveEntry writes the part that held the
            ' removed line.
            intPart = clsCurEntry.mintFocPart

            Select Case .Focus.Type

                Case clsCurFocus.menuType.VokSep, clsCurFocus.menuType.Vok
                    Dim objLin As clsVLin
                    objLin = .Focus.CurLin
                    If objLin Is Nothing Then
                        blnError = True
                    Else
                        Dim lngIndex As Integer
                        lngIndex = objLin.IndexInEntry

                        'prevent the deletion of a blank line at the end of the Lins, which is only used for input:
                        If objVEntry.mblnBlankLines And (lngIndex = objVEntry.mintNWrd - 1 Or lngIndex = objVEntry.mintNVLin - 1) Then
                            MsgBox(Ty("Diese Zeile kann nicht gelöscht werden: Sie dient als Eingabezeile für weitere Stichwörter bzw. Sätze.§00715§") & " " & Ty("Die Option 'Eingabemodus' bestimmt, ob solche Eingabezeilen angezeigt werden sollen.§00716§"))
                            .SetFocus(objLin, False, True)
                            Exit Sub
                        End If

                        .DeleteVokLine(objLin, True)
                        'because an Add or Med might be contained in the shifted-up section:
                        .CreateAddsList(True)
                        .CreateMedsList(True)

                        SaveEntry(intPart)
                        RefreshView()
                    End If

                Case clsCurFocus.menuType.AddSep, clsCurFocus.menuType.Add
                    Dim objAddElem As clsVAddElem
                    objAddElem = .Focus.CurAddElem
                    If objAddElem Is Nothing Then
                        blnError = True
                    Else
                        Dim objAddType As clsVAddType
                        Dim lngIndex As Integer
                        objAddType = objAddElem.ParentAddType
                        lngIndex = objAddElem.IndexInType

                        'prevent the deletion of a blank line at the end of the Lins, which is only used for input:
                        If objVEntry.mblnBlankLines And (lngIndex = objAddType.mintNElem - 1) Then
                            MsgBox(Ty("Diese Zeile kann nicht gelöscht werden: Sie dient als Eingabezeile für weitere Zusatzinformationen zur Vokabel.§00717§") & " " & Ty("Die Option 'Eingabemodus' bestimmt, ob solche Eingabezeilen angezeigt werden sollen.§00718§"))
                            .SetFocus(objAddElem, False, True)
                            Exit Sub
                        End If

                        .DeleteAddElem(objAddElem, True)

                        'because it the AddType has become empty, replace the AddSep-Focus with an Add-focus (Rule 0):
                        .CreateAddsList(True)
                        'because an Add or Med might be contained in the shifted-up section:
                        .CreateMedsList(True)

                        SaveEntry(intPart)
                        RefreshView()
                    End If

                Case Else
                    blnError = True
            End Select
        End With

        If blnError Then
            clsAudio.PlayErrorSound()
        End If
    End Sub

    Private Sub cmdRemoveGap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveGap.Click
        Dim intSty As Integer

        With clsCurEntry.mFocEntry
            If clsCurEntry.mFocEntry Is Nothing OrElse .Focus.CurLin Is Nothing OrElse (.Focus.Type <> clsCurFocus.menuType.Vok) Then
                MsgBox(Ty("Bitte setzen Sie den Cursor zunächst in die Lücke, die Sie löschen möchten!§00719§"))
                Exit Sub
            End If

            If .Focus.Type <> clsCurFocus.menuType.Vok Then
                MsgBox(Ty("Lücken können nur im Hauptteil der Vokabel einfügt oder gelöscht werden, nicht in den Zusatzinformationen oder Media-Verweisen!§00720§"))
                Exit Sub
            End If

            intSty = cboStyle.SelectedIndex()
            'implies that the gap-part still uses the main style:
            If intSty < 0 Then intSty = gVF.mintMainSty(.Part)
            .RemoveGap(intSty)

            RtfVokKeyPressOrUp(.Part, .FocusedRtf())
            RtfVokRead(.Part, .FocusedRtf(), Nothing)
        End With
    End Sub

    Private Sub cmdChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChange.Click
        ' The button shares the menu command's code path, so both behave the same.
        Me.mmuChange_Click(mmuChange, New System.EventArgs())
    End Sub

	Private Sub cmdDict_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDict.Click
		gfrmFrame.mmuDict_Click(gfrmFrame.mmuDict, New System.EventArgs())
	End Sub
	
    Private Sub cmdFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFilter.Click
        mmuFilter_Click(mmuFilter, New System.EventArgs())
    End Sub
	
    Private Sub cmdSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSettings.Click
        ' Options are read before the settings window opens, and the form is activated again after
        ' it closes.
        OptionsGet()
        gfrmFrame.ShowWithCmdGen(frmDBEditOpt, genuForm.DBEditOpt)
        ActivateForm()
    End Sub
	
    Private Sub cmdSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSort.Click
        mmuSort_Click(mmuSort, New System.EventArgs)
    End Sub

    Private Sub cmdView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdView.Click
        mmuView_Click(mmuView, New System.EventArgs)
    End Sub
	
	Friend Sub cmdOK_Click()
        ' Passes Nothing for sender and e, so mmuOK_Click must not rely on either.
        mmuOK_Click(Nothing, Nothing)
    End Sub
	
	Private Sub cmdDisplayLarger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDisplayLarger.Click
        ' The display factor grows by steps of 1.2. The button refuses to grow it further once the
        ' factor has reached 5.
        If msngDisplaySizeFac >= 5 Then
            clsAudio.PlayErrorSound()
        Else
            FocusSetAway()
            SetDisplaySizeFac(msngDisplaySizeFac * 1.2!)
        End If
    End Sub

    Private Sub cmdDisplayNormal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDisplayNormal.Click
        FocusSetAway()
        SetDisplaySizeFac(1)
    End Sub

    Private Sub cmdDisplaySmaller_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDisplaySmaller.Click
        ' Shrinks by steps of 1.2 down to msngDISPLAY_SIZE_FAC_MIN; for example, 0.24 / 1.2 = 0.2,
        ' after which further clicks only play the error sound.
        If msngDisplaySizeFac <= msngDISPLAY_SIZE_FAC_MIN Then
            clsAudio.PlayErrorSound()
        Else
            FocusSetAway()
            SetDisplaySizeFac(msngDisplaySizeFac / 1.2!)
        End If
    End Sub

    Private Sub cmdTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTable.Click
        Dim s As New System.Text.StringBuilder

        s.Append(Ty("Um Tabellen einzugeben, schalten Sie zunächst die 'Vorschau' ein; setzen Sie den Cursor dann in die kleinen Eingabefelder vor den Vokabeln oder Sätzen, die in der Tabelle stehen sollen, und drücken Sie die Taste > (sie wird automatisch zu » umgewandelt).§00721§") & " ")
        s.Append(Ty("Mit jeder Verwendung von > wird eine weitere Spalte in der Tabelle eröffnet.§00722§") & vbCrLf & vbCrLf)
        s.Append(Tx(Ty("Um eine Vokabel an den Anfang der nächsten Tabellenzeile zu setzen, drücken Sie in dem kleinen Eingabefeld links von dieser Vokabel erst die Eingabetaste (dargestellt als ~1 ) und dann die Taste >.§00723§"), "¶") & " " & vbCrLf & vbCrLf)
        s.Append(Ty("Geben Sie >1.> oder >Pl.> in die kleinen Eingabefelder ein, um die Tabellenzeilen zu nummerieren. Die Breite der Tabellenspalten wird stets automatisch vom Programm bestimmt.§00724§") & vbCrLf & vbCrLf)
        s.Append(Ty("Beispiel (links jeweils der Eintrag im kleinen Eingabefeld, rechts im großen):§00725§") & vbCrLf & vbCrLf)
        s.Append(Tx(">1.>     ~1", Ty("ich bin§00726§")) & vbCrLf)
        s.Append(Tx(">            ~1", Ty("wir sind§00727§")) & vbCrLf)
        s.Append("¶")
        s.Append(Tx(">2.>     ~1", Ty("du bist§00728§")) & vbCrLf)
        s.Append(Tx(">            ~1", Ty("ihr seid§00729§")) & vbCrLf)
        s.Append("¶")
        s.Append(Tx(">3.>     ~1", Ty("er/sie/es ist§00730§")) & vbCrLf)
        s.Append(Tx(">            ~1", Ty("sie sind§00731§")) & vbCrLf)

        MsgBox(s.ToString(), MsgBoxStyle.OkOnly, Ty("Tabellen eingeben (z.B. Konjugations- oder Deklinationstabellen)§00732§"))
    End Sub

#End Region

#Region "Ereignisbehandlungsunterprogramme (VirtualDgv-Ereignisse)"

#Region "Kategorien-Dgvs"

    Private Sub dgvCat_CancelRowEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.QuestionEventArgs) Handles dgvCat_1.CancelRowEdit, dgvCat_2.CancelRowEdit, dgvCat_3.CancelRowEdit
        Dim lngDgv As Short
        Dim V As clsVirtualDgvCat


        With CType(sender, DataGridView)
            ' Every category grid shares these handlers; the grid's name selects its entry in
            ' mVirtualDgvCat.
            lngDgv = IndexOfName(.Name)
        End With

        V = mVirtualDgvCat(lngDgv)
        If V Is Nothing Then Exit Sub

        ' Example: with 5 table rows, rows 0 to 4 hold data, row 5 is in edit and row 6 is the
        ' placeholder, so Rows.Count is 7. Row 5 equals both 7 - 2 and the table count, so it is
        ' not yet in the table and its edit values are discarded. Any other row in edit exists in
        ' the table, and only its edit state is reset.
        If V.mintRowInEdit = CType(sender, DataGridView).Rows.Count - 2 AndAlso V.mintRowInEdit = V.mdtabCat.Rows.Count Then
            'the edit row is the last edit row:
            'discard the values that have been stored in the single edit entry:
            V.ClearEditValues()
        Else
            V.RowValidated()
        End If
    End Sub

    Private Sub dgvCat_CellValueNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs) Handles dgvCat_1.CellValueNeeded, dgvCat_2.CellValueNeeded, dgvCat_3.CellValueNeeded
        Dim lngDgv As Short
        Dim V As clsVirtualDgvCat


        With CType(sender, DataGridView)
            lngDgv = IndexOfName(.Name)
        End With

        V = mVirtualDgvCat(lngDgv)
        If V Is Nothing Then Exit Sub

        With CType(sender, DataGridView)
            ' The placeholder row has no data; leaving e.Value unset shows it empty. The row in
            ' edit is served from the single edit values, so text typed but not yet validated
            ' stays visible.
            If e.RowIndex = .RowCount - 1 Then
                'virtual row beneath the last row:
                Exit Sub

            ElseIf e.RowIndex = V.mintRowInEdit Then
                'requesting value from a row currently in edit which is not in the vokTable (i.e. the single edit entry):
                e.Value = V.SingleEditValue(.Columns(e.ColumnIndex).Name, CType(sender, DataGridView))
            Else
                'requesting value from a row not currently in edit and present in the vokTable:
                e.Value = V.ColumnValue(.Columns(e.ColumnIndex).Name, e.RowIndex)
            End If
        End With
    End Sub

    Private Sub dgvCat_CellValuePushed(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs) Handles dgvCat_1.CellValuePushed, dgvCat_2.CellValuePushed, dgvCat_3.CellValuePushed
        Dim lngDgv As Short
        Dim V As clsVirtualDgvCat


        With CType(sender, DataGridView)
            lngDgv = IndexOfName(.Name)
        End With

        V = mVirtualDgvCat(lngDgv)
        If V Is Nothing Then Exit Sub

        With CType(sender, DataGridView)
            ' For an existing row, the first pushed value copies the whole row into the single
            ' edit values, because mintRowInEdit < 0 means no row is in edit yet. Later pushes
            ' only overwrite single cells. For the new row, mintRowInEdit was already set in
            ' NewRowNeeded.
            If e.RowIndex < V.mdtabCat.Rows.Count Then
                'only write values into the single-edit-entry when pushing a value into
                'a row contained in the voctable:
                If V.mintRowInEdit < 0 Then V.ReadEditValues(e.RowIndex)

                'the cellvaluepushed-event is called before the cancelRowEdit-event
                'therefore, set RowInEdit here and in cancelRowEdit:
                V.mintRowInEdit = e.RowIndex
            End If

            V.SingleEditValue(.Columns(e.ColumnIndex).Name, CType(sender, DataGridView)) = e.Value
        End With
    End Sub

    Private Sub dgvCat_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgvCat_1.DataError, dgvCat_2.DataError, dgvCat_3.DataError
        Dim lngDgv As Short
        Dim V As clsVirtualDgvCat


        With CType(sender, DataGridView)
            lngDgv = IndexOfName(.Name)
        End With

        V = mVirtualDgvCat(lngDgv)
        If V Is Nothing Then Exit Sub

        'prevent error messages (the reason why this event is fired are entries in the
        'single edit value of the RTF column, but the RTF column is never displayed
        'in dgvAdd.
        e.Cancel = True
        'DataGridView error message pop-up:
        'System.Windows.Forms.DataGridView+DataGridViewDataErrorEventArgs
        'State: Unbekannt
        'Parameter s:
        'Name: ColumnIndex, Value: 2
        'Name: Context, Value: <Fehlerflags: Parsen | Anzeige | Commit>
        'Name: Exception, Value: System.FormatException
    End Sub

    Private Sub dgvCat_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgvCat_1.KeyPress, dgvCat_2.KeyPress, dgvCat_3.KeyPress
        Dim lngDgv As Short
        Dim V As clsVirtualDgvCat


        'NOTE: IF MOD OF InHerent-Columns (e.g. vok) is to be made possible in dgvCat,
        'the objInherent and mintInherent must be reset here and in mmuOK_Click() and Form_OKCancel() as
        'specified in clsVirtualDgvCat.vb:

        With CType(sender, DataGridView)
            lngDgv = IndexOfName(.Name)
        End With

        V = mVirtualDgvCat(lngDgv)
        If V Is Nothing Then Exit Sub

        'To get any KeyPress-Events etc (i.e. displaying the eventual ErrorMsgBox="This Field is ReadOnly"
        'when trying to enter any modifications in a ReadOnly-Cell), it is necessary to return e.Cancel=True
        'for every CellValueNeeded-Event and return e.Value for every CellValuePushed-Event associated with
        'a ReadOnly-Column.
        'if e.Cancel is set to True, however, the Cell does not automatically enter Edit-Mode any more,
        'which may be configured by setting the ErrorMsgBox and then pressing a key
        'e.g. return any values (as in CellValueNeeded and CellValuePushed). If e.Cancel = True, the
        'KeyPress-Event must therefore explicitly call e.Cancel:
        'DGV.CurrentCellAddress.X >= 0:
        'otherwise the Exception "the operation is not valid in the new-cell-state when the user presses Enter
        'while in a new row:
        If CType(sender, DataGridView).CurrentCell IsNot Nothing AndAlso CType(sender, DataGridView).CurrentCell.ReadOnly Then V.DisplayReadOnlyErrorMsg(CType(sender, DataGridView).Columns(CType(sender, DataGridView).CurrentCell.ColumnIndex).Name)
    End Sub

    Private Sub dgvCat_NewRowNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgvCat_1.NewRowNeeded, dgvCat_2.NewRowNeeded, dgvCat_3.NewRowNeeded
        Dim lngDgv As Short
        Dim V As clsVirtualDgvCat


        With CType(sender, DataGridView)
            lngDgv = IndexOfName(.Name)
        End With

        V = mVirtualDgvCat(lngDgv)
        If V Is Nothing Then Exit Sub

        'when entering a new row (i.e. a row with a RowIndex = DGV.Rows.Count-1), the 'single edit values'
        'have no values; they are automatically set to the default value of the virtual DataTable:
        '(exception: when e.g. transferring a cat-value from the single edit entry into a newly added
        '(currently empty) row, the value is saved into the yet empty row, but it is saved into the single
        'edit row, too. The value in the single edit row should be reset after the value has been transferred
        'to the new row; this is done in dgvCat_RowValidated() when no IDmax has been returned)
        V.ClearEditValues()
        ' The placeholder is the last grid row, so its index is Rows.Count - 1.
        V.mintRowInEdit = CType(sender, DataGridView).Rows.Count - 1
    End Sub

    Private Sub dgvCat_RowDirtyStateNeeded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.QuestionEventArgs) Handles dgvCat_1.RowDirtyStateNeeded, dgvCat_2.RowDirtyStateNeeded, dgvCat_3.RowDirtyStateNeeded
        Dim lngDgv As Short
        Dim V As clsVirtualDgvCat


        With CType(sender, DataGridView)
            lngDgv = IndexOfName(.Name)
        End With

        V = mVirtualDgvCat(lngDgv)
        If V Is Nothing Then Exit Sub

        'NOT NEEDED FOR CURRENT MOD:
    End Sub

    ''' <summary>
    ''' Writes the single edit values back into the category table. A row beyond the table that is
    ''' not the new-row placeholder becomes a new DataRow; an existing row in edit is written in
    ''' place. The change flag is read before any branch runs, because RowValidated() clears the
    ''' edit state.
    ''' </summary>
    Private Sub dgvCat_RowValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCat_1.RowValidated, dgvCat_2.RowValidated, dgvCat_3.RowValidated
        'if the single edit values differ from the column values, write the edit values
        'into the column at the RowIndex; else leave the column as it is;
        'if therefore the InHerent values differ, change the InRtf of the edit RTB,
        'show it at postition RowIndex in the DGV, set its sngHeightFac to lngTextHeightFac
        'and the InRtfChanged to True.
        Dim dgv As DataGridView
        Dim intDgv As Short
        Dim V As clsVirtualDgvCat
        Dim dtabCat As DataTable
        Dim strTable As String
        Dim blnEditedOld As Boolean


        dgv = CType(sender, DataGridView)
        intDgv = IndexOfName(dgv.Name)
        V = mVirtualDgvCat(intDgv)
        If V Is Nothing Then Exit Sub

        dtabCat = V.mdtabCat

        strTable = dtabCat.TableName

        blnEditedOld = V.EntryChanged

        'BEWARE THAT THIS SUB IS CALLED BY BOTH ENTERING A NEW ROW AND TYPING DOWN IN
        'THE LAST CELL OF THE LAST ROW (BUT NOT WHEN TYPING A LINEFEED IN ANY CELL!)

        'NOW HANDLE EVENTUAL CURRENT EDIT CELL WORK: ONLY EXECUTE WHEN PREVIOUSLY THE FOCUS
        'WAS NOT IN THE CAT-DGV (I.E. THE DATAGRID EXITING AN EDIT-MODE WITH PRESSED Tab-KEY
        '(or arrow keys)
        'WHEN THE FOCUS WAS IN THE CAT-DGV, I.E. WHEN WE ARE DEALING WITH THE EDITING-ROW
        'The editing row is always sheduled to be written to a new row appended at at the
        'end of the DGV
        If e.RowIndex >= V.mdtabCat.Rows.Count AndAlso e.RowIndex <> dgv.Rows.Count - 1 Then
            'e.RowIndex may be equal to Dgv.rows.count - 1 when pushing the last new WaitOnRead0
            'within the dgv with the CheckToChangeVoc-event; in this case, the last data edit row
            'is [RowIndex-1] and IDmax is already written into [RowIndex-1]; so no extra row must
            'be appended.

            'else, the RowIndex is higher
            'we must write a completely new value.
            Dim intID As Integer
            Dim dtr As DataRow

            '...see answer on http://stackoverflow.com/questions/3230848/datagridview-rows-getfirstrow-selects-the-wrong-row:
            '"dgv automatically creates a new row at the end of the DataGridView
            'This new row is redirected to the backing datatable, so newRow will automatically be added
            'to the DataTable when the user enters data in the row. Alternatively, if you need the new row
            'in the backing DataTable before the user enters data, you can
            'manually add one."

            intID = gVF.IDMaxOfTable(strTable) + 1
            dtr = dtabCat.NewRow()
            'set EntryID:
            dtr.Item(clsVF.IDColumn(strTable)) = intID
            'if there are columns contained in the cat-table but not shown in the dgv,
            'make sure they have their default values too:
            V.WriteEmptyValues(dtr)
            'add the new line to the Table:
            dtabCat.Rows.Add(dtr)
            'store the edit values in the table row:
            V.WriteEditValues(e.RowIndex)
            'set the virtual nrow=row count of the datatable + 1 (virtual editrow):
            dgv.RowCount = dtabCat.Rows.Count + 1
            'ensure the values in the yet nonexisting row are returned:
            V.RowValidated()
            dgv.InvalidateRow(e.RowIndex)


        ElseIf V.mintRowInEdit >= 0 AndAlso e.RowIndex < V.mdtabCat.Rows.Count Then
            'an existing row was edited via the single edit entry and shall be written
            'back to this row:
            V.WriteEditValues(e.RowIndex)
            V.RowValidated()
            dgv.InvalidateRow(e.RowIndex)

        ElseIf dgv.ContainsFocus Then
            'return to empty text in empty focused cell:
            V.RowValidated()
            'when a value was entered into a cell after Sort.mRowIDOfInsertedEntry was set, and the value is
            'changed so that the new line goes away, set Sort.mintRowIDOfInsertedEntry to nothing;
            '_VirtualRowValidated is called when exiting any empty rowindex-cell in dgv, even the cell
            'in the last (virtual) dgvrow; therefore only fired if the row validated enters a row which
            'really contains a value and sometimes if the dgv contains the focus:
            dgv.InvalidateRow(e.RowIndex)

        Else
            blnEditedOld = False
        End If

        ' Only a change in a SelRef table forces a redraw. The vocabulary grid has a column named
        ' after this table, and that column shows values from it. The Else branch above clears the
        ' flag, so a row left without editing never triggers it.
        If blnEditedOld AndAlso V.meintType = genuFT.SelRef Then
            If dgvVoc.Columns.Contains(strTable) Then dgvVoc.InvalidateColumn(dgvVoc.Columns(strTable).Index)
        End If
    End Sub

    Private Sub dgvCat_UserDeletingRow(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles dgvCat_1.UserDeletingRow, dgvCat_2.UserDeletingRow, dgvCat_3.UserDeletingRow
        Dim dgv As DataGridView
        Dim intDgv As Short
        Dim V As clsVirtualDgvCat
        Dim dtabCat As DataTable


        dgv = CType(sender, DataGridView)
        intDgv = IndexOfName(dgv.Name)
        V = mVirtualDgvCat(intDgv)
        If V Is Nothing Then Exit Sub

        Try
            'e.Row.Index is not equal to the Index of dgvVoc! The RowHeaderMouseDoubleClick-Event of
            'dgvVoc passes the RowIndex as e.RowIndex to this SelectableTextEntry.ShowView(), which in turn
            'passes it as Index to modVB.ShowDialogTextEntry.

            dtabCat = V.mdtabCat

            Dim strTable As String
            strTable = dtabCat.TableName

            ' Only rows that exist in the table are removed from it. The placeholder or an unsaved
            ' new row has nothing to delete there. If e.Cancel stays False, the grid removes its
            ' own row afterwards, which keeps its count at table rows plus one.
            If e.Row.Index < dtabCat.Rows.Count Then

                'e.Row.Index is less than RowCount, i.e. the RowIndex points to a dtr:
                'possibly warn about existing references:
                Dim intNRef As Integer
                intNRef = 0

                If V.meintType = genuFT.SelRef Then
                    Dim intID As Integer
                    Dim drowVoc As DataRow
                    Dim strRefCol As String

                    'find the number of voclines that reference this SelTextLine:
                    'if refed, warn the user:
                    intID = ObjInt(dtabCat.Rows(e.Row.Index).Item(clsVF.IDColumn(strTable)), 0, 0)

                    strRefCol = clsVF.IDRefColumn(strTable)
                    For Each drowVoc In gVF.mdtabVoc.Rows
                        If ObjInt(drowVoc.Item(strRefCol), 0, 0) = intID Then intNRef = intNRef + 1
                    Next
                End If

                Dim strTemp As String
                strTemp = ""
                If intNRef > 0 Then
                    If intNRef = 1 Then
                        strTemp = Ty("Gegenwärtig verweist 1 Vokabeleintrag auf diesen Eintrag; durch das Löschen dieser Zeile wird dieser Verweis ungültig.§00733§") & vbCrLf & vbCrLf
                    Else
                        strTemp = Tx(Ty("Gegenwärtig verweisen ~1 Vokabeleinträge auf diesen Eintrag; durch das Löschen dieser Zeile werden diese Verweise ungültig.§00734§"), CultStr(intNRef, True)) & vbCrLf & vbCrLf
                    End If
                End If

                strTemp = strTemp & Ty("Sind Sie sicher, dass Sie diese Zeile löschen möchten?§00735§")
                ' Anything other than Yes, including Cancel, keeps the row.
                If MsgBox(strTemp, MsgBoxStyle.YesNoCancel Or MsgBoxStyle.DefaultButton2, Tx(Ty("Eintrag in '~1'-Zusatztabelle löschen§00736§"), strTable)) <> MsgBoxResult.Yes Then
                    e.Cancel = True
                    Exit Sub
                End If

                dtabCat.Rows.Remove(dtabCat.Rows(e.Row.Index))

                If V.meintType = genuFT.SelRef Then
                    If dgvVoc.Columns.Contains(strTable) Then dgvVoc.InvalidateColumn(dgvVoc.Columns(strTable).Index)
                End If
            End If

            ' If the deleted row was the row in edit, its edit state is dropped so that later cell
            ' requests do not use it.
            If e.Row.Index = V.mintRowInEdit Then V.RowValidated()

        Catch Exc As Exception

        End Try
    End Sub

    ' Mono only: the Delete key removes the selected rows without raising UserDeletingRow
    ' (DgvDeleteKey raises it).
    Private Sub Dgv_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If sender Is dgvVoc Then DgvDeleteKey(dgvVoc, e, AddressOf dgvVoc_UserDeletingRow) Else DgvDeleteKey(CType(sender, DataGridView), e, AddressOf dgvCat_UserDeletingRow)
    End Sub

#End Region

#Region "vokDgv"

    Private Sub dgvVoc_CancelRowEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.QuestionEventArgs) Handles dgvVoc.CancelRowEdit
        'EDIT-ROW-MOD AT THE END OF dgvVoc_RowValidated():
        'if this is an empty vok added at the end of vokTable, print
        'the content of the edit entry to the cell:

        If mVirtualDgvVoc Is Nothing Then Exit Sub

        ' Same rule as for the category grids, but the new row is measured against the selection
        ' count instead of a table's row count.
        If mVirtualDgvVoc.mintRowInEdit = dgvVoc.Rows.Count - 2 AndAlso mVirtualDgvVoc.mintRowInEdit = mSelection.Count Then
            'the edit row is the last edit row:
            'discard the values that have been stored in the single edit entry:
            mVirtualDgvVoc.ClearEditValues()
        Else
            mVirtualDgvVoc.RowValidated()
        End If
    End Sub

    Private Sub dgvVoc_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvVoc.CellBeginEdit
        ' RowCount - 1 is the new-row placeholder. Cancelling here keeps it from entering edit
        ' mode when no new entry is allowed.
        If e.RowIndex = dgvVoc.RowCount - 1 Then
            'we are changing into the one-but-last row: check if a new entry may be added by user:
            If Not gAccess.AllowsNewEntry(gVF.mdtabVoc, True) Then
                'prevent any entries in edit mode:
                e.Cancel = True
                Exit Sub
            End If
        End If
    End Sub

    Private Sub dgvVoc_CellValueNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs) Handles dgvVoc.CellValueNeeded

        If mVirtualDgvVoc Is Nothing Then Exit Sub

        With CType(sender, DataGridView)
            If e.RowIndex = .RowCount - 1 Then
                'virtual row beneath the last row:
                Exit Sub

            ElseIf e.RowIndex = mVirtualDgvVoc.mintRowInEdit Then
                'requesting value from a row currently in edit which is not in the vokTable (i.e. the single edit entry):
                e.Value = mVirtualDgvVoc.SingleEditValue(dgvVoc.Columns(e.ColumnIndex).Name, dgvVoc)
            Else
                'requesting value from a row not currently in edit and present in the vokTable:
                'NOTE: the e.RowIndex of the DGV is only identical to the Selection.ID values if
                'the RowHeader is not visible. if it is visible we have to add 1 to e.RowIndex:
                e.Value = mVirtualDgvVoc.ColumnValue(dgvVoc.Columns(e.ColumnIndex).Name, gVF, gResults, mSelection.mintVocID(e.RowIndex + 1))
            End If
        End With
    End Sub

    Private Sub dgvVoc_CellValuePushed(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs) Handles dgvVoc.CellValuePushed

        If mVirtualDgvVoc Is Nothing Then Exit Sub

        With CType(sender, DataGridView)
            ' For a row in the selection, the first pushed value loads the entry into the single
            ' edit values; later pushes in the same row only replace single cells.
            If e.RowIndex < mSelection.Count Then
                'only write values into the single-edit-entry when pushing a value into
                'a row contained in the voctable:
                If mVirtualDgvVoc.mintRowInEdit < 0 Then
                    'reset the edit values:

                    'NOTE: the e.RowIndex of the DGV is only identical to the Selection.ID values if
                    'the RowHeader is not visible. if it is visible we have to add 1 to e.RowIndex:
                    mVirtualDgvVoc.ReadEditValues(gVF, gResults, mSelection.mintVocID(e.RowIndex + 1))
                End If

                'the cellvaluepushed-event is called before the cancelRowEdit,
                'therefore, set RowInEdit here and in cancelRowEdit:
                mVirtualDgvVoc.mintRowInEdit = e.RowIndex
            End If

            mVirtualDgvVoc.SingleEditValue(.Columns(e.ColumnIndex).Name, dgvVoc) = e.Value
        End With
    End Sub

#End Region

#End Region

End Class
