' Shows one closeout's cash, check figures and reconciled flag in a dialog and writes the user's
' edits back to it. The constructor stores the closeout and a supervisor flag. Load fills the
' controls from the closeout, and the cash boxes keep the total-cash label current as the user
' types. OK writes the values back, saves the closeout and closes the dialog. The supervisor flag
' decides whether the single check box shows and sets the supervisor or the cashier reconciled
' field.
Imports System.Windows.Forms
Imports FENRIZA.Court.Business

Public Class frmEditCloseout
    Private _Closeout As cCloseout = Nothing
    ''' <summary>
    ''' Set only in the constructor, so DisplayCloseout and btnOK_Click always read and write the
    ''' same reconciled field.
    ''' </summary>
    Private mbSupervisorCloseout As Boolean = False

#Region "Properities"

    Public Property Closeout() As cCloseout
        Get
            Return _Closeout
        End Get
        Set(ByVal Value As cCloseout)
            _Closeout = Value
        End Set
    End Property

#End Region

#Region "Constructors"

    Public Sub New(ByRef pcCloseout As cCloseout, ByVal pbSupervisorCloseout As Boolean)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        _Closeout = pcCloseout
        mbSupervisorCloseout = pbSupervisorCloseout
    End Sub

#End Region

#Region "Methods"

    Private Sub frmEditCloseout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DisplayCloseout()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Setting DialogResult on a modal form closes it without touching the closeout or calling
        ' Save.
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' A field that will not convert stops here before any field is changed, and Save is not
        ' reached.
        If Not (IsNumeric(txtStartingCashAmount.Text) AndAlso IsNumeric(txtEndingCashAmount.Text) _
                AndAlso IsNumeric(txtCheckCount.Text) AndAlso IsNumeric(txtCheckAmount.Text)) Then
            MessageBox.Show("Please enter numeric cash amounts, check count and check amount.")
            Exit Sub
        End If
        With _Closeout
            .StartingCash = CDec(txtStartingCashAmount.Text)
            .EndingCash = CDec(txtEndingCashAmount.Text)
            ' TotalCash is derived rather than typed: a starting cash of 100 and an ending cash of
            ' 350 give 250.
            .TotalCash = .EndingCash - .StartingCash
            .CheckCount = CInt(txtCheckCount.Text)
            .TotalChecks = CDec(txtCheckAmount.Text)

            If mbSupervisorCloseout Then
                .SupervisorReconciled = chkReconciled.Checked
            Else
                .CashierReconciled = chkReconciled.Checked
            End If

            ' Save runs before DialogResult is set, so if Save throws, the dialog stays open.
            .Save()
        End With

        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub CashAmount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEndingCashAmount.TextChanged, txtStartingCashAmount.TextChanged
        ' The label updates only while both boxes convert; otherwise it keeps the last total
        ' shown.
        If IsNumeric(txtStartingCashAmount.Text) AndAlso IsNumeric(txtEndingCashAmount.Text) Then
            lblTotalCash.Text = (CDec(txtEndingCashAmount.Text) - CDec(txtStartingCashAmount.Text)).ToString("$#,###,##0.00")
        End If
    End Sub

    Private Sub DisplayCloseout()
        With _Closeout
            txtStartingCashAmount.Text = .StartingCash.ToString("$#,###,##0.00")
            txtEndingCashAmount.Text = .EndingCash.ToString("$#,###,##0.00")
            ' With this format, 1234.5 shows as "$1,234.50" and 0 shows as "$0.00".
            lblTotalCash.Text = (.EndingCash - .StartingCash).ToString("$#,###,##0.00")
            txtCheckCount.Text = .CheckCount.ToString()
            txtCheckAmount.Text = .TotalChecks.ToString("$#,###,##0.00")
            If mbSupervisorCloseout Then
                chkReconciled.Checked = .SupervisorReconciled
            Else
                chkReconciled.Checked = .CashierReconciled
            End If
        End With
    End Sub
#End Region


End Class
