Friend Module modConstants

    ' Stand-ins for the literal square brackets ([H61] and [H63] in an entry text) while the
    ' tags of a text are removed: characters of the private use area, which no text holds.
    Friend ReadOnly strH61 As String = ChrW(&HE061)
    Friend ReadOnly strH63 As String = ChrW(&HE063)

End Module
