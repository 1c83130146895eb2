''' <summary>
''' The training options of the user (frmOptions): display, keys, rating, breaks and sound.
''' Saved with the user as "Options.ini" in the user's folder.
''' </summary>
Friend Class clsOptionsOpt

    ''' <summary>
    ''' Index of mshoKey/mshoKeyShift: the command that a configured key triggers.
    ''' </summary>
    Friend Enum menuKey
        Solve = 1
        Wrong = 2
        Right = 3
        Learned = 4
        Solve2 = 5
        Wrong2 = 6
        Right2 = 7
        Learned2 = 8
        AddInfo1st = 9
        AddInfo2nd = 10
        AddSent1st = 11
        AddSent2nd = 12
        AddInfo3rd = 13
        AddInfo4th = 14
        AddSent3rd = 15
        AddSent4th = 16
        Rec = 17
        Replay = 18
        BoxX = 19
    End Enum
    Friend Const mintN_KEY As Integer = 19

    Private Const mstrFILE As String = "Options.ini"

    ' Keys: the key code and its modifiers (KeyData \ &H10000: 1 Shift, 2 Control, 4 Alt).
    Friend mshoKey(mintN_KEY) As Short
    Friend mshoKeyShift(mintN_KEY) As Short

    ' Sound: play mode per occasion (0 never, 1 always, 2 only if right).
    Friend mshoAudioPlayMode(11) As Short

    ' Display of additions: 0 none, 1 first, 2 all.
    Friend mshoDispInfoAbf As Short = 1
    Friend mshoDispInfoCon As Short = 1
    Friend mshoDispInfoGap As Short = 1
    Friend mshoDispSentAbf As Short = 1
    Friend mshoDispSentCon As Short = 1
    Friend mshoDispSentGap As Short = 1

    ' Alignment of question and answer (0 to 8: AlignX = value Mod 3, AlignY = value \ 3).
    Friend mshoAlignQAbf As Short = 4
    Friend mshoAlignAAbf As Short = 4
    Friend mshoAlignQCon As Short = 4
    Friend mshoAlignACon As Short = 4
    Friend mshoAlignQGap As Short = 3
    Friend mshoAlignAGap As Short = 3

    ' Font size range (points) of the panes.
    Friend msngExpMinAbf As Single = 8
    Friend msngExpMaxAbf As Single = 28
    Friend msngExpMinCon As Single = 8
    Friend msngExpMaxCon As Single = 20
    Friend msngExpMinGap As Single = 8
    Friend msngExpMaxGap As Single = 16
    Friend mshoEqualizeScale As Short = 1

    ' Rating.
    Friend mshoMisCountFirst As Short = 1
    Friend mblnMisThrowBack As Boolean = True
    Friend mblnMisExtra As Boolean = False
    Friend mshoAbfMisMode As Short = 0
    Friend mblnRateLimitUse As Boolean = False
    Friend mshoRateLimit As Short = 80
    Friend mshoRateStyle As Short = 0
    Friend mblnRateTwins As Boolean = True
    Friend dblFactorRight As Double = 1.0
    Friend dblFactorWrong As Double = 0.5

    ' Learn system and box.
    Friend mblnShowBox As Boolean = True
    Friend mblnBoxShowNums As Boolean = True
    Friend mblnBoxAnim As Boolean = True
    Friend msngBoxAnimLen As Single = 0.5
    Friend mblnSysChange As Boolean = False
    Friend mblnSysChangeSave As Boolean = False
    Friend mblnSplitFate As Boolean = False

    ' Input and solving.
    Friend mblnInputOn As Boolean = True
    Friend mblnInputMarkPerm As Boolean = False
    Friend mblnInputMarkShEnter As Boolean = True
    Friend mblnSolveOmit As Boolean = False
    Friend mblnSolveShowsInfo As Boolean = True
    Friend mblnSolveShowsSent As Boolean = True
    Friend mblnJumpImmediately As Boolean = False
    Friend mblnAnswerLinesShow As Boolean = True
    Friend mblnShowSpecialChar As Boolean = True
    Friend mblnShowStat As Boolean = True
    Friend mblnShowMedSymbolAud As Boolean = True
    Friend mblnAdjustPhrYPos As Boolean = True
    Friend mblnPosQaDict As Boolean = False
    Friend mshoPosQa As Short = 0
    Friend mblnCrossSkipChars As Boolean = True
    Friend mblnConnectAlphaKeys As Boolean = True
    Friend mblnControlsBackFwd As Boolean = True
    Friend msngSlowScrollTime As Single = 0

    ' Styles of the panes (bit 0 border, bit 1 colour).
    Friend mshoStyleAbfQ As Short = 1
    Friend mshoStyleAbfA As Short = 1
    Friend mshoStyleRtf As Short = 0

    ' Window, breaks, saving.
    Friend mshoWindowMaximize As Short = 1
    Friend mblnBreakOn As Boolean = False
    Friend msngBreakMin As Single = 30
    Friend mblnAutoSaveUnit As Boolean = True
    Friend mshoAutoSaveUnitMin As Short = 5

    Friend Sub New()
        mshoKey(menuKey.Solve) = CShort(Keys.Down)
        mshoKey(menuKey.Wrong) = CShort(Keys.Left)
        mshoKey(menuKey.Right) = CShort(Keys.Right)
        mshoKey(menuKey.Learned) = CShort(Keys.Up)
        mshoKey(menuKey.Rec) = CShort(Keys.F9)
        mshoKey(menuKey.Replay) = CShort(Keys.F10)
        mshoAudioPlayMode(0) = 1
        mshoAudioPlayMode(3) = 2
        mshoAudioPlayMode(8) = 2
    End Sub

    ''' <summary>
    ''' Horizontal part of an alignment value: 0 left, 1 centre, 2 right.
    ''' </summary>
    Friend Shared Function AlignX(ByVal vshoAlign As Short) As Short
        Return CShort(MinMaxInt(vshoAlign, 0, 8) Mod 3)
    End Function

    ''' <summary>
    ''' Vertical part of an alignment value: 0 top, 1 middle, 2 bottom.
    ''' </summary>
    Friend Shared Function AlignY(ByVal vshoAlign As Short) As Short
        Return CShort(MinMaxInt(vshoAlign, 0, 8) \ 3)
    End Function

    ''' <summary>
    ''' Background of the statistics labels: the pane colour when the panes have a colour
    ''' (bit 1 of the question style), otherwise the control colour.
    ''' </summary>
    Friend Function ColOfStatBg() As Color
        If (mshoStyleAbfQ And 2) <> 0 Then Return gColors(clsColors.menuType.TrainTextQU)
        Return gColors(clsColors.menuType.SystemControl)
    End Function

    Private Shared Function PathFileOf(ByVal veintLocation As clsFile.menuLocation, ByVal vUser As clsUser) As String
        Return IO.Path.Combine(vUser.PathUser, mstrFILE)
    End Function

    Friend Function SaveVT3(ByVal veintLocation As clsFile.menuLocation, ByVal vUser As clsUser) As Boolean
        Return clsSettingsFile.Save(Me, PathFileOf(veintLocation, vUser))
    End Function

    Friend Function LoadVT3(ByVal veintLocation As clsFile.menuLocation, ByVal vUser As clsUser) As Boolean
        Return clsSettingsFile.Load(Me, PathFileOf(veintLocation, vUser))
    End Function
End Class
