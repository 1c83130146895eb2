''' <summary>
''' Holds one pending frame action for a caller to read back later: a kind from menuType plus the
''' values that kind needs. Each Set method overwrites the kind and stores its own arguments. Values
''' stored by other kinds are left in place. SetContUnit records a continuation unit without
''' touching the kind.
''' </summary>
Friend Class clsFrameAction
    Friend Enum menuType
        ''' <summary>
        ''' Only Clear sets None, so a reader cannot treat None as the state of a fresh instance.
        ''' </summary>
        None = -1
        CloseVF = 0
        LoadVF
        PerformTask
        PerformTaskNewCont
        CorrectEntry
        ContEnsure
    End Enum
    Private meintType As menuType
    Private meintTask As clsTaskFrame.menuType
    Private meintTaskNewCont As clsTaskNewCont.menuType
    Private mstrContUnitPathFile As String
    Private mblnContUnitIsTutUnit As Boolean
    Private mintLoadLastInd As Integer
    Private mstrLoadVFFile As String

    ''' <summary>
    ''' The constructor leaves meintType at its zero default, which reads as CloseVF until Clear or
    ''' a Set method runs.
    ''' </summary>
    Public Sub New()

    End Sub

    Friend Sub Clear()
        ' Only the kind is reset; file names, indexes, tasks and the continuation unit from
        ' earlier calls stay readable.
        meintType = menuType.None
    End Sub

    Friend Sub SetCloseVF()

        meintType = menuType.CloseVF

    End Sub

    Friend Sub SetLoadVF(ByVal vstrLoadVFFile As String)

        meintType = menuType.LoadVF
        mstrLoadVFFile = vstrLoadVFFile
        ' Both load forms share the LoadVF kind. A load by file name stores the name with index
        ' -1, while SetLoadLastVF stores an empty name with the given index.
        mintLoadLastInd = -1

    End Sub
    Friend Sub SetLoadLastVF(ByVal vintLoadLastInd As Integer)

        meintType = menuType.LoadVF
        mstrLoadVFFile = ""
        mintLoadLastInd = vintLoadLastInd

    End Sub

    Friend Sub SetPerformTask(ByVal veintTask As clsTaskFrame.menuType)

        meintType = menuType.PerformTask
        meintTask = veintTask

    End Sub
    Friend Sub SetPerformTaskNewCont(ByVal veintTaskNewCont As clsTaskNewCont.menuType)

        meintType = menuType.PerformTaskNewCont
        meintTaskNewCont = veintTaskNewCont

    End Sub

    Friend Sub SetCorrectEntry()

        meintType = menuType.CorrectEntry

    End Sub

    ''' <summary>
    ''' Type is left unchanged, so this unit stays stored alongside whatever action is set before or
    ''' after.
    ''' </summary>
    Friend Sub SetContUnit(ByVal vstrContUnitPathFile As String,
                           ByVal vblnContUnitIsTutUnit As Boolean)

        mstrContUnitPathFile = vstrContUnitPathFile
        mblnContUnitIsTutUnit = vblnContUnitIsTutUnit

    End Sub

    Friend ReadOnly Property Type As menuType
        Get
            Return meintType
        End Get
    End Property
    Friend ReadOnly Property Task As clsTaskFrame.menuType
        Get
            Return meintTask
        End Get
    End Property
    Friend ReadOnly Property TaskNewCont As clsTaskNewCont.menuType
        Get
            Return meintTaskNewCont
        End Get
    End Property
    Friend ReadOnly Property LoadLastInd As Integer
        Get
            Return mintLoadLastInd
        End Get
    End Property
    Friend ReadOnly Property LoadVFFile As String
        Get
            Return mstrLoadVFFile
        End Get
    End Property

    Friend ReadOnly Property ContUnitPathFile As String
        Get
            Return mstrContUnitPathFile
        End Get
    End Property

    Friend ReadOnly Property ContUnitIsTutUnit As Boolean
        Get
            Return mblnContUnitIsTutUnit
        End Get
    End Property
End Class
