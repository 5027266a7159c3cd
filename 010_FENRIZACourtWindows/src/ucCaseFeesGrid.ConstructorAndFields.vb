' Wraps a case's fee collection in a grid-based user control and keeps it in step with that case.
' The constructor passes the collection to the base collection control, arranges the panels, binds
' transaction data and subscribes to case and fee-collection events. Case property notifications
' then drive updates: one property name refreshes the whole control, an interest change toggles
' the interest field, and amount changes redraw the affected fee's row. CaseFees is a typed view
' of the base ClassObject, so assigning it rebinds the grid and reapplies tool permissions.
Option Explicit On
Option Strict On

Imports FENRIZA.DradaNo
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting

Partial Public Class ucCaseFeesGrid
    Inherits DradaNo.FENRIZABaseCollectionUC

    Public WithEvents ugbFeeDisbursements As Infragistics.Win.Misc.UltraGroupBox
    Public WithEvents ugbFees As Infragistics.Win.Misc.UltraGroupBox


    Public Sub New(ByVal pcCase As cCase)
        ' If pcCase is Nothing, this line throws before any handler is attached.
        MyBase.New(pcCase.CaseFees)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        HandleOverflowClicks(utmMain, AddressOf utmMain_ToolClick)
        fgTransactions.SendToBack()
        pnlWorkArea.BringToFront()
        pnlWorkArea.Update()
        ' _Case is set before the AddHandler lines below, which dereference it.
        _Case = pcCase
        AddHandler _Case.PropertyChanged, AddressOf Case_PropertyChanged
        CourtGlobal.SetGridColors(fgTransactions, "")
        BindTransactionData()
        AddHandler _Case.CaseFees.NewChildSaved, AddressOf HandleNewChildSaved
        AddHandler _Case.CaseFees.ItemRemoved, AddressOf HandleItemRemoved
        AddHandler _Case.ChildChanged, AddressOf HandleChildChanged
        AddHandler _Case.CaseFees.ItemAdded, AddressOf HandleItemAdded

        ' This sets the initial interest visibility, and HandleChildChanged updates it whenever
        ' InterestAccrued changes on a fee.
        ShowInterestField = _Case.CaseFees.HasInterest
    End Sub

    Private Sub Case_PropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs)
        If TypeOf sender Is cCase Then
            Select Case e.PropertyName
                ' Only this property name triggers a refresh, and every other name is ignored.
                Case "frmAddEditWarrant_Refresh"
                    RefreshControl(CType(sender, cCase))
                Case Else
            End Select
        End If
    End Sub

    Private mbChangedOnGrid As Boolean = False
    Private mbLoading As Boolean = False
    Private mbSaving As Boolean = False

    Private miPreviousRow As Integer = 0
    Private miPreviousCol As Integer = 0


    Private _labelsmovedrightforInterest As Boolean = False
    Private _labelsmovedrightforLien As Boolean = False
    Private _refreshDisbursements As Boolean = False
    Private _reloadInterestDisbusrements As Boolean = False
    Private drawDown As Boolean = False


    Public Sub HandleChildChanged(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.BaseItemChangedEventArgs)
        If TypeOf e.Item Is cCaseFee Then
            Select Case e.PropertyName
                Case "InterestAccrued"
                    ShowInterestField = _Case.CaseFees.HasInterest
                ' Each amount change redraws only the row of the fee that changed.
                Case "TotalFee", "AmountOutstanding", "AmountPaid", "RestitutionAmountOutstanding", "RestitutionTotalFee"
                    RefreshRow(CType(e.Item, cCaseFee))
                Case Else
            End Select

        End If

    End Sub

    Public ReadOnly Property CurrentCaseFee As cCaseFee
        Get
            ' A Row of -1 means no row is selected. A row whose UserData is not a cCaseFee also
            ' yields Nothing through TryCast.
            If fgFees.Row > -1 Then
                Return TryCast(fgFees.Rows(fgFees.Row).UserData, cCaseFee)
            Else
                Return Nothing
            End If
        End Get
    End Property

    Public Function EffectiveDatesMissing(Optional showmessage As Boolean = True) As Boolean
        ' When no collection is bound, this reports no missing dates and shows no message.
        If CaseFees Is Nothing Then Return False
        Dim tmpBoolean As Boolean = CaseFees.ContainsAssessedCaseFeeWithNoEffectiveDate
        ' The message appears at most once, however many fees lack an effective date.
        If tmpBoolean Then
            If showmessage Then
                MessageBox.Show("There is at least one case fee that is assessed but has no effective date.  Please correct.", "Effective Date Is Mandatory", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
        Return tmpBoolean
    End Function


    Public ReadOnly Property ParentCase As cCase
        Get
            Return _Case
        End Get
    End Property

    ''' <summary>
    ''' The setter rebinds even when the same collection is assigned again, and it applies
    ''' permissions from the current ReadOnly state.
    ''' </summary>
    Public Shadows Property CaseFees() As cCaseFees
        Get
            Return CType(ClassObject, cCaseFees)
        End Get
        Set(value As cCaseFees)
            ClassObject = value
            BindData()
            SetToolPermissions(Me.ReadOnly)
        End Set
    End Property

End Class
