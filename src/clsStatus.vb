''' <summary>
''' The status line of the main window: the file and its entry count (written by the frame), and
''' the selection: number of selected entries, its topic and the chapter of the current entry.
''' </summary>
Friend Class clsStatus

    Friend mintSelected As Integer = 0
    Friend mstrTopic As String = ""
    Friend mstrChapter As String = ""

    ''' <summary>
    ''' The selection's part of the status line.
    ''' </summary>
    Friend Function Caption() As String
        Dim strText As String = ""
        If mintSelected > 0 Then strText = Tx(Ty("~1 ausgewählt"), CultStr(mintSelected))
        If mstrTopic <> "" Then strText = strText & IIfStr(strText = "", "", " – ") & mstrTopic
        If mstrChapter <> "" Then strText = strText & IIfStr(strText = "", "", " – ") & Tx(Ty("Kapitel: ~1"), mstrChapter)
        Return strText
    End Function

    ''' <summary>
    ''' Shows the status line in the main window (the selection only while a file is open).
    ''' </summary>
    Friend Sub Show()
        If gfrmFrame Is Nothing OrElse gfrmFrame.IsDisposed Then Exit Sub
        gfrmFrame.ShowStatus()
        Dim strText As String = Caption()
        If strText <> "" AndAlso gAct.PathFile <> "" Then gfrmFrame.lblStatus.Text = gfrmFrame.lblStatus.Text & " | " & strText
    End Sub
End Class
