''' <summary>
''' Holds one vocabulary item's learning and tutorial-box state and moves it between memory and two
''' binary layouts. LoadVT2 unpacks a fixed 12-byte legacy record. SaveVT3 and LoadVT3 write and
''' read the fields one by one in the same order, so the two must change together. Clear and
''' ClearTrainResults reset either every field or only the learning statistics, using the box
''' constants from clsResults.
''' </summary>
Friend Class clsResult
    Friend mbytFilter As Byte
    Friend mbytBook As Byte
    Friend mintSort As Integer
    Friend msngFirstLearned As Single
    Friend msngLastLearned As Single
    Friend mbytValue As Byte
    Friend mshoUnits As Short
    Friend mbytWeightAvg As Byte

    Friend mbytTutBox As Byte
    Friend mintTutPos As Integer
    Friend msngTutNextDate As Single

    Friend Sub CopyFrom(ByVal vSource As clsResult)
        mbytFilter = vSource.mbytFilter
        mbytBook = vSource.mbytBook
        mintSort = vSource.mintSort
        msngFirstLearned = vSource.msngFirstLearned
        msngLastLearned = vSource.msngLastLearned
        mbytValue = vSource.mbytValue
        mshoUnits = vSource.mshoUnits
        mbytWeightAvg = vSource.mbytWeightAvg

        mbytTutBox = vSource.mbytTutBox
        mintTutPos = vSource.mintTutPos
        msngTutNextDate = vSource.msngTutNextDate
    End Sub

    ''' <summary>
    ''' The flag picks the tutorial placement of a blank record: True puts it in the NEW box (255,
    ''' position -1) and False puts it outside the box (254, position 0).
    ''' </summary>
    Friend Sub Clear(ByVal vblnTutPosNew As Boolean)
        mbytFilter = 0
        mbytBook = 0
        mintSort = 0
        msngFirstLearned = 0
        msngLastLearned = 0
        mbytValue = 0
        mshoUnits = 0
        mbytWeightAvg = 0

        If vblnTutPosNew Then
            mbytTutBox = clsResults.mbytTUT_BOX_NEW
            mintTutPos = clsResults.mintTUT_POS_NEW
            msngTutNextDate = clsResults.msngTUT_NEXT_DATE_NEW
        Else
            mbytTutBox = clsResults.mbytTUT_BOX_OUT
            mintTutPos = clsResults.mintTUT_POS_OUT
            msngTutNextDate = clsResults.msngTUT_NEXT_DATE_OUT
        End If
    End Sub

    ''' <summary>
    ''' Resets only the learning statistics; filter, book, sort and all three tutorial fields are
    ''' kept.
    ''' </summary>
    Friend Sub ClearTrainResults()
        msngFirstLearned = 0
        msngLastLearned = 0
        mbytValue = 0
        mshoUnits = 0
        mbytWeightAvg = 0
    End Sub

    Friend Sub LoadVT2( _
          ByVal brd As System.IO.BinaryReader, _
          ByVal vintSort As Integer _
          )

        Dim bytData() As Byte
        Dim bytTutBox As Byte
        Dim lngTutPos As Long
        Dim s2 As Integer, s3 As Integer

        ' Byte 0 holds the filter in bit 0 and the book flag in bit 1, and bytes 1 to 3 hold
        ' value, units and weight average. Bytes 4 to 7 and 8 to 11 are two little-endian
        ' integers, built from the top byte (passed through MinMaxInt with bounds 0 and 127)
        ' downwards.
        bytData = brd.ReadBytes(12)

        s2 = MinMaxInt(bytData(7), 0, 127)
        s2 = s2 * 256 + bytData(6)
        s2 = s2 * 256 + bytData(5)
        s2 = s2 * 256 + bytData(4)

        s3 = MinMaxInt(bytData(11), 0, 127)
        s3 = s3 * 256 + bytData(10)
        s3 = s3 * 256 + bytData(9)
        s3 = s3 * 256 + bytData(8)

        ' The second integer carries box and position together. The all-ones value (top byte 127,
        ' others 255) marks NEW and zero marks OUT. Otherwise the box is the value divided by
        ' 100000000 and the position is the remainder, so 312345678 gives box 3, position
        ' 12345678.
        If s3 = Int32.MaxValue Then
            lngTutPos = clsResults.mintTUT_POS_NEW
            bytTutBox = clsResults.mbytTUT_BOX_NEW
        ElseIf s3 = 0 Then
            lngTutPos = clsResults.mintTUT_POS_OUT
            bytTutBox = clsResults.mbytTUT_BOX_OUT
        Else
            lngTutPos = s3 Mod 100000000
            bytTutBox = CByte(Int(s3 / 100000000))
        End If

        mbytFilter = bytData(0) And 1
        mbytBook = (bytData(0) And 2) \ 2
        mintSort = vintSort
        ' The stored integer is divided by 8640, so 86400 becomes 10.0. The record holds one date,
        ' so the first-learned date gets the same value.
        msngLastLearned = s2 / 8640
        msngFirstLearned = msngLastLearned
        mbytValue = bytData(1)
        mshoUnits = bytData(2)
        mbytWeightAvg = bytData(3)
        mbytTutBox = bytTutBox
        mintTutPos = lngTutPos
        msngTutNextDate = 0

    End Sub
    Friend Sub SaveVT3( _
          ByVal bwr As System.IO.BinaryWriter _
          )
        bwr.Write(mbytFilter)
        bwr.Write(mbytBook)
        bwr.Write(mintSort)
        bwr.Write(msngFirstLearned)
        bwr.Write(msngLastLearned)
        bwr.Write(mbytValue)
        bwr.Write(mshoUnits)
        bwr.Write(mbytWeightAvg)

        bwr.Write(mbytTutBox)
        bwr.Write(mintTutPos)
        bwr.Write(msngTutNextDate)

    End Sub
    Friend Sub LoadVT3( _
        ByVal brd As System.IO.BinaryReader, _
        ByVal vintFileVersion As Integer _
        )


        mbytFilter = brd.ReadByte()
        mbytBook = brd.ReadByte()
        mintSort = brd.ReadInt32()
        msngFirstLearned = brd.ReadSingle()
        msngLastLearned = brd.ReadSingle()
        mbytValue = brd.ReadByte()
        mshoUnits = brd.ReadInt16()
        mbytWeightAvg = brd.ReadByte()

        mbytTutBox = brd.ReadByte()
        mintTutPos = brd.ReadInt32()
        ' Sub-versions below 30011 carry no next date, so nothing more is read and the date is 0.
        If vintFileVersion < 30011 Then
            msngTutNextDate = 0
        Else
            msngTutNextDate = brd.ReadSingle()
        End If

    End Sub
End Class
