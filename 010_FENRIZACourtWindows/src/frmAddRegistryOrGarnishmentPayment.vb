' Shows a dialog listing, for each case in the master financial, the registry (special use code 8)
' and garnishment (special use code 19) fee accounts that still have money left, and lets the user
' type payment amounts against them. The constructor stores the master financial and case list and
' sets the label texts. Load then builds one RGGridClass per account and attaches it to a grid row
' as UserData. AfterEdit checks each typed amount and writes it back to that object. OK collects
' the objects with positive amounts, and AddPayments turns each into a cPayment added to the
' master financial.
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports CourtConstants.TextReplacements
Public Class frmAddRegistryOrGarnishmentPayment
    Inherits FENRIZA.DradaNo.FENRIZAForm

    ''' <summary>
    ''' The order matches the cell indexes 0 to 3 written by RefreshRow, and AfterEdit compares
    ''' e.Col against these values, so reordering the members breaks the column mapping.
    ''' </summary>
    Private Enum fgCol
        CaseNumber
        AccountType
        AmountAvailable
        PaymentAmount
    End Enum

    Public Sub New(pCMF As cMasterFinancial, pcases As List(Of cCase))
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        CMF = pCMF
        Cases = pcases
        ' Runs before the Load event, so the label texts are already in place when LoadFG copies
        ' them into each row's AccountType.
        SetTextReplacements()
    End Sub

#Region " Properties "
    Private Property CMF As cMasterFinancial = Nothing
    Private Property Cases As List(Of cCase) = Nothing
#End Region 'Properties

    ''' <summary>
    ''' Looks up persisted text entries for this form by control name; when no entry exists, the
    ''' label keeps its designer text.
    ''' </summary>
    Private Sub SetTextReplacements()
        Dim textList As List(Of SharedRemoting.PersistText)
        textList = PersistUI.GetTextPersistData(Me.Name, "")
        Dim ptrlbl As SharedRemoting.PersistText = (From pt In textList Where pt.ControlName = "lblReplaceRegistryWithThisText").FirstOrDefault
        If ptrlbl IsNot Nothing Then
            lblReplaceRegistryWithThisText.Text = ptrlbl.TextReplacement
        End If
        Dim ptglbl As SharedRemoting.PersistText = (From pt In textList Where pt.ControlName = "lblReplaceGarnishmentWithThisText").FirstOrDefault
        If ptglbl IsNot Nothing Then
            lblReplaceGarnishmentWithThisText.Text = ptglbl.TextReplacement
        End If

        textList.Clear()
    End Sub

