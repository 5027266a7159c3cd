''' <summary>
''' A dialog that collects a fee waive amount, a waive reason and an interest-waive flag, and
''' returns them to the caller through public properties. Every constructor fills the reason combo
''' box through SetupDisplay with a placeholder entry keyed 0, followed by the active waive reasons.
''' One constructor preloads the controls from an existing waive and another sets the window
''' caption. The amount can be typed or picked through a numeric pad dialog. EnteredValue and
''' WaiveReasonID are assigned only when OK passes validation, while WaiveInterest follows the check
''' box as it changes.
''' </summary>
Public Class frmCaseFeeWaiveEditor
#Region " Properties "

    Private _enteredValue As Decimal
    Public Property EnteredValue() As Decimal
        Get

            Return _enteredValue
        End Get
        Set(ByVal value As Decimal)
            _enteredValue = value
        End Set
    End Property

    Private _waiveReasonID As Integer = 0
    Public Property WaiveReasonID() As Integer
        Get
            Return _waiveReasonID
        End Get
        Set(ByVal value As Integer)
            _waiveReasonID = value
        End Set
    End Property

    Private _waiveInterest As Boolean = False
    Public Property WaiveInterest() As Boolean
        Get
            Return _waiveInterest
        End Get
        Set(ByVal value As Boolean)
            _waiveInterest = value
        End Set
    End Property

    Private _title As String = ""

#End Region
#Region " Public Methods "

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Call SetupDisplay()
    End Sub

    Public Sub New(ByVal pCaseFeeWaive As Business.cCaseFeeWaive)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Call SetupDisplay()

        If pCaseFeeWaive Is Nothing = False Then
            ' Rounds to two places with midpoints away from zero, so 12.345 shows as 12.35; this
            ' runs after SetupDisplay so the combo already has its data source when SelectedValue
            ' is set.
            Me.tbAmount.Text = Math.Round(pCaseFeeWaive.WaiveAmount, 2, MidpointRounding.AwayFromZero).ToString
            Me.cboWaiveReason.SelectedValue = pCaseFeeWaive.WaiveReasonID
            Me.cbWaiveInterest.Checked = pCaseFeeWaive.WaiveInterest
        End If

    End Sub

    Public Sub New(ByVal title As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _title = title
        Me.Text = _title

        Call SetupDisplay()

    End Sub


#End Region
#Region " Private Methods "

    Private Sub RemoveHandlers()

    End Sub

    Private Sub DisposeMyStuff()


    End Sub

    Private Sub SetupDisplay()

        Dim xWaiveReasons As New List(Of KeyValuePair(Of Integer, String))
        ' Key 0 is the placeholder, and validation rejects any key of 0 or less, so the user must
        ' pick a real reason.
        xWaiveReasons.Add(New KeyValuePair(Of Integer, String)(0, "Select a waive reason"))

        xWaiveReasons.AddRange(From x As Business.cWaiveReason In CourtGlobals.Globals.WaiveReasons Where x.Active Select New KeyValuePair(Of Integer, String)(x.WaiveReasonID, x.Description))

        Me.cboWaiveReason.DataSource = xWaiveReasons
        ' SelectedValue then yields the integer Key, which validation and btnOk_Click cast with
        ' CInt.
        Me.cboWaiveReason.DisplayMember = "Value"
        Me.cboWaiveReason.ValueMember = "Key"

    End Sub

    Private Function ValidateWaiveAmountAndReason() As Boolean

        If String.IsNullOrEmpty(Me.tbAmount.Text) Then

            MessageBox.Show("Please enter a waive amount to continue.", "No amount entered!", MessageBoxButtons.OK)
            Return False
        Else
            Dim xValidate As Decimal = 0D
            ' The stripped text is written back to the box, so "$15.50" becomes "15.50" and the
            ' later CDec in btnOk_Click parses the cleaned value.
            Me.tbAmount.Text = Me.tbAmount.Text.Replace("$", "")
            ' Zero passes this check; only unparsable or negative amounts are refused.
            If Decimal.TryParse(Me.tbAmount.Text, xValidate) = False OrElse xValidate < 0D Then
                MessageBox.Show("Please enter a valid waive amount to continue.", "Invalid amount entered!")
                Return False
            End If
        End If

        If Me.cboWaiveReason.SelectedValue Is Nothing OrElse CInt(Me.cboWaiveReason.SelectedValue) <= 0 Then
            MessageBox.Show("Please select a waive reason to continue.", "No waive reason selected!", MessageBoxButtons.OK)
            Return False
        End If

        Return True
    End Function
#End Region
#Region " Event Trapping "

    Private Sub btnNumPad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNumPad.Click
        Using frmPad As New frmNumericEditor("WaivedAmount")
            frmPad.StartPosition = FormStartPosition.CenterScreen
            If frmPad.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Abs makes a negative pad entry positive, so -7.125 becomes 7.13.
                Me.tbAmount.Text = Math.Round(Math.Abs(frmPad.EnteredValue), 2, MidpointRounding.AwayFromZero).ToString
            End If
        End Using
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If ValidateWaiveAmountAndReason() Then
            ' Setting DialogResult closes the modal form, but this handler finishes first, so both
            ' properties are set before ShowDialog returns to the caller.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            EnteredValue = CDec(Me.tbAmount.Text)
            WaiveReasonID = CInt(Me.cboWaiveReason.SelectedValue)
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancelling leaves EnteredValue and WaiveReasonID at their prior values.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cbWaiveInterest_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbWaiveInterest.CheckedChanged
        WaiveInterest = cbWaiveInterest.Checked
    End Sub

#End Region

End Class
