''' <summary>
''' One part of a compose format (clsVPComposeFormat): which kinds of lines, additions or media
''' are shown and with which texts before, between and after them. The texts may hold
''' clsVPComposeFormat.ExistingSep(), which stands for the element's own separator.
''' </summary>
Friend Class clsVPComposeLin

    ''' <summary>One kind: a block of lines (0 words, 1 sentences), a clsVAdds.menuType or a genuMTView.</summary>
    Friend Class clsType
        Friend mintKey As Integer
        Friend mblnAsSymbol As Boolean
        Friend mblnVisible As Boolean
        Friend mstrBegin As String = ""
        Friend mstrSep As String = ""
        Friend mstrEnd As String = ""
        Friend mblnLarge As Boolean
        Friend mintFrom As Integer = 1
        Friend mintTo As Integer = Integer.MaxValue

        Friend Function Contains(ByVal vintNum As Integer) As Boolean
            Return vintNum >= mintFrom And vintNum <= mintTo
        End Function
    End Class

    Friend mblnAsSymbol As Boolean
    Friend mstrBegin As String = ""
    Friend mstrSep As String = ""
    Friend mstrEnd As String = ""
    Friend mType As New List(Of clsType)

    Friend Sub Clear()
        mblnAsSymbol = False
        mstrBegin = ""
        mstrSep = ""
        mstrEnd = ""
        mType.Clear()
    End Sub

    ''' <summary>The texts around the whole part: before the first kind, between kinds, after the last.</summary>
    Friend Sub SetValues(ByVal vblnAsSymbol As Boolean, ByVal vstrBegin As String, ByVal vstrSep As String, ByVal vstrEnd As String)
        mblnAsSymbol = vblnAsSymbol
        mstrBegin = vstrBegin
        mstrSep = vstrSep
        mstrEnd = vstrEnd
    End Sub

    ''' <summary>Shows the word (vblnPhr False) or sentence lines number vintFrom..vintTo of the block.</summary>
    Friend Sub AddType(ByVal vblnPhr As Boolean, ByVal vblnAsSymbol As Boolean, ByVal vblnVisible As Boolean, ByVal vstrBegin As String, _
                       ByVal vstrSep As String, ByVal vstrEnd As String, ByVal vintFrom As Integer, ByVal vintTo As Integer)
        AddKey(If(vblnPhr, 1, 0), vblnAsSymbol, vblnVisible, vstrBegin, vstrSep, vstrEnd, False, vintFrom, vintTo)
    End Sub

    ''' <summary>Shows the additions of a kind, elements number vintFrom..vintTo.</summary>
    Friend Sub AddType(ByVal veintAT As genuAT, ByVal vblnAsSymbol As Boolean, ByVal vblnVisible As Boolean, ByVal vstrBegin As String, _
                       ByVal vstrSep As String, ByVal vstrEnd As String, ByVal vintFrom As Integer, ByVal vintTo As Integer)
        Try
            Dim eintType As clsVAdds.menuType = CType([Enum].Parse(GetType(clsVAdds.menuType), veintAT.ToString()), clsVAdds.menuType)
            AddKey(CInt(eintType), vblnAsSymbol, vblnVisible, vstrBegin, vstrSep, vstrEnd, False, vintFrom, vintTo)
        Catch exc As ArgumentException
            ' A genuAT without additions of its own shows nothing.
        End Try
    End Sub

    ''' <summary>Shows the additions of a kind that has no genuAT.</summary>
    Friend Sub AddAddType(ByVal veintType As clsVAdds.menuType, ByVal vblnAsSymbol As Boolean, ByVal vblnVisible As Boolean, ByVal vstrBegin As String, _
                          ByVal vstrSep As String, ByVal vstrEnd As String, ByVal vintFrom As Integer, ByVal vintTo As Integer)
        AddKey(CInt(veintType), vblnAsSymbol, vblnVisible, vstrBegin, vstrSep, vstrEnd, False, vintFrom, vintTo)
    End Sub

    ''' <summary>Shows the media of a view type (large symbols with vblnLarge), elements vintFrom..vintTo.</summary>
    Friend Sub AddType(ByVal veintMTView As genuMTView, ByVal vblnAsSymbol As Boolean, ByVal vblnVisible As Boolean, ByVal vstrBegin As String, _
                       ByVal vstrSep As String, ByVal vstrEnd As String, ByVal vblnLarge As Boolean, ByVal vintFrom As Integer, ByVal vintTo As Integer)
        AddKey(CInt(veintMTView), vblnAsSymbol, vblnVisible, vstrBegin, vstrSep, vstrEnd, vblnLarge, vintFrom, vintTo)
    End Sub

    Private Sub AddKey(ByVal vintKey As Integer, ByVal vblnAsSymbol As Boolean, ByVal vblnVisible As Boolean, ByVal vstrBegin As String, _
                       ByVal vstrSep As String, ByVal vstrEnd As String, ByVal vblnLarge As Boolean, ByVal vintFrom As Integer, ByVal vintTo As Integer)
        Dim objType As New clsType
        objType.mintKey = vintKey
        objType.mblnAsSymbol = vblnAsSymbol
        objType.mblnVisible = vblnVisible
        objType.mstrBegin = If(vstrBegin, "")
        objType.mstrSep = If(vstrSep, "")
        objType.mstrEnd = If(vstrEnd, "")
        objType.mblnLarge = vblnLarge
        objType.mintFrom = vintFrom
        objType.mintTo = vintTo
        mType.Add(objType)
    End Sub

    ''' <summary>The first visible kind of key vintKey whose range holds number vintNum, or Nothing.</summary>
    Friend Function TypeOfKey(ByVal vintKey As Integer, ByVal vintNum As Integer) As clsType
        For Each objType As clsType In mType
            If objType.mintKey = vintKey AndAlso objType.mblnVisible AndAlso objType.Contains(vintNum) Then Return objType
        Next
        Return Nothing
    End Function

    Friend Sub CopyFrom(ByVal vLin As clsVPComposeLin)
        SetValues(vLin.mblnAsSymbol, vLin.mstrBegin, vLin.mstrSep, vLin.mstrEnd)
        mType.Clear()
        For Each objType As clsType In vLin.mType
            AddKey(objType.mintKey, objType.mblnAsSymbol, objType.mblnVisible, objType.mstrBegin, objType.mstrSep, objType.mstrEnd, _
                   objType.mblnLarge, objType.mintFrom, objType.mintTo)
        Next
    End Sub

End Class
