''' <summary>
''' The players of a memo game, 0 to the maximum - 1 (player 0 is the user who started it): whose
''' turn it is, their names ("$name" for a guest) and play time (1/100 s), and the pairs and
''' points credited to each when they leave or the game ends.
''' </summary>
Friend Class clsMemoPlayer

    Friend mshoCurPlayer As Short
    Friend mstrPlayerName() As String
    Friend mintTimeSumUser() As Integer
    Friend mintFoundSum() As Integer
    Friend mintPointsSum() As Integer
    Private mshoMaxPlayers As Short

    Friend Sub New(ByVal vshoMaxPlayers As Short)
        Dim intI As Integer
        mshoMaxPlayers = vshoMaxPlayers
        ReDim mstrPlayerName(vshoMaxPlayers - 1)
        ReDim mintTimeSumUser(vshoMaxPlayers - 1)
        ReDim mintFoundSum(vshoMaxPlayers - 1)
        ReDim mintPointsSum(vshoMaxPlayers - 1)
        For intI = 0 To vshoMaxPlayers - 1
            mstrPlayerName(intI) = ""
        Next intI
    End Sub

    Friend Sub AddTimeForCurPlayer(ByVal vintTime As Integer)
        mintTimeSumUser(mshoCurPlayer) = mintTimeSumUser(mshoCurPlayer) + vintTime
    End Sub

    ''' <summary>
    ''' The next slot, after the last one the first again.
    ''' </summary>
    Friend Sub SetNextPlayer()
        mshoCurPlayer = CShort((mshoCurPlayer + 1) Mod mshoMaxPlayers)
    End Sub

    ''' <summary>
    ''' Credits a player with the pairs found and the points of this game.
    ''' </summary>
    Friend Sub GivePoints(ByVal vshoIPlayer As Short, ByVal vintFound As Integer, ByVal vintPoints As Integer, ByVal vUnitOpt As clsUnitOpt)
        mintFoundSum(vshoIPlayer) = mintFoundSum(vshoIPlayer) + vintFound
        mintPointsSum(vshoIPlayer) = mintPointsSum(vshoIPlayer) + vintPoints
    End Sub

End Class
