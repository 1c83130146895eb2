''' <summary>
''' Lets the user configure how vocabulary cards are laid out and printed, as an MDI child window
''' whose controls mirror the option object mOpt. Control events funnel into RefreshArgs, which
''' pulls the controls into mOpt with GetFromFrm, recomputes the page count label and invalidates
''' picPage so PaintDraft redraws the page preview. Settings reach the form in the opposite
''' direction through mOpt.SetToFrm, when a settings file is loaded or built-in defaults are
''' applied. The form is never really closed: closing and the back command hide it, and Print hands
''' the selection over to frmPrintCardInfo through gNotify.
''' </summary>
Friend Class frmPrintCard
    Inherits System.Windows.Forms.Form
    Private Const meintForm As modForms.genuForm = modForms.genuForm.PrintCard
    ''' <summary>
    ''' Set at the end of the wrapper setup in New; handlers and RefreshArgs ignore events until
    ''' then, because InitializeComponent raises control events before the clsTxtNum wrappers exist.
    ''' </summary>
    Dim mblnInitializeDone As Boolean
    ''' <summary>
    ''' Makes the Activated handler run its body only once; the flag is passed to FormHide when the
    ''' form is hidden.
    ''' </summary>
    Dim mblnActivated As Boolean

    Friend mNudXBorder As clsTxtNum
    Friend mNudYBorder As clsTxtNum
    Friend mNudXDiv As clsTxtNum
    Friend mNudYDiv As clsTxtNum
    Friend mDudExpMin As clsTxtFontSize
    Friend mDudExpMax As clsTxtFontSize
    ''' <summary>
    ''' Preferred smallest and largest expression font sizes, passed to the two font-size wrappers
    ''' in New.
    ''' </summary>
    Friend Const msngPREF_EXP_MIN As Single = 8
    Friend Const msngPREF_EXP_MAX As Single = 24
    Friend mOpt As New clsPrintCardOpt
    ''' <summary>
    ''' When True, RefreshArgs returns at once; SetXYDiv uses it to change both divisions before a
    ''' single refresh.
    ''' </summary>
    Friend mblnNoRefresh As Boolean

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        mNudXBorder = New clsTxtNum(nudXBorder, True, True, False, 0, 40, 1, 5, 0, "", "", False, -1, False)
        mNudYBorder = New clsTxtNum(nudYBorder, True, True, False, 0, 40, 1, 5, 0, "", "", False, -1, False)
        mNudXDiv = New clsTxtNum(nudXDiv, True, True, False, 1, 8, 1, 2, 2, "", "", False, -1, False)
        mNudYDiv = New clsTxtNum(nudYDiv, True, False, False, -1, 12, 1, 2, 2, "", "", False, -1, False)
        mDudExpMin = New clsTxtFontSize(dudExpMin, False, True, True, gFontSizes.SizeMin, gFontSizes.SizeMax, 1, 3, msngPREF_EXP_MIN, "", " ", False, -1, False)
        mDudExpMax = New clsTxtFontSize(dudExpMax, False, True, True, gFontSizes.SizeMin, gFontSizes.SizeMax, 1, 3, msngPREF_EXP_MAX, "", " ", False, -1, False)

        ' Set before the combo boxes are filled, so their change events can reach RefreshArgs,
        ' which still returns early because the form is not visible yet.
        mblnInitializeDone = True

        MdiParent = gfrmOutputFrame

        Ty(Me, ToolTip1, modForms.genuForm.PrintCard, clsUserInterface.menuResolveMode.FirstTime)
        gColors.NewColors(Me, modForms.genuForm.PrintCard, clsColors.menuResolveMode.FirstTime)

        CboFill(cboFrontLine, Ty("Schneidelinien#Gestrichelt#Punktiert#Keine Linien§02829§"), 3)
        CboFill(cboBackLine, Ty("Schneidelinien#Gestrichelt#Punktiert#Keine Linien§02830§"), 1)
        CboFill(cboXAlign, Ty("Linksbündig#Rechtsbündig#Zentriert§02831§"), 2)
        CboFill(cboYAlign, Ty("Oben#Unten#Zentriert§02832§"), 2)

        ' Blank cards can only be chosen while "only printable" is unchecked; RefreshArgs keeps
        ' this rule in step from mOpt afterwards.
        chkLeaveBlank.Visible = Not BlnOfChk(chkOnlyPrintable)

        gFontSizes.FillDud(dudExpMin)
        gFontSizes.FillDud(dudExpMax)

        ' Both simple-output options get the card preferences here, so their captions are ready
        ' when Activated copies them into lblOutSimple.
        mOpt.mOutSimple(0).SetPrefs(clsOutSimpleOpt.menuType.PrintCard)
        mOpt.mOutSimple(1).SetPrefs(clsOutSimpleOpt.menuType.PrintCard)
    End Sub

    Private Sub frmPrintCard_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If mblnActivated Then Exit Sub
        mblnActivated = True

        Dim intFrontContIndex As Integer
        Dim intBackContIndex As Integer

        ' With more than one item the combos were filled on an earlier activation, so their
        ' selections are kept; otherwise the front gets language 1 and the back language 2.
        If cboFrontCont.Items.Count > 1 Then
            intFrontContIndex = cboFrontCont.SelectedIndex
            intBackContIndex = cboBackCont.SelectedIndex
        Else
            intFrontContIndex = 0
            intBackContIndex = 1
        End If

        ' Item order matters: index 0 and 1 are the two languages and index 2 is the empty marker,
        ' which cboFrontCont_SelectedIndexChanged relies on.
        With cboFrontCont
            .Items.Clear()
            .Items.Add(gVF.mstrLang(1))
            .Items.Add(gVF.mstrLang(2))
            .Items.Add(Tx("--- ~1 ---", Ty("Leer§02833§")))
        End With

        With cboBackCont
            .Items.Clear()
            .Items.Add(gVF.mstrLang(1))
            .Items.Add(gVF.mstrLang(2))
            .Items.Add(Tx("--- ~1 ---", Ty("Leer§02834§")))
        End With

        SetCbo(cboFrontCont, intFrontContIndex)
        SetCbo(cboBackCont, intBackContIndex)

        lblOutSimple.Item(0).Text = mOpt.mOutSimple(0).Caption
        lblOutSimple.Item(1).Text = mOpt.mOutSimple(1).Caption

        With gNotify
            ' One-shot request from elsewhere: the flag is cleared before loading, so the standard
            ' settings are applied only once per request.
            If .PrintCard_mblnLoadStandard Then
                .PrintCard_mblnLoadStandard = False
                StandardLoadOrSet()
            End If
        End With

        Me.Refresh()

        RefreshArgs()

        SetTab(tabPrintCard, tpgLayout)

        MousePointerDefault()
    End Sub

    ''' <summary>
    ''' Tries the standard settings file registered for card printing; when no path is registered or
    ''' loading returns a nonzero code, it falls back to mOpt's built-in preferences and pushes them
    ''' into the controls.
    ''' </summary>
    Private Sub StandardLoadOrSet()
        ' Standardeinstellungen laden oder setzen
        Dim strPathFileStandard As String
        Dim blnSuccess As Boolean

        blnSuccess = False

        strPathFileStandard = gfrmOutputFrame.SettingsStandardPathFile(clsFileList.menuType.PrintCard)

        If Not String.IsNullOrEmpty(strPathFileStandard) Then
            ' LoadVT3Settings returns 0 on success; any other value counts as failure here.
            If LoadVT3Settings(strPathFileStandard) = 0 Then
                blnSuccess = True
            End If
        End If

        If Not blnSuccess Then
            ' Standard setzen
            mOpt.SetPrefs()
            mOpt.SetToFrm(Me)
            RefreshArgs()
        End If
    End Sub

    ''' <summary>
    ''' Passes mOpt.LoadVT3's result code through to the caller; the description box, the controls
    ''' and the preview are refreshed from mOpt whatever that code is.
    ''' </summary>
    Friend Function LoadVT3Settings(ByVal vstrPathFile As String) As Integer
        LoadVT3Settings = mOpt.LoadVT3(vstrPathFile)
        gfrmOutputFrame.txtSettingsDescription.Text = mOpt.mstrFileDescription
        mOpt.SetToFrm(Me)
        RefreshArgs()
    End Function

    Friend Function SaveVT3Settings(ByVal vstrPathFile As String) As Integer
        ' The controls are read into mOpt first, so the file holds what is on screen and not
        ' mOpt's last stored state.
        mOpt.GetFromFrm(Me)
        Return mOpt.SaveVT3(vstrPathFile)
    End Function

    Private Sub cboBackLine_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBackLine.SelectedIndexChanged
        RefreshArgs()
    End Sub

    Private Sub cboFrontCont_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFrontCont.SelectedIndexChanged
        If Not mblnInitializeDone Then Exit Sub

        ' Choosing a language on the front puts the other language on the back (0 gives 1, 1 gives
        ' 0); choosing the empty entry, index 2, leaves the back unchanged.
        If cboFrontCont.SelectedIndex < 2 Then SetCbo(cboBackCont, 1 - cboFrontCont.SelectedIndex)

        RefreshArgs()
    End Sub

    Private Sub cboBackCont_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBackCont.SelectedIndexChanged
        RefreshArgs()
    End Sub

    Private Sub cboFrontLine_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFrontLine.SelectedIndexChanged
        RefreshArgs()
    End Sub

    Private Sub cboXAlign_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboXAlign.SelectedIndexChanged
        RefreshArgs()
    End Sub

    Private Sub cboYAlign_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboYAlign.SelectedIndexChanged
        RefreshArgs()
    End Sub

    Private Sub chkLeaveBlank_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLeaveBlank.CheckStateChanged
        RefreshArgs()
    End Sub

    Friend Sub cmdBack_Click()
        ' Commits any edit still pending in a control before the form is hidden.
        ValidateControls(Me)

        CloseForm()
    End Sub

    Private Sub chkOnlyPrintable_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkOnlyPrintable.CheckStateChanged
        RefreshArgs()
    End Sub

    Private Sub cmdOutSimple_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOutSimple.Click
        ' cmdOutSimple is a control array, so the index (0 or 1) selects which of the two
        ' simple-output options the dialog edits.
        Dim intIndex As Short = cmdOutSimple.GetIndex(CType(sender, System.Windows.Forms.Button))
        Dim OutSimpleOpt_Renamed As clsOutSimpleOpt

        OutSimpleOpt_Renamed = frmOutSimple.CallShow(mOpt.mOutSimple(intIndex))

        ' The dialog's result is taken over with CopyFrom into the existing mOpt entry instead of
        ' replacing that entry.
        mOpt.mOutSimple(intIndex).CopyFrom(OutSimpleOpt_Renamed)

        lblOutSimple.Item(intIndex).Text = mOpt.mOutSimple(intIndex).Caption

        RefreshArgs()
    End Sub

    Friend Sub ShowPreview(ByVal vSelection As clsSelection)
        frmPreview.CallShow(frmPreview.menuTask.Card, vSelection)
    End Sub

    Friend Sub Print(ByVal vSelection As clsSelection)
        ' Validation and RefreshArgs bring mOpt up to date from the controls before the print info
        ' form starts working with the selection.
        ValidateControls(Me)

        MousePointerHourglass()

        RefreshArgs()

        gNotify.PrintCardInfo_mSelection = vSelection

        ' The hourglass set above is not reset in this method.
        gfrmOutputFrame.ShowWithCmdGen(frmPrintCardInfo, modForms.genuForm.PrintCardInfo)

    End Sub

    Private Sub cmdLandscape_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLandscape.Click
        mOpt.blnLandscape = True
        RefreshArgs()
    End Sub

    Private Sub cmdPortrait_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPortrait.Click
        mOpt.blnLandscape = False
        RefreshArgs()
    End Sub

    Private Sub cmdStandard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdStandard.Click
        Dim msgText As String

        msgText = Ty("Möchten Sie die Einstellungen zum Drucken von Vokabelkärtchen auf Standardwerte zurücksetzen?§02835§") & vbNewLine & vbNewLine

        ' OR-ing the two style flags gives the Yes/No/Cancel button set with the third button as
        ' default; only Yes goes on to reset.
        If MsgBox(msgText, MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.OkCancel Or MsgBoxStyle.DefaultButton3, Ty("Standardeinstellungen§02836§")) <> MsgBoxResult.Yes Then Exit Sub

        StandardLoadOrSet()
    End Sub

    Friend Sub frmPrintCard_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        gfrmOutputFrame.GenKeyPress(e, False)
    End Sub

    Friend Sub frmPrintCard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

    End Sub

    Friend Sub frmPrintCard_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

    End Sub

    Private Sub frmPrintCard_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout
        ' Any normal-state layout pass maximizes the form; the handler exits, since the state
        ' change lays the form out again.
        If Not LayoutAffectsControl(e, Me) Then Exit Sub

        If Me.WindowState = FormWindowState.Normal Then
            Me.WindowState = FormWindowState.Maximized
            Exit Sub
        End If
    End Sub

    Private Sub frmPrintCard_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' When UserIsClosing reports a user close, it is turned into a hide through cmdBack_Click
        ' and cancelled, so the form instance and its settings survive.
        If Not UserIsClosing(Me, e) Then Exit Sub

        cmdBack_Click()

        e.Cancel = True
    End Sub

    ''' <summary>
    ''' The first pair of arguments is used in portrait and the second in landscape. For example,
    ''' preset 1 gives 2 columns by 4 rows in portrait and 2 by 2 in landscape, matching the button
    ''' captions set in SetOrientation.
    ''' </summary>
    Private Sub SetXYDiv(ByVal intXIfHor As Integer, ByVal intYIfHor As Integer, ByVal intXIfVert As Integer, ByVal intYIfVert As Integer)
        ' Suppresses the refreshes triggered while the two division values change one after the
        ' other, so the preview is computed once, with both new values.
        mblnNoRefresh = True

        mNudXDiv.FromInt(IIfInt(mOpt.blnLandscape, intXIfVert, intXIfHor), True)
        mNudYDiv.FromInt(IIfInt(mOpt.blnLandscape, intYIfVert, intYIfHor), True)

        mblnNoRefresh = False

        RefreshArgs()
    End Sub

    Private Sub optShowFront_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optShowFront.CheckedChanged
        ' CheckedChanged fires for the button losing its check as well as the one gaining it;
        ' refreshing only on the checked one avoids a second redraw.
        If CType(sender, System.Windows.Forms.RadioButton).Checked Then RefreshArgs()
    End Sub

    Private Sub HideForm()
        FormHide(Me, meintForm, mblnActivated)
    End Sub

    Friend Sub CloseForm()
        HideForm()
    End Sub

    Friend Sub SetOrientation()
        If mOpt.blnLandscape Then
            ' These captions must match the landscape pairs passed to SetXYDiv by the preset
            ' buttons.
            cmdDivPreset1.Text = Ty("2 x 2§02837§") '"2x2"
            cmdDivPreset2.Text = Ty("3 x 3§02838§") '"3x3"
            cmdDivPreset3.Text = Ty("4 x 4§02839§") '"4x4"
            cmdDivPreset4.Text = Ty("6 x 6§02840§") '"6x6"

            ' The preview box keeps its width; it is shorter in landscape (108 against 216) and
            ' sits lower below the option buttons (58 against 7).
            picPage.SetBounds(picPage.Left, optShowFront.Item(0).Top + optShowFront.Item(0).Height + Pix(58), Pix(153), Pix(108))
        Else
            cmdDivPreset1.Text = Ty("2 x 4§02841§") '"2x4"
            cmdDivPreset2.Text = Ty("2 x 5§02842§") '"2x5"
            cmdDivPreset3.Text = Ty("3 x 6§02843§") '"3x6"
            cmdDivPreset4.Text = Ty("4 x 8§02844§") '"4x8"

            picPage.SetBounds(picPage.Left, optShowFront.Item(0).Top + optShowFront.Item(0).Height + Pix(7), Pix(153), Pix(216))
        End If
    End Sub

    Private Sub cmdDivPreset1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDivPreset1.Click
        SetXYDiv(2, 4, 2, 2)
    End Sub

    Private Sub cmdDivPreset2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDivPreset2.Click
        SetXYDiv(2, 5, 3, 3)
    End Sub

    Private Sub cmdDivPreset3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDivPreset3.Click
        SetXYDiv(3, 6, 4, 4)
    End Sub

    Private Sub cmdDivPreset4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDivPreset4.Click
        SetXYDiv(4, 8, 6, 6)
    End Sub

    Private Sub nudXDiv_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles nudXDiv.Validating
        If Not mblnInitializeDone Then Exit Sub
        mNudXDiv.Validating(sender, e)
        RefreshArgs()
    End Sub

    Private Sub nudYDiv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudYDiv.KeyDown
        ' The minimum row count is recalculated before each key and each validation, because
        ' blnEmptyLine may have changed: at least 2 rows with an empty line, otherwise 1.
        mNudYDiv.msngMinValue = IIfSng(mOpt.blnEmptyLine, 2, 1)
        mNudYDiv.KeyDown(sender, e)
    End Sub

    Private Sub nudYDiv_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles nudYDiv.Validating
        If Not mblnInitializeDone Then Exit Sub
        mNudYDiv.msngMinValue = IIfSng(mOpt.blnEmptyLine, 2, 1)
        mNudYDiv.Validating(sender, e)
        RefreshArgs()
    End Sub

    Private Sub nudXBorder_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles nudXBorder.Validating
        If Not mblnInitializeDone Then Exit Sub
        mNudXBorder.Validating(sender, e)
        RefreshArgs()
    End Sub

    Private Sub nudYBorder_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles nudYBorder.Validating
        If Not mblnInitializeDone Then Exit Sub
        mNudYBorder.Validating(sender, e)
        RefreshArgs()
    End Sub

    Private Sub nudXBorder_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudXBorder.ValueChanged
        RefreshArgs()
    End Sub

    Private Sub nudYBorder_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudYBorder.ValueChanged
        If Not mblnInitializeDone Then Exit Sub
        RefreshArgs()
    End Sub

    Private Sub nudXDiv_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudXDiv.ValueChanged
        If Not mblnInitializeDone Then Exit Sub
        RefreshArgs()
    End Sub

    Private Sub nudYDiv_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudYDiv.ValueChanged
        If Not mblnInitializeDone Then Exit Sub
        RefreshArgs()
    End Sub

    Private Sub dudExpMin_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dudExpMin.TextChanged
        If Not mblnInitializeDone Then Exit Sub
        RefreshArgs()
    End Sub

    Private Sub dudExpMax_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dudExpMax.TextChanged
        If Not mblnInitializeDone Then Exit Sub
        RefreshArgs()
    End Sub

    ''' <summary>
    ''' Central refresh: it copies the controls into mOpt, updates the page-count text and
    ''' invalidates picPage so picPage_Paint draws from the new mOpt.
    ''' </summary>
    Friend Sub RefreshArgs()
        Dim intPagesCount As Integer
        Dim intSelectionsCount As Integer

        If Not mblnInitializeDone Then Exit Sub
        If mblnNoRefresh Then Exit Sub
        ' A hidden form is skipped; Activated calls this method again once the form is shown.
        If Me.Visible = False Then Exit Sub

        mOpt.GetFromFrm(Me)

        ' One row cannot hold an empty line as well, so the row count is raised to 2 and this pass
        ' stops; the rest of the refresh is left to a later pass with the corrected value.
        If mOpt.mintYDiv = 1 And mOpt.blnEmptyLine Then nudYDiv.Value = 2 : Exit Sub

        chkLeaveBlank.Visible = Not mOpt.mblnOnlyPrintable

        intSelectionsCount = gfrmOutputFrame.SelectionCount
        ' Rounds up by adding 0.999 before truncating. For example, 25 selections at 8 per page
        ' give 3.125 + 0.999, which truncates to 4 pages, while 24 selections give 3.999, which
        ' truncates to exactly 3.
        intPagesCount = Int(intSelectionsCount / mOpt.mintVocsPerPage + 0.999)

        ' Four texts cover singular and plural for both the vocabulary count and the page count.
        If intSelectionsCount = 1 Then
            If intPagesCount = 1 Then
                lblCalcPages.Text = Ty("1 Vokabel auf 1 Seite§02845§") '"1 Vokabel auf 1 Seite"
            Else
                lblCalcPages.Text = Tx(Ty("1 Vokabeln auf ~1 Seiten§02846§"), CultStr(intPagesCount, True)) ' "1 Vokabeln auf " & CultStr(intPagesCount) & " Seiten"
            End If
        Else
            If intPagesCount = 1 Then
                lblCalcPages.Text = Tx(Ty("~1 Vokabeln auf 1 Seite§02847§"), CultStr(intSelectionsCount, True)) ' CultStr(intSelectionsCount) & " Vokabeln auf 1 Seite"
            Else
                lblCalcPages.Text = Tx(Ty("~1 Vokabeln auf ~2 Seiten§02848§"), CultStr(intSelectionsCount, True), CultStr(intPagesCount, True)) ' CultStr(intSelectionsCount) & " Vokabeln auf " & CultStr(intPagesCount) & " Seiten"
            End If
        End If

        picPage.Invalidate()
    End Sub

    Private Sub picPage_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picPage.Paint
        ' The preview shows the back side when the second optShowFront button is checked; its size
        ' comes from picPage's client area, so the draft scales with the box set in
        ' SetOrientation.
        mOpt.PaintDraft(sender, e, BlnOfOpt(optShowFront.Item(1)), picPage.ClientRectangle.Width, picPage.ClientRectangle.Height, True)
    End Sub

End Class
