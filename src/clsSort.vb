' Holds an ordered list of sort fields and converts it between three forms: a bracketed sort
' string, a readable caption, and the combo and checkbox controls of frmSort. PrepareFrm fills
' every combo with the same item list, taken from a string of allowed choices. SetToFrm then
' selects the items that match the current fields, and GetStringFromFrm reads the controls back
' into a string of {…} entries. FromString parses such a string into mField and mintNField, which
' Caption and IsAscendingVocIDOrder read. Slots are used from index 1 upward, and each parse first
' clears the previous state.
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math

''' <summary>
''' mField slots 1..mintNField hold the active sort keys in priority order; slot 0 is never filled
''' or read.
''' </summary>
Friend Class clsSort

    ' =================================================================
    '   Class:  clsSort
    ' -----------------------------------------------------------------
    '   Purpose... encapsulate a "sort by" info and functionality
    '   Member...
    '     - mField(1..n)  - info on sorting
    ' -----------------------------------------------------------------
    ' ===== Member Variables =========================================

    ' --- Sort info ---
    Friend mField(modMain.gintSORT_MAX_N_FIELD) As clsSortField
    ''' <summary>
    ''' Count of active slots, from 0 to gintSORT_MAX_N_FIELD; Caption and IsAscendingVocIDOrder
    ''' look only at slots up to this count.
    ''' </summary>
    Friend mintNField As Integer

    ' --- Const ---
    Private Const mstrSORT_SEP As String = "---------"
    ' ===== Methods ==================================================

    ' --- Init ---
    Friend Sub New()
        Dim intI As Integer

        ' Dim members
        For intI = 1 To modMain.gintSORT_MAX_N_FIELD
            ' Every slot from 1 to the maximum gets an object here, so ClearSort and SetToFrm can
            ' call members on any slot without a Nothing check.
            mField(intI) = New clsSortField
        Next
    End Sub

    ' --- Clear ---
    Friend Sub ClearSort()
        Dim intI As Integer

        ' Clear fields
        For intI = 1 To modMain.gintSORT_MAX_N_FIELD
            mField(intI).Clear()
        Next
        ' Slots keep their objects and are only cleared, so resetting the count is what makes the
        ' sort empty.
        mintNField = 0
    End Sub

    ' --- populate from string ---
    Friend Sub FromString(ByVal vstrSortStr As String, ByVal vVF As clsVF)
        ' Description: initializes sort object to string

        Dim blnFound As Boolean
        Dim strField As String
        Dim strFieldAlias As String
        Dim ftField As genuFT

        ' Clearing first means an empty input string leaves a sort with zero fields rather than
        ' the previous one.
        ClearSort()

        ' Nothing to do? Return empty Sort
        If vstrSortStr = "" Then Exit Sub

        ' Get Sort object from string
        mintNField = 0
        Dim intPosBr1, intPosBr2 As Integer
        ' Each pass consumes one "[...]" entry; parsing stops when no closing bracket is left or
        ' when all slots are full, so any extra entries are silently dropped.
        Do While InStr(vstrSortStr, "]") > 0 And mintNField < gintSORT_MAX_N_FIELD
            mintNField += 1

            intPosBr1 = InStr(vstrSortStr, "[")
            intPosBr2 = InStr(vstrSortStr, "]")
            ' Takes the text between the first "[" and the first "]" of what remains, so a prefix
            ' such as "Voc." before the bracket and the braces around entries are skipped. The
            ' name is passed through vVF.FieldNameReal before it is classified.
            strFieldAlias = vVF.FieldNameReal(Mid(vstrSortStr, intPosBr1 + 1, intPosBr2 - intPosBr1 - 1))
            ' Get field type of the real field name
            Select Case strFieldAlias
                ' These pseudo-fields are not database columns, so FieldType returns their type
                ' from its fixed table instead of asking vVF.
                Case "Rnd-Var", "Rnd-Fix", _
                     "User_Value", "User_Age", "User_FirstLearned", "User_LastLearned", _
                     "User_Book", "User_Units", "User_TutBox", "User_TutPos", _
                     "User_TutNextDate"
                    strField = strFieldAlias
                    ftField = FieldType(vVF, strField)
                Case Else
                    ' Real vocabulary columns get their type from vVF through FieldType, which
                    ' yields Unknown if that lookup throws.
                    If vVF.VocColumnExists(strFieldAlias) Then

                        strField = strFieldAlias
                        ftField = FieldType(vVF, strField)

                    ElseIf vVF.TableExists(strFieldAlias) Then
                        ' A name that matches a table rather than a column is stored as a
                        ' reference-content field.
                        strField = strFieldAlias
                        ftField = genuFT.RefCont


                    Else

                        ' Unrecognised names are still stored, with type Unknown, so the slot
                        ' count stays in step with the entries in the string.
                        strField = strFieldAlias
                        UnexpectedCase("")
                        ftField = genuFT.Unknown
                    End If
            End Select

            ' Descending is detected only when " DESC" follows the closing bracket directly, e.g.
            ' "{[Nr] DESC}" gives True, while "{[Nr]}" reads "}" and gives False.
            blnFound = (Mid(vstrSortStr, intPosBr2 + Len("]"), Len(" DESC")) = " DESC")
            ' Add sort entry to object
            mField(mintNField).SetValues(strField, ftField, blnFound)
            ' Remove current entry
            vstrSortStr = Mid(vstrSortStr, intPosBr2 + 1)
        Loop
    End Sub


    ' --- REM  - Function Caption as string
    Friend Function Caption(ByVal vblnMultiLine As Boolean, _
                            ByVal vstrSortStr As String, _
                            ByVal vVF As clsVF) As String
        ' Description: Returns the caption representation of the sort object


        FromString(vstrSortStr, vVF)

        ' Because this overload parses first, calling it replaces the object's current fields with
        ' those of vstrSortStr.
        Caption = Caption(vblnMultiLine)
    End Function

    ' --- REM  - Function Caption as string
    Friend Function Caption(ByVal vblnMultiLine As Boolean) As String
        ' Description: Returns the caption representation of the sort object
        Dim intI As Integer
        Dim strField As String

        ' Sort caption
        If mintNField = 0 Then
            ' With no fields, the caption is the translated "none" text.
            Caption = ty("(Keine)§05496§")
        Else
            Caption = ""
            For intI = 1 To mintNField
                If intI > 1 Then
                    ' From the second field on, a comma and the translated "then by" text are
                    ' inserted, followed by a line break in multi-line mode or a space otherwise.
                    Caption = Caption & ", " & _
                              ty("dann nach§05497§") & _
                              IIfStr(vblnMultiLine, vbCrLf, " ")
                End If

                strField = ""
                ' Internal names are turned into their display captions. For example, fields
                ' User_Age and then Nr descending give "<age caption>, <then by> Nr <descending
                ' text>".
                Select Case mField(intI).mstrField
                    Case "Rnd-Fix" : strField = gstrSortRandomFixCapt
                    Case "Rnd-Var" : strField = gstrSortRandomVarCapt

                    Case "User_Value" : strField = gstrSortUserValueCapt
                    Case "User_Age" : strField = gstrSortUserAgeCapt
                    Case "User_FirstLearned" : strField = gstrSortUserFirstLearnedCapt
                    Case "User_LastLearned" : strField = gstrSortUserLastLearnedCapt
                    Case "User_Book" : strField = gstrSortUserBookCapt
                    Case "User_Units" : strField = gstrSortUserUnitsCapt
                    Case "User_TutBox" : strField = gstrSortUserTutBoxCapt
                    Case "User_TutPos" : strField = gstrSortUserTutPosCapt
                    Case "User_TutNextDate" : strField = gstrSortUserTutNextDateCapt

                    Case "DateCreated" : strField = gstrSortDateCreatedCapt
                    Case "DateChanged" : strField = gstrSortDateChangedCapt
                    ' Any other field is shown under its stored name.
                    Case Else
                        strField = mField(intI).mstrField
                End Select
                Caption = Caption & strField
                ' desc
                If mField(intI).mblnDesc Then
                    Caption = Caption & " " & ty("(abwärts)§05498§")
                End If
            Next
        End If
    End Function

    ' --- REM  - Function SetToFrm
    Friend Sub SetToFrm(ByVal frm As frmSort)
        ' Description: Set the sort to form

        Dim cbo As ComboBox
        Dim chk As CheckBox
        Dim intI, intIEntry As Integer

        ' Loop over all sort boxes
        For intIEntry = 1 To gintSORT_MAX_N_FIELD
            ' --- Objects ---
            cbo = frm.cboSort(intIEntry)
            chk = frm.chkDesc(intIEntry)

            ' --- Sort control ---
            SetCbo(cbo, -1)
            ' Every item is compared, so if several items match, the last match stays selected; if
            ' none match, the combo keeps the -1 selection set just above.
            For intI = 0 To cbo.Items.Count - 1
                Dim strSort As String

                ' The same display caption is recomputed for every item, using the same mapping as
                ' Caption, so it can be matched against the item texts that PrepareFrm added.
                strSort = mField(intIEntry).mstrField

                ' Transform strSort
                Select Case strSort
                    Case "Rnd-Var" : strSort = gstrSortRandomVarCapt
                    Case "Rnd-Fix" : strSort = gstrSortRandomFixCapt

                    Case "User_Value" : strSort = gstrSortUserValueCapt
                    Case "User_Age" : strSort = gstrSortUserAgeCapt
                    Case "User_FirstLearned" : strSort = gstrSortUserFirstLearnedCapt
                    Case "User_LastLearned" : strSort = gstrSortUserLastLearnedCapt
                    Case "User_Book" : strSort = gstrSortUserBookCapt
                    Case "User_Units" : strSort = gstrSortUserUnitsCapt
                    Case "User_TutBox" : strSort = gstrSortUserTutBoxCapt
                    Case "User_TutPos" : strSort = gstrSortUserTutPosCapt
                    Case "User_TutNextDate" : strSort = gstrSortUserTutNextDateCapt

                    Case "DateCreated" : strSort = gstrSortDateCreatedCapt
                    Case "DateChanged" : strSort = gstrSortDateChangedCapt
                End Select

                ' Items are compared through ObjStr on their string form.
                If ObjStr(cbo.Items(intI), "", "") = strSort Then
                    SetCbo(cbo, intI)
                End If
            Next

            ' --- Sort desc ---
            SetChk(chk, False)
            ' The descending box is ticked only for active slots, so boxes beyond mintNField
            ' always stay unticked.
            If mintNField >= intIEntry Then
                If mField(intIEntry).mblnDesc Then
                    SetChk(chk, True)
                End If
            End If
        Next
    End Sub

    ' --- REM  - Function FieldType as genuFT (private)
    Private Function FieldType(ByVal vVF As clsVF, _
                               ByVal vstrFieldName As String) As genuFT
        ' Description: Get information on db field
        Try
            ' Pseudo-fields map to fixed types; every other name is looked up through vVF.
            Select Case vstrFieldName
                Case "Rnd-Var" : Return genuFT.RandomVar
                Case "Rnd-Fix" : Return genuFT.RandomFix

                Case "User_Value" : Return genuFT.Value
                Case "User_Age" : Return genuFT.Age
                Case "User_FirstLearned" : Return genuFT.FirstLearned
                Case "User_LastLearned" : Return genuFT.LastLearned
                Case "User_Book" : Return genuFT.Book
                Case "User_Units" : Return genuFT.Units
                Case "User_TutBox" : Return genuFT.TutBox
                Case "User_TutPos" : Return genuFT.TutPos
                Case "User_TutNextDate" : Return genuFT.TutNextDate

                Case Else : Return vVF.GetFieldType(vstrFieldName)
            End Select
        Catch ex As Exception
            ' Any exception from the lookup yields Unknown, so FromString never fails on a bad
            ' field type.
            Return genuFT.Unknown
        End Try
    End Function

    ' --- REM  - Function GetStringFromFrm
    Friend Shared Function GetStringFromFrm(ByVal frm As frmSort, _
                                            ByVal vVF As clsVF) As String
        ' Shared because it reads only the form controls and the separator constant, never
        ' instance state.
        Dim strSort As String
        Dim strOut As String
        Dim sinI As Short

        ' Take entries
        ' Sort string composed of input dialog
        strOut = ""
        For sinI = 1 To gintSORT_MAX_N_FIELD
            ' Index 0 is the leading separator added by PrepareFrm, and -1 means nothing is
            ' selected, so both are skipped.
            If frm.cboSort(sinI).SelectedIndex > 0 Then
                ' Transform
                strSort = Trim(frm.cboSort(sinI).Text)
                Select Case strSort
                    ' Separator or blank rows produce no sort key.
                    Case "", mstrSORT_SEP
                        strSort = ""
                    Case gstrSortRandomVarCapt
                        strSort = "[Rnd-Var]"
                    Case gstrSortRandomFixCapt
                        strSort = "[Rnd-Fix]"

                    Case gstrSortDateCreatedCapt
                        ' Date fields are qualified with "Voc." so they read as vocabulary
                        ' columns; FromString still finds them by the bracket.
                        strSort = "Voc.[DateCreated]"
                    Case gstrSortDateChangedCapt
                        strSort = "Voc.[DateChanged]"

                    Case gstrSortUserValueCapt
                        strSort = "[User_Value]"
                    Case gstrSortUserAgeCapt
                        strSort = "[User_Age]"
                    Case gstrSortUserFirstLearnedCapt
                        strSort = "[User_FirstLearned]"
                    Case gstrSortUserLastLearnedCapt
                        strSort = "[User_LastLearned]"
                    Case gstrSortUserBookCapt
                        strSort = "[User_Book]"
                    Case gstrSortUserUnitsCapt
                        strSort = "[User_Units]"
                    Case gstrSortUserTutBoxCapt
                        strSort = "[User_TutBox]"
                    Case gstrSortUserTutPosCapt
                        strSort = "[User_TutPos]"
                    Case gstrSortUserTutNextDateCapt
                        strSort = "[User_TutNextDate]"

                    Case Else
                        ' If the selected text names a reference column according to
                        ' clsVF.IDRefColumn, the entry becomes "<text>.[<alias>]"; otherwise the
                        ' column alias is qualified with "Voc.".
                        If vVF.VocColumnExists(clsVF.IDRefColumn(strSort)) Then
                            strSort = strSort & ".[" & vVF.FieldNameAlias(strSort) & "]"
                        Else
                            strSort = "Voc.[" & vVF.FieldNameAlias(frm.cboSort(sinI).Text) & "]"
                        End If
                End Select

                ' desc
                If BlnOfChk(frm.chkDesc(sinI)) Then strSort = strSort & " DESC"

                ' Each entry is wrapped in braces. For example, User_Age followed by DateCreated
                ' descending gives "{[User_Age]}{Voc.[DateCreated] DESC}".
                If strSort <> "" Then strOut = strOut & "{" & strSort & "}"
            End If
        Next

        Return strOut
    End Function

    ' --- REM  - Procedure PrepareFrm
    Friend Sub PrepareFrm(ByVal frm As frmSort, _
                          ByVal vstrSortChoice As String, _
                          ByVal vVF As clsVF)
        ' Description: Prepare form given the sort choice allowed (strSortChoice)
        Dim blnINew, blnADNew As Boolean
        ' The combos get this layout: a separator, then Nr/1/2 if allowed, a separator, the other
        ' allowed fields, a separator, DateCreated/DateChanged if allowed plus both random
        ' captions, a separator, and the nine user captions. Every combo gets the same list, so
        ' item indices match across combos.
        Dim intPosBr1, intPosBr2 As Integer
        Dim strFieldAlias As String
        Dim sinI As Short

        For sinI = 1 To gintSORT_MAX_N_FIELD
            frm.cboSort(sinI).Items.Clear()
        Next

        ' Add Sep
        PrepareFrmAddSep(frm)

        ' The choice string is passed ByRef, so each found token is removed and the fill loop
        ' below does not add it a second time.
        PrepareFrmAddEntry(frm, vstrSortChoice, "[Nr]", vVF)
        PrepareFrmAddEntry(frm, vstrSortChoice, "[1]", vVF)
        PrepareFrmAddEntry(frm, vstrSortChoice, "[2]", vVF)

        ' Add Sep
        PrepareFrmAddSep(frm)

        ' Fill           
        blnADNew = False
        blnINew = False
        Do While (InStr(vstrSortChoice, "]") > 0)
            intPosBr1 = InStr(vstrSortChoice, "[")
            ' Searching from the opening bracket finds the "]" that closes this entry, not an
            ' earlier one.
            intPosBr2 = InStr(intPosBr1, vstrSortChoice, "]")
            strFieldAlias = ""
            ' Empty brackets "[]" leave the alias empty instead of calling Mid with a zero length.
            If intPosBr2 - intPosBr1 - 1 > 0 Then
                strFieldAlias = Mid(vstrSortChoice, intPosBr1 + 1, intPosBr2 - intPosBr1 - 1)
            End If

            Select Case strFieldAlias
                Case "DateCreated" : blnADNew = True
                Case "DateChanged" : blnINew = True
                ' "Edited" is recognised but adds no item.
                Case "Edited"
                Case Else
                    For sinI = 1 To gintSORT_MAX_N_FIELD
                        frm.cboSort(sinI).Items.Add(vVF.FieldNameReal(strFieldAlias))
                    Next
            End Select

            ' Drops the processed entry so the loop moves on to the next one.
            vstrSortChoice = Mid(vstrSortChoice, intPosBr2 + 1)
        Loop

        ' DateCreated and DateChanged if there are in aditon to Count/Index
        PrepareFrmAddSep(frm)
        For sinI = 1 To gintSORT_MAX_N_FIELD
            ' The flags set while scanning the choices decide whether the date captions appear at
            ' all.
            If blnADNew Then
                frm.cboSort(sinI).Items.Add(gstrSortDateCreatedCapt)
            End If
            If blnINew Then
                frm.cboSort(sinI).Items.Add(gstrSortDateChangedCapt)
            End If
            frm.cboSort(sinI).Items.Add(gstrSortRandomVarCapt)
            frm.cboSort(sinI).Items.Add(gstrSortRandomFixCapt)
        Next

        PrepareFrmAddSep(frm)
        ' User
        For sinI = 1 To gintSORT_MAX_N_FIELD
            With frm.cboSort(sinI).Items
                .Add(gstrSortUserValueCapt)
                .Add(gstrSortUserAgeCapt)
                .Add(gstrSortUserFirstLearnedCapt)
                .Add(gstrSortUserLastLearnedCapt)
                .Add(gstrSortUserBookCapt)
                .Add(gstrSortUserUnitsCapt)
                .Add(gstrSortUserTutBoxCapt)
                .Add(gstrSortUserTutPosCapt)
                .Add(gstrSortUserTutNextDateCapt)
            End With
        Next
    End Sub

    Private Sub PrepareFrmAddSep(ByVal frm As frmSort)
        Dim sinI As Short

        ' Add Sep
        For sinI = 1 To gintSORT_MAX_N_FIELD
            frm.cboSort(sinI).Items.Add(mstrSORT_SEP)
        Next
    End Sub

    Private Sub PrepareFrmAddEntry(ByVal frm As frmSort, _
                                   ByRef rstrSortChoice As String, _
                                   ByVal vstrIAdd As String, _
                                   ByVal vVF As clsVF)
        ' Description: Adds an entry to sort combos and removes from choice sort string
        ' Adds vstrIAdd

        Dim intPos As Integer
        ' Only the first occurrence of the token is used. For "[Nr]", Mid(…, 2, 2) gives "Nr" as
        ' the name passed to FieldNameReal.
        intPos = InStr(rstrSortChoice, vstrIAdd)
        If intPos > 0 Then
            Dim sinI As Short
            For sinI = 1 To gintSORT_MAX_N_FIELD
                frm.cboSort(sinI).Items.Add(vVF.FieldNameReal(Mid(vstrIAdd, 2, Len(vstrIAdd) - 2)))
            Next
            ' The span from intPos to the token's last character is passed to StrWithoutMid, and
            ' the result becomes the new choice string.
            rstrSortChoice = StrWithoutMid(rstrSortChoice, intPos, intPos + Len(vstrIAdd) - 1)
        End If
    End Sub

    ' --- REM  - Function IsAscendingVocIDOrder as boolean
    Friend Function IsAscendingVocIDOrder() As Boolean
        ' Returns true if the sort order is ascending order for voc.id

        If (mintNField = 1 _
            AndAlso mField(1).mstrField = "Nr" _
            AndAlso mField(1).mblnDesc = False) Then
            ' True only when the sort has exactly one field, "Nr", and that field is ascending;
            ' any added key or a descending flag gives False.
            Return True
        Else
            Return False
        End If
    End Function

End Class
