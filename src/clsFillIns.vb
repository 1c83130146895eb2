''' <summary>
''' The fill-ins of an entry half (1-based), with the choices that multiple choice fill-ins
''' offer. Question and answer panes of a training share one object.
''' </summary>
Friend Class clsFillIns

    Friend mFillIn() As clsFillIn            ' 1-based
    Friend mFillChoice() As clsFillChoice    ' 1-based
    Friend mintNFillChoice As Integer
    Private mintCount As Integer
    Private mstrTransMxQU As String = ""
    Private mstrTransMxAN As String = ""
    Private mblnTransPreserved As Boolean

    Friend Sub New()
        ReDim mFillIn(0)
        ReDim mFillChoice(0)
    End Sub

    Friend ReadOnly Property Count() As Integer
        Get
            Return mintCount
        End Get
    End Property

    Friend Function FillIn(ByVal vintIndex As Integer) As clsFillIn
        If vintIndex < 1 Or vintIndex > mintCount Then Return Nothing
        Return mFillIn(vintIndex)
    End Function

    Friend Function Add(ByVal vFillIn As clsFillIn) As Integer
        mintCount += 1
        ReDim Preserve mFillIn(mintCount)
        mFillIn(mintCount) = vFillIn
        Return mintCount
    End Function

    ''' <summary>Adds a choice and gives its index.</summary>
    Friend Function AddChoice(ByVal vstrText As String) As Integer
        mintNFillChoice += 1
        ReDim Preserve mFillChoice(mintNFillChoice)
        mFillChoice(mintNFillChoice) = New clsFillChoice(vstrText)
        Return mintNFillChoice
    End Function

    Friend Sub Clear()
        mintCount = 0
        mintNFillChoice = 0
        ReDim mFillIn(0)
        ReDim mFillChoice(0)
    End Sub

    ''' <summary>The index (1-based) of a fill-in, 0 if it is not one of these.</summary>
    Friend Function IndexOf(ByVal vFillIn As clsFillIn) As Integer
        If vFillIn Is Nothing Then Return 0
        For i As Integer = 1 To mintCount
            If mFillIn(i) Is vFillIn Then Return i
        Next
        Return 0
    End Function

    ''' <summary>The fill-in after vFillIn, wrapping to the first; the first for Nothing.</summary>
    Friend Function NextFillIn(ByVal vFillIn As clsFillIn) As clsFillIn
        If mintCount = 0 Then Return Nothing
        Return mFillIn(IndexOf(vFillIn) Mod mintCount + 1)
    End Function

    Friend Function PreviousFillIn(ByVal vFillIn As clsFillIn) As clsFillIn
        If mintCount = 0 Then Return Nothing
        Dim i As Integer = IndexOf(vFillIn)
        Return mFillIn(If(i <= 1, mintCount, i - 1))
    End Function

    ''' <summary>The next fill-in after vFillIn that is not solved and not only shown; Nothing if none.</summary>
    Friend Function NextUnsolvedFillIn(ByVal vFillIn As clsFillIn) As clsFillIn
        Dim intStart As Integer = IndexOf(vFillIn)
        For k As Integer = 1 To mintCount
            Dim fi As clsFillIn = mFillIn((intStart + k - 1) Mod mintCount + 1)
            If Not fi.mblnSolved And Not fi.IsTypeView Then Return fi
        Next
        Return Nothing
    End Function

    Friend Sub SetSolved(ByVal vblnSolved As Boolean)
        For i As Integer = 1 To mintCount
            mFillIn(i).mblnSolved = vblnSolved
        Next
    End Sub

    Friend Function CountNotSolved() As Integer
        Dim n As Integer = 0
        For i As Integer = 1 To mintCount
            If Not mFillIn(i).mblnSolved And Not mFillIn(i).IsTypeView Then n += 1
        Next
        Return n
    End Function

    Friend Function CountNotFated() As Integer
        Dim n As Integer = 0
        For i As Integer = 1 To mintCount
            If mFillIn(i).mshoFate = 0 And Not mFillIn(i).IsTypeView Then n += 1
        Next
        Return n
    End Function

    ''' <summary>Makes this a deep copy of vFillIns.</summary>
    Friend Sub CopyFrom(ByVal vFillIns As clsFillIns)
        Clear()
        If vFillIns Is Nothing Then Exit Sub
        For i As Integer = 1 To vFillIns.Count
            Dim fi As New clsFillIn
            fi.CopyFrom(vFillIns.mFillIn(i))
            Add(fi)
        Next
        For i As Integer = 1 To vFillIns.mintNFillChoice
            AddChoice(vFillIns.mFillChoice(i).mstrText)
        Next
        mstrTransMxQU = vFillIns.mstrTransMxQU
        mstrTransMxAN = vFillIns.mstrTransMxAN
        mblnTransPreserved = vFillIns.mblnTransPreserved
    End Sub

    ''' <summary>Keeps the translation matrices of a translation task with the fill-ins.</summary>
    Friend Sub PreserveHalfMxVT3(ByVal vblnTransTask As Boolean, ByRef rstrTransMxQU As String, ByRef rstrTransMxAN As String)
        mblnTransPreserved = vblnTransTask
        If vblnTransTask Then
            mstrTransMxQU = rstrTransMxQU
            mstrTransMxAN = rstrTransMxAN
        End If
    End Sub

    ''' <summary>Gives back the matrices kept by PreserveHalfMxVT3.</summary>
    Friend Sub RestoreHalfMxVT3(ByVal vblnTransTask As Boolean, ByRef rstrTransMxQU As String, ByRef rstrTransMxAN As String)
        If vblnTransTask And mblnTransPreserved Then
            rstrTransMxQU = mstrTransMxQU
            rstrTransMxAN = mstrTransMxAN
        End If
    End Sub

    ''' <summary>
    ''' The right answers as a pack: the count, NullChar, then for each fill-in its solution and a
    ''' NullChar.
    ''' </summary>
    Friend Function FillRightPack() As String
        Dim sb As New System.Text.StringBuilder(mintCount.ToString() & ControlChars.NullChar)
        For i As Integer = 1 To mintCount
            sb.Append(FillRightPack(i))
        Next
        Return sb.ToString()
    End Function

    ''' <summary>The part of fill-in vintIndex in a pack.</summary>
    Friend Function FillRightPack(ByVal vintIndex As Integer) As String
        Return mFillIn(vintIndex).mstrSolve & ControlChars.NullChar
    End Function

    ''' <summary>The part of a pack that puts a (wrong) choice into a fill-in.</summary>
    Friend Shared Function FillWrongPack(ByVal vChoice As clsFillChoice) As String
        Return vChoice.mstrText & ControlChars.NullChar
    End Function

    ''' <summary>
    ''' Makes the fill-ins of a pack (see FillRightPack): each shows its part as solution. Compose
    ''' with CreateFillIns keeps them.
    ''' </summary>
    Friend Sub FromFillRightPack(ByVal vintLang As Integer, ByVal vstrPack As String)
        Clear()
        If String.IsNullOrEmpty(vstrPack) Then Exit Sub
        Dim strParts() As String = vstrPack.Split(ControlChars.NullChar)
        Dim intN As Integer = CInt(Val(strParts(0)))
        For i As Integer = 1 To Math.Min(intN, strParts.Length - 1)
            Dim fi As New clsFillIn
            fi.mintLang = vintLang
            fi.mstrSolve = strParts(i)
            fi.mstrCurrent = strParts(i)
            Add(fi)
        Next
    End Sub

End Class
