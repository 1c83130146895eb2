''' <summary>
''' What clsVP.Compose shows of an entry and how: the lines (mLinMain), the additions and media of
''' word and sentence lines, the matrices of a training (see clsVEntry), the gaps and the media.
''' </summary>
Friend Class clsVPComposeFormat

    Friend mLinMain As New clsVPComposeLin
    Friend mLinAddOfWrd As New clsVPComposeLin
    Friend mLinAddOfPhr As New clsVPComposeLin
    Friend mLinAddOfGap As New clsVPComposeLin
    Friend mLinMediaOfWrd As New clsVPComposeLin
    Friend mLinMediaOfPhr As New clsVPComposeLin

    ' Matrices of a training.
    Friend mblnUseMx As Boolean
    Friend mstrVocMx As String = ""
    Friend mstrSentMx As String = ""

    ' Gaps.
    Friend mblnGapsActive As Boolean          ' gaps are shown as gaps (else as their text)
    Friend mblnGapShow As Boolean = True
    Friend meintGapCont As clsVP.menuGapCont = clsVP.menuGapCont.Solution
    Friend meintGapStyle As clsVP.menuGapStyle = clsVP.menuGapStyle.Block
    Friend mstrGapBegin As String = ""
    Friend mstrGapEnd As String = ""

    ' Media and sort parts.
    Friend mblnMedShow As Boolean = True
    Friend mblnMedLarge As Boolean
    Friend meintMedStyle As clsVP.menuMedStyle = clsVP.menuMedStyle.SmallSymbol
    Friend meintIPAStyle As clsVP.menuIPAStyle = clsVP.menuIPAStyle.Text
    Friend mblnMedSort As Boolean
    Friend meintSortStyle As clsVP.menuSortStyle = clsVP.menuSortStyle.Delete
    Friend mstrMedPath As String = ""

    Private Const mstrEXISTING_SEP As String = ChrW(7)

    ''' <summary>Stands in the texts of a format for the element's own separator.</summary>
    Friend Shared Function ExistingSep() As String
        Return mstrEXISTING_SEP
    End Function

    Friend Sub Clear()
        mLinMain.Clear()
        mLinAddOfWrd.Clear()
        mLinAddOfPhr.Clear()
        mLinAddOfGap.Clear()
        mLinMediaOfWrd.Clear()
        mLinMediaOfPhr.Clear()
        mblnUseMx = False
        mstrVocMx = ""
        mstrSentMx = ""
        mblnGapsActive = False
        mblnGapShow = True
        meintGapCont = clsVP.menuGapCont.Solution
        meintGapStyle = clsVP.menuGapStyle.Block
        mstrGapBegin = ""
        mstrGapEnd = ""
        mblnMedShow = True
        mblnMedLarge = False
        meintMedStyle = clsVP.menuMedStyle.SmallSymbol
        meintIPAStyle = clsVP.menuIPAStyle.Text
        mblnMedSort = False
        meintSortStyle = clsVP.menuSortStyle.Delete
        mstrMedPath = ""
    End Sub

    ' All lines of both blocks, each with its own separator.
    Private Sub SetLinMainAll()
        mLinMain.SetValues(False, "", "", "")
        mLinMain.AddType(False, False, True, ExistingSep, ExistingSep, "", 1, Integer.MaxValue)
        mLinMain.AddType(True, False, True, ExistingSep, ExistingSep, "", 1, Integer.MaxValue)
    End Sub

    ''' <summary>All lines, shown or hidden by the matrices of a training.</summary>
    Friend Sub SetLinMainForTrain(ByVal vVEntry As clsVEntry, ByVal vstrVocMx As String, ByVal vstrSentMx As String)
        SetLinMainAll()
        mblnUseMx = True
        mstrVocMx = If(vstrVocMx, "")
        mstrSentMx = If(vstrSentMx, "")
    End Sub

    Friend Sub SetLinMainForEdit()
        SetLinMainAll()
        mblnUseMx = False
    End Sub

    ' The additions in brackets, the info ones as a symbol until shown (vblnInfAsSymbol).
    Private Sub SetLinAdd(ByVal vblnRig As Boolean, ByVal vblnWro As Boolean, ByVal vblnInf As Boolean, ByVal vblnPuz As Boolean, ByVal vblnInfAsSymbol As Boolean)
        mLinAddOfWrd.SetValues(False, " (", "; ", ")")
        mLinAddOfWrd.AddType(genuAT.Rig, False, vblnRig, "= ", ExistingSep, "", 1, Integer.MaxValue)
        mLinAddOfWrd.AddType(genuAT.Wro, False, vblnWro, Ty("nicht:§03472§") & " ", ExistingSep, "", 1, Integer.MaxValue)
        mLinAddOfWrd.AddAddType(clsVAdds.menuType.Inf, vblnInfAsSymbol, vblnInf, "", ExistingSep, "", 1, Integer.MaxValue)
        mLinAddOfWrd.AddAddType(clsVAdds.menuType.Puz, False, vblnPuz, "", ExistingSep, "", 1, Integer.MaxValue)
        mLinAddOfPhr.CopyFrom(mLinAddOfWrd)
        mLinAddOfGap.CopyFrom(mLinAddOfWrd)
    End Sub

    Friend Sub SetLinAddForTrain()
        SetLinAdd(True, True, True, False, True)
    End Sub

    Friend Sub SetLinAddForEdit(ByVal vblnRig As Boolean, ByVal vblnWro As Boolean, ByVal vblnInf As Boolean, ByVal vblnPuz As Boolean)
        SetLinAdd(vblnRig, vblnWro, vblnInf, vblnPuz, False)
    End Sub

    ' Audio, picture, video and text files as symbols, phonetics as text.
    Private Sub SetLinMedia(ByVal vblnAud As Boolean, ByVal vblnOther As Boolean, ByVal vblnIPA As Boolean, ByVal vblnHAPI As Boolean)
        mLinMediaOfWrd.SetValues(True, " ", " ", "")
        mLinMediaOfWrd.AddType(genuMTView.PhoIPA, False, vblnIPA, "[", "; ", "]", False, 1, Integer.MaxValue)
        mLinMediaOfWrd.AddType(genuMTView.PhoHAPI, False, vblnHAPI, "[", "; ", "]", False, 1, Integer.MaxValue)
        mLinMediaOfWrd.AddType(genuMTView.Aud, True, vblnAud, "", " ", "", False, 1, Integer.MaxValue)
        mLinMediaOfWrd.AddType(genuMTView.Pic, True, vblnOther, "", " ", "", False, 1, Integer.MaxValue)
        mLinMediaOfWrd.AddType(genuMTView.Vid, True, vblnOther, "", " ", "", False, 1, Integer.MaxValue)
        mLinMediaOfWrd.AddType(genuMTView.Txt, True, vblnOther, "", " ", "", False, 1, Integer.MaxValue)
        mLinMediaOfPhr.CopyFrom(mLinMediaOfWrd)
    End Sub

    ''' <summary>Media of a training: the audio symbol only with vblnShowAudSymbol.</summary>
    Friend Sub SetLinMediaForTrain(ByVal vblnHapi As Boolean, ByVal vblnIPA As Boolean, ByVal vblnShowAudSymbol As Boolean)
        SetLinMedia(vblnShowAudSymbol, True, vblnIPA, vblnHapi)
    End Sub

    Friend Sub SetLinMediaForEdit(ByVal vblnMed As Boolean, ByVal vblnIPA As Boolean)
        SetLinMedia(vblnMed, vblnMed, vblnIPA, False)
    End Sub

    ''' <summary>
    ''' How media and sort parts are shown: media at all (vblnShow), large symbols, as symbols or
    ''' file names (veintMedStyle, vstrPath before the name for PathFile), and the sort parts.
    ''' </summary>
    Friend Sub SetMedStyle(ByVal vblnShow As Boolean, ByVal vblnLarge As Boolean, ByVal veintMedStyle As clsVP.menuMedStyle, _
                           ByVal veintIPAStyle As clsVP.menuIPAStyle, ByVal vblnSort As Boolean, ByVal veintSortStyle As clsVP.menuSortStyle, _
                           ByVal vstrPath As String)
        mblnMedShow = vblnShow
        mblnMedLarge = vblnLarge Or veintMedStyle = clsVP.menuMedStyle.LargeSymbol
        meintMedStyle = veintMedStyle
        meintIPAStyle = veintIPAStyle
        mblnMedSort = vblnSort
        meintSortStyle = veintSortStyle
        mstrMedPath = If(vstrPath, "")
    End Sub

    ''' <summary>
    ''' How gaps are shown: as gaps at all (vblnActive, else as plain text), their text at all
    ''' (vblnShow), which text (veintCont), the mark (veintStyle) and texts before and after.
    ''' </summary>
    Friend Sub SetGapStyle(ByVal vblnActive As Boolean, ByVal vblnShow As Boolean, ByVal veintCont As clsVP.menuGapCont, _
                           ByVal veintStyle As clsVP.menuGapStyle, ByVal vstrBegin As String, ByVal vstrEnd As String)
        mblnGapsActive = vblnActive
        mblnGapShow = vblnShow
        meintGapCont = veintCont
        meintGapStyle = veintStyle
        mstrGapBegin = If(vstrBegin, "")
        mstrGapEnd = If(vstrEnd, "")
    End Sub

End Class
