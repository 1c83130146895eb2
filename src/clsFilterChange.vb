''' <summary>
''' One bulk change of frmFilter: a field, an action (set, add, subtract, multiply, divide) and
''' its value (Integer, Single or text by meintVarType).
''' </summary>
Friend Class clsFilterChange

    Friend mstrField As String
    Friend meintFieldType As genuFT
    Friend meintVarType As frmFilter.menuVarType
    Friend meintAction As frmFilter.menuChangeAction

    Friend mintValInteger As Integer
    Friend msngValSingle As Single
    Friend mstrValStr As String = ""

    Friend Sub New(ByVal vstrField As String, ByVal veintFieldType As genuFT, ByVal veintVarType As frmFilter.menuVarType)
        mstrField = vstrField
        meintFieldType = veintFieldType
        meintVarType = veintVarType
        meintAction = frmFilter.menuChangeAction.SetNew
    End Sub

    Private ReadOnly Property NumValue() As Double
        Get
            If meintVarType = frmFilter.menuVarType.Int Then Return mintValInteger
            Return msngValSingle
        End Get
    End Property

    ''' <summary>
    ''' A division by zero leaves the value as it is.
    ''' </summary>
    Private Function Applied(ByVal vdblOld As Double) As Double
        Select Case meintAction
            Case frmFilter.menuChangeAction.SetNew : Return NumValue
            Case frmFilter.menuChangeAction.Add : Return vdblOld + NumValue
            Case frmFilter.menuChangeAction.Subtract : Return vdblOld - NumValue
            Case frmFilter.menuChangeAction.Multiply : Return vdblOld * NumValue
            Case frmFilter.menuChangeAction.Divide
                If NumValue = 0 Then Return vdblOld
                Return vdblOld / NumValue
        End Select
        Return vdblOld
    End Function

    Friend Sub ApplyToInteger(ByRef rintValue As Integer)
        rintValue = CInt(Math.Max(Math.Min(Math.Round(Applied(rintValue)), Integer.MaxValue), Integer.MinValue))
    End Sub

    Friend Sub ApplyToSingle(ByRef rsngValue As Single)
        rsngValue = CSng(Applied(rsngValue))
    End Sub

    Friend Sub ApplyToDouble(ByRef rdblValue As Double)
        rdblValue = Applied(rdblValue)
    End Sub

    ''' <summary>
    ''' Texts are set or appended; other actions leave them as they are.
    ''' </summary>
    Friend Sub ApplyToString(ByRef rstrValue As String)
        Select Case meintAction
            Case frmFilter.menuChangeAction.SetNew : rstrValue = mstrValStr
            Case frmFilter.menuChangeAction.Add : rstrValue = rstrValue & mstrValStr
        End Select
    End Sub

End Class
