' A Windows Forms row control that shows one fee on a receipt: a code and description label, base
' amount and quantity boxes, a total label and a remove button. Each constructor picks its own
' source and loader: a cFee for a new fee, a cTransactionDetail for a read-only existing line, or
' a cFeeThumbnail for a line that can be edited. Only the thumbnail mode writes edits back. On
' Enter or on leaving a box, UpdateQuantityOrBaseamount pushes the values to the thumbnail,
' CalculateTotal refreshes the total, and Refactor is raised when the total changes. RemoveFee
' passes removal requests up to the container.
Imports FENRIZA.Utilities
Imports FENRIZA.Core
Imports FENRIZA.Core.ObjectHelper
Imports System.Windows.Forms


Public Class ucFeeRecieptItem
    Inherits FENRIZA.DradaNo.FENRIZAUserControl
    Private _Fee As Court.Business.cFee = Nothing
    Private _TransactionDetail As Court.Business.cTransactionDetail = Nothing
    ''' <summary>
    ''' Declared WithEvents so the thumbnail's own RemoveMe and AmountAplliedToFee events reach this
    ''' control; setting it to Nothing in the Disposed handler unhooks those handlers.
    ''' </summary>
    Private WithEvents _FeeThumb As Court.Business.cFeeThumbnail = Nothing
    Private _existing As Boolean = False
    ''' <summary>
    ''' While True, UpdateQuantityOrBaseamount exits at once; it is set only around
    ''' InitializeComponent in the cFee constructor.
    ''' </summary>
    Private mbLoading As Boolean = False
    ''' <summary>
    ''' pbSilent is passed through unchanged from the thumbnail's RemoveMe; the remove button always
    ''' raises it with False.
    ''' </summary>
    Public Event RemoveFee(ByVal sender As Business.cFeeThumbnail, ByVal pbSilent As Boolean)
    ''' <summary>
    ''' Raised only by CalculateTotal, when the displayed total changes, so a listener can re-add
    ''' the lines.
    ''' </summary>
    Public Event Refactor()

    Public Sub New(ByRef fee As FENRIZA.Court.Business.cFee)
        _Fee = fee
        mbLoading = True
        InitializeComponent()
        mbLoading = False
        LoadUI()
    End Sub

    Public Sub New(ByVal TransactionDetail As FENRIZA.Court.Business.cTransactionDetail)
        _TransactionDetail = TransactionDetail
        InitializeComponent()
        _Fee = _TransactionDetail.Fee
        LoadUIExisting()
    End Sub

    Public Sub New(ByVal pcFeeThumb As Court.Business.cFeeThumbnail)
        _FeeThumb = pcFeeThumb
        InitializeComponent()
        LoadUIFeeThumb()
    End Sub

    Private Sub _FeeThumb_AmountAplliedToFee(ByVal pcFeeThumb As Court.Business.cFeeThumbnail, ByVal e As System.EventArgs) Handles _FeeThumb.AmountAplliedToFee
    End Sub

    ''' <summary>
    ''' Lets the thumbnail ask for its own removal; it is reported the same way as a click on the
    ''' remove button.
    ''' </summary>
    Public Sub RemoveMe(ByVal pbSilent As Boolean) Handles _FeeThumb.RemoveMe
        RaiseEvent RemoveFee(_FeeThumb, pbSilent)
    End Sub
    ''' <summary>
    ''' Always reports False, and the setter discards any value, so this control's UI state is never
    ''' persisted.
    ''' </summary>
    Public Overrides Property AllowPersistUI() As Boolean
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property
    Public ReadOnly Property FeeThumb() As FENRIZA.Court.Business.cFeeThumbnail
        Get
            Return _FeeThumb
        End Get
    End Property

    ''' <summary>
    ''' These three values are read back from the displayed text rather than from the fee objects,
    ''' so they match what the user sees, including edits not yet applied.
    ''' </summary>
    Public ReadOnly Property TotalFeeAmount() As Decimal
        Get
            Return FENRIZALib.Conversion.CDecFromString(lblFeeAmount.Text)
        End Get
    End Property

    Public ReadOnly Property BaseFeeAmount() As Decimal
        Get
            Return FENRIZALib.Conversion.CDecFromString(txtBaseAmount.Text)
        End Get
    End Property

    Public ReadOnly Property Quantity() As Integer
        Get
            Return FENRIZALib.Conversion.CIntFromString(txtQty.Text)

        End Get
    End Property
    Public ReadOnly Property FeeId() As Integer
        Get
            Return Fee.FeeID
        End Get
    End Property

    Public Property Fee() As FENRIZA.Court.Business.cFee
        Get
            Return _Fee
        End Get
        Set(ByVal value As FENRIZA.Court.Business.cFee)
            _Fee = value
        End Set
    End Property

    ''' <summary>
    ''' Read-only view of a saved line: the code and description come from the global fee list by
    ''' FeeID, the amounts come from the detail itself, and both inputs are locked with the remove
    ''' button hidden.
    ''' </summary>
    Private Sub LoadUIExisting()

        Me.SuspendLayout()
        Dim pcFee As Court.Business.cFee = CourtGlobal.Globals.Fees.GetByFeeID(_TransactionDetail.FeeID)
        With _TransactionDetail
            lblDesc.Text = String.Format("{2}({0}) {1}", pcFee.FeeCode, pcFee.FeeShortDescription, Space(8))
            txtBaseAmount.Text = Format(.FeeBaseAmount, "##,##0.00")
            txtQty.Text = .Quantity.ToString
            lblFeeAmount.Text = Format(.TotalFee, "##,##0.00")
        End With

        txtBaseAmount.Enabled = False
        txtBaseAmount.BorderStyle = BorderStyle.None
        txtBaseAmount.BackColor = Color.AliceBlue
        txtQty.Enabled = False
        txtQty.BorderStyle = BorderStyle.None
        txtQty.BackColor = Color.AliceBlue
        btnRemoveFee.Visible = False
        Me.ResumeLayout()
    End Sub

    Private Sub LoadUI()
        '
        ' Populate controls based on information in the fee
        '
        Me.SuspendLayout()

        ' The base amount shown is the temporary amount only when it is non-zero and differs from
        ' the catalog amount. For example, temp 0 with base 15 shows 15.00, and temp 20 with base
        ' 15 shows 20.00.
        With Fee

            lblDesc.Text = String.Format("{2}({0}) {1}", Fee.FeeCode, Fee.FeeShortDescription, Space(8))
            Dim ldFeeAmt As Decimal
            ldFeeAmt = 0

            If Not Fee.TempFeeBaseAmount = 0 AndAlso Not Fee.TempFeeBaseAmount = Fee.FeeBaseAmount Then
                ldFeeAmt = Fee.TempFeeBaseAmount
            Else
                ldFeeAmt = Fee.FeeBaseAmount
            End If
            txtBaseAmount.Text = Format(ldFeeAmt, "##,##0.00")

            ' A quantity of 1 leaves the designer's text in the box as it is.
            If Fee.TempQuantity <> 1 Then
                txtQty.Text = Fee.TempQuantity.ToString()
            End If


            ' AllowFeeBaseOverride and AllowMultiple decide whether each box is editable; the
            ' white and bordered style marks the editable state.
            If Fee.AllowFeeBaseOverride Then
                txtBaseAmount.Enabled = True
                txtBaseAmount.BorderStyle = BorderStyle.FixedSingle
                txtBaseAmount.BackColor = Color.White
            Else
                txtBaseAmount.Enabled = False
                txtBaseAmount.BorderStyle = BorderStyle.None
                txtBaseAmount.BackColor = Color.AliceBlue
            End If

            If Fee.AllowMultiple Then
                txtQty.Enabled = True
                txtQty.BorderStyle = BorderStyle.FixedSingle
                txtQty.BackColor = Color.White
            Else
                txtQty.Enabled = False
                txtQty.BorderStyle = BorderStyle.None
                txtQty.BackColor = Color.AliceBlue
            End If

            Dim ldFeeBaseAmount As Decimal
            Dim lnQuantity As Integer
            ' The total is refreshed only when both boxes hold numbers that parse.
            If Integer.TryParse(txtQty.Text, lnQuantity) AndAlso Decimal.TryParse(txtBaseAmount.Text, ldFeeBaseAmount) Then
                CalculateTotal()
            End If
        End With

        Me.ResumeLayout()
    End Sub

    Private Sub LoadUIFeeThumb()
        '
        ' Populate controls based on information in the fee thumbnail
        '
        Me.SuspendLayout()


        ' A FeeID of 0 or less marks a line that is not a catalog fee. It shows only its
        ' description and its outstanding amount, with the input boxes hidden.
        If FeeThumb.FeeID > 0 Then

            lblDesc.Text = String.Format("{2}({0}) {1}", FeeThumb.FeeCode, FeeThumb.FeeDescription, Space(8))
            txtBaseAmount.Text = Format(FeeThumb.FeeBaseAmount, "N")

            txtQty.Text = FeeThumb.Quantity.ToString

            If FeeThumb.AllowFeeBaseOverride And Not FeeThumb.DisableControl Then
                txtBaseAmount.Enabled = True
                txtBaseAmount.BorderStyle = BorderStyle.FixedSingle
                txtBaseAmount.BackColor = Color.White
            Else
                txtBaseAmount.Enabled = False
                txtBaseAmount.BorderStyle = BorderStyle.None
                txtBaseAmount.BackColor = Color.AliceBlue
            End If

            If Not FeeThumb.DisableControl Then
                txtQty.Enabled = True
                txtQty.BorderStyle = BorderStyle.FixedSingle
                txtQty.BackColor = Color.White
            Else
                txtQty.Enabled = False
                txtQty.BorderStyle = BorderStyle.None
                txtQty.BackColor = Color.AliceBlue
            End If

            CalculateTotal()
        Else
            lblDesc.AutoEllipsis = False
            lblDesc.AutoSize = True
            lblDesc.Text = FeeThumb.FeeDescription

            lblFeeAmount.Text = Format(FeeThumb.EffectiveAmountOutstanding, "N").ToString
            txtQty.Visible = False
            txtBaseAmount.Visible = False
            btnRemoveFee.Visible = False
            lblDesc.BringToFront()
        End If
        ' This runs after both branches, so it, not the earlier hide in the else branch, sets the
        ' button's final visibility. ReadOnly follows the edit right apart from Enabled, so a box
        ' can be enabled yet read-only.
        btnRemoveFee.Visible = Not FeeThumb.DisableControl AndAlso CourtGlobal.CurrentUser.Rights.CanAccess("TransactionAddRemoveNonCaseFee")
        txtBaseAmount.ReadOnly = Not CourtGlobal.CurrentUser.Rights.CanAccess("TransactionEditNonCaseFee")
        txtQty.ReadOnly = txtBaseAmount.ReadOnly
        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Recomputes base times quantity from the thumbnail and compares it with the parsed label.
    ''' Base 25.00 times 3 is 75.00; if the label shows 50.00, the label is set to 75.00 and
    ''' Refactor fires. If they are equal, nothing is raised. Nothing happens without a thumbnail.
    ''' </summary>
    Private Sub CalculateTotal()

        If Me.FeeThumb IsNot Nothing Then

            Dim ldOldFee As Decimal = FeeThumb.FeeBaseAmount * FeeThumb.Quantity
            Dim ldnewfee As Decimal = FENRIZALib.Conversion.CDecFromString(lblFeeAmount.Text)
            If ldOldFee <> ldnewfee Then
                lblFeeAmount.Text = Format(ldOldFee, "N").ToString
                RaiseEvent Refactor()
            End If

        End If
    End Sub

    Private Sub btnRemoveFee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveFee.Click
        ' The right is checked again at click time, even though the button is shown only when the
        ' user holds it.
        If Not CourtGlobal.CurrentUser.Rights.CanAccess("TransactionAddRemoveNonCaseFee") Then
            MessageBox.Show("You do not have permission to perform this operation.", "Insufficient Rights", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        RaiseEvent RemoveFee(FeeThumb, False)

    End Sub

    ''' <summary>
    ''' Enter commits the edit in either box; e.Handled stops further default handling of the key.
    ''' </summary>
    Private Sub txtQty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtQty.KeyDown, txtBaseAmount.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            UpdateQuantityOrBaseamount()
        End If
    End Sub
    ''' <summary>
    ''' Applies quantity first, then base amount, through the thumbnail. Text that does not parse is
    ''' sent as 0, and each change recalculates only when the thumbnail accepts it.
    ''' </summary>
    Private Sub UpdateQuantityOrBaseamount()
        If mbLoading OrElse FeeThumb Is Nothing Then Exit Sub

        Dim lnQuantity As Integer
        If Integer.TryParse(txtQty.Text, lnQuantity) Then
            If FeeThumb.ChangeQuantity(FENRIZALib.Conversion.CIntFromString(txtQty.Text), CourtGlobal.Globals, False) Then
                CalculateTotal()
            End If
        Else
            If FeeThumb.ChangeQuantity(0, CourtGlobal.Globals, False) Then
                CalculateTotal()
            End If
        End If
        ' Writing the thumbnail's value back reverts a rejected entry. For example, "abc" is sent
        ' as 0, and if that is refused the box shows the previous quantity again.
        txtQty.Text = FeeThumb.Quantity.ToString

        Dim ldBaseAmount As Decimal
        If Decimal.TryParse(txtBaseAmount.Text, ldBaseAmount) Then
            If FeeThumb.ChangeFeeBaseAmount(FENRIZALib.Conversion.CDecFromString(txtBaseAmount.Text), CourtGlobal.Globals, False) Then
                CalculateTotal()
            End If
        Else
            If FeeThumb.ChangeFeeBaseAmount(0, CourtGlobal.Globals, False) Then
                CalculateTotal()
            End If
        End If
        ' The amount is reformatted with the culture's "N" format, which adds group separators;
        ' Decimal.TryParse accepts them on the next commit.
        txtBaseAmount.Text = Format(FeeThumb.FeeBaseAmount, "N").ToString

    End Sub
    ''' <summary>
    ''' Leaving either box commits the same way Enter does, so an edit is applied even without
    ''' pressing Enter.
    ''' </summary>
    Private Sub txtQty_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQty.Leave, txtBaseAmount.Leave
        UpdateQuantityOrBaseamount()

    End Sub

    ''' <summary>
    ''' Releases the business objects when the control is disposed; clearing the WithEvents field
    ''' also detaches its event handlers.
    ''' </summary>
    Private Sub ucFeeRecieptItem_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        _Fee = Nothing
        _TransactionDetail = Nothing
        _FeeThumb = Nothing
    End Sub
End Class
