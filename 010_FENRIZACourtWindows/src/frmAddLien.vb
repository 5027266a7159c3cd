' A dialog lets the user pick outstanding case fees and set a judgment date, an interest start
' date, an interest type and a percentage rate, then hands those choices back through public
' properties. Assigning CaseObject, which the constructor does, fills the grid with one row per
' qualifying fee, and each row keeps its cCaseFee in UserData. Load fills the interest-type combo
' and both dates, and the combo and judgment-date handlers keep the rate text and interest date in
' step. Checking rows updates a running total. OK validates, copies the values into the result
' properties and sets DialogResult; Cancel only clears the grid.
Imports FENRIZA.FENRIZALib.Conversion
Imports FENRIZA.Court.Business
Imports C1.Win.C1FlexGrid

Public Class frmAddLien
#Region " Members "
    Private Shared Globals As cGlobal = Nothing
#End Region

#Region " Properties"

    ''' <summary>
    ''' Backing field for CaseObject; assign it through the property so the grid is rebuilt.
    ''' </summary>
    Private WithEvents _case As cCase = Nothing

    ''' <summary>
    ''' True while the selected interest type makes the interest start date follow the judgment
    ''' date; pdbJudgement_ValueChanged reads it.
    ''' </summary>
    Private _syncDates As Boolean = False

    Private _selectedInterestType As cInterestType = Nothing
    ''' <summary>
    ''' Each assignment re-enables the interest date picker first, so a type that does not
    ''' synchronize, or Nothing, leaves it editable and unsynced, while a synchronizing type copies
    ''' the judgment date and locks the picker.
    ''' </summary>
    Public Property SelectedInterestType() As cInterestType
        Get
            Return _selectedInterestType
        End Get
        Set(ByVal value As cInterestType)
            _selectedInterestType = value
            _syncDates = False
            ' When a case is created via an import there are no values for
            'judgement date and or Interest start date. So we are trying to access a December 30th, 1899 date variable
            pdbInterest.Enabled = True
            If Not _selectedInterestType Is Nothing Then
                _syncDates = _selectedInterestType.SynchronizeWithJudgmentDate
                If _syncDates Then
                    pdbInterest.Value = pdbJudgement.Value
                    pdbInterest.Enabled = False
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' Result properties are written only by btnOK_Click after validation passes; until then they
    ''' keep these defaults.
    ''' </summary>
    Public Property SelectedFees() As List(Of cCaseFee) = New List(Of cCaseFee)
    ''' <summary>
    ''' Held as a fraction, so rate text "5.5" is stored as 0.055.
    ''' </summary>
    Public Property Percentagerate() As Decimal = 0D
    Public Property InterestStartDate() As Date = Date.MinValue
    Public Property JudgementDate() As Date = Date.MinValue
    Public Property Description() As String = String.Empty
    Public Property SuspendInterest() As Boolean = False
    ''' <summary>
    ''' Setting the case rebuilds the grid from it; assigning Nothing leaves only the fixed rows.
    ''' </summary>
    Public Property CaseObject() As cCase
        Get
            Return _case
        End Get
        Set(ByVal value As cCase)
            _case = value
            SetupDisplay()
        End Set

    End Property

#Region " Enums "
    ''' <summary>
    ''' Column indices in fg; Select holds the check box, the other columns are display only, and
    ''' Due shows AmountOutstanding.
    ''' </summary>
    Private Enum fgcol
        [Select] = 0
        Fee
        Count
        Total
        Due
    End Enum
#End Region
#End Region

