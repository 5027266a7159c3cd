' Edits a single court case bond in a user control, holding the bond together with its charge and
' case and driving the related-cases grid and receipt-number controls. Constructors either take an
' existing bond with its case, or take a charge whose parent case is used and call StartNewBond; a
' third constructor then auto-relates further cases when the ICPNewBondAddRelatedCases setting is
' on. Assigning CaseBond updates the base _ClassObject and the related-cases panel. The Load
' handler keeps mbLoading raised during setup, then sets bLoaded and runs a receipt-number
' initialization that was deferred because it was requested before loading.
Imports C1.Win.C1FlexGrid
Imports CC = CourtConstants.CourtConstants
Imports FENRIZA.CC
Imports System.Data.SqlClient
Imports CDL = CourtDataLayer.CourtDataLayer
Imports FENRIZA.Court.InCourt.ReportManager
Partial Public Class ucCaseBond
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

    Private WithEvents btnAmount As CourtControls.Touch.GlassButton
    Private WithEvents btnAddRelatedCase As CourtControls.Touch.LookupButton
    Private WithEvents btnRemoveRelatedCase As CourtControls.Touch.LookupButton

#Region "Properties"
    Private WithEvents _caseBond As Business.cCaseBond
    Public Property CaseBond() As Business.cCaseBond
        Get
            Return _caseBond
        End Get
        Set(ByVal value As Business.cCaseBond)
            ' The base-class _ClassObject is pointed at the same bond. Nothing hides the
            ' related-cases panel; a bond shows its status, and the panel is shown and reloaded
            ' only when ShowRelatedCasesForBonds is on, otherwise its visibility is left as it
            ' was.
            _caseBond = value
            _ClassObject = _caseBond
            If _caseBond Is Nothing Then
                Me.pnlRelatedCases.Visible = False
            Else
                lkbBondStatus.Text = _caseBond.BondStatus
                If CourtGlobals.Globals.Settings.ShowRelatedCasesForBonds Then
                    Me.pnlRelatedCases.Visible = True
                    Me.LoadRelatedCasesGrid()
                End If
            End If
        End Set
    End Property


    Private WithEvents _CaseCharge As Business.cCaseCharge
    Private Property CaseCharge() As Business.cCaseCharge
        Get
            Return _CaseCharge
        End Get
        Set(ByVal value As Business.cCaseCharge)
            _CaseCharge = value
        End Set
    End Property

    Private WithEvents __Case As Business.cCase
    Private Property _Case() As Business.cCase
        Get
            Return __Case
        End Get
        Set(ByVal value As Business.cCase)
            __Case = value
        End Set
    End Property


    Public Property DoSameAsDefendantCheck As Boolean = True


    Private Property CaseBondIDs() As List(Of Integer)
        Get
            ' Lazily created on first read, so the getter never returns Nothing.
            If _CaseBondIDs Is Nothing Then
                _CaseBondIDs = New List(Of Integer)
            End If
            Return _CaseBondIDs
        End Get
        Set(ByVal value As List(Of Integer))
            _CaseBondIDs = value
        End Set
    End Property
    ''' <summary>
    ''' Starts as a payment built from two Nothing arguments, so ThisPaymentType is not Nothing
    ''' until it is assigned.
    ''' </summary>
    Private _PaymentType As New Business.cTransactionPayment(Nothing, Nothing)
    Public Property ThisPaymentType() As Business.cTransactionPayment
        Get
            Return _PaymentType
        End Get
        Set(ByVal value As Business.cTransactionPayment)
            _PaymentType = value
        End Set
    End Property

