''' <summary>An entry of the file directory of the program.</summary>
Friend Class clsFileDirEntry

    ''' <summary>The kinds of files of the directory.</summary>
    Friend Enum menuFileType
        Voc = 0
    End Enum

End Class
