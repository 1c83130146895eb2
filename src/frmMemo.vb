' Runs a pairs-matching memory game for vocabulary entries: CalcGame deals a grid in which every
' entry of gAbfs gets one question-side card and one answer-side card, and players take turns
' turning two cards. A left click on the board goes to TurnCard, which records the card as half 1
' or half 2 of the turn. TurnCardText then builds that half's text, CalcVP lays it out in the
' large panel, and CalcVPMini lays it out inside the card. NextPlayer face-downs or removes the
' two cards and passes the turn, unless a pair was found honestly. mmuCancel_Click scores the
' remaining board through EvaluateMemo and closes the form. Most methods share mintNHalf,
' mintCardOfHalf and the two clear flags, so state changes must keep them consistent.
Imports VB = Microsoft.VisualBasic

Friend Class frmMemo
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Identifies this form to the shared helpers that apply texts, colours and hiding (Ty,
	''' gColors.NewColors, FormHide).
	''' </summary>
	Const meintForm As modForms.genuForm = modForms.genuForm.Memo
    ''' <summary>
    ''' Stays False until InitializeComponent has returned. frmMemo_Layout and vsbText_ValueChanged
    ''' exit while it is False, so designer-time events never reach the control arrays.
    ''' </summary>
    Private mblnInitializeDone As Boolean
    ''' <summary>
    ''' Activated fires every time the form regains focus, so this flag lets that event run
    ''' ActivateForm only once. The options and refresh paths call ActivateForm directly instead.
    ''' </summary>
    Private mblnActivated As Boolean
	''' <summary>
	''' Shortcut that the login dialog returns for a player without an account. Such players are
	''' stored with a "$" prefix in mPlayer.mstrPlayerName.
	''' </summary>
	Friend Const mstrUNREGISTERED_USER As String = "*"
    Private Const mblnF3D_LEFT As Boolean = False
	''' <summary>
	''' Halves are numbered 1 and 2 in turning order: the first card turned in a turn is half 1, the
	''' second is half 2. The text picture boxes are indexed from 0, so each PIC constant is its
	''' half minus one.
	''' </summary>
	Private Const mintHALF_1 As Integer = 1
	Private Const mintHALF_2 As Integer = 2
	Private Const mintCMD_1 As Integer = mintHALF_1
	Private Const mintCMD_2 As Integer = mintHALF_2
	Private Const mintPIC_1 As Integer = mintHALF_1 - 1
	Private Const mintPIC_2 As Integer = mintHALF_2 - 1
    ''' <summary>
    ''' Holds the board: the column and row counts, the total card count mintXYCards, the cards in
    ''' mCard (used from index 1) and mintNPairs, the number of pairs still on the board.
    ''' </summary>
    Friend mCards As New clsMemoCards
    ''' <summary>
    ''' mshoM_PLAYER is a constant, so it may be used here even though it is declared further down.
    ''' Player seats run from 0 to mshoM_PLAYER - 1.
    ''' </summary>
    Friend mPlayer As New clsMemoPlayer(mshoM_PLAYER)
    ''' <summary>
    ''' Times the current player's turn. It is reset in ActivateForm and NextPlayer, and paused
    ''' while options, the pause dialog or output frames are open.
    ''' </summary>
    Private mStopWatchQA As New clsStopWatch
	''' <summary>
	''' Groups the info and sentence buttons so they can be enabled per side by count. The solve,
	''' right, wrong, learned, record and replay slots are set to Nothing in the constructor because
	''' this form has no such buttons.
	''' </summary>
	Private mControlBlock As New clsControlBlock
	''' <summary>
	''' Text state of each turned card, indexed by half 1 and 2; element 0 is never created.
	''' </summary>
	Private mHalf(mintHALF_2) As clsHalf
	''' <summary>
	''' mVP renders a half's text in the large picText panel. mVPMini renders the same text, in a
	''' small font, inside the card's frame on picCard.
	''' </summary>
	Private mVP(mintHALF_2) As clsVP
	Private mVPMini(mintHALF_2) As clsVP
	''' <summary>
	''' Card index turned as half 1 and half 2 of the current turn. Only entries up to mintNHalf are
	''' meaningful.
	''' </summary>
	Private mintCardOfHalf(mintHALF_2) As Integer
	Private mintCmdOfHalf(3) As Integer
	Private mshoPicOfHalf(mintHALF_2) As Short
	''' <summary>
	''' Inverse of mshoPicOfHalf: picture 0 maps to half 1 and picture 1 to half 2. Mouse and paint
	''' handlers use it to go from a control index to a half.
	''' </summary>
	Private mintHalfOfPic(mintHALF_2) As Integer
	''' <summary>
	''' While an entry is True, picText_Paint only clears that panel and DrawCard skips the mini
	''' text. The flags are set on reset and cleared after a successful layout.
	''' </summary>
	Private mblnPicTextClear(mintHALF_2) As Boolean
	Private mblnPicTextMiniClear(mintHALF_2) As Boolean
	''' <summary>
	''' While True, picCard_Paint only fills the board with the desk colour and CalcCardBounds does
	''' nothing. It is set True before resizing and closing, and False once sizes are final.
	''' </summary>
	Private mblnPicCardClear As Boolean = True
	''' <summary>
	''' Paragraph factor passed to the mini layouts in place of the style's factor that the large
	''' panels use.
	''' </summary>
	Private Const msngDIST_FAC As Single = 1.1!
    Friend Const mshoM_PLAYER As Short = 4
	''' <summary>
	''' True while CalcGame rebuilds the board, and from the start of closing onward. frmMemo_Layout
	''' stops before recomputing the text panels while it is set.
	''' </summary>
	Private mblnCalculating As Boolean
	''' <summary>
	''' Number of cards turned in the current turn: 0, 1 or 2. TurnCard refuses a third card, and
	''' NextPlayer returns the count to 0.
	''' </summary>
	Private mintNHalf As Integer
	''' <summary>
	''' Set after a pair is found without cheating, so that NextPlayer keeps the same player instead
	''' of rotating. A mismatch or a player leaving clears it.
	''' </summary>
	Private mblnRepeatPlayer As Boolean
	''' <summary>
	''' Set by cmdCheat_Click just before it turns the partner card. A pair completed this way earns
	''' no points, and its cards also get mintPosY -1, which EvaluateMemo treats as not learned.
	''' </summary>
	Private mblnCheating As Boolean
	''' <summary>
	''' Becomes True when the second card is turned. The answer-side info button only reacts, and
	''' the answer-side buttons are only enabled, while it is True.
	''' </summary>
	Private mblnAnswerVisible As Boolean
	Private mintInsetX_Px(mintHALF_2 - 1) As Integer
	Private mintInsetY_Px(mintHALF_2 - 1) As Integer
	Private mshoScAlX(mintHALF_2 - 1) As Short
	Private mshoScAlY(mintHALF_2 - 1) As Short
	''' <summary>
	''' Font-size exponents relative to the standard style size, filled by CalcExp for the large
	''' panels; the Sm fields below are the fixed versions for the mini text on cards.
	''' </summary>
	Private mintExpMin As Integer
	Private mintExpNorm As Integer
	Private mintExpMax As Integer
	Private mintSmInsetX_Px As Integer
	Private mintSmInsetY_Px As Integer
	Private mshoSmScAlX As Short
	Private mshoSmScAlY As Short
	Private msngSmParaFact As Single
	Private mintSmExpMin As Integer
	Private mintSmExpNorm As Integer
	Private mintSmExpMax As Integer
	''' <summary>
	''' Moment PauseBegin ran; PauseEnd adds the elapsed seconds to the exam offset.
	''' </summary>
	Private mdtmPauseBeginDate As Date
	''' <summary>
	''' The five text-size menu items, index 0 to 4. The checked one decides the panel height
	''' percentage in frmMemo_Layout.
	''' </summary>
	Friend mmuTextSize(4) As System.Windows.Forms.ToolStripMenuItem
	Private mintAddSentTag(3) As Integer
	Private mintAddInfoTag(3) As Integer
	
	Public Sub New()
		
		' Builds the form once: it sets the MDI parent, fills the control arrays and half objects,
		' and clones the player row from seat 0 for seats 1 to 3.
		MyBase.New()
		
        InitializeComponent()
        ' From here on, Layout events are processed.
        mblnInitializeDone = True
        Me.MdiParent = gfrmFrame
        gfrmFrame.Show()

		' Gathers the designer items into an array so that frmMemo_Layout and mmuTextSize_Click
		' can loop over them by index.
		mmuTextSize(0) = _mmuTextSize_0
		mmuTextSize(1) = _mmuTextSize_1
		mmuTextSize(2) = _mmuTextSize_2
		mmuTextSize(3) = _mmuTextSize_3
		mmuTextSize(4) = _mmuTextSize_4
		''
		mHalf(mintHALF_1) = New clsHalf
		mHalf(mintHALF_2) = New clsHalf
		''
		mVP(mintPIC_1 + 1) = New clsVP
		mVP(mintPIC_2 + 1) = New clsVP
		mVPMini(mintPIC_1 + 1) = New clsVP
		mVPMini(mintPIC_2 + 1) = New clsVP
		
		Dim lshoIPlayer As Short
		Dim lintNewTabIndex As Integer
		Dim lintLineSpace As Integer
		With mControlBlock
			.panPanel = f3dPlayer
			''
			.cmdSolve = Nothing
			.cmdSolve2 = Nothing
			.cmdRight = Nothing
			.cmdRight2 = Nothing
			.cmdWrong = Nothing
			.cmdWrong2 = Nothing
			.cmdLearned = Nothing
			.cmdLearned2 = Nothing
			.cmdRecord = Nothing
			.cmdReplay = Nothing
			' Index 0 to 3 of each button array. clsControlBlock.IsInfoQ, IsInfo2 and IsSentQ
			' later map an index to its side and slot.
			.cmdAddInfo(0) = cmdAddInfo(0)
			.cmdAddInfo(1) = cmdAddInfo(1)
			.cmdAddInfo(2) = cmdAddInfo(2)
			.cmdAddInfo(3) = cmdAddInfo(3)
			.cmdAddSent(0) = cmdAddSent(0)
			.cmdAddSent(1) = cmdAddSent(1)
			.cmdAddSent(2) = cmdAddSent(2)
			.cmdAddSent(3) = cmdAddSent(3)
		End With
		''
		lintLineSpace = Pix(68)
		''
		mintInsetX_Px(mintPIC_1) = Pix(14)
		mintInsetY_Px(mintPIC_1) = Pix(14)
		mintInsetX_Px(mintPIC_2) = Pix(14)
		mintInsetY_Px(mintPIC_2) = Pix(14)
		mintSmInsetX_Px = Pix(2)
		mintSmInsetY_Px = Pix(2)
		''
		mintCmdOfHalf(mintHALF_1) = mintCMD_1
		mintCmdOfHalf(mintHALF_2) = mintCMD_2
		mshoPicOfHalf(mintHALF_1) = mintPIC_1
		mshoPicOfHalf(mintHALF_2) = mintPIC_2
		' Fixed mapping, kept in step with mshoPicOfHalf above.
		mintHalfOfPic(0) = 1 'Const!
		mintHalfOfPic(1) = 2 'Const!
        ''
        Ty(Me, ToolTip1, meintForm, clsUserInterface.menuResolveMode.FirstTime)
        gColors.NewColors(Me, meintForm, clsColors.menuResolveMode.FirstTime)
        ' Layout is suspended while the controls are created and moved, so it runs once at
        ' ResumeLayout.
        Me.SuspendLayout()
        ' Seat 0 comes from the designer. Each further seat loads a copy of every row control and
        ' places it lintLineSpace below the previous seat, e.g. seat 2's top is seat 1's top plus
        ' Pix(68). PlayerVisible(False) then hides the row and shows only its join button.
        For lshoIPlayer = 1 To mshoM_PLAYER - 1
            lblName.Load(lshoIPlayer)
            lblName(lshoIPlayer).SetBounds(lblName.Item(lshoIPlayer - 1).Left, lblName.Item(lshoIPlayer - 1).Top + lintLineSpace, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
            lblName(lshoIPlayer).BringToFront()
            cmdExit.Load(lshoIPlayer)
            cmdExit(lshoIPlayer).SetBounds(cmdExit.Item(lshoIPlayer - 1).Left, cmdExit.Item(lshoIPlayer - 1).Top + lintLineSpace, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
            cmdExit(lshoIPlayer).BringToFront()
            lblFound.Load(lshoIPlayer)
            lblFound(lshoIPlayer).SetBounds(lblFound.Item(lshoIPlayer - 1).Left, lblFound.Item(lshoIPlayer - 1).Top + lintLineSpace, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
            lblFound(lshoIPlayer).BringToFront()
            lblPoints.Load(lshoIPlayer)
            lblPoints(lshoIPlayer).SetBounds(lblPoints.Item(lshoIPlayer - 1).Left, lblPoints.Item(lshoIPlayer - 1).Top + lintLineSpace, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
            lblPoints(lshoIPlayer).BringToFront()
            lblFoundText.Load(lshoIPlayer)
            lblFoundText(lshoIPlayer).SetBounds(lblFoundText.Item(lshoIPlayer - 1).Left, lblFoundText.Item(lshoIPlayer - 1).Top + lintLineSpace, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
            lblFoundText(lshoIPlayer).BringToFront()
            lblPointsText.Load(lshoIPlayer)
            lblPointsText(lshoIPlayer).SetBounds(lblPointsText.Item(lshoIPlayer - 1).Left, lblPointsText.Item(lshoIPlayer - 1).Top + lintLineSpace, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
            lblPointsText(lshoIPlayer).BringToFront()
            cmdPlayer.Load(lshoIPlayer)
            cmdPlayer(lshoIPlayer).SetBounds(cmdPlayer.Item(lshoIPlayer - 1).Left, cmdPlayer.Item(lshoIPlayer - 1).Top + lintLineSpace, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
            cmdPlayer(lshoIPlayer).BringToFront()
            PlayerVisible(lshoIPlayer, False)
            ' The caption shows the seat index plus one, so seat 1 is labelled as player 2.
            cmdPlayer(lshoIPlayer).Text = Tx(Ty("Spieler &~1§02351§"), CultStr(lshoIPlayer + 1))
        Next lshoIPlayer
        ' Gives every join button the tab index of seat 0's button.
        lintNewTabIndex = cmdPlayer(0).TabIndex
        For lshoIPlayer = mshoM_PLAYER - 1 To 0 Step -1
            cmdPlayer(lshoIPlayer).TabIndex = lintNewTabIndex
        Next lshoIPlayer
        Me.ResumeLayout(False)
        ''
        mmuCards.Visible = frmMemoImages.HasImages
	End Sub
	
	Private Sub frmMemo_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        ' Activated also fires on each return to the form; only the first one continues.
        If mblnActivated Then Exit Sub
        mblnActivated = True
		ActivateForm()
	End Sub
	 
	Private Sub ActivateForm()
		
        ' Runs only when a new unit is to start or a saved one is to continue. Both flags are
        ' cleared below, so later calls from options or refresh do nothing until the flags are set
        ' again.
        If Not gNotify.Train_mblnStartUnit And Not gNotify.Train_mblnContinueUnit Then Exit Sub
        ' A continued unit in a window without a board (a new one) is dealt anew like a new unit.
        If mCards.mintXYCards = 0 Then gNotify.Train_mblnContinueUnit = False
		' Keeps the board blank until the deal and layout below are finished.
		mblnPicCardClear = True
        gNotify.Train_mblnStartUnit = False
        MousePointerHourglass()
        OptionsSet()
        gVF.ShowChapter(0, gUnitOpt)
        gfrmFrame.HelpOnFileRefresh(mmuSepInfoFile, mmuInfoFile, mmuInfoAbbrev, mmuInfoMusic)
		'
		picText(mshoPicOfHalf(mintHALF_1)).Cursor = System.Windows.Forms.Cursors.Default
		picText(mshoPicOfHalf(mintHALF_2)).Cursor = System.Windows.Forms.Cursors.Default
        ' A new game deals a board with cards two-thirds as high as wide and one image per side; a
        ' continued game keeps mCards as restored.
        If Not gNotify.Train_mblnContinueUnit Then
            CalcGame(2 / 3, 1, 1)
        End If
		'
        SaveUser(gUser) 'Update letzte Benutzung und Name
		'
        Dim lintIHalf As Integer
        ' New game: seat 0 is the logged-in user and every seat's counters start at zero. A
        ' continued game keeps the labels.
        If Not gNotify.Train_mblnContinueUnit Then
            mPlayer.mshoCurPlayer = 0
            mPlayer.mstrPlayerName(0) = gUser.Shortcut
            lblName(0).Text = gUser.mstrName
            For lshoIPlayer As Short = 0 To mshoM_PLAYER - 1
                lblFound(lshoIPlayer).Text = CultStr(0)
                lblPoints(lshoIPlayer).Text = CultStr(0)
            Next lshoIPlayer
        End If
        lblPointsGiven.Visible = False
        lblPointsGiven.Text = ""
        ' Empties both text panels and restores their border and colour, which TurnCard may have
        ' replaced with the match colour.
        For lintIHalf = mintHALF_1 To mintHALF_2
            Dim lshoIPic As Short = mshoPicOfHalf(lintIHalf)
            picText(lshoIPic).Invalidate()
            mblnPicTextClear(lintIHalf) = True
            mblnPicTextMiniClear(lintIHalf) = True
            SetPicStyle(lshoIPic)
        Next lintIHalf
        If Not gNotify.Train_mblnContinueUnit Then
            ' One pair per vocabulary entry in gAbfs.
            mCards.mintNPairs = gAbfs.Count
        End If
        ShowPairs()
        picCard.Invalidate()
        ControlVis()
        gUnitOpt.mdtmExamOffsetDateTime = Now
        mmuCards.Visible = frmMemoImages.HasImages
        If gOptionsOpt.mshoWindowMaximize > 0 Then
            gfrmFrame.WindowState = FormWindowState.Maximized
        End If
        ' The layout handler is called directly so the panels and board get their sizes now. The
        ' board is then unblocked and repainted at the final size.
        frmMemo_Layout(Me, New LayoutEventArgs(Me, "Bounds"))
        mblnPicCardClear = False
        picCard.Invalidate()
        ShowPlayer(mPlayer.mshoCurPlayer)
        ' Per-seat times are kept when continuing and zeroed for a new game.
        gUnitOpt.mintTimeSum = 0
        If Not gNotify.Train_mblnContinueUnit Then
            For lshoIPlayer As Short = 0 To mshoM_PLAYER - 1
                mPlayer.mintTimeSumUser(lshoIPlayer) = 0
            Next lshoIPlayer
        End If
        mStopWatchQA.SWSet(0)
        mblnCheating = False
        MousePointerDefault()
        ' A continued unit resumes with no card turned and no pending turn state. Clearing the
        ' continue flag makes later calls exit at the top.
        If gNotify.Train_mblnContinueUnit Then
            mblnAnswerVisible = False
            mblnCheating = False
            mblnRepeatPlayer = False
            gNotify.Train_mblnContinueUnit = False
            mintNHalf = 0
        End If
        gHelp.SetTopic(Me)
	End Sub
    Private Sub InitializeVP()
        Dim lintIHalf As Integer
        ' Both the panel and the mini VP of each half use the MemoCross picture style. OptionsSet
        ' calls this, so an options change re-initializes them.
        For lintIHalf = mintHALF_1 To mintHALF_2
            mVP(lintIHalf).Initialize(gVF, gUnitOpt, gOptionsOpt, gColors, gSpellWrong, gUser, clsPicStyle.menuType.MemoCross)
            mVPMini(lintIHalf).Initialize(gVF, gUnitOpt, gOptionsOpt, gColors, gSpellWrong, gUser, clsPicStyle.menuType.MemoCross)
        Next lintIHalf
    End Sub
	
	Private Sub cmdAddInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddInfo.Click
		Dim lshoIButton As Short 'Index
        ' The handler is shared by the four buttons; the index tells which one was clicked.
        lshoIButton = cmdAddInfo.GetIndex(CType(eventSender, System.Windows.Forms.Button))
        'Work-around 2-Button problem for MS-Office-style question
        Dim lintIHalf As Integer '1=Question, 2=Answer
        ' Question-side buttons act on half 1. Answer-side buttons act on half 2 and are ignored
        ' until the second card is up.
        If clsControlBlock.IsInfoQ(lshoIButton) Then
            lintIHalf = 1
        Else
            lintIHalf = 2
            If Not mblnAnswerVisible Then Exit Sub
        End If
        ''
        mVP(lintIHalf).VEntry.DisplayInfo(clsControlBlock.IsInfo2(lshoIButton), mHalf(lintIHalf).mintShowTillSent)
		CalcVP(lintIHalf, True, 1, False)
	End Sub
	
	
	Private Sub cmdAddSent_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddSent.Click
		Dim lshoIButton As Short 'Index
        lshoIButton = cmdAddSent.GetIndex(CType(eventSender, System.Windows.Forms.Button))
		Dim lintIHalf As Integer '1=Question, 2=Answer
		' Question-side buttons work on half 1, the others on half 2.
		lintIHalf = IIfInt(clsControlBlock.IsSentQ(lshoIButton), 1, 2)
		''
		mHalf(lintIHalf).AddSentInMx(lshoIButton)
		CalcVP(lintIHalf, True, 1, False)
        clsMedia.PlayMxPos(gVF, mVP(lintIHalf), mHalf(lintIHalf).mshoLang, mHalf(lintIHalf).meintCT, False, True, mHalf(lintIHalf).mintShowTillSent, False, False, True, True)
	End Sub
	
	''' <summary>
	''' Used when the user closes the window, so closing runs the same path as the cancel menu.
	''' </summary>
	Private Sub cmdCancel_Click()
        ValidateControls(Me)
     	mmuCancel_Click(mmuCancel, New System.EventArgs)
	End Sub
	
    ''' <summary>
    ''' Reveals the partner of the first turned card. A card must be turned first; otherwise a
    ''' message explains this.
    ''' </summary>
    Friend Sub cmdCheat_Click()
        If mintNHalf < 1 Then
            MsgBox(Ty("Bitte klicken Sie zuerst auf eines der Kärtchen!§02352§"), MsgBoxStyle.OkOnly, Ty("Memo-Spiel§02353§"))
            Exit Sub
        End If
        Dim lintLookCard As Integer
        Dim lintICard As Integer
		lintLookCard = 0
        ' Searches all cards for another card with the same entry number as half 1's card. The
        ' first hit in grid order is used.
        For lintICard = 1 To mCards.mintXYCards
            If mCards.mCard(lintICard).mintAbfNum = mCards.mCard(mintCardOfHalf(1)).mintAbfNum And lintICard <> mintCardOfHalf(1) Then
                lintLookCard = lintICard
                Exit For
            End If
        Next lintICard
        ' When no partner is found, nothing happens. TurnCard ignores the call when two cards are
        ' already up.
        If lintLookCard > 0 Then
            mblnCheating = True
            TurnCard(lintLookCard)
        End If
    End Sub

	
	Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        Dim lshoIPlayer As Short
        lshoIPlayer = cmdExit.GetIndex(CType(eventSender, System.Windows.Forms.Button))

        ' Seat 0 cannot leave. Its button only passes the turn below when seat 0 holds it.
        If lshoIPlayer > 0 Then

            ' Credits the leaving player with the found and points counts read back from the
            ' labels, then empties the seat and restores its default label.
            mPlayer.GivePoints(lshoIPlayer, CultInt(lblFound(lshoIPlayer).Text, 0), CultInt(lblPoints(lshoIPlayer).Text, 0), gUnitOpt)

            PlayerVisible(lshoIPlayer, False)

            lblFound(lshoIPlayer).Text = CultStr(0)
            lblPoints(lshoIPlayer).Text = CultStr(0)
            lblName(lshoIPlayer).Text = Ty("Spieler§02354§") & " " & CultStr(lshoIPlayer + 1)
            mPlayer.mstrPlayerName(lshoIPlayer) = ""
        End If
        ' If the leaving seat had the turn, the turn moves on without a repeat.
        If mPlayer.mshoCurPlayer = lshoIPlayer Then
            mblnRepeatPlayer = False
            NextPlayer()
        End If
    End Sub
	
	
	Private Sub cmdPlayer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPlayer.Click
		Dim lshoIPlayer As Short
		Dim lshoJPlayer As Short
        Dim lblnFreePlayer As Boolean
		Dim lblnDoesntExist As Boolean
        Dim lstrUserName As String
		Dim lstrUserCode As String
        lshoIPlayer = cmdPlayer.GetIndex(CType(eventSender, System.Windows.Forms.Button))
        ''
        gNotify.Login_mblnFromMemo = True
        frmLogin.cboUser.Text = ""
        gfrmFrame.ShowWithCmdGen(frmLogin, genuForm.Login)
        ''
        lstrUserName = gNotify.Memo_mstrUserName
        lstrUserCode = gNotify.Memo_mstrUserShortcut
        ' An empty shortcut means no user was chosen; the seat stays free.
        If lstrUserCode = "" Then Exit Sub
        ''
		lblnFreePlayer = True
        ' A registered user may occupy only one seat: an occupied seat (join button hidden) with
        ' the same shortcut blocks the join. Unregistered users are never blocked.
        If lstrUserCode <> mstrUNREGISTERED_USER Then
            For lshoJPlayer = 0 To mshoM_PLAYER - 1
                If Not cmdPlayer(lshoJPlayer).Visible And mPlayer.mstrPlayerName(lshoJPlayer) = lstrUserCode Then
                    lblnFreePlayer = False
                End If
            Next lshoJPlayer
        End If
        If lblnFreePlayer Then
            lblFound(lshoIPlayer).Text = CultStr(0)
            lblPoints(lshoIPlayer).Text = CultStr(0)
			' Unregistered players are stored as "$" plus a name, or a default "player n" text
			' when no name was given. The label drops the "$" through Mid from position 2, e.g.
			' "$Guest" shows as "Guest".
			If lstrUserCode = mstrUNREGISTERED_USER Then
                If lstrUserName <> "" Then
                    mPlayer.mstrPlayerName(lshoIPlayer) = "$" & lstrUserName
                Else
                    mPlayer.mstrPlayerName(lshoIPlayer) = "$" & Ty("Spieler§02355§") & " " & CultStr(lshoIPlayer + 1)
                End If
                lblName(lshoIPlayer).Text = Mid(mPlayer.mstrPlayerName(lshoIPlayer), Len("$") + 1)
			Else
                mPlayer.mstrPlayerName(lshoIPlayer) = lstrUserCode
                lblName(lshoIPlayer).Text = lstrUserName
			End If
			''
			PlayerVisible(lshoIPlayer, True)
            mPlayer.mintTimeSumUser(lshoIPlayer) = 0
			' When another seat already shows the same display name, that seat and the new one get
			' the stored player name (the shortcut) appended in parentheses so the two can be told
			' apart.
			If lstrUserCode <> mstrUNREGISTERED_USER Then
                lblnDoesntExist = False
                For lshoJPlayer = 0 To mshoM_PLAYER - 1
                    If lshoJPlayer <> lshoIPlayer And lblName(lshoJPlayer).Text = lstrUserName Then
                        lblnDoesntExist = True
                        lblName(lshoJPlayer).Text = lblName(lshoJPlayer).Text & " (" & mPlayer.mstrPlayerName(lshoJPlayer) & ")"
                    End If
                Next lshoJPlayer
                If lblnDoesntExist Then
                    lblName(lshoIPlayer).Text = lstrUserName & " (" & lstrUserCode & ")"
                End If
            End If
			' Refreshes the highlight, since ShowPlayer only highlights when more than one seat is
			' occupied.
			ShowPlayer(mPlayer.mshoCurPlayer)
		End If
	End Sub
	
    Private Sub AutoSaveCheck()
        If gOptionsOpt.mblnAutoSaveUnit Then
            ' Saves when auto-save is on and at least mshoAutoSaveUnitMin minutes have passed
            ' since the last save. For example, 5 minutes needs 300 seconds. SaveVT3UnitLocal
            ' resets the save time.
            If Now.Subtract(gNotify.Train_mdtmSaveUnitDate).TotalSeconds >= 60 * gOptionsOpt.mshoAutoSaveUnitMin Then
                SaveVT3UnitLocal()
            End If
        End If
    End Sub

	Friend Sub frmMemo_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' KeyDown and KeyUp share KeyCommand; only the down event (True) is acted on.
        KeyCommand(eventArgs, True)
    End Sub

    Friend Sub frmMemo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
    End Sub
	
    Friend Sub frmMemo_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        KeyCommand(eventArgs, False)
    End Sub
	
	Private Sub frmMemo_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub frmMemo_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        ' A right click on the form background ends the turn once both cards are up.
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Right And mintNHalf = mintHALF_2 Then
            NextPlayer()
        End If
    End Sub
    
    Private Sub frmMemo_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' A user-initiated close runs the cancel logic, which hides and closes the form itself or
        ' aborts. This close event is always cancelled.
        If UserIsClosing(Me, eventArgs) Then
            cmdCancel_Click()
            eventArgs.Cancel = True
        End If
    End Sub
	
    ''' <summary>
    ''' Sizes the two text panels and the card board around the player panel on the right. The form
    ''' is kept maximized.
    ''' </summary>
    Private Sub frmMemo_Layout(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LayoutEventArgs) Handles MyBase.Layout
        Dim lintEffBorderStd_Px As Integer
        Dim lintEffPicHeight_Px As Integer
        Dim lintPicWidth_Px As Integer
        Dim lintCardTop As Integer
        Dim lintShowPercent As Integer
        ''
        If mblnInitializeDone = False Then Exit Sub
        If LayoutAffectsControl(eventArgs, Me) = False Then Exit Sub
        ' A normal window is switched to maximized and this pass stops, leaving the sizing to the
        ' layout that follows the state change.
        If Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
            Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
            Exit Sub
        End If
        lintEffBorderStd_Px = Pix(8)
        gfrmFrame.HelpOnFileRefresh(mmuSepInfoFile, mmuInfoFile, mmuInfoAbbrev, mmuInfoMusic)
        If Not Me.Visible Then Exit Sub
		' Tiny or minimized client areas are skipped, so the size arithmetic below never runs on
		' near-zero sizes.
		If (Me.WindowState = System.Windows.Forms.FormWindowState.Minimized) Or (Me.ClientRectangle.Width < Pix(33)) Or (Me.ClientRectangle.Height < Pix(33)) Then
			Exit Sub
		End If
        Dim i As Short
		''
        lintShowPercent = 15
        For i = 0 To 4
            If mmuTextSize(i).Checked Then
                Select Case i
                    Case 0 : lintShowPercent = 0
                    Case 1 : lintShowPercent = 10
                    Case 2 : lintShowPercent = 15
                    Case 3 : lintShowPercent = 25
                    Case 4 : lintShowPercent = 40
                End Select
            End If
        Next i
        f3dPlayer.Left = Me.ClientRectangle.Width - f3dPlayer.Width - lintEffBorderStd_Px
        ''
        If lintShowPercent = 0 Then
            picText(0).Visible = False
            vsbText(0).Visible = False
            picText(1).Visible = False
            vsbText(1).Visible = False
        Else
            ' Panel height is a percentage of the height below the panels' top. For example, a
            ' client height of 700, a top of 40 and 25% give (660 * 25) \ 100 = 165 pixels.
            lintEffPicHeight_Px = ((Me.ClientRectangle.Height - picText(0).Top) * lintShowPercent) \ 100
            ' Two equal panels sit side by side left of the player panel, with one border on the
            ' left, one between and one on the right. For example, f3dPlayer.Left 800 and border 8
            ' give (800 - 24) \ 2 = 388.
            lintPicWidth_Px = (f3dPlayer.Left - 3 * lintEffBorderStd_Px) \ 2
            ''
            picText(0).SetBounds(lintEffBorderStd_Px, picText(0).Top, lintPicWidth_Px, lintEffPicHeight_Px)
            picText(1).SetBounds(picText(0).Left + lintPicWidth_Px + lintEffBorderStd_Px, picText(0).Top, lintPicWidth_Px, lintEffPicHeight_Px)
            ' Each scrollbar overlays the right edge of its panel and is brought in front of it.
            vsbText(0).SetBounds(picText(0).Left + picText(0).Width - vsbText(0).Width, picText(0).Top, vsbText(0).Width, picText(0).Height)
            vsbText(0).BringToFront()
            vsbText(1).SetBounds(picText(1).Left + picText(1).Width - vsbText(1).Width, picText(1).Top, vsbText(1).Width, picText(1).Height)
            vsbText(1).BringToFront()
            SetPicStyle(0)
            SetPicStyle(1)
            picText(0).Visible = True
            picText(1).Visible = True
        End If
        ' Blanks the board while its bounds change.
        mblnPicCardClear = True
        ' The board starts 16 pixels below the panels, or at the panels' top when they are hidden.
        ' It then fills the remaining height and is as wide as the panels' span.
        lintCardTop = picText(0).Top + IIfInt(lintShowPercent = 0, 0, picText(0).Height + Pix(16))
        picCard.SetBounds(picText(0).Left, lintCardTop, f3dPlayer.Left - 2 * picText(0).Left, Me.ClientRectangle.Height - lintCardTop)
		''
		If mblnCalculating Then Exit Sub
        mblnPicCardClear = False
        ' -1 keeps each panel's current scroll fraction. CalcVP only clears a half that has no
        ' card turned.
        CalcVP(1, True, -1, False)
        CalcVP(2, True, -1, False)
        picCard.Invalidate()
    End Sub
	
	Private Sub NextPlayer()
		Dim lintIHalf As Integer
		Dim lshoIPicture As Short
		
		' Adds the turn's stopwatch time, scaled by 100 and converted to an integer, to the
		' current player.
		mPlayer.AddTimeForCurPlayer(CInt(mStopWatchQA.SWTime(60) * 100))
		' Every half turned this turn is reset: its panel is cleared and restyled, and its card
		' goes face down if it is still on the board (mintPosX >= 0) or invisible if it was
		' removed as a matched pair.
		If mintNHalf > 0 Then
            For lintIHalf = mintHALF_1 To mintNHalf
                ''
                lshoIPicture = mshoPicOfHalf(lintIHalf)
				mblnPicTextClear(lintIHalf) = True
				mblnPicTextMiniClear(lintIHalf) = True
                picText(lshoIPicture).Invalidate()
                SetPicStyle(lshoIPicture)
				''
                With mCards.mCard(mintCardOfHalf(lintIHalf))
                    If .mintPosX >= 0 Then
                        .meintState = clsMemoCard.menuState.Normal
                    Else
                        .meintState = clsMemoCard.menuState.Invisible
                    End If
                End With
				mHalf(lintIHalf).Clear()
                Using lgfxCard As System.Drawing.Graphics = picCard.CreateGraphics
                    DrawCard(lgfxCard, mintCardOfHalf(lintIHalf))
                End Using
            Next lintIHalf
            ' With no card up, the frame no longer points at a vocabulary entry.
            mintNHalf = 0
            gfrmFrame.BookVocID = 0
            gfrmFrame.CorrectVocID = 0
            mblnAnswerVisible = False
        End If
		''
		mControlBlock.DisableInfo()
		mControlBlock.DisableSent()
        ' Without a repeat, the turn moves to the next seat whose join button is hidden, that is
        ' an occupied seat. The loop needs at least one occupied seat to end.
        If Not mblnRepeatPlayer Then
            Do
                mPlayer.SetNextPlayer()
            Loop While (cmdPlayer(mPlayer.mshoCurPlayer).Visible)
            ShowPlayer(mPlayer.mshoCurPlayer)
        End If
		''
		lblPointsGiven.Visible = False
		lblPointsGiven.Text = ""
		''
		mStopWatchQA.SWSet(0)
        ''
        AutoSaveCheck()
        ''
	End Sub
	
	''' <summary>
	''' Writes per-entry results back to gAbfs from the board, looking at each entry once through
	''' its question-side card (mshoPart = 0).
	''' </summary>
	Private Sub EvaluateMemo()
		Dim lintICard As Integer
		Dim lintIAbf As Integer
		Dim lintICardOfSumeOne As Integer
		Dim lclsAbf As clsAbf
		Dim lclsCardIAbf As clsMemoCard
		Dim lclsCardIAbfOfSumOne As clsMemoCard
		
		gNotify.Evaluate_mintLearnSysNBox = 3
        gUnitOpt.mintAsked = 0
        gUnitOpt.mintLearned = 0
		For lintICard = 1 To mCards.mintXYCards
            lclsCardIAbf = mCards.mCard(lintICard)
            ' Cards without an entry number are empty grid cells and are skipped.
            If lclsCardIAbf.mintAbfNum > 0 And lclsCardIAbf.mshoPart = 0 Then
                lintIAbf = lclsCardIAbf.mintAbfNum
                lclsAbf = gAbfs.mAbf(lintIAbf)
                ' Finds the partner card with the same entry number. When both cards were turned
                ' at least once, the entry counts as asked.
                For lintICardOfSumeOne = 1 To mCards.mintXYCards
                    lclsCardIAbfOfSumOne = mCards.mCard(lintICardOfSumeOne)
                    If lclsCardIAbfOfSumOne.mintAbfNum = lintIAbf And lintICardOfSumeOne <> lintICard Then
                        If lclsCardIAbf.mintTry > 0 And lclsCardIAbfOfSumOne.mintTry > 0 Then
                            gUnitOpt.mintAsked = gUnitOpt.mintAsked + 1
                        End If
                        ' Mistakes are the average of the tries beyond two per card. For example,
                        ' 3 and 4 tries give (1 + 2) \ 2 = 1 mistake, so mintTry becomes 2 and
                        ' mintMis 100. A pair found at the first look gives (-1 - 1) \ 2 = -1,
                        ' clamped to 0.
                        lclsAbf.mintMis = (lclsCardIAbf.mintTry - 2 + (lclsCardIAbfOfSumOne.mintTry - 2)) \ 2
                        If lclsAbf.mintMis < 0 Then lclsAbf.mintMis = 0
                        lclsAbf.mintTry = lclsAbf.mintMis + 1
                        lclsAbf.mintMis = lclsAbf.mintMis * 100
                        ' Learned means the pair left the board (mintPosX < 0) without cheating
                        ' (mintPosY not set to -1). Learned entries get box 4, all others box 0.
                        If lclsCardIAbf.mintPosX < 0 And lclsCardIAbf.mintPosY >= 0 Then
                            lclsAbf.mintBox = 4
                            gUnitOpt.mintLearned = gUnitOpt.mintLearned + 1
                        Else
                            lclsAbf.mintBox = 0
                        End If
                        lclsAbf.mintTime = 0
                        Exit For
                    End If
                Next lintICardOfSumeOne
            End If
        Next lintICard
    End Sub
	
	''' <summary>
	''' Prepares mVP or mVPMini of a half for layout. It trims the sentence matrix to the display
	''' option, enables sentence and info buttons by count, and composes the entry.
	''' </summary>
	Private Sub CallPPP(ByVal vVP As clsVP, ByVal vintIHalf As Integer, ByVal vblnFirstTime As Boolean, ByVal vblnWithSymbols As Boolean)
		Dim lenuGapWizard As clsVP.menuGapWizard
		Dim lintNSymbLink As Integer
		Dim lintNSentToShow As Integer 'Nr. of sentences to show
		Dim lintPos As Integer
		Dim lclsVPComposeFormat As New clsVPComposeFormat
		Dim lstrVocMx As String
		Dim lstrSentMx As String
        Dim lblnHideMedSymbol As Boolean

		lstrVocMx = mHalf(vintIHalf).mstrVocMx
		lstrSentMx = mHalf(vintIHalf).mstrSentMx
		''
		If vintIHalf = mintHALF_1 Then
			' Integer.MaxValue means no further sentence is available to add.
			mControlBlock.mintNextSentQ = Integer.MaxValue
		Else
			mControlBlock.mintNextSentA = Integer.MaxValue
		End If
        lintNSentToShow = 0
		' Only word entries carry sentences. Each character of lstrSentMx stands for one sentence,
		' and "0" means hidden.
		If mHalf(vintIHalf).meintBlock = clsAbf.menuBlock.Wrd Then
            Dim lintLookIn As Integer
            
            ' Counts the visible sentences after the first mintShowTillSent, and records the
            ' position of the first one for the add-sentence button. For example, "0110" with
            ' limit 0 gives next sentence 2 and a count of 2. In show-all mode those positions
            ' become "4".
            If mHalf(vintIHalf).mintShowTillSent >= 0 AndAlso mHalf(vintIHalf).mintShowTillSent < Len(lstrSentMx) Then
                lintLookIn = mHalf(vintIHalf).mintShowTillSent + 1
                ' we count only those sentences beyond the visible sentences
                For lintPos = lintLookIn To Len(lstrSentMx)
                    If Mid$(lstrSentMx, lintPos, 1) <> "0" Then
                        If vintIHalf = mintHALF_1 And mControlBlock.mintNextSentQ = Integer.MaxValue Then
                            mControlBlock.mintNextSentQ = lintPos
                        End If
                        If vintIHalf = mintHALF_2 And mControlBlock.mintNextSentA = Integer.MaxValue Then
                            mControlBlock.mintNextSentA = lintPos
                        End If
                        lintNSentToShow += 1
                        If gOptionsOpt.mshoDispSentAbf = 2 Then ' Display all
                            Mid$(lstrSentMx, lintPos, 1) = "4"
                        End If
                    End If

                Next lintPos

            End If
            ' Mode 0 hides every sentence. Mode 1 keeps the first mintShowTillSent characters and
            ' zeroes the rest, e.g. "1111" with limit 2 becomes "1100".
            Select Case gOptionsOpt.mshoDispSentAbf
                Case 0
                    If Len(lstrSentMx) > 0 Then
                        lstrSentMx = New String("0"c, Len(lstrSentMx))
                    Else
                        lstrSentMx = ""
                    End If
                Case 1
                    Dim mintShowTillIEntry As Integer
                    mintShowTillIEntry = mHalf(vintIHalf).mintShowTillSent
                    If mintShowTillIEntry >= 0 And mintShowTillIEntry < Len(lstrSentMx) Then
                        lstrSentMx = Microsoft.VisualBasic.Left(lstrSentMx, mintShowTillIEntry) & New String("0"c, Len(lstrSentMx) - mintShowTillIEntry)
                    End If
            End Select
        End If
        ' The sentence buttons of the matching side are enabled for the counted sentences. The
        ' answer side also depends on mblnAnswerVisible.
        If vintIHalf = mintHALF_1 Then
            mControlBlock.EnableSentQ(lintNSentToShow)
        Else
            mControlBlock.EnableSentA(lintNSentToShow, mblnAnswerVisible)
        End If
		''
		If Not vblnWithSymbols Then lintNSentToShow = 0
		''
        lblnHideMedSymbol = IIfBln(mHalf(vintIHalf).meintCT = genuCT.QU, gUnitOpt.mblnHideTextQU, gUnitOpt.mblnHideTextAN)
		''
		lclsVPComposeFormat.Clear()
		lclsVPComposeFormat.SetLinMainForTrain(vVP.VEntry, lstrVocMx, lstrSentMx)
        If vblnWithSymbols Then
            lclsVPComposeFormat.SetLinAddForTrain()
            lclsVPComposeFormat.SetLinMediaForTrain(gUnitOpt.mblnHapiUse, IIfBln(mHalf(vintIHalf).meintCT = genuCT.QU, gUnitOpt.mblnShowIPAQU, gUnitOpt.mblnShowIPAAN), gOptionsOpt.mblnShowMedSymbolAud Or lblnHideMedSymbol)
        End If
		lclsVPComposeFormat.SetMedStyle(True, False, clsVP.menuMedStyle.SmallSymbol, clsVP.menuIPAStyle.Text, True, clsVP.menuSortStyle.Delete, "")
		' Translation entries, except in dictation, compose with empty block gaps and no gap
		' wizard. The result is then filled with the translation matrix in the half's language.
		If mHalf(vintIHalf).meintCont = clsAbf.menuCont.Translation And gUnitOpt.meintTrainType <> genuTT.Dictation Then
			lclsVPComposeFormat.SetGapStyle(False, True, clsVP.menuGapCont.Empty, clsVP.menuGapStyle.Block, "", "")
            vVP.Compose(genuCT.Irrelevant, lclsVPComposeFormat, clsVP.menuGapWizard.DontUse, lintNSentToShow, mHalf(vintIHalf).meintCont, lblnHideMedSymbol)
			' The translation matrix is recomputed after composing; picText_Paint and DrawCard
			' read it.
			mHalf(vintIHalf).mstrTransMx = vVP.VEntry.TransMatrix(mHalf(vintIHalf).mstrVocMx, mHalf(vintIHalf).mstrSentMx)
			vVP.FillInForTranslation(mHalf(vintIHalf).mshoLang, mHalf(vintIHalf).mstrTransMx, gVF, 0, 0, Nothing, "", Nothing, "")
        Else
            ' Other entries get fill-ins. A question shows the current gap content, an answer
            ' shows the solution.
            If mHalf(vintIHalf).meintCT = genuCT.QU Then
                lclsVPComposeFormat.SetGapStyle(True, True, clsVP.menuGapCont.Current, clsVP.menuGapStyle.Block, "", "")
            Else
                lclsVPComposeFormat.SetGapStyle(True, True, clsVP.menuGapCont.Solution, clsVP.menuGapStyle.Block, "", "")
            End If
            lenuGapWizard = clsVP.menuGapWizard.CreateFillIns
            vVP.Compose(mHalf(vintIHalf).meintCT, lclsVPComposeFormat, lenuGapWizard, lintNSentToShow, mHalf(vintIHalf).meintCont, lblnHideMedSymbol)
            mHalf(vintIHalf).mstrTransMx = vVP.VEntry.TransMatrix(mHalf(vintIHalf).mstrVocMx, mHalf(vintIHalf).mstrSentMx)
        End If
		''
		lintNSymbLink = 0
        For lintPos = 1 To vVP.mintNPrePrin
            If vVP.mPrePrin(lintPos).meintCont = clsVP.menuCont.SymbolInf Then
                lintNSymbLink = lintNSymbLink + 1
            End If
        Next lintPos
		If vintIHalf = mintHALF_1 Then
			mControlBlock.EnableInfoQ(lintNSymbLink)
		Else
			mControlBlock.EnableInfoA(lintNSymbLink, mblnAnswerVisible)
		End If
		''
		ControlVis()
		''
	End Sub
	
	Friend Sub mmuCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuCancel.Click
        ' Any runtime error in this handler moves on to the next statement, so the form still gets
        ' hidden and closed.
        On Error Resume Next
		Dim lblnLearningSeen As Boolean
		Dim lblnSaveUnit As Boolean
        ' Validate previously input controls to allow "ValidAndShowMsg"
        ValidateControls(Me)
		''
        lblnSaveUnit = False
        ' Correcting an entry from the frame always saves the unit so the game can be continued
        ' afterwards.
        If gNotify.Frame_mAction.Type = clsFrameAction.menuType.CorrectEntry Then
            lblnSaveUnit = True
            gNotify.Frame_mAction.SetContUnit(gNotify.Train_mstrSaveUnitPathFile, gUnitOpt.mblnThisIsTutUnit)
        Else
            ' The save question is only asked while pairs remain. Cancel aborts both the close and
            ' any pending shutdown.
            If mCards.mintNPairs > 0 Then
                Select Case gUnitOpt.SaveUnitMsg
                    Case MsgBoxResult.Cancel
                        gNotify.Frame_mAction.Clear()
                        gNotify.Frame_mblnShutDown = False
                        Exit Sub
                    Case MsgBoxResult.Yes
                        lblnSaveUnit = True
                    Case Else
                        lblnSaveUnit = False
                End Select
            End If
        End If
		''
		If Not lblnSaveUnit Then
			MousePointerHourglass()
            gUnitOpt.mintAsked = CultInt(lblFound(0).Text, 0)
            gUnitOpt.mintPoints = CultInt(lblPoints(0).Text, 0)
            gUnitOpt.mintTimeSum = 0
            For lshoIPlayer As Short = 0 To mshoM_PLAYER - 1
                gUnitOpt.mintTimeSum = gUnitOpt.mintTimeSum + mPlayer.mintTimeSumUser(lshoIPlayer)
            Next lshoIPlayer
            EvaluateMemo()
            For lshoIPlayer As Short = 0 To mshoM_PLAYER - 1
                If Not cmdPlayer(lshoIPlayer).Visible Then
                    mPlayer.GivePoints(lshoIPlayer, CultInt(lblFound(lshoIPlayer).Text, 0), CultInt(lblPoints(lshoIPlayer).Text, 0), gUnitOpt)
                End If
            Next
		End If
		' The evaluation dialog is shown only when at least one pair was learned and the unit was
		' not saved.
		lblnLearningSeen = (gUnitOpt.mintLearned > 0) And Not lblnSaveUnit
		clsMedia.StopAudio()
		clsMedia.StopVideo()
        If frmMedShow.Visible Then
            frmMedShow.HideForm()
        End If
        gMusic.Play(clsMusic.menuEvent.Session, genuTT.None)
        If lblnSaveUnit Then
            SaveVT3UnitLocal()
            ' Keeps only the lowest bit of the filter mode after a save.
            gVFUserOpt.mshoFilterMode = gVFUserOpt.mshoFilterMode And 1
        Else
            ' Not saving deletes the saved unit file, so the game cannot be continued later.
            SecureKill(gNotify.Train_mstrSaveUnitPathFile)
        End If
        If (Not gNotify.Frame_mblnShutDown) And (Not lblnSaveUnit) Then
            If lblnLearningSeen Then
                gNotify.Evaluate_mblnEvaluationMade = False
                gfrmFrame.ShowWithCmdGen(frmEvaluate, genuForm.Evaluate)
            Else
                gUnitOpt.mintTimeSum = 0
            End If
        End If
        mblnPicCardClear = True
        picCard.Invalidate()
		''
		mblnCalculating = True
        ClearVP()
        gVF.ShowChapter(0, gUnitOpt)
		OptionsGet() 'Note: Is essential e.g. for VScrollbar
		''
		FormHide(Me, meintForm, mblnActivated)
        Close()
		''
        If gNotify.Frame_mblnShutDown Then
			gfrmFrame.ShutDown()
        ElseIf lblnSaveUnit Then
            If gNotify.Frame_mAction.Type = clsFrameAction.menuType.CorrectEntry Then
                gfrmFrame.mmuEditVoc_Click(gfrmFrame.mmuEditVoc, New System.EventArgs)
            Else
                gfrmFrame.ShowMenu(genuDone.Learn, genuMenu.TrainMode)
            End If
        ElseIf lblnLearningSeen Then
            gfrmFrame.ShowMenu(genuDone.Learn, genuMenu.TrainMode)
        Else
            If gUnitOpt.mblnThisIsTutUnit Then
                gAct.LoadVT3Tutorial(gVF, gUser, gTutorial)
                gAct.SaveVT3VFUser(gVF, gUser, gVFUserOpt, gResults, gTutorial)
            Else
                gAct.SaveVT3VFUser(gVF, gUser, gVFUserOpt, gResults, Nothing)
            End If
            gfrmFrame.ShowMenu(genuDone.Learn, genuMenu.TrainMode)
            ''
            MousePointerDefault()
        End If
	End Sub

    Friend Sub mmuCardsHatch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuCardsHatch.Click
        ' Hatched card backs need no new deal; only a relayout and redraw.
        mmuCardsHatch.Checked = True
        mmuCardsWmf.Checked = False
        frmMemo_Layout(Me, New LayoutEventArgs(Me, "Bounds"))
    End Sub

    Friend Sub mmuCardsWmf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuCardsWmf.Click
        mmuCardsWmf.Checked = True
        mmuCardsHatch.Checked = False
        ' Once a pair has been found, switching to images only redraws. Before that, the image
        ' dialog may lead to a new deal, using the image ratio and image counts per side, or fall
        ' back to hatch when not both sides have images.
        If frmMemoImages.Wmfs.mblnGameStarted Then
            frmMemo_Layout(Me, New LayoutEventArgs(Me, "Bounds"))
        Else
            gfrmFrame.ShowWithCmdGen(frmMemoImages, genuForm.MemoImages)
            If gNotify.Memo_mblnUseImages Then
                MousePointerHourglass()
                If Not frmMemoImages.Wmfs.HasQAndAImage Then
                    mmuCardsHatch.Checked = True '' Hatch is checked by default!
                    mmuCardsWmf.Checked = False
                    CalcGame(2 / 3, 1, 1)
                Else
                    CalcGame(frmMemoImages.Wmfs.MidRatio, frmMemoImages.Wmfs.ImageCountForQ, frmMemoImages.Wmfs.ImageCountForA)
                End If
                MousePointerDefault()
            End If
            picCard.Invalidate()
        End If
    End Sub
	
	Friend Sub mmuHelpContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuHelpContents.Click
		gfrmFrame.mmuHelpContents_Click(gfrmFrame.mmuHelpContents, New System.EventArgs)
	End Sub
	
	Friend Sub mmuHelpContext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuHelpContext.Click
		gfrmFrame.mmuHelpContext_Click(gfrmFrame.mmuHelpContext, New System.EventArgs)
	End Sub
	
	Friend Sub mmuHelpIndex_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuHelpIndex.Click
		gfrmFrame.mmuHelpIndex_Click(gfrmFrame.mmuHelpIndex, New System.EventArgs)
	End Sub
	
	Friend Sub mmuInfoAbbrev_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuInfoAbbrev.Click
		gfrmFrame.mmuInfoAbbrev_Click(gfrmFrame.mmuInfoAbbrev, New System.EventArgs)
	End Sub
	
	Friend Sub mmuInfoFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuInfoFile.Click
		gfrmFrame.mmuInfoFile_Click(gfrmFrame.mmuInfoFile, New System.EventArgs)
	End Sub
	
	Friend Sub mmuInfoMusic_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuInfoMusic.Click
		gfrmFrame.mmuInfoMusic_Click(gfrmFrame.mmuInfoMusic, New System.EventArgs)
	End Sub
	
    Friend Sub mmuOptions_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mmuOptions.Click
		' The turn timer and exam clock stop while options are open. Exponents are recomputed only
		' when the options form was not already showing.
		PauseBegin()
        gNotify.Options_mblnFromFrame = False
        MousePointerHourglass()
        clsMedia.StopAudio()
        clsMedia.StopVideo()
        If Not frmOptions.Visible Then
            gfrmFrame.ShowWithCmdGen(frmOptions, genuForm.Options)
            CalcExp()
        End If
        PauseEnd()
		''
        frmMemo_Layout(Me, New LayoutEventArgs(Me, "Bounds"))
        ActivateForm()
    End Sub

    Friend Sub RefreshTextAndIPA()
        frmMemo_Layout(Me, New LayoutEventArgs(Me, "Bounds"))
        ActivateForm()
    End Sub

	Friend Sub mmuTextSize_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _mmuTextSize_4.Click, _mmuTextSize_3.Click, _mmuTextSize_2.Click, _mmuTextSize_1.Click, _mmuTextSize_0.Click
        Dim lshoISize As Short
        Dim lshoITextField As Short
        ' The item's index comes from its name, and exactly that item ends up checked.
        lshoISize = IndexOfName(CType(eventSender, System.Windows.Forms.ToolStripMenuItem).Name)
        For lshoITextField = 0 To 4
            mmuTextSize(lshoITextField).Checked = (lshoITextField = lshoISize)
        Next lshoITextField
        frmMemo_Layout(Me, New LayoutEventArgs(Me, "Bounds"))
    End Sub
	
    Private Sub picCard_Layout(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LayoutEventArgs) Handles picCard.Layout
        ' Board resizes repaint the board unless it is being kept blank.
        If Not mblnPicCardClear Then
            picCard.Invalidate()
		End If
	End Sub
	
	
	''' <summary>
	''' Sets each card's frame rectangle (SetFPos) and image rectangle (SetPPos) from its grid
	''' position and the board's current size.
	''' </summary>
	Private Sub CalcCardBounds()
        Dim lintTotX_Pix As Integer
        Dim lintTotY_Pix As Integer
        Dim lintGapCard_Px As Integer
        Dim lintBlkX As Integer
        Dim lintBlkY As Integer
        Dim lintICard As Integer
        Dim lclsCard As clsMemoCard
        Dim lintDraX As Integer
        Dim lintDraY As Integer
        Dim lintDraWidth As Integer
        Dim lintDraHeight As Integer
        Dim lsngRatioOrig As Single
        Dim lsngRatioWMF As Single
        Dim lintWmfImgNr As Integer
        Dim lintWmfWidth_Px As Integer
        Dim lintWmfHeight_Px As Integer
        '
        If (mblnPicCardClear) Or (mCards.mintXCards <= 0) Then Exit Sub
        lintTotX_Pix = picCard.ClientRectangle.Width - Pix(1)
        lintTotY_Pix = picCard.ClientRectangle.Height - Pix(1)
        ' The gap is 10% of a column's width, rounded, and is used both horizontally and
        ' vertically. For example, a width of 1000 over 5 columns gives a gap of Int(20 + 0.5) =
        ' 20.
        lintGapCard_Px = CInt(VB.Int(lintTotX_Pix / mCards.mintXCards * 0.1! + 0.5))
        For lintICard = 1 To mCards.mintXYCards
            lclsCard = mCards.mCard(lintICard)
            ' 1.1 --------------------------------------------------------------------------
            lintDraWidth = (lintTotX_Pix - (mCards.mintXCards - 1) * lintGapCard_Px) \ mCards.mintXCards
            lintBlkX = lintDraWidth + lintGapCard_Px
            ' 1.2 --------------------------------------------------------------------------
            lintDraHeight = (lintTotY_Pix - (mCards.mintYCards - 1) * lintGapCard_Px) \ mCards.mintYCards
            lintBlkY = lintDraHeight + lintGapCard_Px
            ' 1.3 --------------------------------------------------------------------------
            lintDraX = VB.Int(lclsCard.mintPosX * lintBlkX)
            lintDraY = VB.Int(lclsCard.mintPosY * lintBlkY)
            ' 1.4 --------------------------------------------------------------------------
            lclsCard.SetFPos(lintDraX, lintDraY, lintDraWidth, lintDraHeight)
            '1.5 --------------------------------------------------------------------------
            lclsCard.SetPPos(0, 0, 0, 0)

            'Make smaller, black outline:
            lintDraX = lintDraX + Pix(2)
            lintDraY = lintDraY + Pix(2)
            lintDraWidth = lintDraWidth - Pix(2 + 2)
            lintDraHeight = lintDraHeight - Pix(2 + 2)
            '
            ' 2.2 --------------------------------------------------------------------------
            If lclsCard.mintAbfNum > 0 And lclsCard.mintPosX >= 0 Then
                ' 2.1 --------------------------------------------------------------------------
                If mmuCardsHatch.Checked Or Not frmMemoImages.HasImages Then
                    lclsCard.SetPPos(lintDraX, lintDraY, lintDraWidth, lintDraHeight)
                Else
                    ' Positive numbers select a question image, negative numbers an answer image.
                    ' The collection index is clamped to the files that exist.
                    If lclsCard.mshoWmfNum > 0 Then
                        lintWmfImgNr = frmMemoImages.Wmfs.PicCollIndexForQ(lclsCard.mshoWmfNum)
                    Else
                        lintWmfImgNr = frmMemoImages.Wmfs.PicCollIndexForA(System.Math.Abs(lclsCard.mshoWmfNum))
                    End If
                    lintWmfImgNr = MinMaxInt(lintWmfImgNr, 1, gPicColls.mPicCollMem.FileCount)
                    lintWmfWidth_Px = gPicColls.mPicCollMem.mFile(lintWmfImgNr).mintWidth_px
                    lintWmfHeight_Px = gPicColls.mPicCollMem.mFile(lintWmfImgNr).mintHeight_px
                    ' 3.1 --------------------------------------------------------------------------
                    If lintWmfWidth_Px > 0 And lintWmfHeight_Px > 0 And lintDraWidth > Pix(0) And lintDraHeight > Pix(0) Then
                        lsngRatioOrig = lintDraHeight / lintDraWidth
                        lsngRatioWMF = lintWmfHeight_Px / lintWmfWidth_Px
                        If lsngRatioOrig > lsngRatioWMF Then
                            lintWmfWidth_Px = (lintDraWidth * lintWmfHeight_Px) / lintWmfWidth_Px
                            lclsCard.SetPPos(lintDraX, lintDraY + (lintDraHeight - lintWmfWidth_Px) \ 2, lintDraWidth, lintWmfWidth_Px)
                        Else
                            lintWmfHeight_Px = (lintDraHeight * lintWmfWidth_Px) / lintWmfHeight_Px
                            lclsCard.SetPPos(lintDraX + (lintDraWidth - lintWmfHeight_Px) \ 2, lintDraY, lintWmfHeight_Px, lintDraHeight)
                        End If
                    End If
                End If
            End If
        Next lintICard
	End Sub
	
    Private Sub picCard_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picCard.MouseDown
        Dim lintICard As Integer
        ''
        If mCards.mintNPairs = 0 Then
            mmuCancel_Click(mmuCancel, New System.EventArgs)
            Exit Sub
        End If
        ' With two cards up, any click first ends the turn, so a left click both ends the turn and
        ' turns a new card.
        If mintNHalf >= mintHALF_2 Then
            NextPlayer()
        End If
		''
		If eventArgs.Button <> System.Windows.Forms.MouseButtons.Left Then
			Exit Sub
		End If
		''
        lintICard = mCards.CardOfPos(eventArgs.X, eventArgs.Y)
        If lintICard > 0 Then
            TurnCard(lintICard)
        End If
    End Sub
	
	
	Private Sub picText_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picText.MouseDown
        Dim lenuCheckFor As clsMedia.menuCheckFor
		Dim lintTime1 As Integer
		Dim lintTime2 As Integer
        Dim lshoIPicture As Short
        Dim lintIHalf As Integer
        Dim lintICheck As Integer
		''
        lshoIPicture = picText.GetIndex(CType(eventSender, System.Windows.Forms.PictureBox))
        lintIHalf = mintHalfOfPic(lshoIPicture)
		' Converts the click into text coordinates: the inset is removed and the panel's scroll
		' top is added to y.
		lintTime1 = eventArgs.X - mintInsetX_Px(lshoIPicture)
		lintTime2 = eventArgs.Y + mVP(lintIHalf).mintCurTop - mintInsetY_Px(lshoIPicture)
        If mVP(lintIHalf).mintNPrin = 0 Then Exit Sub
        ' Checks symbols first and text second, and stops at the first check that handles the
        ' click.
        For lintICheck = 1 To 2
            Select Case lintICheck
                Case 1 : lenuCheckFor = clsMedia.menuCheckFor.Symbol
                Case 2 : lenuCheckFor = clsMedia.menuCheckFor.Text
            End Select
            Select Case clsMedia.PlayMediaOrInfo(gVF, mVP(lintIHalf), mHalf(lintIHalf).mshoLang, lintTime1, lintTime2, eventArgs.Button, lenuCheckFor, Me)
                Case clsMedia.menuResult.MediaPlayed
                    Exit For
                Case clsMedia.menuResult.SymbolInf 'Info symbol hit
                    CalcVP(lintIHalf, True, -1, False)
                    Exit For
                ' A sentence symbol acts like the first sentence button of that half's side.
                Case clsMedia.menuResult.SymbolPhr 'Sentence symbol hit
                    If mintCmdOfHalf(lintIHalf) = mintCMD_1 Then
                        cmdAddSent_Click(mControlBlock.cmdAddSentQ1, New System.EventArgs())
                    Else
                        cmdAddSent_Click(mControlBlock.cmdAddSentA1, New System.EventArgs())
                    End If
                    Exit For
            End Select
        Next lintICheck
    End Sub

    Private Sub picText_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picText.MouseMove
        Dim lintIHalf As Integer
        Dim lshoIPicture As Short
        ''
        Try
            lshoIPicture = picText.GetIndex(CType(eventSender, System.Windows.Forms.PictureBox))
            lintIHalf = mintHalfOfPic(lshoIPicture)
            ' A half reacts to the mouse only once its card has been turned this turn.
            If lintIHalf = mintHALF_1 And mintNHalf < mintHALF_1 Then Exit Sub
            If lintIHalf = mintHALF_2 And mintNHalf < mintHALF_2 Then Exit Sub
            mVP(lintIHalf).Pic_MouseMove(picText(lshoIPicture), eventArgs, mintInsetX_Px(lshoIPicture), mintInsetY_Px(lshoIPicture), True, gUnitOpt.mblnHapiUse)
        Catch exc As Exception
            'Triggers due to too long strings, clear-command, etc.
        End Try
    End Sub
	
	''' <summary>
	''' Lays out a half's text in its panel. A half with no turned card is simply cleared.
	''' </summary>
	Private Sub CalcVP(ByVal vintIHalf As Integer, ByVal vblnCallPrintVoc As Boolean, ByVal vshoVsbPosition As Short, ByVal vblnFirstTime As Boolean)
        Dim lblnUseVsb As Boolean
        Dim lshoIPicture As Short
        Dim lsngVsbPosition As Single
        ''
        lshoIPicture = mshoPicOfHalf(vintIHalf)
        lblnUseVsb = (mHalf(vintIHalf).meintCont = clsAbf.menuCont.Translation)
        If vintIHalf > mintNHalf Then
            mblnPicTextClear(vintIHalf) = True
            picText(lshoIPicture).Invalidate()
            Exit Sub
        End If
        ' The scroll fraction is 0 or 1 when given. Otherwise it is read from the scrollbar, e.g.
        ' Value 30, Maximum 109, LargeChange 10 gives 30 / 100 = 0.3.
        Select Case vshoVsbPosition
            Case 0 : lsngVsbPosition = 0!
            Case 1 : lsngVsbPosition = 1!
            Case Else
                lsngVsbPosition = 0!
                If mVP(vintIHalf).mblnUseVsb Then
                    lsngVsbPosition = vsbText(lshoIPicture).Value / CDbl(vsbText(lshoIPicture).Maximum - vsbText(lshoIPicture).LargeChange + 1)
                End If
        End Select
        ' Composing happens before layout and must stay first, so the layout sees the trimmed
        ' matrices and buttons.
        CallPPP(mVP(vintIHalf), vintIHalf, vblnFirstTime, True)
        Using lgfxLayout As System.Drawing.Graphics = picText(lshoIPicture).CreateGraphics()
            ' Translation entries are the only ones laid out with the scrollbar flag off in this
            ' call. The fitted size must stay between the exponent bounds from CalcExp.
            mVP(vintIHalf).Layout(lgfxLayout, mHalf(vintIHalf).meintCT, picText(lshoIPicture).ClientRectangle.Width - 2 * mintInsetX_Px(lshoIPicture), picText(lshoIPicture).ClientRectangle.Height - 2 * mintInsetY_Px(lshoIPicture), mshoScAlX(lshoIPicture), mshoScAlY(lshoIPicture), mintExpNorm, mintExpMin, mintExpMax, False, gVF.Stys.msngParaFact(clsSty.menuPara.Trn), Not lblnUseVsb, False, gColors, 1, 1)
        End Using
        mVP(vintIHalf).MakeVsbText(vsbText(lshoIPicture), lsngVsbPosition)
        ' All callers here pass True, so the panel is always repainted with the new layout.
        If vblnCallPrintVoc Then
            mblnPicTextClear(vintIHalf) = False
            picText(lshoIPicture).Invalidate()
        End If
        gVF.ShowChapter(0, gUnitOpt)
    End Sub

    ''' <summary>
    ''' Lays out a half's text inside its card's frame using the fixed small font range. The card is
    ''' redrawn only on request, because picCard_Paint draws all cards itself.
    ''' </summary>
    Private Sub CalcVPMini(ByVal vintIHalf As Integer, ByVal vblnDraw As Boolean)
        Dim lclsCard As clsMemoCard
        Dim lintCard As Integer
        Dim lblnUseVsb As Boolean
        '
        lblnUseVsb = (mHalf(vintIHalf).meintCont = clsAbf.menuCont.Translation)
        If vintIHalf <= mintNHalf Then
            lintCard = mintCardOfHalf(vintIHalf)
            lclsCard = mCards.mCard(lintCard)

            CallPPP(mVPMini(vintIHalf), vintIHalf, True, False)
            Using lgfxLayout As System.Drawing.Graphics = picCard.CreateGraphics()
                mVPMini(vintIHalf).Layout(lgfxLayout, mHalf(vintIHalf).meintCT, lclsCard.mintFWidth - 2 * mintSmInsetX_Px, lclsCard.mintFHeight - 2 * mintSmInsetY_Px, mshoSmScAlX, mshoSmScAlY, mintSmExpNorm, mintSmExpMin, mintSmExpMax, False, msngSmParaFact, Not lblnUseVsb, False, gColors, 1, 1)
            End Using
            mblnPicTextMiniClear(vintIHalf) = False
            If vblnDraw Then
                Using lgfxCard As System.Drawing.Graphics = picCard.CreateGraphics
                    DrawCard(lgfxCard, lintCard)
                End Using
            End If
        End If
    End Sub

    Private Sub OptionsSet()
        CalcExp()
        ' Applies window options to the form, then image options. The images menu falls back to
        ' hatch unless both images for both sides and collections exist.
        gWinOpt.SetToFrm(Me, gNotify.Train_mblnContinueUnit) 'Set frmOptions according to gWinOpt (Font, Col, Pic; not Exp)
        frmMemoImages.OptionsSet()
        If Not (frmMemoImages.Wmfs.HasQAndAImage And frmMemoImages.HasImages) Then
            mmuCardsWmf.Checked = False
            mmuCardsHatch.Checked = True
        End If
        ''
        InitializeVP()
    End Sub

	Private Sub OptionsGet()
		gWinOpt.GetFromFrm(Me)
	End Sub
	
	''' <summary>
	''' Bit 1 of the style adds a single border, and bit 2 fills the panel with the side's text
	''' colour instead of the system colour. For example, 3 gives both and 2 gives colour without
	''' border.
	''' </summary>
	Private Sub SetPicStyle(ByVal vshoPicIndex As Short)
		Dim lintStyLowUnderline As Short
		Dim lclrColor As System.Drawing.Color
		
		Select Case vshoPicIndex
			Case 0
				lintStyLowUnderline = gOptionsOpt.mshoStyleAbfQ
				lclrColor = gColors(clsColors.menuType.TrainTextQU)
			Case 1
				lintStyLowUnderline = gOptionsOpt.mshoStyleAbfA
				lclrColor = gColors(clsColors.menuType.TrainTextAN)
		End Select
		If (lintStyLowUnderline And 1) <> 0 Then
			picText(vshoPicIndex).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Else
			picText(vshoPicIndex).BorderStyle = System.Windows.Forms.BorderStyle.None
		End If
		If (lintStyLowUnderline And 2) = 2 Then
			picText(vshoPicIndex).BackColor = lclrColor
		Else
			picText(vshoPicIndex).BackColor = gColors(clsColors.menuType.SystemControl)
		End If
	End Sub
	
	Private Sub ShowPlayer(ByVal vintInd As Integer)
		' Counts occupied seats, recognised by a hidden join button.
		Dim lshoINoOfP As Short 'Number of not yet selected players
		Dim lshoIPlayer As Short

        lshoINoOfP = 0
        For lshoIPlayer = 0 To mshoM_PLAYER - 1
            If Not cmdPlayer(lshoIPlayer).Visible Then lshoINoOfP = lshoINoOfP + 1
        Next

        For lshoIPlayer = 0 To mshoM_PLAYER - 1
            ' The current seat is highlighted only when more than one seat is occupied. An index
            ' of -1, used at game end, highlights none.
            If lshoIPlayer = vintInd And lshoINoOfP > 1 Then
                lblName(lshoIPlayer).BackColor = gColors(clsColors.menuType.SystemHighlight)
                lblName(lshoIPlayer).ForeColor = gColors(clsColors.menuType.SystemHighlightText)
            Else
                lblName(lshoIPlayer).BackColor = gColors(clsColors.menuType.SystemControl)
                lblName(lshoIPlayer).ForeColor = gColors(clsColors.menuType.SystemControlText)
            End If
        Next lshoIPlayer
    End Sub

    Private Sub ShowPairs()
        ' Shows the pairs left, with a singular text for one pair and an end-of-game text for
        ' none.
        If mCards.mintNPairs > 0 Then
            If mCards.mintNPairs = 1 Then
                lblPairs.Text = Ty("Noch 1 Kartenpaar§02356§")
            Else
                lblPairs.Text = Tx(Ty("Noch ~1 Kartenpaare§02357§"), CultStr(mCards.mintNPairs))
            End If
        Else
            lblPairs.Text = Ty("Spielende§02358§")
        End If
    End Sub

	''' <summary>
	''' Handles one card click: it records the card as the next half, scores a completed pair and
	''' starts the card's text and media.
	''' </summary>
	Private Sub TurnCard(ByVal vintICard As Integer)
        Dim lrowVoc As DataRow
        Dim lintPoints As Integer
        Dim lintICard As Integer
        Dim lclsCardIBlock As clsMemoCard
        Dim lclsCardICard As clsMemoCard
        Try
            ' A third card in the same turn is ignored.
            If vintICard <= 0 Or mintNHalf >= mintHALF_2 Then Exit Sub
            '
            If mintNHalf = mintHALF_1 And vintICard = mintCardOfHalf(mintHALF_1) Then
                mblnCheating = False
                Exit Sub
            End If
            If mintNHalf > mintHALF_1 Then
                mblnCheating = False
            End If

            '
            lclsCardIBlock = mCards.mCard(vintICard)
            ' If the card's vocabulary row no longer exists, both cards of the pair are hidden and
            ' removed, and the pair count drops. The turn is not advanced.
            lrowVoc = gVF.mdtabVoc.Rows.Find(gAbfs.mAbf(lclsCardIBlock.mintAbfNum).mintVocID)
            If lrowVoc Is Nothing Then
                MsgBox(Ty("Der Vokabeleintrag dieser Karte wurde gelöscht!§02359§"))
                For lintICard = 1 To mCards.mintXYCards
                    lclsCardICard = mCards.mCard(lintICard)
                    If lclsCardICard.mintAbfNum = lclsCardIBlock.mintAbfNum Then
                        lclsCardICard.meintState = clsMemoCard.menuState.Invisible
                        Using lgfxCard As System.Drawing.Graphics = picCard.CreateGraphics
                            DrawCard(lgfxCard, lintICard)
                        End Using
                        lclsCardICard.mintPosX = -1
                    End If
                Next lintICard
                mCards.mintNPairs = mCards.mintNPairs - 1
                ShowPairs()
                Exit Sub
            End If
            ''
            mintNHalf = mintNHalf + 1
            mintCardOfHalf(mintNHalf) = vintICard
            ' The second card decides the turn: the same entry number as the first card is a
            ' match.
            If mintNHalf = mintHALF_2 Then
                mblnAnswerVisible = True
                If lclsCardIBlock.mintAbfNum = mCards.mCard(mintCardOfHalf(mintHALF_1)).mintAbfNum Then
                    picText(mintPIC_1).BackColor = gColors(clsColors.menuType.MemoCardRight)
                    picText(mintPIC_2).BackColor = gColors(clsColors.menuType.MemoCardRight)
                    ' Both panels take the match colour and both cards become TurnedAndRight. The
                    ' first card's text is rendered again.
                    mCards.mCard(mintCardOfHalf(mintHALF_1)).meintState = clsMemoCard.menuState.TurnedAndRight
                    mCards.mCard(mintCardOfHalf(mintHALF_2)).meintState = clsMemoCard.menuState.TurnedAndRight
                    TurnCardText(mintCardOfHalf(mintHALF_1), mintHALF_1)
                    Using lgfxCard As System.Drawing.Graphics = picCard.CreateGraphics
                        DrawCard(lgfxCard, mintCardOfHalf(mintHALF_1))
                        DrawCard(lgfxCard, mintCardOfHalf(mintHALF_2))
                    End Using
                    ' After the first match, the images menu stops offering a new deal.
                    frmMemoImages.Wmfs.mblnGameStarted = True
                    mmuCardsWmf.Text = Ty("&Bilder§02360§")
                    ' Removes both cards from play with mintPosX -1. A cheated pair also gets
                    ' mintPosY -1, which EvaluateMemo reads as not learned.
                    lclsCardIBlock.mintPosX = -1
                    mCards.mCard(mintCardOfHalf(1)).mintPosX = -1
                    If mblnCheating Then
                        lclsCardIBlock.mintPosY = -1
                        mCards.mCard(mintCardOfHalf(1)).mintPosY = -1
                    End If
                    mCards.mintNPairs = mCards.mintNPairs - 1
                    ShowPairs()
                    ' An honest match lets the same player continue and scores 7 points, plus 10 /
                    ' tries (tries clamped 1..10) if the card was turned before, plus 8 *
                    ' remaining / total. For example, 2 prior tries and 3 of 12 pairs left give 7
                    ' + 5 + 2 = 14.
                    If Not mblnCheating Then
                        mblnRepeatPlayer = True
                        lblFound(mPlayer.mshoCurPlayer).Text = CultStr(CultInt(lblFound(mPlayer.mshoCurPlayer).Text, 0) + 1)
                        lintPoints = 7
                        If lclsCardIBlock.mintTry > 0 Then
                            lintPoints = lintPoints + CInt(10 / MinMaxInt(lclsCardIBlock.mintTry, 1, 10))
                        End If
                        lintPoints = lintPoints + CInt(8 * mCards.mintNPairs / gAbfs.Count)
                        lblPoints(mPlayer.mshoCurPlayer).Text = CultStr(CultInt(lblPoints(mPlayer.mshoCurPlayer).Text, 0) + lintPoints)
                        lblPointsGiven.Text = Tx(Ty("~1 Punkte§02361§"), CultStr(lintPoints))
                        ' The points label is placed at the current seat's points row and
                        ' vertically centred on it.
                        lblPointsGiven.SetBounds(lblPointsText(mPlayer.mshoCurPlayer).Left, lblPointsText(mPlayer.mshoCurPlayer).Top - ((lblPointsGiven.Height - lblPointsText(mPlayer.mshoCurPlayer).Height) \ 2), 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
                        lblPointsGiven.BackColor = gColors(clsColors.menuType.MemoCardRight)
                        lblPointsGiven.Visible = True
                        lblPointsGiven.BringToFront()
                    End If
                Else
                    ' A mismatch leaves the card turned face up and ends the right to repeat.
                    lclsCardIBlock.meintState = clsMemoCard.menuState.Turned
                    mblnRepeatPlayer = False
                End If
            Else
                lclsCardIBlock.meintState = clsMemoCard.menuState.Turned
            End If
            ' Each turn of the card is counted, including the matching one; EvaluateMemo uses
            ' these counts.
            lclsCardIBlock.mintTry = lclsCardIBlock.mintTry + 1
            mblnCheating = False
            TurnCardText(vintICard, mintNHalf)
            Using lgfxCard As System.Drawing.Graphics = picCard.CreateGraphics
                DrawCard(lgfxCard, vintICard)
            End Using
            If lclsCardIBlock.mintAbfNum > 0 Then
                ' The frame's book and correction commands now refer to this card's vocabulary
                ' entry.
                gfrmFrame.BookVocID = gAbfs.mAbf(lclsCardIBlock.mintAbfNum).mintVocID
                gfrmFrame.CorrectVocID = gAbfs.mAbf(lclsCardIBlock.mintAbfNum).mintVocID
            End If
            '
            If mintNHalf = mintHALF_1 Or mintNHalf = mintHALF_2 Then
                ' Paints both panels immediately, before media playback begins.
                picText(mshoPicOfHalf(mintHALF_1)).Update() 'Supresses bad redraw!
                picText(mshoPicOfHalf(mintHALF_2)).Update() 'Supresses bad redraw!
                clsMedia.PlayFirstMx3(gVF, mVP(mintNHalf), mHalf(mintNHalf).mshoLang, mHalf(mintNHalf).meintCT, mHalf(mintNHalf).mstrVocMx, mHalf(mintNHalf).mstrSentMx, True, False, True, mHalf(mintNHalf).meintCont)
            End If
            If mCards.mintNPairs = 0 Then ShowPlayer(-1)
        Catch exc As Exception
            ErrorMsg(genuErrorLevel.High, exc, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Deals a new board: it finds a grid big enough for all pairs, assigns question and answer
    ''' sides in blocks, and hands out entry numbers.
    ''' </summary>
    Private Sub CalcGame(ByVal vsngMidRatio As Single, ByVal vshoNForQ As Short, ByVal vshoNForA As Short)
        Dim lintTotX_Pix As Integer
        Dim lintTotY_Pix As Integer
        Dim lintGapCard_Px As Integer
        Dim lintCardWidth_Px As Integer
        Dim lintPitchX_Px As Integer
        Dim lintPitchY_Px As Integer
        Dim lintCardHeight_Px As Integer
        Dim lintI As Integer
        '
        Dim lintRen As Integer 'Random Number
        Dim lintNAbf As Integer
        Dim lintIC1 As Integer
        Dim lintIC2 As Integer
        Dim lintCard As Integer
        '
        Dim lintCntPart0 As Integer
        Dim lintCntPart1 As Integer
        Dim lshoNrWmf As Short
        Dim lshoINumPart0 As Short
        Dim lshoINumPart1 As Short
        '
        Dim lintS_N As Integer
        Dim lintAbf() As Integer
        '
        Dim lintXBlock As Integer 'Size of an even abfNum-Block
        Dim lintYBlock As Integer 'Size of an even abfNum-Block
        '
        Dim lshoJCard As Short
        Dim lshoNQCard As Short
        Dim lshoNACard As Short
        Dim lclsCardICard As clsMemoCard
        ''
        lintXBlock = 1
        lintYBlock = 1
        ' With mshoMemoBlocks = n >= 0, blocks of (n+1) x (n+1) cells share one side; otherwise
        ' each cell is its own block.
        If gWinOpt.mshoMemoBlocks >= 0 Then
            lintXBlock = gWinOpt.mshoMemoBlocks + 1
            lintYBlock = gWinOpt.mshoMemoBlocks + 1
        End If
        ''
        mblnCalculating = True
        frmMemoImages.Wmfs.mblnGameStarted = False
        mmuCardsWmf.Text = Ty("&Bilder ...§02362§")
        mmuCards.Visible = frmMemoImages.HasImages
        lintTotX_Pix = picCard.ClientRectangle.Width
        lintTotY_Pix = picCard.ClientRectangle.Height
        '------------------------------------------------------------------------
        mCards.mintXCards = 0
' Grows the column count until the grid holds 2 * gAbfs.Count cards and enough cards of each side.
' Both checks jump back here.
Const20:
        mCards.mintXCards = mCards.mintXCards + 1
        ' Example with a 1000x600 board, ratio 2/3 and 10 entries: 5 columns give gap 20, width
        ' 184, pitch 204, vertical pitch 136 and height 116. Rows grow while 136 * rows + 116 <
        ' 600, giving 4 rows and 20 cards, which is enough.
        lintGapCard_Px = CInt(VB.Int(lintTotX_Pix / mCards.mintXCards * 0.1! + 0.5))
        lintCardWidth_Px = CInt(VB.Int((lintTotX_Pix - (mCards.mintXCards - 1) * lintGapCard_Px) / mCards.mintXCards + 0.5))
        lintPitchX_Px = lintCardWidth_Px + lintGapCard_Px
        lintPitchY_Px = CInt(VB.Int(lintPitchX_Px * vsngMidRatio))
        lintCardHeight_Px = lintPitchY_Px - lintGapCard_Px
        mCards.mintYCards = 1
        ' One more row is added while a further card still fits below the current rows.
        Do While (mCards.mintYCards * lintPitchY_Px + lintCardHeight_Px) < lintTotY_Pix
            mCards.mintYCards = mCards.mintYCards + 1
        Loop
        mCards.mintXYCards = mCards.mintXCards * mCards.mintYCards
        'To small?
        If mCards.mintXYCards < (2 * gAbfs.Count) Then GoTo Const20
        ''
        mCards.ReDimCard(mCards.mintXYCards)
        '-----------------------QUESTION ---------------------------------------------
        If gWinOpt.mshoMemoOrder = 0 Then
            For lintIC2 = 0 To mCards.mintYCards - 1 Step lintYBlock
                For lintIC1 = 0 To mCards.mintXCards - 1 Step lintXBlock
                    lintCard = mCards.mintXCards * lintIC2 + lintIC1 + 1
                    lclsCardICard = mCards.mCard(lintCard)
                    If RndBool(0.5!) Then
                        lclsCardICard.mshoPart = 0
                        lshoNrWmf = modCommonVar.RndInt(1, vshoNForQ)
                        lclsCardICard.mshoWmfNum = lshoNrWmf
                    Else
                        lclsCardICard.mshoPart = 1
                        lshoNrWmf = modCommonVar.RndInt(1, vshoNForA)
                        lclsCardICard.mshoWmfNum = -lshoNrWmf
                    End If
                    CalcGameFillBlocks(lintIC1, lintIC2, lintXBlock, lintYBlock, lintCard)
                Next lintIC1
            Next lintIC2
        Else
            ' Any other order alternates sides from block to block in a chequered pattern, with
            ' the starting side switching each block row. Image numbers cycle through 1..N for
            ' each side.
            lintS_N = 0
            lintCntPart0 = 1
            lintCntPart1 = 1
            For lintIC2 = 0 To mCards.mintYCards - 1 Step lintYBlock
                lintS_N = (lintIC2 \ lintYBlock) Mod 2 'no <-> yes
                If lintS_N > 0 Then
                    lintCntPart0 = (lintCntPart0 Mod vshoNForQ) + 1
                Else
                    lintCntPart1 = (lintCntPart1 Mod vshoNForA) + 1
                End If
                lshoINumPart0 = lintCntPart0
                lshoINumPart1 = lintCntPart1
                For lintIC1 = 0 To mCards.mintXCards - 1 Step lintXBlock
                    If lintS_N = 0 Then
                        lshoINumPart0 = (lshoINumPart0 Mod vshoNForQ) + 1
                    Else
                        lshoINumPart1 = (lshoINumPart1 Mod vshoNForA) + 1
                    End If
                    ''
                    lintCard = mCards.mintXCards * lintIC2 + lintIC1 + 1
                    lclsCardICard = mCards.mCard(lintCard)
                    If lintS_N = 0 Then
                        lclsCardICard.mshoPart = 0
                        lclsCardICard.mshoWmfNum = lshoINumPart0
                    Else
                        lclsCardICard.mshoPart = 1
                        lclsCardICard.mshoWmfNum = -lshoINumPart1
                    End If
                    CalcGameFillBlocks(lintIC1, lintIC2, lintXBlock, lintYBlock, lintCard)
                    lintS_N = 1 - lintS_N
                Next lintIC1
            Next lintIC2
        End If
        ' Every cell gets its grid position and starts empty and invisible; the sides are counted.
        ' Too few of either side forces a wider grid.
        lshoNQCard = 0
        lshoNACard = 0
        For lintIC2 = 0 To mCards.mintYCards - 1
            For lintIC1 = 0 To mCards.mintXCards - 1
                lintCard = lintIC2 * mCards.mintXCards + lintIC1 + 1
                lclsCardICard = mCards.mCard(lintCard)
                With lclsCardICard
                    .mintPosX = lintIC1
                    .mintPosY = lintIC2
                    .mintTry = 0
                    .mintAbfNum = 0
                    .meintState = clsMemoCard.menuState.Invisible
                End With
                If lclsCardICard.mshoPart = 0 Then
                    lshoNQCard = lshoNQCard + 1
                Else
                    lshoNACard = lshoNACard + 1
                End If
            Next lintIC1
        Next lintIC2
        If lshoNQCard < gAbfs.Count Or lshoNACard < gAbfs.Count Then GoTo Const20
        ''
        ' Mix the Abfs: ================================================
        '
        lintNAbf = gAbfs.Count
        ' Builds a permutation of 1..Count by swapping each slot with a random one.
        ReDim lintAbf(lintNAbf)
        For lintI = 1 To gAbfs.Count
            lintAbf(lintI) = lintI
        Next lintI
        For lintI = 1 To gAbfs.Count
            lintRen = RndInt(1, gAbfs.Count)
            SwapInt(lintAbf(lintI), lintAbf(lintRen))
        Next lintI
        ''
        lshoJCard = 0
        ' Question-side cards get numbers 1, 2, ... in grid order, up to Count.
        For lintIC1 = 1 To mCards.mintXYCards
            If mCards.mCard(lintIC1).mshoPart = 0 Then
                lshoJCard = lshoJCard + 1
                If lshoJCard <= gAbfs.Count Then
                    With mCards.mCard(lintIC1)
                        .mintAbfNum = lshoJCard
                        .meintState = clsMemoCard.menuState.Normal
                    End With
                End If
            End If
        Next lintIC1
        ''
        For lintI = 1 To gAbfs.Count
            lintRen = RndInt(1, gAbfs.Count)
            SwapInt(lintAbf(lintI), lintAbf(lintRen))
        Next lintI
        lshoJCard = 0
        For lintIC1 = 1 To mCards.mintXYCards
            lclsCardICard = mCards.mCard(lintIC1)
            ' Every card still without a number, surplus question cells included, becomes
            ' answer-side. The first Count of them in grid order get the shuffled numbers; the
            ' rest stay invisible.
            If lclsCardICard.mintAbfNum = 0 Then
                lclsCardICard.mshoPart = 1
                lshoJCard = lshoJCard + 1
                If lshoJCard <= gAbfs.Count Then
                    With lclsCardICard
                        .mintAbfNum = lintAbf(lshoJCard)
                        .meintState = clsMemoCard.menuState.Normal
                    End With
                End If
            End If
        Next lintIC1
        '
        mintNHalf = 0
        gfrmFrame.BookVocID = 0
        gfrmFrame.CorrectVocID = 0
        ''
        mblnCalculating = False
    End Sub

    ''' <summary>
    ''' Builds a half's texts from the card's vocabulary row, then lays them out in both the panel
    ''' and the card.
    ''' </summary>
    Private Sub TurnCardText(ByVal vintICard As Integer, ByVal vintIHalf As Integer)
        Dim lrowVoc As DataRow
        Dim lclsCardICard As clsMemoCard
        Dim lclsHalfIHalf As clsHalf
        Dim lclsAbfICard As clsAbf
        Dim lstrText(2) As String
        Dim lshoLang(2) As Short
        ''
        lclsCardICard = mCards.mCard(vintICard)
        lclsHalfIHalf = mHalf(vintIHalf)
        lclsAbfICard = gAbfs.mAbf(lclsCardICard.mintAbfNum)
        lrowVoc = gVF.mdtabVoc.Rows.Find(lclsAbfICard.mintVocID)
        lclsHalfIHalf.Clear()
        lclsHalfIHalf.mintAbfNum = lclsCardICard.mintAbfNum
        lclsHalfIHalf.meintBlock = lclsAbfICard.meintBlock
        lclsHalfIHalf.meintCont = lclsAbfICard.meintCont
        ''
        If lclsAbfICard.meintDirec = clsAbf.menuDirec.Lang2ToLang1 Or (lclsAbfICard.meintDirec = clsAbf.menuDirec.Random And RndBool(0.5!)) Then
            If lrowVoc Is Nothing Then
                lstrText(1) = NoMatchText() 'Should not happen (vocable was deleted)
            Else
                lstrText(1) = ObjStr(lrowVoc("L2"), "", "")
            End If
            lshoLang(1) = 2
            ' Translation entries, except in dictation, show the other language on the answer
            ' side; otherwise both sides show the same text.
            If lclsAbfICard.meintCont = clsAbf.menuCont.Translation And gUnitOpt.meintTrainType <> genuTT.Dictation Then
                If lrowVoc Is Nothing Then
                    lstrText(2) = NoMatchText()
                Else
                    lstrText(2) = ObjStr(lrowVoc("L1"), "", "")
                End If
                lshoLang(2) = 1
            Else
                lstrText(2) = lstrText(1)
                lshoLang(2) = 2
            End If
        Else
            If lrowVoc Is Nothing Then
                lstrText(1) = NoMatchText()
            Else
                lstrText(1) = ObjStr(lrowVoc("L1"), "", "")
            End If
            lshoLang(1) = 1
            If lclsAbfICard.meintCont = clsAbf.menuCont.Translation And gUnitOpt.meintTrainType <> genuTT.Dictation Then
                If lrowVoc Is Nothing Then
                    lstrText(2) = NoMatchText()
                Else
                    lstrText(2) = ObjStr(lrowVoc("L2"), "", "")
                End If
                lshoLang(2) = 2
            Else
                lstrText(2) = lstrText(1)
                lshoLang(2) = 1
            End If
        End If
        ''
        If lclsCardICard.mshoPart = 0 Then
            lclsHalfIHalf.mstrText = lstrText(1)
            lclsHalfIHalf.mshoLang = lshoLang(1)
            lclsHalfIHalf.meintCT = genuCT.QU
        Else
            lclsHalfIHalf.mstrText = lstrText(2)
            lclsHalfIHalf.mshoLang = lshoLang(2)
            lclsHalfIHalf.meintCT = genuCT.AN
        End If
        ' Gap and form entries use the question matrices on both sides; other answer cards use the
        ' answer matrices.
        If lclsCardICard.mshoPart = 0 Or lclsAbfICard.meintCont = clsAbf.menuCont.FormOrGap Then
            lclsHalfIHalf.mstrVocMx = lclsAbfICard.mstrQVocMx
            lclsHalfIHalf.mstrSentMx = lclsAbfICard.mstrQSentMx
        Else
            lclsHalfIHalf.mstrVocMx = lclsAbfICard.mstrAVocMx
            lclsHalfIHalf.mstrSentMx = lclsAbfICard.mstrASentMx
        End If
        ' -1 means no sentence limit. Word entries with sentence display mode 1 or 2 start with no
        ' sentence shown and grow through the sentence buttons.
        lclsHalfIHalf.mintShowTillSent = -1
        If (lclsHalfIHalf.meintBlock = clsAbf.menuBlock.Wrd) And ((gOptionsOpt.mshoDispSentAbf = 1) Or (gOptionsOpt.mshoDispSentAbf = 2)) Then
            lclsHalfIHalf.mintShowTillSent = 0
        End If
        If lclsHalfIHalf.meintCont = clsAbf.menuCont.FormOrGap And lclsHalfIHalf.meintCT = genuCT.AN Then
            lclsHalfIHalf.GapContent()
        End If
        mblnPicTextClear(vintIHalf) = True
        ' Both VPs get fresh entries and fill-ins built from the same text before their layouts
        ' are computed.
        mVP(vintIHalf).VEntry = New clsVEntry(lclsHalfIHalf.mshoLang, lclsHalfIHalf.mstrText, True, True, True, True, gVF, gOptionsOpt.mshoDispInfoAbf, False, "")
        mVP(vintIHalf).FillIns = New clsFillIns
        CalcVP(vintIHalf, True, -1, True)
        mblnPicTextMiniClear(vintIHalf) = True
        mVPMini(vintIHalf).VEntry = New clsVEntry(lclsHalfIHalf.mshoLang, lclsHalfIHalf.mstrText, True, True, True, True, gVF, gOptionsOpt.mshoDispInfoAbf, False, "")
        mVPMini(vintIHalf).FillIns = New clsFillIns
        CalcVPMini(vintIHalf, True)
    End Sub

	''' <summary>
	''' A seat's labels and exit button are visible exactly when its join button is hidden. Other
	''' code treats a hidden join button as an occupied seat.
	''' </summary>
	Friend Sub PlayerVisible(ByVal vshoIPlayer As Short, ByVal vblnVis As Boolean)
		lblName(vshoIPlayer).Visible = vblnVis
		cmdExit(vshoIPlayer).Visible = vblnVis
		lblPoints(vshoIPlayer).Visible = vblnVis
		lblPointsText(vshoIPlayer).Visible = vblnVis
		lblFound(vshoIPlayer).Visible = vblnVis
		lblFoundText(vshoIPlayer).Visible = vblnVis
		cmdPlayer(vshoIPlayer).Visible = Not vblnVis
	End Sub
	
	Private Sub KeyCommand(ByVal eventArgs As System.Windows.Forms.KeyEventArgs, ByVal vblnKeyDown As Boolean)
		Dim lshoIKey As Short
		''
		If Not vblnKeyDown Then Exit Sub
		For lshoIKey = 1 To 18
			' A key matches when its code and its modifier bits equal one of the 18 configured key
			' slots. Dividing KeyData by &H10000 leaves the Shift, Control and Alt flags as 1, 2
			' and 4.
			If (eventArgs.KeyCode = gOptionsOpt.mshoKey(lshoIKey)) And (eventArgs.KeyData \ &H10000 = gOptionsOpt.mshoKeyShift(lshoIKey)) Then
                Select Case lshoIKey
                    ' Slots 1-8, 17 and 18 have no action here, but a match still ends the search.
                    Case 1, 2, 3, 4, 5, 6, 7, 8
                    Case 9
                        ' The key is marked handled only when the mapped button could actually be
                        ' clicked.
                        If IsClickable(cmdAddInfo(0)) Then
                            cmdAddInfo_Click(cmdAddInfo(0), New System.EventArgs())
                            eventArgs.Handled = True
                        End If
                    Case 10
                        If IsClickable(cmdAddInfo(1)) Then
                            cmdAddInfo_Click(cmdAddInfo(1), New System.EventArgs())
                            eventArgs.Handled = True
                        End If
                    Case 11
                        If IsClickable(cmdAddSent(0)) Then
                            cmdAddSent_Click(cmdAddSent(0), New System.EventArgs())
                            eventArgs.Handled = True
                        End If
                    Case 12
                        If IsClickable(cmdAddSent(1)) Then
                            cmdAddSent_Click(cmdAddSent(1), New System.EventArgs())
                            eventArgs.Handled = True
                        End If
                    Case 13
                        If IsClickable(cmdAddInfo(2)) Then
                            cmdAddInfo_Click(cmdAddInfo(2), New System.EventArgs())
                            eventArgs.Handled = True
                        End If
                    Case 14
                        If IsClickable(cmdAddInfo(3)) Then
                            cmdAddInfo_Click(cmdAddInfo(3), New System.EventArgs())
                            eventArgs.Handled = True
                        End If
                    Case 15
                        If IsClickable(cmdAddSent(2)) Then
                            cmdAddSent_Click(cmdAddSent(2), New System.EventArgs())
                            eventArgs.Handled = True
                        End If
                    Case 16
                        If IsClickable(cmdAddSent(3)) Then
                            cmdAddSent_Click(cmdAddSent(3), New System.EventArgs())
                            eventArgs.Handled = True
                        End If
                    Case 17, 18
                End Select
                Exit For
            End If
        Next lshoIKey
	End Sub
	
	
	Private Sub ControlVis()
		' The selector is the constant 2, so this always shows info and sentence buttons in mode
		' 3.
		Select Case 2
			Case 1, 3
				mControlBlock.ShowInfoAndSent(2)
			Case 2
				mControlBlock.ShowInfoAndSent(3)
		End Select
	End Sub
	
    Friend Sub Pause()
        ' Pauses the clocks while the pause dialog is open.
        PauseBegin()
        gfrmFrame.ShowWithCmdGen(frmPause, genuForm.Pause)
        PauseEnd()
    End Sub
	
	Private Sub PauseBegin()
		mStopWatchQA.SWPause()
		mdtmPauseBeginDate = Now
	End Sub
	
	Private Sub PauseEnd()
		Dim ldtsPauseTime As System.TimeSpan
		' Adds the pause length in whole seconds to the exam offset, so pause time does not count.
		ldtsPauseTime = Now.Subtract(mdtmPauseBeginDate)
		gUnitOpt.ExamOffsetAdd(CInt(ldtsPauseTime.TotalSeconds))
		mStopWatchQA.SWResume()
	End Sub
	
    ''' <summary>
    ''' Converts the option font sizes into exponent steps relative to the standard style size. For
    ''' example, standard index 5, minimum index 3 and maximum index 9 give -2, 4 and a norm of 1.
    ''' Mini text uses fixed sizes 8 to 10.
    ''' </summary>
    Private Sub CalcExp()
        Dim lintStaIndex As Integer
        '
        lintStaIndex = gFontSizes.IndexOfSize(gVF.Stys.mSty(0).msngSize)
        mintExpMin = gFontSizes.IndexOfSize(gOptionsOpt.msngExpMinAbf) - lintStaIndex
        mintExpMax = gFontSizes.IndexOfSize(gOptionsOpt.msngExpMaxAbf) - lintStaIndex
        mintExpNorm = (mintExpMin + mintExpMax) \ 2
        mshoScAlX(mintPIC_1) = clsOptionsOpt.AlignX(gOptionsOpt.mshoAlignQAbf)
        mshoScAlX(mintPIC_2) = clsOptionsOpt.AlignX(gOptionsOpt.mshoAlignAAbf)
        mshoScAlY(mintPIC_1) = clsOptionsOpt.AlignY(gOptionsOpt.mshoAlignQAbf)
        mshoScAlY(mintPIC_2) = clsOptionsOpt.AlignY(gOptionsOpt.mshoAlignAAbf)
        mintSmExpMin = gFontSizes.IndexOfSize(8) - lintStaIndex
        mintSmExpMax = gFontSizes.IndexOfSize(10) - lintStaIndex
        mintSmExpNorm = (mintSmExpMin + mintSmExpMax) \ 2
        mshoSmScAlX = 2
        mshoSmScAlY = 2
        msngSmParaFact = msngDIST_FAC
    End Sub
	
	Private Sub SaveVT3UnitLocal()
		' Updates progress and time before writing the unit file and user data. The stamp is then
		' refreshed for AutoSaveCheck.
		CalcProgress()
        gUnitOpt.SaveVT3(gNotify.Train_mstrSaveUnitPathFile)
        If gUnitOpt.mblnThisIsTutUnit Then
            gAct.SaveVT3VFUser(gVF, gUser, gVFUserOpt, gResults, gTutorial)
        Else
            gAct.SaveVT3VFUser(gVF, gUser, gVFUserOpt, gResults, Nothing)
        End If
        gNotify.Train_mdtmSaveUnitDate = Now
    End Sub
	
	''' <summary>
	''' Copies the side and image number of a block's first card to every cell of the block,
	''' clipping at the grid edge. For example, a 2x2 block at column 4 of a 5-column grid fills
	''' only column 4.
	''' </summary>
	Private Sub CalcGameFillBlocks(ByVal vintIX As Integer, ByVal vintIY As Integer, ByVal vintXBlock As Integer, ByVal vintYBlock As Integer, ByVal vintN As Integer)
		Dim lclsAbfICard As clsMemoCard
		Dim lintCard As Integer
		Dim lintXpos As Integer
		Dim lintYpos As Integer
		''
		For lintYpos = vintIY To vintIY + vintYBlock - 1
			If lintYpos < mCards.mintYCards Then
				For lintXpos = vintIX To vintIX + vintXBlock - 1
					If lintXpos < mCards.mintXCards Then
						lintCard = lintYpos * mCards.mintXCards + lintXpos + 1
						lclsAbfICard = mCards.mCard(lintCard)
						lclsAbfICard.mshoPart = mCards.mCard(vintN).mshoPart
						lclsAbfICard.mshoWmfNum = mCards.mCard(vintN).mshoWmfNum
					End If
				Next lintXpos
			End If
		Next lintYpos
	End Sub
	
	Friend Sub CalcProgress()
        ' Progress is the percentage of pairs already found. For example, 4 of 10 pairs remaining
        ' gives 60, and no entries gives 0.
        If gAbfs.Count > 0 Then
            gUnitOpt.msngProgress = MinMaxSng(100.0! - (CDbl(mCards.mintNPairs) / (CDbl(gAbfs.Count)) * 100.0!), 0.0!, 100.0!)
        Else
            gUnitOpt.msngProgress = 0.0!
        End If
		' The unit's time is the sum of all seats' times.
		gUnitOpt.mintTimeSum = 0
        For lshoIPlayer As Short = 0 To mshoM_PLAYER - 1
            gUnitOpt.mintTimeSum = gUnitOpt.mintTimeSum + mPlayer.mintTimeSumUser(lshoIPlayer)
        Next lshoIPlayer
    End Sub
	
	Private Sub picText_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles picText.Paint
		Dim lintICmd As Integer
		Dim lshoIPicture As Short
		''
		lshoIPicture = picText.GetIndex(CType(eventSender, System.Windows.Forms.PictureBox))
        lintICmd = mintHalfOfPic(lshoIPicture)
		' A cleared half only shows its background colour; otherwise its VP paints the text
		' scrolled by the panel's scrollbar.
		If mblnPicTextClear(lintICmd) Then
            eventArgs.Graphics.Clear(picText(lshoIPicture).BackColor)
        Else
            mVP(lintICmd).Paint(mHalf(lintICmd).meintCT, False, eventArgs.Graphics, vsbText(lshoIPicture), 0, 0, mintInsetX_Px(lshoIPicture), mintInsetY_Px(lshoIPicture), 1, picText(lshoIPicture).ClientRectangle.Height, False, mHalf(lintICmd).mstrTransMx, mHalf(lintICmd).mstrTransMx, False, False, False, True, True, 1.0!, picText(lshoIPicture).BackColor, Nothing, -1, 1.0!, 1.0!, Nothing)
        End If
    End Sub

    Private Sub picCard_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles picCard.Paint
        Dim lintI As Integer
        Dim objGraphics As System.Drawing.Graphics
        ''
        objGraphics = eventArgs.Graphics
        ' The desk colour is always painted. Card bounds are recomputed on every paint, so size
        ' changes need only an invalidate.
        objGraphics.Clear(gColors(clsColors.menuType.MemoDesk))
        If mblnPicCardClear Then Exit Sub
        CalcCardBounds()
        ' Mini layouts are refreshed only while the player panel is visible, before all cards are
        ' drawn.
        If f3dPlayer.Visible Then
            CalcVPMini(mintHALF_1, False)
            CalcVPMini(mintHALF_2, False)
        End If
        For lintI = 1 To mCards.mintXYCards
            DrawCard(objGraphics, lintI)
        Next lintI
    End Sub

	Private Sub DrawCard(ByVal g As System.Drawing.Graphics, ByVal vintICard As Integer)
        Dim lclsCard As clsMemoCard
        Dim lblnHatchVis As Boolean
        Dim lintIHalf As Integer
        ''
        lclsCard = mCards.mCard(vintICard)

        ' Hatched backs are used when chosen or when no images exist.
        lblnHatchVis = (mmuCardsHatch.Checked) Or Not frmMemoImages.HasImages
        lclsCard.Paint(g, lblnHatchVis)
        Select Case lclsCard.meintState
            ' A face-up card also gets its mini text, but only while it is one of this turn's
            ' halves and its mini layout is valid.
            Case clsMemoCard.menuState.Turned, clsMemoCard.menuState.TurnedAndRight
                If mintNHalf > 0 Then
                    For lintIHalf = mintHALF_1 To mintNHalf
                        If (mintCardOfHalf(lintIHalf) = vintICard) And Not mblnPicTextMiniClear(lintIHalf) Then
                            mVPMini(lintIHalf).Paint(mHalf(lintIHalf).meintCT, False, g, Nothing, lclsCard.mintFLeft, lclsCard.mintFTop, mintSmInsetX_Px, mintSmInsetY_Px, 2, lclsCard.mintFHeight - Pix(4), False, mHalf(lintIHalf).mstrTransMx, mHalf(lintIHalf).mstrTransMx, False, False, False, True, False, 1.0!, picText(mshoPicOfHalf(lintIHalf)).BackColor, Nothing, -1, 1.0!, 1.0!, Nothing)
                        End If
                    Next lintIHalf
                End If
        End Select
    End Sub
	
	Private Sub vsbText_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles vsbText.ValueChanged
        Dim lshoIVsb As Short
        If Not mblnInitializeDone Then Exit Sub
        ' Scroll changes made while the global flag is set do not repaint the panel.
        If gNotify.All_mblnChangingVsb Then Exit Sub
		lshoIVsb = vsbText.GetIndex(CType(eventSender, System.Windows.Forms.VScrollBar))
        picText(lshoIVsb).Invalidate()
	End Sub
	
	Friend Sub PreOutputFrame(ByVal vSelection As clsSelection)
		ValidateControls(Me)
		' Output pauses the clocks and fills the selection from the current entries;
		' PostOutputFrame resumes them.
		PauseBegin()
        vSelection.GetFromAbfs(gVF, gResults, gAbfs)
    End Sub
	
	Friend Sub PostOutputFrame()
		PauseEnd()
	End Sub
    Friend Sub ClearVP()
        ' Clears both halves' panel and mini VPs.
        mVP(1).Clear()
        mVP(2).Clear()
        mVPMini(1).Clear()
        mVPMini(2).Clear()
    End Sub

End Class
