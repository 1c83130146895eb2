''' <summary>
''' The screens of frmConnect in the view and in the exam mode, 1 to Count: which halves each one
''' shows (mintHalfExtMin..Max of the form's mHalfExts), its counts of right and wrong questions
''' and answers, and what the user did on it (links, progress, mark).
''' </summary>
Friend Class clsConnScreens

    ''' <summary>
    ''' One screen.
    ''' </summary>
    Friend Class clsConnScreen
        Friend mshoConQuR As Short
        Friend mshoConQuW As Short
        Friend mshoConAnR As Short
        Friend mshoConAnW As Short
        Friend mintHalfExtMin As Integer
        Friend mintHalfExtMax As Integer
        ' Picture of each half, "/"-separated
        Friend mstrPicOfHalfSum As String = ""
        ' Links (or shown flags in the view), "/"-separated
        Friend mstrLinkLrSum As String = ""
        ' One code per picture: "1" right, "0" wrong, "3"/"2" for a wrong answer left alone or linked
        Friend mstrCorrectLinkSum As String = ""
        ' Percent of the questions with a link, and the mark in percent
        Friend mshoProgress As Short
        Friend mshoMark As Short

        Friend Sub SetAll(ByVal vshoConQuR As Short, ByVal vshoConQuW As Short, ByVal vshoConAnR As Short, ByVal vshoConAnW As Short, ByVal vintHalfExtMin As Integer, ByVal vintHalfExtMax As Integer, ByVal vstrPicOfHalfSum As String)
            mshoConQuR = vshoConQuR
            mshoConQuW = vshoConQuW
            mshoConAnR = vshoConAnR
            mshoConAnW = vshoConAnW
            mintHalfExtMin = vintHalfExtMin
            mintHalfExtMax = vintHalfExtMax
            mstrPicOfHalfSum = vstrPicOfHalfSum
            mstrLinkLrSum = ""
            mstrCorrectLinkSum = ""
            mshoProgress = 0
            mshoMark = 0
        End Sub
    End Class

    Friend mScreen() As clsConnScreen = New clsConnScreen() {New clsConnScreen}
    ' Screen to show next
    Friend mintNextScreen As Integer
    Private mintCount As Integer

    Friend Sub Clear()
        mintCount = 0
        mintNextScreen = 1
    End Sub

    ''' <summary>
    ''' Number of screens; a larger number adds empty screens.
    ''' </summary>
    Friend Property Count() As Integer
        Get
            Return mintCount
        End Get
        Set(ByVal vintValue As Integer)
            If vintValue < 0 Then vintValue = 0
            ReDimScreen(vintValue)
            Dim intI As Integer
            For intI = mintCount + 1 To vintValue
                mScreen(intI) = New clsConnScreen
            Next intI
            mintCount = vintValue
        End Set
    End Property

    ''' <summary>
    ''' Makes room for vintN screens; Count stays as it is.
    ''' </summary>
    Friend Sub ReDimScreen(ByVal vintN As Integer)
        Dim intI, intOld As Integer
        intOld = UBound(mScreen)
        If vintN <= intOld Then Exit Sub
        ReDim Preserve mScreen(vintN)
        For intI = intOld + 1 To vintN
            mScreen(intI) = New clsConnScreen
        Next intI
    End Sub

    Friend Sub Add(ByVal vshoConQuR As Short, ByVal vshoConQuW As Short, ByVal vshoConAnR As Short, ByVal vshoConAnW As Short, ByVal vintHalfExtMin As Integer, ByVal vintHalfExtMax As Integer, ByVal vstrPicOfHalfSum As String)
        Count = mintCount + 1
        mScreen(mintCount).SetAll(vshoConQuR, vshoConQuW, vshoConAnR, vshoConAnW, vintHalfExtMin, vintHalfExtMax, vstrPicOfHalfSum)
    End Sub

    ''' <summary>
    ''' Screens worth a jump: while the exam runs (and always in the view) those not finished,
    ''' after the exam those not all right.
    ''' </summary>
    Private Function IsOpen(ByVal vintScreen As Integer, ByVal vUnitOpt As clsUnitOpt) As Boolean
        If vUnitOpt.mblnExamRunning Or vUnitOpt.meintTrainType = genuTT.View Then
            Return mScreen(vintScreen).mshoProgress < 100
        End If
        Return mScreen(vintScreen).mshoMark < 100
    End Function

    ''' <summary>
    ''' The next open screen after vintIScreen (from the first again after the last) becomes
    ''' mintNextScreen; False when there is none.
    ''' </summary>
    Friend Function SetNextScreen(ByVal vintIScreen As Integer, ByVal vintNScreens As Integer, ByVal vUnitOpt As clsUnitOpt) As Boolean
        Dim intI, intScreen As Integer
        For intI = 1 To vintNScreens - 1
            intScreen = (vintIScreen - 1 + intI) Mod vintNScreens + 1
            If IsOpen(intScreen, vUnitOpt) Then
                mintNextScreen = intScreen
                Return True
            End If
        Next intI
        Return False
    End Function

    Friend Function SetPreviousScreen(ByVal vintIScreen As Integer, ByVal vintNScreens As Integer, ByVal vUnitOpt As clsUnitOpt) As Boolean
        Dim intI, intScreen As Integer
        For intI = 1 To vintNScreens - 1
            intScreen = ((vintIScreen - 1 - intI) Mod vintNScreens + vintNScreens) Mod vintNScreens + 1
            If IsOpen(intScreen, vUnitOpt) Then
                mintNextScreen = intScreen
                Return True
            End If
        Next intI
        Return False
    End Function

    Friend Function SetFirstScreen(ByVal vintIScreen As Integer, ByVal vintNScreens As Integer, ByVal vUnitOpt As clsUnitOpt) As Boolean
        Dim intScreen As Integer
        For intScreen = 1 To vintNScreens
            If IsOpen(intScreen, vUnitOpt) Then
                mintNextScreen = intScreen
                Return intScreen <> vintIScreen
            End If
        Next intScreen
        Return False
    End Function

    Friend Function SetLastScreen(ByVal vintIScreen As Integer, ByVal vintNScreens As Integer, ByVal vUnitOpt As clsUnitOpt) As Boolean
        Dim intScreen As Integer
        For intScreen = vintNScreens To 1 Step -1
            If IsOpen(intScreen, vUnitOpt) Then
                mintNextScreen = intScreen
                Return intScreen <> vintIScreen
            End If
        Next intScreen
        Return False
    End Function

End Class
