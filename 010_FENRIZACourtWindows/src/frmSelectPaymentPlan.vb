' Shows a case's payment plans in a grid so the user can pick one, then exposes the choice through
' SelectedPlan. Assigning the plan collection, which the constructor does, empties the grid,
' applies the column visibility setting and adds one row per plan. Each row keeps its plan object
' in UserData, and RefreshRow fills the cells from it. Double-clicking a data row or pressing OK
' copies that row's plan into SelectedPlan and sets DialogResult to OK. Closing the form empties
' the grid and drops the collection.
Imports FENRIZA.Court.Business

Public Class frmSelectPaymentPlan

    ''' <summary>
    ''' The enum values, counted from zero, are used directly as grid column indexes, so their order
    ''' must match the grid's column layout.
    ''' </summary>
    Private Enum fgCol
        PaymentPlanID
        PartyID
        TotalAmount
        AmountPaid
        Balance
        Interest
        Status
        Created
    End Enum

    Private _paymentPlans As cPaymentPlans = Nothing
    Private _selectedPlan As cPaymentPlan = Nothing

    Public Sub New(ByVal pPaymentPlans As cPaymentPlans)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.PaymentPlans = pPaymentPlans

    End Sub

    Public Property PaymentPlans() As cPaymentPlans
        Get
            Return _paymentPlans
        End Get
        Set(ByVal value As cPaymentPlans)
            _paymentPlans = value
            ' The setter rebuilds the grid at once, so assigning a new collection replaces the
            ' rows instead of appending to them.
            Me.SetupDisplay()

        End Set
    End Property

#Region " Properties "

    Public ReadOnly Property SelectedPlan() As cPaymentPlan
        Get
            Return _selectedPlan
        End Get
    End Property

#End Region

#Region " Methods "

    Private Sub SetupDisplay()

        'clear row and column
        Me.ClearFG()

        'Configuration Settings
        Me.fg.Cols(CInt(fgCol.Status)).Visible = Settings.ShowCasePaymentPlanStatusInfo
        Me.fg.Cols(CInt(fgCol.Created)).Visible = Settings.ShowCasePaymentPlanStatusInfo
        Me.LoadFG()
    End Sub

#Region " Set up the Grid Structure "

    ''' <summary>
    ''' Clear the grid
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClearFG()
        'Clear the Row UserData
        For Each ro As C1.Win.C1FlexGrid.Row In Me.fg.Rows
            ' Clears the plan references held by every row, header rows included, before the data
            ' rows are cut off below.
            ro.UserData = Nothing
        Next
        ' Truncates the grid to its fixed header rows only.
        Me.fg.Rows.Count = Me.fg.Rows.Fixed
    End Sub

    ''' <summary>
    ''' Load Grid
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadFG()

        Dim row As C1.Win.C1FlexGrid.Row = Nothing
        For Each plan As cPaymentPlan In _paymentPlans
            row = Me.fg.Rows.Add
            row.UserData = plan
            ' RefreshRow reads the plan from UserData, so UserData must be set before this call.
            RefreshRow(row.Index)

        Next

    End Sub

    Public Sub RefreshRow(ByVal index As Integer)

        If Me.fg.IsDisposed OrElse Me.fg.Disposing Then
            Exit Sub
        End If

        ' Header rows and indexes past the last row are ignored.
        If index < Me.fg.Rows.Fixed OrElse index > Me.fg.Rows.Count - 1 Then
            Exit Sub
        End If

        Dim row As C1.Win.C1FlexGrid.Row = Me.fg.Rows.Item(index)
        Dim plan As cPaymentPlan = TryCast(Me.fg.Rows(index).UserData, cPaymentPlan)

        If plan Is Nothing Then
            Exit Sub
        End If

        ' Balance is derived here rather than read: a total of 500 with 120 paid shows 380, and an
        ' interest rate of 0.05 shows as 5.
        With plan
            'PaymentPlanID
            row.Item(fgCol.PaymentPlanID) = .PaymentPlanID


            'PartyID
            If .PartyID > 0 Then

                ' Looks up the party name through the owning case's parties. DirectCast requires
                ' ParentItem to be a cCase. A PartyID of zero or less, or a party with no match,
                ' leaves the cell empty.
                Dim aCaseParty As cCaseParty = DirectCast(Me.PaymentPlans.ParentItem, cCase).CaseParties.GetByPartyID(.PartyID)
                If aCaseParty IsNot Nothing Then
                    row.Item(fgCol.PartyID) = aCaseParty.DisplayName
                Else
                    row.Item(fgCol.PartyID) = ""
                End If
                aCaseParty = Nothing

            Else
                row.Item(fgCol.PartyID) = String.Empty
            End If

            'TotalAmount
            row.Item(fgCol.TotalAmount) = .TotalAmount

            'AmountPaid
            row.Item(fgCol.AmountPaid) = .AmountPaid

            'Balance
            row.Item(fgCol.Balance) = .TotalAmount - .AmountPaid

            'InterestRate
            row.Item(fgCol.Interest) = .InterestRate * 100

            'Status
            row.Item(fgCol.Status) = .Status

            'Created
            row.Item(fgCol.Created) = .CreateDate.ToString()

        End With

    End Sub

#End Region

    Private Sub CloseForm()

        'if user ckicks on empty row to the bottom of the last row, nothing happens...
        If Me.fg.Row >= Me.fg.Rows.Fixed Then
            ' TryCast yields Nothing if the current row holds no plan.
            _selectedPlan = TryCast(Me.fg.Rows(Me.fg.Row).UserData, cPaymentPlan)
            Me.DialogResult = System.Windows.Forms.DialogResult.OK

        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
    End Sub

#End Region

#Region " Events "

    Private Sub fg_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fg.MouseDoubleClick
        ' Only double-clicks on data rows close the form.
        If Me.fg.Row >= Me.fg.Rows.Fixed AndAlso Me.fg.Row <= Me.fg.Rows.Count - 1 Then
            CloseForm()
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' A current row index below Fixed points at a header row, which means no plan is selected.
        If Me.fg.Row < Me.fg.Rows.Fixed Then
            MessageBox.Show("No row selected.", "Please Select a Payment Plan", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            CloseForm()

        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub frmSelectPaymentPlan_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Me.UseWaitCursor = False
    End Sub

    Private Sub frmSelectPaymentPlan_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only the grid and the collection are released, so callers can still read SelectedPlan
        ' after ShowDialog returns.
        Me.ClearFG()
        _paymentPlans = Nothing
    End Sub

#End Region
End Class
