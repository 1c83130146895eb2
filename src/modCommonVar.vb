Friend Module modCommonVar

    ' ===================== Random =====================

    Private mRandom As New Random

    ''' <summary>A whole number from vintMin to vintMax (both included).</summary>
    Friend Function RndInt(ByVal vintMin As Integer, ByVal vintMax As Integer) As Integer
        If vintMax < vintMin Then Return vintMin
        Return mRandom.Next(vintMin, vintMax + 1)
    End Function

    ''' <summary>A number from vsngMin to below vsngMax.</summary>
    Friend Function RndSng(ByVal vsngMin As Single, ByVal vsngMax As Single) As Single
        Return CSng(vsngMin + mRandom.NextDouble * (vsngMax - vsngMin))
    End Function

    ''' <summary>True with the probability vsngP (0 to 1).</summary>
    Friend Function RndBool(ByVal vsngP As Single) As Boolean
        Return mRandom.NextDouble < vsngP
    End Function

    ''' <summary>A string of vintLen blanks (a fixed length string of old).</summary>
    Friend Sub FixedLenStrInit(ByRef rstr As String, ByVal vintLen As Integer)
        rstr = New String(" "c, vintLen)
    End Sub

End Module
