' Code-behind for the cashier form, covering construction, form lifecycle events, menu and toolbar
' dispatch, and the state properties. Each constructor overload first runs the parameterless one,
' which builds the shared master financial object, registers a placeholder case, starts the flash
' timer and attaches shared-event handlers. The overloads then either start a new transaction for
' a case or reopen one by ID. Menu clicks are turned into toolbar clicks so that rights checks and
' command dispatch happen in utmMain_ToolClick. Closing is allowed only when
' CloseTransaction(True) succeeds, and then every owned object is disposed and the shared handlers
' are removed.
Imports FENRIZA
Imports FENRIZA.Court.Business
Imports FENRIZA.Court
Imports Infragistics.Win.UltraWinTabbedMdi
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinGrid
Imports System.Threading
Imports FENRIZA.SharedRemoting
Imports C1.Win.C1FlexGrid

Partial Public Class frmCashier2
    Inherits DradaNo.FENRIZAForm

#Region "Class fields"
    ''' <summary>
    ''' Cases that take part in the current transaction; the constructor seeds it with the
    ''' placeholder case, and FormClosing releases each entry through CloseGlobalCase before
    ''' clearing the list.
    ''' </summary>
    Private _transactionCases As New Generic.List(Of Business.cCase)
    ''' <summary>
    ''' Backing field for Mode; it starts as None until a transaction sets a mode.
    ''' </summary>
    Private _mode As ReceiptMode = ReceiptMode.None
    ''' <summary>
    ''' Drives FlashingButtons every 500 ms once the constructor wires it; DisposeMyStuff stops,
    ''' unhooks and disposes it.
    ''' </summary>
    Private WithEvents FlashTimer As System.Windows.Forms.Timer = New System.Windows.Forms.Timer
#End Region

#Region "Dispose Methods"
#End Region

