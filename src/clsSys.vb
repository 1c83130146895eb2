''' <summary>
''' A learning system with Leitner boxes 1..mintNBox; box mintNBox + 1 means learned. For each box
''' it holds where a right and a wrong answer lead and after how many other questions the item
''' comes back (the delays, which adapt to the learner when the option is set).
''' </summary>
Friend Class clsSys

    Friend Const mintNBOX_MAX As Integer = 12

    Friend mstrName As String = ""
    Friend mintNBox As Integer

    Private mintRBoxOf(mintNBOX_MAX + 1) As Integer
    Private mintWBoxOf(mintNBOX_MAX + 1) As Integer
    Private mdblRDelayOf(mintNBOX_MAX + 1) As Double
    Private mdblWDelayOf(mintNBOX_MAX + 1) As Double

    Private Const mdblDELAY_MIN As Double = 1
    Private Const mdblDELAY_MAX As Double = 500

    Friend Sub New()
        Create("", 5)
    End Sub

    ''' <summary>
    ''' A plain system: right moves one box on, wrong one box back; the delay doubles from box to
    ''' box, a wrong item comes back after two questions.
    ''' </summary>
    Friend Sub Create(ByVal vstrName As String, ByVal vintNBox As Integer)
        Dim intBox As Integer
        mstrName = vstrName
        mintNBox = MinMaxInt(vintNBox, 1, mintNBOX_MAX)
        For intBox = 0 To mintNBOX_MAX + 1
            mintRBoxOf(intBox) = MinInt(intBox + 1, mintNBox + 1)
            mintWBoxOf(intBox) = MaxInt(intBox - 1, 1)
            mdblRDelayOf(intBox) = If(intBox >= mintNBox, 0.0, 2 ^ intBox + 1)
            mdblWDelayOf(intBox) = 2
        Next intBox
    End Sub

    Private Function BoxIndex(ByVal vintBox As Integer) As Integer
        Return MinMaxInt(vintBox, 0, mintNBox + 1)
    End Function

    ''' <summary>
    ''' The box a right answer leads to; mintNBox + 1 is learned.
    ''' </summary>
    Friend Function RBox(ByVal vintBox As Integer) As Integer
        Return mintRBoxOf(BoxIndex(vintBox))
    End Function

    ''' <summary>
    ''' The box a wrong answer leads to: back to box 1 when mistakes throw back, else the box of
    ''' the system.
    ''' </summary>
    Friend Function WBox(ByVal vintBox As Integer, ByVal vblnMisThrowBack As Boolean) As Integer
        If vblnMisThrowBack Then Return 1
        Return mintWBoxOf(BoxIndex(vintBox))
    End Function

    ''' <summary>
    ''' Questions until an item answered right in this box comes back.
    ''' </summary>
    Friend Function RDelay(ByVal vintBox As Integer) As Double
        If RBox(vintBox) > mintNBox Then Return 0
        Return mdblRDelayOf(BoxIndex(vintBox))
    End Function

    Friend Function WDelay(ByVal vintBox As Integer, ByVal vblnMisThrowBack As Boolean) As Double
        If WBox(vintBox, vblnMisThrowBack) > mintNBox Then Return 0
        Return mdblWDelayOf(BoxIndex(vintBox))
    End Function

    ''' <summary>
    ''' The delay of an item that comes into this box from below (by a right answer).
    ''' </summary>
    Friend Function PassiveRDelay(ByVal vintBox As Integer) As Double
        If vintBox <= 1 Then Return mdblWDelayOf(1)
        Return mdblRDelayOf(BoxIndex(vintBox - 1))
    End Function

    ''' <summary>
    ''' The delay of an item that comes into this box from above (by a wrong answer).
    ''' </summary>
    Friend Function PassiveWDelay(ByVal vintBox As Integer) As Double
        Return mdblWDelayOf(BoxIndex(MinInt(vintBox + 1, mintNBox)))
    End Function

    ''' <summary>
    ''' True when both a right and a wrong answer in this box mean learned.
    ''' </summary>
    Friend Function BoxRWLearned(ByVal vintBox As Integer) As Boolean
        Return RBox(vintBox) > mintNBox And mintWBoxOf(BoxIndex(vintBox)) > mintNBox
    End Function

    ''' <summary>
    ''' A right answer: the items of this box come back later (delays times the factor).
    ''' </summary>
    Friend Sub MakeMoreDiffiCult(ByVal vintBox As Integer, ByVal vblnMisThrowBack As Boolean, ByVal vdblFactor As Double)
        Dim intBox As Integer = BoxIndex(vintBox)
        If vdblFactor <= 0 Then Exit Sub
        If mdblRDelayOf(intBox) > 0 Then mdblRDelayOf(intBox) = MinMaxDbl(mdblRDelayOf(intBox) * vdblFactor, mdblDELAY_MIN, mdblDELAY_MAX)
    End Sub

    ''' <summary>
    ''' A wrong answer: the items of this box come back sooner (delays divided by the factor).
    ''' </summary>
    Friend Sub MakeLessDiffiCult(ByVal vintBox As Integer, ByVal vblnMisThrowBack As Boolean, ByVal vdblFactor As Double)
        Dim intBox As Integer = BoxIndex(vintBox)
        If vdblFactor <= 0 Then Exit Sub
        If mdblRDelayOf(intBox) > 0 Then mdblRDelayOf(intBox) = MinMaxDbl(mdblRDelayOf(intBox) / vdblFactor, mdblDELAY_MIN, mdblDELAY_MAX)
    End Sub

    Friend Sub CopyFrom(ByVal vSource As clsSys)
        If vSource Is Nothing Then Exit Sub
        mstrName = vSource.mstrName
        mintNBox = vSource.mintNBox
        Array.Copy(vSource.mintRBoxOf, mintRBoxOf, mintRBoxOf.Length)
        Array.Copy(vSource.mintWBoxOf, mintWBoxOf, mintWBoxOf.Length)
        CopyDelay(vSource)
    End Sub

    ''' <summary>
    ''' Takes the adapted delays of a unit's copy of this system.
    ''' </summary>
    Friend Sub CopyDelay(ByVal vSource As clsSys)
        If vSource Is Nothing Then Exit Sub
        Array.Copy(vSource.mdblRDelayOf, mdblRDelayOf, mdblRDelayOf.Length)
        Array.Copy(vSource.mdblWDelayOf, mdblWDelayOf, mdblWDelayOf.Length)
    End Sub

    Friend Sub SaveVT3(ByVal bwr As IO.BinaryWriter)
        Dim intBox As Integer
        bwr.Write(mstrName)
        bwr.Write(mintNBox)
        For intBox = 0 To mintNBOX_MAX + 1
            bwr.Write(mintRBoxOf(intBox))
            bwr.Write(mintWBoxOf(intBox))
            bwr.Write(mdblRDelayOf(intBox))
            bwr.Write(mdblWDelayOf(intBox))
        Next intBox
    End Sub

    Friend Sub LoadVT3(ByVal brd As IO.BinaryReader)
        Dim intBox As Integer
        mstrName = brd.ReadString
        mintNBox = brd.ReadInt32
        For intBox = 0 To mintNBOX_MAX + 1
            mintRBoxOf(intBox) = brd.ReadInt32
            mintWBoxOf(intBox) = brd.ReadInt32
            mdblRDelayOf(intBox) = brd.ReadDouble
            mdblWDelayOf(intBox) = brd.ReadDouble
        Next intBox
    End Sub

End Class