#End Region
#Region " New "

    Public Sub New(ByVal cBond As Business.cCaseBond, ByVal c As Business.cCase)
        _Case = c
        InitializeComponent()

        ' CaseBond is assigned after InitializeComponent because its setter writes to
        ' lkbBondStatus and pnlRelatedCases.
        CaseBond = cBond
        CourtGlobals.SetGridColorsICP(fgRelatedCaseBonds)
    End Sub

    Public Sub New(ByVal ccharge As Business.cCaseCharge)
        MyBase.New()
        InitializeComponent()

        ' The case comes from the charge's ParentCase, and StartNewBond runs only once the
        ' controls exist.
        _Case = ccharge.ParentCase
        CaseCharge = ccharge
        StartNewBond()

        CourtGlobals.SetGridColorsICP(fgRelatedCaseBonds)
    End Sub

    Public Sub New(ByVal ccharge As Business.cCaseCharge, ByVal relatedCases As List(Of Business.cCase))
        ' AutoAddRelatedCasesForBond reads _caseBond.RelatedCaseBonds when the setting is on, so
        ' the chained constructor must leave a bond in _caseBond.
        Me.New(ccharge)

        ''-- ICP bond popup: the Enhanced Setting (Always Automatically Relate Multiple Cases in New Bonds)
        ''-- auto-relates cases after the first one to a new bond, based on the defendants.

        Me.AutoAddRelatedCasesForBond(relatedCases)

    End Sub

    Public Sub InitializeDefaultControlValues()
        lblReceiptAvailable.Visible = False

        SetDates()
    End Sub

    ''' <summary>
    ''' Returns one (CaseID, first CaseChargeID or 0) pair per case not already related to the bond.
    ''' For example, with related IDs {5} and input cases 5, 7, 7 (same first charge 12), the result
    ''' is the single pair (7, 12). A Nothing or empty list returns an empty list.
    ''' </summary>
    Private Function GetCaseAndCaseChargeIdsForAutoRelatingBond(ByVal cases As List(Of Business.cCase)) As List(Of Tuple(Of Integer, Integer))
        Dim lCases As New List(Of Tuple(Of Integer, Integer))

        If cases Is Nothing = False AndAlso cases.Count > 0 Then

            Dim existingCases As List(Of Integer) = _caseBond.RelatedCaseBonds.Select(Function(x) x.CaseID).ToList
            Dim casesFromDb As List(Of Integer) = cases.Select(Function(x) x.CaseID).Distinct.ToList

            ' Despite its name, this holds the IDs that are added, the input IDs minus those
            ' already related.
            Dim excludedCases = casesFromDb.Except(existingCases).ToList

            lCases = cases.Where(Function(x) excludedCases.Contains(x.CaseID)).Select(
                Function(y) New Tuple(Of Integer, Integer)(y.CaseID,
                If(y.CaseCharges.Count() > 0, y.CaseCharges.FirstOrDefault().CaseChargeID, 0))).Distinct().ToList()


        End If

        Return lCases
    End Function

    Private Sub AutoAddRelatedCasesForBond(ByVal relatedCases As List(Of Business.cCase))
        If CourtGlobals.Globals.Settings.ICPNewBondAddRelatedCases Then
            Dim casesToAutoAdd As List(Of Tuple(Of Integer, Integer)) = Me.GetCaseAndCaseChargeIdsForAutoRelatingBond(relatedCases)
            ' Each pair becomes a related bond entry, and the grid is reloaded once after all are
            ' added.
            For Each casetuple In casesToAutoAdd
                _caseBond.AddRelatedCaseBond(casetuple.Item1, casetuple.Item2)

            Next
            Me.LoadRelatedCasesGrid()
        End If

    End Sub

#End Region

#Region " Form "

    Private Sub ucCaseBond_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            ' The Finally block clears mbLoading and sets bLoaded even when an exception is
            ' rethrown.
            mbLoading = True

            lkbPaymentType.Visible = False

            ' CaseBond itself is dereferenced here, so the control must not load with no bond; a
            ' missing charge or statute shows "No Charge Assigned".
            If Me.CaseBond.CaseCharge Is Nothing = False AndAlso Me.CaseBond.CaseCharge.CurrentPhaseStatute IsNot Nothing Then
                lblCharge.Text = CaseBond.CaseCharge.CurrentPhaseStatute.StatuteShortDescription
            Else
                lblCharge.Text = "No Charge Assigned"
            End If
            mbLoading = False
            SetPertinentControls()

            bLoaded = True

            'call this once to sync up form with Query Setting of receipt Number, using flag to only call once
            'because it will be called upon return from query form too many times otherwise
            If bInitcboReceiptNumber Then
                bInitcboReceiptNumber = False
                'Load Receipt Numbers at Load event 
                InitializecboReceiptNumber()
            End If

        Catch ex As Exception
            Throw
        Finally
            mbLoading = False
            bLoaded = True
        End Try
    End Sub


    Private Sub ReceiptNumberLoad()

        Dim ReceiptNumberQuery As FENRIZA.Court.Business.cQuery

        ' Runs only for a bond not yet posted (PostDate at its default) that has a bond type and a
        ' hold fee.
        If Me.CaseBond.PostDate = Nothing AndAlso Me.CaseBond.BondType IsNot Nothing Then

            Dim fee As FENRIZA.Court.Business.cFee = CaseBond.BondType.HoldFee(Me.CaseBond)

            If fee IsNot Nothing Then

                ReceiptNumberQuery = CourtGlobals.Globals.Queries.GetQueryByKey("ReceiptNumberForBonds")

                If ReceiptNumberQuery Is Nothing Then
                    MessageBox.Show("Query 'ReceiptNumberForBonds' is not present in the query table.  Please contact FENRIZA.", "Missing Query", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    ' The query fields are filled from the fee before the query text is evaluated.
                    ReceiptNumberQuery.LoadQueryFieldsFromItem(fee.ToBaseItem())

                    Dim cTrans As New Business.cTransactions(CourtGlobals.Globals.Database, CourtGlobals.Globals)

                    cTrans.Load(ReceiptNumberQuery.GetQueryTextWithEvaluatedQueryFields())

                    cTrans.Sort("ReceiptNumber")
                    ' Field values are cleared after use so the query fetched by key does not keep
                    ' this fee's values.
                    ReceiptNumberQuery.ClearQueryFieldValues()

                    ReceiptNumberQuery = Nothing

                End If
            End If
        End If
    End Sub

    ''--Initialize cboReceiptNumber with First (most recent) value if we are to take the option for Receipt Number 
    ''--depends on Bond State
    Private Sub InitializecboReceiptNumber()
        ' A call made before Load completes is deferred by setting the flag that the Load handler
        ' checks and clears, so the work runs once after loading.
        If Not bLoaded Then
            bInitcboReceiptNumber = True
            Return
        End If

        ' Once loaded, the receipt-number and receipt-available controls are all hidden.
        lkbReceiptNumber.Visible = False
        lblPaymentReceiptNumber.Visible = False
        lblReceiptAvailable.Visible = False
    End Sub

#End Region

End Class
