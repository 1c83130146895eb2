''' <summary>
''' Holds one language index entry: four numeric fields, a phrase flag and a key string.
''' SaveVT3Index and LoadVT3Index write and read the fixed-size record. The key's UTF-8 bytes are
''' stored apart from it, at a data-start offset plus mintRefPos. LoadVT3Key reads mshoRefLen bytes
''' from that offset, so the record must be loaded before the key.
''' </summary>
Friend Class clsIndexLangEntry
	
	Friend Const mintKEY_MAX_LEN As Integer = 127
	''' <summary>
	''' 13 is 4+2+4+2 bytes for the numbers plus one flag byte, in the order SaveVT3Index writes
	''' them.
	''' </summary>
	Friend Const mintENTRY_LEN As Integer = 13 'Vocabulary index: Number of numeric bytes (string is variable length)
	
	Friend mintRefPos As Integer
	Friend mshoRefLen As Short
	Friend mintVocID As Integer
	Friend mshoIVLin As Short
	Friend mblnIsPhr As Boolean
	
	Friend mstrKey As String
	
	Friend Sub New(ByVal vintVocID As Integer, ByVal vintIVLin As Integer, ByVal vblnIsPhr As Boolean, ByVal vstrKey As String)
		
		mintVocID = vintVocID
		' Caps the line value at the Short maximum so CShort does not overflow; for example, 40000
		' is stored as 32767.
		mshoIVLin = CShort(MinInt(vintIVLin, 32767))
		mblnIsPhr = vblnIsPhr
		mstrKey = vstrKey
		mintRefPos = 0
		mshoRefLen = 0
		
	End Sub
	
	Friend Sub New(ByVal brd As System.IO.BinaryReader)

		LoadVT3Index(brd)
	End Sub

	Friend Sub SaveVT3Index(ByVal bwr As System.IO.BinaryWriter)
		
		bwr.Write(mintRefPos)
		bwr.Write(mshoRefLen)
		bwr.Write(mintVocID)
		bwr.Write(mshoIVLin)
		bwr.Write(IIfByt(mblnIsPhr, 1, 0))
		
	End Sub

	Friend Sub LoadVT3Index(ByVal brd As System.IO.BinaryReader)
		
		mintRefPos = brd.ReadInt32
		mshoRefLen = brd.ReadInt16
		mintVocID = brd.ReadInt32
		mshoIVLin = brd.ReadInt16
		' Any stored byte other than exactly 1 reads back as False.
		mblnIsPhr = brd.ReadByte = 1
		
	End Sub
	
	Friend Sub SaveVT3Key(ByVal bwr As System.IO.BinaryWriter, ByVal vintDataStart As Integer)
		
		SetFileStreamPosition(bwr.BaseStream, vintDataStart + mintRefPos)
		bwr.Write(clsIndex.mencUTF8.GetBytes(mstrKey))
		
	End Sub
	
	Friend Sub LoadVT3Key(ByVal brd As System.IO.BinaryReader, ByVal vintDataStart As Integer)
		
		SetFileStreamPosition(brd.BaseStream, vintDataStart + mintRefPos)
		' Relies on mintRefPos and mshoRefLen from LoadVT3Index; the length counts bytes, not
		' characters.
		mstrKey = clsIndex.mencUTF8.GetString(brd.ReadBytes(mshoRefLen))
		
	End Sub
	
	''' <summary>
	''' Two missing entries count as equal and one missing entry as unequal; otherwise only VocID
	''' and IVLin are compared, not the key or the phrase flag.
	''' </summary>
	Friend Shared Function VLinsAreEqual(ByVal vEntry1 As clsIndexLangEntry, ByVal vEntry2 As clsIndexLangEntry) As Boolean
		
		If vEntry1 Is Nothing And vEntry2 Is Nothing Then Return True
		If vEntry1 Is Nothing Or vEntry2 Is Nothing Then Return False
		
		VLinsAreEqual = vEntry1.mintVocID = vEntry2.mintVocID And vEntry1.mshoIVLin = vEntry2.mshoIVLin
		
	End Function
End Class
