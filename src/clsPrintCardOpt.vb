''' <summary>
''' Settings of the card print (frmPrintCard) and the drawing of the card sheets: the sketch in
''' frmPrintCard, the pages of frmPreview and the pages printed by frmPrintCardInfo.
''' A sheet is a grid of XDiv x YDiv cards; the back side mirrors the columns, so that front and
''' back of a card meet when the sheet is turned over its long side.
''' </summary>
Friend Class clsPrintCardOpt

    'assumed unprintable margin of a printer in 1/100 inch, for the sketch and the preview
    Friend Const mintASSUMED_MARGIN As Integer = 20
    'A4 in 1/100 inch (portrait)
    Friend Const mintPAGE_WIDTH As Integer = 827
    Friend Const mintPAGE_HEIGHT As Integer = 1169

    Friend mstrFileDescription As String = ""
    Friend blnLandscape As Boolean
    Friend mintXDiv As Integer
    Friend mintYDiv As Integer
    'inner border of a card in percent of its width / height
    Friend mintXBorder As Integer
    Friend mintYBorder As Integer
    Friend mblnOnlyPrintable As Boolean
    'the bottom row stays blank (only if the whole sheet is used)
    Friend blnEmptyLine As Boolean
    Friend mblnLeaveBlank As Boolean
    Friend mblnUpsideDown As Boolean
    'font size range in points
    Friend msngExpMin As Single
    Friend msngExpMax As Single
    '0 left, 1 right, 2 centred / 0 top, 1 bottom, 2 centred
    Friend mintXAlign As Integer
    Friend mintYAlign As Integer
    'per side (0 front, 1 back): content 0 language 1, 1 language 2, 2 empty
    Friend mintCont(1) As Integer
    'per side: lines 0 cut lines, 1 dashed, 2 dotted, 3 none
    Friend mintLine(1) As Integer
    Friend mOutSimple(1) As clsOutSimpleOpt
    Friend mintVocsPerPage As Integer

    Friend Sub New()
        mOutSimple(0) = New clsOutSimpleOpt
        mOutSimple(1) = New clsOutSimpleOpt
        SetPrefs()
    End Sub

    Friend Sub SetPrefs()
        blnLandscape = False
        mintXDiv = 2
        mintYDiv = 4
        mintXBorder = 10
        mintYBorder = 10
        mblnOnlyPrintable = True
        mblnLeaveBlank = False
        mblnUpsideDown = False
        msngExpMin = frmPrintCard.msngPREF_EXP_MIN
        msngExpMax = frmPrintCard.msngPREF_EXP_MAX
        mintXAlign = 2
        mintYAlign = 2
        mintCont(0) = 0
        mintCont(1) = 1
        mintLine(0) = 3
        mintLine(1) = 1
        mOutSimple(0).SetPrefs(clsOutSimpleOpt.menuType.PrintCard)
        mOutSimple(1).SetPrefs(clsOutSimpleOpt.menuType.PrintCard)
        CalcVocsPerPage()
    End Sub

    Private Sub CalcVocsPerPage()
        blnEmptyLine = mblnLeaveBlank And Not mblnOnlyPrintable
        mintVocsPerPage = mintXDiv * (mintYDiv - IIfInt(blnEmptyLine, 1, 0))
    End Sub

    ''' <summary>
    ''' Number of sheets for vintNVoc cards (0 for none).
    ''' </summary>
    Friend Function SheetCount(ByVal vintNVoc As Integer) As Integer
        If mintVocsPerPage <= 0 Then Return 0
        Return (vintNVoc + mintVocsPerPage - 1) \ mintVocsPerPage
    End Function

    Friend Sub GetFromFrm(ByVal frm As frmPrintCard)
        With frm
            mintXDiv = CInt(.nudXDiv.Value)
            mintYDiv = CInt(.nudYDiv.Value)
            mintXBorder = CInt(.nudXBorder.Value)
            mintYBorder = CInt(.nudYBorder.Value)
            mblnOnlyPrintable = BlnOfChk(.chkOnlyPrintable)
            mblnLeaveBlank = BlnOfChk(.chkLeaveBlank)
            mblnUpsideDown = BlnOfChk(.chkUpsideDown)
            msngExpMin = CultSng(Trim(.dudExpMin.Text), msngExpMin)
            msngExpMax = CultSng(Trim(.dudExpMax.Text), msngExpMax)
            mintXAlign = .cboXAlign.SelectedIndex
            mintYAlign = .cboYAlign.SelectedIndex
            mintCont(0) = .cboFrontCont.SelectedIndex
            mintCont(1) = .cboBackCont.SelectedIndex
            mintLine(0) = .cboFrontLine.SelectedIndex
            mintLine(1) = .cboBackLine.SelectedIndex
            .SetOrientation()
        End With
        If gfrmOutputFrame IsNot Nothing Then mstrFileDescription = gfrmOutputFrame.txtSettingsDescription.Text
        CalcVocsPerPage()
    End Sub

    Friend Sub SetToFrm(ByVal frm As frmPrintCard)
        Dim blnNoRefresh As Boolean = frm.mblnNoRefresh
        ' Each control change would read all controls back into this object half-way.
        frm.mblnNoRefresh = True
        With frm
            SetNud(.nudXDiv, mintXDiv)
            SetNud(.nudYDiv, mintYDiv)
            SetNud(.nudXBorder, mintXBorder)
            SetNud(.nudYBorder, mintYBorder)
            SetChk(.chkOnlyPrintable, mblnOnlyPrintable)
            SetChk(.chkLeaveBlank, mblnLeaveBlank)
            SetChk(.chkUpsideDown, mblnUpsideDown)
            SetDud(.dudExpMin, msngExpMin)
            SetDud(.dudExpMax, msngExpMax)
            SetCbo(.cboXAlign, mintXAlign)
            SetCbo(.cboYAlign, mintYAlign)
            If .cboFrontCont.Items.Count > 2 Then
                SetCbo(.cboFrontCont, mintCont(0))
                SetCbo(.cboBackCont, mintCont(1))
            End If
            SetCbo(.cboFrontLine, mintLine(0))
            SetCbo(.cboBackLine, mintLine(1))
            .lblOutSimple.Item(0).Text = mOutSimple(0).Caption
            .lblOutSimple.Item(1).Text = mOutSimple(1).Caption
            .SetOrientation()
        End With
        frm.mblnNoRefresh = blnNoRefresh
        CalcVocsPerPage()
    End Sub

    Private Shared Sub SetNud(ByVal nud As NumericUpDown, ByVal vintValue As Integer)
        nud.Value = Math.Min(Math.Max(CDec(vintValue), nud.Minimum), nud.Maximum)
    End Sub

    ''' <summary>
    ''' Selects the font size in the list, or writes it if the list lacks it.
    ''' </summary>
    Private Shared Sub SetDud(ByVal dud As DomainUpDown, ByVal vsngSize As Single)
        For i As Integer = 0 To dud.Items.Count - 1
            If CultSng(Trim(CStr(dud.Items(i))), 0) = vsngSize Then
                dud.SelectedIndex = i
                Exit Sub
            End If
        Next
        dud.Text = CultStr(vsngSize)
    End Sub

    Friend Function LoadVT3(ByVal vstrPathFile As String) As Integer
        Dim objFile As clsOptFile
        Try
            objFile = clsOptFile.Load(vstrPathFile)
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.High, exc, vstrPathFile, "")
            Return -1
        End Try
        SetPrefs()
        With objFile
            mstrFileDescription = .Str("Description", "")
            blnLandscape = .Bln("Landscape", blnLandscape)
            mintXDiv = .Int("XDiv", mintXDiv)
            mintYDiv = .Int("YDiv", mintYDiv)
            mintXBorder = .Int("XBorder", mintXBorder)
            mintYBorder = .Int("YBorder", mintYBorder)
            mblnOnlyPrintable = .Bln("OnlyPrintable", mblnOnlyPrintable)
            mblnLeaveBlank = .Bln("LeaveBlank", mblnLeaveBlank)
            mblnUpsideDown = .Bln("UpsideDown", mblnUpsideDown)
            msngExpMin = .Sng("ExpMin", msngExpMin)
            msngExpMax = .Sng("ExpMax", msngExpMax)
            mintXAlign = .Int("XAlign", mintXAlign)
            mintYAlign = .Int("YAlign", mintYAlign)
            For i As Integer = 0 To 1
                mintCont(i) = .Int("Cont" & i, mintCont(i))
                mintLine(i) = .Int("Line" & i, mintLine(i))
                mOutSimple(i).GetFromFile(objFile, "Out" & i)
            Next
        End With
        CalcVocsPerPage()
        Return 0
    End Function

    Friend Function SaveVT3(ByVal vstrPathFile As String) As Integer
        Dim objFile As New clsOptFile
        With objFile
            .SetStr("Description", mstrFileDescription)
            .SetBln("Landscape", blnLandscape)
            .SetInt("XDiv", mintXDiv)
            .SetInt("YDiv", mintYDiv)
            .SetInt("XBorder", mintXBorder)
            .SetInt("YBorder", mintYBorder)
            .SetBln("OnlyPrintable", mblnOnlyPrintable)
            .SetBln("LeaveBlank", mblnLeaveBlank)
            .SetBln("UpsideDown", mblnUpsideDown)
            .SetSng("ExpMin", msngExpMin)
            .SetSng("ExpMax", msngExpMax)
            .SetInt("XAlign", mintXAlign)
            .SetInt("YAlign", mintYAlign)
            For i As Integer = 0 To 1
                .SetInt("Cont" & i, mintCont(i))
                .SetInt("Line" & i, mintLine(i))
                mOutSimple(i).SetToFile(objFile, "Out" & i)
            Next
        End With
        Return objFile.Save(vstrPathFile)
    End Function

    ''' <summary>
    ''' Page size in 1/100 inch as the orientation turns it.
    ''' </summary>
    Friend Function PageSize() As Size
        If blnLandscape Then Return New Size(mintPAGE_HEIGHT, mintPAGE_WIDTH)
        Return New Size(mintPAGE_WIDTH, mintPAGE_HEIGHT)
    End Function

    ''' <summary>
    ''' The sketch of a sheet in frmPrintCard's picPage: the page scaled to vintWidth x vintHeight,
    ''' the grid and the number of each card (mirrored on the back).
    ''' </summary>
    Friend Sub PaintDraft(ByVal sender As Object, ByVal e As PaintEventArgs, ByVal vblnFront As Boolean, ByVal vintWidth As Integer, ByVal vintHeight As Integer, ByVal vblnDraft As Boolean)
        Try
            Dim g As Graphics = e.Graphics
            Dim sngScale As Single = Math.Min((vintWidth - 1) / CSng(PageSize.Width), (vintHeight - 1) / CSng(PageSize.Height))
            g.Clear(Color.White)
            g.ScaleTransform(sngScale, sngScale)
            Dim rctPage As New RectangleF(0, 0, PageSize.Width, PageSize.Height)
            Dim rctPrintable As RectangleF = rctPage
            rctPrintable.Inflate(-mintASSUMED_MARGIN, -mintASSUMED_MARGIN)
            PaintSheet(g, rctPage, rctPrintable, vblnFront, Nothing, 0, vblnDraft)
            g.ResetTransform()
            g.DrawRectangle(Pens.Black, 0, 0, CSng(PageSize.Width * sngScale), CSng(PageSize.Height * sngScale))
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.Medium, exc, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Draws one side of sheet vintSheet (0-based) with the cards of vSelection. vrctPage is the
    ''' whole sheet and vrctPrintable its printable part, both in 1/100 inch in g's units. In a
    ''' draft (vSelection Nothing) each card shows its number instead of its entry.
    ''' </summary>
    Friend Sub PaintSheet(ByVal g As Graphics, ByVal vrctPage As RectangleF, ByVal vrctPrintable As RectangleF, ByVal vblnFront As Boolean, ByVal vSelection As clsSelection, ByVal vintSheet As Integer, ByVal vblnDraft As Boolean)
        Dim intSide As Integer = IIfInt(vblnFront, 0, 1)
        Dim rctArea As RectangleF = If(mblnOnlyPrintable, vrctPrintable, vrctPage)
        Dim intRows As Integer = mintYDiv - IIfInt(blnEmptyLine, 1, 0)
        Dim sngCellW As Single = rctArea.Width / mintXDiv
        Dim sngCellH As Single = rctArea.Height / mintYDiv
        Dim vp As clsVP = Nothing
        Dim state As Drawing2D.GraphicsState = g.Save()

        If Not vblnFront And mblnUpsideDown Then
            ' The whole back side turned by 180 degrees around the sheet's centre.
            g.TranslateTransform(vrctPage.Left + vrctPage.Right, vrctPage.Top + vrctPage.Bottom)
            g.RotateTransform(180)
        End If

        If mintLine(intSide) >= 0 And mintLine(intSide) < 3 Then
            Using pen As New Pen(Color.Black, If(vblnDraft, 2.0!, 1.0!))
                Select Case mintLine(intSide)
                    Case 1 : pen.DashStyle = Drawing2D.DashStyle.Dash
                    Case 2 : pen.DashStyle = Drawing2D.DashStyle.Dot
                End Select
                For intCol As Integer = 0 To mintXDiv
                    g.DrawLine(pen, rctArea.Left + intCol * sngCellW, rctArea.Top, rctArea.Left + intCol * sngCellW, rctArea.Top + intRows * sngCellH)
                Next
                For intRow As Integer = 0 To intRows
                    g.DrawLine(pen, rctArea.Left, rctArea.Top + intRow * sngCellH, rctArea.Right, rctArea.Top + intRow * sngCellH)
                Next
            End Using
        End If

        If blnEmptyLine And vblnDraft Then
            Using brs As New SolidBrush(Color.Gainsboro)
                g.FillRectangle(brs, rctArea.Left, rctArea.Top + intRows * sngCellH, rctArea.Width, sngCellH)
            End Using
        End If

        If Not vblnDraft And mintCont(intSide) >= 0 And mintCont(intSide) < 2 Then
            vp = New clsVP
            vp.Initialize(gVF, gUnitOpt, gOptionsOpt, gColors, gSpellWrong, gUser, clsPicStyle.menuType.Unknown)
        End If

        Using sf As New StringFormat
            sf.Alignment = AlignOf(mintXAlign)
            sf.LineAlignment = AlignOf(mintYAlign)
            For intCard As Integer = 0 To mintVocsPerPage - 1
                Dim intCol As Integer = intCard Mod mintXDiv
                Dim intRow As Integer = intCard \ mintXDiv
                If Not vblnFront Then intCol = mintXDiv - 1 - intCol
                Dim rctCard As New RectangleF(rctArea.Left + intCol * sngCellW, rctArea.Top + intRow * sngCellH, sngCellW, sngCellH)
                rctCard.Inflate(-sngCellW * mintXBorder / 200.0!, -sngCellH * mintYBorder / 200.0!)
                Dim strText As String = ""
                If vblnDraft Then
                    strText = CultStr(intCard + 1)
                ElseIf vp IsNot Nothing Then
                    Dim intIndex As Integer = vintSheet * mintVocsPerPage + intCard + 1
                    If intIndex > vSelection.Count Then Exit For
                    strText = CardText(vp, vSelection.mintVocID(intIndex), mintCont(intSide) + 1, mOutSimple(intSide))
                End If
                If strText <> "" Then
                    If vblnDraft Then
                        Using fnt As New Font(FontFamily.GenericSansSerif, Math.Min(sngCellH, sngCellW) / 3, FontStyle.Regular, GraphicsUnit.Pixel)
                            g.DrawString(strText, fnt, Brushes.Gray, rctCard, sf)
                        End Using
                    Else
                        Using fnt As Font = FittingFont(g, strText, rctCard)
                            g.DrawString(strText, fnt, Brushes.Black, rctCard, sf)
                        End Using
                    End If
                End If
            Next
        End Using

        g.Restore(state)
    End Sub

    Private Shared Function AlignOf(ByVal vintAlign As Integer) As StringAlignment
        Select Case vintAlign
            Case 0 : Return StringAlignment.Near
            Case 1 : Return StringAlignment.Far
            Case Else : Return StringAlignment.Center
        End Select
    End Function

    ''' <summary>
    ''' The largest font between msngExpMin and msngExpMax (half-point steps) in which the text fits
    ''' the card; the smallest if none fits.
    ''' </summary>
    Private Function FittingFont(ByVal g As Graphics, ByVal vstrText As String, ByVal vrctCard As RectangleF) As Font
        Dim sngMin As Single = Math.Max(Math.Min(msngExpMin, msngExpMax), 1)
        Dim sngSize As Single = Math.Max(msngExpMax, sngMin)
        Do
            Dim fnt As New Font(FontFamily.GenericSansSerif, sngSize, FontStyle.Regular, GraphicsUnit.Point)
            Dim szf As SizeF = g.MeasureString(vstrText, fnt, CInt(Math.Max(vrctCard.Width, 1)))
            If (szf.Width <= vrctCard.Width And szf.Height <= vrctCard.Height) Or sngSize - 0.5! < sngMin Then Return fnt
            fnt.Dispose()
            sngSize -= 0.5!
        Loop
    End Function

    ''' <summary>
    ''' The text of one card: the entry's language vintLang composed by the view engine in the
    ''' parts chosen in vOut; each paragraph on a line of its own.
    ''' </summary>
    Friend Shared Function CardText(ByVal vp As clsVP, ByVal vintVocID As Integer, ByVal vintLang As Integer, ByVal vOut As clsOutSimpleOpt) As String
        Dim drow As DataRow = gVF.mdtabVoc.Rows.Find(vintVocID)
        If drow Is Nothing Then Return ""
        vp.VEntry = New clsVEntry(vintLang, ObjStr(drow(gVF.mstrCOL_STR_ENT(vintLang)), "", ""), True, True, True, True, gVF, 3, False, "")
        vp.FillIns = New clsFillIns
        vp.Compose(genuCT.Irrelevant, vOut.ComposeFormat, clsVP.menuGapWizard.DontUse, 0, clsAbf.menuCont.Translation, False)
        Dim sb As New Text.StringBuilder
        Dim intPar As Integer = -1
        For i As Integer = 1 To vp.mintNPrePrin
            Dim pp As clsPrePrin = vp.mPrePrin(i)
            If intPar >= 0 And pp.mintPar <> intPar Then sb.Append(vbCrLf)
            intPar = pp.mintPar
            sb.Append(pp.mstrText)
        Next
        Return sb.ToString
    End Function

End Class