#Region "creator/ destructor"
    ''' <summary>
    ''' Base constructor that every overload chains to, so the setup here always runs before any
    ''' transaction is started or opened.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        SetTextOn_lblReplacePaymentWithThisText()

        ' The group boxes are hidden inside one SuspendLayout/ResumeLayout pair so the form
        ' performs a single layout pass instead of one per control.
        Me.SuspendLayout()
        Me.ugbReceiptInfo.Visible = False
        Me.ugbCaseFees.Visible = False
        Me.ugbNonCaseFees.Visible = False
        Me.ugbPayments.Visible = False
        Me.UgbImport.Visible = False
        Me.ResumeLayout()


        ' The master financial object must exist before the placeholder case is added to it
        ' further down, and before Mode can push values into cMF.
        _MasterFinancial = New cMasterFinancial(CourtGlobal.Globals)

        ' CashierMe is reached through the type name, so it is a shared event that keeps a
        ' reference to this form until the handler is removed in DisposeMyStuff.
        AddHandler frmCaseInformation.CashierMe, AddressOf CashierCasefromInfo

        Me.UpdateMenu()

        ' A placeholder case with CaseID -1 becomes the first entry of _transactionCases and is
        ' also registered with the master financial object.
        _NonCase = New cCase(CourtGlobal.Database, CourtGlobal.Globals)
        _NonCase.CaseID = -1
        _transactionCases.Add(_NonCase)

        _MasterFinancial.AddCase(_NonCase)

        ' The problems button stays hidden here, and the timer that ticks FlashingButtons is
        ' started right away.
        btnProblems.Visible = False
        FlashTimer.Interval = 500
        AddHandler FlashTimer.Tick, AddressOf Me.FlashingButtons
        FlashTimer.Enabled = True

        CourtGlobal.SetGridColors(fgPayments)

        ' Adds a "Problem" cell style copied from the Normal style but with a yellow background,
        ' for marking case rows in fgCases2.
        Me.fgCases2.Styles.Add("Problem", Me.fgCases2.Styles.Normal).BackColor = Color.Yellow

        ' register for NSFCharge additions to update the balance shown when those are added
        AddHandler cTransactionPayment.AddNSFCharge, AddressOf HandleNSFChargeAdded

        ' enable import/export if user has rights
        Me.menuImportExport.Visible = CourtGlobal.Database.CurrentUser.Rights.CanAccess("ImportExportPayments")

        'press focus to form after load to prevent autocomplete from taking focus away after party is selected
        Me.Focus()
    End Sub

    ''' <summary>
    ''' Open this cashier form and create a new Transaction offset from the selected case.
    ''' </summary>
    Public Sub New(ByVal pcCase As cCase, Optional ByVal pbCloseAfterPost As Boolean = False, Optional ByVal PostSilent As Boolean = False, Optional ByVal OpenPaymentPlanID As Integer = 0, Optional ByVal UpdateTableName As String = "", Optional ByVal UpdateFieldName As String = "", Optional ByVal UpdateTableID As Integer = 0, Optional ByVal AutoDispositionType As String = "")

        ' Runs the full base setup first; the option fields are assigned before
        ' StartNewTransaction so they are already in place while the transaction is built.
        Me.New()

        _CloseAfterPost = pbCloseAfterPost
        _PostSilent = PostSilent
        _UpdateTableName = UpdateTableName
        _UpdateFieldName = UpdateFieldName
        _UpdateTableID = UpdateTableID
        _AutoDispositionType = AutoDispositionType
        ' setup the transaction
        StartNewTransaction(pcCase, , , OpenPaymentPlanID)

    End Sub

    ''' <summary>
    ''' Open this Cashier instance with a transaction from the start
    ''' </summary>
    Public Sub New(ByVal TransactionID As Integer, Optional ByVal PostSilent As Boolean = False)

        ' Same pattern as the case overload: base setup first, then the silent-post flag, then the
        ' existing transaction is loaded by its ID.
        Me.New()
        _PostSilent = PostSilent
        ' setup the transaction
        OpenExistingTransactionByTransactionID(TransactionID)

    End Sub

    ''' <summary>
    ''' Replaces the label text with a persisted override stored under this form's Name; when no
    ''' entry matches the control name, the designer text stays.
    ''' </summary>
    Private Sub SetTextOn_lblReplacePaymentWithThisText()

        Dim savedTextList As List(Of FENRIZA.SharedRemoting.PersistText)
        savedTextList = PersistUI.GetTextPersistData(Name)

        'look for textbox name
        With lblReplacePaymentPlanWithThisText
            ' Matches on the literal control name, so renaming the label in the designer would
            ' stop the override from being applied.
            Dim _txtPersist As FENRIZA.SharedRemoting.PersistText = savedTextList.Where(Function(x) x.ControlName = "lblReplacePaymentPlanWithThisText").FirstOrDefault

            'now check retrieved _txtPersist value
            If _txtPersist IsNot Nothing Then
                .Text = _txtPersist.TextReplacement
            End If
        End With

    End Sub
    ''' <summary>
    ''' Detaches the shared-event and drop-down handlers and tears down the flash timer, so neither
    ''' the shared events nor the timer can call into this form afterwards.
    ''' </summary>
    Private Sub DisposeMyStuff()
        Clear_pnlCases()
        RemoveHandler frmCaseInformation.CashierMe, AddressOf CashierCasefromInfo
        ' un-register for NSFCharge additions
        RemoveHandler cTransactionPayment.AddNSFCharge, AddressOf HandleNSFChargeAdded
        RemoveHandler btnOpenCase.DropDownItemClicked, AddressOf HandleToolClick
        ' The Nothing check makes repeated calls harmless, because the timer field is cleared
        ' after it is disposed.
        If FlashTimer IsNot Nothing Then
            FlashTimer.Stop()
            FlashTimer.Enabled = False
            RemoveHandler FlashTimer.Tick, AddressOf FlashingButtons
            FlashTimer.Dispose()
            FlashTimer = Nothing
        End If
    End Sub
#End Region

#Region "Form level"
    ''' <summary>
    ''' When _immediateClose has been set, the form returns Cancel as soon as it is shown and closes
    ''' without further work.
    ''' </summary>
    Private Sub frmCashier2_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If _immediateClose Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' A modal instance has no MDI tab, so only MDI-hosted instances go on to decorate their tab.
    ''' </summary>
    Private Sub frmCashier2_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        If Me.Modal = True Then Exit Sub

        ' Assumes the MDI parent is a frmMain; the tab image is set only the first time, while it
        ' is still empty.
        Dim oTab As MdiTab = CType(Me.MdiParent, frmMain).utMDI.TabFromForm(Me)
        If oTab IsNot Nothing Then
            If oTab.Settings.TabAppearance.Image Is Nothing Then
                oTab.Settings.TabAppearance.Image = My.Resources.Sign_Dollar_Green
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closing proceeds only if CloseTransaction(True) reports success; otherwise the close is
    ''' cancelled and all state is kept.
    ''' </summary>
    Private Sub frmCashier2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If CloseTransaction(True) Then
            e.Cancel = False
            If cMF IsNot Nothing Then
                cMF.Dispose()
            End If
            ' The placeholder case is in this list, so it is released through CloseGlobalCase here
            ' and is also disposed further down.
            If _transactionCases IsNot Nothing Then
                For Each oItem As cCase In _transactionCases
                    CourtGlobal.Globals.CloseGlobalCase(oItem)
                Next
                _transactionCases.Clear()
                _transactionCases = Nothing
            End If

            ' Every owned object is disposed and its field set to Nothing, so later event
            ' callbacks find Nothing rather than a disposed instance.
            If _PartialPaymentStream IsNot Nothing Then _PartialPaymentStream.Dispose()
            _PartialPaymentStream = Nothing

            HandleToMainForm = Nothing

            If _transaction IsNot Nothing Then _transaction.Dispose()
            _transaction = Nothing
            If _MasterFinancial IsNot Nothing Then _MasterFinancial.Dispose()
            _MasterFinancial = Nothing

            If _transactionParty IsNot Nothing Then _transactionParty.Dispose()
            _transactionParty = Nothing

            If _NonCase IsNot Nothing Then _NonCase.Dispose()
            _NonCase = Nothing

            ' un-register for NSFCharge additions
            RemoveHandler cTransactionPayment.AddNSFCharge, AddressOf HandleNSFChargeAdded

        Else
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' bFormLoaded is set in the Finally block as well, so it ends up True even when a step throws;
    ''' the exception itself still propagates because there is no Catch.
    ''' </summary>
    Private Sub frmCashier_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            Me.lblAccountingDate.Text = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime.ToShortDateString
            UpdateMenu()

            Me.btnEditTransaction.Visible = CourtGlobal.Database.CurrentUser.Rights.CanAccess("ModifyTransaction")
            Me.chkApplyOverageAsRefund.Visible = False

            LoadPartyCombos()
            bFormLoaded = True
            ' The escrow picker is bound to a blank escrow account object, with EscrowAccountID as
            ' its value field and the global escrow account list as its display source, and Init
            ' is called last after all of these are set.
            Me.pittEscrowAccount.FENRIZASelectedObject = _dummyEscrowAccount
            Me.pittEscrowAccount.FENRIZAValueFieldName = "EscrowAccountID"
            Me.pittEscrowAccount.SetTranslationFromFieldDefaults()
            Me.pittEscrowAccount.FENRIZADisplayClassObject = CourtGlobal.Globals.EscrowAccounts
            Me.pittEscrowAccount.Init()

            ' handle the Escrow Account label/textbox fields and ESCROW payment type combinations.
            If CourtGlobal.Globals.PaymentTypes.GetByPaymentType("ESCROW") Is Nothing Then
                ' hide the labels/textbox when no escrow payment type is defined for the client.

                'must set tabstop property like this before setting visible false or will receive error
                Me.pittEscrowAccount.TabStop = False
                ' With no ESCROW payment type configured, the escrow controls are hidden and the
                ' receipt address block is moved up to fixed pixel positions.
                Me.lblEscrowAccount.Visible = False
                Me.lblEscrowBalance.Visible = False
                Me.pittEscrowAccount.Visible = False
                Me.lblBal.Visible = False

                ' shift up
                'use designer values.  tab control is not anchored although on form designer it looks like it is so need more work to anchor props of ctls.
                Me.lblReceiptName.Top = 203
                ' Each label sits 3 px below its textbox (for example 203 against 200), and the
                ' rows are spaced 23 px apart: 200, 223, 246, 269.
                Me.txtReceiptName.Top = 200
                Me.lblAddress1.Top = 226
                Me.txtAddress1.Top = 223
                Me.lblAddress2.Top = 249
                Me.txtAddress2.Top = 246
                Me.lblCity.Top = 272
                Me.txtCity.Top = 269
                Me.lblState.Top = 272
                Me.txtState.Top = 269
                Me.lblZip.Top = 272
                Me.txtZip.Top = 269
                Me.lblComment.Top = 272
            End If
            ' Party combos are filled only when an earlier step has requested it through
            ' bSetPartyCombos.
            If bSetPartyCombos Then
                SetPartyCombos()
            End If

            Me.MainFenrizaContainerControl.Visible = True
            ' A new blank cTransaction becomes the container's bound object, and the class
            ' assigner is then reset and reloaded so the bound controls pick it up.
            Me.MainFenrizaContainerControl.ClassObject = New cTransaction(CourtGlobal.DataLayer.DataBase, CourtGlobal.DataLayer.Globals)
            If Me.MainFenrizaContainerControl.FENRIZAClassAssigner IsNot Nothing Then
                Me.MainFenrizaContainerControl.FENRIZAClassAssigner.Reset(Me.MainFenrizaContainerControl)
                Me.MainFenrizaContainerControl.FENRIZAClassAssigner.ReloadAll()
            End If


            ' The payment location and refund reason inputs are shown only when their lookup
            ' groups exist; otherwise they stay hidden.
            Dim bLookup As Boolean = CourtGlobal.Globals.Lookups.LookupGroupExists("CashierPaymentLocations")
            PaymentLocLabel.Visible = bLookup
            PaymentLocFenrizaTranslatedTextBox.Visible = bLookup

            bLookup = CourtGlobal.Globals.Lookups.LookupGroupExists("RefundReasons")
            RefundReasonLabel.Visible = bLookup
            RefundReasonFenrizaTranslatedTextBox.Visible = bLookup

        Finally
            bFormLoaded = True
        End Try

    End Sub

    ''' <summary>
    ''' The print shortcut only works while the print button is enabled, so it follows the same
    ''' availability as the button.
    ''' </summary>
    Private Sub frmCashier2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyData = CourtGlobal.CourtKeys.Print Then
            If Me.btnPrintReceipt.Enabled Then
                Me.CreateReceipt(_transaction)
            End If
        End If
    End Sub

    Private Sub HandlePaymentPlanCreated(ByVal pPaymentPlanID As Integer)
        PaymentPlanID = pPaymentPlanID
    End Sub

    ''' <summary>
    ''' Menu items are mapped to their matching toolbar buttons and forwarded as synthetic clicks,
    ''' so they share the toolbar's rights check and dispatch; items that are not listed are
    ''' ignored.
    ''' </summary>
    Private Sub mnuCashier2_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles msCashier2.ItemClicked

        Dim oClicked As System.Windows.Forms.ToolStripItemClickedEventArgs = Nothing
        Dim oControl As Object = Nothing
        Select Case e.ClickedItem.Name
            Case mnuOpen.Name
                oClicked = New System.Windows.Forms.ToolStripItemClickedEventArgs(Me.btnOpenExisting)
                oControl = Me.btnOpenExisting
            Case mnuNew.Name
                oClicked = New System.Windows.Forms.ToolStripItemClickedEventArgs(Me.btnNew)
                oControl = Me.btnNew
            Case mnuAddCase.Name
                oClicked = New System.Windows.Forms.ToolStripItemClickedEventArgs(Me.btnAddCase)
                oControl = Me.btnAddCase
            Case mnuAddFee.Name
                oClicked = New System.Windows.Forms.ToolStripItemClickedEventArgs(Me.btnAddFee)
                oControl = Me.btnAddFee
            Case mnuAddPayment.Name
                oClicked = New System.Windows.Forms.ToolStripItemClickedEventArgs(Me.btnAddPayment)
                oControl = Me.btnAddPayment
            Case mnuReceipt.Name
                oClicked = New System.Windows.Forms.ToolStripItemClickedEventArgs(Me.btnPostTransaction)
                oControl = Me.btnPostTransaction
            Case mnuSaveTrans.Name
                oClicked = New System.Windows.Forms.ToolStripItemClickedEventArgs(Me.btnSaveTransaction)
                oControl = Me.btnSaveTransaction
        End Select

        If oClicked IsNot Nothing Then
            ' send to toolbar handler
            utmMain_ToolClick(oControl, oClicked)
        End If

    End Sub

    ''' <summary>
    ''' Shared dispatcher for the toolbar, the info menu and the import/export menu. Report items
    ''' are handled first; every other item is gated by the user's rights on its AccessibleName.
    ''' </summary>
    Private Sub utmMain_ToolClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles utmMain.ItemClicked, mnuInfo.DropDownItemClicked, menuImportExport.DropDownItemClicked

        Try
            Dim oItem As String = FENRIZALib.Conversion.CStrFromObj(e.ClickedItem.AccessibleName).Trim
            ' if this is the print report, then look at the ReportReference property of the tool to determine what report.
            'if the tool is not enabled, then use security access.
            Select Case oItem.ToLower
                Case "report"

                    ' The report number is the third underscore-separated part of the item name:
                    ' for a name such as "mnu_Report_7" the split gives three parts, and CInt of
                    ' "7" prints report 7.
                    Dim sKey As String = e.ClickedItem.Name
                    Dim sReportNumber() As String = sKey.Split("_"c)
                    PrintReport(CInt(sReportNumber(2)))
                    Exit Sub

                Case Else

            End Select
            ' An item with an empty AccessibleName skips the rights check completely.
            If oItem.Length > 0 Then
                If Not CourtGlobal.CurrentUser.Rights.CanAccess(oItem) Then
                    MessageBox.Show("You do not have permission to perform this operation.", "Insufficient Rights", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If
            ' Dispatch uses the lower-cased item Name, so each Case string must also be lower
            ' case; the later entries are written in lower case directly instead of calling
            ' ToLower.
            Select Case e.ClickedItem.Name.ToLower
                Case "btnaddcase".ToLower
                    OpenSearchCaseForm()
                Case "btnaddpayment".ToLower
                    ShowAddPayment()
                Case "btnaddpaymentfromholdingaccount".ToLower
                    ShowAddHoldAccountPayment()
                Case btnAddPaymentFromRorG.Name.ToLower
                    ShowAddRorGPayment()
                Case "btnaddfee".ToLower
                    OpenFeesForm()
                Case "btnnew".ToLower
                    StartNewTransaction()
                Case "btnposttransaction".ToLower
                    PostTransaction()
                    ' A successful post returns OK when the form was opened with close-after-post,
                    ' and setting DialogResult closes a dialog shown modally.
                    If _transaction IsNot Nothing AndAlso _CloseAfterPost Then
                        Me.DialogResult = DialogResult.OK
                    End If

                Case "btnprintreceipt".ToLower
                    CreateReceipt(_transaction)
                Case "btnopenexisting".ToLower
                    ' An existing receipt is opened only after the current transaction closes
                    ' successfully.
                    If CloseTransaction(True) Then OpenReceipt()
                Case "btnedittransaction".ToLower
                    EditTransaction()

                Case "btnimages".ToLower
                    ShowReceiptImages()
                Case "btntransactiondetail".ToLower
                    ShowReport("TransactionDetail")
                Case "btnpaymentimages".ToLower
                    ShowPaymentImages()
                Case "btnimport".ToLower
                    SelectImportFile()
                Case "btnexport".ToLower
                    SelectExportFile()
                Case "btnsavetransaction"
                    SaveTransactionForLaterUse()
                Case "btndeletesavedtransaction"
                    DeleteSavedTransaction()
                Case "btncreatepaymentplan"
                    CreatePaymentPlan()
                Case "btnaddfeetoallcases"
                    AddFeeToCases()
                Case "btnsearchnsf"
                    OpenTransactionByNSFCheck()

            End Select

        Catch ex As OverflowException
            'do nothing
        Catch ex As Exception
            ' For example, a report name with fewer than three parts or a non-numeric third part
            ' ends up here and is shown as an error, while a number too large for Integer raises
            ' OverflowException and is ignored silently.
            CourtGlobal.ShowError(ex)
        End Try

    End Sub

#End Region

#Region "Transaction Control"


#End Region

#Region "Properties"

    Private _holdAccountsEnabled As Boolean = False
    Private _RGAccountsEnabled As Boolean = False
    Private WithEvents _EditTransaction As FENRIZA.Court.Business.cEdittoTransaction = Nothing
    Public EditTransactionDate As DateTime = DateTime.MinValue
    Public EditTransactionPartyID As Integer = 0
    Private WithEvents _PartialPaymentStream As FENRIZA.Court.Business.cPartialPaymentStream = Nothing
    Private ListofSubDistricts As cListofSubDistricts
    Private mbLoadingfgCases2 As Boolean = False
    Private _Enabled As Boolean = True
    Private _PaymentPlanID As Integer = 0
    Private _OpenPaymentPlan As Boolean = True
    Private _CloseAfterPost As Boolean = False
    Private _PostSilent As Boolean = False
    Private _UpdateTableName As String = String.Empty
    Private _UpdateFieldName As String = String.Empty
    Private _UpdateTableID As String = 0
    Private _AutoDispositionType As String = String.Empty
    Private _paymentLocation As String = String.Empty
    Private _refundReason As String = String.Empty
    Private bFormLoaded As Boolean = False
    Private bSetPartyCombos As Boolean = False
    Private mbLoadingCombo As Boolean = False
    Private listCaseBondCases As New List(Of cCase)
    Private listcboFromCaseParty As New List(Of cCashierParty)
    Private listcboOBOCasePartyID As New List(Of cCashierParty)

    Public Property PaymentPlanID() As Integer
        Get
            Return _PaymentPlanID
        End Get
        Set(ByVal value As Integer)
            _PaymentPlanID = value
        End Set
    End Property

    ''' <summary>
    ''' Setting this value also enables or disables the form's controls through SetControlsEnabled.
    ''' </summary>
    Private Property ThisFormEnabled() As Boolean
        Get
            Return _Enabled
        End Get
        Set(ByVal value As Boolean)
            _Enabled = value
            SetControlsEnabled(_Enabled)
        End Set
    End Property

    Private Property ImportDocument() As FENRIZA.Court.Business.cDocument
        Get
            Return _ImportDocument
        End Get
        Set(ByVal value As FENRIZA.Court.Business.cDocument)
            _ImportDocument = value
        End Set
    End Property

    Private Property ImportFile() As cImportPaymentFile
        Get
            Return _ImportFile
        End Get
        Set(ByVal value As cImportPaymentFile)
            _ImportFile = value
        End Set
    End Property

    ''' <summary>
    ''' The mode is copied into the master financial object, and the import group box is shown only
    ''' for the three import modes; when cMF is Nothing, only the field is updated.
    ''' </summary>
    Private Property Mode() As ReceiptMode
        Get
            Return _mode
        End Get
        Set(ByVal value As ReceiptMode)
            _mode = value
            If cMF IsNot Nothing Then
                cMF.Mode = value
                If _mode = ReceiptMode.Import OrElse _mode = ReceiptMode.ImportPosted OrElse Mode = ReceiptMode.ImportSaved Then
                    Me.UgbImport.Visible = True
                    Exit Property
                End If
                Me.UgbImport.Visible = False
            End If
        End Set
    End Property

    ''' <summary>
    ''' Short alias for _MasterFinancial; it returns Nothing after FormClosing has disposed and
    ''' cleared that field.
    ''' </summary>
    Private ReadOnly Property cMF() As Business.cMasterFinancial
        Get
            Return _MasterFinancial
        End Get
    End Property

    Public ReadOnly Property CurrentTransaction() As cTransaction
        Get
            Return _transaction
        End Get
    End Property

    Public Property Comment() As String
        Get
            Return _Comment
        End Get
        Set(ByVal value As String)
            _Comment = value
        End Set
    End Property

    Public Property AutoDispositionType() As String
        Get
            Return _AutoDispositionType
        End Get
        Set(ByVal value As String)
            _AutoDispositionType = value
        End Set
    End Property

    ''' <summary>
    ''' The value is stored and also copied into the transaction bound to the main container; if the
    ''' bound object is not a cTransaction, it is only stored.
    ''' </summary>
    Public Property PaymentLocation() As String
        Get
            Return _paymentLocation
        End Get
        Set(ByVal value As String)
            _paymentLocation = value
            Dim oTransaction As cTransaction = TryCast(Me.MainFenrizaContainerControl.ClassObject, cTransaction)
            If oTransaction IsNot Nothing Then
                oTransaction.PaymentLocation = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same pattern as PaymentLocation: the value is kept locally and pushed to the bound
    ''' cTransaction when there is one.
    ''' </summary>
    Public Property RefundReason() As String
        Get
            Return _refundReason
        End Get
        Set(ByVal value As String)
            _refundReason = value
            Dim oTransaction As cTransaction = TryCast(Me.MainFenrizaContainerControl.ClassObject, cTransaction)
            If oTransaction IsNot Nothing Then
                oTransaction.RefundReason = value
            End If
        End Set
    End Property
#End Region

#Region "class fields set by Exists cashier class use to set transaction values"
    Private _CreateBySet As Boolean = False
    Private _Comment As String = String.Empty
#End Region

#Region "adding a fee from non case form"
    Private _addingfees As Boolean = False
#End Region

    ''' <summary>
    ''' Blank escrow account used as the escrow picker's selected object during Load; it is created
    ''' when the form's fields are initialised.
    ''' </summary>
    Private _dummyEscrowAccount As New cEscrowAccount(CourtGlobal.Database, CourtGlobal.Globals)

#Region "properties to control opening this form and closing it in various ways "
    ''' <summary>
    ''' When True, the Shown handler cancels and closes the form straight away.
    ''' </summary>
    Private _immediateClose As Boolean = False

    Private _delayedPrints As New List(Of String)

    Private afterPost As Boolean = False

    'flag used to help control when call to check for payment plan or ror/g bond is made.
    Private _paymentPlanAdded As Boolean = False


#End Region


End Class
