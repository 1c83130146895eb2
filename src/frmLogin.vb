''' <summary>
''' The login: the user types or picks a name. At the program's start it logs gUser in; from the
''' memo game (gNotify.Login_mblnFromMemo) it only names a player (gNotify.Memo_mstrUserName,
''' Memo_mstrUserShortcut; "" if cancelled, "*" for a guest).
''' </summary>
Friend Class frmLogin

    Private Const mstrGUEST As String = "*"

    Public Sub New()
        InitializeComponent()
        Ty(Me, Nothing, genuForm.Login, clsUserInterface.menuResolveMode.FirstTime)
    End Sub

    ''' <summary>
    ''' Logs gUser in through the dialog. True if a user is logged in afterwards.
    ''' </summary>
    Friend Function CallShow() As Boolean
        gNotify.Login_mblnFromMemo = False
        cboUser.Text = gUser.Shortcut
        If Not Visible Then ShowDialog()
        Return gUser.IsLoggedIn
    End Function

    ''' <summary>
    ''' Each showing lists the known users again and shows the guest button only for the memo.
    ''' </summary>
    Private Sub frmLogin_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.VisibleChanged
        If Not Visible Then Exit Sub
        Dim strText As String = cboUser.Text
        cboUser.Items.Clear()
        For Each strShortcut As String In clsUser.UserShortcuts()
            cboUser.Items.Add(strShortcut)
        Next
        cboUser.Text = strText
        cmdGuest.Visible = gNotify.Login_mblnFromMemo
        If gNotify.Login_mblnFromMemo Then
            Me.Text = Ty("Mitspieler anmelden")
        Else
            Me.Text = Ty("Anmelden")
        End If
    End Sub

    Private Sub frmLogin_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Activated
        cboUser.Focus()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        Dim strName As String = Trim(cboUser.Text)
        If strName = "" Or strName = mstrGUEST Then
            MsgBox(Ty("Bitte geben Sie Ihren Namen ein."), MsgBoxStyle.Exclamation)
            cboUser.Focus()
            Exit Sub
        End If
        If gNotify.Login_mblnFromMemo Then
            gNotify.Memo_mstrUserName = strName
            gNotify.Memo_mstrUserShortcut = strName
        ElseIf Not gUser.Login(strName, strName) Then
            Exit Sub
        End If
        CloseLogin()
    End Sub

    Private Sub cmdGuest_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdGuest.Click
        gNotify.Memo_mstrUserName = Ty("Gast")
        gNotify.Memo_mstrUserShortcut = mstrGUEST
        CloseLogin()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        If gNotify.Login_mblnFromMemo Then
            gNotify.Memo_mstrUserName = ""
            gNotify.Memo_mstrUserShortcut = ""
        End If
        CloseLogin()
    End Sub

    Private Sub frmLogin_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing by the window's box is a cancel; the dialog is hidden, not destroyed.
        If e.CloseReason = CloseReason.UserClosing AndAlso DialogResult = DialogResult.None Then
            e.Cancel = True
            cmdCancel_Click(cmdCancel, EventArgs.Empty)
        End If
    End Sub

    Private Sub CloseLogin()
        gNotify.Login_mblnFromMemo = False
        ' A modal dialog ends through its result: under Mono, Hide alone leaves the owner disabled.
        If Modal Then DialogResult = DialogResult.OK Else Me.Hide()
    End Sub
End Class
