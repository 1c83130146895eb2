''' <summary>
''' The user's window options: user level, edit view, selection window, tutor window, memo and
''' the folders of text import and export. Saved with the user as "WinOpt.ini".
''' </summary>
Friend Class clsWinOpt

    ''' <summary>
    ''' SelByUserLevel maps Beginner and Normal to their own argument and every other value,
    ''' including Expert, to the expert argument.
    ''' </summary>
    Friend Enum menuUserLevel
        Beginner = 0
        Normal = 1
        Expert = 2
    End Enum

    ''' <summary>
    ''' The options file sits in the user's folder. SaveVT3 and LoadVT3 both join this name to
    ''' clsUser.PathUser, so a user who has no file yet keeps the defaults below.
    ''' </summary>
    Private Const mstrFILE As String = "WinOpt.ini"

    ''' <summary>
    ''' The level starts at Beginner. The UserLevel property reads and writes this field without any
    ''' range check.
    ''' </summary>
    Private meintUserLevel As menuUserLevel = menuUserLevel.Beginner
    Friend mintUserLevelHintShown As Integer = 0

    ' Edit window (frmDBEdit).
    Friend mblnEditViewRefreshPerm As Boolean = False
    Friend mblnEditShowImmediately As Boolean = True
    Friend mblnEditViewWithRigWro As Boolean = True
    Friend mblnEditViewWithPuz As Boolean = False
    Friend mblnEditViewWithMed As Boolean = True
    Friend mblnEditViewWithInf As Boolean = True
    Friend mblnEditViewWithIPA As Boolean = True
    Friend mblnEditTransferCatEntries As Boolean = True
    Friend mblnEditDelEmptyEntries As Boolean = True
    Friend mblnEditAdjustPhrYPos As Boolean = True
    Friend mshoEditLayoutVok As Short = 1
    Friend mshoEditDbgFontSize As Short = 0
    Friend msngEditExpMin As Single = 8
    Friend msngEditExpMax As Single = 20
    Friend mblnViewResultsValue As Boolean = False
    Friend mblnViewResultsFirstLearned As Boolean = False
    Friend mblnViewResultsLastLearned As Boolean = False
    Friend mblnViewResultsAge As Boolean = False
    Friend mblnViewResultsUnits As Boolean = False
    Friend mblnViewResultsTutBox As Boolean = False
    Friend mblnViewResultsBook As Boolean = False

    ' Selection window (frmFilter).
    Friend mblnFiltShowId As Boolean = False
    Friend mblnFiltStatsLeft As Boolean = False
    Friend mblnFiltChapUnderline As Boolean = True
    Friend mshoFiltFilterTab As Short = 0
    Friend mintFiltFurtherFilter As Integer = 0
    Friend mshoFiltDirStyleSizeAdd As Short = 0
    Friend mintFiltLimit As Integer = 0
    Friend mblnFiltShowFilter As Boolean = False
    Friend mblnFiltFilterCount As Boolean = True

    ' Tutor window (frmTutUnit).
    Friend mblnTuUnShowChapDir As Boolean = True
    Friend mblnTuUnShowRemarks As Boolean = True
    Friend mblnTuUnShowStatus As Boolean = True
    Friend mblnTuUnShowTutSys As Boolean = True
    Friend mblnTuUnGroupByChapters As Boolean = True
    Friend mblnTuUnGroupByTutBox As Boolean = False
    Friend mintTuUnChapDirOpen As Integer = 1
    Friend mintTuUnSuggestTutUnitSize As Integer = 1

    ' Memo (frmMemo): blocks per side (-1 none), order, text size and card backs.
    Friend mshoMemoBlocks As Short = -1
    Friend mshoMemoOrder As Short = 0
    Friend mshoMemoTextSize As Short = 2
    Friend mblnMemoCardsWmf As Boolean = True

    ' Crossword (frmCrossword): font size, text position, text size, mistakes shown.
    Friend mshoCrossFontSize As Short = 1
    Friend mshoCrossTextPos As Short = 3
    Friend mshoCrossTextSize As Short = 1
    Friend mblnCrossShowMistakes As Boolean = False

    ' Text files.
    Friend mstrTextImportPath As String = ""
    Friend mstrTextExportPath As String = ""

    Friend Property UserLevel As menuUserLevel
        Get
            Return meintUserLevel
        End Get
        Set(ByVal value As menuUserLevel)
            meintUserLevel = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the value given for the current user level.
    ''' </summary>
    Friend Function SelByUserLevel(ByVal vblnBeginner As Boolean, ByVal vblnNormal As Boolean, ByVal vblnExpert As Boolean) As Boolean
        ' Case Else also catches values outside the enum, so such a value behaves like Expert.
        Select Case meintUserLevel
            Case menuUserLevel.Beginner : Return vblnBeginner
            Case menuUserLevel.Normal : Return vblnNormal
            Case Else : Return vblnExpert
        End Select
    End Function

    ''' <summary>
    ''' Takes over the values that the file's user options hold too.
    ''' </summary>
    Friend Sub CopyFrom(ByVal vVFUserOpt As clsVFUserOpt)
        ' Only the filter limit is shared with the file's user options. Every other field keeps
        ' its current value.
        mintFiltLimit = vVFUserOpt.mintFiltLimit
    End Sub

    Friend Sub SetToFrm(ByVal frm As frmFilter)
        SetChk(frm.chkShowFilter, mblnFiltShowFilter)
        SetChk(frm.chkFilterCount, mblnFiltFilterCount)
        ' GetFromFrm reads this text back with CultInt, so the formatting here and the parsing
        ' there must stay matched.
        frm.txtLimit.Text = CultStr(mintFiltLimit)
    End Sub

    Friend Sub GetFromFrm(ByVal frm As frmFilter)
        mblnFiltShowFilter = BlnOfChk(frm.chkShowFilter)
        mblnFiltFilterCount = BlnOfChk(frm.chkFilterCount)
        mintFiltLimit = CultInt(frm.txtLimit.Text, 0)
    End Sub

    ''' <summary>
    ''' Sets the memo's menus: text size and card backs. A continued unit keeps the form's state.
    ''' </summary>
    Friend Sub SetToFrm(ByVal frm As frmMemo, ByVal vblnContinueUnit As Boolean)
        Dim shoI As Short
        ' Exactly one of the five text-size items is checked when mshoMemoTextSize is 0 to 4. Any
        ' other value leaves all five unchecked.
        For shoI = 0 To 4
            frm.mmuTextSize(shoI).Checked = (shoI = mshoMemoTextSize)
        Next
        frm.mmuCardsWmf.Checked = mblnMemoCardsWmf
        frm.mmuCardsHatch.Checked = Not mblnMemoCardsWmf
    End Sub

    Friend Sub GetFromFrm(ByVal frm As frmMemo)
        Dim shoI As Short
        For shoI = 0 To 4
            ' If several items are checked, the highest index wins. If none is checked, the stored
            ' text size stays as it was.
            If frm.mmuTextSize(shoI).Checked Then mshoMemoTextSize = shoI
        Next
        ' Only the WMF item is read back. SetToFrm sets the hatch item as its opposite.
        mblnMemoCardsWmf = frm.mmuCardsWmf.Checked
    End Sub

    ''' <summary>
    ''' The rows are font size (6 items), text position (4 items) and text size (5 items). Both
    ''' SetToFrm and GetFromFrm index these rows in the same order as their ashoSel arrays, so a row
    ''' must not be reordered in one place only.
    ''' </summary>
    Private Shared Function CrossMenus(ByVal frm As frmCrossword) As ToolStripMenuItem()()
        Return New ToolStripMenuItem()() { _
            New ToolStripMenuItem() {frm._mmuFontSize_0, frm._mmuFontSize_1, frm._mmuFontSize_2, frm._mmuFontSize_3, frm._mmuFontSize_4, frm._mmuFontSize_5}, _
            New ToolStripMenuItem() {frm._mmuTextPos_0, frm._mmuTextPos_1, frm._mmuTextPos_2, frm._mmuTextPos_3}, _
            New ToolStripMenuItem() {frm._mmuTextSize_0, frm._mmuTextSize_1, frm._mmuTextSize_2, frm._mmuTextSize_3, frm._mmuTextSize_4}}
    End Function

    ''' <summary>
    ''' Sets the crossword's menus: font size, text position, text size and mistakes.
    ''' </summary>
    Friend Sub SetToFrm(ByVal frm As frmCrossword, ByVal vblnContinueUnit As Boolean)
        Dim ammu()() As ToolStripMenuItem = CrossMenus(frm)
        ' Row order matches CrossMenus. For example, mshoCrossTextPos = 3 checks only
        ' _mmuTextPos_3 and unchecks the other three.
        Dim ashoSel() As Short = {mshoCrossFontSize, mshoCrossTextPos, mshoCrossTextSize}
        For intMenu As Integer = 0 To 2
            For i As Integer = 0 To ammu(intMenu).Length - 1
                ammu(intMenu)(i).Checked = (i = ashoSel(intMenu))
            Next
        Next
        frm.mmuShowMistakes.Checked = mblnCrossShowMistakes
    End Sub

    Friend Sub GetFromFrm(ByVal frm As frmCrossword)
        Dim ammu()() As ToolStripMenuItem = CrossMenus(frm)
        ' The array is preloaded with the stored values, so a menu row that has no checked item
        ' keeps its previous selection.
        Dim ashoSel() As Short = {mshoCrossFontSize, mshoCrossTextPos, mshoCrossTextSize}
        For intMenu As Integer = 0 To 2
            For i As Integer = 0 To ammu(intMenu).Length - 1
                ' The last checked item in a row wins. For example, if items 1 and 4 of the
                ' font-size row are both checked, mshoCrossFontSize becomes 4.
                If ammu(intMenu)(i).Checked Then ashoSel(intMenu) = CShort(i)
            Next
        Next
        mshoCrossFontSize = ashoSel(0)
        mshoCrossTextPos = ashoSel(1)
        mshoCrossTextSize = ashoSel(2)
        mblnCrossShowMistakes = frm.mmuShowMistakes.Checked
    End Sub

    Friend Function SaveVT3(ByVal vUser As clsUser) As Boolean
        ' The path is the user's folder plus WinOpt.ini. clsSettingsFile.Save writes this object
        ' there, and its Boolean result is passed straight back to the caller.
        Return clsSettingsFile.Save(Me, IO.Path.Combine(vUser.PathUser, mstrFILE))
    End Function

    Friend Function LoadVT3(ByVal vUser As clsUser) As Boolean
        ' The same path as SaveVT3 is used, so a save followed by a load round-trips through one
        ' file. clsSettingsFile.Load's Boolean result is returned unchanged.
        Return clsSettingsFile.Load(Me, IO.Path.Combine(vUser.PathUser, mstrFILE))
    End Function
End Class
