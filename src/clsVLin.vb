''' <summary>
''' One line of an entry (clsVEntry): its separator, its text in voc format, its additions and
''' its media.
''' </summary>
Friend Class clsVLin

    ''' <summary>
    ''' The kind of a line. TypeOfTag and TagOfType map each value to its opening tag, and IsCounted
    ''' treats only Normal and Form as counted.
    ''' </summary>
    Friend Enum menuType
        Normal = 0
        Form = 1
        Comment = 2
        GeneralComment = 3
    End Enum

    ''' <summary>
    ''' Read and written through Type. ToStringVT3 writes it as the opening tag, so changing it
    ''' changes the tag the line is saved with.
    ''' </summary>
    Friend meintType As menuType
    Friend mstrSep As String = ""      ' voc format of the [sep] part, without the tags
    Friend mstrText As String = ""     ' voc format of the line text, without sep, adds and media
    Friend mVAdds As clsVAdds
    Friend mVMeds As clsVMeds
    ''' <summary>
    ''' Position of the line in mParentEntry.mVLin, 0-based. It is assigned from outside this class
    ''' and must match the line's slot there. NextVLin, PreviousVLin and clsVMeds.Signature all rely
    ''' on it.
    ''' </summary>
    Friend mintIndexInEntry As Integer
    Friend mblnIsPhr As Boolean
    Private ReadOnly mParentEntry As clsVEntry

    Friend Sub New(ByVal vParent As clsVEntry, ByVal veintType As menuType, ByVal vblnPhr As Boolean)
        mParentEntry = vParent
        meintType = veintType
        mblnIsPhr = vblnPhr
        ' Additions and media start empty, with this line as their parent.
        mVAdds = New clsVAdds(Me)
        mVMeds = New clsVMeds(Me)
    End Sub

    Friend Property Type() As menuType
        Get
            Return meintType
        End Get
        Set(ByVal value As menuType)
            meintType = value
        End Set
    End Property

    Friend ReadOnly Property ParentEntry() As clsVEntry
        Get
            Return mParentEntry
        End Get
    End Property

    Friend ReadOnly Property IndexInEntry() As Integer
        Get
            Return mintIndexInEntry
        End Get
    End Property

    Friend ReadOnly Property IsPhr() As Boolean
        Get
            Return mblnIsPhr
        End Get
    End Property

    Friend ReadOnly Property IsWrd() As Boolean
        Get
            Return Not mblnIsPhr
        End Get
    End Property

    ''' <summary>Normal and form lines take a character of the matrices, comments do not.</summary>
    Friend ReadOnly Property IsCounted() As Boolean
        Get
            Return meintType = menuType.Normal Or meintType = menuType.Form
        End Get
    End Property

    Friend Function NextVLin() As clsVLin
        ' Gives Nothing for a line without a parent and for the last line. For example, index 2 of
        ' 3 lines gives 2 + 1 >= 3, so Nothing.
        If mParentEntry Is Nothing OrElse mintIndexInEntry + 1 >= mParentEntry.mintNVLin Then Return Nothing
        Return mParentEntry.mVLin(mintIndexInEntry + 1)
    End Function

    Friend Function PreviousVLin() As clsVLin
        If mParentEntry Is Nothing OrElse mintIndexInEntry <= 0 Then Return Nothing
        Return mParentEntry.mVLin(mintIndexInEntry - 1)
    End Function

    Friend Sub SetNewSepText(ByVal vstrSep As String)
        ' Nothing becomes "", so ToStringVT3 can test for "" without a null check.
        mstrSep = If(vstrSep, "")
    End Sub

    ''' <summary>True when the line holds no visible text, no additions and no media.</summary>
    Friend ReadOnly Property IsEmpty() As Boolean
        Get
            ' Formatting tags are stripped before trimming, so a text of only tags and blanks
            ' counts as empty.
            Return clsRTF.PlainText(mstrText).Trim() = "" And mVAdds.Count = 0 And mVMeds.Count = 0
        End Get
    End Property

    ''' <summary>
    ''' Any unknown tag, plain [lin] included, gives Normal.
    ''' </summary>
    Friend Shared Function TypeOfTag(ByVal vstrTag As String) As menuType
        Select Case vstrTag
            Case "[lin.f]" : Return menuType.Form
            Case "[lin.c]" : Return menuType.Comment
            Case "[lin.g]" : Return menuType.GeneralComment
            Case Else : Return menuType.Normal
        End Select
    End Function

    Friend Shared Function TagOfType(ByVal veintType As menuType) As String
        Select Case veintType
            Case menuType.Form : Return "[lin.f]"
            Case menuType.Comment : Return "[lin.c]"
            Case menuType.GeneralComment : Return "[lin.g]"
            Case Else : Return "[lin]"
        End Select
    End Function

    ''' <summary>Reads the content between [lin] and [/lin].</summary>
    Friend Sub FromVocFormat(ByVal vstrContent As String)
        Dim strRest As String = If(vstrContent, "")
        ' The separator is taken only when the content begins with [sep]. Without [/sep] it stays
        ' empty and the [sep] tag is left in the text.
        mstrSep = ""
        If strRest.StartsWith("[sep]") Then
            Dim intEnd As Integer = InStr(strRest, "[/sep]")
            If intEnd > 0 Then
                ' Example: in "[sep]; [/sep]x", [/sep] is found at 8, so Mid from 6 with length 8
                ' - 5 - 1 = 2 gives "; ", and the rest is "x" from position 14.
                mstrSep = Mid(strRest, Len("[sep]") + 1, intEnd - Len("[sep]") - 1)
                strRest = Mid(strRest, intEnd + Len("[/sep]"))
            End If
        End If
        ' Cleared first, so reading replaces the old additions and media rather than appending to
        ' them.
        mVAdds.Clear()
        mVMeds.Clear()
        ' ExtractBlocks cuts the blocks out of strRest by reference, additions before media. After
        ' both calls only the line text is left for mstrText.
        mVAdds.FromVocFormat(ExtractBlocks(strRest, "[add]", "[/add]"))
        mVMeds.FromVocFormat(ExtractBlocks(strRest, "[med]", "[/med]"))
        mstrText = strRest
    End Sub

    ' Cuts every vstrOpen ... vstrClose block out of rstrText and returns their contents joined.
    Private Shared Function ExtractBlocks(ByRef rstrText As String, ByVal vstrOpen As String, ByVal vstrClose As String) As String
        Dim sb As New System.Text.StringBuilder
        Do
            Dim intOpen As Integer = InStr(rstrText, vstrOpen)
            ' A block without its close tag runs to the end of the text. Example: "a[add]x[/add]b"
            ' returns "x" and leaves "ab".
            If intOpen = 0 Then Exit Do
            Dim intClose As Integer = InStr(intOpen, rstrText, vstrClose)
            If intClose = 0 Then intClose = Len(rstrText) + 1
            sb.Append(Mid(rstrText, intOpen + Len(vstrOpen), intClose - intOpen - Len(vstrOpen)))
            rstrText = Left(rstrText, intOpen - 1) & Mid(rstrText, intClose + Len(vstrClose))
        Loop
        Return sb.ToString()
    End Function

    Friend Function ToStringVT3() As String
        Dim sb As New System.Text.StringBuilder
        ' The order written here (type tag, [sep] only when not empty, text, additions, media,
        ' [/lin]) is what FromVocFormat expects for the content after the opening tag.
        sb.Append(TagOfType(meintType))
        If mstrSep <> "" Then sb.Append("[sep]" & mstrSep & "[/sep]")
        sb.Append(mstrText)
        sb.Append(mVAdds.ToVocFormat())
        sb.Append(mVMeds.ToVocFormat())
        sb.Append("[/lin]")
        Return sb.ToString()
    End Function

End Class
