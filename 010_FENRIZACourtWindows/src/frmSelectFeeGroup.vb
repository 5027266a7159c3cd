Imports CourtConstants
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls.Touch
Partial Public Class frmSelectFeeGroup

#Region " Local variables "
    Private _feeGroups As List(Of cFeeGroup)
    Private _Buttons As SortedList(Of String, LookupButton) = New SortedList(Of String, LookupButton)
    Private _selectedFeeGroup As cFeeGroup = Nothing

#End Region

#Region " Public methods "
#Region " Ctor "
    ''' <summary>
    ''' Initializes a new instance of the <see cref="frmSelectFeeGroup"/> class.
    ''' </summary>
    ''' <param name="theList">List of fees groups.</param>
    Public Sub New(ByVal theList As List(Of cFeeGroup))
        ' be aware, cases codes post to feegroups
        '
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FeeGroups = theList

        ' SetupDisplay loops over FeeGroups, so it must follow the assignment; a Nothing list
        ' throws there.
        SetupDisplay()
    End Sub
#End Region

#Region " Properties "
    Private Property FeeGroups() As List(Of cFeeGroup)
        Get
            Return _feeGroups
        End Get
        Set(ByVal value As List(Of cFeeGroup))
            _feeGroups = value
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
    Public ReadOnly Property SelectedFeeGroup() As cFeeGroup
        Get
            Return _selectedFeeGroup
        End Get
    End Property
#End Region

#End Region

#Region " Private methods "

    ''' <summary>
    ''' Setups the display.
    ''' </summary>
    Private Sub SetupDisplay()
        ' Base height for the title bar and Cancel strip; an empty list leaves the form at 75.
        Me.Height = 75
        Dim trackHeight As Integer = 0
        pnlFeegGroupButtons.BackColor = Color.White

        Dim b As LookupButton = Nothing
        Dim lookup As cLookup = Nothing
        For Each grp As cFeeGroup In Me.FeeGroups
            lookup = New cLookup(CourtGlobal.Database, CourtGlobal.Globals)
            ' Padding to 50 first keeps Substring from throwing on short descriptions; longer ones
            ' are cut to 50 characters.
            lookup.Code = grp.FeeGroupDescription.PadRight(50).Substring(0, 50).Trim
            b = New LookupButton(lookup)
            b.Dock = DockStyle.Top
            b.Text = grp.FeeGroupDescription
            b.Tag = grp
            ' Keyed by position, so two groups with the same description each get their own entry.
            Buttons.Add(Buttons.Count.ToString("D10"), b)
            AddHandler b.MouseClick, AddressOf Me.HandleSelected
            pnlFeegGroupButtons.Controls.Add(b)
            ' The front-most top-docked control is laid out last, so buttons run top to bottom in
            ' list order.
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
            ' A Tag that is not a cFeeGroup leaves SelectedFeeGroup Nothing even though the result
            ' is OK.
            _selectedFeeGroup = TryCast(b.Tag, cFeeGroup)
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub frmSelectFeeGroup_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        If Buttons IsNot Nothing Then
            For Each key As String In Buttons.Keys
                RemoveHandler Buttons(key).MouseClick, AddressOf Me.HandleSelected
                ' The form disposes each lookup because SetupDisplay created it.
                Buttons(key).Lookup.Dispose()
                Buttons(key).Tag = Nothing
            Next
            Buttons.Clear()
        End If
        Buttons = Nothing
        FeeGroups = Nothing
    End Sub

#End Region
End Class
