''' <summary>
''' Lists the bonds forfeited in a date range whose forfeiture has not been realized yet (no
''' forfeiture transaction); a bond's case opens from the list to realize it. Users without the
''' BondForfeitureRealization right are told so and the form disposes itself.
''' </summary>
Public Class frmForfeitureRealization

    Public Sub New()
        InitializeComponent()
        ' Without the right, the form is disposed inside its constructor and no bonds are loaded.
        If Not CurrentUser.Rights.CanAccess("BondForfeitureRealization") Then
            MessageBox.Show("You do not have the rights to realize bond forfeitures.", "Forfeiture Realization", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Dispose()
            Exit Sub
        End If
        ' By default the range runs from one month back through today.
        dtFrom.Value = Date.Today.AddMonths(-1)
        dtTo.Value = Date.Today
        LoadBonds()
    End Sub

    Private Sub LoadBonds()
        lvBonds.Items.Clear()
        ' The upper bound is exclusive, so one day is added to take in all of the To day: To on
        ' the 15th gives ForfeitDate < midnight of the 16th. An unset To means no upper limit.
        Dim lTo As Date = If(dtTo.Value = Date.MinValue, Date.MaxValue.Date, dtTo.Value.Date.AddDays(1))
        Using lBonds As New cCaseBonds(Database, Globals)
            ' ISNULL(ForfeitTransactionID, 0) = 0 treats both a null and a zero transaction ID as
            ' not yet realized. An unset From falls back to a fixed early date.
            lBonds.LoadBySQL("SELECT * FROM tblCaseBond WHERE ForfeitDate >= @From AND ForfeitDate < @To AND ISNULL(ForfeitTransactionID, 0) = 0 ORDER BY ForfeitDate",
                             Database.Param("@From", If(dtFrom.Value = Date.MinValue, New Date(1900, 1, 1), dtFrom.Value.Date)), Database.Param("@To", lTo))
            For Each lBond As cCaseBond In lBonds
                Dim lItem As New ListViewItem(cCase.CaseNumberFromCaseID(lBond.CaseID, Database))
                lItem.SubItems.AddRange(New String() {lBond.BondNumber, lBond.DefendantName, If(lBond.BondType Is Nothing, "", lBond.BondType.Description),
                                                      lBond.BondAmount.ToString("C"), lBond.ForfeitDate.ToShortDateString})
                ' The Tag holds the CaseID, which OpenSelectedCase passes to the main form.
                lItem.Tag = lBond.CaseID
                lvBonds.Items.Add(lItem)
            Next
        End Using
        lblCount.Text = String.Format("{0} bond(s) awaiting realization", lvBonds.Items.Count)
    End Sub

    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearch.Click
        Try
            LoadBonds()
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Handles both the button and a double-click on the list.
    ''' </summary>
    Private Sub OpenSelectedCase(ByVal sender As Object, ByVal e As EventArgs) Handles btnOpenCase.Click, lvBonds.DoubleClick
        If lvBonds.SelectedItems.Count = 0 Then
            MessageBox.Show("Please select a bond.", "Forfeiture Realization", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The list is not reloaded afterwards; Search refreshes it.
        HandleToMainForm.OpenSingleCase(CInt(lvBonds.SelectedItems(0).Tag))
    End Sub

End Class
