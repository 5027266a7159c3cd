''' <summary>
''' Windows Forms dialog that spreads an amount to pay across case holding accounts that still have
''' money and turns the chosen amounts into holding-account payments on the master financial object.
''' The constructor stores the master financial and the amount, then SetupDisplay totals the earlier
''' holding payments and Loadfg builds one grid row per eligible account. RefreshRow fills each
''' row's Used cell, either with the earlier total or with a share taken from _remainingToPay, which
''' Loadfg resets and RefreshRow draws down. Edits to Used are clamped and retotaled, and OK swaps
''' the earlier holding payments for new ones built from the rows.
''' </summary>
Public Class frmAddHoldingAccountPayment

#Region "Variables"
    Private _MasterFinancial As Business.cMasterFinancial = Nothing
    Private _AmountToPay As Decimal = 0D
    ''' <summary>
    ''' Loadfg appends every case it opens and never clears this list, so loading again would add
    ''' the same cases a second time.
    ''' </summary>
    Public Globalcases As List(Of Business.cCase) = New List(Of Business.cCase)


    ''' <summary>
    ''' Filled once by DetermineUsedAmounts; RefreshRow reads it to decide whether a row shows an
    ''' earlier amount or draws from _remainingToPay.
    ''' </summary>
    Private _usedAmounts As SortedList(Of Int32, Decimal) = New SortedList(Of Int32, Decimal)
    ''' <summary>
    ''' Running balance: Loadfg resets it to AmountToPay and RefreshRow lowers it row by row.
    ''' </summary>
    Private _remainingToPay As Decimal = 0D
    Private _holdingPayments As List(Of Business.cPayment) = New List(Of Business.cPayment)

#End Region

#Region "Constructor"
    ''' <summary>
    ''' InitializeComponent has to run first because SetupDisplay writes to the labels, panel and
    ''' grid, and both properties are set before SetupDisplay because it reads them.
    ''' </summary>
    Public Sub New(ByVal cMF As Business.cMasterFinancial, ByVal pAmountToPay As Decimal)
        Me.InitializeComponent()

        Me.MasterFinancial = cMF
        Me.AmountToPay = pAmountToPay

        Me.SetupDisplay()
    End Sub
#End Region

#Region "Properties"
    Public Property MasterFinancial As Business.cMasterFinancial
        Get
            Return _MasterFinancial
        End Get
        Set(ByVal value As Business.cMasterFinancial)
            _MasterFinancial = value
        End Set
    End Property
    Public Property AmountToPay As Decimal
        Get
            Return Me._AmountToPay
        End Get
        Set(ByVal value As Decimal)
            Me._AmountToPay = value
        End Set
    End Property
#End Region

#Region "Private Methods"

#Region "Setup Display Methods"

    ''' <summary>
    ''' A zero or negative amount shrinks the top panel to one pixel. DetermineUsedAmounts must run
    ''' before Loadfg, or RefreshRow would find _usedAmounts empty and prefill every row from
    ''' AmountToPay.
    ''' </summary>
    Private Sub SetupDisplay()
        Dim bValue As Boolean = False

        bValue = Me.AmountToPay > 0D

        Me.lblAmountToPay.Text = Me.AmountToPay.ToString("C")
        If bValue = False Then
            Me.pnlTop.Height = 1
        End If

        Me.DetermineUsedAmounts()
        Me.Loadfg()

    End Sub
    ''' <summary>
    ''' Totals the payments already drawn from each holding account, keyed by CaseHoldingAccountID,
    ''' and keeps those payments. OK removes and disposes them from GlobalPayments and adds fresh
    ''' ones from the grid, so the earlier amounts are not counted twice; Cancel leaves them.
    ''' </summary>
    Private Sub DetermineUsedAmounts()
        For Each pChild In Me.MasterFinancial.GlobalPayments
            If pChild.CaseHoldingAccountID > 0 Then
                If Not Me._usedAmounts.ContainsKey(pChild.CaseHoldingAccountID) Then
                    Me._usedAmounts.Add(pChild.CaseHoldingAccountID, pChild.PaymentAmount)
                Else
                    Me._usedAmounts(pChild.CaseHoldingAccountID) += pChild.PaymentAmount
                End If
                Me._holdingPayments.Add(pChild)
            End If
        Next
    End Sub
