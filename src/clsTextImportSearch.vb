''' <summary>
''' One step of the import's search plan: when mstrText is found, element mintElem is read next,
''' and mblnNextEntry tells that it begins a new entry.
''' </summary>
Friend Class clsTextImportSearch

    Friend mstrText As String
    Friend mintElem As Integer
    Friend mblnNextEntry As Boolean

    Friend Sub New(ByVal vstrText As String, ByVal vintElem As Integer, ByVal vblnNextEntry As Boolean)
        mstrText = vstrText
        mintElem = vintElem
        mblnNextEntry = vblnNextEntry
    End Sub

End Class
