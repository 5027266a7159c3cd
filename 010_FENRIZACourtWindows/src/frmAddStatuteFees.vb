' Lets the user pick statute fees for a case's charges. Construction fills the charge grid.
' Selecting a charge row sets CurrentCharge, whose setter refills the fee grid from that charge's
' current phase statute. Ticking or unticking a fee's Add cell adds it to or removes it from
' SelectedFees, and adds or removes the charge ID at the same position in
' SelectedFeesCaseChargeIDs, so the two lists stay parallel. OK and Cancel only set DialogResult,
' and the lists stay readable afterwards.
Imports FENRIZA.Utilities
Imports FENRIZA.Court.Business

Public Class frmAddStatuteFees
    ''' <summary>
    ''' Holds fees ticked under any charge. Entry i pairs with entry i of
    ''' _selectedfeescasechargeIDs, which holds the ID of the charge the fee was ticked under.
    ''' </summary>
    Private _selectedFees As New List(Of cStatuteFee)
    Private _case As cCase = Nothing
    Private _casecharge As cCaseCharge = Nothing
    ''' <summary>
    ''' Set while a grid is being filled, so edit handlers ignore changes made by loading.
    ''' </summary>
    Private _loadingFG As Boolean = False
    Private _loadingCharges As Boolean = False
    Private _selectedfeescasechargeIDs As New List(Of Integer)


    ''' <summary>
    ''' InitializeComponent must run first so the grids exist, and the case must be stored before
    ''' LoadChargesGrid reads it through CaseObject.
    ''' </summary>
    Public Sub New(pcase As cCase)

        ' This call is required by the designer.
        InitializeComponent()
        _case = pcase

        LoadChargesGrid()

        ' Add any initialization after the InitializeComponent() call.


    End Sub
    Public ReadOnly Property CaseObject As cCase
        Get
            Return _case
        End Get

    End Property
    Public Property CurrentCharge As cCaseCharge
        Get
            Return _casecharge
        End Get
        Set(value As cCaseCharge)
            _casecharge = value
            LoadStatuteFeesGrid()
        End Set
    End Property
    Public ReadOnly Property SelectedFees As List(Of cStatuteFee)
        Get
            Return _selectedFees
        End Get
    End Property
    Public ReadOnly Property SelectedFeesCaseChargeIDs As List(Of Integer)
        Get
            Return _selectedfeescasechargeIDs
        End Get
    End Property

#Region "Grid Events"
    Private Enum ecolcharge
        Count = 0
        Phase = 1
        Status = 2
        Statute = 3
        Description = 4
    End Enum
    Private Enum ecolFG
        Add
        Code
        Description
    End Enum
    ''' <summary>
    ''' True once the charge grid is disposed or disposing, so loading and row refreshes then do
    ''' nothing.
    ''' </summary>
    Private Function BugOffFGC() As Boolean
        Return fgCharges.IsDisposed OrElse fgCharges.Disposing
    End Function
    ''' <summary>
    ''' Data rows run from the first non-fixed row to the last. With one fixed row and three
    ''' charges, Count is 4 and only indexes 1 to 3 pass.
    ''' </summary>
    Private Function IndexOutOfRangeFGC(ByVal index As Integer) As Boolean
        Return BugOffFGC() OrElse index < fgCharges.Rows.Fixed OrElse index > fgCharges.Rows.Count - 1
    End Function
    Public Sub LoadChargesGrid()
        Try
            _loadingCharges = True
            If BugOffFGC() Then Return
            ClearFGC()

            Dim r As C1.Win.C1FlexGrid.Row = Nothing
            Me.CaseObject.CaseCharges.Sort("ChargeCount ASC")
            For Each _casecharge As cCaseCharge In Me.CaseObject.CaseCharges
                r = fgCharges.Rows.Add
                ' The charge object is stored on its row so that refresh and row selection can
                ' read it back.
                r.UserData = _casecharge
                RefreshRow(r.Index)
            Next
        Catch ex As Exception
            ShowError(ex, "")
        Finally
            _loadingCharges = False
        End Try
    End Sub

    Private Sub RefreshRow(ByVal index As Integer)
        If IndexOutOfRangeFGC(index) Then Return
        Dim row As C1.Win.C1FlexGrid.Row = fgCharges.Rows(index)
        Dim ccharge As cCaseCharge = DirectCast(row.UserData, cCaseCharge)
        row.Item(ecolcharge.Count) = ccharge.ChargeCount.ToString
        row.Item(ecolcharge.Phase) = ccharge.ChargePhase
        ' The status column follows the phase letter. Phase "P" shows the prosecutor status, and
        ' an unknown letter shows blank.
        Select Case ccharge.ChargePhase
            Case "I"
                row.Item(ecolcharge.Status) = ccharge.InitialChargeStatus
            Case "P"
                row.Item(ecolcharge.Status) = ccharge.ProsecutorChargeStatus
            Case "C"
                row.Item(ecolcharge.Status) = ccharge.CourtChargeStatus
            Case Else
                row.Item(ecolcharge.Status) = ""
        End Select
        If ccharge.CurrentPhaseStatute IsNot Nothing Then
            row.Item(ecolcharge.Statute) = ccharge.CurrentPhaseStatute.StatuteNumber
            row.Item(ecolcharge.Description) = ccharge.CurrentPhaseStatute.StatuteShortDescription
        Else
            row.Item(ecolcharge.Statute) = ""
            row.Item(ecolcharge.Description) = ""
        End If
        ccharge = Nothing
    End Sub

    Private Sub ClearFG()
        Dim r As C1.Win.C1FlexGrid.Row
        If BugOffFG() Then Exit Sub
        For Each r In fg.Rows
            r.UserData = Nothing
        Next
        fg.Rows.Count = fg.Rows.Fixed
    End Sub
    Private Sub ClearFGC()
        Dim r As C1.Win.C1FlexGrid.Row
        If BugOffFGC() Then Exit Sub
        For Each r In fgCharges.Rows
            r.UserData = Nothing
        Next
        fgCharges.Rows.Count = fgCharges.Rows.Fixed
    End Sub
    Private Sub LoadStatuteFeesGrid()
        Dim rStatFee As C1.Win.C1FlexGrid.Row
        Try
            _loadingFG = True
            If BugOffFG() Then Return
            ClearFG()

            ' Without a charge or a current phase statute, the fee grid stays empty.
            If CurrentCharge IsNot Nothing AndAlso CurrentCharge.CurrentPhaseStatute IsNot Nothing Then
                rStatFee = Nothing

                For Each sf As cStatuteFee In CurrentCharge.CurrentPhaseStatute.StatuteFees
                    rStatFee = fg.Rows.Add
                    rStatFee.UserData = sf
                    RefreshSFRow(rStatFee.Index)
                Next
            End If
        Catch ex As Exception
            ShowError(ex, "")
        Finally
            _loadingFG = False
        End Try
    End Sub

    Private Function BugOffFG() As Boolean
        Return fg.IsDisposed OrElse fg.Disposing
    End Function
    Private Function IndexOutOfRange(ByVal index As Integer) As Boolean
        Return BugOffFG() OrElse index < fg.Rows.Fixed OrElse index > fg.Rows.Count - 1
    End Function
    Private Sub RefreshSFRow(ByVal index As Integer)
        If IndexOutOfRange(index) Then Return
        Dim row As C1.Win.C1FlexGrid.Row = fg.Rows(index)
        If row Is Nothing Then Return
        Dim sf As cStatuteFee = TryCast(row.UserData, cStatuteFee)
        If sf Is Nothing Then Return

        ' The tick reflects whether this fee object is already chosen, so ticks persist when
        ' switching between charges.
        row.Item(ecolFG.Add) = _selectedFees.Contains(sf)
        ' Code and description come from the global fee table keyed by the fee's FeeID.
        row.Item(ecolFG.Code) = CourtGlobal.Globals.Fees(sf.FeeID).FeeCode
        row.Item(ecolFG.Description) = CourtGlobal.Globals.Fees(sf.FeeID).FeeShortDescription
        sf = Nothing
    End Sub

    Private Sub fg_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.AfterEdit
        ' Column 0, read below, is the Add column.
        If IndexOutOfRange(e.Row) OrElse _loadingFG Then Return
        Dim row As C1.Win.C1FlexGrid.Row = fg.Rows(e.Row)
        If row Is Nothing Then Return
        If TypeOf row.UserData Is cStatuteFee Then
            Dim b As Boolean = FENRIZALib.Conversion.CBoolFromObj(row.Item(0))
            Dim sf As cStatuteFee = TryCast(row.UserData, cStatuteFee)
            If b Then
                ' A fee already chosen, even under another charge, is not added again, so its
                ' recorded charge ID stays the first one.
                If Not _selectedFees.Contains(sf) Then
                    _selectedFees.Add(sf)
                    _selectedfeescasechargeIDs.Add(CurrentCharge.ID)
                End If
            Else
                If _selectedFees.Contains(sf) Then
                    ' One index removes from both lists, keeping them aligned.
                    Dim i As Integer = _selectedFees.IndexOf(sf)
                    _selectedFees.RemoveAt(i)
                    _selectedfeescasechargeIDs.RemoveAt(i)
                End If
            End If
        End If
    End Sub
    Private Sub fgCharges_AfterRowColChange(sender As Object, e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgCharges.AfterRowColChange
        If IndexOutOfRangeFGC(e.NewRange.r1) Then Return
        ' A row without a charge yields Nothing, which empties the fee grid.
        CurrentCharge = TryCast(fgCharges.Rows(e.NewRange.r1).UserData, cCaseCharge)

    End Sub
#End Region


    Public Sub ClearControl()
        ' Only the case reference is dropped. The selected fees and the current charge remain.
        _case = Nothing
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
End Class
