''' <summary>
''' Starts a new tutorial on a selection, or changes the schedule of the running one: the model
''' (end date, new entries a day, or Leitner) and the tutor's box system.
''' </summary>
Friend Class frmTutStart

    Private mblnNew As Boolean
    Private mSelection As clsSelection
    Private mblnActivated As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Ty(Me, ToolTip1, modForms.genuForm.TutUnit, clsUserInterface.menuResolveMode.FirstTimeStoreIDs)
    End Sub

    ''' <summary>
    ''' Shows the dialog: with vblnNew a new tutorial on the entries of vSelection, else a new
    ''' schedule for the running one. OK when the tutorial was made or changed (and saved).
    ''' </summary>
    Friend Function CallShow(ByVal vblnNew As Boolean, ByVal vSelection As clsSelection, ByVal veintModel As clsTutorial.menuModel) As DialogResult
        Prepare(vblnNew, vSelection, veintModel)
        MousePointerDefault()
        Return Me.ShowDialog(gfrmFrame)
    End Function

    ''' <summary>
    ''' Fills the dialog for CallShow.
    ''' </summary>
    Friend Sub Prepare(ByVal vblnNew As Boolean, ByVal vSelection As clsSelection, ByVal veintModel As clsTutorial.menuModel)
        mblnNew = vblnNew
        mSelection = vSelection
        lblCount.Text = Tx(Ty("Vokabeln im Tutorium: ~1§§"), CultStr(vSelection.Count))
        optEndDate.Checked = (veintModel = clsTutorial.menuModel.EndDate)
        optVocsPerDay.Checked = (veintModel = clsTutorial.menuModel.VocsPerDay)
        optLeitner.Checked = (veintModel = clsTutorial.menuModel.Leitner)
        If vblnNew Then
            dtpEnd.Value = Now.Date.AddDays(30)
        Else
            dtpEnd.Value = MaxDate(gTutorial.EndDate, Now.Date.AddDays(1))
            txtVocsPerDay.Value = Math.Max(1, Math.Min(1000, gTutorial.VocsPerDay))
        End If
        cboSys.Items.Clear()
        For intI As Integer = 1 To gLearnSystems.Count
            cboSys.Items.Add(gLearnSystems.mSys(intI).mstrName)
        Next intI
        If cboSys.Items.Count > 0 Then cboSys.SelectedIndex = 0
        cboSys.Enabled = vblnNew
        Me.Text = IIf(vblnNew, Ty("Neues Tutorium§§"), Ty("Tutorium ändern§§"))
    End Sub

    Private Shared Function MaxDate(ByVal vdtmA As Date, ByVal vdtmB As Date) As Date
        If vdtmA > vdtmB Then Return vdtmA
        Return vdtmB
    End Function

    Friend ReadOnly Property ChosenModel() As clsTutorial.menuModel
        Get
            If optLeitner.Checked Then Return clsTutorial.menuModel.Leitner
            If optVocsPerDay.Checked Then Return clsTutorial.menuModel.VocsPerDay
            Return clsTutorial.menuModel.EndDate
        End Get
    End Property

    ''' <summary>
    ''' Makes or changes the tutorial as chosen and saves it with the user's data of the file.
    ''' </summary>
    Friend Sub Apply()
        If mblnNew Then
            gTutorial.Create(ChosenModel, mSelection, gVF, gResults, gLearnSystems.mSys(Math.Max(1, cboSys.SelectedIndex + 1)), dtpEnd.Value, CInt(txtVocsPerDay.Value))
            gVFUserOpt.mblnTutActive = True
        Else
            gTutorial.ChangeSchedule(ChosenModel, dtpEnd.Value, CInt(txtVocsPerDay.Value))
        End If
        gNotify.TutUnit_mblnNextUnit = True
        gAct.SaveVT3VFUser(gVF, gUser, gVFUserOpt, gResults, gTutorial)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        If mSelection Is Nothing OrElse mSelection.Count = 0 Then
            MsgBox(Ty("Bitte wählen Sie zuerst Vokabeln für das Tutorium aus!§§"))
            Exit Sub
        End If
        If optEndDate.Checked AndAlso dtpEnd.Value.Date <= Now.Date Then
            MsgBox(Ty("Das Enddatum muss in der Zukunft liegen!§§"))
            Exit Sub
        End If
        Apply()
        Me.DialogResult = DialogResult.OK
        FormHide(Me, modForms.genuForm.TutUnit, mblnActivated)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
        FormHide(Me, modForms.genuForm.TutUnit, mblnActivated)
    End Sub

    Private Sub optModel_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optEndDate.CheckedChanged, optVocsPerDay.CheckedChanged, optLeitner.CheckedChanged
        dtpEnd.Enabled = optEndDate.Checked
        txtVocsPerDay.Enabled = optVocsPerDay.Checked
    End Sub

End Class
