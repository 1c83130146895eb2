Option Strict Off
Option Explicit On
Partial Friend Class frmConnect
    Inherits System.Windows.Forms.Form

    ' Most halves of one screen (questions and answers together), and so the most text boxes
    Private Const mshoMAX_HALF As Short = 40

    ''' <summary>
    ''' Dimensions the arrays and creates the objects that New and the rest of the form use. The
    ''' queue, the learning system and the box graph of the unit are the ones gAbfs keeps, so a
    ''' saved unit continues with them.
    ''' </summary>
    Private Sub CreateArraysAndObjects()
        ReDim lblImgInfoCapt(5)
        ReDim mVP(mshoMAX_HALF)
        ReDim mHalf(mshoMAX_HALF)
        ReDim mshoCcWin(2)
        ' Indexed by genuCT
        ReDim mshoScAlX(genuCT.HAPI)
        ReDim mshoScAlY(genuCT.HAPI)
        ReDim mintInsetX_Px(genuCT.HAPI)
        ReDim mintInsetY_Px(genuCT.HAPI)
        ' Indexed by half or by text box
        ReDim mshoPicOfHalf(mshoMAX_HALF)
        ReDim mintHalfOfPic(mshoMAX_HALF)
        ReDim mshoCorrectLink(mshoMAX_HALF)
        ReDim mshoLinkLR(mshoMAX_HALF)
        ReDim mblnHintGiven(mshoMAX_HALF)
        ReDim mintDelayHalf(mshoMAX_HALF)
        ReDim mblnViewGen(mshoMAX_HALF)
        ReDim mblnViewNow(mshoMAX_HALF)
        ReDim mblnPicTextClear(mshoMAX_HALF)
        ' Dot 0 where a link starts, dot 1 where it ends
        ReDim mintDotMidX_Px(1)
        ReDim mintDotMidY_Px(1)
        ReDim mintAbfRan(0)

        mControlBlock = New clsControlBlock
        mStopWatchQ = New clsStopWatch
        mStopWatchQA = New clsStopWatch
        mHalfExts = New clsHalfExts
        mExam = New clsExam
        mScreens = New clsConnScreens
        If gAbfs.mUnitToAsk Is Nothing Then gAbfs.mUnitToAsk = New clsToAsk
        mToAsk = gAbfs.mUnitToAsk
        If gAbfs.mUnitLearnSys Is Nothing Then gAbfs.mUnitLearnSys = New clsSys
        mLearnSys = gAbfs.mUnitLearnSys
        If gAbfs.mUnitGraphState Is Nothing Then gAbfs.mUnitGraphState = New clsGraphState
        mGraphStateLearn = gAbfs.mUnitGraphState
    End Sub

    ''' <summary>
    ''' Loads the text boxes (with their scroll bars and key labels) 2 to the questions plus answers
    ''' and lays out the form: the questions in the left column, the answers (from
    ''' mshoPicAnOffset + 1) in the right one, the links between them in picConnect, and the box
    ''' graph, the buttons and the statistics along the bottom. Sets the insets of the text, the
    ''' size of the link dots and the width of the link lines.
    ''' </summary>
    Private Sub Positions()
        ' A screen shows the right questions with their answers and up to mshoNConAnW wrong ones
        Dim shoNQu As Short = CShort(MinMaxInt(Math.Max(gUnitOpt.mshoNConQu, gUnitOpt.mshoNConQuR + gUnitOpt.mshoNConQuW), 1, mshoMAX_HALF \ 2))
        Dim shoNAn As Short = CShort(MinMaxInt(Math.Max(gUnitOpt.mshoNConAn, gUnitOpt.mshoNConQuR + gUnitOpt.mshoNConAnW), 1, mshoMAX_HALF \ 2))
        Dim shoI As Short
        Dim intGap As Integer = Pix(8)

        mshoPicAnOffset = shoNQu
        ' The halves and pictures of a screen are the boxes laid out here
        gUnitOpt.mshoNConPic = CShort(shoNQu + shoNAn)
        For shoI = CShort(mshoNPicLoaded + 1) To CShort(shoNQu + shoNAn)
            picText.Load(shoI)
            vsbText.Load(shoI)
            lblKeyCode.Load(shoI)
        Next shoI
        If mshoNPicLoaded < shoNQu + shoNAn Then mshoNPicLoaded = CShort(shoNQu + shoNAn)

        For shoI = 0 To CShort(UBound(mintInsetX_Px))
            mintInsetX_Px(shoI) = Pix(4)
            mintInsetY_Px(shoI) = Pix(2)
        Next shoI
        mintDotWidth_Px = Pix(8)
        mintDotHeight_Px = Pix(8)
        mintLineWidth = Pix(2)

        ' Bottom strip: box graph left, buttons in the middle, statistics right
        Dim intW As Integer = Me.ClientRectangle.Width
        Dim intStripH As Integer = f3dControls.Height
        Dim intStripTop As Integer = Me.ClientRectangle.Height - intStripH - intGap
        If intW < Pix(100) Or intStripTop < mnsMain.Bottom + Pix(40) Then Exit Sub
        picBox.SetBounds(intGap, intStripTop, picBox.Width, intStripH)
        f3dControls.SetBounds((intW - f3dControls.Width) \ 2, intStripTop, f3dControls.Width, intStripH)
        f3dInfo.SetBounds(intW - f3dInfo.Width - intGap, intStripTop, f3dInfo.Width, intStripH)
        ' The statistics show as in the training, with an exam's "Auswerten"
        f3dInfo.Visible = gOptionsOpt.mblnShowStat
        imgBitmap.Bounds = picBox.Bounds
        picAvi.Bounds = picBox.Bounds
        rtfDisplay.Bounds = picBox.Bounds

        ' The view buttons stand above the buttons
        Dim intTextBottom As Integer = intStripTop - intGap
        If gUnitOpt.meintTrainType = genuTT.View Then
            Dim intQAW As Integer = cmdQA(0).Width
            For shoI = 0 To 2
                cmdQA(shoI).Location = New Point(intW \ 2 + (shoI - 1) * (intQAW + intGap) - intQAW \ 2, intStripTop - cmdQA(shoI).Height - intGap)
                cmdQA(shoI).Visible = True
            Next shoI
            intTextBottom = intStripTop - cmdQA(0).Height - 2 * intGap
        End If

        ' Two columns of text boxes with the link area between them
        Dim intTop As Integer = mnsMain.Bottom + intGap
        Dim intTextH As Integer = Math.Max(Pix(20), intTextBottom - intTop)
        Dim intKeyW As Integer = lblKeyCode(1).Width
        Dim intConnectW As Integer = Math.Max(Pix(40), intW \ 8)
        Dim intColW As Integer = Math.Max(Pix(40), (intW - 2 * intGap - 2 * (intKeyW + Pix(2)) - intConnectW) \ 2)
        Dim intLeftX As Integer = intGap + intKeyW + Pix(2)
        Dim intRightX As Integer = intLeftX + intColW + intConnectW
        picConnect.SetBounds(intLeftX + intColW, intTop, intConnectW, intTextH)
        ' The links are drawn and made in the area between the columns
        picConnect.Visible = gUnitOpt.meintTrainType = genuTT.Connect
        PositionsColumn(1, shoNQu, intLeftX, intTop, intColW, intTextH, intLeftX - intKeyW - Pix(2))
        PositionsColumn(mshoPicAnOffset + 1, shoNAn, intRightX, intTop, intColW, intTextH, intRightX + intColW + Pix(2))
    End Sub

    ''' <summary>
    ''' Stacks vshoN text boxes from vshoFirst in one column, each with its scroll bar at its right
    ''' edge and its key label at vintKeyX.
    ''' </summary>
    Private Sub PositionsColumn(ByVal vshoFirst As Short, ByVal vshoN As Short, ByVal vintX As Integer, ByVal vintTop As Integer, ByVal vintW As Integer, ByVal vintH As Integer, ByVal vintKeyX As Integer)
        Dim intGap As Integer = Pix(4)
        Dim intBoxH As Integer = Math.Max(Pix(10), (vintH - (vshoN - 1) * intGap) \ vshoN)
        Dim shoI As Short
        For shoI = 0 To CShort(vshoN - 1)
            Dim shoPic As Short = CShort(vshoFirst + shoI)
            Dim intY As Integer = vintTop + shoI * (intBoxH + intGap)
            picText(shoPic).SetBounds(vintX, intY, vintW, intBoxH)
            vsbText(shoPic).SetBounds(vintX + vintW - vsbText(shoPic).Width, intY, vsbText(shoPic).Width, intBoxH)
            vsbText(shoPic).BringToFront()
            lblKeyCode(shoPic).SetBounds(vintKeyX, intY, lblKeyCode(shoPic).Width, intBoxH)
            ' Each side is keyed by the number of its row
            lblKeyCode(shoPic).Text = Mid(mstrKEYS_NUM_LR, shoI + 1, 1)
        Next shoI
    End Sub

End Class
