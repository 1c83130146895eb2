''' <summary>
''' The four combo boxes of frmFilter that choose the category fields forming the levels of the
''' chapter tree. The choice is kept as a string of bracketed column names, e.g.
''' "[Kapitel][Lektion]" (gVFUserOpt.mstrSetChapDir).
''' </summary>
Friend Class clsChapDirCbos

    Private mcbo(3) As ComboBox
    ''' <summary>
    ''' The column names behind the combo items; item 0 is "none".
    ''' </summary>
    Private mstrFields As New List(Of String)

    Friend Sub New(ByVal vcbo0 As ComboBox, ByVal vcbo1 As ComboBox, ByVal vcbo2 As ComboBox, ByVal vcbo3 As ComboBox)
        mcbo(0) = vcbo0
        mcbo(1) = vcbo1
        mcbo(2) = vcbo2
        mcbo(3) = vcbo3
    End Sub

    ''' <summary>
    ''' The category columns of the file: references to category tables and the number, text and
    ''' attribute categories.
    ''' </summary>
    Friend Shared Function CategoryFields(ByVal vVF As clsVF) As List(Of String)
        Dim objList As New List(Of String)
        For Each objCol As DataColumn In vVF.mdtabVoc.Columns
            Select Case clsVF.GetFieldType(objCol)
                Case genuFT.SelRef, genuFT.SelNum, genuFT.SelText, genuFT.SelAttr
                    objList.Add(objCol.ColumnName)
            End Select
        Next objCol
        Return objList
    End Function

    Private Shared Function FieldCaption(ByVal vVF As clsVF, ByVal vstrField As String) As String
        If clsVF.GetFieldType(vVF.mdtabVoc.Columns(vstrField)) = genuFT.SelRef Then Return clsVF.TableOfIDRefColumn(vstrField)
        Return vstrField
    End Function

    ''' <summary>
    ''' The column names of a choice string. An empty string gives the first category column of
    ''' the file, so a new file shows its chapters at once.
    ''' </summary>
    Friend Shared Function FieldsOfContent(ByVal vstrContent As String, ByVal vVF As clsVF) As String()
        Dim objList As New List(Of String)
        Dim strRest As String = ObjStr(vstrContent, "", "")
        Dim intA As Integer
        Dim intB As Integer
        Dim objFields As List(Of String) = CategoryFields(vVF)

        If strRest = "" Then
            If objFields.Count > 0 Then objList.Add(objFields(0))
            Return objList.ToArray()
        End If
        Do
            intA = InStr(strRest, "[")
            intB = InStr(strRest, "]")
            If intA = 0 Or intB < intA Then Exit Do
            Dim strField As String = Mid(strRest, intA + 1, intB - intA - 1)
            If objFields.Contains(strField) Then objList.Add(strField)
            strRest = Mid(strRest, intB + 1)
        Loop
        Return objList.ToArray()
    End Function

    ''' <summary>
    ''' Fills the combos with "none" and the category fields of the file.
    ''' </summary>
    Friend Sub Refresh(ByVal vVF As clsVF)
        mstrFields.Clear()
        mstrFields.Add("")
        mstrFields.AddRange(CategoryFields(vVF))
        For Each objCbo As ComboBox In mcbo
            objCbo.Items.Clear()
            objCbo.Items.Add(Ty("(keine)§§"))
            For intI As Integer = 1 To mstrFields.Count - 1
                objCbo.Items.Add(FieldCaption(vVF, mstrFields(intI)))
            Next intI
            objCbo.SelectedIndex = 0
        Next objCbo
    End Sub

    Friend Function GetContent(ByVal vVF As clsVF) As String
        Dim strContent As String = ""
        For Each objCbo As ComboBox In mcbo
            If objCbo.SelectedIndex > 0 And objCbo.SelectedIndex < mstrFields.Count Then
                strContent = strContent & "[" & mstrFields(objCbo.SelectedIndex) & "]"
            End If
        Next objCbo
        ' "None" everywhere is kept as a choice of its own, so that it does not fall back to the
        ' first category.
        If strContent = "" Then strContent = "[]"
        Return strContent
    End Function

    Friend Sub SetContent(ByVal vstrContent As String, ByVal vVF As clsVF)
        Dim strFields() As String = FieldsOfContent(vstrContent, vVF)
        For intI As Integer = 0 To 3
            If intI <= UBound(strFields) Then
                mcbo(intI).SelectedIndex = Math.Max(0, mstrFields.IndexOf(strFields(intI)))
            ElseIf mcbo(intI).Items.Count > 0 Then
                mcbo(intI).SelectedIndex = 0
            End If
        Next intI
    End Sub

End Class