#Region " Helper Methods "
    ''' <summary>
    ''' True when the grid is missing or being torn down; the grid helpers return early in that
    ''' case.
    ''' </summary>
    Private Function Bugoff() As Boolean
        Return fg Is Nothing OrElse fg.Disposing OrElse fg.IsDisposed
    End Function 'Bugoff
    ''' <summary>
    ''' Valid data indexes run from Rows.Fixed to Count-1. With one fixed row and Count 4, indexes 1
    ''' to 3 pass, while 0 and 4 are out of range.
    ''' </summary>
    Private Function IndexOutOfRange(index As Integer) As Boolean
        Return Bugoff() OrElse index < fg.Rows.Fixed OrElse Not index < fg.Rows.Count
    End Function 'IndexOutOfRange

    ''' <summary>
    ''' Copies the row's attached RGGridClass into the four cells; a row without such data is left
    ''' unchanged.
    ''' </summary>
    Private Sub RefreshRow(index As Integer)
        If IndexOutOfRange(index) Then Return
        Dim r As C1.Win.C1FlexGrid.Row = fg.Rows(index)
        If r IsNot Nothing Then
            Dim rgr As RGGridClass = TryCast(CType(r, RowCol).UserData, RGGridClass)
            If rgr IsNot Nothing Then
                r.Item(0) = rgr.CaseNumber
                r.Item(1) = rgr.AccountType
                r.Item(2) = rgr.AmountAvailable
                r.Item(3) = rgr.PaymentAmount
            End If
            rgr = Nothing
        End If
        r = Nothing

    End Sub 'RefreshRow

    ''' <summary>
    ''' Detaches UserData from every row, fixed ones included, then cuts the grid back to its header
    ''' rows.
    ''' </summary>
    Private Sub ClearFG()
        If Bugoff() Then Return
        For Each r As C1.Win.C1FlexGrid.Row In fg.Rows
            CType(r, RowCol).UserData = Nothing
        Next
        fg.Rows.Count = fg.Rows.Fixed
    End Sub

    Private Sub LoadFG()
        If Bugoff() Then Return
        ClearFG()
        ' With no master financial or no case list, the grid stays empty.
        If CMF Is Nothing OrElse Cases Is Nothing Then Return
        Dim c As cCase = Nothing
        Dim rallist As List(Of Registry_GarnishmentAccountBalance) = Nothing
        Dim rgTotal As Decimal = 0
        Dim rg As RGGridClass = Nothing
        Dim rgrList As List(Of RGGridClass) = New List(Of RGGridClass)
        Dim fsuList As List(Of Integer) = Nothing
        For Each caseMF As cCaseMasterFinancial In CMF
            ' Entries without a positive CaseID, or whose case is not in Cases, add no rows.
            If caseMF.CaseID > 0 Then
                c = (From cas In Cases Where cas.CaseID = caseMF.CaseID).FirstOrDefault
                If c IsNot Nothing Then
                    rallist = c.RegistryAndGarnishmentAccountBalances()
                    ' Fee IDs of the case's court type flagged with special use 8; each becomes at
                    ' most one registry row.
                    fsuList = (From cftfee In c.CourtType.CourtTypeFees Where cftfee.SpecialUseCode = 8 Select cftfee.FeeID).ToList
                    For Each feeid As Integer In fsuList
                        'REGISTRY
                        rgTotal = (From r In rallist Where r.SpecialUseCode = 8 AndAlso r.FeeID = feeid Select r.Amount - r.PendingCheckAmount).Sum
                        ' Subtracts payments already queued in GlobalPayments for the same case
                        ' and fee. With 150 queued, 600 leaves 450 available; a result of 0 or
                        ' less adds no row.
                        Dim pl As Decimal = (From p In CMF.GlobalPayments Where p.CaseFee IsNot Nothing AndAlso
                                                            p.CaseFee.FeeID = feeid AndAlso p.CaseFee.CaseID = c.CaseID Select p.PaymentAmount).Sum
                        If (rgTotal - pl) > 0 Then
                            rg = New RGGridClass()
                            With rg
                                .CaseNumber = c.CaseNumber
                                .CaseID = c.CaseID
                                .AmountAvailable = rgTotal - pl
                                .AccountType = lblReplaceRegistryWithThisText.Text
                                .SpecialUseCode = 8
                                .FeeID = feeid
                                ' FeeCode comes from the global fee table and is used later in the
                                ' payment description.
                                .FeeCode = CourtGlobal.Globals.Fees(.FeeID).FeeCode
                            End With
                            rgrList.Add(rg)
                        End If
                    Next
                    ' Same calculation as the registry loop, but for special use 19 fees and the
                    ' garnishment label text.
                    fsuList = (From cftfee In c.CourtType.CourtTypeFees Where cftfee.SpecialUseCode = 19 Select cftfee.FeeID).ToList
                    For Each feeid As Integer In fsuList
                        'GARNISHMENT
                        rgTotal = (From r In rallist Where r.SpecialUseCode = 19 AndAlso r.FeeID = feeid Select r.Amount - r.PendingCheckAmount).Sum
                        Dim pl As Decimal = (From p In CMF.GlobalPayments Where p.CaseFee IsNot Nothing AndAlso
                                                            p.CaseFee.FeeID = feeid AndAlso p.CaseFee.CaseID = c.CaseID Select p.PaymentAmount).Sum
                        If (rgTotal - pl) > 0 Then
                            rg = New RGGridClass()
                            With rg
                                .CaseNumber = c.CaseNumber
                                .CaseID = c.CaseID
                                .AmountAvailable = rgTotal - pl
                                .AccountType = lblReplaceGarnishmentWithThisText.Text
                                .SpecialUseCode = 19
                                .FeeID = feeid
                                .FeeCode = CourtGlobal.Globals.Fees(.FeeID).FeeCode
                            End With
                            rgrList.Add(rg)
                        End If
                    Next
                End If
            End If
        Next

        Dim nr As C1.Win.C1FlexGrid.Row = Nothing
        ' Rows are added only after every case is scanned, and RefreshRow fills each row's cells
        ' from its attached object.
        For Each rgr In rgrList
            nr = fg.Rows.Add()
            CType(nr, RowCol).UserData = rgr
            RefreshRow(nr.Index)
        Next
        ' Selects the first data row, or no row when the list is empty.
        If fg.Rows.Count > fg.Rows.Fixed Then
            fg.Row = fg.Rows.Fixed
        Else
            fg.Row = -1
        End If
        rgrList.Clear()
        rgrList = Nothing
        If rallist IsNot Nothing Then
            rallist.Clear()
            rallist = Nothing
        End If
        c = Nothing
        rg = Nothing
    End Sub
    ''' <summary>
    ''' Rows whose case, or case fee with a matching FeeID, cannot be found are skipped without a
    ''' message.
    ''' </summary>
    Private Sub AddPayments(rglist As List(Of RGGridClass))
        Dim c As cCase = Nothing
        Dim cf As cCaseFee = Nothing
        For Each rg In rglist
            c = (From cas In Cases Where cas.CaseID = rg.CaseID).FirstOrDefault
            If c IsNot Nothing Then
                cf = (From ccf In c.CaseFees Where ccf.FeeID = rg.FeeID).FirstOrDefault
                If cf IsNot Nothing Then
                    Dim specialuse As FeeSpecialUse
                    ' The whole amount goes to the case fee's first disbursement; ElementAt throws
                    ' if the case fee has no disbursements.
                    Dim disbid As Integer = cf.CaseFeeDisbursements.ElementAt(0).ID
                    Dim disbursements As SortedList(Of Integer, Decimal) = New SortedList(Of Integer, Decimal)
                    disbursements.Add(disbid, rg.PaymentAmount)
                    ' The numeric code is parsed to a FeeSpecialUse member, and the member's name
                    ' is compared, uppercased and trimmed, with payment type names to pick the
                    ' payment type.
                    specialuse = CType([Enum].Parse(GetType(FeeSpecialUse), rg.SpecialUseCode.ToString), FeeSpecialUse)
                    Dim pt As cPaymentType = (From pt1 In CourtGlobal.Globals.PaymentTypes Where pt1.PaymentType.ToUpper.Trim = specialuse.ToString.ToUpper).FirstOrDefault
                    Dim p As cPayment = New cPayment(cf, disbursements, pt.ID, 0,
                                                     String.Concat(pt.PaymentTypeDescription, " Payment FeeCode=", rg.FeeCode))
                    ' Each payment is added to the master financial, where LoadFG's queued-payment
                    ' subtraction will count it on a later load.
                    CMF.AddPayment(p, CourtGlobal.Globals)
                End If
            End If
        Next
    End Sub
