''' <summary>
''' The queue of items still to ask in a unit, 1-based. Each element is an index into gAbfs; 0 is
''' a gap that holds a later item at its distance, -1 marks an item already taken for the
''' current screen. The leading element is the item asked now.
''' </summary>
Friend Class clsToAsk

    Private mlstEntry As New List(Of Integer)

    Friend Sub Clear()
        mlstEntry.Clear()
    End Sub

    ''' <summary>
    ''' Number of elements, gaps included.
    ''' </summary>
    Friend ReadOnly Property Count() As Integer
        Get
            Return mlstEntry.Count
        End Get
    End Property

    Friend Function CountWithoutGaps() As Integer
        Dim intN As Integer = 0
        For Each intEntry As Integer In mlstEntry
            If intEntry > 0 Then intN += 1
        Next intEntry
        Return intN
    End Function

    ''' <summary>
    ''' True when no item is left, gaps aside.
    ''' </summary>
    Friend ReadOnly Property IsEmpty() As Boolean
        Get
            Return CountWithoutGaps() = 0
        End Get
    End Property

    Default Friend Property Item(ByVal vintIndex As Integer) As Integer
        Get
            If vintIndex < 1 Or vintIndex > mlstEntry.Count Then Return 0
            Return mlstEntry(vintIndex - 1)
        End Get
        Set(ByVal value As Integer)
            Do While mlstEntry.Count < vintIndex
                mlstEntry.Add(0)
            Loop
            mlstEntry(vintIndex - 1) = value
        End Set
    End Property

    Friend ReadOnly Property HasLeadingEntry() As Boolean
        Get
            Return mlstEntry.Count > 0 AndAlso mlstEntry(0) > 0
        End Get
    End Property

    ''' <summary>
    ''' The item at the head, 0 for a gap or an empty queue. Setting it fills a leading gap, or
    ''' puts the item in front of the queue.
    ''' </summary>
    Friend Property LeadingEntry() As Integer
        Get
            If mlstEntry.Count = 0 Then Return 0
            Return mlstEntry(0)
        End Get
        Set(ByVal value As Integer)
            If mlstEntry.Count > 0 AndAlso mlstEntry(0) <= 0 Then
                mlstEntry(0) = value
            Else
                mlstEntry.Insert(0, value)
            End If
        End Set
    End Property

    Friend Sub RemoveLeadingEntry()
        If mlstEntry.Count > 0 Then mlstEntry.RemoveAt(0)
    End Sub

    Friend Sub RemoveLeadingGaps()
        Do While mlstEntry.Count > 0 AndAlso mlstEntry(0) <= 0
            mlstEntry.RemoveAt(0)
        Loop
    End Sub

    ''' <summary>
    ''' Puts vintN gaps in front, to be filled through Item.
    ''' </summary>
    Friend Sub InsertLeadingEntries(ByVal vintN As Integer)
        Dim intI As Integer
        For intI = 1 To vintN
            mlstEntry.Insert(0, 0)
        Next intI
    End Sub

    Friend Sub RemoveLeadingEntries(ByVal vintN As Integer)
        Dim intI As Integer
        For intI = 1 To vintN
            RemoveLeadingEntry()
        Next intI
    End Sub

    ''' <summary>
    ''' Removes the items taken for the current screen (-1) and then the leading gaps, but keeps
    ''' gaps further back so the delays of the others stay. vintNTaken is the most that can have
    ''' been taken.
    ''' </summary>
    Friend Sub RemoveLeadingEntriesSpecial(ByVal vintNTaken As Integer)
        Dim intI As Integer
        Dim intRemoved As Integer = 0
        intI = 0
        Do While intI < mlstEntry.Count And intRemoved < vintNTaken
            If mlstEntry(intI) = -1 Then
                mlstEntry.RemoveAt(intI)
                intRemoved += 1
            Else
                intI += 1
            End If
        Loop
        RemoveLeadingGaps()
    End Sub

    ''' <summary>
    ''' Queues item vintEntry vintDelay places after position vintStart (1 = the item asked now,
    ''' which is removed afterwards), so it comes back after vintDelay other questions. A gap at
    ''' that place is taken, else the item is inserted there; missing places become gaps.
    ''' </summary>
    Friend Sub DelayEntry(ByVal vintStart As Integer, ByVal vintDelay As Integer, ByVal vintEntry As Integer, ByVal veintTrainType As genuTT)
        ' No delay: the item is learned and not asked again
        If vintDelay <= 0 Then Exit Sub
        Dim intPos As Integer = MaxInt(vintStart + MaxInt(vintDelay, 0), MaxInt(vintStart + 1, 1))
        Do While mlstEntry.Count < intPos - 1
            mlstEntry.Add(0)
        Loop
        If mlstEntry.Count >= intPos AndAlso mlstEntry(intPos - 1) = 0 Then
            mlstEntry(intPos - 1) = vintEntry
        Else
            mlstEntry.Insert(intPos - 1, vintEntry)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the same vocabulary from being asked twice in a row: when the leading item has the
    ''' vocabulary of the item asked last, it changes place with the next item of another one.
    ''' </summary>
    Friend Sub PreventTwin(ByVal vintLastAsked As Integer)
        Dim intI As Integer
        Dim intVocID As Integer
        If Not HasLeadingEntry Or Not gAbfs.IsValidIndex(vintLastAsked) Then Exit Sub
        intVocID = gAbfs.mAbf(vintLastAsked).mintVocID
        If gAbfs.mAbf(mlstEntry(0)).mintVocID <> intVocID Then Exit Sub
        For intI = 1 To mlstEntry.Count - 1
            If mlstEntry(intI) > 0 AndAlso gAbfs.mAbf(mlstEntry(intI)).mintVocID <> intVocID Then
                Dim intLead As Integer = mlstEntry(0)
                mlstEntry(0) = mlstEntry(intI)
                mlstEntry(intI) = intLead
                Exit Sub
            End If
        Next intI
    End Sub

    Friend Sub SaveVT3(ByVal bwr As IO.BinaryWriter)
        bwr.Write(mlstEntry.Count)
        For Each intEntry As Integer In mlstEntry
            bwr.Write(intEntry)
        Next intEntry
    End Sub

    Friend Sub LoadVT3(ByVal brd As IO.BinaryReader)
        Dim intI As Integer
        Dim intN As Integer = brd.ReadInt32
        mlstEntry.Clear()
        For intI = 1 To intN
            mlstEntry.Add(brd.ReadInt32)
        Next intI
    End Sub

End Class
