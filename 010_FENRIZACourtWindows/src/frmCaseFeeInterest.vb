' Lets the user choose, for each fee in a case fee collection, whether it accrues interest and of
' which kind, then writes those choices back when OK is pressed. The constructor stores the
' collection and fills a grid with one row per fee: a checkbox, the interest type name, a fee
' label and the fee ID. Grid edits and the apply-to-all checkbox keep the checkbox and type
' columns in step, while the mbLoading flag stops edit handling during the fill. On OK each row
' updates its fee's interest type, accrued date and interest disbursements, and a notice appears
' if any disbursement update reported paid interest.
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports FENRIZALib.Conversion

Public Class frmCaseFeeInterest
    ''' <summary>
    ''' Values match grid column positions, so the OK and after-edit handlers use them to index row
    ''' items.
    ''' </summary>
    Private Enum eFeeCol
        Interest = 0
        InterestType
        FeeCode
        CaseFeeID
    End Enum
    Dim _CaseFees As cCaseFees = Nothing
    Private mbLoading As Boolean = False
    Private mbUpdating As Boolean = False
    Public Sub New(ByVal pCaseFees As cCaseFees)
        MyBase.New()
        InitializeComponent()
        _CaseFees = pCaseFees
        SetupDisplay()
    End Sub
    Private Sub SetupDisplay()
        Try
            mbLoading = True
            ' The setting is multiplied by 100 to show it as a percentage, so 0.05 appears as 5.
            Me.Text = String.Format("Case Fees on Case# {0}.  Current interest rate is %{1}", _CaseFees.ParentCase.CaseNumber, (CourtGlobal.Settings.PaymentPlanInterestRate * 100D).ToString)
            LoadGrid()
            mbLoading = False
            Me.Invalidate()
            Me.Update()
            Me.Refresh()
            Application.DoEvents()
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        Finally
            mbLoading = False
        End Try
    End Sub
    Private Sub LoadGrid()
        Try
            ' Setting the count to 1 drops every fee row but keeps row 0, which is why every row
            ' loop here starts at 1.
            fgFees.Rows.Count = 1
            For Each c As cCaseFee In _CaseFees
                With fgFees.Rows.Add()
                    ' The checkbox is ticked for any non-zero interest type.
                    .Item(0) = c.InterestType > 0
                    .Item(1) = [Enum].Parse(GetType(cCaseFee.eInterestType), c.InterestType.ToString).ToString
                    .Item(2) = String.Format("({0})  {1}", c.Fee.FeeCode, c.Fee.FeeShortDescription)
                    .Item(3) = c.CaseFeeID
                End With
            Next
        Catch ex As Exception
            ' Rethrows so the handler in SetupDisplay reports the failure.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Maps the type names written into the grid back to enum values; any other text leaves the
    ''' function returning the enum's zero value.
    ''' </summary>
    Private Function GetInterestType(ByVal pInterestType As String) As cCaseFee.eInterestType
        Select Case pInterestType
            Case "None"
                GetInterestType = cCaseFee.eInterestType.eNone
            Case "Simple"
                GetInterestType = cCaseFee.eInterestType.eSimple
            Case "Compound"
                GetInterestType = cCaseFee.eInterestType.eCompound
        End Select
    End Function
    Private Sub chkApplyToAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkApplyToAll.CheckedChanged
        Try
            If chkApplyToAll.Checked = True Then
                ' Only unticked rows are switched to Simple, so rows already set to Compound keep
                ' that type.
                For r As Integer = 1 To fgFees.Rows.Count - 1
                    If CBoolFromObj(fgFees.Rows(r).Item(0)) = False Then
                        fgFees.Rows(r).Item(0) = True
                        fgFees.Rows(r).Item(1) = "Simple"
                    End If
                Next
            Else
                ' Unticking reverts only Simple rows, so Compound choices survive ticking and
                ' unticking the checkbox.
                For r As Integer = 1 To fgFees.Rows.Count - 1
                    If fgFees.Rows(r).Item(1).ToString = "Simple" Then
                        fgFees.Rows(r).Item(0) = False
                        fgFees.Rows(r).Item(1) = "None"
                    End If
                Next
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim dr As Row = Nothing
        Dim nCaseFeeID As Integer = 0
        Dim bOnePaid As Boolean = False
        ' Gather the interest type for each fee.
        For r As Integer = 1 To fgFees.Rows.Count - 1
            dr = fgFees.Rows(r)
            ' Reads the fee ID from the last column to find the matching fee in the collection.
            nCaseFeeID = CIntFromString(dr.Item(eFeeCol.CaseFeeID).ToString)
            With _CaseFees.Item(nCaseFeeID)
                .enumInterestType = GetInterestType(dr.Item(eFeeCol.InterestType).ToString)
                ' The accrued date is reset to the database's current time for every row, whether
                ' or not its type changed.
                .InterestAccruedDate = CourtGlobal.Database.GetCurrentDateTime
                ' Once one call has returned True the flag must stay set, so later calls still run
                ' but their result is dropped; for returns False, True, False the flag ends True
                ' and the notice is shown.
                If bOnePaid Then
                    ' Ignore return code.  Just make sure the interest disbursement is removed.
                    .UpdateInterestDisbursements()
                Else
                    bOnePaid = .UpdateInterestDisbursements
                End If
            End With
        Next
        If bOnePaid Then
            Dim str As New System.Text.StringBuilder
            str.AppendLine("Could not remove the interest disbursement on one or more of the fees because")
            str.AppendLine("at least some of the interest has already been paid.")
            str.AppendLine("Please waive the disbursement instead.")
            MessageBox.Show(str.ToString, "Could not remove all interest disbursements", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        DialogResult = DialogResult.OK
    End Sub
    Private Sub fgFees_AfterEdit(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgFees.AfterEdit
        ' Edits fired while the grid is filling or being torn down are ignored.
        If mbLoading = True Then
            Exit Sub
        End If
        If mbUpdating = True Then
            Exit Sub
        End If
        If fgFees.IsDisposed = True Then
            Exit Sub
        End If
        If fgFees.Disposing = True Then
            Exit Sub
        End If
        Try
            ' Ticking Interest sets Simple and unticking sets None; choosing any type other than
            ' None ticks the box.
            Select Case e.Col
                Case eFeeCol.Interest
                    If CBoolFromObj(fgFees.Rows(e.Row).Item(eFeeCol.Interest)) = True Then
                        fgFees.Rows(e.Row).Item(eFeeCol.InterestType) = "Simple"
                    Else
                        fgFees.Rows(e.Row).Item(eFeeCol.InterestType) = "None"
                    End If
                Case eFeeCol.InterestType
                    If fgFees.Rows(e.Row).Item(eFeeCol.InterestType).ToString = "None" Then
                        fgFees.Rows(e.Row).Item(eFeeCol.Interest) = False
                    Else
                        fgFees.Rows(e.Row).Item(eFeeCol.Interest) = True
                    End If
            End Select
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        Finally
            mbUpdating = False
        End Try
    End Sub
End Class
