''' <summary>Files of the program and where they lie.</summary>
Friend Class clsFile

    ''' <summary>Where a file lies: in the user's own folder or in the folder shared by all users.</summary>
    Friend Enum menuLocation
        Personal = 0
        Common = 1
    End Enum

End Class
