' Sets up and drives a vocabulary filter window. The constructor wraps the numeric text boxes and
' chooses between hosting the form as an MDI child or as a sizable modal dialog. It also builds
' the chapter-directory helpers and a four-column DataTable for the filter grid. CallShow stores
' the caller and its options in fields before handing the form to the frame, and returns whatever
' result field is set by then. On activation the form shows either the chapter directory or the
' criteria grid, and may offer the user a higher user level. The combo handlers check
' mblnInitializeDone and mblnChanging, so refilling lists does not trigger recounts or redraws;
' the Apply button writes the selection count into lblSel, which the limit combo reads back.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.Drawing
Imports System.Data
Imports Vokabeltrainer.modCommonVar
Imports Vokabeltrainer.modCommonControl

Partial Friend Class frmFilter
    Inherits System.Windows.Forms.Form

    'Call_Zeugs
    Private meintCall_Client As menuClient
    ''' <summary>
    ''' Set by CallShow from its argument, together with mblnCall_ShowChange, for each call.
    ''' </summary>
    Private mblnCall_CurTutSelection As Boolean
    Private mblnCall_ShowChange As Boolean

    Private meintFilterRowFT(0) As modMain.genuFT
    Private mstrFilterRowField(0) As String

    Public Sub New()
        MyBase.New()
        InitializeComponent()

        ' For every From box the ninth argument equals the lower bound (0), and for every To box
        ' it equals the upper bound, e.g. 9999 for age and 999 for unit count.
        mTxtAgeFrom = New clsTxtNum(txtAgeFrom, False, True, False, 0, 9999, 1, 10, 0, "", "", False, -1, False)
        mTxtAgeTo = New clsTxtNum(txtAgeTo, False, True, False, 0, 9999, 1, 10, 9999, "", "", False, -1, False)
        mTxtUnitCountFrom = New clsTxtNum(txtUnitCountFrom, False, True, False, 0, 999, 1, 10, 0, "", "", False, -1, False)
        mTxtUnitCountTo = New clsTxtNum(txtUnitCountTo, False, True, False, 0, 999, 1, 10, 999, "", "", False, -1, False)
        mTxtValFrom = New clsTxtNum(txtValFrom, False, False, False, 0, 100, 1, 10, 0, "", "", False, -1, False)
        mTxtValTo = New clsTxtNum(txtValTo, False, False, False, 0, 100, 1, 10, 100, "", "", False, -1, False)
        mTxtLimit = New clsTxtNum(txtLimit, True, False, False, 0, 999999, 1, 10, 0, "", "", False, -1, False)

        ' The notification flag decides the hosting mode. An MDI child lives inside the frame and
        ' hides OK/Cancel; the modal variant shows them.
        If gNotify.Filter_mblnMdiChild Then
            meintForm = modForms.genuForm.Filter_MdiChild
            MdiParent = gfrmFrame
            gfrmFrame.Show()
            cmdOK.Visible = False
            cmdCancel.Visible = False
        Else
            meintForm = modForms.genuForm.Filter_Modal
            StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
            ControlBox = True
            ' Minimum and maximum width both equal the current width, so the dialog can only be
            ' resized vertically, between Pix(420) and Pix(2000).
            Me.MinimumSize = New System.Drawing.Size(Me.Width, Pix(420))
            Me.MaximumSize = New System.Drawing.Size(Me.Width, Pix(2000))
            MaximizeBox = True
            MinimizeBox = False
            cmdOK.Visible = True
            cmdCancel.Visible = True
        End If

        mChapDirs = New clsChapDirs(clsChapDirs.menuDirType.ChapDir, picChapDir, vsbChapDir)
        mChapDirCbos = New clsChapDirCbos(_cboChapter_0, _cboChapter_1, _cboChapter_2, _cboChapter_3)
        mSelection = New clsSelection()

        ' Runs while mblnInitializeDone is still False, so the SelectedIndexChanged events raised
        ' by filling the combos return immediately.
        UIChanged(clsUserInterface.menuResolveMode.FirstTimeStoreIDs)
        ColorsChanged(clsColors.menuResolveMode.FirstTimeStoreColors)

        ' The chapter directory starts empty and mblnFilterMade False, so the first activation
        ' builds both the directory and the filter grid.
        mChapDirs.Clear()
        mblnFilterMade = False
        mblnInitializeDone = True

        ' Backing table for the filter grid; all four columns hold strings, named by the shared
        ' column-name constants.
        mdtabFilter = New DataTable()
        With mdtabFilter.Columns
            .Add(New DataColumn(mstrCOL_STR_FIELD_CAPTION, System.Type.GetType("System.String")))
            .Add(New DataColumn(mstrCOL_STR_VALUE, System.Type.GetType("System.String")))
            .Add(New DataColumn(mstrCOL_STR_RANGE, System.Type.GetType("System.String")))
            .Add(New DataColumn(mstrCOL_STR_CHANGE, System.Type.GetType("System.String")))
        End With

        ' With cboLimitCrit at index 0 after UIChanged, this shows lblLimit and hides txtLimit.
        ShowControls()
    End Sub

    ''' <summary>
    ''' Resets the result to None first. The value returned is whatever meintCall_Result holds once
    ''' ShowWithCmdGen returns. A Frame client gets the MDI-child form id; every other client gets
    ''' the modal one.
    ''' </summary>
    Friend Function CallShow(ByVal veintClient As menuClient, ByVal vblnShowChange As Boolean, ByVal vblnCurTutSelection As Boolean) As System.Windows.Forms.DialogResult
        meintCall_Result = System.Windows.Forms.DialogResult.None
        meintCall_Client = veintClient
        mblnCall_ShowChange = vblnShowChange
        mblnCall_CurTutSelection = vblnCurTutSelection

        Select Case veintClient
            Case menuClient.Frame
                gfrmFrame.ShowWithCmdGen(Me, modForms.genuForm.Filter_MdiChild)
            Case Else
                gfrmFrame.ShowWithCmdGen(Me, modForms.genuForm.Filter_Modal)
        End Select

        Return meintCall_Result
    End Function