#End Region

#Region "Setup Grid Methods"
    ''' <summary>
    ''' True when the grid is gone or being disposed; each grid routine exits early on it.
    ''' </summary>
    Private Function Bugoff() As Boolean
        Return Me.fg Is Nothing OrElse Me.fg.IsDisposed OrElse Me.fg.Disposing
    End Function
#Region "FG Enum"
    ''' <summary>
    ''' Grid column indexes; Fixed takes index 0, so Available is column 1 and CaseNumber is column
    ''' 4.
    ''' </summary>
    Private Enum ecol
        Fixed
        Available
        Used
        MGLCode
        CaseNumber
    End Enum
#End Region
    ''' <summary>
    ''' True for fixed header rows, for indexes past the last row, or when the grid is unusable.
    ''' </summary>
    Private Function IndexOutOfRange(ByVal index As Integer) As Boolean
        Return Bugoff() OrElse index < Me.fg.Rows.Fixed OrElse index >= Me.fg.Rows.Count
    End Function
    ''' <summary>
    ''' Clears UserData on every row, fixed ones included, then cuts the grid back to its fixed
    ''' rows.
    ''' </summary>
    Private Sub Clearfg()
        If Bugoff() Then Exit Sub

        For x As Integer = 0 To Me.fg.Rows.Count - 1
            Me.fg.Rows(x).UserData = Nothing
        Next
        Me.fg.Rows.Count = Me.fg.Rows.Fixed

    End Sub

    Private Sub Loadfg()
        If Bugoff() Then Exit Sub

        Me.Clearfg()

        If Me.MasterFinancial Is Nothing Then Exit Sub

        Me._remainingToPay = Me.AmountToPay

        Dim Acrow As C1.Win.C1FlexGrid.Row = Nothing
        Dim cCase As Business.cCase = Nothing
        Dim lstHA As List(Of Business.cCaseHoldingAccount) = Nothing
        For Each child In Me.MasterFinancial
            ' Entries without a positive CaseID are skipped before any case is opened.
            If child.CaseID <= 0 Then Continue For
            cCase = CourtGlobal.Globals.OpenGlobalCase(child.CaseID)
            Me.Globalcases.Add(cCase)

            If cCase.HoldAccountMoneyEnabled = False Then Continue For
            ' Only accounts whose TotalAmount is more than the amount tied up in pending checks
            ' get a row.
            lstHA = (From x In cCase.CaseHoldingAccounts Where (x.TotalAmount - x.AmountInPendingChecks) > 0D).ToList()
            For Each hChild In lstHA
                ' Reset to zero because btnOK_Click adds the grid amount onto AmountToUse.
                hChild.AmountToUse = 0D

                Dim hAMGLID As Integer = hChild.MasterGLID
                Dim lstCF = (From x In cCase.CaseFees Where (From y In x.CaseFeeDisbursements Where y.MasterGLID = hAMGLID).ToList().Count > 0).ToList
                ' The flat list holds every case fee disbursement that posts to the account's
                ' MasterGLID; btnOK_Click uses its first entry to choose the case fee to pay.
                hChild.DisbursementsToDrawFrom = lstCF.SelectMany(Function(x) (From y In x.CaseFeeDisbursements Where y.MasterGLID = hAMGLID)).ToList()
                hChild.CaseNumber = cCase.CaseNumber
                lstCF.Clear()
                lstCF = Nothing

                Acrow = Me.fg.Rows.Add
                Acrow.UserData = hChild
                ' The row gets its account in UserData before RefreshRow reads it, and the rows
                ' are refreshed in load order, so earlier rows take from the balance first.
                Me.RefreshRow(Acrow.Index)
            Next

        Next


        Me.SetTotal()
    End Sub

    ''' <summary>
    ''' Example with AmountToPay 100, no earlier payments and accounts with 60 and 70 available: the
    ''' first row gets 60 and leaves 40, the second gets 40 and leaves 0, and any later rows get 0.
    ''' A row whose account already has earlier payments shows that total and does not lower
    ''' _remainingToPay.
    ''' </summary>
    Private Sub RefreshRow(ByVal index As Integer)

        'check for crash landing
        If Me.Bugoff() Then Exit Sub
        If Me.IndexOutOfRange(index) Then Exit Sub

        Dim pRow As C1.Win.C1FlexGrid.Row = Me.fg.Rows(index)
        Dim usedAmount As Decimal
        usedAmount = 0D
        If pRow Is Nothing = False Then
            Dim CHA As Business.cCaseHoldingAccount = TryCast(pRow.UserData, Business.cCaseHoldingAccount)
            If CHA Is Nothing = False Then
                With CHA
                    usedAmount = If(Me._usedAmounts.ContainsKey(CHA.CaseHoldingAccountID), Me._usedAmounts(CHA.CaseHoldingAccountID), 0D)
                    pRow(ecol.Available) = .AmountAvailable
                    pRow(ecol.CaseNumber) = .CaseNumber
                    ' The GL code is looked up in the global MasterGLs collection by the account's
                    ' MasterGLID.
                    pRow(ecol.MGLCode) = CourtGlobal.Globals.MasterGLs.Item(CHA.MasterGLID).GLCode
                    If usedAmount = 0D Then
                        If Me._remainingToPay <= .AmountAvailable Then
                            pRow.Item(ecol.Used) = Me._remainingToPay
                            Me._remainingToPay = 0D
                        Else
                            pRow.Item(ecol.Used) = .AmountAvailable
                            Me._remainingToPay -= .AmountAvailable
                        End If
                    Else
                        pRow(ecol.Used) = usedAmount
                    End If
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps Used between 0 and the account's AmountAvailable; for example, with 50 available, 80
    ''' becomes 50 and -5 becomes 0. The total is recomputed after an edit in any column.
    ''' </summary>
    Private Sub fg_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.AfterEdit
        If Me.IndexOutOfRange(e.Row) Then Exit Sub

        If e.Col = ecol.Used Then
            Dim pRow As C1.Win.C1FlexGrid.Row = Me.fg.Rows(e.Row)
            If pRow Is Nothing = False Then
                Dim CHA As Business.cCaseHoldingAccount = TryCast(pRow.UserData, Business.cCaseHoldingAccount)
                If CHA Is Nothing = False Then
                    Dim usedAmount As Decimal = If(Me._usedAmounts.ContainsKey(CHA.CaseHoldingAccountID), Me._usedAmounts(CHA.CaseHoldingAccountID), 0D)
                    Dim dEdit As Decimal = FENRIZALib.Conversion.CDecFromObj(pRow.Item(ecol.Used))
                    If dEdit > CHA.AmountAvailable Then
                        pRow.Item(ecol.Used) = CHA.AmountAvailable
                    ElseIf dEdit < 0D Then
                        pRow.Item(ecol.Used) = 0
                    End If
                End If
            End If
        End If

        Me.SetTotal()

    End Sub

    Private Sub SetTotal()
        ' The label is set to zero first, so it reads zero when the grid is unusable.
        Me.lblTotal.Text = 0D.ToString("C")
        If Me.Bugoff() Then Exit Sub

        Dim total As Decimal = 0D
        For x As Integer = Me.fg.Rows.Fixed To Me.fg.Rows.Count - 1
            total += FENRIZALib.Conversion.CDecFromObj(Me.fg.Rows(x).Item(ecol.Used))
        Next
        Me.lblTotal.Text = total.ToString("C")

        ' Only warns; the grid keeps the larger amounts, and no check is made when AmountToPay is
        ' zero or negative.
        If total > Me.AmountToPay AndAlso Me.AmountToPay > 0D Then
            MessageBox.Show("Total exceeds the amount to pay.", "Amount Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
#End Region

#End Region

#Region "Control Events"
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Me.Bugoff Then Exit Sub

        Dim amountTotal As Decimal = 0D
        For x As Integer = 0 To Me.fg.Rows.Count - 1
            amountTotal += FENRIZALib.Conversion.CDecFromObj(Me.fg.Rows(x).Item(ecol.Used))
        Next

        ' With no positive total, the dialog stays open and no payments are removed or added.
        If amountTotal <= 0D Then
            MessageBox.Show("Please input at least one check amount in the grid.", "No Amount Indicated", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        amountTotal = 0D
        ' Walking backward keeps RemoveAt from shifting the entries not yet visited.
        For x As Integer = Me._holdingPayments.Count - 1 To 0 Step -1
            Me.MasterFinancial.GlobalPayments.Remove(Me._holdingPayments(x))
            Me._holdingPayments(x).Dispose()
            Me._holdingPayments.RemoveAt(x)
        Next

        Dim CHA As Business.cCaseHoldingAccount = Nothing
        For x As Integer = Me.fg.Rows.Fixed To Me.fg.Rows.Count - 1
            CHA = TryCast(Me.fg.Rows(x).UserData, Business.cCaseHoldingAccount)
            If CHA Is Nothing = False Then
                CHA.AmountToUse += FENRIZALib.Conversion.CDecFromObj(Me.fg.Rows(x).Item(ecol.Used))
                ' Rows left at zero, or accounts with no disbursement to draw from, produce no
                ' payment.
                If CHA.AmountToUse <= 0D Then Continue For
                If CHA.DisbursementsToDrawFrom Is Nothing OrElse CHA.DisbursementsToDrawFrom.Count <= 0 Then Continue For
                Dim pFirstD As Business.cCaseFeeDisbursement = CHA.DisbursementsToDrawFrom.FirstOrDefault()
                If pFirstD Is Nothing OrElse pFirstD.ParentCaseFeeDisbursements Is Nothing OrElse pFirstD.ParentCaseFeeDisbursements.ParentCaseFee Is Nothing Then Continue For

                Dim pCaseFee As Business.cCaseFee = pFirstD.ParentCaseFeeDisbursements.ParentCaseFee
                ' Every disbursement of the chosen fee gets an entry, and the whole amount goes to
                ' the first one on the account's MasterGLID. Example: disbursements 5 (GL 9), 6
                ' (GL 3) and 7 (GL 3) with 40 from a GL 3 account give {5: 0, 6: 40, 7: 0}.
                Dim disbursements As SortedList(Of Integer, Decimal) = New SortedList(Of Integer, Decimal)
                Dim assignedMoney As Boolean = False
                For Each child In pCaseFee.CaseFeeDisbursements
                    If assignedMoney = False AndAlso child.MasterGLID = CHA.MasterGLID Then
                        assignedMoney = True
                        disbursements.Add(child.CaseFeeDisbursementID, CHA.AmountToUse)
                    Else
                        disbursements.Add(child.CaseFeeDisbursementID, 0D)
                    End If
                Next

                ' The payment type is matched by its trimmed, upper-cased name "HOLDACCOUNT".
                Dim pPayment As Business.cPayment = New Business.cPayment(pCaseFee, disbursements, (From pt In CourtGlobal.Globals.PaymentTypes Where pt.PaymentType.ToUpper.Trim = "HOLDACCOUNT").FirstOrDefault().ID, CHA.ID, "")
                ' Setting CaseHoldingAccountID makes DetermineUsedAmounts count this payment as a
                ' holding-account payment.
                pPayment.CaseHoldingAccountID = CHA.CaseHoldingAccountID
                Me.MasterFinancial.AddPayment(pPayment, CourtGlobal.Globals)
            End If


        Next

        ' Setting DialogResult closes the form when it was shown with ShowDialog.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

#End Region

End Class
