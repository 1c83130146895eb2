#Region "Imports"
Imports System.ComponentModel
#End Region

Partial Friend Class frmDBEdit
    Inherits System.Windows.Forms.Form

#Region "Fields"

    'Do not give points if changing directly in Txt, but by Tab
    'Only give points once for an added vocable

#End Region

#Region "frmDBEdit_RTFSepAdd_DragDrop.vb"

    'Handles Drop of sepAdd.Rtf
    Private Sub RtfAdd_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) _
        Handles rtfAdd_1_1.DragDrop, rtfAdd_2_1.DragDrop

    End Sub

#End Region

#Region "frmDBEdit_RTFSepAdd_DragOver.vb"

    'Defines if sepAdd can be dropped and shows the cursor
    'Handles DragOver of sepAdd.Rtf
    Private Sub RtfAdd_DragOver(ByVal sender As Object, ByVal e As DragEventArgs) _
        Handles rtfAdd_1_1.DragOver, rtfAdd_2_1.DragOver

        ' Bit 8 of KeyState is the Ctrl key. Copy needs both Ctrl and a source that allows
        ' Copy, otherwise Move is used if the source allows it.
        If (e.KeyState And 8) = 8 And (e.AllowedEffect And DragDropEffects.Copy) = DragDropEffects.Copy Then
            'CTRL pressed and Copy allowed
            e.Effect = DragDropEffects.Copy

        ElseIf (e.AllowedEffect And DragDropEffects.Move) = DragDropEffects.Move Then
            'Move
            e.Effect = DragDropEffects.Move

        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

#End Region

#Region "frmDBEdit_RTFSepAdd_Enter.vb"

    'Write the contents of the current entry into rtfAdd.Rtf and
    '    handles changes in the content of an added row by "CountChanged".
    'Handles Enter of rtfAdd_1_1 and rtfAdd_2_1
    Private Sub RtfAdd_Enter(ByVal sender As Object, ByVal e As EventArgs) _
        Handles rtfAdd_1_1.Enter, rtfAdd_2_1.Enter
        Dim lblIndex As Integer
        Dim rtfNew As RichTextBox

        rtfNew = CType(sender, RichTextBox)
        lblIndex = PartOfControl(rtfNew)

        mCurEntry(lblIndex).EnterAdd(rtfNew)
        With mCurEntry(lblIndex).Focus
            If Not .CurAddElem Is Nothing Then
                ShowStyle(rtfNew)
            End If
        End With

    End Sub

#End Region

#Region "frmDBEdit_RTFSepAdd_KeyDown.vb"

    Private Sub RtfAdd_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) _
        Handles rtfAdd_1_1.KeyDown, rtfAdd_2_1.KeyDown

        Dim rtfNew As RichTextBox
        Dim lblIndex As Integer
        Dim mintBPress As Integer
        Dim vchrPress As Char

        rtfNew = CType(sender, RichTextBox)
        lblIndex = PartOfControl(rtfNew)

        'Treat all other keys
        Select Case e.KeyCode
            Case Keys.Enter, Keys.Up, Keys.Down, Keys.Tab
                ' With IME support, KeyPress does not read the text, so it is read here before
                ' the navigation moves focus away.
                If gVF.IMESupport(lblIndex) Then
                    'Call the corresponding KeyPress rotine manually
                    RtfAddKeyPressOrUp(lblIndex, rtfNew)
                End If
                AddMainOrSepKeyDown(lblIndex, e, False)
                If e.Handled = True Then Exit Sub
        End Select

        vchrPress = mSpecialChar.CharOfFuncKey(picSpecialChar, e, True, False, mintBPress)
        If vchrPress <> System.Char.MinValue Then
            'vchPress was pressed in Symbole: insert
            InsertSpecialChar(vchrPress)
            e.Handled = True
        End If

    End Sub

#End Region

#Region "frmDBEdit_RTFSepAdd_KeyPress.vb"

    Private Sub RtfAdd_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) _
        Handles rtfAdd_1_1.KeyPress, rtfAdd_2_1.KeyPress

        Dim rtfNew As RichTextBox
        Dim lblIndex As Integer

        rtfNew = CType(sender, RichTextBox)
        lblIndex = PartOfControl(rtfNew)
        Select Case e.KeyChar
            ' Keeps Return and Tab characters out of the text, because navigation for these
            ' keys is done in KeyDown.
            Case vbCr, vbTab
                'cr handled by rtf_keyup
                e.Handled = True

            Case Else
                mRTF.RTFKeyPress(rtfNew, e, mCurEntry(lblIndex).Focus.CurAddElem Is Nothing, _
                    cboStyle.SelectedIndex, msngDisplaySizeFac, 0, True, gVF.Stys, gVF.mintMainSty(lblIndex), gVF.MainCS(lblIndex), gColors)

                If Not gVF.IMESupport(lblIndex) Then
                    'Call the corresponding KeyPress rotine manually
                    RtfAddKeyPressOrUp(lblIndex, rtfNew)
                End If

        End Select

    End Sub

#End Region