#Region "UI geändert"
    ''' <summary>
    ''' Rebuilds all captions and combo lists for the current interface language. Each combo is
    ''' reset to its first entry, so any previous selection is discarded.
    ''' </summary>
    Friend Sub UIChanged(ByVal veintMode As clsUserInterface.menuResolveMode)
        'UPGRADE_WARNING: Couldn't resolve default property of object ToolTip1. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        Ty(Me, ToolTip1, meintForm, veintMode)

        ' Keeps cboFILTER_MISC_SelectedIndexChanged from recomputing chapter state while cboVal,
        ' cboAge and cboUnitCount are cleared and refilled; reset at the end.
        mblnChanging = True
        With cboVal
            .Items.Clear()
            .Items.Add(Ty("(Wertung: alle)§01490§"))
            .Items.Add(Ty("Wertung:   0 %          (neue Vokabeln)§01491§"))
            .Items.Add(Ty("Wertung:   0 -   60 % (neu oder schlecht)§01492§"))
            .Items.Add(Ty("Wertung:   1 -   60 % (schlecht)§01493§"))
            .Items.Add(Ty("Wertung:   1 -   80 % (schlecht oder mittel)§01494§"))
            .Items.Add(Ty("Wertung: 60 -   80 % (mittel)§01495§"))
            .Items.Add(Ty("Wertung: 60 - 100 % (mittel oder gut)§01496§"))
            .Items.Add(Ty("Wertung: 80 - 100 % (gut)§01497§"))
        End With
        SetCbo(cboVal, 0)

        ' The entries are given as one '#'-separated string; the last argument selects the entry
        ' at index 0.
        CboFill(cboAge, Ty("(Alter: alle)#Alter: 1 Tag#Alter: 3 Tage#Alter: 1 Woche#Alter: 2 Wochen#Alter: 4 Wochen#Alter: 3 Monate#Alter: 6 Monate#Alter: 1 Jahr#Alter: 2 Jahre#Alter: 3 Jahre§01498§"), 0)
        CboFill(cboUnitCount, Ty("(Lektionen: alle)#Lektionen: 0#Lektionen: 0-1#Lektionen: 0-2#Lektionen: 0-3#Lektionen: 0-5#Lektionen: 0-10#Lektionen: 0-15#Lektionen: 0-20#Lektionen: 0-30#Lektionen: 0-50#Lektionen: 0-100§01499§"), 0)

        CboFill(cboBoole, Ty("y (= Normalfall: ganz neu auswählen)§01500§"), 0)
        With cboBoole
            .Items.Clear()
            .Items.Add(Ty("y (= Normalfall: ganz neu auswählen)§01501§"))
            .Items.Add(Ty("x (letzte Auswahl unverändert beibehalten)§01502§"))
            .Items.Add(Ty("NOT y (diese Auswahl umdrehen)§01503§"))
            .Items.Add(Ty("NOT x (letzte Auswahl umdrehen)§01504§"))
            .Items.Add(Ty("x OR y (beide Auswahlen zusammenlegen)§01505§"))
            .Items.Add(Ty("x AND y (nur beiden Gemeinsames auswählen)§01506§"))
            .Items.Add(Ty("x EOR y (nur genau einmal ausgewählte Vokabeln)§01507§"))
            .Items.Add(Ty("NOT x OR NOT y (mind. einmal nicht ausgewählte)§01508§"))
            .Items.Add(Ty("NOT x AND NOT y (beide Male nicht ausgewählte)§01509§"))
            .Items.Add(Ty("NOT x EOR NOT y (nur genau einmal ausgewählte)§01510§"))
            .Items.Add(Ty("x OR NOT y§01511§"))
            .Items.Add(Ty("x AND NOT y§01512§"))
            .Items.Add(Ty("x EOR NOT y§01513§"))
            .Items.Add(Ty("NOT x OR y§01514§"))
            .Items.Add(Ty("NOT x AND y§01515§"))
            .Items.Add(Ty("NOT x EOR y§01516§"))
        End With
        SetCbo(cboBoole, 0)

        Dim strSepack As String
        strSepack = "--------------------"

        ' Tx replaces each ~1 with the dashed line, which puts separators at indices 1, 5, 8 and
        ' 11. The bookmark entries end up at 12 and 13, matching the cases in
        ' cboLimitCrit_SelectedIndexChanged and ShowControls.
        CboFill(cboLimitCrit, Tx(Ty("Alle#~1#Die ersten ...#Die letzten ...#Per Zufall ...#~1#Die schlechtesten ...#Die besten ...#~1#Die ältesten ...#Die frischesten ...#~1#Alle mit Lesezeichen#Alle ohne Lesezeichen§01517§"), strSepack), 0)
        mblnChanging = False
    End Sub
