Imports System.Reflection

''' <summary>
''' Area D: the tutor. A tutorial is made as the main window makes it (menu "Neues Tutorium",
''' the dialog frmTutStart answered by a timer), then frmTutUnit plans units as the user asks.
''' The file holds 12 entries; all of them go into the tutorial.
''' </summary>
<Collection("Program")>
Public Class TutorTests
    Implements IDisposable

    ''' <summary>
    ''' Shared, so it is set only by the first instance. Every later test instance reuses the same
    ''' temporary root, and each one points clsUser.mstrPathRoot at its "root" subfolder.
    ''' </summary>
    Private Shared mstrRoot As String
    ''' <summary>
    ''' The same count goes to MakeVF when the test file is built and bounds the loop in UnitIDs, so
    ''' the two always cover the same entry numbers 1 to 12.
    ''' </summary>
    Private Const mintN_VOC As Integer = 12

    ''' <summary>
    ''' Each test gets fresh globals, a logged-in user "Test" and a visible frame. DoEvents lets the
    ''' frame's queued messages run before a test drives it.
    ''' </summary>
    Public Sub New()
        If mstrRoot Is Nothing Then
            mstrRoot = IO.Path.Combine(IO.Path.GetTempPath(), "vt_tutor_" & Guid.NewGuid().ToString("N"))
        End If
        clsUser.mstrPathRoot = IO.Path.Combine(mstrRoot, "root")
        CreateGlobals()
        gUser.Login("Test", "t")
        gfrmFrame = New frmFrame
        gfrmFrame.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Only the frame is disposed here. Nothing in this class deletes the shared temporary
        ' root.
        gfrmFrame.Dispose()
    End Sub

    Private Shared Sub InvokePrivate(ByVal vobj As Object, ByVal vstrMethod As String, ByVal ParamArray vaobjArg() As Object)
        ' Looks up a non-public instance method by name. If the name does not match, GetMethod
        ' returns Nothing and the Invoke call fails. An exception raised inside the method arrives
        ' wrapped in a TargetInvocationException.
        vobj.GetType().GetMethod(vstrMethod, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(vobj, vaobjArg)
    End Sub

    ''' <summary>
    ''' Opens the test file, chooses all its entries and starts a tutorial of the model through the
    ''' frame's menu; returns the tutor's unit as the frame shows it.
    ''' </summary>
    Private Shared Function StartTutorial(ByVal veintModel As clsTutorial.menuModel) As frmTutUnit
        Assert.True(gfrmFrame.OpenVF(FrameSelectionTests.MakeVF(mstrRoot, mintN_VOC)))
        Application.DoEvents()
        ' Calls the filter frame's select-all handler with a Nothing sender, so every one of the
        ' 12 entries is in the selection the tutorial is made from.
        InvokePrivate(gfrmFrame.FilterFrame(), "cmdSelAll_Click", Nothing, EventArgs.Empty)

        ' The timer starts before the menu handler runs, so its ticks can answer frmTutStart while
        ' that handler is still running.
        Using tim As New Windows.Forms.Timer
            tim.Interval = 50
            AddHandler tim.Tick, Sub()
                                     Dim frm As frmTutStart = Application.OpenForms.OfType(Of frmTutStart)().FirstOrDefault()
                                     ' Ticks that come before the dialog exists or becomes visible
                                     ' do nothing, so the timer keeps polling every 50 ms.
                                     If frm Is Nothing OrElse Not frm.Visible Then Exit Sub
                                     ' Stopping first means the dialog is answered once; later
                                     ' ticks cannot click OK a second time.
                                     tim.Stop()
                                     ' Exactly one option ends up checked. For Leitner, only
                                     ' optLeitner is True and the other two are False.
                                     frm.optEndDate.Checked = (veintModel = clsTutorial.menuModel.EndDate)
                                     frm.optVocsPerDay.Checked = (veintModel = clsTutorial.menuModel.VocsPerDay)
                                     frm.optLeitner.Checked = (veintModel = clsTutorial.menuModel.Leitner)
                                     frm.cmdOK.PerformClick()
                                 End Sub
            tim.Start()
            gfrmFrame.mmuTutNew_Click(gfrmFrame.mmuTutNew, EventArgs.Empty)
        End Using
        Application.DoEvents()
        Assert.True(gVFUserOpt.mblnTutActive)
        Assert.Equal(veintModel, gTutorial.Model)
        ' First throws if the frame shows no visible frmTutUnit, so a tutorial that opened no unit
        ' window fails the test here.
        Return gfrmFrame.MdiChildren.OfType(Of frmTutUnit)().First(Function(f) f.Visible)
    End Function

    Private Shared Sub Plan(ByVal vfrm As frmTutUnit, ByVal vtxt As TextBox, ByVal vstrValue As String)
        vtxt.Text = vstrValue
        ' The handler name is built from the box's name, e.g. txtSel gives "txtSel_KeyDown". The
        ' box itself is the sender, and Enter is the key that makes the form plan a unit.
        InvokePrivate(vfrm, vtxt.Name & "_KeyDown", vtxt, New KeyEventArgs(Keys.Enter))
    End Sub

    Private Shared Function UnitIDs() As List(Of Integer)
        Dim lst As New List(Of Integer)
        For intID As Integer = 1 To mintN_VOC
            ' An entry counts as part of the planned unit when its gResults value is non-zero. The
            ' list comes out in ascending entry number.
            If gResults(intID) <> 0 Then lst.Add(intID)
        Next
        Return lst
    End Function

    <Fact>
    Public Sub NewTutorial_UnitSize_PlansAUnitOfThatSize()
        Dim frm As frmTutUnit = StartTutorial(clsTutorial.menuModel.EndDate)

        Plan(frm, frm.txtSel, "7")

        Assert.Equal(7, gTutorial.UnitSelCount)
        ' The waiting entries come in the order of the selection.
        Assert.Equal(New Integer() {1, 2, 3, 4, 5, 6, 7}, UnitIDs().ToArray())
        ' Training starts with the unit.
        Dim sel As clsSelection = gfrmFrame.MakeSelection()
        Assert.Equal(7, sel.Count)
        Assert.True(gUnitOpt.mblnThisIsTutUnit)
        Assert.Equal(7, gTutorial.UsersUnitSize)
    End Sub

    <Fact>
    Public Sub Leitner_NewAndRepeatCounts_GiveTheUnit()
        Dim frm As frmTutUnit = StartTutorial(clsTutorial.menuModel.Leitner)
        Plan(frm, frm.txtNewVocs, "4")
        Dim lstFirst As List(Of Integer) = UnitIDs()
        Assert.Equal(4, lstFirst.Count)

        ' The first unit was learned: its entries are in box 1 and due since yesterday.
        Dim evals As New clsAbfEvals
        For Each intID As Integer In lstFirst
            evals.Add(intID)
        Next
        ' Writes the evaluations of the first unit back into the results. The loop then checks
        ' that each entry landed in box 1 and moves its next date one day back, so it is due now.
        gTutorial.WriteToAsk(gVF, gResults, evals, False, 1, False)
        For Each intID As Integer In lstFirst
            Assert.Equal(1, CInt(gResults.bytTutBox(intID)))
            gResults.sngTutNextDate(intID) = IntOfDtm(Now) - 1
        Next

        ' Only the repeat count is set without Enter. The Enter on txtNewVocs then plans with both
        ' counts: 3 repeats plus 2 new give the 5 checked below.
        frm.txtRepeatVocs.Text = "3"
        Plan(frm, frm.txtNewVocs, "2")

        Dim lstUnit As List(Of Integer) = UnitIDs()
        Assert.Equal(5, gTutorial.UnitSelCount)
        Assert.Equal(3, lstUnit.Where(Function(id) lstFirst.Contains(id)).Count())
        ' New entries are the ones still in the supply box, while the 3 repeats must come from the
        ' first unit's 4.
        Assert.Equal(2, lstUnit.Where(Function(id) gResults.bytTutBox(id) = clsResults.mbytTUT_BOX_SUPPLY).Count())
    End Sub

    <Fact>
    Public Sub SkippedUnit_MovesItsEntriesOneBoxOn()
        Dim frm As frmTutUnit = StartTutorial(clsTutorial.menuModel.EndDate)
        Plan(frm, frm.txtSel, "4")
        Dim lstUnit As List(Of Integer) = UnitIDs()
        Assert.All(lstUnit, Sub(id) Assert.Equal(clsResults.mbytTUT_BOX_SUPPLY, gResults.bytTutBox(id)))

        ' The warning was answered twice before: the skip asks no more.
        frm.GetType().GetField("mintSkipWarning", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(frm, 2)
        ' The sender is Nothing. With the counter already at 2, the skip moves the unit's entries
        ' on at once.
        InvokePrivate(frm, "cmdSkip_Click", Nothing, EventArgs.Empty)

        ' Each entry of the skipped unit goes from the supply box to box 1.
        Assert.All(lstUnit, Sub(id) Assert.Equal(1, CInt(gResults.bytTutBox(id))))
    End Sub

    <Fact>
    Public Sub Leitner_UnitWithoutCounts_IsRefusedWithItsMessage()
        Dim frm As frmTutUnit = StartTutorial(clsTutorial.menuModel.Leitner)
        frm.txtRepeatVocs.Text = "0"
        ' Both counts are zero, so planning selects nothing, as the assert on UnitSelCount shows.
        Plan(frm, frm.txtNewVocs, "0")
        Assert.Equal(0, gTutorial.UnitSelCount)

        Dim lstMsg As New List(Of String)
        Dim sel As clsSelection
        Using tim As New Windows.Forms.Timer
            tim.Interval = 50
            AddHandler tim.Tick, Sub()
                                     ' OpenForms is copied with ToArray because closing a form
                                     ' while enumerating the live collection would change it
                                     ' mid-loop. Any form whose type is named MessageBoxForm has
                                     ' its private msgbox_text saved and is then closed, so
                                     ' MakeSelection can return.
                                     For Each frmMsg As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                         If frmMsg.GetType().Name = "MessageBoxForm" Then
                                             Dim fld As FieldInfo = frmMsg.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                             lstMsg.Add(CStr(fld.GetValue(frmMsg)))
                                             frmMsg.Close()
                                         End If
                                     Next
                                 End Sub
            tim.Start()
            sel = gfrmFrame.MakeSelection()
        End Using

        ' The refused unit yields no selection, and the message shown must ask for the count of
        ' new or repeated entries.
        Assert.Null(sel)
        Assert.Contains(lstMsg, Function(s) s.Contains("wie viele Vokabeln Sie neu aufnehmen oder wiederholen"))
    End Sub

End Class