#Region "frmDBEdit_RTFSepAdd_KeyUp.vb"

    Private Sub RtfAdd_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) _
        Handles rtfAdd_1_1.KeyUp, rtfAdd_2_1.KeyUp

        Dim rtfNew As RichTextBox
        Dim lblIndex As Integer
        Dim mintBPress As Integer
        Dim vchrPress As Char

        rtfNew = CType(sender, RichTextBox)
        lblIndex = PartOfControl(rtfNew)
        Try
            'Treat all other keys
            Select Case e.KeyCode
                Case Keys.Tab, Keys.Up, Keys.Down
                    'handled by KeyDown
                    e.Handled = True
                    Exit Sub

                Case Keys.Return
                    'cr handled by rtf_keyup
                    e.Handled = True
                    Exit Sub
            End Select

            ' With no add element focused there is nothing to write typed text into, so any
            ' text is discarded with an error sound.
            If mCurEntry(lblIndex).Focus.CurAddElem Is Nothing Then
                If Not String.IsNullOrEmpty(rtfNew.Text) Then
                    clsAudio.PlayErrorSound()
                    rtfNew.Rtf = ""
                End If
                Exit Sub
            End If

            vchrPress = mSpecialChar.CharOfFuncKey(picSpecialChar, e, False, True, mintBPress)
            If vchrPress <> System.Char.MinValue Then
                'vchPress was pressed in Symbole: insert
                InsertSpecialChar(vchrPress)
                e.Handled = True
            End If

            ' The Print Screen key does not raise KeyDown or KeyPress, so its effect is read
            ' here even with IME support.
            If Not gVF.IMESupport(lblIndex) Or e.KeyCode = Keys.Snapshot Then
                'Call the corresponding KeyPress rotine manually
                RtfAddKeyPressOrUp(lblIndex, rtfNew)
            End If


        Catch ex As Exception

        End Try

    End Sub

    'Call this manually after KeyDow or keyUP or Enter for IMe
    Private Sub RtfAddKeyPressOrUp(ByVal vintIPart As Integer, ByVal rtf As RichTextBox)
        Try
            ShowStyle(rtf)
            If rtf.SelectionLength = 0 Then
                NoMetaColor(rtf, vintIPart)
            End If
            'Delay write to curEntry.addrtf on KeyUp and control, in order to avoid too much time delay
            If gWinOpt.mblnEditViewRefreshPerm Or gVF.IMESupport(vintIPart) Then
                RtfAddRead(vintIPart, rtf, Nothing)
            End If
            mCurEntry(vintIPart).InsertAddLineCheck(rtf)
            mCurEntry(vintIPart).EnterAdd(rtf)

        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "frmDBEdit_RTFSepAdd_MouseUp.vb"

    Private Sub RtfAdd_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) _
        Handles rtfAdd_1_1.MouseUp, rtfAdd_2_1.MouseUp
        Dim lblIndex As Integer
        Dim rtfNew As RichTextBox

        rtfNew = CType(sender, RichTextBox)
        lblIndex = PartOfControl(rtfNew)

        ShowStyle(rtfNew)

    End Sub

#End Region

#Region "frmDBEdit_RTFSepAdd_Read.vb"

    Private Sub RtfAddRead(ByVal vintIPart As Integer, _
        ByVal rtf As RichTextBox, ByVal e As CancelEventArgs)

        ' Saves and refreshes only when ReadFocusedRtf returns True.
        If mCurEntry(vintIPart).ReadFocusedRtf Then
            'Write curEntry into gVF.mstrVoc, mtabVoc and datagridview
            SaveEntry(vintIPart)
            RefreshView()
        End If

    End Sub

#End Region

#Region "frmDBEdit_RTFSepAdd_Validating.vb"

    'rtf.Validating: writes att.Value into mCurEntry
    Private Sub RtfAdd_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) _
        Handles rtfAdd_1_1.Validating, rtfAdd_2_1.Validating

        Dim lblIndex As Integer
        Dim rtfNew As RichTextBox

        rtfNew = CType(sender, RichTextBox)
        lblIndex = PartOfControl(rtfNew)

        RtfAddRead(lblIndex, rtfNew, e)
        ' With IME support the line check does not run per keystroke in KeyPress, so it runs
        ' here when the field is left.
        If gVF.IMESupport(lblIndex) Then
            mCurEntry(lblIndex).InsertAddLineCheck(rtfNew)
        End If

        'sepAdd.Validated is called before Cancel=True in sepAdd.Validating takes place

    End Sub

#End Region

#Region "frmDBEdit_RTFSepVok_Click.vb"

    Private Sub RtfVok_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles rtfVok_1_1.Click, rtfVok_2_1.Click

        'Call only Enter as Click yields to the same results
        RtfVok_Enter(sender, e)

    End Sub

#End Region

#Region "frmDBEdit_RTFSepVok_DragDrop.vb"

    'Handles Drop of sepVok.Rtf
    Private Sub RtfVok_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) _
        Handles rtfVok_1_1.DragDrop, rtfVok_2_1.DragDrop

    End Sub

#End Region

#Region "frmDBEdit_RTFSepVok_DragOver.vb"

    'Defines if sepVok can be dropped and shows the cursor
    'Handles DragOver of sepVok.Rtf
    Private Sub RtfVok_DragOver(ByVal sender As Object, ByVal e As DragEventArgs) _
        Handles rtfVok_1_1.DragOver, rtfVok_2_1.DragOver

        ' Bit 8 of KeyState is the Ctrl key. Copy needs both Ctrl and a source that allows
        ' Copy, otherwise Move is used if the source allows it.
        If (e.KeyState And 8) = 8 And (e.AllowedEffect And DragDropEffects.Copy) = DragDropEffects.Copy Then
            'CTRL pressed and Copy allowed
            e.Effect = DragDropEffects.Copy

        ElseIf (e.AllowedEffect And DragDropEffects.Move) = DragDropEffects.Move Then
            'Move
            e.Effect = DragDropEffects.Move

        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

#End Region

#Region "frmDBEdit_RTFSepVok_Enter.vb"

    'Write the contents of the current entry into rtfVok.Rtf and
    '    handles changes in the content of an added row by "CountChanged".
    'Handles Enter of rtfVok_1_1 and rtfVok_2_1
    Private Sub RtfVok_Enter(ByVal sender As Object, ByVal e As EventArgs) _
        Handles rtfVok_1_1.Enter, rtfVok_2_1.Enter
        Dim lblIndex As Integer
        Dim rtfNew As RichTextBox

        rtfNew = CType(sender, RichTextBox)
        lblIndex = PartOfControl(rtfNew)

        mCurEntry(lblIndex).EnterVok(rtfNew)
        With mCurEntry(lblIndex).Focus
            If Not .CurLin Is Nothing Then
                ShowStyle(rtfNew)
            End If
        End With

    End Sub

