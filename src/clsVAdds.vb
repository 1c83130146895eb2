''' <summary>
''' The additions of a line (clsVLin): one clsVAddType per kind, each with its elements. In the
''' stored text they are the [add]...[/add] block of the line (see clsVEntry).
''' </summary>
Friend Class clsVAdds

    Friend Enum menuType
        Giv = 0      ' text given in the gap
        Rig = 1      ' other right answers ("= ...")
        Wro = 2      ' wrong answers ("nicht: ...")
        Inf = 3      ' information
        Puz = 4      ' text for puzzles
        MedRef = 5   ' reference to the media of another entry
    End Enum

    Friend Const mintMAX_TYPE As Integer = 5

    Friend mType(mintMAX_TYPE) As clsVAddType
    Private ReadOnly mParentLin As clsVLin

    Friend Sub New(ByVal vParentLin As clsVLin)
        mParentLin = vParentLin
        For i As Integer = 0 To mintMAX_TYPE
            mType(i) = New clsVAddType(Me, CType(i, menuType))
        Next
    End Sub

    Friend ReadOnly Property ParentLin() As clsVLin
        Get
            Return mParentLin
        End Get
    End Property

    ''' <summary>Number of elements of all kinds.</summary>
    Friend ReadOnly Property Count() As Integer
        Get
            Dim intN As Integer = 0
            For i As Integer = 0 To mintMAX_TYPE
                intN += mType(i).mintNElem
            Next
            Return intN
        End Get
    End Property

    Friend Sub Clear()
        For i As Integer = 0 To mintMAX_TYPE
            mType(i).Clear()
        Next
    End Sub

    ''' <summary>The genuAT of a kind of the same name, or genuAT.None.</summary>
    Friend Shared Function ATOfType(ByVal veintType As menuType) As genuAT
        Try
            Return CType([Enum].Parse(GetType(genuAT), veintType.ToString()), genuAT)
        Catch exc As Exception
            Return genuAT.None
        End Try
    End Function

    ''' <summary>The tag that opens an element of this kind (gstrSfAdd of its genuAT).</summary>
    Friend Shared Function OpenTag(ByVal veintType As menuType) As String
        Dim strTag As String = ""
        Dim eintAT As genuAT = ATOfType(veintType)
        If eintAT <> genuAT.None Then
            Try
                strTag = gstrSfAdd(eintAT)
            Catch exc As Exception
                strTag = ""
            End Try
        End If
        ' Kinds without a genuAT tag have their own.
        If String.IsNullOrEmpty(strTag) Then strTag = "[a." & veintType.ToString().ToLower() & "]"
        Return strTag
    End Function

    Friend Shared Function CloseTag(ByVal veintType As menuType) As String
        Dim strTag As String = ""
        Dim eintAT As genuAT = ATOfType(veintType)
        If eintAT <> genuAT.None Then
            Try
                strTag = gstrSfAddE(eintAT)
            Catch exc As Exception
                strTag = ""
            End Try
        End If
        If String.IsNullOrEmpty(strTag) Then strTag = "[/a." & veintType.ToString().ToLower() & "]"
        Return strTag
    End Function

    ''' <summary>Reads the content of the [add] block(s) of a line.</summary>
    Friend Sub FromVocFormat(ByVal vstrContent As String)
        Dim intPos As Integer = 1
        Dim sbLoose As New System.Text.StringBuilder
        Do While intPos <= Len(vstrContent)
            Dim blnFound As Boolean = False
            For i As Integer = 0 To mintMAX_TYPE
                Dim strOpen As String = OpenTag(CType(i, menuType))
                If String.CompareOrdinal(vstrContent, intPos - 1, strOpen, 0, strOpen.Length) = 0 Then
                    Dim strClose As String = CloseTag(CType(i, menuType))
                    Dim intClose As Integer = InStr(intPos + Len(strOpen), vstrContent, strClose)
                    If intClose = 0 Then intClose = Len(vstrContent) + 1
                    FlushLoose(sbLoose)
                    Dim strElem As String = Mid(vstrContent, intPos + Len(strOpen), intClose - intPos - Len(strOpen))
                    Dim strSep As String = ""
                    If strElem.StartsWith("[sep]") Then
                        Dim intSepEnd As Integer = InStr(strElem, "[/sep]")
                        If intSepEnd > 0 Then
                            strSep = Mid(strElem, Len("[sep]") + 1, intSepEnd - Len("[sep]") - 1)
                            strElem = Mid(strElem, intSepEnd + Len("[/sep]"))
                        End If
                    End If
                    mType(i).AddElem(strElem, strSep)
                    intPos = intClose + Len(strClose)
                    blnFound = True
                    Exit For
                End If
            Next
            If Not blnFound Then
                sbLoose.Append(Mid(vstrContent, intPos, 1))
                intPos += 1
            End If
        Loop
        FlushLoose(sbLoose)
    End Sub

    ' Text of the block outside any element counts as information.
    Private Sub FlushLoose(ByVal sbLoose As System.Text.StringBuilder)
        If sbLoose.ToString().Trim() <> "" Then mType(menuType.Inf).AddElem(sbLoose.ToString().Trim(), "")
        sbLoose.Length = 0
    End Sub

    ''' <summary>The [add] block of the line, or "" without additions.</summary>
    Friend Function ToVocFormat() As String
        If Count = 0 Then Return ""
        Dim sb As New System.Text.StringBuilder("[add]")
        For i As Integer = 0 To mintMAX_TYPE
            For j As Integer = 0 To mType(i).mintNElem - 1
                With mType(i).mElem(j)
                    sb.Append(OpenTag(CType(i, menuType)))
                    If .mstrSep <> "" Then sb.Append("[sep]" & .mstrSep & "[/sep]")
                    sb.Append(.mstrText)
                    sb.Append(CloseTag(CType(i, menuType)))
                End With
            Next
        Next
        sb.Append("[/add]")
        Return sb.ToString()
    End Function

End Class
