''' <summary>
''' The board of the memo game: mintXCards x mintYCards cells, cards 1..mintXYCards in rows, and
''' the number of pairs still on the board.
''' </summary>
Friend Class clsMemoCards

    Friend mintNPairs As Integer
    Friend mintXCards As Integer
    Friend mintYCards As Integer
    Friend mintXYCards As Integer
    Friend mCard() As clsMemoCard = New clsMemoCard() {New clsMemoCard}

    ''' <summary>
    ''' Makes cards 1 to vintN, each new.
    ''' </summary>
    Friend Sub ReDimCard(ByVal vintN As Integer)
        Dim intI As Integer
        ReDim mCard(vintN)
        For intI = 0 To vintN
            mCard(intI) = New clsMemoCard
        Next intI
    End Sub

    ''' <summary>
    ''' The card on the board under a point of the board picture, 0 if none (an empty cell or a
    ''' card taken off the board).
    ''' </summary>
    Friend Function CardOfPos(ByVal vintX As Integer, ByVal vintY As Integer) As Integer
        Dim intI As Integer
        For intI = 1 To mintXYCards
            With mCard(intI)
                If .mintAbfNum > 0 And .meintState <> clsMemoCard.menuState.Invisible Then
                    If vintX >= .mintFLeft And vintX < .mintFLeft + .mintFWidth And vintY >= .mintFTop And vintY < .mintFTop + .mintFHeight Then
                        Return intI
                    End If
                End If
            End With
        Next intI
        Return 0
    End Function

End Class
