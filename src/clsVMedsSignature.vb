''' <summary>Names the media of an entry's line by the line's index (clsVEntry.VMedsOfSignature).</summary>
Friend Class clsVMedsSignature

    Friend mintIVLin As Integer = -1

    Friend Sub New()
    End Sub

    Friend Sub New(ByVal vintIVLin As Integer)
        mintIVLin = vintIVLin
    End Sub

    Friend ReadOnly Property IsEmpty() As Boolean
        Get
            Return mintIVLin < 0
        End Get
    End Property

End Class
