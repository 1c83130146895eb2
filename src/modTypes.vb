''' <summary>
''' Declares no types, fields or methods, so it adds nothing to the program.
''' </summary>
Friend Module modTypes

End Module
