''' <summary>
''' Whether the main window starts a new unit or continues a saved one
''' (clsFrameAction.SetPerformTaskNewCont).
''' </summary>
Friend Class clsTaskNewCont

    Friend Enum menuType
        NewUnit = 0
        ContUnit
    End Enum

End Class
