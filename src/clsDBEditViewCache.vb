''' <summary>
''' Remembers the entry text and the drawing area that a preview (picView) of frmDBEdit was last
''' laid out for, so the preview is only composed again when one of them has changed.
''' </summary>
Friend Class clsDBEditViewCache

    ' Entry text (VT3 format) of the last layout; Nothing if no layout is cached
    Private mstrText As String
    ' Drawing area of the last layout
    Private mrectArea As Rectangle

    ''' <summary>
    ''' Forgets the cached text, so the next ValuesDiffer call reports a change.
    ''' </summary>
    Friend Sub ClearText()
        mstrText = Nothing
    End Sub

    ''' <summary>
    ''' True if vstrText or vrectArea differ from the cached values; the new values are cached.
    ''' </summary>
    Friend Function ValuesDiffer(ByVal vstrText As String, ByVal vrectArea As Rectangle) As Boolean
        Dim blnDiffer As Boolean

        blnDiffer = (mstrText Is Nothing) OrElse (mstrText <> vstrText) OrElse (Not mrectArea.Equals(vrectArea))
        mstrText = vstrText
        mrectArea = vrectArea
        Return blnDiffer
    End Function

End Class
