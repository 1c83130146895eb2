''' <summary>
''' The media references of a line (clsVLin): one clsVMedType per media type (index = genuMT),
''' each with its elements. In the stored text they are the [med]...[/med] block of the line.
''' </summary>
Friend Class clsVMeds

    ''' <summary>
    ''' The highest media type index. mType has mintMAX_TYPE + 1 slots, and each slot's index is
    ''' cast to its genuMT.
    ''' </summary>
    Friend Const mintMAX_TYPE As Integer = 4

    Friend mType(mintMAX_TYPE) As clsVMedType
    Private ReadOnly mParentLin As clsVLin

    Friend Sub New(ByVal vParentLin As clsVLin)
        mParentLin = vParentLin
        ' Every slot is filled here, so the loops below use mType(i) without a Nothing check.
        For i As Integer = 0 To mintMAX_TYPE
            mType(i) = New clsVMedType(Me, CType(i, genuMT))
        Next
    End Sub

    Friend ReadOnly Property ParentLin() As clsVLin
        Get
            Return mParentLin
        End Get
    End Property

    Friend ReadOnly Property Count() As Integer
        Get
            Dim intN As Integer = 0
            For i As Integer = 0 To mintMAX_TYPE
                ' The sum over all types. ToVocFormat and clsVLin.IsEmpty use it to tell whether
                ' the line has any media.
                intN += mType(i).mintNElem
            Next
            Return intN
        End Get
    End Property

    ''' <summary>True when the line refers to an audio file.</summary>
    Friend ReadOnly Property HasAud() As Boolean
        Get
            Return mType(CInt(genuMT.Aud)).mintNElem > 0
        End Get
    End Property

    ''' <summary>Names these media by the index of their line.</summary>
    Friend ReadOnly Property Signature() As clsVMedsSignature
        Get
            ' A media set without a parent line gives -1, which clsVMedsSignature.IsEmpty reports
            ' as empty.
            Return New clsVMedsSignature(If(mParentLin Is Nothing, -1, mParentLin.mintIndexInEntry))
        End Get
    End Property

    Friend Sub Clear()
        For i As Integer = 0 To mintMAX_TYPE
            mType(i).Clear()
        Next
    End Sub

    Friend Shared Function OpenTag(ByVal vintType As Integer) As String
        Dim strTag As String = ""
        Try
            ' An index missing from gstrSfMed, or an empty entry there, falls back to a numbered
            ' tag such as [m.2].
            strTag = gstrSfMed(vintType)
        Catch exc As Exception
            strTag = ""
        End Try
        If String.IsNullOrEmpty(strTag) Then strTag = "[m." & vintType & "]"
        Return strTag
    End Function

    Friend Shared Function CloseTag(ByVal vintType As Integer) As String
        Dim strTag As String = ""
        Try
            strTag = gstrSfMedE(vintType)
        Catch exc As Exception
            strTag = ""
        End Try
        If String.IsNullOrEmpty(strTag) Then strTag = "[/m." & vintType & "]"
        Return strTag
    End Function

    ''' <summary>Reads the content of the [med] block(s) of a line.</summary>
    Friend Sub FromVocFormat(ByVal vstrContent As String)
        Dim intPos As Integer = 1
        Do While intPos <= Len(vstrContent)
            Dim blnFound As Boolean = False
            For i As Integer = 0 To mintMAX_TYPE
                Dim strOpen As String = OpenTag(i)
                ' At each position, every type's opening tag is tried with an ordinal,
                ' case-sensitive compare. Text that matches no tag is skipped one character at a
                ' time. Example: with tags [m.0] and [/m.0], "[m.0] a.wav [/m.0]" adds "a.wav" to
                ' type 0.
                If String.CompareOrdinal(vstrContent, intPos - 1, strOpen, 0, strOpen.Length) = 0 Then
                    Dim strClose As String = CloseTag(i)
                    Dim intClose As Integer = InStr(intPos + Len(strOpen), vstrContent, strClose)
                    ' A missing close tag makes the rest of the content the element.
                    If intClose = 0 Then intClose = Len(vstrContent) + 1
                    Dim strElem As String = Mid(vstrContent, intPos + Len(strOpen), intClose - intPos - Len(strOpen))
                    ' Elements are trimmed and blank ones are dropped, so no empty reference is
                    ' kept.
                    If strElem.Trim() <> "" Then mType(i).AddElem(strElem.Trim())
                    intPos = intClose + Len(strClose)
                    blnFound = True
                    Exit For
                End If
            Next
            If Not blnFound Then intPos += 1
        Loop
    End Sub

    ''' <summary>The [med] block of the line, or "" without media.</summary>
    Friend Function ToVocFormat() As String
        ' Elements are written grouped by type in index order, not in the order they were read.
        ' Each one is wrapped in its type's own tags.
        If Count = 0 Then Return ""
        Dim sb As New System.Text.StringBuilder("[med]")
        For i As Integer = 0 To mintMAX_TYPE
            For j As Integer = 0 To mType(i).mintNElem - 1
                sb.Append(OpenTag(i) & mType(i).mElem(j).mstrText & CloseTag(i))
            Next
        Next
        sb.Append("[/med]")
        Return sb.ToString()
    End Function

End Class
