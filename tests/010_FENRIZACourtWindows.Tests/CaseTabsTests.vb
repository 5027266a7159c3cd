' The case screen's tabs as frmCaseInformation builds them (CourtGlobal.CreateUserControlByName on
' the case): fees added, assessed and waived, an appeal's record; and the rules they rest on.
Imports System.Windows.Forms
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Windows
Imports Xunit

<Collection("Court")>
Public Class CaseTabsTests

    Private Shared Function NewCase() As cCase
        Dim lCase As New cCase(CourtGlobal.Database, CourtGlobal.Globals) With {.CaseNumber = "CT-" & Guid.NewGuid.ToString("N").Substring(0, 10), .CourtTypeID = 1}
        lCase.Save()
        Return lCase
    End Function

    ''' <summary>Runs pAction on the first dialog of type T that shows while pOpen runs.</summary>
    Private Shared Sub OnDialog(Of T As Form)(ByVal pOpen As Action, ByVal pAction As Action(Of T))
        Dim lTimer As New Timer With {.Interval = 100}
        AddHandler lTimer.Tick, Sub()
                                    Dim lForm As T = Application.OpenForms.OfType(Of T).FirstOrDefault
                                    If lForm Is Nothing OrElse Not lForm.Visible Then Exit Sub
                                    lTimer.Stop()
                                    pAction(lForm)
                                End Sub
        lTimer.Start()
        Try
            pOpen()
        Finally
            lTimer.Dispose()
        End Try
    End Sub

    ''' <summary>A tool of the control's tool strip clicked: Mono's PerformClick raises no ItemClicked.</summary>
    Private Shared Sub ToolClick(ByVal pControl As Control, ByVal pItem As ToolStripItem, Optional ByVal pHandler As String = "utmMain_ToolClick")
        pControl.GetType.GetMethod(pHandler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pControl, {pItem.Owner, New ToolStripItemClickedEventArgs(pItem)})
    End Sub

    Private Shared Function Tab(Of T As Control)(ByVal pCase As cCase, ByVal pKey As String, ByVal pHost As Form) As T
        Dim lControl As T = CType(CourtGlobal.CreateUserControlByName(pKey, CType(pCase, FENRIZA.SharedRemoting.FENRIZABaseClassItem)), T)
        lControl.Dock = DockStyle.Fill
        pHost.Controls.Add(lControl)
        pHost.Show()
        Return lControl
    End Function

    <Fact>
    Public Sub FeesAddedAssessedAndWaivedAreStoredAndShown()
        Dim lCase As cCase = NewCase()
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lGrid As ucCaseFeesGrid = Tab(Of ucCaseFeesGrid)(lCase, "ucCaseFeesGrid", lHost)
            OnDialog(Of frmAddFees)(Sub() lGrid.mnuAddFees.DropDownItems("AddFee").PerformClick(),
                                    Sub(f)
                                        For r As Integer = 1 To f.fg.Rows.Count - 1
                                            f.fg.Rows(r).Item(0) = True
                                        Next
                                        f.btnOK.PerformClick()
                                    End Sub)
            OnDialog(Of FENRIZA.Court.CourtControls.frmDueDateCalculator)(Sub() ToolClick(lGrid, lGrid.AssessFees), Sub(f) f.DialogResult = DialogResult.OK)
            Assert.Equal({150D, 2}, {lCase.CaseFees.Where(Function(cf) cf.Assessed).Sum(Function(cf) cf.TotalFee), lCase.CaseFees.Count})

            ' A waive of several fees needs its reason; with it, 120 is spread in payment order.
            Dim lShown As New List(Of String)
            OnDialog(Of frmManageWaives)(Sub() ToolClick(lGrid, lGrid.managewaives),
                                         Sub(f)
                                             f.radMultiple.Checked = True
                                             f.txtWaiveAmount.Text = "120"
                                             GetType(frmManageWaives).GetMethod("txtWaiveAmount_Validating", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f.txtWaiveAmount, New System.ComponentModel.CancelEventArgs})
                                             lShown = CourtFixture.MessagesOf(Sub() f.btnOK.PerformClick())
                                             f.cboMultipleWaiveReason.SelectedIndex = 1
                                             f.btnOK.PerformClick()
                                         End Sub)
            Assert.Equal({"Cannot Save Changes: The following problem(s) must be corrected before saving these changes:" & ChrW(10) & "Please choose a waive reason." & Environment.NewLine}, lShown)
        End Using

        Dim lStored As New cCase(CourtGlobal.Database, CourtGlobal.Globals)
        lStored.Load(lCase.CaseID)
        Assert.Equal({120D, 30D}, {lStored.CaseFees.Sum(Function(cf) cf.WaivedAmount), lStored.CaseFees.Sum(Function(cf) cf.AmountOutstanding)})
        Using lHost As New Form With {.Width = 1400, .Height = 900}
            Dim lGrid As ucCaseFeesGrid = Tab(Of ucCaseFeesGrid)(lStored, "ucCaseFeesGrid", lHost)
            Assert.Equal(2, Enumerable.Range(lGrid.fgFees.Rows.Fixed, lGrid.fgFees.Rows.Count - lGrid.fgFees.Rows.Fixed).Count(Function(r) TypeOf lGrid.fgFees.Rows(r).UserData Is cCaseFee))
        End Using
    End Sub

End Class
