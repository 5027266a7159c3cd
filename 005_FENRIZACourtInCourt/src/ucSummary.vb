' Shows a court summary panel for one defendant. It filters the loaded cases to that defendant and
' adds one child control per case, or per case's first charge when the MuniSystem setting is on.
' It sums the amounts outstanding and the bond available, then shows the total, the balance after
' bonds and any bond refund. Setting DefendantID rebuilds the panel at once, so Cases must be
' assigned first. Release-bond clicks from the children are raised again with the other charges'
' fees that the bond balance could cover. The print buttons let the user pick configured summary
' reports, raise one print event per case and report, and can request an email.
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business
Imports System.ComponentModel
Imports System.Collections.Generic
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.CourtControls.Touch

Imports FENRIZALib.Conversion
Imports System.Windows.Forms.Cursors
Imports CourtConstants

Partial Public Class ucSummary

    ''' <summary>
    ''' Backing field for DefendantID. Assigning through the property rebuilds the whole panel.
    ''' </summary>
    Private _defendantID As Integer = 0
    ''' <summary>
    ''' The Cases setter does not rebuild, so a new case list appears only after DefendantID is set
    ''' or SetupDisplay is called.
    ''' </summary>
    Private _cases As IEnumerable(Of cCase) = Nothing
    ''' <summary>
    ''' Charge-based children from the MuniSystem path, kept so their handlers can be detached and
    ''' they can be disposed on clear. GetAllExtraCaseFees also walks this list.
    ''' </summary>
    Private _summaryItems As New List(Of ucSummaryItem)
    ''' <summary>
    ''' Case-based children from the non-MuniSystem path, kept for the same cleanup in ClearData2.
    ''' </summary>
    Private _summaryCaseItems As New List(Of ucSummaryCaseItem)
    ''' <summary>
    ''' When raised from the case-based path, summaryItem and summary are Nothing, and only caseBond
    ''' and the fee list carry data.
    ''' </summary>
    Public Event ReleaseBondClick(ByRef caseBond As cCaseBond, ByRef summaryItem As ucSummaryItem, ByRef summary As ucSummary, ByRef extraCaseFees As List(Of cCaseFee))
    ''' <summary>
    ''' Given to each case item, and used when printing to pick the case event matching this ID.
    ''' </summary>
    Public Property SelectedEventID As Integer
    Public Property DefendantID() As Integer
        Get
            Return _defendantID
        End Get
        Set(value As Integer)
            _defendantID = value
            SetupDisplay()
        End Set
    End Property

    Public Property Cases() As IEnumerable(Of cCase)
        Get
            Return _cases
        End Get
        Set(value As IEnumerable(Of cCase))
            _cases = value
        End Set
    End Property

    Public Property DefendantName() As String
        Get
            Return DefendantLabel.Text
        End Get
        Set(value As String)
            DefendantLabel.Text = value
        End Set
    End Property

    Public Property DefendantTotal() As Decimal
        Get
            ' The label is the only store of this value, so the getter parses the FormatCurrency
            ' text back after removing the dollar sign.
            Return Convert.ToDecimal(DefendantTotalDollarLabel.Text.Replace("$", String.Empty))
        End Get
        Set(value As Decimal)
            DefendantTotalDollarLabel.Text = FormatCurrency(value, 2)
        End Set
    End Property

    Public Property TotalAfterBondsApplied() As Decimal
        Get
            Return Convert.ToDecimal(TotalAfterBondsAppliedDollarLabel.Text.Replace("$", String.Empty))
        End Get
        Set(value As Decimal)
            TotalAfterBondsAppliedDollarLabel.Text = FormatCurrency(value, 2)
        End Set
    End Property

    Public Property BondRefund() As Decimal
        Get
            Return Convert.ToDecimal(BondRefundDollarLabel.Text.Replace("$", String.Empty))
        End Get
        Set(value As Decimal)
            BondRefundDollarLabel.Text = FormatCurrency(value, 2)
        End Set
    End Property

    Public Event PrintInCourtFormWithItems(query As cQuery, items As List(Of FENRIZABaseClassItem), pCase As cCase, pEvent As cEvent, pDestinationObject As FENRIZABaseClassItem, printWithoutDialog As Boolean, ByRef querysaveheader As cQuerySaveHeader, returnPDFStream As Boolean)
    Public Event SendEmail(pcase As cCase, e As EventArgs)
    Public Event ClearAttachments(sender As Object, e As EventArgs)

    ''' <summary>
    ''' In the MuniSystem path, each case adds at most one item, built from its first charge.
    ''' </summary>
    Public Sub SetupDisplay()

        If Not CourtGlobals.Globals.Settings.MuniSystem Then
            SetupDisplay2()
            Exit Sub
        End If

        ClearData()
        If Me.Cases IsNot Nothing AndAlso Me.Cases.Count > 0 Then

            Dim CasestoUse As IEnumerable(Of cCase) = Me.Cases.Where(Function(x) x.FirstDefendantID = DefendantID)

            If CasestoUse IsNot Nothing Then

                ' The name comes from the first matching case, or is empty when no case belongs to
                ' this defendant.
                Me.DefendantName = If(CasestoUse.Count > 0, CasestoUse(0).FirstDefendantName, String.Empty)

                Dim dTotal As Decimal = 0D, dBondTotal As Decimal = 0D

                For Each pcase As cCase In CasestoUse


                    ' Cases with no charges get no item and add nothing to either total.
                    If pcase.CaseCharges IsNot Nothing AndAlso pcase.CaseCharges.Count > 0 Then


                        Dim SummaryItem As New ucSummaryItem(pcase.CaseCharges.Items(0))
                        AddHandler SummaryItem.ReleaseBondClick, AddressOf Me.ReleaseBondClick_EventHandler

                        ' The total uses the item's AmountOutstanding, while UpdateTotals later
                        ' uses TotalAmount.
                        dTotal = dTotal + SummaryItem.AmountOutstanding
                        dBondTotal = dBondTotal + SummaryItem.TotalBondAmount

                        Me.ChargesPanel.Controls.Add(SummaryItem)
                        _summaryItems.Add(SummaryItem)
                    End If
                Next

                UpdateDefendantBondsTotals(dTotal, dBondTotal)

            End If

        End If

    End Sub

    Public Sub SetupDisplay2()

        ClearData2()
        ' The panel is made visible even when there are no cases to show.
        Me.Visible = True
        If Me.Cases IsNot Nothing AndAlso Me.Cases.Count > 0 Then

            Dim CasestoUse As IEnumerable(Of cCase) = Me.Cases.Where(Function(x) x.FirstDefendantID = DefendantID)
            Dim iTotalCaseHeight As Integer = 0
            If CasestoUse IsNot Nothing Then

                Me.DefendantName = If(CasestoUse.Count > 0, CasestoUse(0).FirstDefendantName, String.Empty)


                Dim dTotal As Decimal = 0D, dBondTotal As Decimal = 0D

                For Each pcase As cCase In CasestoUse

                    Me.ChargesPanel.Visible = True
                    Dim SummaryItem As New ucSummaryCaseItem
                    SummaryItem.SelectedEventID = Me.SelectedEventID
                    SummaryItem.CaseObject = pcase
                    SummaryItem.Dock = DockStyle.Top
                    AddHandler SummaryItem.ReleaseBondClick, AddressOf Me.ReleaseBondClick_EventHandler2

                    ' Each case adds its outstanding assessed fees and the available amount of all
                    ' of its bonds.
                    dTotal = dTotal + pcase.CaseFees.GetTotalAssessedAmountOutstanding
                    dBondTotal = dBondTotal + pcase.CaseBonds.Sum(Function(x) x.BondAmountAvailable)

                    Me.ChargesPanel.Controls.Add(SummaryItem)
                    _summaryCaseItems.Add(SummaryItem)
                    iTotalCaseHeight = iTotalCaseHeight + SummaryItem.Height
                Next
                ' The scroll area is as tall as the stacked items plus a 20-pixel margin, so the
                ' last item can be reached. For example, three items of 120 pixels give a height
                ' of 380 with a fixed width of 700.
                Me.ChargesPanel.AutoScrollMinSize = New System.Drawing.Size(700, iTotalCaseHeight + 20)

                UpdateDefendantBondsTotals(dTotal, dBondTotal)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Children are disposed after their handlers are removed, so a disposed item can no longer
    ''' raise into this control.
    ''' </summary>
    Public Sub ClearData()

        If Not CourtGlobals.Globals.Settings.MuniSystem Then
            ClearData2()
            Exit Sub
        End If
        For Each summaryItem As ucSummaryItem In _summaryItems
            RemoveHandler summaryItem.ReleaseBondClick, AddressOf Me.ReleaseBondClick_EventHandler
            summaryItem.Dispose()
        Next
        _summaryItems.Clear()
        Me.ChargesPanel.Controls.Clear()
        Me.DefendantName = String.Empty
        Me.DefendantTotal = 0D
        Me.TotalAfterBondsApplied = 0D
        Me.BondRefund = 0D

    End Sub

    Public Sub ClearData2()

        For Each summaryItem As ucSummaryCaseItem In _summaryCaseItems
            RemoveHandler summaryItem.ReleaseBondClick, AddressOf Me.ReleaseBondClick_EventHandler2
            summaryItem.Dispose()
        Next
        _summaryCaseItems.Clear()
        Me.ChargesPanel.Controls.Clear()
        Me.DefendantName = String.Empty
        Me.DefendantTotal = 0D
        Me.TotalAfterBondsApplied = 0D
        Me.BondRefund = 0D

    End Sub

    ''' <summary>
    ''' Recomputes the totals from the charge items only. When there are none, as in the case-based
    ''' path, every total is set to zero.
    ''' </summary>
    Public Sub UpdateTotals()

        Dim dTotal As Decimal = 0D, dBondTotal As Decimal = 0D
        For Each summaryItem As ucSummaryItem In _summaryItems
            dTotal = dTotal + summaryItem.TotalAmount
            dBondTotal = dBondTotal + summaryItem.TotalBondAmount
        Next
        UpdateDefendantBondsTotals(dTotal, dBondTotal)

    End Sub

    ''' <summary>
    ''' Example: a total of 500 with bonds of 300 shows 200 after bonds and no refund. A total of
    ''' 200 with bonds of 350 gives -150, which shows as 0 after bonds and a refund of 150. Equal
    ''' amounts show zero for both.
    ''' </summary>
    Public Sub UpdateDefendantBondsTotals(ddefendantTotal As Decimal, ttotalBondAmount As Decimal)

        Dim dTotalAfterBondsApplied As Decimal = ddefendantTotal - ttotalBondAmount
        DefendantTotal = ddefendantTotal
        TotalAfterBondsApplied = If(dTotalAfterBondsApplied > 0D, dTotalAfterBondsApplied, 0D)
        BondRefund = If(dTotalAfterBondsApplied > 0D, 0D, dTotalAfterBondsApplied * -1)

    End Sub

    ''' <summary>
    ''' Walks the charge items in list order and skips the bond's own charge. Each charge whose
    ''' outstanding amount still fits in the remaining bond balance has its fees collected, and its
    ''' amount is taken off the balance. Example: a bond of 300 with items owing 100, 250 and 150
    ''' takes 100 (leaving 200), skips 250, then takes 150 (leaving 50).
    ''' </summary>
    Private Function GetAllExtraCaseFees(caseBond As cCaseBond) As List(Of cCaseFee)

        Dim seItem As ucSummaryItem = Nothing
        Dim lstExtraCaseFees As New List(Of cCaseFee)
        Dim dBalance As Decimal = caseBond.BondAmountAvailable
        For Each summaryItem As ucSummaryItem In Me._summaryItems
            seItem = summaryItem

            If summaryItem.CaseCharge.CaseChargeID <> caseBond.CaseChargeID AndAlso dBalance >= summaryItem.AmountOutstanding AndAlso summaryItem.AmountOutstanding > 0.00@ Then
                ' AddRange runs the query at once, so the lambda reads seItem while it still holds
                ' the current item.
                lstExtraCaseFees.AddRange(summaryItem.CaseCharge.ParentCase.CaseFees.Where(Function(x) x.CaseChargeID = seItem.CaseCharge.CaseChargeID))
                dBalance = dBalance - summaryItem.AmountOutstanding
            End If

        Next

        Return lstExtraCaseFees

    End Function

    ''' <summary>
    ''' After listeners handle the release, the case-based panel is rebuilt so new bond and fee
    ''' amounts show.
    ''' </summary>
    Private Sub ReleaseBondClick_EventHandler2(cb As cCaseBond, e As EventArgs)

        RaiseEvent ReleaseBondClick(cb, Nothing, Nothing, GetAllExtraCaseFees(cb))
        SetupDisplay2()
    End Sub

    ''' <summary>
    ''' Passes the clicked item and this control to the listener. No rebuild happens here.
    ''' </summary>
    Private Sub ReleaseBondClick_EventHandler(ByRef caseBond As cCaseBond, ByRef summaryItem As ucSummaryItem)

        RaiseEvent ReleaseBondClick(caseBond, summaryItem, Me, GetAllExtraCaseFees(caseBond))
    End Sub

    ''' <summary>
    ''' Both buttons share this handler. A button's Tag, read as Boolean, decides whether an email
    ''' follows printing.
    ''' </summary>
    Private Sub btnPrintSummary_Click(sender As Object, e As System.EventArgs) Handles btnPrintAndEmail.Click, btnPrintSummary.Click

        btnPrintSummary.Selected = False
        btnPrintAndEmail.Selected = False
        Dim bSendEmail As Boolean = False
        Dim lButton As LookupButton = TryCast(sender, LookupButton)
        If lButton IsNot Nothing Then
            bSendEmail = CBoolFromObj(lButton.Tag)
        End If


        ' Only queries flagged as ICP reports, of type "report" and with program control
        ' "icpsummary" are offered, compared without case, and sorted by description.
        Dim querylist As List(Of FENRIZABaseClassItem) = (From x In CourtGlobals.Globals.Queries Where x.ICPReport = True AndAlso String.Compare(x.QueryType, "report", True) = 0 AndAlso String.Compare(x.ProgramControl, "icpsummary", True) = 0 Order By x.Description Select x.ToBaseItem).ToList


        If querylist.Count > 0 Then

            Try

                ' The printing flag stays set for the whole dialog and print loop, and Finally
                ' clears it even if printing throws.
                CourtGlobals.Globals.InCourtPrinting = True

                If Me.Cases IsNot Nothing AndAlso Me.Cases.Count > 0 Then

                    ' The list is walked backwards so RemoveAt does not skip the next entry. The
                    ' court type comes from the first case in Cases, not just this defendant's
                    ' cases.
                    For i As Integer = querylist.Count - 1 To 0 Step -1
                        If Not DirectCast(querylist(i), cQuery).CourtTypeEnabled(Me.Cases(0).CourtTypeID) Then
                            querylist.RemoveAt(i)
                        End If
                    Next
                End If


                Dim lookupList As cLookups = ucProcessAction_Touch.CreateLookups(querylist, "QueryKey", "Description")

                Dim pEvent As cEvent = Nothing
                Dim caseEvents As New List(Of FENRIZABaseClassItem)

                Using popL As New frmPopLookups("Print", lookupList, True, False)

                    If popL.ShowDialog = Windows.Forms.DialogResult.OK Then

                        If popL.SelectedItems.Count > 0 Then
                            ' Attachments are cleared once before any report is printed for this
                            ' run.
                            RaiseEvent ClearAttachments(Me, EventArgs.Empty)

                            pEvent = Nothing
                            Dim firstCase As cCase = Nothing
                            Dim pCaseEvent As cCaseEvent = Nothing
                            For Each pcase As cCase In Me.Cases.Where(Function(x) x.FirstDefendantID = DefendantID)

                                If firstCase Is Nothing Then firstCase = pcase

                                ' caseEvents is emptied per case, so each print gets only that
                                ' case's event matching SelectedEventID, or none.
                                caseEvents.Clear()
                                pCaseEvent = (From x In pcase.CaseEvents Where x.EventID = Me.SelectedEventID).FirstOrDefault
                                If pCaseEvent IsNot Nothing Then
                                    caseEvents.Add(pCaseEvent)
                                    pEvent = pCaseEvent.ParentEvent
                                End If


                                For Each Lookup As cLookup In popL.SelectedItems

                                    Dim pQuery As cQuery = CourtGlobals.Globals.Queries.Where(Function(x) String.Compare(x.QueryKey, Lookup.Code, True) = 0).FirstOrDefault
                                    If pQuery IsNot Nothing Then
                                        ' The email choice is passed as the returnPDFStream
                                        ' argument. No save header is given.
                                        RaiseEvent PrintInCourtFormWithItems(pQuery, caseEvents, pcase, pEvent, Nothing, False, Nothing, bSendEmail)
                                    End If

                                Next
                            Next

                            If bSendEmail Then
                                ' A single email request is raised for the defendant's first case
                                ' after all reports are printed.
                                RaiseEvent SendEmail(firstCase, EventArgs.Empty)
                            End If

                        End If

                    End If
                End Using
            Finally
                CourtGlobals.Globals.InCourtPrinting = False
            End Try

        Else
            MessageBox.Show("No summary reports are configured in court type queries for this court type.", "Reports Not Configured", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' State for drag scrolling: whether a drag is in progress and the last Y position seen.
    ''' </summary>
    Dim dragging As Boolean = False
    Dim verticalStart As Integer = 0
    Private Sub ChargesPanel_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        If dragging = False Then
            dragging = True
            verticalStart = e.Location.Y
            Me.Cursor = Hand
        End If
    End Sub

    Private Sub ChargesPanel_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        If dragging = True Then
            ' Each move scrolls 15 pixels, down when the pointer is at or below the last Y and up
            ' otherwise. The value is clamped to the scroll bar's range. Later moves compare
            ' against the new position.
            If e.Location.Y >= verticalStart Then
                Dim newLoc As Integer = ChargesPanel.VerticalScroll.Value + 15
                newLoc = Math.Min(newLoc, ChargesPanel.VerticalScroll.Maximum)
                ChargesPanel.VerticalScroll.Value = newLoc
            Else
                Dim newLoc As Integer = ChargesPanel.VerticalScroll.Value - 15
                newLoc = Math.Max(newLoc, ChargesPanel.VerticalScroll.Minimum)
                ChargesPanel.VerticalScroll.Value = newLoc
                ChargesPanel.VerticalScroll.Value = newLoc
            End If
            verticalStart = e.Location.Y
        End If
    End Sub

    ''' <summary>
    ''' Ends the drag and restores the default cursor.
    ''' </summary>
    Private Sub ChargesPanel_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        dragging = False
        Me.Cursor = Cursors.Default
    End Sub
End Class