#End Region

#Region "frmDBEdit_RTFSepVok_KeyDown.vb"

    Private Sub RtfVok_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) _
        Handles rtfVok_1_1.KeyDown, rtfVok_2_1.KeyDown

        Dim rtfNew As RichTextBox
        Dim lblIndex As Integer
        Dim mintBPress As Integer
        Dim vchrPress As Char

        rtfNew = CType(sender, RichTextBox)
        lblIndex = PartOfControl(rtfNew)

        'Treat all other keys
        Select Case e.KeyCode
            Case Keys.Enter, Keys.Up, Keys.Down, Keys.Tab
                ' With IME support, KeyPress does not read the text, so it is read here before
                ' the navigation moves focus away.
                If gVF.IMESupport(lblIndex) Then
                    'Call the corresponding KeyPress rotine manually
                    RtfVokKeyPressOrUp(lblIndex, rtfNew)
                End If
                VokMainOrSepKeyDown(lblIndex, e, False)
                If e.Handled = True Then Exit Sub
        End Select

        vchrPress = mSpecialChar.CharOfFuncKey(picSpecialChar, e, True, False, mintBPress)
        If vchrPress <> System.Char.MinValue Then
            'vchPress was pressed in Symbole: insert
            InsertSpecialChar(vchrPress)
            e.Handled = True
        End If

    End Sub

#End Region

#Region "frmDBEdit_RTFSepVok_KeyPress.vb"

    Private Sub RtfVok_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) _
        Handles rtfVok_1_1.KeyPress, rtfVok_2_1.KeyPress

        Dim rtfNew As RichTextBox
        Dim lblIndex As Integer

        rtfNew = CType(sender, RichTextBox)
        lblIndex = PartOfControl(rtfNew)
        Select Case e.KeyChar
            ' Keeps Return and Tab characters out of the text, because navigation for these
            ' keys is done in KeyDown.
            Case vbCr, vbTab
                'cr handled by rtf_keyup
                e.Handled = True

            Case Else
                mRTF.RTFKeyPress(rtfNew, e, mCurEntry(lblIndex).Focus.CurLin Is Nothing, _
                    cboStyle.SelectedIndex, msngDisplaySizeFac, 0, True, gVF.Stys, gVF.mintMainSty(lblIndex), gVF.MainCS(lblIndex), gColors)

                If Not gVF.IMESupport(lblIndex) Then
                    'Call the corresponding KeyPress rotine manually
                    RtfVokKeyPressOrUp(lblIndex, rtfNew)
                End If
        End Select

    End Sub

#End Region

#Region "frmDBEdit_RTFSepVok_KeyUp.vb"

    Private Sub RtfVok_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) _
        Handles rtfVok_1_1.KeyUp, rtfVok_2_1.KeyUp

        Dim rtfNew As RichTextBox
        Dim lblIndex As Integer
        Dim mintBPress As Integer
        Dim vchrPress As Char

        rtfNew = CType(sender, RichTextBox)
        lblIndex = PartOfControl(rtfNew)
        Try
            'Treat all other keys
            Select Case e.KeyCode
                Case Keys.Tab, Keys.Up, Keys.Down
                    'handled by KeyDown
                    e.Handled = True
                    Exit Sub

                Case Keys.Return
                    'cr handled by rtf_keyup
                    e.Handled = True
                    Exit Sub
            End Select

            ' With no vocable line focused there is nothing to write typed text into, so any
            ' text is discarded with an error sound.
            If mCurEntry(lblIndex).Focus.CurLin Is Nothing Then
                If Not String.IsNullOrEmpty(rtfNew.Text) Then
                    clsAudio.PlayErrorSound()
                    rtfNew.Rtf = ""
                End If
                Exit Sub
            End If

            vchrPress = mSpecialChar.CharOfFuncKey(picSpecialChar, e, False, True, mintBPress)
            If vchrPress <> System.Char.MinValue Then
                'vchPress was pressed in Symbole: insert
                InsertSpecialChar(vchrPress)
                e.Handled = True
            End If

            ' The Print Screen key does not raise KeyDown or KeyPress, so its effect is read
            ' here even with IME support.
            If Not gVF.IMESupport(lblIndex) Or e.KeyCode = Keys.Snapshot Then
                'Call the corresponding KeyPress rotine manually
                RtfVokKeyPressOrUp(lblIndex, rtfNew)
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub RtfVokKeyPressOrUp(ByVal vintIPart As Integer, ByVal rtf As RichTextBox)
        Try
            ShowStyle(rtf)
            If rtf.SelectionLength = 0 Then
                NoMetaColor(rtf, vintIPart)
            End If
            'Delay write to curEntry.addrtf on KeyUp and control, in order to avoid too much time delay
            If gWinOpt.mblnEditViewRefreshPerm Or gVF.IMESupport(vintIPart) Then
                RtfVokRead(vintIPart, rtf, Nothing)
            End If
            mCurEntry(vintIPart).InsertVokLineCheck(rtf)
            mCurEntry(vintIPart).EnterVok(rtf)

        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "frmDBEdit_RTFSepVok_MouseUp.vb"

    Private Sub RtfVok_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) _
        Handles rtfVok_1_1.MouseUp, rtfVok_2_1.MouseUp
        Dim lblIndex As Integer
        Dim rtfNew As RichTextBox

        rtfNew = CType(sender, RichTextBox)
        lblIndex = PartOfControl(rtfNew)

        ShowStyle(rtfNew)

    End Sub

