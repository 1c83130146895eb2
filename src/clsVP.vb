''' <summary>
''' The view engine of one pane: composes an entry (VEntry, see clsVEntry for its text format)
''' into pieces (mPrePrin) by a clsVPComposeFormat, lays them out into lines for a size
''' (mPrin, mPrinGap) and draws them into a PictureBox.
''' </summary>
Friend Class clsVP

    ''' <summary>
    ''' Set per Compose call. With DontUse, EmitGap numbers gaps by the count of all gaps. Otherwise
    ''' it numbers them by mintFillNo, which skips lines whose matrix character is "2" or "4".
    ''' </summary>
    Friend Enum menuGapWizard
        DontUse = 0         ' gaps are numbered only; no fill-ins are made or used
        CreateFillIns = 1   ' the gaps of the shown lines become the fill-ins (kept ones are reused)
        UseFillIns = 2      ' the gaps show the fill-ins made before
    End Enum

    ''' <summary>
    ''' Read from the format. The two symbol values make EmitMeds draw SymbolOfView; the other
    ''' values draw the name that FileText builds.
    ''' </summary>
    Friend Enum menuMedStyle
        SmallSymbol = 0
        LargeSymbol = 1
        File = 2            ' the file name
        FolderFile = 3      ' the last folder and the file name
        PathFile = 4        ' the path of SetMedStyle and the file name
    End Enum

    Friend Enum menuIPAStyle
        Text = 0
    End Enum

    Friend Enum menuSortStyle
        Delete = 0          ' sort parts are not shown
        Show = 1
    End Enum

    Friend Enum menuGapCont
        Current = 0         ' the input of the fill-in
        Solution = 1
        Empty = 2
    End Enum

    Friend Enum menuGapStyle
        Block = 0           ' a framed block
        NoMark = 1          ' the text only
    End Enum

    ''' <summary>
    ''' The part of a line a piece comes from. LayoutAt sets Add pieces in italics, Paint colours
    ''' Add and Med pieces, and only Gap pieces with a fill-in number become clsPrinGap places.
    ''' </summary>
    Friend Enum menuField
        Text = 0
        Sep = 1
        Gap = 2
        Add = 3
        Med = 4
    End Enum

    ''' <summary>
    ''' What a piece shows. LayoutAt never breaks the three symbol kinds and widens them, Paint can
    ''' hide them, and Pic_MouseMove shows the hand over them.
    ''' </summary>
    Friend Enum menuCont
        Text = 0
        TextSep = 1         ' a separator
        SymbolInf = 2       ' the symbol of hidden infos
        SymbolPhr = 3       ' the symbol of sentences not yet shown
        SymbolMed = 4       ' the symbol of a media file
        MedText = 5         ' a file name or phonetics
    End Enum

    ''' <summary>
    ''' Only the content kind of a piece marks it as a symbol; these texts are just what is drawn.
    ''' </summary>
    Private Const mstrSYM_INF As String = "i"
    Private Const mstrSYM_PHR As String = ChrW(&HBB)

    ''' <summary>
    ''' Slot 0 is unused. Compose fills this array and LayoutAt reads it; each clsPrin refers back
    ''' to its piece by index through mintPrePrin.
    ''' </summary>
    Friend mPrePrin() As clsPrePrin          ' 1-based
    Friend mintNPrePrin As Integer
    ''' <summary>
    ''' One entry per drawn word or unbroken piece. Position and size are in content coordinates,
    ''' before Paint applies its scale factors.
    ''' </summary>
    Friend mPrin() As clsPrin                ' 1-based
    Friend mintNPrin As Integer
    ''' <summary>
    ''' Filled by Layout after alignment, so the places include the alignment shift. ShiftDown moves
    ''' them too.
    ''' </summary>
    Friend mPrinGap() As clsPrinGap          ' 1-based
    Friend mintNPrinGap As Integer
    ''' <summary>
    ''' Pic_MouseMove adds this to the mouse Y, so hit tests use the same scroll as the last
    ''' drawing.
    ''' </summary>
    Friend mintCurTop As Integer             ' scroll top of the last Paint
    Friend mintScaleAdd As Integer           ' scale step chosen by Layout
    Friend mblnUseVsb As Boolean             ' the text is higher than the pane
    Friend mblnVsbMade As Boolean

    Private mVEntry As clsVEntry
    ''' <summary>
    ''' Fill-ins are looked up here by number during Compose, Layout and Paint. Clear replaces the
    ''' set with an empty one, and the FillIns property lets the caller swap in another set.
    ''' </summary>
    Private mFillIns As New clsFillIns
    Private mVF As clsVF
    Private mUnitOpt As clsUnitOpt
    Private mOptionsOpt As clsOptionsOpt
    Private mColors As clsColors
    Private mUser As clsUser
    Private mPicStyle As New clsPicStyle(clsPicStyle.menuType.Unknown, Nothing)
    Private meintCT As genuCT
    Private meintGapStyle As menuGapStyle = menuGapStyle.Block
    ''' <summary>
    ''' Set by Layout and grown by ShiftDown. MakeVsbText sizes the scroll bar from it.
    ''' </summary>
    Private mintTotalH As Integer
    ''' <summary>
    ''' The height Layout fitted to. ShiftDown compares the grown total against it.
    ''' </summary>
    Private mintVisibleH As Integer
    ''' <summary>
    ''' Height of the last finished screen line. It starts at 12, is the base for paragraph spacing
    ''' before any piece, and is the scroll bar's small change.
    ''' </summary>
    Private mintLineH As Integer = 12
    ''' <summary>
    ''' Set only at the end of Layout and cleared by ClearPrin, so composed pieces are not painted
    ''' before they are laid out.
    ''' </summary>
    Private mblnAllowsPaint As Boolean
    ''' <summary>
    ''' Fonts keyed by style, scale, italic and large. Only Dispose frees and empties the cache.
    ''' </summary>
    Private ReadOnly mFonts As New Dictionary(Of String, Font)
    ''' <summary>
    ''' One generator for all panes shuffles the multiple-choice options in NewFillIn.
    ''' </summary>
    Private Shared ReadOnly mRandom As New Random

    ' State while composing.
    Private mFormat As clsVPComposeFormat
    Private meintWizard As menuGapWizard
    Private meintAbfCont As clsAbf.menuCont
    ''' <summary>
    ''' Paragraph number given to each new piece. It starts at 1 and rises at [par] tags and at the
    ''' breaks Compose decides; LayoutAt turns each change into extra space.
    ''' </summary>
    Private mintPar As Integer
    ''' <summary>
    ''' Column within the paragraph. It is reset with every new paragraph and raised for each form
    ''' line that continues one.
    ''' </summary>
    Private mintCol As Integer
    ''' <summary>
    ''' Counts every gap of the entry across all lines, including gaps shown as plain text.
    ''' </summary>
    Private mintGapNo As Integer
    Private mintFillNo As Integer
    ''' <summary>
    ''' Set by a line break in EmitVoc and consumed by the next AddPrePrin, so the break travels
    ''' with the following piece.
    ''' </summary>
    Private mblnNextNewLine As Boolean

    Friend Sub New()
        ' Slot 0 exists from the start, so the 1-based growth by ReDim Preserve works.
        ClearPrePrin()
        ClearPrin()
    End Sub

    Friend Sub Initialize(ByVal vVF As clsVF, ByVal vUnitOpt As clsUnitOpt, ByVal vOptionsOpt As clsOptionsOpt, ByVal vColors As clsColors, _
                          ByVal vSpellWrong As Object, ByVal vUser As clsUser, ByVal veintPicStyle As clsPicStyle.menuType)
        mVF = vVF
        mUnitOpt = vUnitOpt
        mOptionsOpt = vOptionsOpt
        mColors = vColors
        mUser = vUser
        ' Paint takes its colours for text, additions, symbols and gaps from this picture style.
        mPicStyle = New clsPicStyle(veintPicStyle, vColors)
    End Sub

    Friend Property VEntry() As clsVEntry
        Get
            Return mVEntry
        End Get
        Set(ByVal value As clsVEntry)
            mVEntry = value
        End Set
    End Property

    Friend Property FillIns() As clsFillIns
        Get
            Return mFillIns
        End Get
        Set(ByVal value As clsFillIns)
            mFillIns = value
        End Set
    End Property

    ''' <summary>True once a layout is there to be drawn.</summary>
    Friend ReadOnly Property AllowsPaint() As Boolean
        Get
            ' Both conditions are needed, because setting VEntry to Nothing does not clear an
            ' older layout.
            Return mblnAllowsPaint And mVEntry IsNot Nothing
        End Get
    End Property

    Friend Sub Clear()
        mVEntry = Nothing
        ' A fresh set, so a later CreateFillIns does not reuse the previous entry's fill-ins by
        ' number.
        mFillIns = New clsFillIns
        ClearPrePrin()
        ClearPrin()
    End Sub

    Private Sub ClearPrePrin()
        ReDim mPrePrin(0)
        mintNPrePrin = 0
    End Sub

    ''' <summary>Forgets the layout, so that nothing is drawn until the next Layout.</summary>
    Friend Sub ClearPrin()
        ReDim mPrin(0)
        mintNPrin = 0
        ReDim mPrinGap(0)
        mintNPrinGap = 0
        mintTotalH = 0
        mblnUseVsb = False
        ' Paint draws nothing until the next Layout sets this again.
        mblnAllowsPaint = False
    End Sub

    Friend Sub Dispose()
        ' The cached fonts are freed here. Fonts handed out earlier through clsPrin.mFont then
        ' become unusable, which is why ClearPrin follows.
        For Each fnt As Font In mFonts.Values
            fnt.Dispose()
        Next
        mFonts.Clear()
        ClearPrin()
    End Sub

    '=============================================================================================
    ' Compose
    '=============================================================================================

    ''' <summary>
    ''' Composes the entry into pieces for pane veintCT: the lines, additions and media that the
    ''' format shows, the gaps per the format and veintWizard. With vintNSentRead > 0 a symbol
    ''' offers the sentences not yet shown; vblnHideText leaves out all but the media.
    ''' </summary>
    Friend Sub Compose(ByVal veintCT As genuCT, ByVal vFormat As clsVPComposeFormat, ByVal veintWizard As menuGapWizard, _
                       ByVal vintNSentRead As Integer, ByVal veintCont As clsAbf.menuCont, ByVal vblnHideText As Boolean)
        ' Old pieces and layout go first, so an early exit below (no entry or no format) leaves
        ' the pane with nothing to paint.
        ClearPrePrin()
        ClearPrin()
        meintCT = veintCT
        If mVEntry Is Nothing Or vFormat Is Nothing Then Exit Sub
        ' FillIns may have been set to Nothing from outside.
        If mFillIns Is Nothing Then mFillIns = New clsFillIns
        mFormat = vFormat
        meintWizard = veintWizard
        meintAbfCont = veintCont
        meintGapStyle = vFormat.meintGapStyle
        ' All counters restart on each Compose. The same entry and format therefore give the same
        ' gap and fill-in numbers every time, which lets CreateFillIns find kept fill-ins by
        ' number.
        mintPar = 1
        mintCol = 0
        mintGapNo = 0
        mintFillNo = 0
        mblnNextNewLine = False

        Dim typPrev As clsVPComposeLin.clsType = Nothing
        Dim blnFirst As Boolean = True
        Dim blnPrevPhr As Boolean = False
        Dim blnPrevComment As Boolean = False
        ' The placeholder in format separators that stands for a line's own separator; it is
        ' replaced below.
        Dim strExisting As String = clsVPComposeFormat.ExistingSep()

        For i As Integer = 0 To mVEntry.mintNVLin - 1
            Dim lin As clsVLin = mVEntry.mVLin(i)
            ' Numbers lines within their kind: words from 1, and sentences from 1 after the words.
            ' With 3 word lines, index 4 (a sentence) gives 4 + 1 - 3 = 2.
            Dim intNum As Integer = i + 1 - If(lin.IsPhr, mVEntry.mintNWrd, 0)
            ' Key 0 is for words and 1 for sentences. A line the format does not list has no type
            ' and is skipped.
            Dim typ As clsVPComposeLin.clsType = vFormat.mLinMain.TypeOfKey(If(lin.IsPhr, 1, 0), intNum)
            If typ Is Nothing Then Continue For
            Dim strMx As String = "1"
            ' Without a matrix every line counts as "1". With one, "0" hides the line, and "3",
            ' "2" and "4" change how EmitLinText and EmitGap treat its gaps.
            If vFormat.mblnUseMx Then strMx = mVEntry.MxCharOfLin(i, vFormat.mstrVocMx, vFormat.mstrSentMx)
            If strMx = "0" Or lin.IsEmpty Then Continue For

            ' Types are compared by reference. Consecutive lines of one type share a frame: the
            ' previous type's end is emitted only when the type changes. The begin comes before
            ' the first line of a type and the separator between its lines.
            Dim blnFirstOfType As Boolean = typPrev IsNot typ
            If blnFirstOfType And typPrev IsNot Nothing And Not vblnHideText Then AddSep(typPrev.mstrEnd, lin)
            Dim strSep As String = If(blnFirstOfType, typ.mstrBegin, typ.mstrSep)
            Dim strOwnSep As String = lin.mstrSep
            Dim blnComment As Boolean = lin.Type = clsVLin.menuType.Comment Or lin.Type = clsVLin.menuType.GeneralComment
            ' The first shown line never opens a paragraph; a [par] in its own separator is
            ' removed so that no paragraph break leads the text.
            If blnFirst Then
                strOwnSep = strOwnSep.Replace("[par]", "")
            ElseIf lin.IsPhr <> blnPrevPhr Or strOwnSep = "" Or InStr(strOwnSep, "[par]") > 0 Or blnComment Or blnPrevComment Then
                ' A new paragraph: the line's own separator is not shown.
                mintPar += 1
                ' A change between words and sentences, a missing own separator, a [par] in it, or
                ' a comment on either side starts a paragraph. Then a type already open gets no
                ' separator, while a new type still gets its begin.
                mintCol = 0
                mblnNextNewLine = False
                strOwnSep = ""
                strSep = If(blnFirstOfType, typ.mstrBegin, "")
            ElseIf lin.Type = clsVLin.menuType.Form Then
                ' A form line that continues the paragraph moves to the next column.
                mintCol += 1
            End If
            ' Where the format's separator holds the placeholder, the line's own separator takes
            ' its place; after a paragraph break that is "".
            strSep = strSep.Replace(strExisting, strOwnSep)

            ' Style changes inside the separator pass through intSty by reference. EmitLinText and
            ' the additions start again from the main style.
            Dim intSty As Integer = MainSty()
            If Not vblnHideText Then
                EmitVoc(strSep, intSty, menuField.Sep, menuCont.TextSep, lin, Nothing, 1)
                EmitLinText(lin, strMx, blnComment)
                EmitAdds(lin, i)
            End If
            ' Media are emitted even with vblnHideText, so hidden text still leaves the media
            ' symbols.
            EmitMeds(lin)
            typPrev = typ
            blnFirst = False
            blnPrevPhr = lin.IsPhr
            blnPrevComment = blnComment
        Next
        ' Closes the frame of the last shown type.
        If typPrev IsNot Nothing And Not vblnHideText Then AddSep(typPrev.mstrEnd, Nothing)
        ' The sentence symbol comes after everything, in the paragraph of the last line.
        If vintNSentRead > 0 Then AddPrePrin(mstrSYM_PHR, MainSty(), menuField.Text, menuCont.SymbolPhr, Nothing, Nothing, Nothing, 0, 1)
    End Sub

    Private Function MainSty() As Integer
        ' Style 0 is used when there is no file or entry, or when the language index lies outside
        ' mintMainSty.
        If mVF Is Nothing OrElse mVEntry Is Nothing Then Return 0
        Try
            Return mVF.mintMainSty(mVEntry.mintLang)
        Catch exc As Exception
            Return 0
        End Try
    End Function

    Private Function Stys() As clsSty
        If mVF Is Nothing Then Return Nothing
        Return mVF.Stys
    End Function

    Private Function AddPrePrin(ByVal vstrText As String, ByVal vintSty As Integer, ByVal veintField As menuField, ByVal veintCont As menuCont, _
                                ByVal vLin As clsVLin, ByVal vAddElem As clsVAddElem, ByVal vMedElem As clsVMedElem, ByVal vintFillIn As Integer, _
                                ByVal vintPosInElem As Integer) As clsPrePrin
        Dim pp As New clsPrePrin
        pp.mstrText = vstrText
        pp.mintISty = vintSty
        pp.mintPar = mintPar
        pp.mintCol = mintCol
        pp.meintField = veintField
        pp.meintCont = veintCont
        pp.mVLin = vLin
        pp.mVAddElem = vAddElem
        pp.mVMedElem = vMedElem
        pp.mintFillIn = vintFillIn
        pp.mintPosInElem = vintPosInElem
        ' Each piece takes the current paragraph, column and pending new-line flag, and clears
        ' that flag. The array grows by one slot per piece.
        pp.mblnNewLine = mblnNextNewLine
        mblnNextNewLine = False
        mintNPrePrin += 1
        ReDim Preserve mPrePrin(mintNPrePrin)
        mPrePrin(mintNPrePrin) = pp
        Return pp
    End Function

    Private Sub AddSep(ByVal vstrVoc As String, ByVal vLin As clsVLin)
        ' An empty separator adds no piece. Separators always use the main style, whatever style
        ' the preceding text ended in.
        If vstrVoc <> "" Then EmitVoc(vstrVoc, MainSty(), menuField.Sep, menuCont.TextSep, vLin, Nothing, 1)
    End Sub

    ''' <summary>
    ''' Adds a voc-format text as pieces, one per style run; line breaks start a new screen line,
    ''' [par] a new paragraph. Gives the plain position after it.
    ''' </summary>
    Private Function EmitVoc(ByVal vstrVoc As String, ByRef rintSty As Integer, ByVal veintField As menuField, ByVal veintCont As menuCont, _
                             ByVal vLin As clsVLin, ByVal vAddElem As clsVAddElem, ByVal vintPos As Integer) As Integer
        ' Text gathers in sb until a style tag, [par] or line break, and is then flushed as one
        ' piece. intRunPos is the plain position where the run began, and vintPos advances by each
        ' appended character. For "ab[par]c" from 1, with one-character tokens: "ab" at 1, then a
        ' new paragraph, then "c" at 3; the result is 4.
        Dim sb As New System.Text.StringBuilder
        Dim intRunPos As Integer = vintPos
        Dim intPos As Integer = 1
        Do While intPos <= Len(vstrVoc)
            Dim strToken As String = clsRTF.NextToken(vstrVoc, intPos)
            Dim intNewSty As Integer = -1
            ' A [sty tag that StyOfTag does not resolve gives a negative index and falls through
            ' to the text branch below.
            If strToken.StartsWith("[sty ") Then intNewSty = clsRTF.StyOfTag(Stys(), strToken)
            If intNewSty >= 0 Or strToken = "[par]" Or strToken = vbLf Then
                If sb.Length > 0 Then AddPrePrin(sb.ToString(), rintSty, veintField, veintCont, vLin, vAddElem, Nothing, 0, intRunPos)
                intRunPos = vintPos
                sb.Length = 0
                If intNewSty >= 0 Then rintSty = intNewSty
                If strToken = "[par]" Then
                    mintPar += 1
                    mintCol = 0
                ElseIf strToken = vbLf Then
                    mblnNextNewLine = True
                End If
            ElseIf strToken <> vbCr Then
                Dim strChar As String = clsRTF.CharOfToken(strToken)
                sb.Append(strChar)
                vintPos += strChar.Length
            End If
        Loop
        If sb.Length > 0 Then AddPrePrin(sb.ToString(), rintSty, veintField, veintCont, vLin, vAddElem, Nothing, 0, intRunPos)
        ' Callers pass this result into their next call, so plain positions run on across all
        ' pieces of a line.
        Return vintPos
    End Function

    ' The text of a line with its gaps and sort parts.
    Private Sub EmitLinText(ByVal lin As clsVLin, ByVal vstrMx As String, ByVal vblnComment As Boolean)
        Dim strText As String = lin.mstrText
        Dim intSty As Integer = MainSty()
        Dim intPlain As Integer = 1
        Dim sb As New System.Text.StringBuilder
        Dim intPos As Integer = 1
        ' A line to be asked ("3") of a translation with fill-ins (dictation) and without gaps is
        ' asked whole: its text is one gap
        If vstrMx = "3" And Not vblnComment And meintAbfCont = clsAbf.menuCont.Translation And meintWizard <> menuGapWizard.DontUse And InStr(strText, "[gap") = 0 Then strText = "[gap]" & strText & "[/gap]"
        ' sb gathers ordinary tokens. At a [gap...] or [srt] tag the gathered text is emitted
        ' first to keep the order, then the inner text up to the close tag is handled as one
        ' block.
        Do While intPos <= Len(strText)
            Dim intTokenStart As Integer = intPos
            Dim strToken As String = clsRTF.NextToken(strText, intPos)
            Dim strClose As String = ""
            If strToken.StartsWith("[gap") And strToken.Length > 1 Then strClose = "[/gap]"
            If strToken = "[srt]" Then strClose = "[/srt]"
            If strClose = "" Then
                sb.Append(strToken)
            Else
                intPlain = EmitVoc(sb.ToString(), intSty, menuField.Text, menuCont.Text, lin, Nothing, intPlain)
                sb.Length = 0
                Dim intEnd As Integer = InStr(intPos, strText, strClose)
                ' A gap or sort part without its close tag runs to the end of the line text.
                If intEnd = 0 Then intEnd = Len(strText) + 1
                Dim strInner As String = Mid(strText, intPos, intEnd - intPos)
                intPos = intEnd + Len(strClose)
                If strClose = "[/gap]" Then
                    EmitGap(lin, strInner, intSty, vstrMx, intPlain)
                    ' The position advances by the plain length of the stored gap, whatever the
                    ' gap shows, so later pieces keep their positions in the line text.
                    intPlain += clsRTF.PlainText(strInner).Length
                ElseIf mFormat.meintSortStyle = menuSortStyle.Delete Then
                    ' Deleted sort parts emit nothing but still count toward the plain position.
                    intPlain += clsRTF.PlainText(strInner).Length
                Else
                    intPlain = EmitVoc(strInner, intSty, menuField.Text, menuCont.Text, lin, Nothing, intPlain)
                End If
            End If
        Loop
        ' The text after the last gap or sort part.
        EmitVoc(sb.ToString(), intSty, menuField.Text, menuCont.Text, lin, Nothing, intPlain)
    End Sub

    ' A gap: shown as text, as a numbered gap or as a fill-in.
    Private Sub EmitGap(ByVal lin As clsVLin, ByVal vstrGap As String, ByRef rintSty As Integer, ByVal vstrMx As String, ByVal vintPlain As Integer)
        ' Counted before the active check, so numbering includes gaps shown as plain text.
        mintGapNo += 1
        If Not mFormat.mblnGapsActive Then
            ' With gaps off, the gap is plain text in the Gap field but with fill-in number 0, so
            ' Layout makes no place for it.
            EmitVoc(vstrGap, rintSty, menuField.Gap, menuCont.Text, lin, Nothing, vintPlain)
            Exit Sub
        End If
        ' The format's begin and end marks frame every active gap.
        AddSep(mFormat.mstrGapBegin, lin)
        Dim intFill As Integer = 0
        Dim fi As clsFillIn = Nothing
        ' DontUse numbers gaps by the gap count. Lines with matrix "2" or "4" get number 0 and so
        ' no input place. Otherwise fill-ins are numbered in order and looked up in mFillIns.
        If meintWizard = menuGapWizard.DontUse Then
            intFill = mintGapNo
        ElseIf vstrMx <> "2" And vstrMx <> "4" Then
            mintFillNo += 1
            intFill = mintFillNo
            fi = mFillIns.FillIn(intFill)
            ' CreateFillIns keeps an existing fill-in of that number, with its input, and only
            ' moves it to this line and gap. A missing one is built from the gap.
            If meintWizard = menuGapWizard.CreateFillIns Then
                If fi Is Nothing Then
                    fi = NewFillIn(lin, vstrGap, rintSty)
                    mFillIns.Add(fi)
                End If
                fi.mintIVLinIndexPlus1 = lin.mintIndexInEntry + 1
                fi.mintIGapInLin = mintGapNo
            ElseIf fi Is Nothing Then
                ' UseFillIns without a fill-in made earlier: the gap is still shown, but with
                ' number 0 it gets no place and no hand cursor.
                intFill = 0
            End If
        End If

        Dim strShow As String = vstrGap
        ' Current shows the fill-in's input and Solution its stored solution; without a fill-in
        ' both show the gap text. Empty shows nothing.
        Select Case mFormat.meintGapCont
            Case menuGapCont.Current
                If fi IsNot Nothing Then strShow = fi.mstrCurrent
            Case menuGapCont.Solution
                If fi IsNot Nothing Then strShow = fi.mstrSolve
            Case menuGapCont.Empty
                strShow = ""
        End Select
        If Not mFormat.mblnGapShow Then strShow = ""
        Dim intSty As Integer = rintSty
        ' A leading style tag of the shown text, such as the one NewFillIn puts before a solution,
        ' sets the piece's style. The piece itself holds only plain text.
        If strShow.StartsWith("[sty ") Then
            Dim intPos As Integer = 1
            Dim intTagSty As Integer = clsRTF.StyOfTag(Stys(), clsRTF.NextToken(strShow, intPos))
            If intTagSty >= 0 Then intSty = intTagSty
        End If
        Dim pp As clsPrePrin = AddPrePrin(clsRTF.PlainText(strShow), intSty, menuField.Gap, menuCont.Text, lin, Nothing, Nothing, intFill, vintPlain)
        pp.mblnIsFillIn = fi IsNot Nothing
        ' Style changes inside the gap go on after it.
        Dim intTok As Integer = 1
        ' The last style tag inside the gap sets the style that goes on after it, as if the gap
        ' text had been written out.
        Do While intTok <= Len(vstrGap)
            Dim intNew As Integer = clsRTF.StyOfTag(Stys(), clsRTF.NextToken(vstrGap, intTok))
            If intNew >= 0 Then rintSty = intNew
        Loop
        AddSep(mFormat.mstrGapEnd, lin)
    End Sub

    ''' <summary>
    ''' Builds a fill-in from the gap text and the line's additions. Right answers become
    ''' alternatives, the first given addition becomes the preset input, and wrong answers make a
    ''' multiple choice.
    ''' </summary>
    Private Function NewFillIn(ByVal lin As clsVLin, ByVal vstrGap As String, ByVal vintSty As Integer) As clsFillIn
        Dim fi As New clsFillIn
        fi.mintLang = mVEntry.mintLang
        fi.mstrSolve = vstrGap
        ' The solution gets the current style's tag unless it already starts with one, so it keeps
        ' that style when shown on its own.
        If Not vstrGap.StartsWith("[sty ") And Stys() IsNot Nothing Then fi.mstrSolve = clsRTF.TagOfSty(Stys(), vintSty) & vstrGap
        With lin.mVAdds
            Dim lstAlt As New List(Of String)
            For j As Integer = 0 To .mType(clsVAdds.menuType.Rig).mintNElem - 1
                lstAlt.Add(.mType(clsVAdds.menuType.Rig).mElem(j).mstrText)
            Next
            ' Alternatives are joined by the NUL character.
            fi.mstrAlternatives = String.Join(ControlChars.NullChar, lstAlt.ToArray())
            If .mType(clsVAdds.menuType.Giv).mintNElem > 0 Then fi.mstrGiven = .mType(clsVAdds.menuType.Giv).mElem(0).mstrText
            ' Wrong answers of the line make the gap a multiple choice among them and the solution.
            Dim objWro As clsVAddType = .mType(clsVAdds.menuType.Wro)
            If objWro.mintNElem > 0 Then
                fi.meintType = clsFillIn.menuType.MultipleChoice
                Dim lstChoice As New List(Of String)
                lstChoice.Add(vstrGap)
                For j As Integer = 0 To objWro.mintNElem - 1
                    lstChoice.Add(objWro.mElem(j).mstrText)
                Next
                ' The solution and wrong answers are added to the set's shared choice list in
                ' random order, and mintChoiceMin..mintChoiceMax marks this fill-in's range. With
                ' 5 choices already and 2 wrong answers, the 3 options take 6 to 8.
                fi.mintChoiceMin = mFillIns.mintNFillChoice + 1
                Do While lstChoice.Count > 0
                    Dim k As Integer = mRandom.Next(lstChoice.Count)
                    mFillIns.AddChoice(lstChoice(k))
                    lstChoice.RemoveAt(k)
                Loop
                fi.mintChoiceMax = mFillIns.mintNFillChoice
            End If
        End With
        ' The input starts as the given text.
        fi.mstrCurrent = fi.mstrGiven
        ' A line with media links its fill-in to them through the line-index signature.
        If lin.mVMeds.Count > 0 Then fi.mVMedsSignature = lin.mVMeds.Signature
        Return fi
    End Function

    ' The additions of a line, in brackets; infos as a symbol while hidden.
    Private Sub EmitAdds(ByVal lin As clsVLin, ByVal vintLin As Integer)
        ' Words and sentences each have their own addition format.
        Dim fl As clsVPComposeLin = If(lin.IsPhr, mFormat.mLinAddOfPhr, mFormat.mLinAddOfWrd)
        Dim blnOpen As Boolean = False
        Dim blnSymbol As Boolean = False
        Dim strExisting As String = clsVPComposeFormat.ExistingSep()
        For Each typ As clsVPComposeLin.clsType In fl.mType
            ' Types hidden by the format, or with a key outside the addition types, are skipped.
            If Not typ.mblnVisible Or typ.mintKey < 0 Or typ.mintKey > clsVAdds.mintMAX_TYPE Then Continue For
            Dim objType As clsVAddType = lin.mVAdds.mType(typ.mintKey)
            If objType.mintNElem = 0 Then Continue For
            ' While the line's infos are not revealed, a type shown as a symbol adds no text. One
            ' info symbol then follows all the additions.
            If typ.mblnAsSymbol AndAlso Not mVEntry.InfoShown(vintLin) Then
                blnSymbol = True
                Continue For
            End If
            Dim blnFirstElem As Boolean = True
            For j As Integer = 0 To objType.mintNElem - 1
                ' typ.Contains picks which 1-based element numbers the format shows.
                If Not typ.Contains(j + 1) Then Continue For
                Dim objElem As clsVAddElem = objType.mElem(j)
                Dim strPre As String
                If blnFirstElem Then
                    ' The first shown element of a type opens with the outer begin (or the outer
                    ' separator once an earlier type opened), then the type's begin with the
                    ' element's own separator in place of the placeholder. Later elements use the
                    ' type's separator with their own separator, or ", " when that is empty.
                    strPre = If(blnOpen, fl.mstrSep, fl.mstrBegin) & typ.mstrBegin.Replace(strExisting, objElem.mstrSep)
                Else
                    strPre = typ.mstrSep.Replace(strExisting, If(objElem.mstrSep <> "", objElem.mstrSep, ", "))
                End If
                AddSep(strPre, lin)
                ' Each addition starts at the main style and plain position 1, because its pieces
                ' point to the element, not to the line text.
                EmitVoc(objElem.mstrText, MainSty(), menuField.Add, menuCont.Text, lin, objElem, 1)
                blnOpen = True
                blnFirstElem = False
            Next
            If Not blnFirstElem Then AddSep(typ.mstrEnd, lin)
        Next
        ' The outer end is added only when at least one element was shown.
        If blnOpen Then AddSep(fl.mstrEnd, lin)
        If blnSymbol Then
            AddSep(" ", lin)
            AddPrePrin(mstrSYM_INF, MainSty(), menuField.Add, menuCont.SymbolInf, lin, Nothing, Nothing, 0, 1)
        End If
    End Sub

    Private Shared Function SymbolOfView(ByVal veintView As genuMTView) As String
        Select Case veintView
            Case genuMTView.Aud : Return ChrW(&H266A)   ' ♪
            Case genuMTView.Pic : Return ChrW(&H25A3)   ' ▣
            Case genuMTView.Vid : Return ChrW(&H25B6)   ' ▶
            Case Else : Return ChrW(&H2261)             ' ≡
        End Select
    End Function

    ' The media of a line: symbols or file names, phonetics as text.
    Private Sub EmitMeds(ByVal lin As clsVLin)
        If Not mFormat.mblnMedShow Then Exit Sub
        Dim fl As clsVPComposeLin = If(lin.IsPhr, mFormat.mLinMediaOfPhr, mFormat.mLinMediaOfWrd)
        Dim blnOpen As Boolean = False
        For Each typ As clsVPComposeLin.clsType In fl.mType
            If Not typ.mblnVisible Then Continue For
            ' The format's keys are genuMTView values; several media types may map to one view
            ' through MedTypeViewOfMedType.
            Dim eintView As genuMTView = CType(typ.mintKey, genuMTView)
            Dim blnPho As Boolean = eintView = genuMTView.PhoIPA Or eintView = genuMTView.PhoHAPI
            Dim blnFirstElem As Boolean = True
            ' Elements are numbered per media type, so typ.Contains(j + 1) numbering restarts for
            ' each type mapped to the same view.
            For t As Integer = 0 To clsVMeds.mintMAX_TYPE
                Dim objType As clsVMedType = lin.mVMeds.mType(t)
                If MedTypeViewOfMedType(objType.Type) <> eintView Then Continue For
                For j As Integer = 0 To objType.mintNElem - 1
                    If Not typ.Contains(j + 1) Then Continue For
                    Dim objElem As clsVMedElem = objType.mElem(j)
                    If blnFirstElem Then
                        AddSep(If(blnOpen, fl.mstrSep, fl.mstrBegin) & typ.mstrBegin, lin)
                    Else
                        AddSep(typ.mstrSep, lin)
                    End If
                    Dim pp As clsPrePrin
                    ' Phonetics are always drawn as text; other media show a symbol or a file name
                    ' according to the format's style.
                    If blnPho Then
                        pp = AddPrePrin(objElem.mstrText, MainSty(), menuField.Med, menuCont.MedText, lin, Nothing, objElem, 0, 1)
                    ElseIf mFormat.meintMedStyle = menuMedStyle.SmallSymbol Or mFormat.meintMedStyle = menuMedStyle.LargeSymbol Then
                        pp = AddPrePrin(SymbolOfView(eintView), MainSty(), menuField.Med, menuCont.SymbolMed, lin, Nothing, objElem, 0, 1)
                        ' Large when the format or this type asks for it; FontOf then passes the
                        ' enlarging factor.
                        pp.mblnLarge = mFormat.mblnMedLarge Or typ.mblnLarge
                    Else
                        pp = AddPrePrin(FileText(objElem.mstrText), MainSty(), menuField.Med, menuCont.MedText, lin, Nothing, objElem, 0, 1)
                    End If
                    blnOpen = True
                    blnFirstElem = False
                Next
            Next
            If Not blnFirstElem Then AddSep(typ.mstrEnd, lin)
        Next
        If blnOpen Then AddSep(fl.mstrEnd, lin)
    End Sub

    ' A media file name as the format's media style shows it.
    Private Function FileText(ByVal vstrFile As String) As String
        ' Both slash kinds count once unified. For "a/b/c.wav", File gives "c.wav", FolderFile
        ' gives "b\c.wav", and the path style prefixes mstrMedPath to "a\b\c.wav".
        Dim strName As String = vstrFile.Replace("/", "\")
        Dim intSlash As Integer = InStrRev(strName, "\")
        Select Case mFormat.meintMedStyle
            Case menuMedStyle.File
                Return Mid(strName, intSlash + 1)
            Case menuMedStyle.FolderFile
                ' A name whose only slash is at the start, or that has none, is returned whole.
                If intSlash > 1 Then
                    Dim intFolder As Integer = InStrRev(strName, "\", intSlash - 1)
                    Return Mid(strName, intFolder + 1)
                End If
                Return strName
            Case Else
                Return mFormat.mstrMedPath & strName
        End Select
    End Function

    '=============================================================================================
    ' Fill-in of a translation
    '=============================================================================================

    ''' <summary>
    ''' Makes (or renews) the translation fill-in of this half: its solution is the text of the
    ''' lines that vstrTransMx marks ("; " between lines), the other right answers of those lines
    ''' count as right too.
    ''' </summary>
    Friend Sub FillInForTranslation(ByVal vintLang As Integer, ByVal vstrTransMx As String, ByVal vVF As clsVF, ByVal vintVocID As Integer, _
                                    ByVal vintQLang As Integer, ByVal vIndex As clsIndex, ByVal vstrIndexPathFile As String, _
                                    ByVal vQVEntry As clsVEntry, ByVal vstrQTransMx As String)
        If mVEntry Is Nothing Then Exit Sub
        If mFillIns Is Nothing Then mFillIns = New clsFillIns
        Dim lstSolve As New List(Of String)
        Dim lstAlt As New List(Of String)
        Dim intFirst As Integer = -1
        For i As Integer = 0 To mVEntry.mintNVLin - 1
            ' vstrTransMx has one character per line, and "1" picks the line. Empty and comment
            ' lines are left out, and a matrix shorter than the entry picks no line beyond its
            ' end.
            If Mid(vstrTransMx, i + 1, 1) = "1" AndAlso mVEntry.mVLin(i).IsCounted AndAlso Not mVEntry.mVLin(i).IsEmpty Then
                Dim rtf As New clsRTF
                ' Each picked line's text passes through clsRTF before it becomes one part of the
                ' solution.
                rtf.FromVocFormat(mVEntry.mVLin(i).mstrText, "", False, False, Nothing)
                lstSolve.Add(rtf.ToVocFormat(Nothing, False, True, False))
                If intFirst < 0 Then intFirst = i
                With mVEntry.mVLin(i).mVAdds.mType(clsVAdds.menuType.Rig)
                    For j As Integer = 0 To .mintNElem - 1
                        lstAlt.Add(.mElem(j).mstrText)
                    Next
                End With
            End If
        Next
        Dim fi As clsFillIn = Nothing
        ' A set holds one translation fill-in: an existing one is updated, so repeated calls add
        ' no more.
        For k As Integer = 1 To mFillIns.Count
            If mFillIns.FillIn(k).meintType = clsFillIn.menuType.Translation Then fi = mFillIns.FillIn(k) : Exit For
        Next
        If fi Is Nothing Then
            fi = New clsFillIn
            fi.meintType = clsFillIn.menuType.Translation
            mFillIns.Add(fi)
        End If
        fi.mintLang = vintLang
        fi.mstrSolve = String.Join("; ", lstSolve.ToArray())
        fi.mstrAlternatives = String.Join(ControlChars.NullChar, lstAlt.ToArray())
        ' 0 when no line was picked; otherwise the first picked index plus one.
        fi.mintIVLinIndexPlus1 = intFirst + 1
    End Sub

    '=============================================================================================
    ' Layout
    '=============================================================================================

    Private Function FontOf(ByVal vintSty As Integer, ByVal vintScale As Integer, ByVal vblnItalic As Boolean, ByVal vblnLarge As Boolean) As Font
        ' One font per combination of style, scale, italic and large; all are kept until Dispose.
        Dim strKey As String = vintSty & "|" & vintScale & "|" & vblnItalic & "|" & vblnLarge
        Dim fnt As Font = Nothing
        If Not mFonts.TryGetValue(strKey, fnt) Then
            Dim intCS As Integer = 0
            ' Large pieces pass the factor 1.6 to FontOfSty.
            fnt = clsRTF.FontOfSty(Stys(), vintSty, intCS, If(vblnLarge, 1.6F, -1.0F), vintScale, If(vblnItalic, FontStyle.Italic, FontStyle.Regular))
            mFonts(strKey) = fnt
        End If
        Return fnt
    End Function

    Private Shared Function MeasureFormat() As StringFormat
        ' A clone of the typographic format that measures trailing spaces, so a word's width
        ' includes its following blank. Callers dispose their clone.
        Dim sf As StringFormat = CType(StringFormat.GenericTypographic.Clone(), StringFormat)
        sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces
        Return sf
    End Function

    ''' <summary>
    ''' Lays the pieces out into lines of width vintW. The scale step starts at vintExpNorm and
    ''' goes up to vintExpMax while the text fits the height vintH, or down to vintExpMin until it
    ''' fits; mintScaleAdd gets the step and mblnUseVsb tells whether it is still too high.
    ''' Alignment: 0 left/top, 1 centre, 2 right/bottom. A paragraph adds vsngParaFact / 2 of a
    ''' line height.
    ''' </summary>
    Friend Sub Layout(ByVal g As Graphics, ByVal veintCT As genuCT, ByVal vintW As Integer, ByVal vintH As Integer, ByVal vshoAlX As Integer, _
                      ByVal vshoAlY As Integer, ByVal vintExpNorm As Integer, ByVal vintExpMin As Integer, ByVal vintExpMax As Integer, _
                      ByVal vblnNoScale As Boolean, ByVal vsngParaFact As Single, ByVal vblnNotTrans As Boolean, _
                      Optional ByVal vblnX As Boolean = False, Optional ByVal vColors As clsColors = Nothing, _
                      Optional ByVal vsngFacX As Single = 1, Optional ByVal vsngFacY As Single = 1)
        ' Tiny or zero sizes are raised so layout still runs.
        vintW = Math.Max(vintW, 20)
        vintH = Math.Max(vintH, 1)
        If vintExpMin > vintExpMax Then
            Dim intHelp As Integer = vintExpMin : vintExpMin = vintExpMax : vintExpMax = intHelp
        End If
        ' Example: norm 2, min -1, max 3. If scale 2 fits, 3 is tried and kept if it fits.
        ' Otherwise 1, 0 and -1 are tried in turn, stopping at the first that fits or at -1.
        Dim intScale As Integer = Math.Min(Math.Max(vintExpNorm, vintExpMin), vintExpMax)
        Using sf As StringFormat = MeasureFormat()
            If Not vblnNoScale Then
                If LayoutAt(g, sf, vintW, intScale, vsngParaFact) <= vintH Then
                    Do While intScale < vintExpMax AndAlso LayoutAt(g, sf, vintW, intScale + 1, vsngParaFact) <= vintH
                        intScale += 1
                    Loop
                Else
                    Do While intScale > vintExpMin AndAlso LayoutAt(g, sf, vintW, intScale, vsngParaFact) > vintH
                        intScale -= 1
                    Loop
                End If
            End If
            ' Run again at the chosen scale, because each LayoutAt call overwrites mPrin.
            mintTotalH = LayoutAt(g, sf, vintW, intScale, vsngParaFact)
        End Using
        mintScaleAdd = intScale
        mintVisibleH = vintH
        ' A text that is still too high needs the scroll bar, and its vertical alignment is
        ' skipped below.
        mblnUseVsb = mintTotalH > vintH

        ' Horizontal alignment per screen line, vertical for the whole text.
        Dim intAlX As Integer = Math.Min(Math.Max(vshoAlX, 0), 2)
        Dim intAlY As Integer = Math.Min(Math.Max(vshoAlY, 0), 2)
        Dim intFrom As Integer = 1
        ' Screen lines are runs of pieces with the same bottom and rising X. Each line shifts by
        ' half (centre) or all (right) of its free width: width 200, line ending at 150, centred
        ' gives 50 * 1 \ 2 = 25.
        Do While intFrom <= mintNPrin
            Dim intTo As Integer = intFrom
            Do While intTo < mintNPrin AndAlso mPrin(intTo + 1).mintY + mPrin(intTo + 1).mintH = mPrin(intFrom).mintY + mPrin(intFrom).mintH _
                     AndAlso mPrin(intTo + 1).mintX > mPrin(intTo).mintX
                intTo += 1
            Loop
            Dim intDX As Integer = (vintW - (mPrin(intTo).mintX + mPrin(intTo).mintW)) * intAlX \ 2
            For k As Integer = intFrom To intTo
                ' A line wider than the pane is not shifted left.
                mPrin(k).mintX += Math.Max(intDX, 0)
            Next
            intFrom = intTo + 1
        Loop
        ' Example: height 100, text 60, aligned to the bottom gives (100 - 60) * 2 \ 2 = 40.
        Dim intDY As Integer = If(mblnUseVsb, 0, (vintH - mintTotalH) * intAlY \ 2)
        For k As Integer = 1 To mintNPrin
            mPrin(k).mintY += intDY
        Next

        ' The places of the gaps; the fill-ins learn the scale of this pane.
        For k As Integer = 1 To mintNPrin
            Dim pp As clsPrePrin = mPrePrin(mPrin(k).mintPrePrin)
            ' Gaps are never broken, so each numbered gap gives exactly one place.
            If pp.meintField = menuField.Gap And pp.mintFillIn > 0 Then
                Dim gap As New clsPrinGap
                gap.mintFillIn = pp.mintFillIn
                gap.mintPrePrin = mPrin(k).mintPrePrin
                gap.mintXPosMark = mPrin(k).mintX
                gap.mintXEndMark = mPrin(k).mintX + mPrin(k).mintW
                gap.mintYPos = mPrin(k).mintY
                gap.mintYEnd = mPrin(k).mintY + mPrin(k).mintH
                mintNPrinGap += 1
                ReDim Preserve mPrinGap(mintNPrinGap)
                mPrinGap(mintNPrinGap) = gap
                If pp.mblnIsFillIn AndAlso mFillIns IsNot Nothing AndAlso mFillIns.FillIn(pp.mintFillIn) IsNot Nothing Then
                    ' The pane index is clamped to 0..4 before it indexes mintScaleAddOfCT.
                    Dim intCT As Integer = Math.Min(Math.Max(CInt(veintCT), 0), 4)
                    mFillIns.FillIn(pp.mintFillIn).mintScaleAddOfCT(intCT) = intScale
                End If
            End If
        Next
        mblnAllowsPaint = True
    End Sub

    ' Lays out at one scale step from the top left; gives the total height.
    Private Function LayoutAt(ByVal g As Graphics, ByVal sf As StringFormat, ByVal vintW As Integer, ByVal vintScale As Integer, ByVal vsngParaFact As Single) As Integer
        ' Starts from empty arrays; Layout calls this once for each scale it tries.
        ReDim mPrin(0)
        mintNPrin = 0
        ReDim mPrinGap(0)
        mintNPrinGap = 0
        Dim intX As Integer = 0
        Dim intY As Integer = 0
        Dim intLineStart As Integer = 1
        Dim intLastPar As Integer = -1
        Dim intLastH As Integer = mintLineH
        For p As Integer = 1 To mintNPrePrin
            Dim pp As clsPrePrin = mPrePrin(p)
            ' Pieces marked invisible take no room.
            If Not pp.mblnVisible Then Continue For
            ' Additions and comment lines are italic, but only for text content, so symbols and
            ' media names stay upright.
            Dim blnItalic As Boolean = pp.meintField = menuField.Add OrElse (pp.mVLin IsNot Nothing AndAlso (pp.mVLin.Type = clsVLin.menuType.Comment Or pp.mVLin.Type = clsVLin.menuType.GeneralComment))
            Dim fnt As Font = FontOf(pp.mintISty, vintScale, blnItalic And pp.meintCont = menuCont.Text, pp.mblnLarge)
            Dim intFontH As Integer = CInt(Math.Ceiling(fnt.GetHeight(g)))
            ' A new paragraph ends the line and adds half the paragraph factor times the previous
            ' piece's height: height 20 and factor 1 give 10 pixels.
            If intLastPar >= 0 And pp.mintPar <> intLastPar Then
                intY = FinishLine(intLineStart, intY, intFontH)
                intY += CInt(intLastH * Math.Max(vsngParaFact, 0) / 2)
                intX = 0
            ElseIf pp.mblnNewLine And intX > 0 Then
                ' A line break only ends a line that already holds something, so a break at a line
                ' start adds no empty line.
                intY = FinishLine(intLineStart, intY, intFontH)
                intX = 0
            End If
            intLastPar = pp.mintPar
            intLastH = intFontH
            If pp.meintField = menuField.Gap Or pp.meintCont = menuCont.SymbolInf Or pp.meintCont = menuCont.SymbolPhr Or pp.meintCont = menuCont.SymbolMed Then
                ' Gaps and symbols are not broken.
                Dim intW As Integer = CInt(Math.Ceiling(g.MeasureString(pp.mstrText, fnt, PointF.Empty, sf).Width))
                If pp.meintField = menuField.Gap And meintGapStyle = menuGapStyle.Block Then
                    ' Block gaps are at least six underscores wide plus 6 pixels, so an empty gap
                    ' still has room; Paint draws the text 3 pixels inside the frame.
                    intW = Math.Max(intW, CInt(g.MeasureString("______", fnt, PointF.Empty, sf).Width)) + 6
                ElseIf pp.meintField <> menuField.Gap Then
                    intW += 4
                End If
                ' A piece that does not fit moves to a new line unless the line is empty, so an
                ' over-wide piece is still placed.
                If intX > 0 And intX + intW > vintW Then
                    intY = FinishLine(intLineStart, intY, intFontH)
                    intX = 0
                End If
                AddPrin(p, pp.mstrText, intX, intW, intFontH, fnt)
                intX += intW
            Else
                For Each strWord As String In SplitWords(pp.mstrText)
                    Dim intW As Integer = CInt(Math.Ceiling(g.MeasureString(strWord, fnt, PointF.Empty, sf).Width))
                    ' Fit is judged without trailing blanks, so a word may end exactly at the
                    ' edge. After a wrap, the leading blanks are removed and the width is measured
                    ' again.
                    Dim intWTrim As Integer = CInt(Math.Ceiling(g.MeasureString(strWord.TrimEnd(), fnt, PointF.Empty, sf).Width))
                    If intX > 0 And intX + intWTrim > vintW Then
                        intY = FinishLine(intLineStart, intY, intFontH)
                        intX = 0
                        strWord = strWord.TrimStart()
                        If strWord = "" Then Continue For
                        intW = CInt(Math.Ceiling(g.MeasureString(strWord, fnt, PointF.Empty, sf).Width))
                    End If
                    AddPrin(p, strWord, intX, intW, intFontH, fnt)
                    intX += intW
                Next
            End If
        Next
        ' Ending the last line gives the total height.
        intY = FinishLine(intLineStart, intY, intLastH)
        Return intY
    End Function

    ' Words with the blanks after them.
    Private Shared Function SplitWords(ByVal vstrText As String) As List(Of String)
        ' A word ends where a non-blank follows a blank, so blanks stay with the word before them.
        ' "a  b c" gives "a  ", "b " and "c"; leading blanks form their own item.
        Dim lst As New List(Of String)
        Dim sb As New System.Text.StringBuilder
        For i As Integer = 0 To vstrText.Length - 1
            Dim chr As Char = vstrText.Chars(i)
            If chr <> " "c And sb.Length > 0 AndAlso sb.Chars(sb.Length - 1) = " "c Then
                lst.Add(sb.ToString())
                sb.Length = 0
            End If
            sb.Append(chr)
        Next
        If sb.Length > 0 Then lst.Add(sb.ToString())
        Return lst
    End Function

    Private Sub AddPrin(ByVal vintPrePrin As Integer, ByVal vstrText As String, ByVal vintX As Integer, ByVal vintW As Integer, ByVal vintH As Integer, ByVal vFont As Font)
        Dim prin As New clsPrin
        prin.mintPrePrin = vintPrePrin
        prin.mstrText = vstrText
        prin.mintX = vintX
        prin.mintW = vintW
        prin.mintH = vintH
        prin.mFont = vFont
        mintNPrin += 1
        ReDim Preserve mPrin(mintNPrin)
        mPrin(mintNPrin) = prin
    End Sub

    ' Ends a screen line: its pieces stand on a common base line. Gives the top of the next line.
    Private Function FinishLine(ByRef rintLineStart As Integer, ByVal vintY As Integer, ByVal vintEmptyH As Integer) As Integer
        ' Pieces of a line stand on the bottom of the tallest. With heights 16 and 20 from top 0,
        ' the 16-high piece gets Y 4 and the next line starts at 20.
        Dim intH As Integer = 0
        For k As Integer = rintLineStart To mintNPrin
            intH = Math.Max(intH, mPrin(k).mintH)
        Next
        ' A line with no pieces adds no height.
        If rintLineStart > mintNPrin Then
            rintLineStart = mintNPrin + 1
            Return vintY
        End If
        For k As Integer = rintLineStart To mintNPrin
            mPrin(k).mintY = vintY + intH - mPrin(k).mintH
        Next
        ' Kept for the scroll bar's small change and as the spacing base of the next paragraph.
        mintLineH = intH
        rintLineStart = mintNPrin + 1
        Return vintY + intH
    End Function

    ''' <summary>
    ''' Lines up the first sentence lines of two panes: the pane whose sentences start higher moves
    ''' them down.
    ''' </summary>
    Friend Shared Sub AdjustPhrYPos(ByVal vVP1 As clsVP, ByVal vVP2 As clsVP)
        If vVP1 Is Nothing Or vVP2 Is Nothing Then Exit Sub
        Dim intP1 As Integer = vVP1.FirstPhrPrin()
        Dim intP2 As Integer = vVP2.FirstPhrPrin()
        ' Nothing is aligned unless both panes have a sentence piece.
        If intP1 = 0 Or intP2 = 0 Then Exit Sub
        ' Example: sentences at Y 40 in pane 1 and 55 in pane 2, so pane 1 moves its pieces from
        ' its first sentence on down by 15.
        Dim intDY As Integer = vVP2.mPrin(intP2).mintY - vVP1.mPrin(intP1).mintY
        If intDY > 0 Then
            vVP1.ShiftDown(intP1, intDY)
        ElseIf intDY < 0 Then
            vVP2.ShiftDown(intP2, -intDY)
        End If
    End Sub

    Private Function FirstPhrPrin() As Integer
        For k As Integer = 1 To mintNPrin
            Dim lin As clsVLin = mPrePrin(mPrin(k).mintPrePrin).mVLin
            If lin IsNot Nothing AndAlso lin.IsPhr Then Return k
        Next
        Return 0
    End Function

    Private Sub ShiftDown(ByVal vintFromPrin As Integer, ByVal vintDY As Integer)
        ' Gap places at or below the first moved piece move with it, so hit tests still match the
        ' drawing.
        Dim intTop As Integer = mPrin(vintFromPrin).mintY
        For k As Integer = vintFromPrin To mintNPrin
            mPrin(k).mintY += vintDY
        Next
        For k As Integer = 1 To mintNPrinGap
            If mPrinGap(k).mintYPos >= intTop Then
                mPrinGap(k).mintYPos += vintDY
                mPrinGap(k).mintYEnd += vintDY
            End If
        Next
        ' The text grows, which may now call for the scroll bar.
        mintTotalH += vintDY
        mblnUseVsb = mintTotalH > mintVisibleH
    End Sub

    ''' <summary>Sets the scroll bar to the text height; vsngPos (0..1) is the relative position.</summary>
    Friend Sub MakeVsbText(ByVal vsb As ScrollBar, Optional ByVal vsngPos As Single = 0)
        If vsb Is Nothing Then Exit Sub
        If mblnUseVsb Then
            vsb.Minimum = 0
            ' Maximum is the last pixel row and LargeChange the visible height, so the highest
            ' reachable Value is Maximum - LargeChange + 1. Text 300 in a 100-high pane gives
            ' Maximum 299, highest Value 200, and vsngPos 0.5 gives 100.
            vsb.Maximum = Math.Max(mintTotalH - 1, 1)
            vsb.LargeChange = Math.Max(Math.Min(mintVisibleH, vsb.Maximum), 1)
            vsb.SmallChange = Math.Max(mintLineH, 1)
            Dim intMax As Integer = Math.Max(vsb.Maximum - vsb.LargeChange + 1, 0)
            vsb.Value = Math.Min(Math.Max(CInt(vsngPos * intMax), 0), intMax)
            vsb.Visible = True
        Else
            ' Without the bar the text is drawn from the top; Paint ignores the bar's value then.
            vsb.Value = Math.Max(vsb.Minimum, 0)
            vsb.Visible = False
        End If
        mblnVsbMade = True
    End Sub

    ''' <summary>The laid-out piece at a point of the text (content coordinates), or Nothing.</summary>
    Friend Function PrinAt(ByVal vintX As Integer, ByVal vintY As Integer) As clsPrin
        For k As Integer = 1 To mintNPrin
            If mPrin(k).Contains(vintX, vintY) Then Return mPrin(k)
        Next
        Return Nothing
    End Function

    '=============================================================================================
    ' Paint
    '=============================================================================================

    ''' <summary>
    ''' Draws the laid-out text at (vintX0 + vintInsetX, vintY0 + vintInsetY), scrolled by the
    ''' scroll bar. vblnGapInput shows the inputs of solved gaps in the colour of their fate;
    ''' with vblnRtfVisible the active gap is left for the input box; vblnHideSymbols leaves out
    ''' symbols; in a translation task lines outside the translation matrix of the pane are dimmed.
    ''' </summary>
    Friend Sub Paint(ByVal veintCT As genuCT, ByVal vblnX As Boolean, ByVal g As Graphics, ByVal vsb As ScrollBar, ByVal vintX0 As Integer, _
                     ByVal vintY0 As Integer, ByVal vintInsetX As Integer, ByVal vintInsetY As Integer, ByVal vintPenWidth As Integer, _
                     ByVal vintClientH As Integer, ByVal vblnTrans As Boolean, ByVal vstrTransMxQU As String, ByVal vstrTransMxAN As String, _
                     ByVal vblnHapi As Boolean, ByVal vblnRtfVisible As Boolean, ByVal vblnHideSymbols As Boolean, ByVal vblnGapInput As Boolean, _
                     ByVal vblnClearBack As Boolean, ByVal vsngFade As Single, ByVal vcolBack As Color, ByVal vActiveFillIn As clsFillIn, _
                     ByVal vintActiveMChoice As Integer, Optional ByVal vsngFacX As Single = 1, Optional ByVal vsngFacY As Single = 1, _
                     Optional ByVal vobjX As Object = Nothing)
        If vblnClearBack Then g.Clear(vcolBack)
        If Not AllowsPaint Then Exit Sub
        ' Scrolling applies only while the scroll bar is in use.
        mintCurTop = If(vsb IsNot Nothing AndAlso mblnUseVsb, vsb.Value, 0)
        ' vsngFade from 0 to 1 becomes an alpha of 0 to 255 for every brush and pen.
        Dim intAlpha As Integer = Math.Min(Math.Max(CInt(255 * vsngFade), 0), 255)
        Dim strTransMx As String = If(veintCT = genuCT.AN, vstrTransMxAN, vstrTransMxQU)
        Using sf As StringFormat = MeasureFormat()
            For k As Integer = 1 To mintNPrin
                Dim prin As clsPrin = mPrin(k)
                Dim pp As clsPrePrin = mPrePrin(prin.mintPrePrin)
                Dim sngX As Single = vintX0 + vintInsetX + prin.mintX * vsngFacX
                Dim sngY As Single = vintY0 + vintInsetY + (prin.mintY - mintCurTop) * vsngFacY
                ' Pieces above the pane or below its client height are skipped.
                If sngY + prin.mintH < vintY0 Or sngY > vintY0 + vintInsetY + vintClientH Then Continue For
                Dim blnSymbol As Boolean = pp.meintCont = menuCont.SymbolInf Or pp.meintCont = menuCont.SymbolPhr Or pp.meintCont = menuCont.SymbolMed
                If blnSymbol And vblnHideSymbols Then Continue For

                Dim colText As Color = mPicStyle.mcolText
                ' Later rules override earlier ones. A style's foreground replaces the picture's
                ' text colour, then come additions and media, symbols and dimmed translation
                ' lines, and last the right or wrong colour of solved gaps.
                If Stys() IsNot Nothing AndAlso Stys().IsValidStyInd(pp.mintISty) AndAlso Not Stys().mSty(pp.mintISty).mcolFore.IsEmpty Then
                    colText = Stys().mSty(pp.mintISty).mcolFore
                End If
                If pp.meintField = menuField.Add Or pp.meintField = menuField.Med Then colText = mPicStyle.mcolAdd
                If blnSymbol Then colText = mPicStyle.mcolSymbol
                ' A line whose character in the pane's translation matrix is "0" is drawn in the
                ' addition colour. Lines beyond a shorter matrix keep their colour.
                If vblnTrans AndAlso pp.mVLin IsNot Nothing AndAlso Mid(If(strTransMx, ""), pp.mVLin.mintIndexInEntry + 1, 1) = "0" Then colText = mPicStyle.mcolAdd
                Dim blnDrawText As Boolean = True

                If pp.meintField = menuField.Gap And pp.mintFillIn > 0 Then
                    Dim fi As clsFillIn = Nothing
                    If pp.mblnIsFillIn And mFillIns IsNot Nothing Then fi = mFillIns.FillIn(pp.mintFillIn)
                    Dim colBack As Color = mPicStyle.mcolGapBack
                    ' The active fill-in gets the active background. While the input box is shown,
                    ' its text is not drawn.
                    If fi IsNot Nothing AndAlso fi Is vActiveFillIn Then
                        colBack = mPicStyle.mcolGapActive
                        If vblnRtfVisible Then blnDrawText = False
                    ElseIf veintCT = genuCT.MC AndAlso pp.mintFillIn = vintActiveMChoice Then
                        colBack = mPicStyle.mcolChoice
                    End If
                    ' A fate above zero shows the right colour and below zero the wrong colour;
                    ' zero keeps the colour chosen before.
                    If fi IsNot Nothing AndAlso vblnGapInput AndAlso fi.mblnSolved Then
                        If fi.mshoFate > 0 Then colText = mPicStyle.mcolRight
                        If fi.mshoFate < 0 Then colText = mPicStyle.mcolWrong
                    End If
                    If meintGapStyle = menuGapStyle.Block Then
                        ' The frame is 2 pixels narrower and 1 lower than the piece, and the text
                        ' then starts 3 pixels in.
                        Dim rect As New Rectangle(CInt(sngX), CInt(sngY), CInt(prin.mintW * vsngFacX) - 2, CInt(prin.mintH * vsngFacY) - 1)
                        Using br As New SolidBrush(Color.FromArgb(intAlpha, colBack)), pen As New Pen(Color.FromArgb(intAlpha, mPicStyle.mcolGapMark), Math.Max(vintPenWidth, 1))
                            g.FillRectangle(br, rect)
                            g.DrawRectangle(pen, rect)
                        End Using
                        sngX += 3
                    End If
                End If

                If blnDrawText Then
                    Using br As New SolidBrush(Color.FromArgb(intAlpha, colText))
                        g.DrawString(prin.mstrText, prin.mFont, br, sngX, sngY, sf)
                    End Using
                End If
            Next
        End Using
    End Sub

    ''' <summary>Shows the hand over symbols and gaps.</summary>
    Friend Sub Pic_MouseMove(ByVal pic As PictureBox, ByVal e As MouseEventArgs, ByVal vintInsetX As Integer, ByVal vintInsetY As Integer, _
                             ByVal vblnGaps As Boolean, ByVal vblnHapi As Boolean)
        ' Mouse coordinates become content coordinates by removing the inset and adding the scroll
        ' of the last Paint; Paint's scale factors are not applied.
        Dim prin As clsPrin = PrinAt(e.X - vintInsetX, e.Y - vintInsetY + mintCurTop)
        Dim blnHand As Boolean = False
        If prin IsNot Nothing Then
            Dim pp As clsPrePrin = mPrePrin(prin.mintPrePrin)
            blnHand = pp.meintCont = menuCont.SymbolInf Or pp.meintCont = menuCont.SymbolPhr Or pp.meintCont = menuCont.SymbolMed _
                      Or (vblnGaps And pp.meintField = menuField.Gap And pp.mintFillIn > 0)
        End If
        Dim cur As Cursor = If(blnHand, Cursors.Hand, Cursors.Default)
        ' The cursor is assigned only when it changes.
        If pic.Cursor IsNot cur Then pic.Cursor = cur
    End Sub

End Class
