''' <summary>
''' The chapter tree ("Inhaltsverzeichnis") of frmFilter and frmTutUnit, drawn in a PictureBox with
''' a VScrollBar. Its levels are the category fields chosen in clsChapDirCbos
''' (gVFUserOpt.mstrSetChapDir, e.g. "[Kapitel][Lektion]"), optionally below a level of tutor boxes.
''' Each leaf holds the IDs of its entries that pass the value, age and lesson ranges. A click on
''' the book symbol opens or closes a chapter, a click on its line selects or deselects it with all
''' its subchapters; Apply gives the entries of the selected chapters.
''' The tree state is kept as strings (strOpen, strSelect, strVisib) in the user options.
''' </summary>
Friend Class clsChapDirs

    Friend Enum menuDirType
        ChapDir = 0
    End Enum

    ''' <summary>
    ''' One line of the tree.
    ''' </summary>
    Private Class clsNode
        Friend mstrCaption As String
        Friend mstrKey As String
        Friend mintLevel As Integer
        Friend mParent As clsNode
        Friend mChildren As New List(Of clsNode)
        Friend mintVocIDs As New List(Of Integer)
        Friend mblnOpen As Boolean
        Friend mblnSel As Boolean
        Friend mintTop As Integer
        Friend mintHeight As Integer

        Friend ReadOnly Property HasChildren() As Boolean
            Get
                Return mChildren.Count > 0
            End Get
        End Property

        Friend Function CountAll() As Integer
            Dim intN As Integer = mintVocIDs.Count
            For Each objC As clsNode In mChildren
                intN += objC.CountAll()
            Next objC
            Return intN
        End Function

        Friend Function CountSel() As Integer
            If Not HasChildren Then Return IIf(mblnSel, mintVocIDs.Count, 0)
            Dim intN As Integer = 0
            For Each objC As clsNode In mChildren
                intN += objC.CountSel()
            Next objC
            Return intN
        End Function

        ''' <summary>
        ''' A chapter with subchapters counts as selected when all of them are.
        ''' </summary>
        Friend Function IsSelected() As Boolean
            If Not HasChildren Then Return mblnSel
            For Each objC As clsNode In mChildren
                If Not objC.IsSelected() Then Return False
            Next objC
            Return True
        End Function

        Friend Function IsPartSelected() As Boolean
            If Not HasChildren Then Return mblnSel
            For Each objC As clsNode In mChildren
                If objC.IsPartSelected() Then Return True
            Next objC
            Return False
        End Function

        Friend Sub SetSel(ByVal vblnSel As Boolean)
            mblnSel = vblnSel
            For Each objC As clsNode In mChildren
                objC.SetSel(vblnSel)
            Next objC
        End Sub
    End Class

    Private Const mstrSEP_ITEM As String = "¦"
    Private Const mstrSEP_PATH As String = "¶"
    Private Const mintINDENT_PX As Integer = 18
    Private Const mintSYMBOL_PX As Integer = 14

    Private meintDirType As menuDirType
    Private mpic As PictureBox
    Private mvsb As VScrollBar

    Private mRoot As clsNode
    Private mLines As New List(Of clsNode)
    Private mobjSelHidden As New List(Of String)     ' selected chapters that a filter hides
    Private mintTotalHeight As Integer
    Private mintHoverLine As Integer = -1
    Private mblnShowId As Boolean
    Private mintCount As Integer

    Friend blnMade As Boolean
    Friend blnVisible As Boolean
    Friend blnShowChapDirRunning As Boolean
    Friend blnAllowMouseButton As Boolean

    Friend Sub New(ByVal veintDirType As menuDirType, ByVal vpic As PictureBox, ByVal vvsb As VScrollBar)
        meintDirType = veintDirType
        mpic = vpic
        mvsb = vvsb
        Clear()
    End Sub

    Friend Sub Clear()
        mRoot = New clsNode
        mRoot.mintLevel = -1
        mRoot.mblnOpen = True
        mRoot.mstrKey = ""
        mLines.Clear()
        mobjSelHidden.Clear()
        mintTotalHeight = 0
        mintHoverLine = -1
        mintCount = 0
        blnMade = False
        blnVisible = False
    End Sub

    ''' <summary>
    ''' Builds the tree from the file. Only entries whose value lies in vintValFrom..vintValTo,
    ''' whose age (days since last learned; never learned counts as oldest) lies in
    ''' vintAgeFrom..vintAgeTo (9999 and more: no upper bound) and whose lesson count lies in
    ''' vintUnitsFrom..vintUnitsTo are taken. With vblnOnlyFiltered only entries with a set filter
    ''' byte are taken, and they start selected. vblnByTutBox adds a first level of tutor boxes,
    ''' vblnByChap the category levels of vVFUserOpt.mstrSetChapDir. With vblnCurTutSelection the
    ''' entries whose filter byte is set start selected. Otherwise a tree made again keeps its open
    ''' and selected chapters, and a new one takes those stored in the user options; selected
    ''' chapters that the ranges hide keep their tick for when they show again.
    ''' </summary>
    Friend Sub Create(ByVal vintValFrom As Integer, ByVal vintValTo As Integer, _
                      ByVal vintAgeFrom As Integer, ByVal vintAgeTo As Integer, _
                      ByVal vintUnitsFrom As Integer, ByVal vintUnitsTo As Integer, _
                      ByVal vblnOnlyFiltered As Boolean, ByVal vblnShowId As Boolean, _
                      ByVal vVF As clsVF, ByVal vResults As clsResults, ByVal vVFUserOpt As clsVFUserOpt, _
                      ByVal vblnByTutBox As Boolean, ByVal vblnByChap As Boolean, _
                      ByVal vblnCurTutSelection As Boolean)

        Dim strFields() As String
        Dim drow As DataRow
        Dim intVocID As Integer
        Dim intToday As Integer = CInt(Int(Now.ToOADate()))
        Dim intAge As Integer
        Dim objNode As clsNode
        Dim strCapt As String
        Dim intI As Integer
        Dim objIDs As New List(Of Integer)

        ' A tree that is made again (other ranges, options) keeps the user's open and selected
        ' chapters; a new tree takes them from the user options of the file.
        Dim blnRemade As Boolean = mRoot.HasChildren
        Dim strOpenNow As String = IIf(blnRemade, strOpen, vVFUserOpt.mstrChapOpen)
        Dim strSelectNow As String = IIf(blnRemade, strSelect, vVFUserOpt.mstrChapSelect)
        Dim intScroll As Integer = IIf(blnRemade, CultInt(strVisib, 0), CultInt(vVFUserOpt.mstrChapVisib, 0))

        Try
            Clear()
            mblnShowId = vblnShowId
            strFields = IIf(vblnByChap, clsChapDirCbos.FieldsOfContent(vVFUserOpt.mstrSetChapDir, vVF), New String() {})

            vVF.CalcVocIDMax(vResults)
            For Each drow In vVF.mdtabVoc.Rows
                If drow.RowState = DataRowState.Deleted Then Continue For
                intVocID = ObjInt(drow("Nr"), 0, 0)
                If intVocID <= 0 Then Continue For
                objIDs.Add(intVocID)
            Next drow
            objIDs.Sort()

            For Each intVocID In objIDs
                drow = vVF.mdtabVoc.Rows.Find(intVocID)
                If vblnOnlyFiltered AndAlso vResults(intVocID) = 0 Then Continue For
                If vResults.bytValue(intVocID) < vintValFrom Or vResults.bytValue(intVocID) > vintValTo Then Continue For
                If vResults.sngLastLearned(intVocID) <= 0 Then
                    intAge = Integer.MaxValue
                Else
                    intAge = intToday - CInt(Int(vResults.sngLastLearned(intVocID)))
                End If
                If intAge < vintAgeFrom Then Continue For
                If vintAgeTo < 9999 And intAge > vintAgeTo Then Continue For
                If vResults.shoUnits(intVocID) < vintUnitsFrom Or vResults.shoUnits(intVocID) > vintUnitsTo Then Continue For

                objNode = mRoot
                If vblnByTutBox Then
                    objNode = ChildOf(objNode, clsResults.TutBoxCaption(vResults.bytTutBox(intVocID)))
                End If
                For intI = 0 To UBound(strFields)
                    strCapt = FieldCaption(vVF, drow, strFields(intI))
                    objNode = ChildOf(objNode, strCapt)
                Next intI
                If objNode Is mRoot Then objNode = ChildOf(mRoot, Ty("Alle Vokabeln§§"))
                objNode.mintVocIDs.Add(intVocID)
                If vblnOnlyFiltered Or (vblnCurTutSelection AndAlso vResults(intVocID) <> 0) Then objNode.mblnSel = True
            Next intVocID

            If Not (vblnOnlyFiltered Or vblnCurTutSelection) Then
                RestoreState(strOpenNow, strSelectNow)
                If Not mvsb Is Nothing Then mvsb.Value = Math.Max(mvsb.Minimum, Math.Min(intScroll, mvsb.Maximum))
            End If
            Apply(vVF, Nothing)

        Catch exc As Exception
            ErrorMsg(genuErrorLevel.Medium, exc, "", Ty("Fehler beim Erstellen des Inhaltsverzeichnisses§§"))
        End Try

    End Sub

    Private Shared Function ChildOf(ByVal vParent As clsNode, ByVal vstrCaption As String) As clsNode
        For Each objC As clsNode In vParent.mChildren
            If objC.mstrCaption = vstrCaption Then Return objC
        Next objC
        Dim objNew As New clsNode
        objNew.mstrCaption = vstrCaption
        objNew.mintLevel = vParent.mintLevel + 1
        objNew.mParent = vParent
        objNew.mstrKey = IIf(vParent.mstrKey = "", "", vParent.mstrKey & mstrSEP_PATH) & vstrCaption
        vParent.mChildren.Add(objNew)
        Return objNew
    End Function

    ''' <summary>
    ''' The caption of an entry's category: the name of the referenced category for a reference
    ''' column, the value itself for the other category columns.
    ''' </summary>
    Private Shared Function FieldCaption(ByVal vVF As clsVF, ByVal vdrow As DataRow, ByVal vstrField As String) As String
        Dim strTable As String
        Dim intID As Integer

        If Not vVF.mdtabVoc.Columns.Contains(vstrField) Then Return ""
        If clsVF.GetFieldType(vVF.mdtabVoc.Columns(vstrField)) = genuFT.SelRef Then
            intID = ObjInt(vdrow(vstrField), 0, 0)
            If intID <= 0 Then Return Ty("(ohne)§§")
            strTable = clsVF.TableOfIDRefColumn(vstrField)
            Return ObjStr(vVF.GetTableCont(strTable, intID, strTable), "", "")
        End If
        Return ObjStr(vdrow(vstrField), "", "")
    End Function

    Private Sub AllNodes(ByVal vNode As clsNode, ByVal rList As List(Of clsNode))
        For Each objC As clsNode In vNode.mChildren
            rList.Add(objC)
            AllNodes(objC, rList)
        Next objC
    End Sub

    Private Function Nodes() As List(Of clsNode)
        Dim objList As New List(Of clsNode)
        AllNodes(mRoot, objList)
        Return objList
    End Function

    Private Sub RestoreState(ByVal vstrOpen As String, ByVal vstrSelect As String)
        Dim objOpen As New HashSet(Of String)(Split(ObjStr(vstrOpen, "", ""), mstrSEP_ITEM))
        Dim objSel As New HashSet(Of String)(Split(ObjStr(vstrSelect, "", ""), mstrSEP_ITEM))
        For Each objN As clsNode In Nodes()
            objN.mblnOpen = objOpen.Contains(objN.mstrKey)
            If objSel.Contains(objN.mstrKey) Then objN.SetSel(True)
            objSel.Remove(objN.mstrKey)
        Next objN
        objSel.Remove("")
        mobjSelHidden.AddRange(objSel)
    End Sub

    Friend ReadOnly Property HasChaps() As Boolean
        Get
            Return mRoot.HasChildren
        End Get
    End Property

    ''' <summary>
    ''' The keys of the open chapters.
    ''' </summary>
    Friend ReadOnly Property strOpen() As String
        Get
            Dim objKeys As New List(Of String)
            For Each objN As clsNode In Nodes()
                If objN.mblnOpen Then objKeys.Add(objN.mstrKey)
            Next objN
            Return Join(objKeys.ToArray(), mstrSEP_ITEM)
        End Get
    End Property

    ''' <summary>
    ''' The keys of the selected chapters, the highest fully selected one of each branch, and
    ''' those of the selected chapters that the tree hides.
    ''' </summary>
    Friend ReadOnly Property strSelect() As String
        Get
            Dim objKeys As New List(Of String)
            CollectSelected(mRoot, objKeys, False)
            objKeys.AddRange(mobjSelHidden)
            Return Join(objKeys.ToArray(), mstrSEP_ITEM)
        End Get
    End Property

    Private Sub CollectSelected(ByVal vNode As clsNode, ByVal rList As List(Of String), ByVal vblnCaption As Boolean)
        For Each objC As clsNode In vNode.mChildren
            If objC.IsSelected() Then
                rList.Add(IIf(vblnCaption, objC.mstrKey.Replace(mstrSEP_PATH, " / "), objC.mstrKey))
            Else
                CollectSelected(objC, rList, vblnCaption)
            End If
        Next objC
    End Sub

    ''' <summary>
    ''' The scroll position.
    ''' </summary>
    Friend ReadOnly Property strVisib() As String
        Get
            If mvsb Is Nothing Then Return "0"
            Return CultStr(mvsb.Value)
        End Get
    End Property

    Friend ReadOnly Property blnSomethingSelected() As Boolean
        Get
            Return mRoot.IsPartSelected()
        End Get
    End Property

    ''' <summary>
    ''' The number of entries in the selected chapters, as found by the last Apply.
    ''' </summary>
    Friend ReadOnly Property intChapDirCount() As Integer
        Get
            Return mintCount
        End Get
    End Property

    Friend Function SelectionCaption() As String
        Dim objKeys As New List(Of String)
        If mRoot.HasChildren AndAlso mRoot.IsSelected() Then Return Ty("Alle Kapitel§§")
        CollectSelected(mRoot, objKeys, True)
        Return Join(objKeys.ToArray(), ", ")
    End Function

    Friend Sub SelectAll(ByVal vblnSel As Boolean)
        mRoot.SetSel(vblnSel)
        If Not vblnSel Then mobjSelHidden.Clear()
    End Sub

    ''' <summary>
    ''' Opens the chapters down to the level vintDepth (0: none). With vblnMin only chapters that
    ''' hold selected entries are opened.
    ''' </summary>
    Friend Sub OpenChaps(ByVal vblnMin As Boolean, ByVal vintDepth As Integer)
        For Each objN As clsNode In Nodes()
            objN.mblnOpen = objN.HasChildren AndAlso objN.mintLevel < vintDepth AndAlso (Not vblnMin OrElse objN.IsPartSelected())
        Next objN
    End Sub

    ''' <summary>
    ''' Puts the IDs of the selected chapters into vSelection (in ID order) and counts them.
    ''' </summary>
    Friend Sub Apply(ByVal vVF As clsVF, ByVal vSelection As clsSelection)
        Dim objIDs As New List(Of Integer)
        For Each objN As clsNode In Nodes()
            If Not objN.HasChildren AndAlso objN.mblnSel Then objIDs.AddRange(objN.mintVocIDs)
        Next objN
        objIDs.Sort()
        mintCount = objIDs.Count
        If vSelection Is Nothing Then Exit Sub
        vSelection.Clear()
        vSelection.ReDimVocID(objIDs.Count + 1)
        For Each intID As Integer In objIDs
            vSelection.Add(intID)
        Next intID
    End Sub

    ''' <summary>
    ''' Lays out the visible lines (the children of open chapters) from the line heights of the
    ''' directory styles.
    ''' </summary>
    Friend Sub CalcDirPos(ByVal vbln1 As Boolean, ByVal vbln2 As Boolean, ByVal vDirStyles As clsDirStyle)
        Dim intTop As Integer = 0
        mLines.Clear()
        AddLines(mRoot, intTop, vDirStyles)
        mintTotalHeight = intTop
    End Sub

    Private Sub AddLines(ByVal vNode As clsNode, ByRef rintTop As Integer, ByVal vDirStyles As clsDirStyle)
        For Each objC As clsNode In vNode.mChildren
            objC.mintTop = rintTop
            objC.mintHeight = LineHeight(vDirStyles, objC.mintLevel)
            rintTop += objC.mintHeight
            mLines.Add(objC)
            If objC.mblnOpen Then AddLines(objC, rintTop, vDirStyles)
        Next objC
    End Sub

    Private Shared Function StyleOf(ByVal vDirStyles As clsDirStyle, ByVal vintLevel As Integer) As clsDirStyle
        If vDirStyles Is Nothing Then Return Nothing
        Return vDirStyles.mDirStyle(Math.Min(vintLevel, vDirStyles.mintNDirStyle))
    End Function

    Private Shared Function LineFont(ByVal vDirStyles As clsDirStyle, ByVal vintLevel As Integer) As Font
        Dim objSty As clsDirStyle = StyleOf(vDirStyles, vintLevel)
        If objSty Is Nothing Then Return SystemFonts.DefaultFont
        Return objSty.ToFont(False)
    End Function

    Private Shared Function LineHeight(ByVal vDirStyles As clsDirStyle, ByVal vintLevel As Integer) As Integer
        Dim objSty As clsDirStyle = StyleOf(vDirStyles, vintLevel)
        If objSty Is Nothing OrElse objSty.mintHeight <= 0 Then Return SystemFonts.DefaultFont.Height + 4
        Return objSty.mintHeight
    End Function

    ''' <summary>
    ''' Sets the scroll bar to the height of the visible lines; it is hidden when they fit.
    ''' </summary>
    Friend Sub RefreshVsb(ByVal vbln1 As Boolean, ByVal vbln2 As Boolean, ByRef rblnChanging As Boolean, ByVal vDirStyles As clsDirStyle, ByVal vintTop As Integer, ByVal vintHeight As Integer)
        If mvsb Is Nothing Or mpic Is Nothing Then Exit Sub
        CalcDirPos(vbln1, vbln2, vDirStyles)
        Dim blnOld As Boolean = rblnChanging
        rblnChanging = True
        Dim intPage As Integer = Math.Max(1, mpic.ClientSize.Height)
        If mintTotalHeight <= intPage Then
            mvsb.Value = mvsb.Minimum
            mvsb.Visible = False
        Else
            ' The offset is Value - Minimum (the designers start at 1); it runs up to the height
            ' that does not fit.
            Dim intMin As Integer = mvsb.Minimum
            mvsb.Maximum = intMin + mintTotalHeight - 1
            mvsb.LargeChange = intPage
            mvsb.SmallChange = Math.Max(1, LineHeight(vDirStyles, 0))
            mvsb.Value = Math.Max(intMin, Math.Min(mvsb.Value, intMin + mintTotalHeight - intPage))
            mvsb.Visible = True
        End If
        rblnChanging = blnOld
    End Sub

    Friend Sub WidthChanged()
        If Not mpic Is Nothing Then mpic.Invalidate()
    End Sub

    Friend Sub LastLineClear()
        mintHoverLine = -1
    End Sub

    Private ReadOnly Property ScrollTop() As Integer
        Get
            If mvsb Is Nothing OrElse Not mvsb.Visible Then Return 0
            Return mvsb.Value - mvsb.Minimum
        End Get
    End Property

    Private Function LineAt(ByVal vintY As Integer) As Integer
        Dim intY As Integer = vintY + ScrollTop
        For intI As Integer = 0 To mLines.Count - 1
            If intY >= mLines(intI).mintTop And intY < mLines(intI).mintTop + mLines(intI).mintHeight Then Return intI
        Next intI
        Return -1
    End Function

    ''' <summary>
    ''' Draws the visible lines: a book symbol for chapters with subchapters, a box that is filled
    ''' when the chapter is selected (half when some of it is), the caption and the entry count
    ''' (before the caption with statistics left).
    ''' </summary>
    Friend Sub Show(ByVal g As Graphics, ByVal vDirStyles As clsDirStyle, ByVal vbln1 As Boolean, ByVal vblnStatsLeft As Boolean, _
                    ByVal vblnCalcAnew As Boolean, ByRef rblnChanging As Boolean, ByVal vlblSel As Label, _
                    ByVal vWinOpt As clsWinOpt, ByVal vVF As clsVF, ByVal vResults As clsResults)
        Dim intI As Integer
        Dim objN As clsNode
        Dim intY As Integer
        Dim intX As Integer
        Dim objFont As Font
        Dim strText As String
        Dim objBrush As Brush

        If blnShowChapDirRunning Then Exit Sub
        blnShowChapDirRunning = True
        ' The text is light on a dark background.
        Dim colText As Color = SystemColors.WindowText
        If Not mpic Is Nothing Then colText = IIf(mpic.BackColor.GetBrightness() < 0.5, Color.White, mpic.ForeColor)
        Dim brText As New SolidBrush(colText)
        Dim penText As New Pen(colText)
        Try
            If mLines.Count = 0 Then CalcDirPos(False, False, vDirStyles)
            For intI = 0 To mLines.Count - 1
                objN = mLines(intI)
                intY = objN.mintTop - ScrollTop
                If intY + objN.mintHeight < 0 Then Continue For
                If Not mpic Is Nothing AndAlso intY > mpic.ClientSize.Height Then Exit For
                intX = 4 + objN.mintLevel * mintINDENT_PX
                If objN.HasChildren Then
                    g.DrawRectangle(penText, intX, intY + 3, mintSYMBOL_PX - 4, mintSYMBOL_PX - 4)
                    g.DrawLine(penText, intX + 2, intY + 3 + (mintSYMBOL_PX - 4) \ 2, intX + mintSYMBOL_PX - 6, intY + 3 + (mintSYMBOL_PX - 4) \ 2)
                    If Not objN.mblnOpen Then g.DrawLine(penText, intX + (mintSYMBOL_PX - 4) \ 2, intY + 5, intX + (mintSYMBOL_PX - 4) \ 2, intY + mintSYMBOL_PX - 3)
                End If
                intX += mintSYMBOL_PX
                g.DrawRectangle(penText, intX, intY + 3, mintSYMBOL_PX - 4, mintSYMBOL_PX - 4)
                If objN.IsSelected() Then
                    g.FillRectangle(SystemBrushes.Highlight, intX + 2, intY + 5, mintSYMBOL_PX - 7, mintSYMBOL_PX - 7)
                ElseIf objN.IsPartSelected() Then
                    g.FillRectangle(Brushes.Gray, intX + 2, intY + 5 + (mintSYMBOL_PX - 7) \ 2, mintSYMBOL_PX - 7, (mintSYMBOL_PX - 7) \ 2 + 1)
                End If
                intX += mintSYMBOL_PX + 2
                objFont = LineFont(vDirStyles, objN.mintLevel)
                If intI = mintHoverLine Then objFont = New Font(objFont, objFont.Style Or FontStyle.Underline)
                If vblnStatsLeft Then
                    strText = "(" & CultStr(objN.CountAll()) & ")  " & objN.mstrCaption
                Else
                    strText = objN.mstrCaption & "  (" & CultStr(objN.CountAll()) & ")"
                End If
                ' With the numbers shown, a chapter shows the range of its entries' numbers.
                If mblnShowId AndAlso Not objN.HasChildren AndAlso objN.mintVocIDs.Count > 0 Then
                    strText = strText & "  [" & Tx(Ty("Nr. ~1 - ~2§§"), CultStr(objN.mintVocIDs.Min()), CultStr(objN.mintVocIDs.Max())) & "]"
                End If
                objBrush = IIf(objN.IsPartSelected(), SystemBrushes.HighlightText, brText)
                If objN.IsPartSelected() Then
                    g.FillRectangle(SystemBrushes.Highlight, intX - 1, intY + 1, g.MeasureString(strText, objFont).Width + 2, objN.mintHeight - 2)
                End If
                g.DrawString(strText, objFont, objBrush, intX, intY + 1)
            Next intI
        Finally
            brText.Dispose()
            penText.Dispose()
            blnShowChapDirRunning = False
        End Try
    End Sub

    ''' <summary>
    ''' A click on the book symbol opens or closes the chapter. A click elsewhere on the line
    ''' selects or deselects it with all its subchapters, when vblnAllowSelect.
    ''' </summary>
    Friend Sub pic_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs, ByVal vDirStyles As clsDirStyle, ByRef rblnChanging As Boolean, ByVal vblnAllowSelect As Boolean)
        Dim intLine As Integer = LineAt(e.Y)
        Dim objN As clsNode
        Dim intX As Integer

        If intLine < 0 Then Exit Sub
        objN = mLines(intLine)
        intX = 4 + objN.mintLevel * mintINDENT_PX
        If objN.HasChildren AndAlso (e.X < intX + mintSYMBOL_PX Or Not vblnAllowSelect) Then
            objN.mblnOpen = Not objN.mblnOpen
        ElseIf vblnAllowSelect Then
            objN.SetSel(Not objN.IsSelected())
        Else
            Exit Sub
        End If
        RefreshVsb(False, False, rblnChanging, vDirStyles, -1, -1)
        blnVisible = True
        If Not mpic Is Nothing Then mpic.Invalidate()
    End Sub

    Friend Sub pic_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs, ByVal vDirStyles As clsDirStyle, ByVal vblnUnderline As Boolean, _
                             ByVal vblnStatsLeft As Boolean, ByRef rblnChanging As Boolean, ByVal vToolTip As ToolTip)
        Dim intLine As Integer = LineAt(e.Y)
        blnAllowMouseButton = True
        If intLine = mintHoverLine Then Exit Sub
        mintHoverLine = IIf(vblnUnderline, intLine, -1)
        If Not vToolTip Is Nothing AndAlso Not mpic Is Nothing Then
            If intLine >= 0 Then
                vToolTip.SetToolTip(mpic, Tx(Ty("~1 Vokabeln, davon ~2 ausgewählt§§"), CultStr(mLines(intLine).CountAll()), CultStr(mLines(intLine).CountSel())))
            Else
                vToolTip.SetToolTip(mpic, "")
            End If
        End If
        If vblnUnderline AndAlso Not mpic Is Nothing Then mpic.Invalidate()
    End Sub

    Friend Sub pic_MouseUp()
        blnAllowMouseButton = True
    End Sub

    Friend Sub pic_MouseLeave(ByVal vpic As PictureBox, ByVal vblnStatsLeft As Boolean, ByVal vDirStyles As clsDirStyle)
        If mintHoverLine >= 0 Then
            mintHoverLine = -1
            vpic.Invalidate()
        End If
    End Sub

End Class