#End Region

#Region "Farben geändert"
    ''' <summary>
    ''' Highlights whichever of cmdChapDir and cmdCrit matches the view on display. With
    ''' mblnShowingCrit True, cmdCrit gets the highlight colors and cmdChapDir the normal control
    ''' colors, and the reverse otherwise.
    ''' </summary>
    Friend Sub ColorsChanged(ByVal veintMode As clsColors.menuResolveMode)
        gColors.NewColors(Me, meintForm, veintMode)
        cmdTutor.BackColor = gColors(clsColors.menuType.SystemControl)
        cmdTutor.ForeColor = gColors(clsColors.menuType.SystemControlText)
        If mblnShowingCrit Then
            cmdChapDir.BackColor = gColors(clsColors.menuType.SystemControl)
            cmdChapDir.ForeColor = gColors(clsColors.menuType.SystemControlText)
            cmdCrit.BackColor = gColors(clsColors.menuType.SystemHighlight)
            cmdCrit.ForeColor = gColors(clsColors.menuType.SystemHighlightText)
        Else
            cmdChapDir.BackColor = gColors(clsColors.menuType.SystemHighlight)
            cmdChapDir.ForeColor = gColors(clsColors.menuType.SystemHighlightText)
            cmdCrit.BackColor = gColors(clsColors.menuType.SystemControl)
            cmdCrit.ForeColor = gColors(clsColors.menuType.SystemControlText)
        End If
        picChapDir.BackColor = gColors(clsColors.menuType.ChapDir)
    End Sub
#End Region


    ''' <summary>
    ''' Returns at once while mblnActivated is set, so the setup below runs once until that flag is
    ''' cleared.
    ''' </summary>
    Friend Sub frmFilter_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        Dim vstrText As String

        If mblnActivated Then
            Exit Sub
        Else
            mblnActivated = True
        End If

        mChapDirs.blnShowChapDirRunning = False
        mChapDirs.LastLineClear()
        mChapDirs.blnAllowMouseButton = False

        ' Only a Frame client keeps the previous chapter directory and filter. Other clients get
        ' both rebuilt on each activation.
        If meintCall_Client <> menuClient.Frame Then
            mChapDirs.Clear()
            mblnFilterMade = False
        End If

        'Filter ganz unten anzeigen
        SetLevel(True)
        If meintCall_Client = menuClient.Frame Then gfrmFrame.TutPicShow(Nothing)

        If Not mblnShowingCrit Then
            SecureSetFocus(picChapDir)
            ' Builds the directory on first use; otherwise it only refreshes the scrollbar, marks
            ' it visible and repaints the picture box.
            If Not mChapDirs.blnMade Then ChapDirPrepare() Else mChapDirs.RefreshVsb(False, False, mblnChanging, gDirStyles, -1, -1) : mChapDirs.blnVisible = True : picChapDir.Invalidate()
        Else
            If Not mblnFilterMade Then FilterPrepare()
            ' If the grid has no rows, Rows(0) throws and the empty Catch leaves focus where it
            ' was.
            Try
                dgvFilter.CurrentCell = dgvFilter.Rows(0).Cells(mstrCOL_STR_VALUE)
                SecureSetFocus(dgvFilter)
            Catch ex As Exception

            End Try

            mintLastNCond = -1
            FilterShowCount(1)
        End If
        ' Clears the selected count in the status bar before showing it.
        gStatus.mintSelected = 0
        gStatus.Show()
        MousePointerDefault()

        ' The user-level hint is only offered when the form runs inside the frame.
        If meintCall_Client = menuClient.Frame Then
            Select Case gWinOpt.UserLevel
                Case clsWinOpt.menuUserLevel.Expert
                Case clsWinOpt.menuUserLevel.Beginner
                    If (gUser.mintSession >= 10 And gWinOpt.mintUserLevelHintShown < 10) Or (gUser.mintSession >= mintGRID_VSB_WIDTH_PX And gWinOpt.mintUserLevelHintShown < mintGRID_VSB_WIDTH_PX) Then
                        ' Limits prompts to one per ten sessions. For example, a session count of
                        ' 10 with hintShown 0 passes both tests, and storing 10 afterwards
                        ' suppresses the prompt until at least session 20.
                        If gUser.mintSession >= gWinOpt.mintUserLevelHintShown + 10 Then
                            vstrText = Tx(Ty("Sie haben jetzt ~1-mal mit dem Vokabeltrainer trainiert.§01518§"), CultStr(gUser.mintSession)) & " "
                            vstrText = vstrText & Ty("Wenn Sie mit den Grundfunktionen der Kapitelauswahl und der Trainingstypen vertraut geworden sind, ist es empfehlenswert, nun vom 'Einsteigermodus' auf den 'Normalmodus' umzuschalten, damit Sie weitere Funktionen nutzen können.§01519§") & " "
                            vstrText = vstrText & Ty("Mit Hilfe der 1-/2-/3-Stufen-Symbole unten rechts in der Symbolleiste können Sie den Modus jederzeit wechseln.§01520§") & vbNewLine & vbNewLine
                            vstrText = vstrText & Ty("Möchten Sie jetzt in den 'Normalmodus' (2-Stufen-Symbol) wechseln?§01521§")
                            ' Yes switches level by calling the frame's level-2 button handler
                            ' directly. No and Cancel leave the level unchanged.
                            If MsgBox(vstrText, MsgBoxStyle.YesNoCancel, Ty("Empfehlung: Normalmodus§01522§")) = MsgBoxResult.Yes Then
                                gfrmFrame.cmdUserLevel_Click(gfrmFrame._cmdUserLevel_2, New EventArgs())
                            End If
                            ' Recorded and saved whatever the answer, so declining also postpones
                            ' the next prompt.
                            gWinOpt.mintUserLevelHintShown = gUser.mintSession
                            SaveUser(gUser)
                        End If
                    End If
                Case clsWinOpt.menuUserLevel.Normal
                    ' Example: session 25 with hintShown 12 gives 25 >= 25, 12 < 25 and 25 >= 22,
                    ' so the prompt appears. Afterwards hintShown is 25 and the outer test stays
                    ' False from then on.
                    If gUser.mintSession >= 25 And gWinOpt.mintUserLevelHintShown < 25 Then
                        If gUser.mintSession >= gWinOpt.mintUserLevelHintShown + 10 Then
                            vstrText = Tx(Ty("Sie haben jetzt ~1-mal mit dem Vokabeltrainer trainiert.§01523§"), CultStr(gUser.mintSession)) & " "
                            vstrText = vstrText & Ty("Wenn Sie noch weitere Funktionen für die Kapitelauswahl und die Auswahl der Trainingstypen nutzen möchten, können Sie vom 'Normalmodus' auf den 'Expertenmodus' umschalten.§01524§") & " "
                            vstrText = vstrText & Ty("Mit Hilfe der 1-/2-/3-Stufen-Symbole unten rechts in der Symbolleiste können Sie den Modus jederzeit wechseln.§01525§") & vbNewLine & vbNewLine
                            vstrText = vstrText & Ty("Möchten Sie jetzt in den 'Expertenmodus' (3-Stufen-Symbol) wechseln?§01526§")
                            If MsgBox(vstrText, MsgBoxStyle.YesNoCancel, Ty("Vorschlag: Expertenmodus§01527§")) = MsgBoxResult.Yes Then
                                gfrmFrame.cmdUserLevel_Click(gfrmFrame._cmdUserLevel_3, New EventArgs())
                            End If
                            gWinOpt.mintUserLevelHintShown = gUser.mintSession
                            SaveUser(gUser)
                        End If
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Appends to mChange while keeping mintNChange as the last used index. When it outgrows
    ''' mintMChange, capacity grows with ten spare slots. Example: N=5, M=5 gives N=6, then M=16,
    ''' and ReDim Preserve keeps entries 0 to 5.
    ''' </summary>
    Private Sub ChangeApplyAppendFiltChange1(ByVal vNewChange As clsFilterChange)
        mintNChange += 1
        If mintNChange > mintMChange Then
            mintMChange = mintNChange + 10
            ReDim Preserve mChange(mintMChange)
        End If
        mChange(mintNChange) = vNewChange
    End Sub



    'UPGRADE_WARNING: Event cboAge.SelectedIndexChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    'UPGRADE_WARNING: Event cboVal.SelectedIndexChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    'UPGRADE_WARNING: Handles property cboVal.SelectedIndexChanged. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
    'UPGRADE_WARNING: Handles property cboAge.SelectedIndexChanged. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
    Private Sub cboFILTER_MISC_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVal.SelectedIndexChanged, cboAge.SelectedIndexChanged, cboUnitCount.SelectedIndexChanged
        ' Shared by the rating, age and unit-count combos. It is ignored during construction and
        ' during programmatic refills; otherwise it recomputes chapter state and redraws the
        ' directory.
        If mblnInitializeDone = False Then Exit Sub
        If mblnChanging = False Then
            SetChapState()
            RefreshChapDir(False, False)
        End If
    End Sub

    'UPGRADE_WARNING: Event cboBoole.SelectedIndexChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    'UPGRADE_WARNING: Handles property cboBoole.SelectedIndexChanged. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
    Private Sub cboBoole_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBoole.SelectedIndexChanged
        If mblnInitializeDone = False Then Exit Sub
        ' Recounts only when automatic counting is switched on; otherwise the user counts via
        ' cmdFilterCount.
        If BlnOfChk(chkFilterCount) Then FilterShowCount(1)
    End Sub

    'UPGRADE_WARNING: Event cboLimitCrit.SelectedIndexChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    'UPGRADE_WARNING: Handles property cboLimitCrit.SelectedIndexChanged. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
    Private Sub cboLimitCrit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLimitCrit.SelectedIndexChanged
        Dim intListIndex As Integer

        If mblnInitializeDone = False Then Exit Sub

        intListIndex = cboLimitCrit.SelectedIndex

        ' With index 0 (no limit), the limit box takes the current selection count shown in
        ' lblSel. Every other choice restores mintLimitCopy.
        If intListIndex = 0 Then
            'eben nicht limitiert -> wieder übernehmen, was im Label als Anzahl steht!
            mTxtLimit.FromSng(CultSng(lblSel.Text, 0), True)
        Else
            mTxtLimit.FromInt(mintLimitCopy, True)
        End If

        Select Case cboLimitCrit.SelectedIndex
            Case 0
                'eben noch nicht limitiert
                lblLimit.Text = lblSel.Text
            ' Separator rows cannot stay selected; the selection moves to the entry below. Exit
            ' Sub skips ShowControls for the separator itself.
            Case 1, 5, 8, 11
                'Separatorzeile -> Eintrag danach
                SetCbo(cboLimitCrit, cboLimitCrit.SelectedIndex + 1)
                Exit Sub
            Case 12, 13
                ' The bookmark choices trigger a recount with mode 2 in whichever view is on
                ' display.
                If mblnShowingCrit Then FilterShowCount(2) Else ChapDirShowCount(2)
        End Select

        ShowControls()
        Exit Sub
    End Sub

    ''' <summary>
    ''' The numeric limit box is only shown for the "first/last/random/worst/best/oldest/freshest"
    ''' entries, indices 1 to 11. For "all" (0) and the bookmark entries (12, 13) the label is shown
    ''' instead. Example: index 3 shows txtLimit, index 12 shows lblLimit.
    ''' </summary>
    Private Sub ShowControls()
        Dim blnValVisible As Boolean
        blnValVisible = (cboLimitCrit.SelectedIndex <> 0) And (cboLimitCrit.SelectedIndex < 12)

        txtLimit.Visible = blnValVisible
        lblLimit.Visible = Not blnValVisible

    End Sub

    'UPGRADE_WARNING: Event chkFilterCount.CheckStateChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    'UPGRADE_WARNING: Handles property chkFilterCount.CheckStateChanged. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
    Private Sub chkFilterCount_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFilterCount.CheckStateChanged
        If mblnInitializeDone = False Then Exit Sub
        'zählen wurde neu an- oder abgeschaltet

        cmdFilterCount.Visible = Not BlnOfChk(chkFilterCount)
        If BlnOfChk(chkFilterCount) Then FilterShowCount(1) 'zuerst zählen
    End Sub


    'UPGRADE_WARNING: Event cmdApply.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    'UPGRADE_WARNING: Handles property cmdApply.Click. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
    Private Sub cmdApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApply.Click
        Dim blnRead As Boolean

        'Filter auswerten
        FilterRead(blnRead)
        lblSel.Text = CultStr(FilterApply(mSelection, gResults))

    End Sub


End Class
