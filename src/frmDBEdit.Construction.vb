' Builds the vocabulary-database editor form and prepares its state. After the designer setup it
' attaches Mono-only substitute event handlers, creates three numeric text-box helpers and fills
' two combos. It then copies the designer's individually named controls into index-addressed
' arrays, so the rest of the class can loop over column 1 or 2 (and a sub-index) instead of naming
' each control. It then adds font-map menu items 2 to 5, creates the per-column view,
' current-entry and view-cache objects, applies colours, hides a set of menu items and seeds
' counts and scale factors with 1. InitializeVP relies on New having created both mVPView objects.
Option Strict Off
Option Explicit On

Imports stdole
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmDBEdit
    Inherits System.Windows.Forms.Form

#Region "Vom Windows Form-Designer generierter Code"

    Public WithEvents cmdSettings As System.Windows.Forms.Button
    Public WithEvents chkAutoComma As System.Windows.Forms.CheckBox
    Public WithEvents cmdMed0 As System.Windows.Forms.Button
    Public WithEvents chkSearchWrd As System.Windows.Forms.CheckBox
#End Region

    ''' <summary>
    ''' Created in New around txtVokLines, txtAddLines and txtTabLines; these fields stay Nothing
    ''' until the constructor has run.
    ''' </summary>
    Private mTxtVokLines As clsTxtNum
    Private mTxtAddLines As clsTxtNum

    Private mTxtTabLines As clsTxtNum

    Private ReadOnly mRTF As New clsRTF

    Private ReadOnly mTXTSep As New clsTXTSep

    Private ReadOnly mSpecialChar As New clsSpecialChar

    Private ReadOnly mSelection As New clsSelection

    Private mVirtualDgvCat(3) As clsVirtualDgvCat
    ''' <summary>
    ''' Only indices 1 and 2 are created in New, each with its own column number; index 0 stays
    ''' Nothing.
    ''' </summary>
    Private mCurEntry(2) As clsCurEntry


    ''' <summary>
    ''' Indices 1 and 2 are created in New but are only initialized later by InitializeVP.
    ''' </summary>
    Private mVPView(2) As clsVP


    ''' <summary>
    ''' One cache per column, indices 1 and 2; index 0 is never filled here.
    ''' </summary>
    Private mViewCache(2) As clsDBEditViewCache

    Private meintDgvEditFT(3) As modMain.genuFT

    Private mstrDgvEditFName(3) As String
    ''' <summary>
    ''' Slot 1 is the designer item mmuFontMap_1, slots 2 to 5 are created at run time in New, and
    ''' slot 0 is left empty.
    ''' </summary>
    Private mmuFontMap(5) As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The single slot holds the designer item mmuStyle_0, which matches mintNMmuStyle being set to
    ''' 1 in New.
    ''' </summary>
    Private mmuStyle(0) As System.Windows.Forms.ToolStripMenuItem
    'Numerisch angeordnete Arrays:
    Private cboCatTable(3) As ComboBox
    ''' <summary>
    ''' Index 0 is the vocabulary grid dgvVoc and indices 1 to 3 are the category grids, so loops
    ''' over all grids run 0 To 3.
    ''' </summary>
    Private dgvEdit(3) As DataGridView
    ''' <summary>
    ''' These panel and caption arrays use only indices 1 and 2 (one per column); index 0 is never
    ''' assigned.
    ''' </summary>
    Private f3dVok(2) As Panel
    Private f3dAdd(2) As Panel
    Private f3dMed(2) As Panel
    Private f3dView(2) As Panel
    Private lblVokCapt(2) As Label
    Private lblAddCapt(2) As Label
    Private lblMedCapt(2) As Label
    Private lblViewCapt(2) As Label
    ''' <summary>
    ''' Only the second index 1 is filled for each column, so code must not expect controls at
    ''' second index 0.
    ''' </summary>
    Private rtfVok(2, 1) As RichTextBox
    Private rtfAdd(2, 1) As RichTextBox
    Private txtVokSep(2, 1) As TextBox
    Private txtAddSep(2, 1) As TextBox
    ''' <summary>
    ''' Each column has five media boxes and icons, sub-indices 0 to 4, matching the five counted by
    ''' mintNMedControl.
    ''' </summary>
    Private txtMed(2, 4) As TextBox
    Private lblVok(2, 1) As Label
    Private lblAdd(2, 1) As Label
    Private lblMedIcon(2, 4) As Label
    Private vsbVok(2) As VScrollBar
    Private vsbAdd(2) As VScrollBar
    Private vsbMed(2) As VScrollBar
    Private vsbView(2) As VScrollBar
    Private hsbAdd(2) As HScrollBar
    Private hsbMed(2) As HScrollBar
    Private lblAddNum(2) As Label
    Private lblMedNum(2) As Label
    Private picView(2) As PictureBox
    Private cmdMed(2) As Button
    'cmdSettings (0) wird nur als Button erzeugt
    '1-variable Arrays:
    Private cboCatField(1) As ComboBox
    Private cboCatEntry(1) As ComboBox
    Friend WithEvents rtfPaste As New System.Windows.Forms.RichTextBox
    ''' <summary>
    ''' Both the N and M counts start at 1 for columns 1 and 2 in New.
    ''' </summary>
    Private mintNVokControl(2) As Int32, mintMVokControl(2) As Int32
    Private mintNAddControl(2) As Int32, mintMAddControl(2) As Int32
    Private mintNMedControl As Int32 = 5 'Wir verzichten auf die Variable mMMedControl und die Spalten-Abhängigkeit der Zeilenzahl (Spalte 1=Zeile 4,Spalte 2=Zeile 5), da mind. eine der Medien-Notizen wichtig sein könnte  

    ''' <summary>
    ''' Both factors start at 1 in New, so sizes begin unscaled.
    ''' </summary>
    Private msngDisplaySizeFac As Single, msngRTFHeightFac As Single

    ''' <summary>
    ''' Order matters: InitializeComponent must create the designer controls before any handler is
    ''' attached to them or they are copied into the arrays below.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Mono's DataGridView raises no RowValidated; its RowLeave comes after the cell value is pushed.
        ' Nor does it raise UserDeletingRow for the rows that the Delete key removes (Dgv_KeyDown does).
        If Type.GetType("Mono.Runtime") IsNot Nothing Then
            AddHandler dgvVoc.RowLeave, AddressOf dgvVoc_RowValidated
            AddHandler dgvCat_1.RowLeave, AddressOf dgvCat_RowValidated
            AddHandler dgvCat_2.RowLeave, AddressOf dgvCat_RowValidated
            AddHandler dgvCat_3.RowLeave, AddressOf dgvCat_RowValidated
            AddHandler dgvVoc.KeyDown, AddressOf Dgv_KeyDown
            AddHandler dgvCat_1.KeyDown, AddressOf Dgv_KeyDown
            AddHandler dgvCat_2.KeyDown, AddressOf Dgv_KeyDown
            AddHandler dgvCat_3.KeyDown, AddressOf Dgv_KeyDown
        End If
        ' The three helpers are built with the same arguments except the ninth, which is 4 for the
        ' vocabulary and additional lines and 3 for the table lines.
        mTxtVokLines = New clsTxtNum(txtVokLines, True, True, True, 1, 9, 1, 1, 4, "", "", False, -1, False)
        mTxtAddLines = New clsTxtNum(txtAddLines, True, True, True, 1, 9, 1, 1, 4, "", "", False, -1, False)
        mTxtTabLines = New clsTxtNum(txtTabLines, True, True, True, 1, 9, 1, 1, 3, "", "", False, -1, False)
        CboFill(cboSpecialChar, Ty("(Platzhalter und Sonstiges:)#Absatzmarke / Zeilenvorschub#Tabstoppzeichen / Tabulator#Beliebiges Zeichen#Beliebige Ziffer#Beliebiger Buchstabe#Geschütztes Leerzeichen#Caret-Zeichen§00701§"), 0)
        CboFill(cboSearchDirec, Ty("Aufwärts#Abwärts§00702§"), 1)
        ' The flag is set before the form is attached to its MDI parent, so anything that reads it
        ' during the remaining steps already sees True.
        mblnInitializeDone = True
        MdiParent = gfrmFrame
        gfrmFrame.Show()
        ' From here on, the designer controls are also reachable through the arrays, and both
        ' names refer to the same control objects.
        dgvEdit(0) = dgvVoc
        dgvEdit(1) = dgvCat_1
        dgvEdit(2) = dgvCat_2
        dgvEdit(3) = dgvCat_3
        cboCatTable(1) = cboCatTable_1
        cboCatTable(2) = cboCatTable_2
        cboCatTable(3) = cboCatTable_3
        f3dVok(1) = f3dVok1
        f3dVok(2) = f3dVok2
        f3dAdd(1) = f3dAdd1
        f3dAdd(2) = f3dAdd2
        f3dMed(1) = f3dMed1
        f3dMed(2) = f3dMed2
        f3dView(1) = f3dView1
        f3dView(2) = f3dView2
        lblVokCapt(1) = lblVok1Capt
        lblVokCapt(2) = lblVok2Capt
        lblAddCapt(1) = lblAdd1Capt
        lblAddCapt(2) = lblAdd2Capt
        lblViewCapt(1) = lblView1Capt
        lblViewCapt(2) = lblView2Capt
        lblMedCapt(1) = lblMed1Capt
        lblMedCapt(2) = lblMed2Capt
        ' For the two-dimensional arrays the first index is the column (1 or 2) and the second is
        ' the line or slot within it.
        rtfVok(1, 1) = rtfVok_1_1
        rtfVok(2, 1) = rtfVok_2_1
        rtfAdd(1, 1) = rtfAdd_1_1
        rtfAdd(2, 1) = rtfAdd_2_1
        txtVokSep(1, 1) = txtVokSep_1_1
        txtVokSep(2, 1) = txtVokSep_2_1
        txtAddSep(1, 1) = txtAddSep_1_1
        txtAddSep(2, 1) = txtAddSep_2_1
        txtMed(1, 0) = txtMed_1_0
        txtMed(1, 1) = txtMed_1_1
        txtMed(1, 2) = txtMed_1_2
        txtMed(1, 3) = txtMed_1_3
        txtMed(1, 4) = txtMed_1_4
        txtMed(2, 0) = txtMed_2_0
        txtMed(2, 1) = txtMed_2_1
        txtMed(2, 2) = txtMed_2_2
        txtMed(2, 3) = txtMed_2_3
        txtMed(2, 4) = txtMed_2_4
        lblVok(1, 1) = lblVok_1_1
        lblVok(2, 1) = lblVok_2_1
        lblAdd(1, 1) = lblAdd_1_1
        lblAdd(2, 1) = lblAdd_2_1
        lblMedIcon(1, 0) = lblMedIcon_1_0
        lblMedIcon(1, 1) = lblMedIcon_1_1
        lblMedIcon(1, 2) = lblMedIcon_1_2
        lblMedIcon(1, 3) = lblMedIcon_1_3
        lblMedIcon(1, 4) = lblMedIcon_1_4
        lblMedIcon(2, 0) = lblMedIcon_2_0
        lblMedIcon(2, 1) = lblMedIcon_2_1
        lblMedIcon(2, 2) = lblMedIcon_2_2
        lblMedIcon(2, 3) = lblMedIcon_2_3
        lblMedIcon(2, 4) = lblMedIcon_2_4
        vsbVok(1) = vsbVok1
        vsbVok(2) = vsbVok2
        vsbAdd(1) = vsbAdd1
        vsbAdd(2) = vsbAdd2
        vsbMed(1) = vsbMed1
        vsbMed(2) = vsbMed2
        vsbView(1) = vsbView_1
        vsbView(2) = vsbView_2
        hsbAdd(1) = hsbAdd1
        hsbAdd(2) = hsbAdd2
        hsbMed(1) = hsbMed1
        hsbMed(2) = hsbMed2
        lblAddNum(1) = lblAdd1Num
        lblAddNum(2) = lblAdd2Num
        lblMedNum(1) = lblMed1Num
        lblMedNum(2) = lblMed2Num
        picView(1) = picView_1
        picView(2) = picView_2
        cmdMed(1) = cmdMed1
        cmdMed(2) = cmdMed2
        cboCatField(1) = cboCatField_1
        cboCatEntry(1) = cboCatEntry_1
        mmuStyle(0) = mmuStyle_0
        mmuFontMap(1) = mmuFontMap_1
        Dim colDesk, colDeskText, colFrame, colFrameText As System.Drawing.Color
        Dim idgv, ikl, imed As Int32
        Dim iFontMap As Int16
        ' Each runtime item is named "mmuFontMap_" plus DataStr of its index, added to the mmuInfo
        ' drop-down and hooked to mmuFontMap_Click.
        For iFontMap = 2 To 5
            mmuFontMap(iFontMap) = New System.Windows.Forms.ToolStripMenuItem
            mmuFontMap(iFontMap).Name = "mmuFontMap_" & DataStr(iFontMap)
            mmuInfo.DropDownItems.Add(mmuFontMap(iFontMap))
            AddHandler mmuFontMap(iFontMap).Click, AddressOf mmuFontMap_Click
        Next iFontMap
        ' The search field is the default target until another search field takes focus.
        txtLastSearchFocus = txtSearch
        mVPView(1) = New clsVP
        mVPView(2) = New clsVP
        mCurEntry(1) = New clsCurEntry(1)
        mCurEntry(2) = New clsCurEntry(2)
        mViewCache(1) = New clsDBEditViewCache
        mViewCache(2) = New clsDBEditViewCache
        mintRTF_GAP_px = Pix(1)
        Ty(Me, ToolTip1, modForms.genuForm.DBEdit, clsUserInterface.menuResolveMode.FirstTime)
        ToolTip1.SetToolTip(chkAutoComma, Ty("Verteilt Stichwörter, die Sie auf eine Zeile geschrieben haben (z.B. Wort 1 = 'setzen, stellen; legen') beim Verlassen des Vokabeleintrags automatisch auf mehrere Eingabezeilen§00703§"))
        mintNMmuStyle = 1
        gColors.NewColors(Me, modForms.genuForm.DBEdit, clsColors.menuResolveMode.FirstTime)
        ' All four grids, index 0 included, take their default cell colours from the system window
        ' and highlight entries of gColors.
        For idgv = 0 To 3
            With dgvEdit(idgv).DefaultCellStyle
                .BackColor = gColors(clsColors.menuType.SystemWindow)
                .ForeColor = gColors(clsColors.menuType.SystemWindowText)
                .SelectionBackColor = gColors(clsColors.menuType.SystemHighlight)
                .SelectionForeColor = gColors(clsColors.menuType.SystemHighlightText)
            End With
        Next idgv
        ' Controls on the settings frame use the EditFrame colour pair; the column panels below
        ' use the EditDesk pair.
        colFrame = gColors(clsColors.menuType.EditFrame)
        colFrameText = gColors(clsColors.menuType.EditFrameText)
        lblShpVis.BackColor = colFrame
        lblShpVis.ForeColor = colFrameText
        chkEmpty.BackColor = colFrame
        chkEmpty.ForeColor = colFrameText
        lblEntry.BackColor = colFrame
        lblEntry.ForeColor = colFrameText
        lblLine.BackColor = colFrame
        lblLine.ForeColor = colFrameText
        lblGap.BackColor = colFrame
        lblGap.ForeColor = colFrameText
        chkVok1.BackColor = colFrame
        chkVok1.ForeColor = colFrameText
        chkAdd1.BackColor = colFrame
        chkAdd1.ForeColor = colFrameText
        lblHeight.BackColor = colFrame
        lblHeight.ForeColor = colFrameText
        lblDisplay.BackColor = colFrame
        lblDisplay.ForeColor = colFrameText
        chkMed1.BackColor = colFrame
        chkMed1.ForeColor = colFrameText
        chkView1.BackColor = colFrame
        chkView1.ForeColor = colFrameText
        chkTab.BackColor = colFrame
        chkTab.ForeColor = colFrameText
        chkSearch.BackColor = colFrame
        chkSearch.ForeColor = colFrameText
        chkAutoComma.BackColor = colFrame
        chkAutoComma.ForeColor = colFrameText
        lblNum.BackColor = colFrame
        lblNum.ForeColor = colFrameText
        f3dEdit.BackColor = colFrame
        f3dEdit.ForeColor = colFrameText
        colDesk = gColors(clsColors.menuType.EditDesk)
        colDeskText = gColors(clsColors.menuType.EditDeskText)
        ' Colours are applied only to columns 1 and 2, which are the only array slots filled
        ' above.
        For ikl = 1 To 2
            f3dVok(ikl).BackColor = colDesk
            f3dVok(ikl).ForeColor = colDeskText
            lblVokCapt(ikl).BackColor = colDesk
            lblVokCapt(ikl).ForeColor = colDeskText
            lblVok(ikl, 1).BackColor = colDesk
            lblVok(ikl, 1).ForeColor = colDeskText
            f3dAdd(ikl).BackColor = colDesk
            f3dAdd(ikl).ForeColor = colDeskText
            lblAddCapt(ikl).BackColor = colDesk
            lblAddCapt(ikl).ForeColor = colDeskText
            lblAdd(ikl, 1).BackColor = colDesk
            lblAdd(ikl, 1).ForeColor = colDeskText
            lblAddNum(ikl).BackColor = colDesk
            lblAddNum(ikl).ForeColor = colDeskText
            f3dView(ikl).BackColor = colDesk
            f3dView(ikl).ForeColor = colDeskText
            lblViewCapt(ikl).BackColor = colDesk
            lblViewCapt(ikl).ForeColor = colDeskText
            f3dMed(ikl).BackColor = colDesk
            f3dMed(ikl).ForeColor = colDeskText
            lblMedCapt(ikl).BackColor = colDesk
            lblMedCapt(ikl).ForeColor = colDeskText
            ' The media icons receive only a background colour; their foreground is left as set
            ' elsewhere.
            For imed = 0 To 4
                lblMedIcon(ikl, imed).BackColor = colDesk
            Next imed
            lblMedNum(ikl).BackColor = colDesk
            lblMedNum(ikl).ForeColor = colDeskText
        Next ikl
        f3dTab.BackColor = colDesk
        f3dTab.ForeColor = colDeskText
        lblTabCapt.BackColor = colDesk
        lblTabCapt.ForeColor = colDeskText
        lblShpBorders.BackColor = colDesk
        ' These menu entries are hidden unconditionally at construction; nothing in New shows them
        ' again.
        mmuSepZHebrew.Visible = False
        mmuZWav.Visible = False
        mmuZSHebrewToBwHebb.Visible = False
        mmuZSGreekToBwGrkl.Visible = False
        mmuZGreekToBwGrkl.Visible = False
        mmuSepZKeyInfo.Visible = False
        mmuZKeyInfoRead.Visible = False
        mmuZKeyInfoWrite.Visible = False
        mmuZFreq.Visible = False
        mmuSepZWords.Visible = False
        mmuZWordsRead.Visible = False
        mmuZWordsWrite.Visible = False
        mmuSepZRigPuz.Visible = False
        mmuZInsertEntry.Visible = False
        mmuZReplace.Visible = False
        SetTab(tabEdit, 1)
        ' Each column starts with one vocabulary and one additional control in both dimensions,
        ' and the table starts with one.
        mintMVokControl(1) = 1
        mintNVokControl(1) = 1
        mintMVokControl(2) = 1
        mintNVokControl(2) = 1
        mintMAddControl(1) = 1
        mintNAddControl(1) = 1
        mintMAddControl(2) = 1
        mintNAddControl(2) = 1
        mintMTabControl = 1
        mintNTabControl = 1
        ' The ReDim must follow the assignment of mintMTabControl, because it takes its upper
        ' bound (here 1) from that value.
        ReDim meintCboCatFieldType(mintMTabControl)
        ReDim mCatEntryRef(mintMTabControl)
        msngDisplaySizeFac = 1
        msngRTFHeightFac = 1
        ' The current vocabulary ID starts at -1 rather than 0.
        mintCurVocID = -1
    End Sub

    ''' <summary>
    ''' Calls Initialize on both column views with the global objects and the Edit picture style; it
    ''' throws a NullReferenceException if called before New has created mVPView(1) and mVPView(2).
    ''' </summary>
    Private Sub InitializeVP()
        'Der RTF--gesteuerte VokabelDrucker
        Dim ikl As Int32
        For ikl = 1 To 2
            mVPView(ikl).Initialize(gVF, gUnitOpt, gOptionsOpt, gColors, gSpellWrong, gUser, clsPicStyle.menuType.[Edit])
        Next ikl
    End Sub

End Class
