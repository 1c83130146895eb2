' Filter settings form: declares the enums for change actions, callers, comparison kinds and value
' types, and handles edits in the filter grid. When a value cell is validated, it keeps the Age
' and LastLearned rows mutually exclusive by resetting the counterpart row to "*". It then either
' shows a count or rereads the filter, depending on the count checkbox. Grid row i is assumed to
' match table row i and entry i of meintFilterRowFT.
Partial Friend Class frmFilter
    Inherits System.Windows.Forms.Form

#Region " Deklarationen "
    'Formular: "frmFilter"

    'Funktion: Filtereinstellungen eingeben

    ' erweiterbare Konstanten

    Friend Enum menuChangeAction As Integer
        SetNew = 0
        Add = 1
        Subtract = 2
        Multiply = 3
        Divide = 4
    End Enum

    Friend Enum menuClient As Integer
        Frame = 0
        OutputFrame = 1
        DBEdit = 2
        TutStart = 3
    End Enum

    ''' <summary>
    ''' Maximum comparisons use 5 and 6, after the minimum comparisons' 1 to 4, so the two enums
    ''' share only Unused = 0.
    ''' </summary>
    Friend Enum menuCompTypeMax As Integer
        Unused = 0
        LessOrEqual = 5
        Less = 6
    End Enum

    Friend Enum menuCompTypeMin As Integer
        Unused = 0
        NotEqual = 1
        Equal = 2
        GreaterOrEqual = 3
        Greater = 4
    End Enum

    Friend Enum menuVarType As Integer
        Int = 0
        Sng = 1
        Str = 2
        Dtm = 3
    End Enum

#End Region

#Region " Private Ereignisse "
    Private Sub dgvFilter_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvFilter.CellValidated
        Dim blnRefresh As Boolean

        ' Grid rows with no matching table row, such as index -1, are ignored.
        If e.RowIndex < 0 _
                Or e.RowIndex >= mdtabFilter.Rows.Count Then Exit Sub
        Select Case dgvFilter.Columns(e.ColumnIndex).Name
            Case mstrCOL_STR_VALUE
                Dim TemplateRowCollection As DataRow = mdtabFilter.Rows(e.RowIndex)
                Try
                    Dim inteFT As modMain.genuFT
                    ' Stays Unknown unless the value is not blank and the row is Age or
                    ' LastLearned; e.g. entering "30" in the Age row selects LastLearned.
                    inteFT = modMain.genuFT.Unknown
                    ' Wenn ein Wert eingegeben wurde, wird beim zugehörigen Gegenstück
                    ' (Alter <-> zuletzt gelernt) der Wert auf "*" zurückgesetzt
                    If Trim(ObjStr(TemplateRowCollection.Item(mstrCOL_STR_VALUE), "", "")) <> "" Then
                        Select Case meintFilterRowFT(e.RowIndex)
                            Case modMain.genuFT.Age : inteFT = modMain.genuFT.LastLearned
                            Case modMain.genuFT.LastLearned : inteFT = modMain.genuFT.Age
                        End Select
                    End If
                    If inteFT <> modMain.genuFT.Unknown Then
                        For LoopC As Integer = 0 To mdtabFilter.Rows.Count - 1
                            If meintFilterRowFT(LoopC) = inteFT Then
                                mdtabFilter.Rows(LoopC).Item(mstrCOL_STR_VALUE) = "*"
                                ' Only the first row of the counterpart type is reset.
                                Exit For
                            End If
                        Next LoopC
                    End If
                    ' With the count checkbox ticked, a count is shown instead of rereading the
                    ' filter.
                    If BlnOfChk(chkFilterCount) Then
                        FilterShowCount(1)
                    Else
                        FilterRead(blnRefresh)
                    End If
                Catch e0 As Exception
                End Try
        End Select
    End Sub
#End Region

End Class
