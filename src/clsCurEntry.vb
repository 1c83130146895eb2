''' <summary>
''' One side (part 1 or 2) of the entry shown in the entry tab of frmDBEdit: the entry's lines
''' (clsVEntry), which of them the boxes of the side show (rtfVok/txtVokSep/lblVok for the lines,
''' rtfAdd/txtAddSep/lblAdd for the additions of a line, txtMed for its media), and the box that
''' has the focus (clsCurFocus). The boxes are found by their names, "rtfVok_1_2" being row 2 of
''' the lines of part 1.
''' </summary>
Friend Class clsCurEntry

    ''' <summary>
    ''' The side whose box last took the focus, and its part number.
    ''' </summary>
    Friend Shared mFocEntry As clsCurEntry
    Friend Shared mintFocPart As Integer

    ' Media boxes txtMed_p_0 .. txtMed_p_4 show these media types
    Private Shared ReadOnly meintMTOfBox() As genuMT = {genuMT.Aud, genuMT.Pic, genuMT.Vid, genuMT.Txt, genuMT.Pho}

    Private ReadOnly mintPart As Integer
    Private mstrLang As String = ""
    Private mVEntry As clsVEntry
    Private mFirstVMeds As clsVMeds
    Private ReadOnly mFocus As New clsCurFocus

    ' Display: size factor, first line / addition shown, media level, visible groups, rows
    Private msngDisplaySizeFac As Single = 1
    Private mshoVokOffset As Short
    Private mshoAddOffset As Short
    Private mshoMedLevel As Short
    Private mblnVisVok As Boolean = True
    Private mblnVisAdd As Boolean = True
    Private mblnVisMed As Boolean = True
    Private mintNVokCtl As Integer = 1
    Private mintNAddCtl As Integer = 1
    Private mintNMedCtl As Integer = 5

    ' The line whose additions and media are shown, and the rows of the addition boxes: one per
    ' element, with Nothing for the input row of a kind (input mode only)
    Private mAddLin As clsVLin
    Private ReadOnly mAddRowType As New List(Of clsVAddType)
    Private ReadOnly mAddRowElem As New List(Of clsVAddElem)
    ' Media box that has the focus
    Private mintMedBox As Integer

    Private ReadOnly mRTF As New clsRTF
    Private ReadOnly mTXTSep As New clsTXTSep
    Private mfrm As frmDBEdit
    Private mblnRefreshing As Boolean
    ' True when text of a box was taken into the entry before the form's read of it
    Private mblnUnsaved As Boolean

    Friend Sub New(ByVal vintPart As Integer)
        mintPart = vintPart
    End Sub

    '=================================================================================
    'properties
    '=================================================================================

    Friend ReadOnly Property Part() As Integer
        Get
            Return mintPart
        End Get
    End Property

    Friend Property Lang() As String
        Get
            Return mstrLang
        End Get
        Set(ByVal value As String)
            mstrLang = value
        End Set
    End Property

    ''' <summary>
    ''' The entry of this side. Setting it shows its first lines and clears the focus.
    ''' </summary>
    Friend Property VEntry() As clsVEntry
        Get
            Return mVEntry
        End Get
        Set(ByVal value As clsVEntry)
            mVEntry = value
            mFocus.Clear()
            mAddLin = Nothing
            mshoVokOffset = 0
            mshoAddOffset = 0
            mshoMedLevel = 0
            mAddRowType.Clear()
            mAddRowElem.Clear()
            RefreshVok()
            RefreshAdds()
            RefreshMeds()
        End Set
    End Property

    Friend Property FirstVMeds() As clsVMeds
        Get
            Return mFirstVMeds
        End Get
        Set(ByVal value As clsVMeds)
            mFirstVMeds = value
        End Set
    End Property

    Friend ReadOnly Property Focus() As clsCurFocus
        Get
            Return mFocus
        End Get
    End Property

    Friend Property DisplaySizeFac() As Single
        Get
            Return msngDisplaySizeFac
        End Get
        Set(ByVal value As Single)
            msngDisplaySizeFac = value
        End Set
    End Property

    ''' <summary>Index of the line shown in the first line row.</summary>
    Friend Property VokOffset() As Short
        Get
            Return mshoVokOffset
        End Get
        Set(ByVal value As Short)
            If mshoVokOffset = value Then Exit Property
            mshoVokOffset = value
            RefreshVok()
        End Set
    End Property

    ''' <summary>Index of the addition row shown in the first addition box.</summary>
    Friend Property AddOffset() As Short
        Get
            Return mshoAddOffset
        End Get
        Set(ByVal value As Short)
            If mshoAddOffset = value Then Exit Property
            mshoAddOffset = value
            RefreshAdds()
        End Set
    End Property

    ''' <summary>Which element of each media type the media boxes show (0 = the first).</summary>
    Friend Property MedLevel() As Short
        Get
            Return mshoMedLevel
        End Get
        Set(ByVal value As Short)
            If mshoMedLevel = value Then Exit Property
            mshoMedLevel = value
            RefreshMeds()
        End Set
    End Property

    ''' <summary>
    ''' The rich text box of the focused line or addition, if it is shown; else Nothing.
    ''' </summary>
    Friend Function FocusedRtf() As RichTextBox
        Dim intRow As Integer

        Select Case mFocus.Type
            Case clsCurFocus.menuType.Vok
                intRow = VokRowOfLin(mFocus.CurLin)
                If intRow > 0 Then Return TryCast(Ctl("rtfVok_", intRow), RichTextBox)
            Case clsCurFocus.menuType.Add
                intRow = AddRowOfElem(mFocus.CurAddElem)
                If intRow > 0 Then Return TryCast(Ctl("rtfAdd_", intRow), RichTextBox)
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' The focused separator or media box, if it is shown; else Nothing.
    ''' </summary>
    Friend ReadOnly Property FocusedTxt() As TextBox
        Get
            Dim intRow As Integer

            Select Case mFocus.Type
                Case clsCurFocus.menuType.VokSep
                    intRow = VokRowOfLin(mFocus.CurLin)
                    If intRow > 0 Then Return TryCast(Ctl("txtVokSep_", intRow), TextBox)
                Case clsCurFocus.menuType.AddSep
                    intRow = AddRowOfElem(mFocus.CurAddElem)
                    If intRow > 0 Then Return TryCast(Ctl("txtAddSep_", intRow), TextBox)
                Case clsCurFocus.menuType.Med
                    Return TryCast(Ctl("txtMed_", mintMedBox), TextBox)
            End Select
            Return Nothing
        End Get
    End Property

    ''' <summary>The line shown in line row vintRow (1-based); Nothing for an empty row.</summary>
    Friend Function VLinOfVokControl(ByVal vintRow As Integer) As clsVLin
        Dim intIndex As Integer

        If mVEntry Is Nothing Then Return Nothing
        intIndex = mshoVokOffset + vintRow - 1
        If intIndex < 0 Or intIndex >= mVEntry.mintNVLin Then Return Nothing
        Return mVEntry.mVLin(intIndex)
    End Function

    '=================================================================================
    'display
    '=================================================================================

    ''' <summary>
    ''' Takes the layout of frmDBEdit (size factor, visible groups, number of rows of each group)
    ''' and fills the boxes.
    ''' </summary>
    Friend Sub SetDisplay(ByVal vsngDisplaySizeFac As Single, ByVal vblnVisVok As Boolean, ByVal vblnVisAdd As Boolean, ByVal vblnVisMed As Boolean, _
                          ByVal vintNVokControl As Integer, ByVal vintNAddControl As Integer, ByVal vintNMedControl As Integer)
        msngDisplaySizeFac = vsngDisplaySizeFac
        mblnVisVok = vblnVisVok
        mblnVisAdd = vblnVisAdd
        mblnVisMed = vblnVisMed
        mintNVokCtl = MaxInt(vintNVokControl, 1)
        mintNAddCtl = MaxInt(vintNAddControl, 1)
        mintNMedCtl = MinInt(MaxInt(vintNMedControl, 0), 5)
        RefreshVok()
        RefreshAdds()
        RefreshMeds()
    End Sub

    ' Fills the line rows from mshoVokOffset on and sets vsbVok.
    Private Sub RefreshVok()
        Dim intRow As Integer
        Dim objLin As clsVLin
        Dim rtf As RichTextBox
        Dim txt As TextBox
        Dim lbl As Label
        Dim intNLin As Integer

        ' Hidden boxes are filled once they are shown again (SetDisplay).
        If Not mblnVisVok OrElse mblnRefreshing OrElse FormOf() Is Nothing Then Exit Sub
        mblnRefreshing = True
        Try
            intNLin = If(mVEntry Is Nothing, 0, mVEntry.mintNVLin)
            SetScrollBar(TryCast(Ctl("vsbVok" & DataStr(mintPart)), ScrollBar), intNLin, mintNVokCtl, mshoVokOffset)

            For intRow = 1 To mintNVokCtl
                objLin = VLinOfVokControl(intRow)
                rtf = TryCast(Ctl("rtfVok_", intRow), RichTextBox)
                txt = TryCast(Ctl("txtVokSep_", intRow), TextBox)
                lbl = TryCast(Ctl("lblVok_", intRow), Label)
                If objLin Is Nothing Then
                    If rtf IsNot Nothing Then rtf.Clear()
                    If txt IsNot Nothing Then txt.Text = ""
                    If lbl IsNot Nothing Then lbl.Text = ""
                Else
                    If rtf IsNot Nothing Then ShowVocFormat(rtf, objLin.mstrText)
                    If txt IsNot Nothing Then ShowSep(txt, objLin.mstrSep)
                    If lbl IsNot Nothing Then lbl.Text = LinCaption(objLin)
                End If
            Next intRow
        Finally
            mblnRefreshing = False
        End Try
    End Sub

    ' Fills the addition rows of mAddLin from mshoAddOffset on and sets vsbAdd, hsbAdd and
    ' lblAddNum.
    Private Sub RefreshAdds()
        Dim intRow As Integer
        Dim intI As Integer
        Dim rtf As RichTextBox
        Dim txt As TextBox
        Dim lbl As Label
        Dim objElem As clsVAddElem

        ' Hidden boxes are filled once they are shown again (SetDisplay).
        If Not mblnVisAdd OrElse mblnRefreshing OrElse FormOf() Is Nothing Then Exit Sub
        mblnRefreshing = True
        FormOf().mblnChangingHsbAdds = True
        Try
            SetScrollBar(TryCast(Ctl("vsbAdd" & DataStr(mintPart)), ScrollBar), mAddRowType.Count, mintNAddCtl, mshoAddOffset)
            SetScrollBar(TryCast(Ctl("hsbAdd" & DataStr(mintPart)), ScrollBar), If(mVEntry Is Nothing, 0, mVEntry.mintNVLin), 1, If(mAddLin Is Nothing, 0, mAddLin.IndexInEntry))
            lbl = TryCast(Ctl("lblAdd" & DataStr(mintPart) & "Num"), Label)
            If lbl IsNot Nothing Then lbl.Text = If(mAddLin Is Nothing, "", DataStr(mAddLin.IndexInEntry + 1))

            For intRow = 1 To mintNAddCtl
                intI = mshoAddOffset + intRow - 1
                rtf = TryCast(Ctl("rtfAdd_", intRow), RichTextBox)
                txt = TryCast(Ctl("txtAddSep_", intRow), TextBox)
                lbl = TryCast(Ctl("lblAdd_", intRow), Label)
                If intI < 0 Or intI >= mAddRowType.Count Then
                    If rtf IsNot Nothing Then rtf.Clear()
                    If txt IsNot Nothing Then txt.Text = ""
                    If lbl IsNot Nothing Then lbl.Text = ""
                Else
                    objElem = mAddRowElem(intI)
                    If lbl IsNot Nothing Then lbl.Text = AddTypeCaption(mAddRowType(intI).meintType)
                    If objElem Is Nothing Then
                        If rtf IsNot Nothing Then rtf.Clear()
                        If txt IsNot Nothing Then txt.Text = ""
                    Else
                        If rtf IsNot Nothing Then ShowVocFormat(rtf, objElem.mstrText)
                        If txt IsNot Nothing Then ShowSep(txt, objElem.mstrSep)
                    End If
                End If
            Next intRow
        Finally
            FormOf().mblnChangingHsbAdds = False
            mblnRefreshing = False
        End Try
    End Sub

    ' Fills the media boxes with the media of mAddLin at level mshoMedLevel and sets vsbMed, hsbMed
    ' and lblMedNum.
    Private Sub RefreshMeds()
        Dim intBox As Integer
        Dim txt As TextBox
        Dim lbl As Label
        Dim intNLevel As Integer
        Dim objType As clsVMedType

        ' Hidden boxes are filled once they are shown again (SetDisplay).
        If Not mblnVisMed OrElse mblnRefreshing OrElse FormOf() Is Nothing Then Exit Sub
        mblnRefreshing = True
        FormOf().mblnChangingHsbMeds = True
        Try
            intNLevel = 0
            If mAddLin IsNot Nothing Then
                For intBox = 0 To 4
                    intNLevel = MaxInt(intNLevel, mAddLin.mVMeds.mType(meintMTOfBox(intBox)).mintNElem)
                Next intBox
            End If
            ' One level more than filled, so a further file can be entered.
            SetScrollBar(TryCast(Ctl("vsbMed" & DataStr(mintPart)), ScrollBar), intNLevel + 1, 1, mshoMedLevel)
            SetScrollBar(TryCast(Ctl("hsbMed" & DataStr(mintPart)), ScrollBar), If(mVEntry Is Nothing, 0, mVEntry.mintNVLin), 1, If(mAddLin Is Nothing, 0, mAddLin.IndexInEntry))
            lbl = TryCast(Ctl("lblMed" & DataStr(mintPart) & "Num"), Label)
            If lbl IsNot Nothing Then lbl.Text = If(mAddLin Is Nothing, "", DataStr(mAddLin.IndexInEntry + 1))

            For intBox = 0 To 4
                txt = TryCast(Ctl("txtMed_", intBox), TextBox)
                If txt Is Nothing Then Continue For
                txt.Text = ""
                If mAddLin IsNot Nothing Then
                    objType = mAddLin.mVMeds.mType(meintMTOfBox(intBox))
                    If mshoMedLevel < objType.mintNElem Then txt.Text = objType.mElem(mshoMedLevel).mstrText
                End If
            Next intBox
        Finally
            FormOf().mblnChangingHsbMeds = False
            mblnRefreshing = False
        End Try
    End Sub

    ' Shows voc format text in a rich text box in the styles of the file, keeping the selection.
    Private Sub ShowVocFormat(ByVal rtf As RichTextBox, ByVal vstrVoc As String)
        Dim intStart As Integer = rtf.SelectionStart
        Dim intLength As Integer = rtf.SelectionLength

        mRTF.FromVocFormat(vstrVoc, gVF.PreStyOfLang(mintPart, True), True, False, gVF.Stys)
        mRTF.ToControl(rtf, 0, 0, "", gVF.Stys, gVF.MainCS(mintPart), gColors, False)
        If msngDisplaySizeFac > 0 And rtf.ZoomFactor <> msngDisplaySizeFac Then rtf.ZoomFactor = msngDisplaySizeFac
        rtf.SelectionStart = MinInt(intStart, rtf.TextLength)
        rtf.SelectionLength = MinInt(intLength, rtf.TextLength - rtf.SelectionStart)
    End Sub

    ' Shows the voc format of a separator in a separator box.
    Private Sub ShowSep(ByVal txt As TextBox, ByVal vstrSep As String)
        mTXTSep.FromVocFormat(vstrSep)
        mTXTSep.ToControl(txt)
    End Sub

    ' Caption of a line row: the line's number and its type.
    Private Shared Function LinCaption(ByVal vLin As clsVLin) As String
        Select Case vLin.meintType
            Case clsVLin.menuType.Form
                Return DataStr(vLin.IndexInEntry + 1) & " " & Ty("F§§")
            Case clsVLin.menuType.Comment, clsVLin.menuType.GeneralComment
                Return DataStr(vLin.IndexInEntry + 1) & " " & Ty("K§§")
            Case Else
                Return DataStr(vLin.IndexInEntry + 1)
        End Select
    End Function

    Private Shared Function AddTypeCaption(ByVal veintType As clsVAdds.menuType) As String
        Select Case veintType
            Case clsVAdds.menuType.Giv : Return Ty("Vorgabe§§")
            Case clsVAdds.menuType.Rig : Return Ty("Richtig§§")
            Case clsVAdds.menuType.Wro : Return Ty("Falsch§§")
            Case clsVAdds.menuType.Inf : Return Ty("Info§§")
            Case clsVAdds.menuType.Puz : Return Ty("Rätsel§§")
            Case Else : Return Ty("Verweis§§")
        End Select
    End Function

    ' Sets a scroll bar to scroll vintN items of which vintShown are visible at once.
    Private Sub SetScrollBar(ByVal sb As ScrollBar, ByVal vintN As Integer, ByVal vintShown As Integer, ByVal vintValue As Integer)
        Dim intMax As Integer

        If sb Is Nothing Then Exit Sub
        intMax = MaxInt(vintN - vintShown, 0)
        sb.Minimum = 0
        sb.LargeChange = MaxInt(vintShown, 1)
        sb.Maximum = intMax + sb.LargeChange - 1
        sb.Value = MinInt(MaxInt(vintValue, 0), intMax)
        sb.Enabled = (intMax > 0)
    End Sub

    '=================================================================================
    'lists of additions and media
    '=================================================================================

    ''' <summary>
    ''' Takes the additions of the focused line into the addition boxes. Empty additions of other
    ''' lines (left over from the input rows) are removed. In input mode each kind gets an input
    ''' row after its last filled element (the given text only if there is none yet).
    ''' </summary>
    Friend Sub CreateAddsList(ByVal vblnRefresh As Boolean)
        Dim objLin As clsVLin
        Dim objType As clsVAddType
        Dim intT, intJ As Integer

        If mVEntry Is Nothing Then Exit Sub
        If mFocus.CurLin IsNot Nothing Then mAddLin = mFocus.CurLin
        If mAddLin IsNot Nothing AndAlso mAddLin.ParentEntry IsNot mVEntry Then mAddLin = Nothing

        ' An element whose box holds text that is not read yet is kept.
        Dim lstTyped As New List(Of clsVAddElem)
        Dim rtf As RichTextBox
        For intJ = 1 To mintNAddCtl
            rtf = TryCast(Ctl("rtfAdd_", intJ), RichTextBox)
            If rtf IsNot Nothing AndAlso rtf.TextLength > 0 AndAlso mshoAddOffset + intJ - 1 < mAddRowElem.Count Then lstTyped.Add(mAddRowElem(mshoAddOffset + intJ - 1))
        Next intJ

        For Each objLin In LinsOf(mVEntry)
            For intT = 0 To clsVAdds.mintMAX_TYPE
                objType = objLin.mVAdds.mType(intT)
                For intJ = objType.mintNElem - 1 To 0 Step -1
                    If objType.mElem(intJ) IsNot mFocus.CurAddElem AndAlso Not lstTyped.Contains(objType.mElem(intJ)) AndAlso objType.mElem(intJ).mstrText = "" AndAlso objType.mElem(intJ).mstrSep = "" Then
                        If Not (objLin Is mAddLin AndAlso mVEntry.mblnBlankLines AndAlso intJ = objType.mintNElem - 1) Then objType.RemoveElem(intJ)
                    End If
                Next intJ
            Next intT
        Next objLin

        mAddRowType.Clear()
        mAddRowElem.Clear()
        If mAddLin IsNot Nothing Then
            For intT = 0 To clsVAdds.mintMAX_TYPE
                objType = mAddLin.mVAdds.mType(intT)
                For intJ = 0 To objType.mintNElem - 1
                    mAddRowType.Add(objType)
                    mAddRowElem.Add(objType.mElem(intJ))
                Next intJ
                If mVEntry.mblnBlankLines AndAlso NeedsInputRow(objType) Then
                    mAddRowType.Add(objType)
                    mAddRowElem.Add(Nothing)
                End If
            Next intT
        End If
        If mshoAddOffset >= mAddRowType.Count Then mshoAddOffset = 0
        If vblnRefresh Then RefreshAdds()
    End Sub

    ' An input row follows a kind unless its last element is still empty; the given text takes
    ' only one element, a reference none typed in.
    Private Shared Function NeedsInputRow(ByVal vType As clsVAddType) As Boolean
        If vType.meintType = clsVAdds.menuType.MedRef Then Return False
        If vType.mintNElem = 0 Then Return True
        If Not NeedsInputRowAfterTyping(vType.meintType) Then Return False
        Return vType.mElem(vType.mintNElem - 1).mstrText <> ""
    End Function

    Private Shared Function NeedsInputRowAfterTyping(ByVal veintType As clsVAdds.menuType) As Boolean
        Return veintType <> clsVAdds.menuType.Giv And veintType <> clsVAdds.menuType.MedRef
    End Function

    ''' <summary>
    ''' Takes the media of the focused line into the media boxes.
    ''' </summary>
    Friend Sub CreateMedsList(ByVal vblnRefresh As Boolean)
        If mVEntry Is Nothing Then Exit Sub
        If mFocus.CurLin IsNot Nothing Then mAddLin = mFocus.CurLin
        If mAddLin IsNot Nothing AndAlso mAddLin.ParentEntry IsNot mVEntry Then mAddLin = Nothing
        If vblnRefresh Then RefreshMeds()
    End Sub

    Private Shared Function LinsOf(ByVal vVEntry As clsVEntry) As List(Of clsVLin)
        Dim lst As New List(Of clsVLin)
        Dim intI As Integer

        For intI = 0 To vVEntry.mintNVLin - 1
            lst.Add(vVEntry.mVLin(intI))
        Next intI
        Return lst
    End Function

    ' Turns the input row vintI of a kind into an (empty) element of that kind.
    Private Function MaterializeAddRow(ByVal vintI As Integer) As clsVAddElem
        If vintI < 0 Or vintI >= mAddRowType.Count Then Return Nothing
        If mAddRowElem(vintI) Is Nothing Then mAddRowElem(vintI) = mAddRowType(vintI).AddElem("", "")
        Return mAddRowElem(vintI)
    End Function

    Friend Function FirstVAddElem() As clsVAddElem
        CreateAddsList(False)
        Return MaterializeAddRow(0)
    End Function

    Friend Function LastVAddElem() As clsVAddElem
        CreateAddsList(False)
        Return MaterializeAddRow(mAddRowType.Count - 1)
    End Function

    Friend Function NextVAddElem() As clsVAddElem
        Dim intI As Integer = mAddRowElem.IndexOf(mFocus.CurAddElem)
        If intI < 0 Then Return Nothing
        Return MaterializeAddRow(intI + 1)
    End Function

    Friend Function PreviousVAddElem() As clsVAddElem
        Dim intI As Integer = mAddRowElem.IndexOf(mFocus.CurAddElem)
        If intI <= 0 Then Return Nothing
        Return MaterializeAddRow(intI - 1)
    End Function

    ''' <summary>
    ''' The first media reference of the focused line (in the order of the media boxes); Nothing
    ''' if it has none.
    ''' </summary>
    Friend Function FirstVMedElem() As clsVMedElem
        Dim intBox As Integer
        Dim objLin As clsVLin

        objLin = If(mFocus.CurLin, mAddLin)
        If objLin Is Nothing Then Return Nothing
        For intBox = 0 To 4
            If objLin.mVMeds.mType(meintMTOfBox(intBox)).mintNElem > 0 Then Return objLin.mVMeds.mType(meintMTOfBox(intBox)).mElem(0)
        Next intBox
        Return Nothing
    End Function

    '=================================================================================
    'focus
    '=================================================================================

    ''' <summary>
    ''' Focuses the first line; with vblnSetControlFocus its box takes the keyboard focus and this
    ''' side becomes mFocEntry.
    ''' </summary>
    Friend Sub SetFocus(ByVal vblnSetControlFocus As Boolean)
        If mVEntry Is Nothing OrElse mVEntry.mintNVLin = 0 Then
            mFocus.Clear()
            If vblnSetControlFocus Then SetFocEntry()
            Exit Sub
        End If
        SetFocus(mVEntry.FirstVLin(), False, vblnSetControlFocus)
    End Sub

    ''' <summary>
    ''' Focuses a line (its separator box with vblnFromSep), scrolling it into view. A line of an
    ''' earlier clsVEntry of this side stands for the line at the same index.
    ''' </summary>
    Friend Sub SetFocus(ByVal vLin As clsVLin, ByVal vblnFromSep As Boolean, ByVal vblnSetControlFocus As Boolean)
        Dim intIndex As Integer

        If vLin Is Nothing Or mVEntry Is Nothing Then Exit Sub
        If vLin.ParentEntry IsNot mVEntry Then
            If vLin.IndexInEntry >= mVEntry.mintNVLin Then Exit Sub
            vLin = mVEntry.mVLin(vLin.IndexInEntry)
        End If
        mFocus.SetLin(vLin, vblnFromSep)

        intIndex = vLin.IndexInEntry
        If intIndex < mshoVokOffset Then
            VokOffset = CShort(intIndex)
        ElseIf intIndex >= mshoVokOffset + mintNVokCtl Then
            VokOffset = CShort(intIndex - mintNVokCtl + 1)
        End If

        If vblnSetControlFocus Then
            SetFocEntry()
            If vblnFromSep Then
                FocusControl(Ctl("txtVokSep_", VokRowOfLin(vLin)))
            Else
                FocusControl(Ctl("rtfVok_", VokRowOfLin(vLin)))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Focuses an addition (its separator box with vblnFromSep); its line's additions are shown.
    ''' </summary>
    Friend Sub SetFocus(ByVal vAddElem As clsVAddElem, ByVal vblnFromSep As Boolean, ByVal vblnSetControlFocus As Boolean)
        Dim objLin As clsVLin
        Dim intI As Integer

        If vAddElem Is Nothing Then Exit Sub
        objLin = vAddElem.ParentAddType.ParentAdds.ParentLin
        If objLin IsNot mAddLin Then
            mFocus.SetLin(objLin, False)
            CreateAddsList(False)
        End If
        mFocus.SetAddElem(vAddElem, objLin, vblnFromSep)
        CreateAddsList(False)

        intI = mAddRowElem.IndexOf(vAddElem)
        If intI >= 0 Then
            If intI < mshoAddOffset Then
                mshoAddOffset = CShort(intI)
            ElseIf intI >= mshoAddOffset + mintNAddCtl Then
                mshoAddOffset = CShort(intI - mintNAddCtl + 1)
            End If
        End If
        RefreshAdds()
        RefreshMeds()

        If vblnSetControlFocus Then
            SetFocEntry()
            If vblnFromSep Then
                FocusControl(Ctl("txtAddSep_", AddRowOfElem(vAddElem)))
            Else
                FocusControl(Ctl("rtfAdd_", AddRowOfElem(vAddElem)))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Focuses the media box that shows a media reference.
    ''' </summary>
    Friend Sub SetFocus(ByVal vMedElem As clsVMedElem, ByVal vblnSetControlFocus As Boolean)
        Dim objMeds As clsVMeds
        Dim intBox As Integer

        If vMedElem Is Nothing Then Exit Sub
        objMeds = vMedElem.ParentMedType.ParentMeds
        mAddLin = objMeds.ParentLin
        mshoMedLevel = CShort(MaxInt(vMedElem.IndexInType, 0))
        mintMedBox = Array.IndexOf(meintMTOfBox, vMedElem.ParentMedType.Type)
        mFocus.SetMedElem(vMedElem, objMeds, mAddLin)
        RefreshMeds()
        If vblnSetControlFocus Then
            SetFocEntry()
            intBox = mintMedBox
            FocusControl(Ctl("txtMed_", intBox))
        End If
    End Sub

    ''' <summary>
    ''' hsbAdd was moved: the additions of the line it selects are shown and the first one is
    ''' focused (the line itself if it has none).
    ''' </summary>
    Friend Sub SetFocusOfHsbAdds()
        Dim objLin As clsVLin = LinOfScrollBar("hsbAdd")
        Dim objElem As clsVAddElem

        If objLin Is Nothing Then Exit Sub
        mFocus.SetLin(objLin, False)
        objElem = FirstVAddElem()
        If objElem Is Nothing Then
            SetFocus(objLin, False, True)
        Else
            SetFocus(objElem, False, True)
        End If
    End Sub

    ''' <summary>
    ''' hsbMed was moved: the media of the line it selects are shown, the first box is focused.
    ''' </summary>
    Friend Sub SetFocusOfHsbMeds()
        Dim objLin As clsVLin = LinOfScrollBar("hsbMed")

        If objLin Is Nothing Then Exit Sub
        mAddLin = objLin
        mshoMedLevel = 0
        mintMedBox = 0
        mFocus.SetMedElem(MedElemOfBox(0), objLin.mVMeds, objLin)
        RefreshMeds()
        SetFocEntry()
        FocusControl(Ctl("txtMed_", 0))
    End Sub

    Private Function LinOfScrollBar(ByVal vstrName As String) As clsVLin
        Dim sb As ScrollBar = TryCast(Ctl(vstrName & DataStr(mintPart)), ScrollBar)

        If sb Is Nothing Or mVEntry Is Nothing Then Return Nothing
        If sb.Value < 0 Or sb.Value >= mVEntry.mintNVLin Then Return Nothing
        Return mVEntry.mVLin(sb.Value)
    End Function

    ' The media reference the media box shows, or Nothing.
    Private Function MedElemOfBox(ByVal vintBox As Integer) As clsVMedElem
        Dim objType As clsVMedType

        If mAddLin Is Nothing Or vintBox < 0 Or vintBox > 4 Then Return Nothing
        objType = mAddLin.mVMeds.mType(meintMTOfBox(vintBox))
        If mshoMedLevel < objType.mintNElem Then Return objType.mElem(mshoMedLevel)
        Return Nothing
    End Function

    '=================================================================================
    'a box takes the focus
    '=================================================================================

    Friend Sub EnterVok(ByVal rtf As RichTextBox)
        TakeForm(rtf)
        mFocus.SetLin(VLinOfVokControl(IndexOfRow(rtf)), False)
        SetFocEntry()
        ShowLinOfFocus()
    End Sub

    Friend Sub EnterVokSep(ByVal txt As TextBox)
        TakeForm(txt)
        mFocus.SetLin(VLinOfVokControl(IndexOfRow(txt)), True)
        SetFocEntry()
        ShowLinOfFocus()
    End Sub

    Friend Sub EnterAdd(ByVal rtf As RichTextBox)
        TakeForm(rtf)
        EnterAddRow(IndexOfRow(rtf), False)
    End Sub

    Friend Sub EnterAddSep(ByVal txt As TextBox)
        TakeForm(txt)
        EnterAddRow(IndexOfRow(txt), True)
    End Sub

    Private Sub EnterAddRow(ByVal vintRow As Integer, ByVal vblnSep As Boolean)
        Dim objElem As clsVAddElem

        objElem = MaterializeAddRow(mshoAddOffset + vintRow - 1)
        If objElem Is Nothing Then
            mFocus.SetAddElem(Nothing, mAddLin, vblnSep)
        Else
            mFocus.SetAddElem(objElem, mAddLin, vblnSep)
        End If
        SetFocEntry()
    End Sub

    Friend Sub EnterMed(ByVal txt As TextBox)
        TakeForm(txt)
        mintMedBox = IndexOfRow(txt)
        If mAddLin Is Nothing Then mAddLin = mFocus.CurLin
        If mAddLin Is Nothing Then
            mFocus.SetMedElem(Nothing, Nothing, Nothing)
        Else
            mFocus.SetMedElem(MedElemOfBox(mintMedBox), mAddLin.mVMeds, mAddLin)
        End If
        SetFocEntry()
    End Sub

    ' Once a line takes the focus, its additions and media are shown.
    Private Sub ShowLinOfFocus()
        If mFocus.CurLin IsNot Nothing AndAlso mFocus.CurLin IsNot mAddLin Then
            CreateAddsList(True)
            CreateMedsList(True)
        End If
    End Sub

    '=================================================================================
    'reading the boxes
    '=================================================================================

    ''' <summary>
    ''' Reads the focused rich text box into its line or addition. True if the text changed.
    ''' </summary>
    Friend Function ReadFocusedRtf() As Boolean
        Dim rtf As RichTextBox
        Dim strVoc As String
        Dim blnChanged As Boolean

        rtf = FocusedRtf()
        If rtf Is Nothing Then Return False
        strVoc = VocOfRtf(rtf)

        ' A text taken over before (by InsertVokLineCheck) counts as a change too.
        blnChanged = mblnUnsaved
        mblnUnsaved = False
        Select Case mFocus.Type
            Case clsCurFocus.menuType.Vok
                If VocShown(mFocus.CurLin.mstrText) <> strVoc Then
                    mFocus.CurLin.mstrText = strVoc
                    blnChanged = True
                End If
            Case clsCurFocus.menuType.Add
                If VocShown(mFocus.CurAddElem.mstrText) <> strVoc Then
                    mFocus.CurAddElem.mstrText = strVoc
                    blnChanged = True
                End If
        End Select
        Return blnChanged
    End Function

    ' The voc format that a box showing vstrVoc gives back unchanged: it starts in the main style.
    Private Function VocShown(ByVal vstrVoc As String) As String
        mRTF.FromVocFormat(vstrVoc, gVF.PreStyOfLang(mintPart, True), True, False, gVF.Stys)
        Return mRTF.ToVocFormat(gVF.Stys, True)
    End Function

    ' The text of a rich text box in voc format, with its gaps and sort marks.
    Private Function VocOfRtf(ByVal rtf As RichTextBox) As String
        mRTF.FromControl(rtf, gVF.Stys)
        Return mRTF.ToVocFormat(gVF.Stys, True)
    End Function

    ''' <summary>
    ''' Reads media box vintBox into the media of the shown line: a file name replaces the one
    ''' shown, an emptied box removes it, a name in an empty box is added.
    ''' </summary>
    Friend Sub ReadFocusedTxtMed(ByVal txt As TextBox, ByVal vintBox As Integer)
        Dim objType As clsVMedType
        Dim strText As String

        If mAddLin Is Nothing Or vintBox < 0 Or vintBox > 4 Then Exit Sub
        objType = mAddLin.mVMeds.mType(meintMTOfBox(vintBox))
        strText = Trim(txt.Text)
        If mshoMedLevel < objType.mintNElem Then
            If strText = "" Then
                objType.RemoveElem(mshoMedLevel)
            Else
                objType.mElem(mshoMedLevel).mstrText = strText
            End If
        ElseIf strText <> "" Then
            objType.AddElem(strText)
        End If
        mintMedBox = vintBox
        mFocus.SetMedElem(MedElemOfBox(vintBox), mAddLin.mVMeds, mAddLin)
    End Sub

    ''' <summary>
    ''' In input mode: once text is typed into the input line at the end of the word or the
    ''' sentence block, a new input line is added after it.
    ''' </summary>
    Friend Sub InsertVokLineCheck(ByVal rtf As RichTextBox)
        Dim objLin As clsVLin
        Dim intIndex As Integer

        If mVEntry Is Nothing OrElse Not mVEntry.mblnBlankLines Then Exit Sub
        If mFocus.Type <> clsCurFocus.menuType.Vok Or rtf.TextLength = 0 Then Exit Sub
        objLin = mFocus.CurLin
        If objLin Is Nothing Then Exit Sub

        intIndex = objLin.IndexInEntry
        If objLin.IsWrd And intIndex = mVEntry.mintNWrd - 1 Then
            mVEntry.InsertVLin(mVEntry.mintNWrd, False)
        ElseIf objLin.IsPhr And intIndex = mVEntry.mintNVLin - 1 Then
            mVEntry.InsertVLin(mVEntry.mintNVLin, True)
        Else
            Exit Sub
        End If
        ' The typed text is taken into its line before the rows are filled again; the next read
        ' still reports it as a change, so that it is saved.
        If ReadFocusedRtf() Then mblnUnsaved = True
        RefreshVok()
    End Sub

    ''' <summary>
    ''' In input mode: once text is typed into the input row of a kind of additions, a new input
    ''' row is added after it.
    ''' </summary>
    Friend Sub InsertAddLineCheck(ByVal rtf As RichTextBox)
        Dim intI As Integer

        If mVEntry Is Nothing OrElse Not mVEntry.mblnBlankLines Then Exit Sub
        If mFocus.Type <> clsCurFocus.menuType.Add Or rtf.TextLength = 0 Then Exit Sub
        If mFocus.CurAddElem Is Nothing Then Exit Sub
        If mFocus.CurAddElem.IndexInType <> mFocus.CurAddElem.ParentAddType.mintNElem - 1 Then Exit Sub
        ' Nothing to do if the kind takes no further element or its input row is there already.
        intI = mAddRowElem.IndexOf(mFocus.CurAddElem)
        If Not NeedsInputRowAfterTyping(mFocus.CurAddElem.ParentAddType.meintType) Then Exit Sub
        If intI >= 0 AndAlso intI + 1 < mAddRowElem.Count AndAlso mAddRowElem(intI + 1) Is Nothing AndAlso mAddRowType(intI + 1) Is mFocus.CurAddElem.ParentAddType Then Exit Sub

        If ReadFocusedRtf() Then mblnUnsaved = True
        CreateAddsList(False)
        RefreshAdds()
    End Sub

    '=================================================================================
    'changing the entry
    '=================================================================================

    ''' <summary>Inserts an empty word (or sentence) line at index vintIndex of the entry.</summary>
    Friend Sub InsertVokLine(ByVal vblnIsPhr As Boolean, ByVal vintIndex As Integer)
        If mVEntry Is Nothing Then Exit Sub
        mVEntry.InsertVLin(vintIndex, vblnIsPhr)
        RefreshVok()
    End Sub

    ''' <summary>Inserts an empty addition of a kind at index vintIndex of that kind.</summary>
    Friend Sub InsertAddLine(ByVal vAddType As clsVAddType, ByVal vintIndex As Integer)
        If vAddType Is Nothing Then Exit Sub
        vAddType.InsertElem(vintIndex, "", "")
        CreateAddsList(True)
    End Sub

    Friend Sub DeleteVokLine(ByVal vLin As clsVLin, ByVal vblnRefresh As Boolean)
        Dim intIndex As Integer

        If vLin Is Nothing Or mVEntry Is Nothing Then Exit Sub
        intIndex = vLin.IndexInEntry
        mVEntry.RemoveVLin(intIndex)
        If mAddLin Is vLin Then mAddLin = Nothing
        ' The line now at the same index (else the last one) keeps the focus.
        If mVEntry.mintNVLin = 0 Then
            mFocus.Clear()
        Else
            mFocus.SetLin(mVEntry.mVLin(MinInt(intIndex, mVEntry.mintNVLin - 1)), False)
        End If
        If mshoVokOffset > 0 And mshoVokOffset + mintNVokCtl > mVEntry.mintNVLin Then mshoVokOffset = CShort(MaxInt(mVEntry.mintNVLin - mintNVokCtl, 0))
        If vblnRefresh Then RefreshVok()
    End Sub

    Friend Sub DeleteAddElem(ByVal vAddElem As clsVAddElem, ByVal vblnRefresh As Boolean)
        Dim objType As clsVAddType
        Dim intI As Integer

        If vAddElem Is Nothing Then Exit Sub
        objType = vAddElem.ParentAddType
        intI = vAddElem.IndexInType
        objType.RemoveElem(intI)
        ' The next element of the kind (else the line) keeps the focus.
        If intI < objType.mintNElem Then
            mFocus.SetAddElem(objType.mElem(intI), mAddLin, False)
        Else
            mFocus.SetLin(mAddLin, False)
        End If
        If vblnRefresh Then CreateAddsList(True)
    End Sub

    '=================================================================================
    'editing the text of the focused box
    '=================================================================================

    ''' <summary>Gives the selection of the focused rich text box the style vintSty.</summary>
    Friend Sub SetStyleToSelection(ByVal vintSty As Integer)
        Dim rtf As RichTextBox = FocusedRtf()

        If rtf Is Nothing Or vintSty < 0 Then Exit Sub
        clsRTF.SetRTFToStyle(rtf, gVF.Stys, vintSty, gVF.MainCS(mintPart), msngDisplaySizeFac, 0, gColors, False, 0, clsRTF.menuMeta.None)
    End Sub

    ''' <summary>
    ''' Replaces the selection of the focused box by a character, in a rich text box in the
    ''' style vintSty.
    ''' </summary>
    Friend Sub ReplaceSelectedText(ByVal vchrChar As Char, ByVal vintSty As Integer)
        Dim rtf As RichTextBox = FocusedRtf()
        Dim txt As TextBox

        If rtf Is Nothing Then
            txt = FocusedTxt
            If txt IsNot Nothing Then txt.SelectedText = vchrChar
            Exit Sub
        End If
        mRTF.FromVocFormat("[sty " & gVF.Stys.mSty(vintSty).mstrShortcut & "]" & vchrChar, gVF.PreStyOfLang(mintPart, True), True, False, gVF.Stys)
        mRTF.ToControl(clsSpecialChar.mrtfTemp, 0, 0, "", gVF.Stys, gVF.MainCS(mintPart), gColors, False)
        rtf.SelectedRtf = clsSpecialChar.mrtfTemp.Rtf
    End Sub

    ''' <summary>
    ''' Makes the selected text of the focused line a gap ([gap]x[/gap]).
    ''' </summary>
    Friend Sub CreateGap(ByVal vintSty As Integer)
        WrapSelection("[gap]", "[/gap]")
    End Sub

    ''' <summary>
    ''' Makes the selected text of the focused line its sort mark ([srt]x[/srt]): the entry is
    ''' sorted by the text that follows.
    ''' </summary>
    Friend Sub ReplaceSelectedTextBySort(ByVal vintSty As Integer)
        WrapSelection("[srt]", "[/srt]")
    End Sub

    ''' <summary>
    ''' Removes the gap that holds the cursor of the focused line (its text stays).
    ''' </summary>
    Friend Sub RemoveGap(ByVal vintSty As Integer)
        Dim rtf As RichTextBox = FocusedRtf()
        Dim strVoc As String
        Dim intPos, intOpen, intClose, intOpenEnd As Integer

        If rtf Is Nothing OrElse mFocus.Type <> clsCurFocus.menuType.Vok Then Exit Sub
        strVoc = VocOfRtf(rtf)
        intPos = VocPosOfPlainPos(strVoc, rtf.SelectionStart)
        intOpen = strVoc.LastIndexOf("[gap", MaxInt(intPos - 1, 0), StringComparison.Ordinal)
        If intPos = 0 Then intOpen = -1
        If intOpen >= 0 Then
            intClose = strVoc.IndexOf("[/gap]", intOpen, StringComparison.Ordinal)
            ' The cursor must lie between the opening and the closing tag.
            If intClose < 0 OrElse intClose < intPos - 1 Then intOpen = -1
        End If
        If intOpen < 0 Then
            clsAudio.PlayErrorSound()
            Exit Sub
        End If
        intOpenEnd = strVoc.IndexOf("]", intOpen, StringComparison.Ordinal) + 1
        ' Only the box changes; reading it (RtfVokKeyPressOrUp) takes the change into the line.
        ShowVocFormat(rtf, strVoc.Substring(0, intOpen) & strVoc.Substring(intOpenEnd, intClose - intOpenEnd) & strVoc.Substring(intClose + "[/gap]".Length))
    End Sub

    ' Encloses the selection of the focused line's box in two tags.
    Private Sub WrapSelection(ByVal vstrOpen As String, ByVal vstrClose As String)
        Dim rtf As RichTextBox = FocusedRtf()
        Dim strVoc As String
        Dim intFrom, intTo As Integer

        If rtf Is Nothing OrElse mFocus.Type <> clsCurFocus.menuType.Vok Then Exit Sub
        If rtf.SelectionLength = 0 Then
            clsAudio.PlayErrorSound()
            Exit Sub
        End If
        strVoc = VocOfRtf(rtf)
        intFrom = VocPosOfPlainPos(strVoc, rtf.SelectionStart)
        intTo = VocPosOfPlainPos(strVoc, rtf.SelectionStart + rtf.SelectionLength)
        ' Only the box changes; reading it (RtfVokKeyPressOrUp) takes the change into the line.
        ShowVocFormat(rtf, strVoc.Substring(0, intFrom) & vstrOpen & strVoc.Substring(intFrom, intTo - intFrom) & vstrClose & strVoc.Substring(intTo))
    End Sub

    ''' <summary>
    ''' The index in voc format text of the character at position vintPos of the rich text box
    ''' that shows it: style tags take no place there, gap and sort tags one mark character, any
    ''' other token its character. After the last character: the length of the text.
    ''' </summary>
    Friend Shared Function VocPosOfPlainPos(ByVal vstrVoc As String, ByVal vintPos As Integer) As Integer
        Dim intPos As Integer = 1
        Dim intStart As Integer
        Dim intN As Integer = 0
        Dim strToken As String

        Do While intPos <= Len(vstrVoc)
            intStart = intPos
            strToken = clsRTF.NextToken(vstrVoc, intPos)
            If strToken.StartsWith("[gap") Or strToken = "[/gap]" Or strToken = "[srt]" Or strToken = "[/srt]" Or clsRTF.CharOfToken(strToken) <> "" Then
                If intN = vintPos Then Return intStart - 1
                intN += 1
            End If
        Loop
        Return Len(vstrVoc)
    End Function

    '=================================================================================
    'helpers
    '=================================================================================

    ' Row (1-based) of the line rows that shows vLin; 0 if it is not shown.
    Private Function VokRowOfLin(ByVal vLin As clsVLin) As Integer
        Dim intRow As Integer

        If vLin Is Nothing Then Return 0
        intRow = vLin.IndexInEntry - mshoVokOffset + 1
        If intRow < 1 Or intRow > mintNVokCtl Then Return 0
        Return intRow
    End Function

    ' Row (1-based) of the addition rows that shows vElem; 0 if it is not shown.
    Private Function AddRowOfElem(ByVal vElem As clsVAddElem) As Integer
        Dim intRow As Integer

        If vElem Is Nothing Then Return 0
        intRow = mAddRowElem.IndexOf(vElem) - mshoAddOffset + 1
        If intRow < 1 Or intRow > mintNAddCtl Then Return 0
        Return intRow
    End Function

    Private Sub SetFocEntry()
        mFocEntry = Me
        mintFocPart = mintPart
    End Sub

    Private Sub FocusControl(ByVal vctl As Control)
        If vctl IsNot Nothing Then SecureSetFocus(vctl)
    End Sub

    ' The row number at the end of a box's name: "rtfVok_1_3" gives 3.
    Private Shared Function IndexOfRow(ByVal vctl As Control) As Integer
        Return CInt(Val(Mid(vctl.Name, InStrRev(vctl.Name, "_") + 1)))
    End Function

    Private Sub TakeForm(ByVal vctl As Control)
        Dim frm As frmDBEdit = TryCast(vctl.FindForm(), frmDBEdit)
        If frm IsNot Nothing Then mfrm = frm
    End Sub

    ' The editor whose boxes this side fills.
    Private Function FormOf() As frmDBEdit
        If mfrm IsNot Nothing AndAlso Not mfrm.IsDisposed Then Return mfrm
        mfrm = Nothing
        For Each frm As Form In Application.OpenForms
            If TypeOf frm Is frmDBEdit Then mfrm = CType(frm, frmDBEdit)
        Next
        Return mfrm
    End Function

    ' A box of this side: the prefix followed by the part and the row ("rtfVok_" gives
    ' "rtfVok_1_3"), or a name as it is.
    Private Function Ctl(ByVal vstrPrefix As String, ByVal vintRow As Integer) As Control
        Return Ctl(vstrPrefix & DataStr(mintPart) & "_" & DataStr(vintRow))
    End Function

    Private Function Ctl(ByVal vstrName As String) As Control
        Dim frm As frmDBEdit = FormOf()
        Dim ctls() As Control

        If frm Is Nothing Then Return Nothing
        ctls = frm.Controls.Find(vstrName, True)
        If ctls.Length = 0 Then Return Nothing
        Return ctls(0)
    End Function

End Class