#End Region

#Region "frmDBEdit_RTFSepVok_Read.vb"

    Private Sub RtfVokRead(ByVal vintIPart As Integer, _
        ByVal rtf As RichTextBox, ByVal e As CancelEventArgs)

        ' Saves and refreshes only when ReadFocusedRtf returns True.
        If mCurEntry(vintIPart).ReadFocusedRtf Then
            'Write curEntry into gVF.mstrVoc, mtabVoc and datagridview
            SaveEntry(vintIPart)
            RefreshView()
        End If

    End Sub

#End Region

#Region "frmDBEdit_RTFSepVok_Validating.vb"

    'rtf.Validating: writes att.Value into mCurEntry
    Private Sub RtfVok_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) _
        Handles rtfVok_1_1.Validating, rtfVok_2_1.Validating

        Dim lblIndex As Integer
        Dim rtfNew As RichTextBox

        rtfNew = CType(sender, RichTextBox)
        lblIndex = PartOfControl(rtfNew)

        RtfVokRead(lblIndex, rtfNew, e)
        ' With IME support the line check does not run per keystroke in KeyPress, so it runs
        ' here when the field is left.
        If gVF.IMESupport(lblIndex) Then
            mCurEntry(lblIndex).InsertVokLineCheck(rtfNew)
        End If

        'sepVok.Validated is called before Cancel=True in sepVok.Validating takes place

    End Sub

#End Region

#Region "frmDBEdit_SepEntry_Sub_MainOrSepKeyDown.vb"

    'Transforms the KeyDown data into commands for setting focus
    'vblnFromSep=True if called from sub-separators
    Private Sub VokMainOrSepKeyDown( _
        ByVal vintIPart As Integer, ByVal e As KeyEventArgs, ByVal vblnFromSep As Boolean)

        Dim blnNewFrmSep As Boolean
        Dim mintNewIPart As Integer
        Dim curVLin, newVLin As clsVLin
        Dim curVMedElem As clsVMedElem
        Dim curVAddElem As clsVAddElem

        ' Marked handled even when no target element exists, so Ctrl+Return never reaches the
        ' text box.
        If e.KeyCode = Keys.Return And e.Control Then
            'Insert MedElems: Ctrl+Return Or Ctrl+Shift+Return
            If e.Shift Then
                'Set focus on first curVMedElem
                curVMedElem = mCurEntry(vintIPart).FirstVMedElem
                If Not curVMedElem Is Nothing Then
                    ' Validates the current field before focus moves, so its content is saved
                    ' into the entry first.
                    ProvokeValidating()
                    mCurEntry(vintIPart).SetFocus(curVMedElem, True)
                End If
            Else
                'Set focus on first VAddElem
                curVAddElem = mCurEntry(vintIPart).FirstVAddElem
                If Not curVAddElem Is Nothing Then
                    ProvokeValidating()
                    mCurEntry(vintIPart).SetFocus(curVAddElem, vblnFromSep, True)
                End If
            End If
            e.Handled = True
            Exit Sub
        End If

        newVLin = Nothing
        curVLin = mCurEntry(vintIPart).Focus.CurLin
        Select Case e.KeyCode
            Case Keys.Up
                'set up
                mintNewIPart = vintIPart
                blnNewFrmSep = vblnFromSep
                ' With Ctrl, or with no current line, Up jumps to the first line and Down to
                ' the last.
                If e.Control Or curVLin Is Nothing Then
                    newVLin = mCurEntry(vintIPart).VEntry.FirstVLin
                Else
                    newVLin = curVLin.PreviousVLin
                End If
                e.Handled = True

            Case Keys.Down
                'set down
                mintNewIPart = vintIPart
                blnNewFrmSep = vblnFromSep
                If e.Control Or curVLin Is Nothing Then
                    newVLin = mCurEntry(vintIPart).VEntry.LastVLin
                Else
                    newVLin = curVLin.NextVLin
                End If
                e.Handled = True

            Case Keys.Tab
                mintNewIPart = vintIPart
                ' Tab moves from the main field to the separator field, and Shift+Tab back
                ' from there to the main field. Shift+Tab from the main field goes to the
                ' previous line's separator field.
                If vblnFromSep Then
                    'SHIFT+TAB
                    blnNewFrmSep = False
                    If Not curVLin Is Nothing Then
                        If e.Shift Then
                            newVLin = curVLin.PreviousVLin
                        Else
                            newVLin = curVLin
                        End If
                    End If

                Else
                    'TAB
                    blnNewFrmSep = True
                    If Not curVLin Is Nothing Then
                        If e.Shift Then
                            newVLin = curVLin
                        Else
                            newVLin = curVLin.NextVLin
                        End If
                    End If

                End If
                e.Handled = True

            Case Keys.Enter
                ' Enter from a sub-separator leaves e.Handled False, so the caller goes on to
                ' the special character check.
                If vblnFromSep Then Exit Sub
                blnNewFrmSep = False
                ' Enter switches to the other language part: 2 goes to 1 and any other value
                ' goes to 2.
                mintNewIPart = IIfInt(vintIPart = 2, 1, 2)
                With mCurEntry(mintNewIPart).VEntry
                    'Start of other Part
                    If curVLin Is Nothing OrElse curVLin.IsWrd Then
                        If e.Shift Then
                            'First vlin with the same gramm as curRow
                            newVLin = .FirstVLinOfWrd
                        Else
                            'Last empty Wrd vlin
                            newVLin = .LastEmptyVLinOfWrd
                        End If
                    Else
                        If e.Shift Then
                            'First vlin with the same gramm as curRow
                            newVLin = .FirstVLinOfPhr
                        Else
                            'Last empty Wrd vlin
                            newVLin = .LastVLinOfPhr
                        End If
                    End If
                End With
                e.Handled = True

        End Select


        If Not newVLin Is Nothing Then
            ProvokeValidating()
            mCurEntry(mintNewIPart).SetFocus(newVLin, blnNewFrmSep, True)

        End If

    End Sub

