''' <summary>
''' The question or the answer half of an asked entry: which entry, language and side it shows,
''' its matrices (see clsVEntry) and how far sentences and infos are revealed.
''' </summary>
Friend Class clsHalf

    Friend mintAbfNum As Integer
    Friend mshoLang As Short
    Friend mstrText As String = ""            ' the entry text of its language
    Friend meintBlock As clsAbf.menuBlock
    Friend meintCont As clsAbf.menuCont
    Friend meintCT As genuCT
    Friend mintShowTillSent As Integer = -1   ' sentences shown so far; -1 none
    Friend mstrVocMx As String = ""
    Friend mstrSentMx As String = ""
    Friend mstrTransMx As String = ""
    Friend mstrInfoMx As String = ""
    Friend mstrFillInPack As String = ""
    Friend mstrSumStr As String = ""
    Friend mintVsbValue As Integer
    Friend mstrVMedsSignatureSum As String = ""

    Friend Sub Clear()
        mintAbfNum = 0
        mshoLang = 0
        mstrText = ""
        meintBlock = clsAbf.menuBlock.Wrd
        meintCont = clsAbf.menuCont.Translation
        meintCT = genuCT.Irrelevant
        mintShowTillSent = -1
        mstrVocMx = ""
        mstrSentMx = ""
        mstrTransMx = ""
        mstrInfoMx = ""
        mstrFillInPack = ""
        mstrSumStr = ""
        mintVsbValue = 0
        mstrVMedsSignatureSum = ""
    End Sub

    Friend Sub CopyFrom(ByVal vHalf As clsHalf)
        mintAbfNum = vHalf.mintAbfNum
        mshoLang = vHalf.mshoLang
        mstrText = vHalf.mstrText
        meintBlock = vHalf.meintBlock
        meintCont = vHalf.meintCont
        meintCT = vHalf.meintCT
        mintShowTillSent = vHalf.mintShowTillSent
        mstrVocMx = vHalf.mstrVocMx
        mstrSentMx = vHalf.mstrSentMx
        mstrTransMx = vHalf.mstrTransMx
        mstrInfoMx = vHalf.mstrInfoMx
        mstrFillInPack = vHalf.mstrFillInPack
        mstrSumStr = vHalf.mstrSumStr
        mintVsbValue = vHalf.mintVsbValue
        mstrVMedsSignatureSum = vHalf.mstrVMedsSignatureSum
    End Sub

    ''' <summary>
    ''' Reveals the next sentence: mintShowTillSent moves to the next sentence that the sentence
    ''' matrix does not hide; the second button of a pair (odd vintPanelIndex) reveals all.
    ''' </summary>
    Friend Sub AddSentInMx(ByVal vintPanelIndex As Integer)
        Dim intFrom As Integer = Math.Max(mintShowTillSent, 0) + 1
        For intPos As Integer = intFrom To Len(mstrSentMx)
            If Mid(mstrSentMx, intPos, 1) <> "0" Then
                mintShowTillSent = intPos
                If vintPanelIndex Mod 2 = 0 Then Exit Sub
            End If
        Next
    End Sub

    ''' <summary>The answer half of a gap task shows its gaps filled: gap tags are dropped, their solutions stay.</summary>
    Friend Sub GapContent()
        Dim strText As String = mstrText.Replace("[/gap]", "")
        Dim intGap As Integer = InStr(strText, "[gap")
        Do While intGap > 0
            Dim intEnd As Integer = InStr(intGap, strText, "]")
            If intEnd = 0 Then Exit Do
            strText = Left(strText, intGap - 1) & Mid(strText, intEnd + 1)
            intGap = InStr(strText, "[gap")
        Loop
        mstrText = strText
    End Sub

End Class
