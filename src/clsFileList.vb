''' <summary>Lists of files that the program keeps (such as the settings of the output forms).</summary>
Friend Class clsFileList

    ''' <summary>The kinds of settings files of the output forms.</summary>
    Friend Enum menuType
        ImportText = 0
        ExportText = 1
        ExportVoc = 2
        PrintCard = 3
    End Enum

End Class
