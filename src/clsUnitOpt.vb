''' <summary>
''' The options and the running state of one learning unit (train type, mode, counters, time).
''' SaveVT3 writes them to the unit's save file, so that a unit can be continued.
''' </summary>
Friend Class clsUnitOpt

    ' Kind of unit.
    Friend meintTrainType As genuTT = genuTT.Train
    Friend mshoLearnMode As Short = genuLM.Training
    Friend mshoActive As Short = 0
    Friend mblnThisIsTutUnit As Boolean = False
    Friend mshoISysLearn As Short = 1
    Friend mstrCatMatch As String = ""
    Friend mblnHasCont1 As Boolean = False

    ' Exam.
    Friend mblnExamRunning As Boolean = False
    Friend mdtmBeginDateTime As Date = Now
    Friend mdtmExamOffsetDateTime As Date = Now
    ' Time limit of an exam in minutes (used with mblnTimeUse; 0 no limit).
    Friend msngExamTimeMin As Single = 10

    ' Counters of the unit.
    Friend mintAsked As Integer = 0
    Friend mintLastAsked As Integer = 0
    Friend mintAskNext As Integer = 0
    Friend mintLearned As Integer = 0
    Friend mintPoints As Integer = 0
    Friend mintTimeSum As Integer = 0
    Friend mintNPostPoned As Integer = 0
    Friend mstrPostPone As String = ""
    Friend mintNAbfSplit As Integer = 0
    Friend mintNAbfStart As Integer = 0
    Friend msngProgress As Single = 0

    ' Connect screens: questions, right and wrong answers, pictures per screen.
    Friend mshoNConQu As Short = 5
    Friend mshoNConQuR As Short = 5
    Friend mshoNConQuW As Short = 0
    Friend mshoNConAn As Short = 5
    Friend mshoNConAnW As Short = 2
    Friend mshoNConPic As Short = 2

    ' Alternatives and display.
    Friend mblnAltWrong As Boolean = True
    Friend mblnAltMisGen As Boolean = False
    Friend mblnAltMisGenIfNec As Boolean = True
    Friend mblnHideTextQU As Boolean = False
    Friend mblnHideTextAN As Boolean = False
    Friend mblnShowIPAQU As Boolean = False
    Friend mblnShowIPAAN As Boolean = False
    Friend mblnHapiUse As Boolean = False
    Friend mstrHapiInitSum As String = ""

    ' Super mode: seconds per phase.
    Friend mblnSuperKeepQu As Boolean = False
    Friend msngSuperTime() As Single = {3, 3, 3, 3, 100}
    Friend mblnTimeUse As Boolean = False

    ''' <summary>
    ''' Moves the exam's reference time on by the seconds of a pause, so the pause does not count.
    ''' </summary>
    Friend Sub ExamOffsetAdd(ByVal vintSeconds As Integer)
        mdtmExamOffsetDateTime = mdtmExamOffsetDateTime.AddSeconds(vintSeconds)
    End Sub

    ''' <summary>
    ''' Asks whether the unfinished unit is to be saved for later: Yes, No or Cancel.
    ''' </summary>
    Friend Function SaveUnitMsg() As MsgBoxResult
        Return MsgBox(Ty("Die Lerneinheit ist noch nicht beendet. Soll sie gespeichert werden, damit Sie sie später fortsetzen können?"), _
                      MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question)
    End Function

    ' A saved unit is these options and, beside them, the unit's items (gAbfs).
    Friend Function SaveVT3(ByVal vstrPathFile As String) As Boolean
        If vstrPathFile = "" Then Return False
        Return clsSettingsFile.Save(Me, vstrPathFile) AndAlso gAbfs.SaveVT3(vstrPathFile)
    End Function

    Friend Function LoadVT3(ByVal vstrPathFile As String) As Boolean
        Return clsSettingsFile.Load(Me, vstrPathFile) AndAlso gAbfs.LoadVT3(vstrPathFile)
    End Function
End Class
