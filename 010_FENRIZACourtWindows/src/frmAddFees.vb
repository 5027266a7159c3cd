' Lets the user pick fees for a case in a checkbox grid and turns the picks into case-fee records.
' On Shown, LoadFees fills the grid with one row per fee, with the check in column 0, the code in
' column 1, the short description in column 2 and the fee object in the row's UserData. The user
' ticks rows, or in Multiple mode types comma-separated codes and presses Enter. OK or Enter then
' runs AddFees, which either syncs an existing CaseFees collection with the ticks or builds a new
' one for the caller to read back.
Imports FENRIZA.DradaNo
Imports FENRIZALib.Conversion

Public Class frmAddFees

#Region "Variables"
    ''' <summary>
    ''' When Nothing, the form works from a court type code only, and AddFees creates a new
    ''' collection on commit.
    ''' </summary>
    Private _CaseFees As Court.Business.cCaseFees = Nothing

    ''' <summary>
    ''' Matched case-insensitively against the global court types when no CaseFees collection was
    ''' supplied.
    ''' </summary>
    Private _courtType As String = String.Empty
    Private _requireautoassess As Boolean = False
    Private _selectionmode As enumSelectionMode = enumSelectionMode.Multiple
    ''' <summary>
    ''' Re-entry guard for fg_AfterEdit while it unchecks the other rows.
    ''' </summary>
    Private _aftereditediting As Boolean = False
    ''' <summary>
    ''' True while txtFeeCodes holds any text; only then does Enter commit the typed codes.
    ''' </summary>
    Private bTypingInTextBox As Boolean = False

    Public Enum enumSelectionMode
        [Single] = 0
        [Multiple] = 1
    End Enum
#End Region

#Region ".Ctors"
    ''' <summary>
    ''' Takes the court type from the case that owns the supplied collection, so the grid lists that
    ''' court's fees.
    ''' </summary>
    Public Sub New(ByRef pcCaseFees As Business.cCaseFees)
        InitializeComponent()
        _CaseFees = pcCaseFees
        _courtType = _CaseFees.ParentCase.CourtTypeCode
    End Sub

    Public Sub New(ByVal courtType As String)
        InitializeComponent()
        _CaseFees = Nothing
        _courtType = courtType
    End Sub
#End Region

#Region "Properties"
    Public Property CaseFees() As Business.cCaseFees
        Get
            Return _CaseFees
        End Get
        Set(ByVal value As Business.cCaseFees)
            _CaseFees = value
        End Set
    End Property
    Public Property RequireAutoAssess() As Boolean
        Get
            Return _requireautoassess
        End Get
        Set(ByVal value As Boolean)
            _requireautoassess = value
        End Set
    End Property

    Public Property SelectionMode() As enumSelectionMode
        Get
            Return _selectionmode
        End Get
        Set(ByVal value As enumSelectionMode)
            _selectionmode = value
        End Set
    End Property

#End Region

