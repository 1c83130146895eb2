''' <summary>
''' A simple output format: which parts of a vocabulary entry are shown (keywords, sentences,
''' additions, phonetics). Edited in frmOutSimple; used for each side of the printed cards.
''' </summary>
Friend Class clsOutSimpleOpt

    Friend Enum menuType
        PrintCard = 0
    End Enum

    Friend meintType As menuType
    'keywords
    Friend mblnWrd As Boolean
    'sentences
    Friend mblnPhr As Boolean
    'additions in brackets
    Friend mblnAdd As Boolean
    'phonetics [IPA]
    Friend mblnPho As Boolean

    Friend Sub SetPrefs(ByVal veintType As menuType)
        meintType = veintType
        mblnWrd = True
        mblnPhr = False
        mblnAdd = True
        mblnPho = False
    End Sub

    Friend Sub CopyFrom(ByVal vOpt As clsOutSimpleOpt)
        meintType = vOpt.meintType
        mblnWrd = vOpt.mblnWrd
        mblnPhr = vOpt.mblnPhr
        mblnAdd = vOpt.mblnAdd
        mblnPho = vOpt.mblnPho
    End Sub

    ''' <summary>
    ''' The shown parts, e.g. "Stichwörter, Zusätze"; "(nichts)" if none is chosen.
    ''' </summary>
    Friend ReadOnly Property Caption() As String
        Get
            Dim lst As New List(Of String)
            If mblnWrd Then lst.Add(Ty("Stichwörter§§"))
            If mblnPhr Then lst.Add(Ty("Sätze§§"))
            If mblnAdd Then lst.Add(Ty("Zusätze§§"))
            If mblnPho Then lst.Add(Ty("Lautschrift§§"))
            If lst.Count = 0 Then Return Ty("(nichts)§§")
            Return String.Join(", ", lst.ToArray)
        End Get
    End Property

    Friend Sub GetFromFile(ByVal vFile As clsOptFile, ByVal vstrKey As String)
        mblnWrd = vFile.Bln(vstrKey & "Wrd", mblnWrd)
        mblnPhr = vFile.Bln(vstrKey & "Phr", mblnPhr)
        mblnAdd = vFile.Bln(vstrKey & "Add", mblnAdd)
        mblnPho = vFile.Bln(vstrKey & "Pho", mblnPho)
    End Sub

    Friend Sub SetToFile(ByVal vFile As clsOptFile, ByVal vstrKey As String)
        vFile.SetBln(vstrKey & "Wrd", mblnWrd)
        vFile.SetBln(vstrKey & "Phr", mblnPhr)
        vFile.SetBln(vstrKey & "Add", mblnAdd)
        vFile.SetBln(vstrKey & "Pho", mblnPho)
    End Sub

    ''' <summary>
    ''' The view engine's compose format for these parts, in the way frmTextFile builds its
    ''' export mask: keywords and sentences in the main line, additions and IPA behind them.
    ''' </summary>
    Friend Function ComposeFormat() As clsVPComposeFormat
        Const intMAX As Integer = 1000000
        Dim fmt As New clsVPComposeFormat
        fmt.Clear()
        fmt.mLinMain.SetValues(False, "", "", "")
        If mblnWrd Then fmt.mLinMain.AddType(False, False, True, clsVPComposeFormat.ExistingSep, clsVPComposeFormat.ExistingSep, "", 1, intMAX)
        If mblnPhr Then fmt.mLinMain.AddType(True, False, True, "", "", "", 1, intMAX)
        If mblnAdd Then
            fmt.mLinAddOfWrd.SetValues(False, " (", "; ", ")")
            fmt.mLinAddOfWrd.AddType(genuAT.Rig, False, True, "= " & clsVPComposeFormat.ExistingSep, clsVPComposeFormat.ExistingSep, "", 1, intMAX)
            fmt.mLinAddOfWrd.AddType(genuAT.Wro, False, True, Ty("nicht:§§") & " " & clsVPComposeFormat.ExistingSep, clsVPComposeFormat.ExistingSep, "", 1, intMAX)
            fmt.mLinAddOfWrd.AddType(genuAT.Inf, False, True, clsVPComposeFormat.ExistingSep, clsVPComposeFormat.ExistingSep, "", 1, intMAX)
            fmt.mLinAddOfPhr.CopyFrom(fmt.mLinAddOfWrd)
            fmt.mLinAddOfGap.CopyFrom(fmt.mLinAddOfWrd)
        End If
        If mblnPho Then
            fmt.mLinMediaOfWrd.SetValues(False, " ", "; ", "")
            fmt.mLinMediaOfWrd.AddType(genuMTView.PhoIPA, False, True, "[", "; ", "]", False, 1, intMAX)
            fmt.mLinMediaOfPhr.CopyFrom(fmt.mLinMediaOfWrd)
        End If
        fmt.SetMedStyle(mblnPho, True, clsVP.menuMedStyle.File, clsVP.menuIPAStyle.Text, True, clsVP.menuSortStyle.Delete, "")
        fmt.SetGapStyle(True, True, clsVP.menuGapCont.Solution, clsVP.menuGapStyle.NoMark, "", "")
        Return fmt
    End Function

End Class
