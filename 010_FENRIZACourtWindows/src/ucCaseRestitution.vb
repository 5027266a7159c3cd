' Shows and edits the restitution on one case charge inside a Windows Forms user control: header
' totals, restitution details with their victims, payment history, the other responsible cases,
' and each case's share of a detail. Assigning CaseCharge sets the restitution, and that setter
' runs SetupDisplay to rebuild the header and grids while the _loading flag is set. Selecting a
' detail row sets RestitutionDetail, which fills the victim panel and the responsible-amounts
' grid. Responsible cases are opened through the global case cache and held in GlobalCases;
' LoadRelatedCases fills it, and CloseGlobalCases releases it on disposal or when a different
' saved restitution is loaded. Toolbar clicks add or remove related cases and details, change
' victims or create fees, and grid edits write amounts, check data and priority back to the detail
' and its linked case fees.
Imports System.Text
Imports FENRIZA.Core
Imports FENRIZA.DradaNo

Imports FENRIZA.DradaNo.MaskDefinitionID
Imports System.Math
Imports FENRIZA.Court.Business
Imports FENRIZA.FENRIZALib
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Shared

''' <summary>
''' The base class holds the restitution as ClassObject, and every load method reads it back through
''' the Restitution property.
''' </summary>
Public Class ucCaseRestitution
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC


    Private _caseCharge As cCaseCharge = Nothing
    Private WithEvents _restitutionDetail As cRestitutionDetail
    ''' <summary>
    ''' True while grids are being filled. fgDetails_SelChange and the Enter handler return early
    ''' while it is set, so row changes made by the code do not reselect details or reload the whole
    ''' control.
    ''' </summary>
    Private _loading As Boolean
    ''' <summary>
    ''' Victim party shown in the detail panel. It is declared WithEvents so that address changes on
    ''' that party reload the panel through _CurrentVictim_ChildChanged.
    ''' </summary>
    Private WithEvents _CurrentVictim As cParty
    ''' <summary>
    ''' Address collection of the victim's case party, set in LoadDetail. Removing an address
    ''' triggers a full SetupDisplay, and saving a new one triggers LoadDetail.
    ''' </summary>
    Private WithEvents _CurrentCaseCasePartyAddresses As cCasePartyAddresses
    ''' <summary>
    ''' Open global cases responsible for this restitution, filled by LoadRelatedCases. Each case is
    ''' held once, and CloseGlobalCases releases them.
    ''' </summary>
    Private _GlobalCases As cCases
    ''' <summary>
    ''' False when the control is embedded with its own cGlobal, which makes the Load handler skip
    ''' toolbar population.
    ''' </summary>
    Private _loadToolBar As Boolean = True

    Public Shadows Event DeleteMe(ByVal sender As Object, ByVal e As EventArgs)
    Private WithEvents _ptgdbBadCheckDate As FENRIZADateBox
    ''' <summary>
    ''' These fields are Shared, so every instance of the control uses the values set by the most
    ''' recent constructor call.
    ''' </summary>
    Private Shared Globals As cGlobal = Nothing
    Private Shared Database As FENRIZADataBase = Nothing

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' When a cGlobal is supplied, the control runs embedded: the print and related-case buttons
    ''' are hidden and the toolbar is not populated. Otherwise the application's CourtGlobal globals
    ''' and database are used. CaseCharge is assigned last because its setter loads the display,
    ''' which needs Globals to be set.
    ''' </summary>
    Public Sub New(ByVal pcCaseCharge As cCaseCharge, Optional ByVal icpGlobal As cGlobal = Nothing)
        MyBase.New(pcCaseCharge.Restitution.ToBaseItem)
        InitializeComponent()

        If icpGlobal IsNot Nothing Then
            Globals = icpGlobal
            Database = icpGlobal.Database
            Me.btnPrint.Visible = False
            Me.btnRemoveCase.Visible = False
            Me.btnAddCase.Visible = False
            _loadToolBar = False
        Else
            Globals = CourtGlobal.Globals
            Database = CourtGlobal.Database
            _loadToolBar = True
        End If

        Me.CaseCharge = pcCaseCharge
        ' Keeps a delegate to utmMain_ToolClick in _toolstripHandler.
        _toolstripHandler = New ToolStripItemClickedEventHandler(AddressOf utmMain_ToolClick)
    End Sub

    ''' <summary>
    ''' A change to any restitution detail under this restitution recomputes and redisplays the
    ''' header totals.
    ''' </summary>
    Private Sub HandleChildChanged( _
       ByVal sender As Object, _
       ByVal e As BaseItemChangedEventArgs) Handles _ClassObject.ChildChanged

        If TypeOf e.Item Is cRestitutionDetail Then
            LoadHeader()
        End If

    End Sub

    ''' <summary>
    ''' Address changes on the displayed victim party reload the victim panel so the address label
    ''' stays current.
    ''' </summary>
    Private Sub _CurrentVictim_ChildChanged( _
       ByVal sender As Object, _
       ByVal e As FENRIZA.SharedRemoting.BaseItemChangedEventArgs _
       ) Handles _CurrentVictim.ChildChanged

        If TypeOf e.Item Is cPartyAddress OrElse _
            TypeOf e.Item Is cCasePartyAddress Then
            LoadDetail()
        End If


    End Sub

    ''' <summary>
    ''' Removing an address from the victim's case party reloads the whole display, not just the
    ''' victim panel.
    ''' </summary>
    Private Sub _CurrentCaseCaseParties_ChildRemoved( _
        ByVal sender As Object, ByVal e As ItemRemovedEventArgs) _
        Handles _CurrentCaseCasePartyAddresses.ItemRemoved

        If TypeOf e.ItemRemoved Is cCasePartyAddress OrElse _
            TypeOf e.ItemRemoved Is cPartyAddress Then
            SetupDisplay()
        End If
    End Sub

    Private Sub _CurrentCaseCaseParties_NewChildSaved(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.ItemAddedEventArgs) _
    Handles _CurrentCaseCasePartyAddresses.NewChildSaved

        If TypeOf e.ItemAdded Is cCasePartyAddress OrElse _
            TypeOf e.ItemAdded Is cPartyAddress Then
            LoadDetail()
        End If
    End Sub


    ''' <summary>
    ''' Created on first use with the control's shared Database and Globals. CloseGlobalCases sets
    ''' it back to Nothing, so the next access starts with an empty collection.
    ''' </summary>
    Private ReadOnly Property GlobalCases() As cCases
        Get
            If _GlobalCases Is Nothing Then
                _GlobalCases = New cCases(Database, Globals)
            End If
            Return _GlobalCases
        End Get
    End Property

    Private Property CurrentVictim() As cParty
        Get
            Return _CurrentVictim
        End Get
        Set(ByVal value As cParty)
            _CurrentVictim = value
        End Set
    End Property


    Private ReadOnly Property CaseParties() As cCaseParties
        Get
            Return CurrentCase.CaseParties
        End Get
    End Property

    ''' <summary>
    ''' The case that owns the edited charge. Victim case parties added by this control always go on
    ''' this case.
    ''' </summary>
    Private ReadOnly Property CurrentCase() As cCase
        Get
            Return _caseCharge.ParentCase
        End Get
    End Property


    ''' <summary>
    ''' Assigning a charge also assigns its restitution, which reloads the whole display through the
    ''' Restitution setter. The Enter handler reassigns the same value to force that reload.
    ''' </summary>
    Public Property CaseCharge() As cCaseCharge
        Get
            Return _caseCharge
        End Get
        Set(ByVal Value As cCaseCharge)
            _caseCharge = Value
            If Not _caseCharge Is Nothing Then
                Me.Restitution = _caseCharge.Restitution
            Else
                Me.Restitution = Nothing
            End If
        End Set
    End Property

    ''' <summary>
    ''' Switching to a different saved restitution (a new ID above 0 that differs from the current
    ''' one) first releases the held global cases, since they belong to the old restitution's
    ''' responsible cases. An unsaved replacement with ID 0 keeps them. Setting the value always
    ''' ends with SetupDisplay.
    ''' </summary>
    Private Property Restitution() As cRestitution
        Get
            Return Me.ClassObject
        End Get
        Set(ByVal Value As cRestitution)
            If Not Me.ClassObject Is Nothing AndAlso _
                Not Value Is Nothing Then
                If Not Me.ClassObject.ID = Value.ID AndAlso _
                    Value.ID > 0 Then
                    Me.CloseGlobalCases()
                End If
            End If

            Me._ClassObject = Value.ToBaseItem
            Me.SetupDisplay()
        End Set
    End Property

    ''' <summary>
    ''' Setting the selected detail immediately refreshes the victim panel through LoadDetail.
    ''' </summary>
    Public Property RestitutionDetail() As cRestitutionDetail
        Get
            Return Me._restitutionDetail
        End Get
        Set(ByVal Value As cRestitutionDetail)
            Me._restitutionDetail = Value
            Me.LoadDetail()
        End Set
    End Property


    ''' <summary>
    ''' Rebuilds the header, all four grids and the create-fees button. Each grid loader is called
    ''' with False so _loading stays True across the whole sequence; the flag is cleared just before
    ''' LoadResponsibleAmounts runs.
    ''' </summary>
    Private Sub SetupDisplay()
        If Not Me.Restitution Is Nothing Then

            Me._loading = True

            Me.LoadHeader()

            SetGridColors(Me.fgDetails, "")

            SetGridColors(Me.fgPayments, "")

            SetGridColors(Me.fgRelatedCases, "")

            SetGridColors(Me.fgResponsibleAmounts, "")


            'load payments grid
            Me.LoadPaymentsGrid(False)


            Me.LoadRelatedCases(False)

            Me.LoadDetailsGrid(False)

            ' An unsaved restitution (ID 0) gets its victim panel reloaded once more here.
            If Me.Restitution.RestitutionID = 0 Then
                Me.LoadDetail()
            End If

            ' The manual create-fees button appears only when the charge has a restitution with at
            ' least one detail, its fees are not yet created, and the AutoCreateRestitutionFees
            ' setting is off.
            Me.btnCreateFees.Visible = _
                Not Me.CaseCharge Is Nothing AndAlso _
                Not Me.CaseCharge.Restitution Is Nothing AndAlso _
                Me.CaseCharge.Restitution.RestitutionDetails.Count > 0 AndAlso _
                Not Me.CaseCharge.RestitutionFeesAreCreated AndAlso _
                Not Globals.Settings.AutoCreateRestitutionFees


            Me._loading = False

            Me.LoadResponsibleAmounts()
        End If
    End Sub


    ''' <summary>
    ''' Recalculates the total before formatting the three amounts; for example, 1234.5 becomes
    ''' $1,234.50. The responsible-amounts button shows only when more than one case shares the
    ''' restitution and its fees have been created.
    ''' </summary>
    Private Sub LoadHeader()
        If Not Me.Restitution Is Nothing Then

            Me.Restitution.SetTotalRestitutionAmount()

            lblTotalAmountOutstanding.Text = Format(Me.Restitution.TotalAmountOutstanding, "$#,##0.00")
            lblTotalAmountPaid.Text = Format(Me.Restitution.TotalAmountPaid, "$#,##0.00")
            lblTotalRestitutionAmount.Text = Format(Me.Restitution.TotalRestitutionAmount, "$#,##0.00")

            pbAmounts.Visible = _
            Me.Restitution.ResponsibleCases.Count > 1 AndAlso _
                Me.CaseCharge.RestitutionFeesAreCreated
        End If
    End Sub

    ''' <summary>
    ''' Fills fgPayments from the restitution's payment history. If reading the history fails, the
    ''' error is logged as a warning and an empty table is used, so the grid ends with only its
    ''' header row. With resetLoading True the method clears _loading at the end; with False it
    ''' leaves the flag set for the caller.
    ''' </summary>
    Private Sub LoadPaymentsGrid(Optional ByVal resetLoading As Boolean = True)
        Me._loading = True
        Dim dataT As System.Data.DataTable
        Try
            dataT = Me.Restitution.GetPaymentHistory
        Catch ex As Exception
            LogMessage("Could not Get Payment History For Restitution " & Me.Restitution.ToString & ": " & ex.Message, ex, TraceEventType.Warning, False)
            dataT = New System.Data.DataTable
        End Try

        ' Setting Rows.Count to 1 keeps only the fixed header row; every grid in this control is
        ' cleared this way.
        Me.fgPayments.Rows.Count = 1

        If Not dataT Is Nothing Then
            Dim Row As C1.Win.C1FlexGrid.Row
            Dim dr As System.Data.DataRow

            For i As Integer = 0 To dataT.Rows.Count - 1

                dr = dataT.Rows(i)

                Row = Me.fgPayments.Rows.Add
                ' The transaction ID stored on the row is the value fgPayments_BeforeEdit passes
                ' to PreviewReceipt.
                Row.UserData = Convert.ToInt32(dr("TransactionID"))
                Row.Item("CaseNumber") = dr("CaseNumber").ToString
                Row.Item("ReceiptNumber") = Convert.ToInt64(dr("ReceiptNumber"))
                Row.Item("AmountPaid") = dr("AmountPaid")
                Row.Item("CashierDate") = Convert.ToDateTime(dr("CashierDate"))

                ' The document image in the last column is the click target that
                ' fgPayments_BeforeEdit turns into a receipt preview.
                Me.fgPayments.SetCellImage( _
                    Row.Index, _
                    Me.fgPayments.Cols.Count - 1, _
                    My.Resources.Resources.Document_16)
            Next

        End If

        Me._loading = Not resetLoading

    End Sub

    ''' <summary>
    ''' Lists every responsible case except the current one in the grid, and collects all of them,
    ''' the current case included, into GlobalCases.
    ''' </summary>
    Private Sub LoadRelatedCases(Optional ByVal resetLoading As Boolean = True)

        Me._loading = True
        For Each oldRow As C1.Win.C1FlexGrid.Row In Me.fgRelatedCases.Rows
            oldRow.UserData = Nothing
        Next

        Me.fgRelatedCases.Rows.Count = 1

        Dim Row As C1.Win.C1FlexGrid.Row

        Dim pCase As cCase = Nothing
        For Each iCaseID As Integer In Me.Restitution.ResponsibleCases
            ' Each case ID is opened through the global case cache. The reference is then either
            ' kept in GlobalCases or closed right away below.
            pCase = Globals.OpenGlobalCase(iCaseID)

            If Not pCase.CaseID = CurrentCase.CaseID Then
                Row = Me.fgRelatedCases.Rows.Add
                Row.UserData = pCase.CaseID
                Row.Item("CaseNumber") = pCase.CaseNumber
                If pCase.FirstDefendant Is Nothing Then
                    Row.Item("FirstDefendant") = String.Empty
                Else
                    Row.Item("FirstDefendant") = pCase.FirstDefendant.DisplayName
                End If
            End If

            ' A case already held keeps its earlier reference, so the extra reference just opened
            ' is closed. This leaves exactly one open reference per case in GlobalCases.
            If Not Me.GlobalCases.Contains(pCase.CaseID) Then
                Me.GlobalCases.Add(pCase)
            Else
                Globals.CloseGlobalCase(pCase, False)
            End If

        Next


        Me._loading = Not resetLoading

    End Sub

    ''' <summary>
    ''' Rebuilds fgDetails with one row per restitution detail and stores the detail object in the
    ''' row's UserData. It then selects the first detail, or clears the selection when there are
    ''' none.
    ''' </summary>
    Private Sub LoadDetailsGrid(Optional ByVal resetLoading As Boolean = True)
        Me._loading = True
        Me.fgDetails.Rows.Count = 1

        Dim Row As C1.Win.C1FlexGrid.Row
        Dim rd As cRestitutionDetail
        Dim sVictimName As String = String.Empty
        ' Check dates are edited with a borderless CourtDateBox, installed as the column editor on
        ' each reload.
        Dim pDateBox As New FENRIZA.GalsaLix.CourtDateBox
        pDateBox.BorderStyle = BorderStyle.None
        Me.fgDetails.Cols("CheckDate").Editor = pDateBox
        Dim cpVictim As cCaseParty = Nothing

        For i As Integer = 0 To Me.Restitution.RestitutionDetails.Count - 1

            rd = Me.Restitution.RestitutionDetails.Items(i)

            If Me.CaseCharge IsNot Nothing AndAlso _
                Me.CaseCharge.ParentCase IsNot Nothing Then
                ' The victim name comes from the VICT case party on the charge's case, matched by
                ' party ID or original party ID. If no case party matches, the detail's own party
                ' is used when it has an ID; otherwise the name is left empty.
                cpVictim = Me.CaseCharge.ParentCase.CaseParties.GetByPartyIDOrOriginalPartyIDAndCasePartyType(rd.PartyID, "VICT")
            End If

            If cpVictim IsNot Nothing Then
                sVictimName = cpVictim.DisplayName
            Else
                If rd.PartyID > 0 Then
                    sVictimName = rd.Victim.DisplayName
                Else
                    sVictimName = String.Empty
                End If
            End If

            Row = Me.fgDetails.Rows.Add
            Row.UserData = rd

            Row.Item("Type") = rd.RestitutionType
            Row.Item("Victim") = sVictimName
            Row.Item("Amount") = rd.RestitutionAmount
            Row.Item("CheckNumber") = rd.BadCheckNumber
            ' A BadCheckDate equal to the default date value shows as an empty cell instead of a
            ' date.
            Row.Item("CheckDate") = IIf(rd.BadCheckDate = Nothing, _
                "", _
                rd.BadCheckDate.ToShortDateString)
            Row.Item("CheckAmount") = rd.BadCheckAmount

            Row.Item("Priority") = rd.PaymentPriority
            Row.Item("AmountPaid") = rd.AmountPaid
            Row.Item("AmountOutstanding") = rd.AmountOutstanding

        Next

        ' Row 1 is the first data row under the header. Setting RestitutionDetail also reloads the
        ' victim panel. Changing the victim is only enabled when a detail is present.
        If Me.Restitution.RestitutionDetails.Count > 0 Then
            Me.fgDetails.RowSel = 1
            Me.RestitutionDetail = Me.Restitution.RestitutionDetails.Items(0)
            Me.btnChangeVictim.Enabled = True
        Else
            Me.fgDetails.RowSel = 0
            Me.btnChangeVictim.Enabled = False
            Me.RestitutionDetail = Nothing
        End If

        Me._loading = Not resetLoading

    End Sub


    ''' <summary>
    ''' Fills the victim panel for the selected detail. With no detail or no victim, the panel shows
    ''' VICTIM NOT SET and CurrentVictim is cleared, which also stops its address events.
    ''' </summary>
    Private Sub LoadDetail()

        If Me.RestitutionDetail Is Nothing Then
            Me.lblVictimType.Text = String.Empty
            Me.lblVictimName.Text = "VICTIM NOT SET"
            Me.lblAddress.Text = String.Empty

            Me.CurrentVictim = Nothing
        ElseIf Me.RestitutionDetail.Victim Is Nothing Then
            Me.lblVictimType.Text = String.Empty
            Me.lblVictimName.Text = "VICTIM NOT SET"
            Me.lblAddress.Text = String.Empty

            Me.CurrentVictim = Nothing
        Else
            Dim par As cParty = Me.RestitutionDetail.Victim
            Me.CurrentVictim = Me.RestitutionDetail.Victim
            Dim cpVictim As cCaseParty = Nothing
            ' The first choice is a VICT case party on the charge's case, matched by party ID or
            ' original party ID. When found, its name and security-aware address label are shown.
            If Me.CaseCharge.ParentCaseCharges IsNot Nothing AndAlso _
                Me.CaseCharge.ParentCaseCharges.ParentCase IsNot Nothing Then
                cpVictim = Me.CaseCharge.ParentCaseCharges.ParentCase.CaseParties.GetByPartyIDOrOriginalPartyIDAndCasePartyType( _
                        Me.RestitutionDetail.Victim.PartyID, "VICT")
            End If

            If cpVictim IsNot Nothing Then
                Me.lblVictimType.Text = Me.RestitutionDetail.RestitutionType
                Me.lblVictimName.Text = cpVictim.DisplayName
                Me.lblAddress.Text = cpVictim.SecurityConciousCasePartyAddressLabel
            Else
                ' Fallback path: looks the victim up by party ID only and, when found, watches
                ' that case party's addresses through the WithEvents field.
                If Me.CaseCharge.ParentCaseCharges IsNot Nothing AndAlso _
                    Me.CaseCharge.ParentCaseCharges.ParentCase IsNot Nothing Then
                    cpVictim = Me.CaseCharge.ParentCaseCharges.ParentCase.CaseParties.GetByPartyIDCasePartyType( _
                        Me.RestitutionDetail.Victim.PartyID, "VICT")
                    If cpVictim IsNot Nothing Then
                        Me._CurrentCaseCasePartyAddresses = cpVictim.CasePartyAddresses
                    End If
                Else
                    Me._CurrentCaseCasePartyAddresses = Nothing
                End If

                Me.lblVictimType.Text = Me.RestitutionDetail.RestitutionType

                If Not cpVictim Is Nothing Then
                    lblVictimName.Text = cpVictim.DisplayName
                Else
                    lblVictimName.Text = par.DisplayName
                End If

                ' Address order of preference: the first case-party address that has a party
                ' address, then the party's first own address, then the NO ADDRESSES FOR VICTIM
                ' text.
                Dim bFound As Boolean = False
                If Not Me._CurrentCaseCasePartyAddresses Is Nothing AndAlso _
                    Me._CurrentCaseCasePartyAddresses.Count > 0 AndAlso _
                    Not Me._CurrentCaseCasePartyAddresses.Items(0).PartyAddress Is Nothing Then
                    Me.lblAddress.Text = Me._CurrentCaseCasePartyAddresses.Items(0).PartyAddress.DisplayAddressAsLabel
                    bFound = True
                End If

                If bFound = False Then
                    If par.PartyAddresses.Count > 0 Then
                        Me.lblAddress.Text = par.PartyAddresses.Items(0).DisplayAddressAsLabel
                    Else
                        Me.lblAddress.Text = "NO ADDRESSES FOR VICTIM"
                    End If
                End If

            End If
            par = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Lists every case fee, on every held global case, that is tied to the selected detail. The
    ''' group box is hidden and the grid left empty when no detail or restitution is set, when at
    ''' most one case is responsible, or when the restitution fees have not been created.
    ''' </summary>
    Private Sub LoadResponsibleAmounts()

        Me.fgResponsibleAmounts.Rows.Count = 1


        If Me.RestitutionDetail Is Nothing Then
            Me.ugbResponsibleAmounts.Visible = False
            Exit Sub
        End If
        If Me.Restitution Is Nothing Then
            Me.ugbResponsibleAmounts.Visible = False
            Exit Sub
        End If

        If Me.Restitution.ResponsibleCases.Count <= 1 OrElse _
            Not Me.CaseCharge.RestitutionFeesAreCreated Then
            Me.ugbResponsibleAmounts.Visible = False
            Exit Sub
        End If


        Me.ugbResponsibleAmounts.Visible = True

        Dim Row As C1.Win.C1FlexGrid.Row

        Dim cpCase As cCase
        Dim cpCaseFee As cCaseFee

        For Each cpCase In GlobalCases
            For Each cpCaseFee In cpCase.CaseFees
                ' Fees are matched to the detail by RestitutionDetailID. Each row shows that
                ' case's share, what that case paid, the total paid and the balance.
                If cpCaseFee.RestitutionDetailID = Me.RestitutionDetail.RestitutionDetailID Then
                    Row = Me.fgResponsibleAmounts.Rows.Add
                    Row.Item("CaseNumber") = cpCase.CaseNumber.ToString
                    Row.Item("Amount") = cpCaseFee.RestitutionTotalFee
                    Row.Item("AmountPaidByCase") = cpCaseFee.RestitutionAmountPaidByCase()
                    Row.Item("TotalPaid") = cpCaseFee.RestitutionAmountPaid
                    Row.Item("Balance") = cpCaseFee.RestitutionAmountOutstanding
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Ignored during loads so that row changes made by the code do not reselect details. Row 0 is
    ''' the header, so only rows above 0 carry a detail in UserData.
    ''' </summary>
    Private Sub fgDetails_SelChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgDetails.SelChange
        If Me._loading = True Then
            Exit Sub
        End If

        If Me.fgDetails.RowSel > 0 Then
            Me.RestitutionDetail = Me.fgDetails.Rows(Me.fgDetails.RowSel).UserData
        Else
            Me.RestitutionDetail = Nothing
        End If
        Me.LoadResponsibleAmounts()

    End Sub

    ''' <summary>
    ''' Only a click in the last column (where the document image sits) on a data row opens a
    ''' receipt. The edit is cancelled so the cell never enters edit mode.
    ''' </summary>
    Private Sub fgPayments_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgPayments.BeforeEdit
        If e.Col <> Me.fgPayments.Cols.Count - 1 Then
            Exit Sub
        End If

        If Me.fgPayments.RowSel <= 0 Then
            Exit Sub
        End If

        Application.UseWaitCursor = True

        e.Cancel = True

        Me.fgPayments.RowSel = e.Row

        PreviewReceipt(Convert.ToInt32(Me.fgPayments.Rows(Me.fgPayments.RowSel).UserData))

        Application.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Loads the transaction through the shared court data layer, renders the RECEIPT query for it
    ''' as HTML, and shows the resulting file in a modal preview. Any failure is shown in a message
    ''' box, and the wait cursor is reset in Finally on both paths.
    ''' </summary>
    Private Shared Sub PreviewReceipt(ByVal id As Integer)
        Application.UseWaitCursor = True
        Try

            Using transaction As New FENRIZA.Court.Business.cTransaction(FENRIZA.Court.Business.CourtDataLayer.DataBaseShared, FENRIZA.Court.Business.CourtDataLayer.GlobalsShared)
                transaction.Load(id)

                Using Query As FENRIZA.Court.Business.cQuery = Globals.Queries.GetQueryByKey("RECEIPT")
                    Dim oList As New List(Of FENRIZA.SharedRemoting.FENRIZABaseClassItem)
                    oList.Add(transaction.ToBaseItem)

                    Dim strFile As String = Printing.PrintPreview(Query, oList.ToArray, IReport.ExportFormatType.HTML40)

                    Using frmP As New frmDocumentPreview(strFile, False)
                        frmP.ShowDialog()
                    End Using
                End Using
            End Using

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Receipt Preview", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Application.UseWaitCursor = False
        End Try

    End Sub


    ''' <summary>
    ''' Routes toolbar and print-menu clicks. Items whose accessible name is report
    ''' (case-insensitive) carry the query ID as the third underscore-separated part of their name;
    ''' for example, a name a_b_42 prints query 42. All other items are matched by their lowercased
    ''' button name.
    ''' </summary>
    Private Sub utmMain_ToolClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles utmMain.ItemClicked, btnPrint.DropDownItemClicked

        Dim accessibleName As String = CStrFromObj(e.ClickedItem.AccessibleName).ToLower

        If accessibleName = "report" Then
            Dim ary() As String = e.ClickedItem.Name.Split("_"c)
            Me.PrintReport(CType(ary(2), Integer))
        Else
            Select Case e.ClickedItem.Name.ToLower
                Case "btnaddcase"
                    Me.AddRelatedCase()

                Case "btnremovecase"
                    Me.RemoveRelatedCase()

                Case "btnadddetail"
                    Me.AddRestitutionDetail()

                Case "btnremovedetail"
                    Me.DeleteRestitutionDetail()

                Case "btnchangevictim"
                    ShowVictimForm()

                Case "btncreatefees"
                    CreateRestitutionFees()
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Creates the Fees on the case for the Restitution if the calculations require it.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CreateRestitutionFees()
        ' The sync flag is set before SynchronizeCaseFees is called. Afterwards, both the amounts
        ' button and the create-fees button are re-evaluated from the charge's
        ' RestitutionFeesAreCreated.
        Me.CaseCharge.bSynchronizeRestitutionFees = True
        Me.CaseCharge.SynchronizeCaseFees()
        Me.pbAmounts.Visible = _
        Me.Restitution.ResponsibleCases.Count > 1 AndAlso _
            Me.CaseCharge.RestitutionFeesAreCreated

        Me.btnCreateFees.Visible = _
            Not Me.CaseCharge Is Nothing AndAlso _
            Not Me.CaseCharge.Restitution Is Nothing AndAlso _
            Not Me.CaseCharge.RestitutionFeesAreCreated

    End Sub

    ''' <summary>
    ''' Removes the selected related case from the restitution's responsible cases. Removal is
    ''' refused once that case has paid anything toward this restitution through its fees.
    ''' </summary>
    Private Sub RemoveRelatedCase()
        If Me.fgRelatedCases.Rows.Count <= 1 Then
            Exit Sub
        End If


        Dim pCase As cCase

        Try

            Dim oMessage As New StringBuilder

            Dim iRow As Integer = Me.fgRelatedCases.Row
            Dim iCaseID As Integer = CIntFromObj(Me.fgRelatedCases.Rows.Item(iRow).UserData)

            pCase = Globals.OpenGlobalCase(iCaseID)

            'make sure a payment has not been made on behalf of the restitution and fee

            Dim decAmountPaid As Decimal = 0D
            ' Sums what this case's fees linked to the restitution have paid toward it; for
            ' example, two fees with 25.00 and 10.50 give 35.50, which blocks the removal.
            For Each cpFee As cCaseFee In pCase.CaseFees
                If cpFee.RestitutionID = Me.Restitution.RestitutionID Then
                    decAmountPaid += cpFee.AmountPaidTowardRestitution
                End If
            Next

            If decAmountPaid > 0 Then
                MessageBox.Show( _
                    String.Format("This case has already payed ${0} towards this restitution.", _
                        Format(decAmountPaid, "N")), _
                        "Cannot Remove Responsibility", _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Information)
                ' The reference opened above is closed before leaving, so the global case is not
                ' left open.
                Globals.CloseGlobalCase(pCase, False)
                Exit Sub
            End If

            oMessage.Append("Are you sure you wish to remove the responsibility for this case?")

            Dim dr As DialogResult = MessageBox.Show( _
                oMessage.ToString, _
                "Confirm Removal", _
                MessageBoxButtons.YesNo, _
                MessageBoxIcon.Question)

            If dr = DialogResult.Yes Then
                If Not pCase Is Nothing Then
                    Dim cpCaseCharge As cCaseCharge = Nothing
                    ' Charges and fees are walked from the end, so indexes still point at
                    ' unvisited items if saving or deleting changes the collections.
                    For i As Integer = pCase.CaseCharges.Count - 1 To 0 Step -1
                        cpCaseCharge = pCase.CaseCharges.ElementAt(i)
                        ' Each charge on the case that is tied to this restitution loses the link
                        ' and its amount. Its fees for the restitution are then deleted and
                        ' disposed, the case leaves ResponsibleCases, and its held reference in
                        ' GlobalCases is released.
                        If cpCaseCharge.RestitutionID = Me.Restitution.RestitutionID Then
                            cpCaseCharge.RestitutionID = 0
                            cpCaseCharge.Restitution = Nothing
                            cpCaseCharge.RestitutionAmount = 0D
                            cpCaseCharge.Save()


                            Dim cpCaseFee As cCaseFee = Nothing
                            For c As Integer = pCase.CaseFees.Count - 1 To 0 Step -1
                                cpCaseFee = pCase.CaseFees.ElementAt(c)
                                If cpCaseFee.RestitutionID = Me.Restitution.RestitutionID Then
                                    cpCaseFee.Delete(True)
                                    cpCaseFee.Dispose()
                                End If
                            Next
                            Me.Restitution.ResponsibleCases.Remove(pCase.CaseID)
                            If Me.GlobalCases.Contains(pCase.CaseID) Then
                                Dim pCase1 As cCase = Me.GlobalCases(pCase.CaseID)
                                Me.GlobalCases.Remove(pCase.CaseID)
                                Globals.CloseGlobalCase(pCase1, False)
                                pCase1 = Nothing
                            End If
                        End If
                    Next
                End If

                ' With only one responsible case left, each fee on the current case that is tied
                ' to a detail has its restitution share reset to its full TotalFee.
                If Me.Restitution.ResponsibleCases.Count = 1 Then
                    ' the restitution is not done correctly and needs to be fixed
                    For Each rd As cRestitutionDetail In Me.Restitution.RestitutionDetails
                        For Each crf As cCaseFee In Me._caseCharge.ParentCase.CaseFees
                            If crf.RestitutionDetailID = rd.RestitutionDetailID Then
                                crf.RestitutionTotalFee = crf.TotalFee
                            End If
                        Next

                    Next

                Else
                    ' With several cases left, any fee whose restitution share differs from its
                    ' detail's full amount sends the user to the responsible amounts form.
                    Dim bAnswer As Boolean = True
                    For Each ppcase As cCase In Me.GlobalCases
                        For Each pCaseFee As cCaseFee In ppcase.CaseFees
                            If Me.Restitution.RestitutionDetails.Contains(pCaseFee.RestitutionDetailID) Then
                                If Not pCaseFee.RestitutionTotalFee = Me.Restitution.RestitutionDetails(pCaseFee.RestitutionDetailID).RestitutionAmount Then
                                    bAnswer = False
                                End If

                            End If
                        Next
                    Next

                    If bAnswer = False Then
                        MessageBox.Show("Please correct the responsibleamounts for this restitution.", "Action Required", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me.ShowResponsibleAmountsForm()
                    End If
                End If
            End If


            'Do not remove the close case
            Globals.CloseGlobalCase(pCase, False)

            ' Related cases and responsible amounts are reloaded last, after all changes have been
            ' saved.
            LoadRelatedCases(True)
            LoadResponsibleAmounts()
        Catch ex As Exception
            ShowError(ex, "")
        End Try


    End Sub

    ''' <summary>
    ''' Adds another case as responsible for this restitution by linking one of its charges. An
    ''' unsaved restitution is first replaced by a new saved one tied to the charge's collection, so
    ''' the other charge has a RestitutionID to point at.
    ''' </summary>
    Private Sub AddRelatedCase()
        Try
            If Me.Restitution.RestitutionID = 0 Then
                Me.Restitution = New cRestitution(Nothing, Nothing)
                Me.Restitution.ParentCollection = Me._caseCharge.ParentCaseCharges
                Me.Restitution.Save()
                Me._caseCharge.Restitution = Me.Restitution
                Me._caseCharge.Save()
            End If
            Using frm As New frmSearchCase(Nothing)
                If frm.ShowDialog() = DialogResult.OK Then
                    Dim pCase As cCase = frm.CaseFile

                    ' The charge picker follows this control's ReadOnly state.
                    Using frmRes As New frmCaseCharges(pCase.CaseCharges)
                        frmRes.ReadOnly = Me.ReadOnly

                        If frmRes.ShowDialog = DialogResult.OK Then
                            Dim pChr As cCaseCharge = frmRes.CaseCharge

                            If Not pChr Is Nothing Then
                                ' A charge can carry only one restitution, so a charge that is
                                ' already linked is rejected and the searched case is released.
                                If pChr.RestitutionID > 0 Then
                                    Dim dr As DialogResult = MessageBox.Show( _
                                        "This charge already has a restitution assigned to it. Please select another.", _
                                        "Invalid Charge", _
                                        MessageBoxButtons.OK, _
                                        MessageBoxIcon.Information)
                                    pChr = Nothing
                                    Globals.CloseGlobalCase(pCase, False)
                                    Exit Sub
                                Else

                                    ' The picked charge gets this restitution's ID, the object
                                    ' itself and the full total as its amount; AddVictims then
                                    ' runs for the restitution on that case.
                                    pChr.RestitutionID = Me.Restitution.RestitutionID
                                    pChr.RestitutionAmount = Me.Restitution.TotalRestitutionAmount
                                    pChr.Restitution = Me.Restitution
                                    pChr.Save()

                                    pCase.AddVictims(Me.Restitution)

                                    Me._caseCharge.Save()

                                    'make sure that the master restituion is set back to sync with the case fees
                                    Me.Restitution.ResponsibleCases = Nothing
                                    Me.Restitution.Save()
                                    ' SetupDisplay rebuilds all grids from the saved restitution,
                                    ' so the newly linked case appears among the related cases.
                                    SetupDisplay()
                                End If
                            End If

                            pChr = Nothing
                        End If
                    End Using


                    ' The case opened by the search is closed after the charge dialog, whether or
                    ' not a charge was chosen; the early exit above closes it itself.
                    Globals.CloseGlobalCase(pCase, False)

                End If
            End Using

        Catch ex As Exception
            ShowError(ex, "")
        End Try

    End Sub

    ''' <summary>
    ''' Adds a detail with a victim chosen in frmRestitutionVictim. An unsaved restitution is saved
    ''' first and then reloaded through the charge by its new ID, so the detail belongs to a stored
    ''' restitution.
    ''' </summary>
    Public Sub AddRestitutionDetail()

        Dim bAddedPerson As Boolean

        Try

            If Me.Restitution.RestitutionID = 0 Then
                Me.Restitution.Save()
                Dim iResID As Integer = Me.Restitution.ID
                Me.Restitution.Dispose()
                Me.CaseCharge.Restitution = Nothing
                Me.CaseCharge.RestitutionID = iResID
                Me.Restitution = Me.CaseCharge.Restitution
                Me._caseCharge.Save()
            End If


            ' The new detail is created before the dialog is shown. It is deleted again if the
            ' dialog is cancelled or the court type lacks a restitution fee.
            Dim oNewItem As cRestitutionDetail = Me.Restitution.RestitutionDetails.CreateNew
            Dim pParty As New cParty(Globals.Database, Globals)
            pParty.SuppressDirty = True


            Using frmRes As New frmRestitutionVictim(pParty, Me.CurrentCase, Globals)
                If frmRes.ShowDialog = DialogResult.OK Then
                    'Add Detail
                    If Not Me.CurrentCase Is Nothing Then

                        ' A court type whose RestitutionFeeID is 0 cannot take restitution
                        ' details. The error message names the court type and the restitution
                        ' account code.
                        If Me.CurrentCase.CourtType.RestitutionFeeID = 0 Then
                            MessageBox.Show(String.Format("The restitution fee for court Type {0} has not been configured properly on tblCourtTypeFee where SpecialUseCode = {1}", Me.CurrentCase.CourtType.CourtTypeDescription, AccountCodeType.Restitution.ToString), "Missing Configuration", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            oNewItem.Delete(True)
                        Else
                            oNewItem.PartyID = frmRes.Party.PartyID
                            oNewItem.RestitutionType = frmRes.RestitutionType
                            oNewItem.Save()

                            Dim cpCaseParty As cCaseParty = Nothing

                            ' Every held responsible case must list the victim as a VICT case
                            ' party, matched first by party ID and then by original party ID. A
                            ' missing one is created and given the security chosen in the dialog:
                            ' sealed, expunged, confidential, or restricted through
                            ' SetConfidential.
                            For Each pcase As cCase In Me.GlobalCases

                                'Check for Orig ID and Or PartyID
                                cpCaseParty = pcase.CaseParties.Where(Function(x As cCaseParty) x.CasePartyType = "VICT" AndAlso _
                                                                          x.PartyID = frmRes.Party.PartyID).FirstOrDefault

                                If cpCaseParty Is Nothing Then
                                    cpCaseParty = pcase.CaseParties.Where(Function(x As cCaseParty) x.CasePartyType = "VICT" AndAlso _
                                                                          x.OriginalPartyID = frmRes.Party.PartyID).FirstOrDefault
                                End If


                                If cpCaseParty Is Nothing Then
                                    'add it
                                    Dim pc As cCaseParty = pcase.CaseParties.CreateNew(oNewItem.RestitutionType)
                                    pc.PartyID = frmRes.Party.PartyID
                                    pc.Save()
                                    Select Case frmRes.PartySecurity
                                        Case PartySecurityType.Sealed
                                            pc.Seal(Nothing)

                                        Case PartySecurityType.Expunged
                                            pc.Expunge(Nothing)

                                        Case PartySecurityType.Confidential
                                            pc.PartySecurity = PartySecurityType.Confidential

                                        Case PartySecurityType.Restricted
                                            pc.SetConfidential(Nothing)
                                    End Select

                                End If

                            Next

                            'This always goes on the Current Case Regardless of securityType
                            cpCaseParty = CurrentCase.CaseParties.Where(Function(x As cCaseParty) x.CasePartyType = "VICT" AndAlso
                                                                  x.PartyID = frmRes.Party.PartyID).FirstOrDefault

                            If cpCaseParty Is Nothing Then
                                cpCaseParty = CurrentCase.CaseParties.Where(Function(x As cCaseParty) x.CasePartyType = "VICT" AndAlso
                                                                      x.OriginalPartyID = frmRes.Party.PartyID).FirstOrDefault
                            End If


                            ' When the current case is among the held cases, the loop above has
                            ' already added the party. This lookup then finds it, so no second
                            ' case party is created.
                            If cpCaseParty Is Nothing Then
                                'add it
                                Dim pc As cCaseParty = CurrentCase.CaseParties.CreateNew(oNewItem.RestitutionType)
                                pc.PartyID = frmRes.Party.PartyID
                                pc.Save()
                            End If

                            ' The detail is saved again once the case parties exist, and then the
                            ' victim panel and the selected row are redrawn.
                            oNewItem.Save()

                            Me.LoadDetail()
                            Me.RefreshDetailRow()
                            bAddedPerson = True
                        End If
                    End If
                Else
                    oNewItem.Delete(True)
                End If
            End Using

            'Reload the global cases
            SetupDisplay()

            ' After the full reload the new detail is the last row. It is selected, and focus goes
            ' to column 2 for editing.
            If bAddedPerson Then
                Me.fgDetails.RowSel = Me.fgDetails.Rows.Count - 1
                RefreshDetailRow()
                Me.fgDetails.Focus()
                Me.fgDetails.Select(Me.fgDetails.Rows.Count - 1, 2)
            End If

        Catch ex As Exception
            ShowError(ex, "")
        End Try

    End Sub

    ''' <summary>
    ''' Deletes the selected detail after confirmation; a detail with any payment cannot be deleted.
    ''' When the last detail goes, the restitution itself is deleted, unlinked from the charge, and
    ''' replaced by a blank unsaved one.
    ''' </summary>
    Public Sub DeleteRestitutionDetail(Optional ByVal showConfirm As Boolean = True)
        Try

            If Me.RestitutionDetail Is Nothing OrElse Me.fgDetails.Rows.Count <= 1 Then
                Exit Sub
            End If

            Dim cpRestitutionDetail As cRestitutionDetail = Me.RestitutionDetail

            Dim oMessage As New StringBuilder

            If cpRestitutionDetail.AmountPaid > 0 Then
                oMessage.Append("This restitution has had a payment made in its behalf." & vbLf)
                oMessage.Append("The detail cannot be deleted." & vbLf)
                MessageBox.Show(oMessage.ToString, "Cannot Delete", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If


            oMessage = New StringBuilder
            oMessage.Append("Are you sure you wish to delete this restitution detail?" & vbLf)

            Dim dr As DialogResult = MessageBox.Show(oMessage.ToString, "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If dr <> DialogResult.Yes Then
                Exit Sub
            End If

            ' An unsaved detail (ID 0) is not deleted from storage, but the reload below still
            ' runs.
            If cpRestitutionDetail.RestitutionDetailID <> 0 Then
                cpRestitutionDetail.Delete(True)

                If Me.CaseCharge.Restitution IsNot Nothing AndAlso _
                    Me.CaseCharge.Restitution.RestitutionDetails.Count = 0 Then
                    Me.CaseCharge.Restitution.Delete(False)
                    Me.CaseCharge.Restitution = Nothing
                    Me.CaseCharge.RestitutionID = 0
                    Me.CaseCharge.Save()
                    ' The blank restitution is built from CourtGlobal rather than from the
                    ' control's own Globals.
                    Me.Restitution = New cRestitution(CourtGlobal.Database, CourtGlobal.Globals)

                End If
            End If


            SetupDisplay()


        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Changes the victim of the selected detail. An existing party is opened from the global party
    ''' cache and closed again at the end; a detail without a party starts from a new blank party.
    ''' The chosen party is then added as a VICT case party on the held cases and on the current
    ''' case, as in AddRestitutionDetail. The function always returns Nothing.
    ''' </summary>
    Public Function ShowVictimForm() As cParty

        Dim pParty As New cParty(Globals.Database, Globals)

        Dim bIsOpen As Boolean = False

        If Me._restitutionDetail.PartyID > 0 Then
            bIsOpen = True
            pParty = Globals.OpenGlobalParty(Me._restitutionDetail.PartyID)
        Else
            pParty.SuppressDirty = True
        End If

        Using frm As New frmRestitutionVictim(pParty, Me.CurrentCase, Nothing)
            If frm.ShowDialog() = DialogResult.OK Then
                Me.RestitutionDetail.PartyID = frm.Party.PartyID
                Me.RestitutionDetail.RestitutionType = frm.RestitutionType
                Me.RestitutionDetail.Save()

                Dim cpCaseParty As cCaseParty = Nothing

                For Each pcase As cCase In Me.GlobalCases

                    'Check for Orig ID and Or PartyID
                    cpCaseParty = pcase.CaseParties.FirstOrDefault(Function(x As cCaseParty) x.CasePartyType = "VICT" AndAlso
                                                              x.PartyID = frm.Party.PartyID)

                    If cpCaseParty Is Nothing Then
                        cpCaseParty = pcase.CaseParties.FirstOrDefault(Function(x As cCaseParty) x.CasePartyType = "VICT" AndAlso
                                                              x.OriginalPartyID = frm.Party.PartyID)
                    End If

                    If cpCaseParty Is Nothing Then
                        'add it
                        Dim pc As cCaseParty = pcase.CaseParties.CreateNew(Me.RestitutionDetail.RestitutionType)
                        pc.PartyID = frm.Party.PartyID
                        pc.Save()
                        Select Case frm.PartySecurity
                            Case PartySecurityType.Sealed
                                pc.Seal(Nothing)

                            Case PartySecurityType.Expunged
                                pc.Expunge(Nothing)

                            Case PartySecurityType.Confidential
                                pc.PartySecurity = PartySecurityType.Confidential

                            Case PartySecurityType.Restricted
                                pc.SetConfidential(Nothing)
                        End Select

                    End If

                Next

                'This always goes on the Current Case Regardless of securityType
                cpCaseParty = Me.CaseParties.FirstOrDefault(Function(x As cCaseParty) x.CasePartyType = "VICT" AndAlso
                                                          x.PartyID = frm.Party.PartyID)

                If cpCaseParty Is Nothing Then
                    cpCaseParty = Me.CaseParties.FirstOrDefault(Function(x As cCaseParty) x.CasePartyType = "VICT" AndAlso
                                                          x.OriginalPartyID = frm.Party.PartyID)
                End If

                If cpCaseParty Is Nothing Then
                    'add it
                    Dim pc As cCaseParty = Me.CaseParties.CreateNew(Me.RestitutionDetail.RestitutionType)
                    pc.PartyID = frm.Party.PartyID
                    pc.Save()
                End If



                Me.LoadDetail()
                Me.RefreshDetailRow()
            End If
        End Using
        If bIsOpen Then
            Globals.CloseGlobalParty(pParty)
        End If

        Return Nothing

    End Function

    ''' <summary>
    ''' Rewrites the selected row's cells from its detail. Here the victim name comes from the
    ''' detail's own party, not from a case-party lookup as in LoadDetailsGrid.
    ''' </summary>
    Private Sub RefreshDetailRow()
        Dim r As C1.Win.C1FlexGrid.Row = Me.fgDetails.Rows(Me.fgDetails.RowSel)
        Dim rd As cRestitutionDetail = r.UserData

        If Not rd Is Nothing Then
            Dim sVictimName As String = String.Empty

            If rd.PartyID = 0 Then
                sVictimName = String.Empty
            Else
                sVictimName = rd.Victim.DisplayName
            End If
            r.Item("Type") = rd.RestitutionType
            r.Item("Victim") = sVictimName
            r.Item("Amount") = rd.RestitutionAmount
            r.Item("CheckNumber") = rd.BadCheckNumber
            r.Item("CheckDate") = IIf(rd.BadCheckDate = Nothing, _
                "", _
                rd.BadCheckDate.ToShortDateString)
            r.Item("CheckAmount") = rd.BadCheckAmount

            r.Item("Priority") = rd.PaymentPriority
            r.Item("AmountPaid") = rd.AmountPaid
            r.Item("AmountOutstanding") = rd.AmountOutstanding
        End If

    End Sub

    ''' <summary>
    ''' Writes the edited cell back to the detail in the selected row and saves it, then redraws
    ''' that row and the header totals.
    ''' </summary>
    Private Sub fgDetails_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) _
        Handles fgDetails.AfterEdit

        Dim r As C1.Win.C1FlexGrid.Row = Me.fgDetails.Rows(Me.fgDetails.RowSel)
        Dim rd As cRestitutionDetail = r.UserData

        Select Case Me.fgDetails.Cols(e.Col).Name
            Case "CheckNumber"
                ' A check number that converts to 0 is stored as an empty string; any other value
                ' is stored as the integer's text.
                If CIntFromObj(r.Item("CheckNumber")) = 0 Then
                    rd.BadCheckNumber = ""
                Else
                    rd.BadCheckNumber = CIntFromObj(r.Item("CheckNumber")).ToString
                End If
                rd.Save()

            Case "CheckDate"
                ' A value that cannot be turned into a date clears the cell and leaves the detail
                ' unsaved.
                Try
                    rd.BadCheckDate = CDateFromObj(r.Item("CheckDate"))
                    rd.Save()

                Catch ex As Exception
                    r.Item("CheckDate") = ""
                End Try

            Case "CheckAmount"
                rd.BadCheckAmount = CDecFromObj(r.Item("CheckAmount"))
                rd.Save()

            Case "Amount"
                Dim decAmount As Decimal = CDecFromObj(r.Item("Amount"))

                ' CheckAllAmounts decides how a new amount is applied. An amount below what has
                ' already been paid is refused and the cell reverted. Success just sets the
                ' amount. UpdateResponsibleCases also pushes it to every linked fee on the held
                ' cases. RedoResponsibleAmounts asks first and then opens the responsible amounts
                ' form.
                Select Case Me.Restitution.CheckAllAmounts(decAmount, rd.RestitutionDetailID)
                    Case cRestitution.eCheckAllAmountsResult.AmountLessThanAmountPaid
                        MessageBox.Show("This amount is less than the amount that has ALREADY been paid on the restititon.", "Invalid Amount", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        r.Item("Amount") = Me.Restitution.RestitutionDetails(rd.RestitutionDetailID).RestitutionAmount
                        e.Cancel = True

                    Case cRestitution.eCheckAllAmountsResult.Success
                        rd.RestitutionAmount = decAmount

                    Case cRestitution.eCheckAllAmountsResult.UpdateResponsibleCases
                        Dim pCase As cCase
                        For Each pCase In Me.GlobalCases
                            Dim pFee As cCaseFee
                            For Each pFee In pCase.CaseFees
                                If pFee.RestitutionDetailID = rd.RestitutionDetailID Then
                                    ' Each linked fee takes the new amount as its restitution
                                    ' share and has its outstanding balance recomputed before it
                                    ' is saved.
                                    pFee.RestitutionTotalFee = decAmount
                                    pFee.SetRestitutionAmountOutstanding()
                                    pFee.Save()
                                End If
                            Next
                        Next
                        rd.RestitutionAmount = decAmount

                    Case cRestitution.eCheckAllAmountsResult.RedoResponsibleAmounts
                        ' The old amount is kept so that a No answer can restore both the detail
                        ' and the cell.
                        Dim decOldAmount As Decimal = rd.RestitutionAmount
                        rd.RestitutionAmount = CDecFromObj(r.Item("Amount"))
                        If MessageBox.Show("The responsible amounts will need to be redone. Do you wish to continue?", "Must Redo Responsible Amounts", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            rd.RestitutionAmount = decAmount
                            ShowResponsibleAmountsForm()
                        Else
                            rd.RestitutionAmount = decOldAmount
                            r.Item("Amount") = Me.Restitution.RestitutionDetails(rd.RestitutionDetailID).RestitutionAmount
                            e.Cancel = True
                        End If

                End Select
                ' The detail is saved on every branch, including the refused and reverted ones.
                rd.Save()


            Case "Priority"
                rd.PaymentPriority = CIntFromObj(r.Item("Priority"))
                rd.Save()

                ' The payment priority is copied to every fee tied to this detail on the held
                ' cases.
                For Each pCase As cCase In Me.GlobalCases
                    For Each pFee As cCaseFee In pCase.CaseFees
                        If pFee.RestitutionDetailID = rd.RestitutionDetailID Then
                            pFee.RestitutionPaymentPriority = CIntFromObj(r.Item("Priority"))
                            pFee.Save()
                        End If
                    Next
                Next
        End Select

        Me.RefreshDetailRow()

        Me.LoadHeader()

    End Sub

    ''' <summary>
    ''' Releases every held global case and drops the collection. The charge's own case is closed
    ''' only when more than one reference to it is open, so its last reference stays open; every
    ''' case is removed from the collection either way. The loop runs backwards because RemoveAt
    ''' shifts later items.
    ''' </summary>
    Private Sub CloseGlobalCases()
        Try
            ' Runs only when global cases are held. Otherwise nothing is done.
            If Not Me._GlobalCases Is Nothing Then

                Dim pCase As cCase = Nothing

                For i As Integer = Me.GlobalCases.Count - 1 To 0 Step -1
                    pCase = Me.GlobalCases.Items(i)

                    If Not pCase Is Nothing Then
                        If Not pCase.CaseID = Me._caseCharge.CaseID OrElse _
                            Globals.GlobalCaseRefenceCount(pCase.CaseID) > 1 Then
                            Globals.CloseGlobalCase(pCase, False)
                        End If
                        Me.GlobalCases.RemoveAt(i)
                    End If
                Next
                Me.GlobalCases.Dispose()
                ' Resetting the field lets GlobalCases create a fresh collection on next use.
                Me._GlobalCases = Nothing

            End If
        Catch ex As Exception
            ShowError(ex, "")
        End Try

    End Sub

    ''' <summary>
    ''' Releases the held global cases when the control is disposed; errors are shown rather than
    ''' thrown.
    ''' </summary>
    Private Sub ucCaseRestitution_Disposed( _
        ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Me.Disposed


        Try

            Me.CloseGlobalCases()

        Catch ex As Exception
            ShowError(ex, "")
        End Try

    End Sub

    ''' <summary>
    ''' On entering the control, unless a load is under way, the charge is refreshed and reassigned
    ''' to itself. This runs both setters and rebuilds the whole display from current data.
    ''' </summary>
    Private Sub ucCaseRestitution_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Me.Enter

        If Me._loading = True Then Exit Sub

        Me._caseCharge.Refresh()
        Me.CaseCharge = Me.CaseCharge

    End Sub

    ''' <summary>
    ''' Only standalone use fills the toolbar with restitution forms and reports; their clicks go to
    ''' utmMain_ToolClick.
    ''' </summary>
    Private Sub ucCaseRestitution_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If _loadToolBar Then
            CourtGlobal.PopulateFormsOnToolbar( _
                Me.utmMain, "Restitution", Me.btnPrint, AddressOf Me.utmMain_ToolClick, AddressOf frmMain.HandleToolStripMenuItemDropDownOpened, 0)
        End If
    End Sub

    ''' <summary>
    ''' Splits the detail's amount evenly over the held cases. Each share is rounded to cents away
    ''' from zero, and what remains is divided over the cases left: for example, 100.00 over 3 gives
    ''' 33.33, then 66.67/2 = 33.335 rounds to 33.34, then 33.33 is left. Each linked fee whose
    ''' restitution share equals one of these shares then removes that share from the list,
    ''' searching from the end.
    ''' </summary>
    Private Function JointAndSeverally( _
        ByVal pRDID As Integer) As Boolean

        Dim iTotal As Integer = Me.GlobalCases.Count
        Dim decAmount As Decimal = Me.Restitution.RestitutionDetails(pRDID).RestitutionAmount
        Dim decDivy As Decimal = 0
        Dim lsts As New List(Of Decimal)

        For i As Integer = 0 To Me.GlobalCases.Count - 1

            decDivy = Round(decAmount / iTotal, 2, MidpointRounding.AwayFromZero)
            decAmount = decAmount - decDivy
            iTotal -= 1
            lsts.Add(decDivy)
        Next

        For Each pcase As cCase In Me.GlobalCases
            For Each pFee As cCaseFee In pcase.CaseFees
                If pFee.RestitutionDetailID = pRDID Then
                    If lsts.Contains(pFee.RestitutionTotalFee) Then
                        Dim idx As Integer = -1
                        For i As Integer = lsts.Count - 1 To 0 Step -1
                            If lsts(i) = pFee.RestitutionTotalFee Then
                                idx = i
                                Exit For
                            End If
                        Next

                        If idx >= 0 And idx <= lsts.Count - 1 Then
                            lsts.RemoveAt(idx)
                        Else
                            Return False
                        End If
                        idx = -1
                    End If
                End If
            Next
        Next

        Return True

    End Function


    ''' <summary>
    ''' Prints the chosen query for the detail in the selected row, and a row must be selected. The
    ''' restitution's case is passed along only when the restitution's parent collection belongs to
    ''' a case.
    ''' </summary>
    Public Sub PrintReport(ByVal piQueryID As Integer)


        If Me.fgDetails.Row <= 0 Then
            MessageBox.Show("Please select a Restitution Detail before printing.", "No Restitution Detail Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim oPBI As cRestitutionDetail = _
            Me.fgDetails.Rows.Item(Me.fgDetails.RowSel).UserData
            Dim oQuery As cQuery = CourtGlobal.Globals.Queries.Item(piQueryID)

            Dim oList As New List(Of FENRIZABaseClassItem)
            oList.Add(oPBI.ToBaseItem)

            Dim pcase As cCase = Nothing

            'Sometimes the restitute is loaded from fee grid
            If Not Me.Restitution.ParentCollection Is Nothing AndAlso _
                TypeOf Me.Restitution.ParentCollection.ParentItem Is cCase Then
                pcase = Me.Restitution.ParentCollection.ParentItem
            End If

            Printing.Print(oQuery, oList.ToArray, _
                pcase, Nothing, Nothing, "", 1, True, False, False, Nothing)


            oList.Clear()
            oList = Nothing
            pcase = Nothing


    End Sub

    Private Sub pbAmounts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbAmounts.Click
        ShowResponsibleAmountsForm()
    End Sub

    ''' <summary>
    ''' After OK, the current row is set to -1 and back. This changes the selection twice, so
    ''' fgDetails_SelChange reloads the detail and its responsible amounts.
    ''' </summary>
    Private Sub ShowResponsibleAmountsForm()
        Using frm As New frmRestitutionAmounts(Me.Restitution, Globals)
            If frm.ShowDialog() = DialogResult.OK Then
                Dim iCurrRow As Integer = Me.fgDetails.Row
                If iCurrRow >= Me.fgDetails.Rows.Fixed Then
                    Me.fgDetails.Row = -1
                    Me.fgDetails.Row = iCurrRow
                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Read-only mode stops editing in the details grid and disables the whole toolbar.
    ''' </summary>
    Public Overrides Property [ReadOnly]() As Boolean
        Get
            Return MyBase.ReadOnly
        End Get
        Set(ByVal Value As Boolean)
            MyBase.ReadOnly = Value

            Me.fgDetails.AllowEditing = Not Value
            Me.utmMain.Enabled = Not Value

        End Set
    End Property

    ''' <summary>
    ''' Paid and outstanding amounts are display-only, so edits in those columns are cancelled
    ''' before they start.
    ''' </summary>
    Private Sub fgDetails_StartEdit(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgDetails.StartEdit
        Select Case Me.fgDetails.Cols(e.Col).Name
            Case "AmountPaid", "AmountOutstanding"
                e.Cancel = True
        End Select
    End Sub

End Class