#Region " Control Methods "
    Public Sub New(ByVal pcase As cCase, Optional ByVal cglobals As cGlobal = Nothing)
        ' Globals is Shared, so each new instance replaces it for every open instance. Load and
        ' the combo handlers read it without a null check; without one passed, the program's
        ' globals serve.
        Globals = If(cglobals, CourtGlobal.Globals)
        Me.InitializeComponent() 'creates the controls

        CaseObject = pcase 'load up everything
    End Sub

    ''' <summary>
    ''' After rebuilding, the current row is the first data row, or -1 when the case has no
    ''' qualifying fees.
    ''' </summary>
    Private Sub SetupDisplay()
        ClearFG()
        LoadFG()
        fg.Row = -1
        If fg.Rows.Count > fg.Rows.Fixed Then fg.Row = fg.Rows.Fixed
    End Sub

    ''' <summary>
    ''' Every grid routine checks this first, so events that arrive while the form is closing do not
    ''' touch a disposed grid.
    ''' </summary>
    Private Function BugOff() As Boolean
        Return fg.IsDisposed OrElse fg.Disposing
    End Function

    ''' <summary>
    ''' Data rows run from Rows.Fixed to Count-1; with one fixed row and four rows in all, only
    ''' indices 1 to 3 pass.
    ''' </summary>
    Private Function IndexOutOfRange(ByVal index As Integer) As Boolean
        Return (BugOff() OrElse index < fg.Rows.Fixed OrElse index > fg.Rows.Count - 1)
    End Function

    ''' <summary>
    ''' References are dropped on every row, fixed rows included, before the grid is cut back to its
    ''' fixed rows.
    ''' </summary>
    Private Sub ClearFG()
        If Not BugOff() Then
            For x As Integer = 0 To Me.fg.Rows.Count - 1
                Me.fg.Rows(x).UserData = Nothing
            Next
            fg.Rows.Count = fg.Rows.Fixed
        End If
    End Sub

    Private Sub LoadFG()
        If Not BugOff() Then
            ClearFG()
            If Not CaseObject Is Nothing Then
                Dim row As Row = Nothing
                Dim casefee As cCaseFee = Nothing
                ' Rows keep the order of the case's fee collection, and CaseFeeHasLien is asked
                ' about every fee before the other two tests.
                For x As Integer = 0 To CaseObject.CaseFees.Count - 1
                    casefee = CaseObject.CaseFees.Items(x)
                    'we only show fees that are assessed and have an amount outstanding and are not already "attached" to a lien.
                    If cCaseFees.CaseFeeHasLien(casefee.CaseFeeID) = 0 AndAlso casefee.Assessed AndAlso casefee.AmountOutstanding > 0 Then
                        row = fg.Rows.Add
                        row.UserData = casefee
                        RefreshRow(row.Index)
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the display columns are rewritten, so a row's check state survives a refresh.
    ''' </summary>
    Private Sub RefreshRow(ByVal index As Integer)
        If Not IndexOutOfRange(index) Then
            Dim row As Row = Me.fg.Rows(index)
            Dim casefee As cCaseFee = TryCast(row.UserData, cCaseFee)
            If Not casefee Is Nothing Then
                With casefee
                    row.Item(fgcol.fee) = .Fee.FeeShortDescription
                    row.Item(fgcol.count) = .Count
                    row.Item(fgcol.Total) = .TotalFee
                    row.Item(fgcol.due) = .AmountOutstanding
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' The combo is filled before the dates are set; setting the judgment date then raises
    ''' pdbJudgement_ValueChanged, which can refresh the rate for the chosen type, and the interest
    ''' date starts equal to it.
    ''' </summary>
    Private Sub frmAddLien_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        InitializeInterestTypeCombo()
        ' When a case is created via an import there are no values for
        'judgement date and or Interest start date. So we are trying to access a December 30th, 1899 date variable
        pdbJudgement.Value = Globals.Database.GetCurrentDateTime()
        pdbInterest.Value = pdbJudgement.Value
    End Sub

    Private Sub InitializeInterestTypeCombo()
        Dim comboitems As New List(Of cComboItem)

        Dim item As cComboItem = Nothing
        item = New cComboItem("", 0) 'add a select blank
        Dim defaultintereset As Integer = 0
        ' One item per interest type in Globals order; the default is the first type flagged as a
        ' lien, and with none the default stays 0 and whatever the binding selects is kept.
        For Each interesttype As cInterestType In Globals.InterestTypes
            item = New cComboItem(interesttype.Description, interesttype.ID)
            comboitems.Add(item)
            'Set the default intereset for 1 is the first lien is present
            If interesttype.Lien AndAlso defaultintereset = 0 Then defaultintereset = interesttype.ID
        Next
        With cboInterestType
            .DisplayMember = "Display"
            .ValueMember = "Value"
            .DataSource = comboitems
        End With
        ' Setting SelectedValue raises SelectedValueChanged, which sets SelectedInterestType and
        ' the rate text.
        If defaultintereset > 0 Then cboInterestType.SelectedValue = defaultintereset
    End Sub

    Private Sub cboInterestType_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboInterestType.SelectedValueChanged
        ' An ID missing from Globals.InterestTypes, such as 0, gives no selected type and an
        ' empty, disabled rate field.
        Dim interesttypeid As Integer = CIntFromObj(Me.cboInterestType.SelectedValue)
        If Globals.InterestTypes.Contains(interesttypeid) Then
            Me.SelectedInterestType = Globals.InterestTypes.Item(interesttypeid)
        Else
            Me.SelectedInterestType = Nothing
        End If

        If Not Me.SelectedInterestType Is Nothing Then
            Me.txtPR.Enabled = Me.SelectedInterestType.AllowChoosePercentageRate
            ' The rate for the judgment date is shown as a percentage: 0.055 appears as 5.5.
            Me.txtPR.Text = (Me.SelectedInterestType.CurrentPercentageRate(Me.pdbJudgement.Value) * 100).ToString
        Else
            Me.txtPR.Enabled = False
            Me.txtPR.Text = String.Empty
        End If

    End Sub
    Private Sub pdbJudgement_ValueChanged(sender As Object, e As EventArgs) Handles pdbJudgement.ValueChanged
        If Me._syncDates Then Me.pdbInterest.Value = Me.pdbJudgement.Value
        ' For types whose rate type is not InterestOnly, the first InterestRates entry whose range
        ' holds the judgment date wins; the begin date is inclusive, the end date exclusive, and
        ' an end of Date.MinValue means open-ended. An entry with rate 0.04 shows "4". With no
        ' match the text is left unchanged.
        If Me.cboInterestType.SelectedValue IsNot Nothing AndAlso CIntFromObj(Me.cboInterestType.SelectedValue) > 0 AndAlso Globals.InterestTypes.GetByID(CIntFromObj(Me.cboInterestType.SelectedValue)).PercentageRateType <> cCaseFee.ePercentageRateType.InterestOnly Then
            For Each interestrate In Globals.InterestRates
                If pdbJudgement.Value >= interestrate.BeginDate Then
                    If pdbJudgement.Value < If(interestrate.EndDate = Date.MinValue, Date.MaxValue, interestrate.EndDate) Then
                        txtPR.Text = (interestrate.InterestRate * 100).ToString
                        Exit For
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Only rows carrying a cCaseFee are changed, so fixed header rows are untouched, and the total
    ''' is recomputed afterwards.
    ''' </summary>
    Private Sub chkSelectAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSelectAll.CheckedChanged
        If chkSelectAll.Checked Then
            SelectAllRows()
        Else
            DeselectAllRows()
        End If
    End Sub

    Private Sub SelectAllRows()
        If Not BugOff() Then
            For Each row As Row In fg.Rows
                If TypeOf row.UserData Is cCaseFee Then
                    row.Item(fgcol.Select) = True
                End If
            Next
            UpdateLienTotal()
        End If
    End Sub

    Private Sub DeselectAllRows()
        If Not BugOff() Then
            For Each row As Row In fg.Rows
                If TypeOf row.UserData Is cCaseFee Then
                    row.Item(fgcol.Select) = False
                End If
            Next
            UpdateLienTotal()
        End If
    End Sub

    ''' <summary>
    ''' Returns checked fees in grid order, read from the Select column through CBoolFromObj.
    ''' </summary>
    Private Function GetSelectedFees() As List(Of cCaseFee)
        Dim list As New List(Of cCaseFee)
        For Each row As Row In fg.Rows
            If TypeOf row.UserData Is cCaseFee Then
                If CBoolFromObj(row.Item(fgcol.Select)) Then
                    list.Add(CType(row.UserData, cCaseFee))
                End If
            End If
        Next
        Return list
    End Function

    Private Sub fg_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.AfterEdit
        ' Only check-box edits reach here, because fg_BeforeEdit cancels edits on every other
        ' column and on fixed rows.
        If Not IndexOutOfRange(e.Row) Then
            Select Case e.Col
                Case fgcol.Select
                    UpdateLienTotal()

            End Select
        End If
    End Sub

    Private Sub fg_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.BeforeEdit
        If IndexOutOfRange(e.Row) Then
            e.Cancel = True
        Else
            Select Case e.Col
                Case fgcol.Select
                    'nothing to do.
                Case Else
                    e.Cancel = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Sums AmountOutstanding of the checked rows: fees of 100.00 and 25.50 checked give "125.50"
    ''' under the "N" format, with the current culture's separators.
    ''' </summary>
    Private Sub UpdateLienTotal()
        If Not BugOff() Then
            Dim total As Decimal = 0
            For x As Integer = 0 To fg.Rows.Count - 1
                If TypeOf Me.fg.Rows(x).UserData Is cCaseFee Then
                    If CBoolFromObj(Me.fg.Rows(x).Item(fgcol.Select)) Then
                        Dim casefee As cCaseFee = CType(Me.fg.Rows(x).UserData, cCaseFee)
                        total += casefee.AmountOutstanding
                    End If
                End If
            Next
            Me.lblTotal.Text = Format(total, "N")
        End If
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Not BugOff() AndAlso ValidData() Then
            'Return values go here
            Me.SelectedFees = GetSelectedFees()
            ClearFG()
            Me.Description = Me.txtDescription.Text

            ' This needs to be the judgment date and not inspection date
            Me.JudgementDate = Me.pdbJudgement.Value
            Me.InterestStartDate = Me.pdbInterest.Value
            ' Text is divided by 100, so "5.5" becomes 0.055; ValidData has already confirmed it
            ' parses as a Decimal.
            Me.Percentagerate = CDecFromObj(Me.txtPR.Text) / 100
            Me.SuspendInterest = CBool(Me.chkSuspend.Checked)
            ' Setting DialogResult closes a modally shown form; when validation fails, nothing is
            ' set and the dialog stays open.
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' The result properties are not touched, so a caller reading them after Cancel sees their
    ''' earlier values.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ClearFG()
        Me.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' All problems are collected before one message is shown, so the user sees every issue at
    ''' once. A date equal to Date.MinValue counts as unset.
    ''' </summary>
    Private Function ValidData() As Boolean
        Dim err As New System.Text.StringBuilder
        If Me.pdbJudgement.Value = Date.MinValue Then
            err.AppendLine("Judgment date is not selected.")
        End If

        If Me.pdbInterest.Value = Date.MinValue Then
            err.AppendLine("Interest start date is not selected.")
        End If

        If Me.SelectedInterestType Is Nothing Then
            err.AppendLine("InterestType is not selected.")
        End If

        Dim percent_rate As Decimal = 0
        If Me.txtPR.Text.Length = 0 OrElse Not Decimal.TryParse(Me.txtPR.Text, percent_rate) Then
            err.AppendLine("Percentage rate is not selected.")
        End If

        If GetSelectedFees.Count = 0 Then
            err.AppendLine("Please choose at least one fee.")
        Else
            ' Each selected fee needs at least one disbursement, and each disbursement needs a
            ' MasterGL; every failing fee or disbursement adds its own line.
            For Each item As cCaseFee In GetSelectedFees()
                If item.CaseFeeDisbursements.Count = 0 Then
                    err.AppendFormat("Fee {0} has no disbursements!{1}", item.FeeCode, vbCrLf)
                Else
                    For Each disb As cCaseFeeDisbursement In item.CaseFeeDisbursements
                        If disb.MasterGL Is Nothing Then
                            err.AppendFormat("Disbursement {0} on fee {1} has an invalid mastergl!{2}", disb.GLDescription, item.FeeCode, vbCrLf)
                        End If
                    Next
                End If
            Next

        End If

        ' Any collected text means failure: the list is shown under a heading and False stops
        ' btnOK_Click.
        If Not err.Length = 0 Then
            err.Insert(0, "Please correct the following problems." & vbLf)
            MessageBox.Show(err.ToString, "Invalid Data", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        Else
            Return True
        End If

    End Function
#End Region

End Class
