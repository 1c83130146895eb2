''' <summary>
''' Stores strings by 1-based ID in arrival order, while mintSort holds those IDs in comparison
''' order under mcmpMethod. ID binary-searches through mintSort and, when asked, appends a missing
''' string and splices its ID into the sorted position; Add is just ID with adding switched on.
''' CalcRank inverts mintSort into mintEntryRank, which goes stale after later additions until
''' CalcRank runs again.
''' </summary>
Friend Class clsIndexedStringArray
	
	Friend mstrEntry() As String
	Friend mintEntryRank() As Integer
	Friend mintSort() As Integer
	
	Friend mintNEntry As Integer 'Current number of entries
	Friend mintMEntry As Integer 'Current dimensioned size
	
	Friend mcmpMethod As CompareMethod
	
	Friend Sub New(ByVal vcmpMethod As CompareMethod)
		
		mcmpMethod = vcmpMethod
		
	End Sub
	
	Friend Sub Dispose()
		
		Clear()
		
	End Sub
	
	Friend Sub Clear()
		
		mintNEntry = 0
		mintMEntry = 0
		ReDim mstrEntry(mintMEntry)
		ReDim mintEntryRank(mintMEntry)
		ReDim mintSort(mintMEntry)
		
	End Sub
	
	Friend Sub Add(ByVal vstrEntry As String)
		
		Dim lintID As Integer
		
		'Simply ensure that the string is in the table!
		
		'Search, insert location
		lintID = ID(vstrEntry, True)
		
	End Sub
	
	Friend Function ID(ByVal vstrEntry As String, ByVal vblnAddIfMissing As Boolean) As Integer

		Dim lintLow As Integer
		Dim lintHigh As Integer
		Dim lintMid As Integer
		Dim lintID As Integer

		'Binary search for the key
		lintLow = 0
		' Positions 0 and N+1 act as sentinels: low stays below the key and high above it, so on a
		' miss high is the insertion position.
		lintHigh = mintNEntry + 1
		ID = -1

		Do While lintLow + 1 < lintHigh
			lintMid = (lintLow + lintHigh) \ 2
			Select Case StrComp(vstrEntry, mstrEntry(mintSort(lintMid)), mcmpMethod)
				Case -1
					lintHigh = lintMid
				Case 1
					lintLow = lintMid
				Case Else
					ID = mintSort(lintMid)
					Exit Do
			End Select
		Loop

		' A hit always yields an ID of at least 1, since mid stays between 1 and N.
		If ID > 0 Then Exit Function

		If Not vblnAddIfMissing Then ID = -1 : Exit Function

		'Check if storage full and extend if necessary
		mintNEntry = mintNEntry + 1
		If mintNEntry > mintMEntry Then
			' Grows by half: at one entry CInt(1.5) gives 2. mintEntryRank is not grown here.
			mintMEntry = CInt(mintNEntry * 1.5)
			ReDim Preserve mstrEntry(mintMEntry)
			ReDim Preserve mintSort(mintMEntry)
		End If

		'Add entry at the end
		mstrEntry(mintNEntry) = vstrEntry

		'Place into index
		If mintNEntry > lintHigh Then
			' Shifts IDs from high onward up one slot; with sorted b, d and a new c, high is 2, so
			' d's ID moves to slot 3 and c's ID takes slot 2.
			For lintID = mintNEntry To lintHigh + 1 Step -1
				mintSort(lintID) = mintSort(lintID - 1)
			Next
		End If
		mintSort(lintHigh) = mintNEntry

		ID = mintNEntry
	End Function
	
	Private Sub Sort()
		
		Dim lintN As Integer
		Dim lintPtr As Integer
		Dim lintID1 As Integer
		Dim lintID2 As Integer
		Dim lintStart As Integer
		Dim lintEnd As Integer
		Dim lintBlock As Integer
		Dim lintStepping As Integer
		
		'Sort the string index into a new index array
		
		For lintN = 1 To mintNEntry
			' Starts from arrival order. It then compares entries lintStepping apart inside blocks
			' of doubling size and swaps their IDs when the first sorts after the second.
			mintSort(lintN) = lintN
		Next lintN
		
		lintBlock = 1
		Do
			lintBlock = lintBlock * 2
			lintStepping = lintBlock
			Do
				lintStepping = lintStepping \ 2
				For lintStart = 1 To mintNEntry Step lintBlock
					If lintStart + lintBlock > mintNEntry Then
						lintEnd = mintNEntry - lintStepping
					Else
						lintEnd = lintStart + lintBlock - lintStepping - 1
					End If
					If lintEnd >= lintStart Then
						For lintPtr = lintStart To lintEnd
							lintID1 = mintSort(lintPtr)
							lintID2 = mintSort(lintPtr + lintStepping)
							If StrComp(mstrEntry(lintID1), mstrEntry(lintID2), mcmpMethod) = 1 Then
								mintSort(lintPtr) = lintID2
								mintSort(lintPtr + lintStepping) = lintID1
							End If
						Next
					End If
				Next
			Loop Until lintStepping = 1
		Loop Until lintBlock >= mintNEntry
		
	End Sub
	
	Friend Sub CalcRank()
		
		Dim lintID As Integer
		
		'Calculate Ranks
		ReDim mintEntryRank(mintNEntry)
		For lintID = 1 To mintNEntry
			' Inverts the permutation: if mintSort is 3,1,2 then ID 3 gets rank 1, ID 1 rank 2 and
			' ID 2 rank 3.
			mintEntryRank(mintSort(lintID)) = lintID
		Next
		
	End Sub
	
	Friend Sub ToCbo(ByVal vcbo As ComboBox)
		
		Dim lintRank As Integer
		
		vcbo.Items.Clear()
		For lintRank = 1 To mintNEntry
			' Lists entries in sorted order, not arrival order.
			vcbo.Items.Add(mstrEntry(mintSort(lintRank)))
		Next
		
	End Sub
End Class
