''' <summary>
''' The colour scheme of the program: a colour per use (menuType), the line colours of the
''' connect exercise, and the colouring of forms (NewColors).
''' </summary>
Friend Class clsColors

    Friend Enum menuType
        SystemControl = 0
        SystemControlText
        SystemControlCmd
        SystemControlCmdHighlight
        SystemHighlight
        SystemHighlightText
        SystemWindow
        SystemWindowText
        ChapDir
        ConnectDotDown
        ConnectDotMove
        ConnectLinMove
        EditDesk
        EditDeskText
        EditFrame
        EditFrameText
        GapCurRTF
        MChoiceCorrected
        MChoiceRight
        MChoiceSelected
        MChoiceWrong
        MemoCardRight
        MemoDesk
        ResultBad
        ResultGood
        ResultMedium
        ResultPerfect
        TrainRtfInput
        TrainStatActionRight
        TrainStatActionWrong
        TrainStatLine
        TrainTextAN
        TrainTextQU
        Warning
        WarningText
    End Enum
    Private Const mintN_TYPE As Integer = menuType.WarningText + 1

    ''' <summary>
    ''' FirstTime colours a form; FirstTimeStoreColors also remembers its designer colours, and
    ''' RefreshFromTag colours it again from the remembered ones (after a change of the scheme).
    ''' </summary>
    Friend Enum menuResolveMode
        FirstTime = 0
        FirstTimeStoreColors
        RefreshFromTag
    End Enum

    Private mcol(mintN_TYPE - 1) As Color
    Private mcolConnectLin(8) As Color

    ' The designer colours (back, fore) of the controls of the coloured forms.
    Private mcwtOriginal As New Runtime.CompilerServices.ConditionalWeakTable(Of Control, Color())

    Friend Sub New()
        mcol(menuType.SystemControl) = SystemColors.Control
        mcol(menuType.SystemControlText) = SystemColors.ControlText
        mcol(menuType.SystemControlCmd) = SystemColors.Control
        mcol(menuType.SystemControlCmdHighlight) = Color.FromArgb(255, 255, 192)
        mcol(menuType.SystemHighlight) = SystemColors.Highlight
        mcol(menuType.SystemHighlightText) = SystemColors.HighlightText
        mcol(menuType.SystemWindow) = SystemColors.Window
        mcol(menuType.SystemWindowText) = SystemColors.WindowText
        mcol(menuType.ChapDir) = Color.FromArgb(0, 0, 128)
        mcol(menuType.ConnectDotDown) = Color.Red
        mcol(menuType.ConnectDotMove) = Color.Orange
        mcol(menuType.ConnectLinMove) = Color.Gray
        mcol(menuType.EditDesk) = Color.FromArgb(236, 233, 216)
        mcol(menuType.EditDeskText) = Color.Black
        mcol(menuType.EditFrame) = Color.White
        mcol(menuType.EditFrameText) = Color.Black
        mcol(menuType.GapCurRTF) = Color.FromArgb(255, 255, 192)
        mcol(menuType.MChoiceCorrected) = Color.FromArgb(255, 224, 160)
        mcol(menuType.MChoiceRight) = Color.FromArgb(160, 240, 160)
        mcol(menuType.MChoiceSelected) = Color.FromArgb(192, 216, 255)
        mcol(menuType.MChoiceWrong) = Color.FromArgb(255, 168, 168)
        mcol(menuType.MemoCardRight) = Color.FromArgb(160, 240, 160)
        mcol(menuType.MemoDesk) = Color.FromArgb(0, 96, 48)
        mcol(menuType.ResultBad) = Color.FromArgb(255, 128, 128)
        mcol(menuType.ResultGood) = Color.FromArgb(160, 240, 160)
        mcol(menuType.ResultMedium) = Color.FromArgb(255, 224, 128)
        mcol(menuType.ResultPerfect) = Color.FromArgb(96, 208, 96)
        mcol(menuType.TrainRtfInput) = Color.White
        mcol(menuType.TrainStatActionRight) = Color.DarkGreen
        mcol(menuType.TrainStatActionWrong) = Color.DarkRed
        mcol(menuType.TrainStatLine) = Color.Gray
        mcol(menuType.TrainTextAN) = Color.FromArgb(255, 255, 224)
        mcol(menuType.TrainTextQU) = Color.FromArgb(232, 240, 255)
        mcol(menuType.Warning) = Color.FromArgb(255, 255, 160)
        mcol(menuType.WarningText) = Color.DarkRed
        mcolConnectLin(0) = Color.Black
        mcolConnectLin(1) = Color.Blue
        mcolConnectLin(2) = Color.Green
        mcolConnectLin(3) = Color.Red
        mcolConnectLin(4) = Color.DarkOrange
        mcolConnectLin(5) = Color.Purple
        mcolConnectLin(6) = Color.Teal
        mcolConnectLin(7) = Color.Brown
        mcolConnectLin(8) = Color.DeepPink
    End Sub

    Default Friend Property Item(ByVal veintType As menuType) As Color
        Get
            Return mcol(veintType)
        End Get
        Set(ByVal value As Color)
            mcol(veintType) = value
        End Set
    End Property

    ''' <summary>
    ''' Line colour vintI (1 to 8) of the connect exercise.
    ''' </summary>
    Friend Function ColConnectLin(ByVal vintI As Integer) As Color
        Return mcolConnectLin(MinMaxInt(vintI, 0, 8))
    End Function

    ''' <summary>
    ''' The scheme's colour for a designer colour: the system colours are replaced by those of
    ''' the scheme, any other colour stays.
    ''' </summary>
    Private Function Resolve(ByVal vcol As Color) As Color
        If Not vcol.IsSystemColor Then Return vcol
        Select Case vcol.ToKnownColor()
            Case KnownColor.Control : Return mcol(menuType.SystemControl)
            Case KnownColor.ControlText : Return mcol(menuType.SystemControlText)
            Case KnownColor.Highlight : Return mcol(menuType.SystemHighlight)
            Case KnownColor.HighlightText : Return mcol(menuType.SystemHighlightText)
            Case KnownColor.Window : Return mcol(menuType.SystemWindow)
            Case KnownColor.WindowText : Return mcol(menuType.SystemWindowText)
            Case Else : Return vcol
        End Select
    End Function

    ''' <summary>
    ''' Colours the form and all its controls with the scheme.
    ''' </summary>
    Friend Sub NewColors(ByVal vfrm As Form, ByVal veintForm As genuForm, ByVal veintMode As menuResolveMode)
        ColorControl(vfrm, veintMode)
    End Sub

    Private Sub ColorControl(ByVal vctl As Control, ByVal veintMode As menuResolveMode)
        Dim acol() As Color = Nothing
        If Not mcwtOriginal.TryGetValue(vctl, acol) Then
            ' A colour equal to the parent's is taken from the parent (Empty: not set here).
            acol = New Color() {vctl.BackColor, vctl.ForeColor}
            If vctl.Parent IsNot Nothing Then
                If acol(0) = vctl.Parent.BackColor Then acol(0) = Color.Empty
                If acol(1) = vctl.Parent.ForeColor Then acol(1) = Color.Empty
            End If
            If veintMode <> menuResolveMode.RefreshFromTag Then mcwtOriginal.Add(vctl, acol)
        End If
        ' Only a changed colour is set, so controls keep their own look where the scheme agrees.
        If Not acol(0).IsEmpty AndAlso vctl.BackColor <> Resolve(acol(0)) Then vctl.BackColor = Resolve(acol(0))
        If Not acol(1).IsEmpty AndAlso vctl.ForeColor <> Resolve(acol(1)) Then vctl.ForeColor = Resolve(acol(1))
        For Each ctlChild As Control In vctl.Controls
            ColorControl(ctlChild, veintMode)
        Next
    End Sub
End Class
