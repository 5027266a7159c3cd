' Shows a dialog with one button per fee whose ID is in the caller's list, so the user can pick a
' single fee. The constructor filters the global fee list, and SetupDisplay builds the buttons
' from it, so Fees must be set first. A click stores the fee from the button's Tag and closes with
' OK. The Disposed handler undoes the handlers and lookups that SetupDisplay created.
Imports CourtConstants
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls.Touch
Partial Public Class frmSelectFeeFromList

#Region " Local variables "

    Private _fees As List(Of cFee)
    Private _Buttons As SortedList(Of String, LookupButton) = New SortedList(Of String, LookupButton)
    Private _selectedFee As cFee = Nothing

#End Region

#Region " Public methods "
#Region " Ctor "
    ''' <summary>
    ''' Initializes a new instance of the <see cref="frmSelectFeefromlist"/> class.
    ''' </summary>
    ''' <param name="theList">List of fee IDs.</param>
    Public Sub New(ByVal theList As List(Of Integer), ByVal isoverage As Boolean)
        ' be aware, cases codes post to feegroups
        '
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        If isoverage Then
            Me.Text = "Select Overage Fee"
        End If
        ' Fees keep the order of the global fee list, not of theList, and IDs with no matching fee
        ' are ignored.
        Me.Fees = (From x In CourtGlobal.Globals.Fees Where theList.Contains(x.FeeID)).ToList

        ' Add any initialization after the InitializeComponent() call.
        theList.Clear()
        theList = Nothing

        SetupDisplay()
    End Sub
#End Region

#Region " Properties "
    Private Property Fees() As List(Of cFee)
        Get
            Return _fees
        End Get
        Set(ByVal value As List(Of cFee))
            _fees = value
        End Set
    End Property

    Private Property Buttons() As SortedList(Of String, LookupButton)
        Get
            Return _Buttons
        End Get
        Set(ByVal value As SortedList(Of String, LookupButton))
            _Buttons = value
        End Set
    End Property
    Public ReadOnly Property SelectedFee() As cFee
        Get
            Return _selectedFee
        End Get
    End Property
#End Region

#End Region

#Region " Private methods "

    ''' <summary>
    ''' Setups the display.
    ''' </summary>
    Private Sub SetupDisplay()
        ' The form starts at 75 pixels and grows by each button's height, so three 40-pixel
        ' buttons give 195.
        Me.Height = 75
        Dim trackHeight As Integer = 0
        pnlFeegGroupButtons.BackColor = Color.White

        Dim b As LookupButton = Nothing
        Dim lookup As cLookup = Nothing
        For Each fee As cFee In Fees
            lookup = New cLookup(CourtGlobal.Database, CourtGlobal.Globals)
            ' This cuts the code to at most 50 characters with spaces trimmed: "ABC" stays "ABC",
            ' and a 60-character code keeps its first 50.
            lookup.Code = fee.FeeCode.PadRight(50).Substring(0, 50).Trim
            b = New LookupButton(lookup)
            b.Dock = DockStyle.Top
            b.Text = fee.FeeCode
            b.Tag = fee
            ' Keys are fee codes, so a second fee with the same code makes SortedList.Add throw.
            Buttons.Add(b.Text, b)
            AddHandler b.MouseClick, AddressOf Me.HandleSelected
            pnlFeegGroupButtons.Controls.Add(b)
            ' With top docking, bringing each new button to the front places it below the earlier
            ' ones, so buttons read in list order.
            b.BringToFront()
            trackHeight += b.Height
        Next

        Me.Height += trackHeight
    End Sub

    ''' <summary>
    ''' Handles the selected.
    ''' </summary>
    ''' <param name="sender">The sender.</param>
    ''' <param name="e">The <see cref="System.Windows.Forms.MouseEventArgs" /> instance containing the event data.</param>
    Private Sub HandleSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim b As LookupButton = TryCast(sender, LookupButton)
        If b IsNot Nothing Then
            _selectedFee = TryCast(b.Tag, cFee)
        End If
        ' OK is set even when the sender is not a LookupButton, and SelectedFee then stays
        ' Nothing.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' On cancel, SelectedFee keeps its default of Nothing.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub frmSelectFeefromlist_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        If Buttons IsNot Nothing Then
            For Each key As String In Buttons.Keys
                RemoveHandler Buttons(key).MouseClick, AddressOf Me.HandleSelected
                ' Each button owns the cLookup made for it in SetupDisplay, so it is disposed
                ' here.
                Buttons(key).Lookup.Dispose()
                Buttons(key).Tag = Nothing
            Next
            Buttons.Clear()
        End If
        Buttons = Nothing
        Fees = Nothing
    End Sub

#End Region
End Class
