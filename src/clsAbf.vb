''' <summary>
''' One query item of a unit (Abf): a vocabulary entry, the part of it that is asked, and its
''' learning state. In training mintBox is the Leitner box (negative = newly taken, NBox+1 =
''' learned); in an exam it holds the percent of fill-ins answered and mintMis the average
''' percent.
''' </summary>
Friend Class clsAbf

    Friend Enum menuCont
        Translation = 0
        FormOrGap = 1
    End Enum

    Friend Enum menuBlock
        Wrd = 0
        Sent = 1
    End Enum

    Friend Enum menuDirec
        Lang1ToLang2 = 0
        Lang2ToLang1 = 1
        Random = 2
    End Enum

    Friend mintVocID As Integer
    Friend mintBox As Integer
    Friend mintMis As Integer
    Friend mintTry As Integer
    ' Time in 1/100 s
    Friend mintTime As Integer

    Friend meintCont As menuCont
    Friend meintBlock As menuBlock
    Friend meintDirec As menuDirec

    ' One char per word line or sentence: "0" hidden, "3" asked, "4" deleted continued gap
    Friend mstrQVocMx As String = ""
    Friend mstrQSentMx As String = ""
    Friend mstrAVocMx As String = ""
    Friend mstrASentMx As String = ""

    ' Exam and view state of the item
    Friend mintShowTillSent(2) As Integer
    Friend mintVsbValue(3) As Integer
    Friend mintActiveFillIn As Integer
    Friend mintNFillIn As Integer

    ' Exam result kept apart from the running values
    Friend mintExamResBox As Integer
    Friend mintExamResMis As Integer
    Friend mintExamResTry As Integer
    Friend mintExamResTime As Integer

    ' Superlearning: length of question and answer in words
    Friend mintSuperLenQ As Integer
    Friend mintSuperLenA As Integer

    ' Memo cards: part (0 question, 1 answer) and picture number
    Friend mshoPart As Short
    Friend mshoWmfNum As Short

    ' Category key used to find answers of the same category
    Friend mstrCatMatch As String = ""

    Friend Sub CopyFrom(ByVal vSource As clsAbf)
        Dim intI As Integer
        mintVocID = vSource.mintVocID
        mintBox = vSource.mintBox
        mintMis = vSource.mintMis
        mintTry = vSource.mintTry
        mintTime = vSource.mintTime
        meintCont = vSource.meintCont
        meintBlock = vSource.meintBlock
        meintDirec = vSource.meintDirec
        mstrQVocMx = vSource.mstrQVocMx
        mstrQSentMx = vSource.mstrQSentMx
        mstrAVocMx = vSource.mstrAVocMx
        mstrASentMx = vSource.mstrASentMx
        For intI = 0 To 2
            mintShowTillSent(intI) = vSource.mintShowTillSent(intI)
        Next intI
        For intI = 0 To 3
            mintVsbValue(intI) = vSource.mintVsbValue(intI)
        Next intI
        mintActiveFillIn = vSource.mintActiveFillIn
        mintNFillIn = vSource.mintNFillIn
        mintExamResBox = vSource.mintExamResBox
        mintExamResMis = vSource.mintExamResMis
        mintExamResTry = vSource.mintExamResTry
        mintExamResTime = vSource.mintExamResTime
        mintSuperLenQ = vSource.mintSuperLenQ
        mintSuperLenA = vSource.mintSuperLenA
        mshoPart = vSource.mshoPart
        mshoWmfNum = vSource.mshoWmfNum
        mstrCatMatch = vSource.mstrCatMatch
    End Sub

    Friend Sub ClearExamResult()
        mintExamResBox = 0
        mintExamResMis = 0
        mintExamResTry = 0
        mintExamResTime = 0
    End Sub

    ''' <summary>
    ''' Field order must match LoadVT3.
    ''' </summary>
    Friend Sub SaveVT3(ByVal bwr As IO.BinaryWriter)
        Dim intI As Integer
        bwr.Write(mintVocID)
        bwr.Write(mintBox)
        bwr.Write(mintMis)
        bwr.Write(mintTry)
        bwr.Write(mintTime)
        bwr.Write(CInt(meintCont))
        bwr.Write(CInt(meintBlock))
        bwr.Write(CInt(meintDirec))
        bwr.Write(mstrQVocMx)
        bwr.Write(mstrQSentMx)
        bwr.Write(mstrAVocMx)
        bwr.Write(mstrASentMx)
        For intI = 0 To 2
            bwr.Write(mintShowTillSent(intI))
        Next intI
        For intI = 0 To 3
            bwr.Write(mintVsbValue(intI))
        Next intI
        bwr.Write(mintActiveFillIn)
        bwr.Write(mintNFillIn)
        bwr.Write(mintExamResBox)
        bwr.Write(mintExamResMis)
        bwr.Write(mintExamResTry)
        bwr.Write(mintExamResTime)
        bwr.Write(mintSuperLenQ)
        bwr.Write(mintSuperLenA)
        bwr.Write(mshoPart)
        bwr.Write(mshoWmfNum)
        bwr.Write(mstrCatMatch)
    End Sub

    Friend Sub LoadVT3(ByVal brd As IO.BinaryReader)
        Dim intI As Integer
        mintVocID = brd.ReadInt32
        mintBox = brd.ReadInt32
        mintMis = brd.ReadInt32
        mintTry = brd.ReadInt32
        mintTime = brd.ReadInt32
        meintCont = CType(brd.ReadInt32, menuCont)
        meintBlock = CType(brd.ReadInt32, menuBlock)
        meintDirec = CType(brd.ReadInt32, menuDirec)
        mstrQVocMx = brd.ReadString
        mstrQSentMx = brd.ReadString
        mstrAVocMx = brd.ReadString
        mstrASentMx = brd.ReadString
        For intI = 0 To 2
            mintShowTillSent(intI) = brd.ReadInt32
        Next intI
        For intI = 0 To 3
            mintVsbValue(intI) = brd.ReadInt32
        Next intI
        mintActiveFillIn = brd.ReadInt32
        mintNFillIn = brd.ReadInt32
        mintExamResBox = brd.ReadInt32
        mintExamResMis = brd.ReadInt32
        mintExamResTry = brd.ReadInt32
        mintExamResTime = brd.ReadInt32
        mintSuperLenQ = brd.ReadInt32
        mintSuperLenA = brd.ReadInt32
        mshoPart = brd.ReadInt16
        mshoWmfNum = brd.ReadInt16
        mstrCatMatch = brd.ReadString
    End Sub

End Class
