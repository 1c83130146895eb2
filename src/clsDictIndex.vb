''' <summary>
''' Tells where the index file of a vocabulary file was written (clsIndex.Create fills it).
''' </summary>
Friend Class clsDictIndex

    Friend mstrIndexPathFile As String = ""

End Class