#Region "Event Handlers"
    ''' <summary>
    ''' Enter with typed codes ticks each matching row, commits as OK would, and closes the dialog.
    ''' </summary>
    Private Sub frmAddFees_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        If bTypingInTextBox AndAlso e.KeyCode = Keys.Enter Then
            e.Handled = True
            ParseTextBoxAndCheckRows()
            AddFees()
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub frmAddFees_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' Loading here rather than in the constructor means SelectionMode and RequireAutoAssess, set
    ''' by the caller before showing, are already in effect.
    ''' </summary>
    Private Sub frmAddFees_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        txtFeeCodes.Visible = (Me.SelectionMode = enumSelectionMode.Multiple)
        Label1.Visible = (Me.SelectionMode = enumSelectionMode.Multiple)

        LoadFees()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        AddFees()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Cancelling edits in the code and description columns leaves only the checkbox column
    ''' editable.
    ''' </summary>
    Private Sub fg_StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.StartEdit
        Select Case e.Col
            Case 1, 2
                e.Cancel = True
                Exit Select
        End Select
        Return
    End Sub

    Private Sub fg_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.AfterEdit
        If (fg.Disposing OrElse fg.IsDisposed) Then
            Exit Sub
        End If
        ' In Single mode, ticking a row clears every other non-fixed row, so at most one fee stays
        ' selected.
        If (Me.SelectionMode <> enumSelectionMode.Multiple AndAlso _aftereditediting = False) Then
            Try
                _aftereditediting = True

                If CBoolFromObj(fg.Rows(e.Row).Item(0)) = True Then
                    For Each r As C1.Win.C1FlexGrid.Row In fg.Rows
                        If r.Index <> e.Row AndAlso r.Index >= fg.Rows.Fixed Then
                            r.Item(0) = False
                        End If
                    Next
                End If

                ' Repaints the checkbox column so the cleared ticks show at once.
                fg.Invalidate(0, 0, fg.Rows.Count - 1, 0)
                fg.Update()
            Catch ex As Exception
                Throw
            Finally
                _aftereditediting = False
            End Try
        End If
    End Sub

#End Region

#Region "Private/Helper Functions"
    Private Sub LoadFees()
        Dim fees As Court.Business.cFees = Nothing

        ' Without a collection, the court type is found by code; with one, it is looked up by the
        ' case's CourtTypeID.
        If _CaseFees Is Nothing Then
            For Each lCourtType As Court.Business.cCourtType In CourtGlobal.Globals.CourtTypes
                If (String.Compare(lCourtType.CourtType, _courtType, True) = 0) Then
                    fees = lCourtType.Fees
                    Exit For
                End If
            Next
            If fees Is Nothing Then
                Throw New ArgumentException(String.Format("Could Not Find Fees for Court Type [{0}]", _courtType))
            End If

            ' Setting the count to 1 clears earlier rows but keeps the fixed header row, which
            ' AddFees skips as index 0.
            fg.Rows.Count = 1
            For Each Fee As Court.Business.cFee In fees
                ' IIf evaluates both branches; with RequireAutoAssess False the 1 converts to
                ' True, so every active fee is listed, while with it True an active fee whose
                ' AutoAssess is False is skipped.
                If Fee.Active AndAlso CBoolFromObj(IIf(RequireAutoAssess, Fee.AutoAssess, 1)) Then
                    Dim lNewRow As C1.Win.C1FlexGrid.Row = fg.Rows.Add
                    lNewRow.Item(0) = False
                    lNewRow.Item(1) = Fee.FeeCode
                    lNewRow.Item(2) = Fee.FeeShortDescription
                    lNewRow.UserData = Fee
                End If
            Next
        Else
            fees = CourtGlobal.Globals.CourtTypes.Item(CaseFees.ParentCase.CourtTypeID).Fees
            If fees Is Nothing Then
                Throw New ArgumentException(String.Format("Could Not Find Fees for Court Type [{0}]", _courtType))
            End If

            fg.Rows.Count = 1
            Dim lCurrentRow As C1.Win.C1FlexGrid.Row = Nothing
            ' In this branch every fee of the court type is listed, ticked when the case already
            ' has it.
            For Each Fee As Court.Business.cFee In fees
                lCurrentRow = fg.Rows.Add
                If CaseFees.GetByFeeID(Fee.FeeID) IsNot Nothing Then
                    lCurrentRow.Item(0) = True
                Else
                    lCurrentRow.Item(0) = False
                End If
                lCurrentRow.Item(1) = Fee.FeeCode
                lCurrentRow.Item(2) = Fee.FeeShortDescription
                lCurrentRow.UserData = Fee
            Next
            lCurrentRow = Nothing
        End If
        ' Sorts by fee code, so row order no longer follows the fee collection.
        fg.Sort(C1.Win.C1FlexGrid.SortFlags.Ascending, 1)
    End Sub

    Private Sub ParseTextBoxAndCheckRows()
        ' For example, "ab, cd" splits into "ab" and " cd", and the trim gives "cd"; an empty
        ' piece from ",," is still looked up and reported when nothing matches.
        Dim lCodes() As String = Split(txtFeeCodes.Text, ",")
        Dim lCode As String = String.Empty

        For i As Integer = 0 To lCodes.Length - 1
            lCode = lCodes(i).Trim

            If Not AddCode(lCode) Then
                MessageBox.Show(String.Format("Could not find fee code {0}", lCode), "Failed To Add Fee", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Ticks the first row whose code equals pCode, ignoring case, and returns False when no row
    ''' matches.
    ''' </summary>
    Private Function AddCode(ByVal pCode As String) As Boolean
        For r As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
            If String.Compare(fg.Rows(r).Item(1).ToString, pCode, True) = 0 Then
                fg.Rows(r).Item(0) = True
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub AddFees()
        Dim lFee As Court.Business.cFee = Nothing
        If Not CaseFees Is Nothing Then
            Dim parentCase As Business.cCase = CaseFees.ParentCase
            For Each lCurrentRow As C1.Win.C1FlexGrid.Row In fg.Rows
                If lCurrentRow.Index < 1 Then Continue For
                lFee = CType(lCurrentRow.UserData, Court.Business.cFee)

                ' The cast relies on LoadFees having stored a Boolean in column 0 of every data
                ' row.
                If DirectCast(lCurrentRow.Item(0), Boolean) Then
                    ' Adds the fee only when the case lacks it, so re-confirming a tick creates no
                    ' duplicate.
                    If CaseFees.GetByFeeID(lFee.FeeID) Is Nothing Then
                        CaseFees.AddCaseFee(lFee.FeeID, Nothing)
                    End If
                Else
                    Dim lCaseFee As Court.Business.cCaseFee = CaseFees.GetByFeeID(lFee.FeeID)
                    ' An unticked fee is removed only when nothing was paid or waived against it
                    ' and it has no parent case fee; otherwise it stays on the case.
                    If lCaseFee IsNot Nothing AndAlso lCaseFee.AmountPaid = 0 AndAlso
                       lCaseFee.WaivedAmount = 0 AndAlso lCaseFee.ParentCaseFeeID = 0 Then

                        ' Detaches the case fee from payment plans, through the parent case when
                        ' there is one, and from child case fees before deleting and disposing it.
                        If (parentCase IsNot Nothing) Then
                            parentCase.RemoveCaseFeeFromPaymentPlan(lCaseFee)
                        Else
                            lCaseFee.RemoveFromRelatedPaymentPlans()
                        End If

                        lCaseFee.UnassignRelatedChildCaseFees()
                        lCaseFee.Delete(True)
                        lCaseFee.Dispose()
                    End If
                    lCaseFee = Nothing
                End If
            Next
        Else
            ' The new collection is exposed through CaseFees, so the caller reads the picked fees
            ' from it after OK.
            CaseFees = New Business.cCaseFees(CourtGlobal.Database, CourtGlobal.Globals)
            For Each lCurrentRow As C1.Win.C1FlexGrid.Row In fg.Rows
                Try
                    If lCurrentRow.Index < 1 Then Continue For
                    lFee = CType(lCurrentRow.UserData, Court.Business.cFee)
                    If DirectCast(lCurrentRow.Item(0), Boolean) Then
                        CaseFees.AddCaseFee(lFee.FeeID, Nothing)
                    End If

                Catch ex1 As Exception
                    'eat the exception in this situation
                End Try

            Next
        End If
        lFee = Nothing
    End Sub


    Private Sub txtFeeCodes_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFeeCodes.TextChanged
        ' Tracks whether the box is empty, since the Enter shortcut only acts when codes have been
        ' typed.
        If txtFeeCodes.Text.Length > 0 Then
            bTypingInTextBox = True
        ElseIf txtFeeCodes.Text.Length = 0 Then
            bTypingInTextBox = False
        End If
    End Sub
#End Region

End Class
