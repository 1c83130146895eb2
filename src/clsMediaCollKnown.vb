''' <summary>
''' Describes one known media collection: its .mi3 file under a given path, whether that file
''' exists, and its language, product, media type, demo/full use and update level. The shared
''' mintMaxUpdateLevel keeps the highest update level of all instances built so far. Shared helpers
''' turn enum values into file-name pieces and drive the language combo box. FillCbo picks languages
''' from gInstallInfo's known collections, CboCaption and LangOfCboCaption map between languages and
''' translated captions, and SetCbo selects an item by caption.
''' </summary>
Friend Class clsMediaCollKnown

	''' <summary>
	''' Only ever raised, by each constructor; because it starts at 0, negative levels never lower
	''' it.
	''' </summary>
	Friend Shared mintMaxUpdateLevel As Integer = 0

	''' <summary>
	''' De to La run 1 through 8 without gaps, which the 1 To mintN_LANG loops rely on; None lies
	''' outside that range.
	''' </summary>
	Friend Enum menuLang
		None = -1
		De = 1
		En
		Fr
		It
		Sp
		Gr
		He
		La
	End Enum

    Friend Enum menuScope
        OnlyFull = 0
        MainlyDemo = 1
        Both = 2
    End Enum

    Friend mstrFileBase As String
    Friend mstrPathFile As String
    Friend meintMedType As genuMT
    Friend meintLang As menuLang
    Friend meintProduct As clsInstallInfo.menuProduct
    Friend mblnInstalled As Boolean
    Friend mblnUseForDemo As Boolean
    Friend mblnUseForFullVersion As Boolean
    Friend mintUpdateLevel As Integer

    'Storage
    Friend Const mintN_LANG As Integer = 8

    ''' <summary>
    ''' mblnInstalled is fixed at construction from whether the path plus base name plus .mi3
    ''' exists; later file changes are not seen.
    ''' </summary>
    Friend Sub New(ByVal vstrPath As String, ByVal vstrFileBase As String, ByVal veintMedType As genuMT, ByVal veintLang As menuLang, ByVal veintProduct As clsInstallInfo.menuProduct, Optional ByVal veintScope As menuScope = menuScope.OnlyFull, Optional ByVal vintUpdateLevel As Integer = 0)

        mstrPathFile = PathAndFile(vstrPath, vstrFileBase & ".mi3")
        mstrFileBase = vstrFileBase
        meintMedType = veintMedType
        meintLang = veintLang
        meintProduct = veintProduct
        mblnInstalled = FileExists(mstrPathFile)
        ' A scope value outside the three cases leaves both use flags False.
        Select Case veintScope
            Case menuScope.OnlyFull
                mblnUseForDemo = False
                mblnUseForFullVersion = True
            Case menuScope.MainlyDemo
                mblnUseForDemo = True
                mblnUseForFullVersion = False
            Case menuScope.Both
                mblnUseForDemo = True
                mblnUseForFullVersion = True
        End Select
        mintUpdateLevel = vintUpdateLevel
        mintMaxUpdateLevel = MaxInt(mintMaxUpdateLevel, mintUpdateLevel)

    End Sub

	Friend Shared Function FileNameBitOfDemo() As String

		FileNameBitOfDemo = "Demo-"
	End Function

	''' <summary>
	''' Unknown types yield an empty string, so the piece simply drops out of a composed name.
	''' </summary>
	Friend Shared Function FileNameBitOfMedType(ByVal veintMedType As genuMT) As String

		Select Case veintMedType
			Case genuMT.Aud
				FileNameBitOfMedType = "Audio-"
			Case genuMT.Pic
				FileNameBitOfMedType = "Pic-"
			Case genuMT.Vid
				FileNameBitOfMedType = "Video-"
			Case genuMT.Txt
				FileNameBitOfMedType = "Text-"
			Case genuMT.Pho
				FileNameBitOfMedType = "Phon-"
			Case Else
				FileNameBitOfMedType = ""
		End Select
	End Function

	''' <summary>
	''' Both flags give WS-, a single flag gives W- or S-, and neither gives an empty piece.
	''' </summary>
	Friend Shared Function FileNameBitOfContent(ByVal vblnWrd As Boolean, ByVal vblnPhr As Boolean) As String

		If vblnWrd And vblnPhr Then
			FileNameBitOfContent = "WS-"
		ElseIf vblnWrd Then 
			FileNameBitOfContent = "W-"
		ElseIf vblnPhr Then 
			FileNameBitOfContent = "S-"
		Else
			FileNameBitOfContent = ""
		End If
	End Function

	Friend Shared Function FileNameBitOfLang(ByVal veintLang As menuLang) As String

		Select Case veintLang
			Case menuLang.De : FileNameBitOfLang = "De-"
			Case menuLang.En : FileNameBitOfLang = "En-"
			Case menuLang.Fr : FileNameBitOfLang = "Fr-"
			Case menuLang.It : FileNameBitOfLang = "It-"
			Case menuLang.Sp : FileNameBitOfLang = "Sp-"
			Case menuLang.Gr : FileNameBitOfLang = "Gr-"
			Case menuLang.He : FileNameBitOfLang = "He-"
			Case menuLang.La : FileNameBitOfLang = "La-"
			Case Else : FileNameBitOfLang = ""
		End Select
	End Function

	''' <summary>
	''' Unlike the other pieces, product codes carry no trailing hyphen.
	''' </summary>
	Friend Shared Function FileNameBitOfProduct(ByVal veintProduct As clsInstallInfo.menuProduct) As String

		Select Case veintProduct
			Case clsInstallInfo.menuProduct.En : FileNameBitOfProduct = "V3En"
			Case clsInstallInfo.menuProduct.Fr : FileNameBitOfProduct = "V3Fr"
			Case clsInstallInfo.menuProduct.It : FileNameBitOfProduct = "V3It"
			Case clsInstallInfo.menuProduct.Sp : FileNameBitOfProduct = "V3Sp"
            Case clsInstallInfo.menuProduct.Bu : FileNameBitOfProduct = "V3Bu"
            Case clsInstallInfo.menuProduct.Th : FileNameBitOfProduct = "V3Th"
            Case clsInstallInfo.menuProduct.Multiple : FileNameBitOfProduct = "V3mult"
			Case Else : FileNameBitOfProduct = ""
		End Select
	End Function

	Friend Shared Sub FillCbo(ByVal cbo As ComboBox, ByVal veintEnforceLang1 As menuLang, ByVal veintEnforceLang2 As menuLang, ByVal veintSetLang As menuLang)
		
		Dim lintLang As Integer
		Dim lintID As Integer
		Dim lblnInclude As Boolean
		Dim leint As menuLang
		Dim lmcol As clsMediaCollKnown

		cbo.Items.Clear()

		' The none caption is always the first item, ahead of any language.
		cbo.Items.Add(CboCaption(menuLang.None))

		'All Langs for which any MediaColls are known
		For lintLang = 1 To mintN_LANG
			leint = CType(lintLang, menuLang)
			lblnInclude = False

			For lintID = 1 To gInstallInfo.mintNMediaCollKnown
				lmcol = gInstallInfo.mMediaCollKnown(lintID)
				' Only collections whose file existed at construction make a language eligible.
				If (leint = lmcol.meintLang And lmcol.mblnInstalled) Then
					lblnInclude = True
					Exit For
				End If
			Next lintID

            'Greek, Hebrew, Latin are alphabets not languages, therefore always want to record that they are coming from installed MedColls (and have to use all installed media in these alphabets)
            Select Case leint
                Case menuLang.Gr, menuLang.He, menuLang.La
                    lblnInclude = True
            End Select

			'Allow any Lang1/2
			If leint = veintEnforceLang1 Or leint = veintEnforceLang2 Then
				lblnInclude = True
			End If

			If lblnInclude Then
				cbo.Items.Add(CboCaption(leint))
			End If
		Next lintLang

		' If the wanted caption was not added, nothing is selected after the Clear above.
		SetCbo(cbo, veintSetLang)
	End Sub
	
	Friend Shared Function CboCaption(ByVal veintLang As menuLang) As String
		
		Select Case veintLang
			Case menuLang.None : CboCaption = Ty("(keine)§04943§")
			Case menuLang.De : CboCaption = Ty("Deutsch§04944§")
			Case menuLang.En : CboCaption = Ty("Englisch§04945§")
			Case menuLang.Fr : CboCaption = Ty("Französisch§04946§")
			Case menuLang.It : CboCaption = Ty("Italienisch§04947§")
			Case menuLang.Sp : CboCaption = Ty("Spanisch§04948§")
			Case menuLang.Gr : CboCaption = Ty("Griechisch§04949§")
			Case menuLang.He : CboCaption = Ty("Hebräisch§04950§")
			Case menuLang.La : CboCaption = Ty("Latein§04951§")
			' An out-of-range value is reported, but it still gets a generic numbered caption
			' instead of failing.
			Case Else : UnexpectedCase("") : CboCaption = Tx(Ty("Sprache ~1§04952§"), DataStr(CInt(veintLang)))
		End Select
	End Function
	
	''' <summary>
	''' Works in reverse by regenerating each caption, so it relies on Ty returning the same text on
	''' each call. Nothing, an empty string, the none caption or any unmatched text gives None.
	''' </summary>
	Friend Shared Function LangOfCboCaption(ByVal vstrCaption As String) As menuLang
		
		Dim lint As Integer
		
		LangOfCboCaption = menuLang.None
		
		If vstrCaption Is Nothing Then Exit Function
		If vstrCaption = "" Then Exit Function
		
		For lint = 1 To mintN_LANG
			If CboCaption(CType(lint, menuLang)) = vstrCaption Then LangOfCboCaption = CType(lint, menuLang) : Exit Function
		Next 
	End Function
	
	Friend Shared Sub SetCbo(ByVal cbo As ComboBox, ByVal veintLang As menuLang)
		
		Dim lint As Integer
		Dim lstr As String
		
		lstr = CboCaption(veintLang)
		
		' The first item whose text equals the caption is selected; if nothing matches, the
		' current selection stays.
		For lint = 0 To cbo.Items.Count - 1
			If ObjStr(cbo.Items.Item(lint), "", "") = lstr Then
				cbo.SelectedIndex = lint
				Exit For
			End If
		Next 
	End Sub
End Class