#End Region

#Region "frmDBEdit_SepEntry_Sub_AddMainOrSepKeyDown.vb"

    'Transforms the KeyDown data into commands for setting focus
    'vintIPart = 1 or 2
    'vblnFromSep=True if called from sub-separators
    Private Sub AddMainOrSepKeyDown( _
        ByVal vintIPart As Integer, ByVal e As KeyEventArgs, ByVal vblnFromSep As Boolean)

        Dim blnNewFrmSep As Boolean
        Dim newVAddElem, curVAddElem As clsVAddElem
        Dim curVMedElem As clsVMedElem
        Dim curVLin As clsVLin

        If e.KeyCode = Keys.Return Then
            If e.Control Then
                'Insert MedElems: Ctrl+Return
                curVMedElem = mCurEntry(vintIPart).FirstVMedElem
                If Not curVMedElem Is Nothing Then
                    ProvokeValidating()
                    mCurEntry(vintIPart).SetFocus(curVMedElem, True)
                End If
                e.Handled = True
                Exit Sub

            ElseIf Not vblnFromSep Then
                'Insert VokElems: CurLin must always be <> nothing
                curVLin = mCurEntry(vintIPart).Focus.CurLin
                If Not curVLin Is Nothing Then
                    ProvokeValidating()
                    mCurEntry(vintIPart).SetFocus(curVLin, False, True)
                End If
                e.Handled = True
                Exit Sub
            End If
            ' Return from a separator field leaves e.Handled False.
            Exit Sub
        End If

        newVAddElem = Nothing
        curVAddElem = mCurEntry(vintIPart).Focus.CurAddElem
        Select Case e.KeyCode
            Case Keys.Up
                blnNewFrmSep = vblnFromSep
                If e.Control Or curVAddElem Is Nothing Then
                    newVAddElem = mCurEntry(vintIPart).FirstVAddElem
                Else
                    ' Previous and next are taken from the entry's focus, not from curVAddElem
                    ' itself.
                    newVAddElem = mCurEntry(vintIPart).PreviousVAddElem
                End If
                e.Handled = True

            Case Keys.Down
                blnNewFrmSep = vblnFromSep
                If e.Control Or curVAddElem Is Nothing Then
                    newVAddElem = mCurEntry(vintIPart).LastVAddElem
                Else
                    newVAddElem = mCurEntry(vintIPart).NextVAddElem
                End If
                e.Handled = True

            Case Keys.Tab
                If vblnFromSep Then
                    'SHIFT+TAB
                    blnNewFrmSep = False
                    If Not curVAddElem Is Nothing Then
                        If e.Shift Then
                            newVAddElem = mCurEntry(vintIPart).PreviousVAddElem
                        Else
                            newVAddElem = curVAddElem
                        End If
                    End If

                Else
                    'TAB
                    blnNewFrmSep = True
                    If Not curVAddElem Is Nothing Then
                        If e.Shift Then
                            newVAddElem = curVAddElem
                        Else
                            newVAddElem = mCurEntry(vintIPart).NextVAddElem
                        End If
                    End If

                End If
                e.Handled = True

        End Select


        If Not newVAddElem Is Nothing Then
            ProvokeValidating()
            mCurEntry(vintIPart).SetFocus(newVAddElem, blnNewFrmSep, True)

        End If

    End Sub

#End Region

#Region "frmDBEdit_RTFTxtMed_Enter.vb"

    'Write the contents of the current entry into txtMed
    'handles changes in the content of an added line by "CountChanged"
    'handles Enter of txtMed_1_0, txtMed_1_1, txtMed_1_2, txtMed_1_3
    'handles Enter of txtMed_2_0, txtMed_2_1, txtMed_2_2, txtMed_2_3
    Private Sub TxtMed_Enter(ByVal sender As Object, ByVal e As EventArgs) _
        Handles txtMed_2_0.Enter, txtMed_1_0.Enter, _
        txtMed_2_1.Enter, txtMed_1_1.Enter, txtMed_2_2.Enter, txtMed_1_2.Enter, _
        txtMed_2_3.Enter, txtMed_1_3.Enter, txtMed_2_4.Enter, txtMed_1_4.Enter
        Dim lblIndex As Integer
        Dim txtNew As TextBox
        Dim strVal As String
        Dim dblPos As Integer
        Dim dblLen As Integer

        txtNew = CType(sender, TextBox)
        lblIndex = PartOfControl(txtNew)

        mCurEntry(lblIndex).EnterMed(txtNew)

        strVal = txtNew.Text
        If Not String.IsNullOrEmpty(strVal) Then
            'Select filename not ext
            dblPos = InStrRev(strVal, DirSep())
            dblLen = InStrRev(strVal, ".")
            ' A "." that comes before the last separator belongs to a directory name, so it is
            ' ignored and the name runs to the end. For "file" with no separator and no dot,
            ' the selection starts at 0 with length 4.
            If dblLen = 0 Or dblLen < dblPos Then
                dblLen = strVal.Length + 1
            End If
            txtNew.SelectionStart = dblPos
            ' The length can only reach 0, when the dot directly follows the separator, and
            ' MaxInt keeps it from going negative.
            txtNew.SelectionLength = MaxInt(dblLen - 1 - dblPos, 0)
        End If

    End Sub

#End Region

