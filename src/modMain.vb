Friend Module modMain

    ' --- Global objects of the program (created in Main) ---
    Friend gVF As clsVF
    Friend gAct As clsAct
    Friend gUser As clsUser
    Friend gOptionsOpt As clsOptionsOpt
    Friend gUnitOpt As clsUnitOpt
    Friend gVFUserOpt As clsVFUserOpt
    Friend gWinOpt As clsWinOpt
    Friend gColors As clsColors
    Friend gDirStyles As clsDirStyle
    Friend gUserInterface As clsUserInterface
    Friend gStatus As clsStatus
    Friend gInstallInfo As clsInstallInfo
    Friend gHelp As clsHelp
    Friend gFontMap As clsFontMap
    Friend gAccess As clsAccess
    Friend gFontSizes As clsTxtFontSize
    Friend gNotify As clsNotify
    Friend gResults As clsResults
    Friend gAbfs As clsAbfs
    Friend gLearnSystems As clsLearnSystems
    Friend gTutorial As clsTutorial
    Friend gPuzzleChars As clsPuzzleChars
    Friend gSpellWrong As clsSpelling
    Friend gGraphStyleLearn As clsGraphStyle
    Friend gGraphStyleTut As clsGraphStyle
    Friend gMusic As clsMusic
    ' The media types, indexed by genuMT (0 to 4).
    Friend gMedType(4) As clsMedType
    Friend gPicColls As clsPicColls
    ' The media that play at the moment (audio, video).
    Friend gcAudCurr As clsMedia
    Friend gcVidCurr As clsMedia

    ''' <summary>
    ''' The tutor is the running tutorial.
    ''' </summary>
    Friend ReadOnly Property gTutor As clsTutorial
        Get
            Return gTutorial
        End Get
    End Property

    ' --- Sorting ---
    Friend Const gintSORT_MAX_N_FIELD As Integer = 3
    Friend gstrSortRandomFixCapt As String = "Zufall (fest)"
    Friend gstrSortRandomVarCapt As String = "Zufall (neu)"
    Friend gstrSortUserValueCapt As String = "Wert"
    Friend gstrSortUserAgeCapt As String = "Alter"
    Friend gstrSortUserFirstLearnedCapt As String = "Zuerst gelernt"
    Friend gstrSortUserLastLearnedCapt As String = "Zuletzt gelernt"
    Friend gstrSortUserBookCapt As String = "Buch"
    Friend gstrSortUserUnitsCapt As String = "Lerneinheiten"
    Friend gstrSortUserTutBoxCapt As String = "Tutor-Fach"
    Friend gstrSortUserTutPosCapt As String = "Tutor-Position"
    Friend gstrSortUserTutNextDateCapt As String = "Tutor-Termin"
    Friend gstrSortDateCreatedCapt As String = "Erstellt am"
    Friend gstrSortDateChangedCapt As String = "Geändert am"

    ' --- Enums ---

    ''' <summary>Field types of the vocabulary table and the user fields.</summary>
    Friend Enum genuFT
        Unknown = 0
        Dummy
        Num
        VocID
        VocEntry
        VocCapt
        DateCreated
        DateChanged
        SelRef
        SelNum
        SelText
        SelAttr
        RefCont
        Value
        FirstLearned
        LastLearned
        Age
        Units
        TutBox
        TutPos
        TutNextDate
        Book
        RandomVar
        RandomFix
        Filter
        Sort
    End Enum

    ''' <summary>Content types (panes): question 1, answer 2 (arrays are indexed by them).</summary>
    Friend Enum genuCT
        Irrelevant = 0
        QU = 1
        AN = 2
        MC = 3
        TR = 4
        HAPI = 5
    End Enum

    ''' <summary>Train types.</summary>
    Friend Enum genuTT
        None = 0
        View = 1
        Connect = 2
        MChoice = 3
        Train = 4
        Super = 5
        Dictation = 6
        Cross = 7
        Search = 8
    End Enum

    ''' <summary>Learn modes (gUnitOpt.mshoLearnMode): 0 training, 1 exam.</summary>
    Friend Enum genuLM
        Training = 0
        Exam = 1
    End Enum

    ''' <summary>Media types, the index of gMedType, gstrSfMed and of the media sources.</summary>
    Friend Enum genuMT
        Pic = 0
        Aud = 1
        Vid = 2
        Txt = 3
        Pho = 4
    End Enum

    ''' <summary>Media types as shown (phonetics in two kinds).</summary>
    Friend Enum genuMTView
        Unknown = 0
        PhoIPA
        PhoHAPI
        Aud
        Pic
        Vid
        Txt
    End Enum

    ''' <summary>Types of additions; the index of gstrSfAdd.</summary>
    Friend Enum genuAT
        None = 0
        Giv = 1
        Rig = 2
        Wro = 3
        Inf = 4
    End Enum

    ''' <summary>Index of gstrSfAdd as named in the filter's tutor box list.</summary>
    Friend Enum AddType
        Forw = 0
        Rev = 1
        Two = 2
        Gap = 3
        One = 4
    End Enum

    ''' <summary>Index of gstrSfMed as named in the filter's tutor box list (as genuMT).</summary>
    Friend Enum MedType
        Img = genuMT.Pic
        Aud = genuMT.Aud
        Move = genuMT.Vid
        Link = genuMT.Txt
        Pack = genuMT.Pho
    End Enum

    Friend Enum genuErrorLevel
        OnlyForDeveloper = 0
        Medium = 1
        High = 2
    End Enum

    ''' <summary>Steps of the frame's menu (gfrmFrame.ShowMenu).</summary>
    Friend Enum genuDone
        Learn = 3
    End Enum

    Friend Enum genuMenu
        TrainMode = 3
    End Enum

    ''' <summary>File versions; the index of gstrSUFFIX_MI.</summary>
    Friend Enum genuVersion
        V3 = 0
        V6 = 1
    End Enum

    Friend Enum genuVFOpenError
        None = 0
        NotFound = 1
        NoAccess = 2
        Invalid = 3
    End Enum

    ''' <summary>The ways to join two filter conditions x and y; values are the indices of
    ''' frmFilter's combo box cboBoole.</summary>
    Friend Enum menuAndOr
        x_AND_y = 0
        LER_AND_y = 1
        NOT_y = 2
        NOT_LER_AND_y = 3
        x_OR_y = 4
        LER_OR_y = 5
        x_XOR_y = 6
        NOT_x_OR_NOT_y = 7
        NOT_x_AND_NOT_y = 8
        NOT_x_XOR_NOT_y = 9
        x_OR_NOT_y = 10
        x_AND_NOT_y = 11
        x_XOR_NOT_y = 12
        NOT_x_OR_y = 13
        NOT_x_AND_y = 14
        NOT_x_XOR_y = 15
    End Enum

    ' --- Tags of the entry text ---
    ' Additions (indexed by genuAT) and media (indexed by genuMT) are enclosed in these tags.
    Friend gstrSfAdd() As String = {"[nul]", "[giv]", "[rig]", "[wro]", "[inf]"}
    Friend gstrSfAddE() As String = {"[/nul]", "[/giv]", "[/rig]", "[/wro]", "[/inf]"}
    Friend gstrSfMed() As String = {"[pic]", "[aud]", "[vid]", "[txt]", "[pho]"}
    Friend gstrSfMedE() As String = {"[/pic]", "[/aud]", "[/vid]", "[/txt]", "[/pho]"}

    ' Suffix of media collection info files, indexed by genuVersion.
    Friend gstrSUFFIX_MI() As String = {".mi3", ".mi6"}

    ' Column of the vocabulary ID in the vocabulary table.
    Friend Const strCOL_INT_VOC_ID As String = "Nr"

    ' ===================== Errors =====================

    ' True while Main runs the main window (Mono's Application.MessageLoop reads False there once
    ' a modal dialog has ended).
    Friend gblnMainRuns As Boolean

    ''' <summary>
    ''' Reports an error: to the user (if the program's window runs) unless it is only for the
    ''' developer; always to the trace.
    ''' </summary>
    Friend Sub ErrorMsg(ByVal veintLevel As genuErrorLevel, ByVal vexc As Exception, Optional ByVal vstrPathFile As String = "", Optional ByVal vstrMsg As String = "")
        Dim strText As String = ""
        If vstrMsg <> "" Then strText = vstrMsg
        If vexc IsNot Nothing Then strText = strText & IIfStr(strText <> "", vbCrLf, "") & vexc.Message
        If vstrPathFile <> "" Then strText = strText & vbCrLf & Tx(Ty("Datei: ~1"), vstrPathFile)
        Trace.WriteLine("[" & veintLevel.ToString & "] " & strText)
        If veintLevel = genuErrorLevel.OnlyForDeveloper Then Exit Sub
        If Not gblnMainRuns Then Exit Sub
        MessageBox.Show(strText, Ty("Fehler"), MessageBoxButtons.OK, IIf(veintLevel = genuErrorLevel.High, MessageBoxIcon.Error, MessageBoxIcon.Warning))
    End Sub

    ''' <summary>A case the code does not expect (reported to the developer).</summary>
    Friend Sub UnexpectedCase(ByVal vstrInfo As String)
        Dim strCaller As String = ""
        Try
            strCaller = New StackTrace().GetFrame(1).GetMethod().Name
        Catch exc As Exception
        End Try
        ErrorMsg(genuErrorLevel.OnlyForDeveloper, New ApplicationException(Tx("Unexpected case in ~1 ~2", strCaller, vstrInfo)), "", "")
    End Sub

    ''' <summary>A file of a version that the program cannot read.</summary>
    Friend Sub VersionError(ByVal vstrPathFile As String, ByVal vintVersion As Integer)
        ErrorMsg(genuErrorLevel.Medium, Nothing, vstrPathFile, Tx(Ty("Die Datei hat eine unbekannte Version (~1)."), DataStr(vintVersion)))
    End Sub

    ''' <summary>
    ''' Start of the program: creates the globals and runs the main window.
    ''' </summary>
    Friend Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        CreateGlobals()
        gfrmFrame = New frmFrame
        gblnMainRuns = True
        Application.Run(gfrmFrame)
    End Sub

    ''' <summary>
    ''' Creates every global object with its defaults.
    ''' </summary>
    Friend Sub CreateGlobals()
        Dim intI As Integer
        gNotify = New clsNotify
        gInstallInfo = New clsInstallInfo
        gUserInterface = New clsUserInterface
        gAccess = New clsAccess
        gHelp = New clsHelp
        gStatus = New clsStatus
        gUser = New clsUser
        gAct = New clsAct
        gVF = New clsVF
        gOptionsOpt = New clsOptionsOpt
        gUnitOpt = New clsUnitOpt
        gVFUserOpt = New clsVFUserOpt
        gWinOpt = New clsWinOpt
        gColors = New clsColors
        gDirStyles = New clsDirStyle
        gFontMap = New clsFontMap
        gFontSizes = New clsTxtFontSize
        gResults = New clsResults
        gAbfs = New clsAbfs
        gLearnSystems = New clsLearnSystems
        gTutorial = New clsTutorial
        gPuzzleChars = New clsPuzzleChars
        gSpellWrong = New clsSpelling
        gGraphStyleLearn = New clsGraphStyle(False)
        gGraphStyleTut = New clsGraphStyle(True)
        gMusic = New clsMusic
        For intI = 0 To 4
            gMedType(intI) = New clsMedType(CType(intI, genuMT))
        Next
        gPicColls = New clsPicColls
        gcAudCurr = New clsMedia
        gcVidCurr = New clsMedia
    End Sub

End Module
