''' <summary>
''' Declares nothing: the module is empty and shares no state.
''' </summary>
Friend Module modVariables

End Module