#Region "frmDBEdit_RTFTxtMed_KeyDown.vb"

    Private Sub TxtMed_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) _
        Handles txtMed_2_0.KeyDown, txtMed_1_0.KeyDown, _
        txtMed_2_1.KeyDown, txtMed_1_1.KeyDown, txtMed_2_2.KeyDown, txtMed_1_2.KeyDown, _
        txtMed_2_3.KeyDown, txtMed_1_3.KeyDown, txtMed_2_4.KeyDown, txtMed_1_4.KeyDown

        Dim txtNew As TextBox
        Dim lblIndex As Integer

        'Does not work with MultiLinetxt controls.
        txtNew = CType(sender, TextBox)
        lblIndex = PartOfControl(txtNew)
        With hsbMed(lblIndex)
            Select Case e.KeyCode
                Case Keys.Return
                    'click a hsb bigger
                    If Not e.Shift And Not e.Control And Not e.Alt Then
                        If mCurEntry(lblIndex).Focus.CurMedElem Is Nothing Then
                            'Jump out
                            FocusSetAway()
                            SecureSetFocus(txtNew)
                        ElseIf (.Value > 0 Or txtNew.Text = "") And .Value < .Maximum - .LargeChange + 1 Then
                            FocusSetAway()
                            SetHsb(hsbMed(lblIndex), .Value + 1)
                            SecureSetFocus(txtNew)
                        End If
                        e.Handled = True
                    End If
                    If e.Shift And Not e.Control And Not e.Alt Then
                        ' Shift+Return steps back only while the value is above 1, so this key
                        ' never scrolls back to 0. Combinations with Ctrl or Alt are left
                        ' unhandled.
                        If .Value > 1 Then
                            FocusSetAway()
                            SetHsb(hsbMed(lblIndex), .Value - 1)
                            SecureSetFocus(txtNew)
                            e.Handled = True
                        End If
                    End If

                Case Else
                    'OK, e.handled = FALSE
            End Select
        End With

    End Sub

#End Region

#Region "frmDBEdit_RTFTxtMed_KeyUp.vb"

    Private Sub TxtMed_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) _
        Handles txtMed_2_0.KeyUp, txtMed_1_0.KeyUp, _
        txtMed_2_1.KeyUp, txtMed_1_1.KeyUp, txtMed_2_2.KeyUp, txtMed_1_2.KeyUp, _
        txtMed_2_3.KeyUp, txtMed_1_3.KeyUp, txtMed_2_4.KeyUp, txtMed_1_4.KeyUp

        Dim txtNew As TextBox

        ' Without permanent refresh, media text is read only in Validating.
        If Not gWinOpt.mblnEditViewRefreshPerm Then
            Exit Sub
        End If

        txtNew = CType(sender, TextBox)
        TxtMedRead(txtNew, Nothing)

    End Sub

#End Region

#Region "frmDBEdit_RTFTxtMed_Validating.vb"

    Private Sub TxtMed_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) _
        Handles txtMed_2_0.Validating, txtMed_1_0.Validating, _
        txtMed_2_1.Validating, txtMed_1_1.Validating, txtMed_2_2.Validating, txtMed_1_2.Validating, _
        txtMed_2_3.Validating, txtMed_1_3.Validating, txtMed_2_4.Validating, txtMed_1_4.Validating

        'Transfers the content of the control into mCurEntry and refreshes
        'the entries

        TxtMedRead(CType(sender, TextBox), e)

    End Sub


    'Called even validating changes
    Private Sub TxtMedRead(ByVal txt As TextBox, ByVal e As CancelEventArgs)
        Dim txtIndex As Short
        Dim lblIndex As Integer

        'Transfer textboxes in txtMed to current entry
        lblIndex = PartOfControl(txt)
        txtIndex = IndexOfName(txt.Name)
        ' Only the focused box is read: the others, hidden ones too (not filled while hidden, as
        ' after the media dialog), are validated by ValidateChildren on closing as well.
        If Not txt Is mCurEntry(lblIndex).FocusedTxt Then Exit Sub
        mCurEntry(lblIndex).ReadFocusedTxtMed(txt, txtIndex)
        ' The media list is rebuilt after every read, before the entry is saved and the view
        ' refreshed.
        mCurEntry(lblIndex).CreateMedsList(True)

        SaveEntry(lblIndex)
        RefreshView()

    End Sub

#End Region

#Region "frmDBEdit_txtLines_Enter.vb"

    Private Sub txtAddLines_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) _
        Handles txtAddLines.MouseUp
        TxtEnter(sender, e)
    End Sub
    Private Sub txtVokLines_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) _
        Handles txtVokLines.MouseUp
        TxtEnter(sender, e)
    End Sub
    Private Sub txtTabLines_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) _
        Handles txtTabLines.MouseUp
        TxtEnter(sender, e)
    End Sub

#End Region

#Region "frmDBEdit_txtLines_TextChanged.vb"

    Private Sub txtAddLines_TextChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles txtAddLines.TextChanged
        'If initialize then do nothing
        If Not mblnInitializeDone Or mblnChangingTxtLines Then
            'WinIsInitializing
        Else
            TxtEnter(sender, e)
            If gWinOpt.mblnEditShowImmediately = True Then
                cmdShow_Click(cmdShow, New System.EventArgs())
            End If
        End If
    End Sub
    Private Sub txtVokLines_TextChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles txtVokLines.TextChanged
        If Not mblnInitializeDone Or mblnChangingTxtLines Then
            'WinIsInitializing
        Else
            TxtEnter(sender, e)
            If gWinOpt.mblnEditShowImmediately = True Then
                cmdShow_Click(cmdShow, New System.EventArgs())
            End If
        End If
    End Sub
    Private Sub txtTabLines_TextChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles txtTabLines.TextChanged
        If Not mblnInitializeDone Or mblnChangingTxtLines Then
            'WinIsInitializing
        Else
            TxtEnter(sender, e)
            If gWinOpt.mblnEditShowImmediately = True Then
                cmdShow_Click(cmdShow, New System.EventArgs())
            End If
        End If
    End Sub

