Friend Module modForms

    ' --- Main windows ---
    Friend gfrmFrame As frmFrame
    Friend gfrmOutputFrame As frmOutputFrame
    ' The filter as a modal dialog (the filter of the frame is its MDI child).
    Friend gfrmFilterModal As frmFilter

    ''' <summary>The forms of the program (for window places, colours and texts).</summary>
    Friend Enum genuForm
        Frame = 0
        Break
        Connect
        Crossword
        DBCat
        DBEdit
        DBEditOpt
        DBTables
        DBTwins
        DBView
        Evaluate
        ExamResult
        ExportDB
        FilterOpt
        Filter_MdiChild
        Filter_Modal
        Login
        MedShow
        Media
        Memo
        MemoImages
        Options
        Pause
        PrintCard
        PrintCardInfo
        TextFile
        Training
        TutEnd
        TutProgress
        TutUnit
        TutUnitOpt
        ZReadVocVT2
        ZWavTrim
    End Enum

    ' Forms that the program closes itself (their closing is no user's closing).
    Private mlstClosingByProgram As New List(Of Form)

    ''' <summary>
    ''' Creates the modal filter if it does not exist (or was disposed).
    ''' </summary>
    Friend Sub CreateFrmFilterModal()
        If gfrmFilterModal Is Nothing OrElse gfrmFilterModal.IsDisposed Then
            gfrmFilterModal = New frmFilter
        End If
    End Sub

    ''' <summary>
    ''' Shows a form without making it modal and brings it to the front.
    ''' </summary>
    Friend Sub FormShow(ByVal vfrm As Form, ByVal veintForm As genuForm)
        DoNothingWith(veintForm)
        If Not vfrm.Visible Then vfrm.Show()
        If vfrm.WindowState = FormWindowState.Minimized Then vfrm.WindowState = FormWindowState.Normal
        vfrm.BringToFront()
    End Sub

    ''' <summary>
    ''' Hides a form; its activation is reset so that the next showing sets it up again.
    ''' </summary>
    Friend Sub FormHide(ByVal vfrm As Form, ByVal veintForm As genuForm, ByRef rblnActivated As Boolean)
        DoNothingWith(veintForm)
        rblnActivated = False
        If vfrm.Modal Then
            ' A modal dialog ends with its result (Cancel if none was set).
            If vfrm.DialogResult = DialogResult.None Then vfrm.DialogResult = DialogResult.Cancel
        End If
        vfrm.Hide()
    End Sub

    ''' <summary>
    ''' Shows a form modal. Mono raises a dialog's Activated only when a window manager reports it
    ''' active (none does without one that names the active window); it is raised once shown.
    ''' </summary>
    Friend Sub ShowModal(ByVal vfrm As Form, ByVal vOwner As IWin32Window)
        If Type.GetType("Mono.Runtime") IsNot Nothing Then
            RemoveHandler vfrm.Shown, AddressOf DialogShown
            AddHandler vfrm.Shown, AddressOf DialogShown
        End If
        vfrm.ShowDialog(vOwner)
    End Sub

    Private Sub DialogShown(ByVal sender As Object, ByVal e As EventArgs)
        If Not Form.ActiveForm Is sender Then RaiseActivated(CType(sender, Form))
    End Sub

    ''' <summary>
    ''' Raises the Activated event of a form (where Mono leaves it out).
    ''' </summary>
    Friend Sub RaiseActivated(ByVal vfrm As Form)
        GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(vfrm, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Closes a form by the program (its FormClosing sees no user's closing).
    ''' </summary>
    Friend Sub FormClose(ByVal vfrm As Form)
        mlstClosingByProgram.Add(vfrm)
        Try
            vfrm.Close()
        Finally
            mlstClosingByProgram.Remove(vfrm)
        End Try
    End Sub

    ''' <summary>
    ''' True when the user closes the form (its close button, Alt+F4); False when the program
    ''' closes it (FormClose), Windows shuts down or the main window closes it.
    ''' </summary>
    Friend Function UserIsClosing(ByVal vfrm As Form, ByVal e As FormClosingEventArgs) As Boolean
        If mlstClosingByProgram.Contains(vfrm) Then Return False
        ' A hidden form is closed by the program (FormHide, then Close), never by the user.
        If Not vfrm.Visible Then Return False
        ' A modal dialog whose result is set is ended by the program.
        If vfrm.Modal AndAlso vfrm.DialogResult <> DialogResult.None Then Return False
        Return e.CloseReason = CloseReason.UserClosing
    End Function

    ''' <summary>
    ''' Sets the title of a form.
    ''' </summary>
    Friend Sub SetFrmTitle(ByVal vfrm As Form, ByVal vstrTitle As String)
        If vfrm.Text <> vstrTitle Then vfrm.Text = vstrTitle
    End Sub

End Module
