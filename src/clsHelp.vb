''' <summary>
''' Context help: the working form names the topic (SetTopic); the help button of a dialog shows
''' the help file (Vokabeltrainer.chm beside the program) at that topic.
''' </summary>
Friend Class clsHelp

    Private Const mstrHELP_FILE As String = "Vokabeltrainer.chm"

    Friend mstrTopic As String = ""
    Friend mstrTopicCaption As String = ""
    Private mfrmTopic As Form

    ''' <summary>
    ''' The form whose help is shown next.
    ''' </summary>
    Friend Sub SetTopic(ByVal vfrm As Form)
        mfrmTopic = vfrm
        mstrTopic = vfrm.Name
        mstrTopicCaption = vfrm.Text
    End Sub

    ''' <summary>
    ''' Shows the help of the current topic: its page in the help file (with vblnIndex the index
    ''' at the topic's keyword), or a note that there is no help file.
    ''' </summary>
    Friend Sub ShowHint(ByVal vblnIndex As Boolean)
        Dim strFile As String = IO.Path.Combine(Application.StartupPath, mstrHELP_FILE)
        If Not FileExists(strFile) Then
            MsgBox(Tx(Ty("Zu '~1' ist keine Hilfe vorhanden: die Hilfedatei fehlt."), mstrTopicCaption), MsgBoxStyle.Information)
            Exit Sub
        End If
        If vblnIndex Then
            Help.ShowHelp(mfrmTopic, strFile, HelpNavigator.KeywordIndex, mstrTopic)
        Else
            Help.ShowHelp(mfrmTopic, strFile, HelpNavigator.Topic, mstrTopic & ".htm")
        End If
    End Sub
End Class