#End Region

#Region "frmDBEdit_vChangedInitAttLines"

    'Return Style of focussed character of rtf, cboStyle and set menus
    Private Sub ShowStyle(ByVal rtf As RichTextBox)

        Try
            If rtf Is Nothing Then
                UnexpectedCase("")
                Exit Sub
            End If
            ' A single space is selected so that SelectionColor reports the color of that
            ' character.
            If rtf.Text = " " Then
                rtf.SelectionStart = 0
                rtf.SelectionLength = 1
            End If
            ' Set while cboStyle is changed here, and reset in Finally even after an
            ' exception.
            mblnChangingCboStyle = True
            If rtf.SelectionColor.IsEmpty Then
                'Default
                SetCbo(cboStyle, -1)
            Else
                SetCbo(cboStyle, clsRTF.StyOfCol(rtf.SelectionColor))
            End If
        Catch ex As Exception
        Finally
            mblnChangingCboStyle = False
        End Try

    End Sub

    'Look, if selected colorCode is a metadataCode
    '    then show selectionColor as Meta
    Private Sub NoMetaColor(ByVal rtf As RichTextBox, ByVal vintIPart As Integer)
        Dim intSty As Integer

        If rtf.SelectionColor.IsEmpty Then
            'Default font
            Exit Sub
        End If

        intSty = clsRTF.StyOfCol(rtf.SelectionColor)
        ' Only colors that map to a style are re-applied, with meta marking switched off.
        If intSty >= 0 Then
            clsRTF.SetRTFToStyle(rtf, gVF.Stys, intSty, gVF.MainCS(vintIPart), msngDisplaySizeFac, _
                0, gColors, False, 0, clsRTF.menuMeta.None)
        End If

    End Sub

    'Write curEntry into gVF.mstrVoc, mtabVoc and datagridview
    '    The datagridview is either handled within here or in refreshVokAllEntries
    '    depending on the showAllEntriesmode
    Private Sub SaveEntry(ByVal vintIPart As Integer)
        Dim blnEmptyChanged As Boolean
        Dim dr As DataRow = Nothing
        Dim VocChanged As Boolean
        Dim strBefVoc, strVoc As String
        Dim CountChars As Integer

        Try

            'Exit Sub if there is no voc entry yet
            If mintCurVocID < 0 Or mVirtualDgvVoc Is Nothing Or mSelection.IsEmpty _
                Or dgvVoc.CurrentRow Is Nothing Then
                Exit Sub
            End If

            blnEmptyChanged = False
            ' The entry shown in the fields (Mono validates them only after the grid's row moved).
            dr = gVF.mdtabVoc.Rows.Find(mintCurVocID)
            If dr Is Nothing Then
                'This vocID is not in mtabVoc
                Exit Sub
            End If

            'Fill in VocID
            'create Strings for comparing and writing in Voc
            strBefVoc = ObjStr(dr(gVF.mstrCOL_STR_ENT(vintIPart)))
            ' Empty and auto-comma handling applies only when both check boxes are checked.
            strVoc = mCurEntry(vintIPart).VEntry.ToStringVT3(BlnOfChk(chkEmpty) And BlnOfChk(chkAutoComma))

            VocChanged = False
            ' Line breaks (CRLF or LF) and a break before [ent] are layout only, as in the sample file.
            If Not strBefVoc.Replace(vbCr, "").Trim() = strVoc.Replace(vbCr, "").Trim() Then
                'Write entry to voc
                dr(gVF.mstrCOL_STR_ENT(vintIPart)) = strVoc
                VocChanged = True
                gVF.VocCaptRefresh(dr, vintIPart)
            End If

            'Give Points if the voc was changed
            If mblnGivePoints And VocChanged And Not EntryIsEmpty(strVoc) Then

                'Give points if txt was changed and not empty

                '1)New Count Char difference
                CountChars = System.Math.Abs(SaveEntryCountChars(strVoc) - SaveEntryCountChars(strBefVoc))

                '2)Correct points with new voc
                If mblnGiveVoc Then
                    gUser.mintEditVoc += 1
                    'add 10-50 for voc
                    CountChars = MinMaxInt(CInt(10 + 0.2 * CountChars), 10, 50)
                    ' Cleared after the first award, so later edits of the same vocable earn
                    ' only the character share.
                    mblnGiveVoc = False
                Else
                    'add 0-40 for chars
                    CountChars = MinMaxInt(CInt(0.2 * CountChars), 0, 40)
                End If

                '3)Give the points for the entered or changed voc
                gUser.mintEditPoints += CountChars
                ' Raised only once per login, when the session counter still equals its value
                ' at login.
                If gUser.mintSession = gUser.mintSessionAtLogin Then gUser.mintSession += 1

            End If

            'Make shared changes IDNr<>0
            SaveShared(dr, VocChanged)
            dr = Nothing

            'Select new row from proper vocID
            With dgvVoc
                ' SaveShared can change RowCount and clear the current row, so the grid moves
                ' to the last row.
                If .CurrentRow Is Nothing Then
                    DgvMoveLast(dgvVoc)
                End If
            End With

        Catch ex As Exception
            dr = Nothing
        End Try

    End Sub

    'Count the length of the Int entries
    Private Shared Function SaveEntryCountChars(ByVal vstrCount As String) As Integer
        Dim mintStartLin, mintEndLin As Integer

        SaveEntryCountChars = 0

        'Count length of qst
        mintStartLin = InStr(vstrCount, "[ent]")
        Do
            ' Searching from mintStartLin + 1 also works when "[ent]" is missing: InStr then
            ' returns 0 and the search starts at position 1.
            mintStartLin = InStr(mintStartLin + 1, vstrCount, "[lin")
            If mintStartLin > 0 Then
                mintEndLin = InStr(mintStartLin + "[lin".Length, vstrCount, "[/lin]")
                If mintEndLin > 0 Then
                    ' Takes the text from "[lin" up to just before "[/lin]" and counts what is
                    ' left after RemoveTags strips the "[" ... "]" tags. For "[lin]abc[/lin]"
                    ' this adds 3.
                    SaveEntryCountChars = SaveEntryCountChars + Len(RemoveTags(Mid(vstrCount, mintStartLin, mintEndLin - mintStartLin), "[", "]"))
                    ' Points to the last character of "[/lin]", so the next InStr at + 1
                    ' starts right after the closing tag.
                    mintStartLin = mintEndLin + "[/lin]".Length - 1
                Else
                    'Error, no normal end of form
                    mintStartLin = 0
                End If
            End If
        Loop While mintStartLin <> 0

    End Function

    'Also make change to row with index
    '    and dgvVoc.RowIndex dURING an EDIT or ADD process
    '    so that user can see changes immediately if desired
    '    This RowIndex row will be deleted afterwards in refreshVokAllEntries
    '    even here to fill in the index and the counter
    'vblnChanged = True for changed entry
    Private Sub SaveShared(ByVal vdrow As DataRow, ByVal vblnChanged As Boolean)

        ' DateCreated is stamped only once, when it still holds the minimum date.
        If ObjDtm(vdrow("DateCreated")) = DtmMinValue() Then
            vdrow("DateCreated") = IIfDtm(True, Now.Date, Now)
        End If
        'Set date changed and index
        If vblnChanged Or ObjDtm(vdrow("DateChanged")) = DtmMinValue() Then
            vdrow("DateChanged") = IIfDtm(True, Now.Date, Now)
            'Enter user
            If gVF.mblnEnterAuthor Then
                gVF.AuthorAdd(vdrow, gUser.Shortcut)
            End If
            gVF.IndexDateTimeSet()
        End If

        'Do this at last as next sub sorts dgvVoc and we need CurrentRow.Index to be correct
        'RowNr=ObjInt may be mintNewID or mintDelID
        Dim RowNr As Integer
        RowNr = ObjInt(vdrow("Nr"))
        ' Must run before intSort and Result are indexed with RowNr.
        gResults.ReDimResult(RowNr)
        ' An intSort of 0 means the row is not yet in the results, so it is added with its own
        ' Nr as sort key.
        If gResults.intSort(RowNr) = 0 Then
            'If shared then add to results
            'Select the common Selection
            gResults(RowNr) = 1
            gResults.intSort(RowNr) = RowNr
        End If

        'Add the row to the selection it it is not yet
        If mSelection.Contains(RowNr) = False Then
            mSelection.Add(RowNr)
            ' The grid always shows one row more than the selection holds.
            dgvVoc.RowCount = mSelection.Count + 1
        End If

    End Sub

