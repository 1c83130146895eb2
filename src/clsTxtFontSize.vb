''' <summary>
''' Font sizes. As gFontSizes: the list of the offered sizes (points), the index of a size in it,
''' and the filling of a size box. As an instance for a DomainUpDown: the box shows and takes a
''' size between a minimum and a maximum.
''' </summary>
Friend Class clsTxtFontSize

    Private Shared ReadOnly msngSIZE() As Single = {6, 7, 8, 9, 10, 11, 12, 14, 16, 18, 20, 22, 24, 26, 28, 32, 36, 40, 48, 56, 64, 72}

    Private mdud As DomainUpDown
    Private msngMin As Single
    Private msngMax As Single
    Private msngDefault As Single

    Friend Sub New()
    End Sub

    ''' <summary>
    ''' Binds the size box vdud (sizes between vsngMin and vsngMax, starting at vsngDefault).
    ''' </summary>
    Friend Sub New(ByVal vdud As DomainUpDown, ByVal vblnAllowEmpty As Boolean, ByVal vblnMinMaxCorrect As Boolean, ByVal vblnRightAlign As Boolean, _
                   ByVal vsngMin As Single, ByVal vsngMax As Single, ByVal vsngStep As Single, ByVal vsngPage As Single, ByVal vsngDefault As Single, _
                   ByVal vstrPrefix As String, ByVal vstrSuffix As String, ByVal vblnReadOnly As Boolean, ByVal vintDecimals As Integer, ByVal vblnWrap As Boolean)
        mdud = vdud
        msngMin = vsngMin
        msngMax = vsngMax
        msngDefault = vsngDefault
        mdud.Text = CultStr(vsngDefault)
    End Sub

    Friend ReadOnly Property SizeMin As Single
        Get
            Return msngSIZE(0)
        End Get
    End Property

    Friend ReadOnly Property SizeMax As Single
        Get
            Return msngSIZE(msngSIZE.Length - 1)
        End Get
    End Property

    ''' <summary>
    ''' The index of the offered size nearest to vsngSize.
    ''' </summary>
    Friend Function IndexOfSize(ByVal vsngSize As Single) As Integer
        Dim intBest As Integer = 0
        For i As Integer = 1 To msngSIZE.Length - 1
            If Math.Abs(msngSIZE(i) - vsngSize) < Math.Abs(msngSIZE(intBest) - vsngSize) Then intBest = i
        Next
        Return intBest
    End Function

    ''' <summary>
    ''' The size at an index; an index outside the list gives the nearest end.
    ''' </summary>
    Friend Function Size(ByVal vintIndex As Integer) As Single
        Return msngSIZE(MinMaxInt(vintIndex, 0, msngSIZE.Length - 1))
    End Function

    ''' <summary>
    ''' Fills a size box with the offered sizes, the largest first (so "up" makes it larger).
    ''' </summary>
    Friend Sub FillDud(ByVal vdud As DomainUpDown)
        Dim strText As String = vdud.Text
        vdud.Items.Clear()
        For i As Integer = msngSIZE.Length - 1 To 0 Step -1
            vdud.Items.Add(CultStr(msngSIZE(i)))
        Next
        vdud.Text = strText
    End Sub

End Class
