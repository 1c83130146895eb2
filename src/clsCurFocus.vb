''' <summary>
''' The box of frmDBEdit's entry tab that has (or last had) the focus within one side of the
''' entry: the kind of box and the element of the entry it shows (a line, an addition or a media
''' reference).
''' </summary>
Friend Class clsCurFocus

    ''' <summary>
    ''' Kind of the focused box: the main text of a line (Vok) or its separator box (VokSep), an
    ''' addition (Add) or its separator box (AddSep), or a media box (Med).
    ''' </summary>
    Friend Enum menuType
        None
        Vok
        VokSep
        Add
        AddSep
        Med
    End Enum

    Private meintType As menuType
    Private mCurLin As clsVLin
    Private mCurAddElem As clsVAddElem
    Private mCurMedElem As clsVMedElem
    Private mCurMeds As clsVMeds

    Friend Sub New()
        Clear()
    End Sub

    Friend Sub Clear()
        meintType = menuType.None
        mCurLin = Nothing
        mCurAddElem = Nothing
        mCurMedElem = Nothing
        mCurMeds = Nothing
    End Sub

    ''' <summary>
    ''' Focus on the main text (or the separator) of a line; its media set becomes current.
    ''' </summary>
    Friend Sub SetLin(ByVal vLin As clsVLin, ByVal vblnSep As Boolean)
        Clear()
        mCurLin = vLin
        If vLin IsNot Nothing Then mCurMeds = vLin.mVMeds
        meintType = If(vblnSep, menuType.VokSep, menuType.Vok)
    End Sub

    ''' <summary>
    ''' Focus on an addition (or its separator) that belongs to line vLin.
    ''' </summary>
    Friend Sub SetAddElem(ByVal vAddElem As clsVAddElem, ByVal vLin As clsVLin, ByVal vblnSep As Boolean)
        Clear()
        mCurAddElem = vAddElem
        mCurLin = vLin
        If vLin IsNot Nothing Then mCurMeds = vLin.mVMeds
        meintType = If(vblnSep, menuType.AddSep, menuType.Add)
    End Sub

    ''' <summary>
    ''' Focus on a media box showing vMedElem of the media set vMeds of line vLin.
    ''' </summary>
    Friend Sub SetMedElem(ByVal vMedElem As clsVMedElem, ByVal vMeds As clsVMeds, ByVal vLin As clsVLin)
        Clear()
        mCurMedElem = vMedElem
        mCurMeds = vMeds
        mCurLin = vLin
        meintType = menuType.Med
    End Sub

    Friend ReadOnly Property Type() As menuType
        Get
            Return meintType
        End Get
    End Property

    ''' <summary>
    ''' The focused line; for an addition or a media box the line it belongs to.
    ''' </summary>
    Friend ReadOnly Property CurLin() As clsVLin
        Get
            Return mCurLin
        End Get
    End Property

    Friend ReadOnly Property CurAddElem() As clsVAddElem
        Get
            Return mCurAddElem
        End Get
    End Property

    Friend ReadOnly Property CurMedElem() As clsVMedElem
        Get
            Return mCurMedElem
        End Get
    End Property

    ''' <summary>
    ''' The media set of the focused line (the set a media import or playback works on).
    ''' </summary>
    Friend ReadOnly Property CurMeds() As clsVMeds
        Get
            Return mCurMeds
        End Get
    End Property

End Class
