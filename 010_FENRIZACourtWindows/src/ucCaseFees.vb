' A user control that lists one case's fees as stacked child controls in a panel, with labels
' totalling them. It can be built from the fee collection, reaching the case through its
' ParentCase, or from a case, taking that case's fee collection. On load it rebuilds the child
' controls, loads the base control and enables buttons from ReadOnly. Each add path creates and
' saves a fee record, then hands it to the private overload that builds its control, wires its
' change event and refreshes totals.
Imports FENRIZA.Court.Business

Public Class ucCaseFees
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

    ''' <summary>
    ''' Owning case; supplies the CaseID stamped on new fees and the court type used to look up fee
    ''' groups.
    ''' </summary>
    Private _Case As FENRIZA.Court.Business.cCase = Nothing

    Sub New(ByRef pcCaseFees As FENRIZA.Court.Business.cCaseFees)
        MyBase.New(pcCaseFees)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        _Case = CType(pcCaseFees, FENRIZA.Court.Business.cBaseCaseFees).ParentCase
    End Sub

    Sub New(ByRef pcCase As FENRIZA.Court.Business.cCase)
        MyBase.New(CType(pcCase, FENRIZA.Court.Business.cBaseCase).CaseFees)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        CaseFees = CType(pcCase, FENRIZA.Court.Business.cBaseCase).CaseFees
        _Case = pcCase
    End Sub

    Public Property CaseFees() As FENRIZA.Court.Business.cCaseFees
        Get
            Return CType(_ClassObject, FENRIZA.Court.Business.cCaseFees)
        End Get
        Set(ByVal value As FENRIZA.Court.Business.cCaseFees)
            _ClassObject = value
        End Set
    End Property

    Private Sub ucCaseFees_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadCaseFees()
        LoadControl()
        SetToolPermissions(Me.ReadOnly)
    End Sub

    Private Sub ucCaseFees_ReadOnlyChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.ReadOnlyChanged
        SetToolPermissions(Me.ReadOnly)
    End Sub

    Private Sub btnAddCaseFee_Click(sender As Object, e As EventArgs) Handles btnAddCaseFee.Click
        AddCaseFee()
    End Sub

    Private Sub btnAddFeeGroup_Click(sender As Object, e As EventArgs) Handles btnAddFeeGroup.Click
        Dim oFeeGroup As cFeeGroup
        ' Only the first fee group for the case's court type is used, and each of its fees becomes
        ' a saved case fee; with no groups a message is shown and nothing is added.
        If _Case.GlobalClass.CourtTypes(_Case.CourtTypeID).FeeGroups.Count() > 0 Then
            oFeeGroup = _Case.GlobalClass.CourtTypes(_Case.CourtTypeID).FeeGroups.Items(0)
            For Each oFee As cFee In oFeeGroup.Fees
                AddCaseFee(oFeeGroup, oFee)
            Next
        Else
            MessageBox.Show("There are no fee groups set up for " & CourtGlobal.Globals.CourtTypes(_Case.CourtTypeID).CourtType & " cases.", "No Fee Groups", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub


    Public Sub AddCaseFee()
        Dim oCaseFee As cCaseFee
        oCaseFee = CaseFees.CreateNew
        With oCaseFee
            .CaseID = _Case.CaseID
            ' The record is saved before its control exists, so a blank fee persists as soon as
            ' the button is clicked.
            .Save()
        End With
        AddCaseFee(oCaseFee)
    End Sub

    Public Sub AddCaseFee(ByRef pcFeeGroup As cFeeGroup, ByRef pcFee As cFee)
        Dim oCaseFee As cCaseFee
        oCaseFee = CaseFees.CreateNew
        With oCaseFee
            .CaseID = _Case.CaseID
            .FeeID = pcFee.FeeID
            ' Only fines take the group's default base fine amount; other fee types keep whatever
            ' CreateNew set.
            If pcFee.FeeType = cBaseFee.eFeeType.Fine Then
                .BaseFineAmount = pcFeeGroup.DefaultBaseFineAmount
            End If
            .Save()
        End With
        AddCaseFee(oCaseFee)
    End Sub

    Private Sub AddCaseFee(ByRef pcCaseFee As FENRIZA.Court.Business.cCaseFee)
        Dim oControl As ucCaseFee
        Dim oUC As Control
        Dim strName As String

        oControl = New ucCaseFee(pcCaseFee)
        oUC = CType(oControl, Control)
        ' Names come from the current panel count, so the first is "ucCaseFee0", the next
        ' "ucCaseFee1"; after LoadCaseFees clears the panel numbering restarts at 0.
        strName = "ucCaseFee" & pnlCaseFees.Controls.Count.ToString
        oControl.Name = strName
        oUC.Dock = DockStyle.Top
        pnlCaseFees.Controls.Add(oControl)
        ' With top docking the frontmost control is docked last, so each new fee appears below
        ' earlier ones, in the order added.
        oUC.BringToFront()
        ' Edits in any child control recalculate all four totals.
        AddHandler oControl.CaseFeeChanged, AddressOf Me.UpdateTotals
        Call UpdateTotals()
    End Sub

    Public Sub LoadCaseFees()
        ' Controls are copied out before clearing and disposing, so the panel collection is not
        ' changed while it is being looped over; an empty panel gives an empty array.
        Dim aOldControls(pnlCaseFees.Controls.Count - 1) As Control
        pnlCaseFees.Controls.CopyTo(aOldControls, 0)
        pnlCaseFees.Controls.Clear()
        For Each oOldControl As Control In aOldControls
            oOldControl.Dispose()
        Next
        For Each oCaseFee As cCaseFee In Me.CaseFees
            AddCaseFee(oCaseFee)
        Next
        ' Runs after the loop so totals are reset even when the case has no fees and the loop adds
        ' nothing.
        Call UpdateTotals()
    End Sub

    Public Overrides Sub Refresh()
        ' Reload errors are shown to the user rather than raised to the caller.
        Try
            LoadCaseFees()
            LoadControl()
            MyBase.Refresh()
        Catch ex As Exception
            Call CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Public Sub SetToolPermissions(ByVal pbReadonly As Boolean)
        btnAddCaseFee.Enabled = Not pbReadonly
        btnAddFeeGroup.Enabled = Not pbReadonly
    End Sub

    Public Sub UpdateTotals()
        ' Amounts show as currency with grouping, e.g. 1234.5 becomes "$1,234.50" and zero becomes
        ' "$0.00".
        lblTotalAmountOutstanding.Text = CaseFees.GetTotalAmountOutstanding().ToString("$#,###,##0.00")
        lblTotalAmountPaid.Text = CaseFees.GetTotalAmountPaid().ToString("$#,###,##0.00")
        lblTotalFineAmount.Text = CaseFees.GetTotalBaseFineAmount().ToString("$#,###,##0.00")
        lblTotalFees.Text = CaseFees.GetTotalFees().ToString("$#,###,##0.00")
    End Sub
End Class