#End Region ' Helper Methods

#Region "Form and Control Events"
    ''' <summary>
    ''' Releases the case and financial references and detaches the row objects.
    ''' </summary>
    Private Sub frmAddRegistryOrGarnishmentPayment_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        Cases = Nothing
        CMF = Nothing
        ClearFG()
    End Sub
    Private Sub frmAddRegistryOrGarnishmentPayment_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        LoadFG()
    End Sub
    Private Sub fg_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.AfterEdit
        If IndexOutOfRange(e.Row) Then Return
        Dim r As C1.Win.C1FlexGrid.Row = fg.Rows(e.Row)
        If r Is Nothing Then Return
        Dim rgr As RGGridClass = TryCast(CType(r, RowCol).UserData, RGGridClass)
        If rgr Is Nothing Then Return
        Select Case e.Col
            Case fgCol.PaymentAmount
                ' The cell value is converted to Decimal before it is checked against both bounds.
                Dim amt As Decimal = FENRIZALib.Conversion.CDecFromObj(fg.Rows(e.Row).Item(fgCol.PaymentAmount))
                ' A rejected amount resets both the cell and the row's stored
                ' PaymentAmount to 0.
                If amt < 0 Then
                    MessageBox.Show("Payments must be positive amounts!", "Invalid Amount",
                                    System.Windows.Forms.MessageBoxButtons.OK,
                                    System.Windows.Forms.MessageBoxIcon.Information)
                    e.Cancel = True
                    fg.Rows(e.Row).Item(fgCol.PaymentAmount) = "0"
                    rgr.PaymentAmount = 0
                    Return
                End If
                ' Upper bound is the row's available amount. With 450 available, 450 is accepted
                ' and 500 is rejected and reset to 0.
                If amt > rgr.AmountAvailable Then
                    MessageBox.Show("Payment cannot exceed " & rgr.AmountAvailable.ToString("N") & ".", "Invalid Amount",
                                    System.Windows.Forms.MessageBoxButtons.OK,
                                    System.Windows.Forms.MessageBoxIcon.Information)
                    e.Cancel = True
                    fg.Rows(e.Row).Item(fgCol.PaymentAmount) = "0"
                    rgr.PaymentAmount = 0
                    Return
                End If
                ' btnOK reads this stored value, not the cell text, so only amounts that pass both
                ' checks reach AddPayments.
                rgr.PaymentAmount = amt
        End Select
    End Sub
    Private Sub btnCancel_Click(sender As Object, e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
    ''' <summary>
    ''' Only rows with a positive stored amount are sent to AddPayments, and the result is set to OK
    ''' after the payments are added; Cancel adds nothing.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As System.EventArgs) Handles btnOK.Click
        Dim rgList As List(Of RGGridClass) = New List(Of RGGridClass)
        Dim r As RGGridClass = Nothing
        For Each row As C1.Win.C1FlexGrid.Row In fg.Rows
            r = TryCast(CType(row, RowCol).UserData, RGGridClass)
            If r IsNot Nothing AndAlso r.PaymentAmount > 0 Then
                rgList.Add(r)
            End If
        Next
        AddPayments(rgList)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
#End Region

End Class 'frmAddRegistryOrGarnishmentPayment
