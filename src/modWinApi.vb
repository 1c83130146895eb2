''' <summary>
''' Declares nothing: the module is empty and holds no members.
''' </summary>
Friend Module modWinApi

End Module