#End Region

#Region "frmDBEdit_vPartOfControl_InsetX_InsetY_VP"

    'Get number 1 or 2 of ctrl, no matter what index
    '    Name must be XXX_1_SomeIndex
    '    for right picView 1<>"1"
    Private Function PartOfControl(ByVal vctr As Control) As Integer

        Dim intIPos, intIPart As Integer

        intIPos = InStrRev(vctr.Name, "_")
        If intIPos > 1 Then
            ' Chars is zero-based while InStrRev is one-based, so intIPos - 2 is the character
            ' just before the last underscore. For "rtfAdd_1_1" the last "_" is at position 9
            ' and Chars(7) is "1". If no underscore follows the first character, the result
            ' stays 0, which is not a valid part index for mCurEntry.
            intIPart = DataInt(vctr.Name.Chars(intIPos - 2))
        End If

        PartOfControl = intIPart

    End Function

    'Play media
    Private Sub PicView_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) _
        Handles picView_1.MouseDown, picView_2.MouseDown
        Dim vintStep As Integer
        Dim vintIMed As Integer
        Dim vintXPos As Integer
        Dim vintYPos As Integer
        Dim vmenuCheck As clsMedia.menuCheckFor
        Dim vpicView As PictureBox = CType(sender, PictureBox)

        ' PartOfControl reads the character before the last underscore, which for "picView_1"
        ' is not the part digit, so the part is taken from the name's index instead.
        vintIMed = IndexOfName(vpicView.Name)

        vintXPos = e.X - mintInsetX_Px
        ' Converts the click into picture coordinates: subtracts the insets and adds the
        ' current scroll top mintCurTop of this view.
        vintYPos = e.Y + mVPView(vintIMed).mintCurTop - mintInsetY_Px

        ' Pass 1 checks for a symbol and pass 2 for text at the click position. Symbols take
        ' precedence, and text is tried only when the symbol check returns None.
        For vintStep = 1 To 2
            Select Case vintStep
                Case 1
                    vmenuCheck = clsMedia.menuCheckFor.Symbol
                Case 2
                    vmenuCheck = clsMedia.menuCheckFor.Text
            End Select

            ' Results other than the listed ones do not end the loop, so the text check still
            ' runs after them.
            Select Case clsMedia.PlayMediaOrInfo(gVF, mVPView(vintIMed), vintIMed, vintXPos, vintYPos, MouseButtons.Left, vmenuCheck, My.Forms.frmMedShow)
                Case clsMedia.menuResult.None
                    'go on with next vintStep
                Case clsMedia.menuResult.MediaPlayed, clsMedia.menuResult.SymbolInf, clsMedia.menuResult.SymbolPhr
                    'Shown in clsMedia.PlayMediaOrInfo
                    Exit For
            End Select
        Next vintStep

    End Sub

#End Region


End Class
