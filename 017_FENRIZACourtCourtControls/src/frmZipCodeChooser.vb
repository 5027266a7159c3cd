' A dialog lets the user pick a zip code record from a grid, search by zip, city and state
' fragments, and, with the needed right, add a new entry. If the constructor gets a collection,
' loading fills the grid from it and hides the search panel; otherwise the grid stays empty until
' a search runs. Each search disposes the held collection, queries the database afresh and
' rebuilds the grid rows, each tagged with its record. Double-clicking a row stores that record in
' SelectedZipCode and closes with OK, while Escape closes with Cancel.
Imports FENRIZA.Court.Business

Public Class frmZipCodeChooser
    ''' <summary>
    ''' Holds Nothing until the constructor supplies a collection or a search replaces it.
    ''' </summary>
    Private _zipCodes As cZipCodes = Nothing
    Private _selectedZipCode As cZipCode = Nothing

    Public ReadOnly Property SelectedZipCode() As cZipCode
        Get
            Return _selectedZipCode
        End Get
    End Property

    Public Property SearchZipCode() As String
        Get
            Return ZipCodeTextBox.Text
        End Get
        Set(ByVal value As String)
            ZipCodeTextBox.Text = value
        End Set
    End Property

    Public Property SearchCity() As String
        Get
            Return CityTextBox.Text
        End Get
        Set(ByVal value As String)
            CityTextBox.Text = value
        End Set
    End Property

    Public Property SearchState() As String
        Get
            Return StateTextBox.Text
        End Get
        Set(ByVal value As String)
            StateTextBox.Text = value
        End Set
    End Property

    Public Sub New(Optional ByVal zipCodes As cZipCodes = Nothing)
        MyBase.New()
        InitializeComponent()
        _zipCodes = zipCodes
    End Sub

    ''' <summary>
    ''' Collapses the search panel when show is False and returns show unchanged, so the load
    ''' handler can hide the panel and branch in one expression.
    ''' </summary>
    Private Function ShowSearchOptions(ByVal show As Boolean) As Boolean
        ZipCodesSplitContainer.Panel1Collapsed = Not show
        Return show
    End Function

    ''' <summary>
    ''' Rebuilds the rows in city, state, zip order and keeps each record in the row's Tag for the
    ''' double-click handler; _zipCodes must not be Nothing here.
    ''' </summary>
    Private Sub InitializeZipCodesUltraDataSource()
        Dim lastAdded As Infragistics.Win.UltraWinDataSource.UltraDataRow = Nothing
        ZipCodesUltraDataSource.Rows.Clear()
        For Each zipCode As cZipCode In _zipCodes
            lastAdded = ZipCodesUltraDataSource.Rows.Add(New Object() {zipCode.City, zipCode.State, zipCode.ZipCode})
            lastAdded.Tag = zipCode
        Next
    End Sub

    Private Sub frmZipCodeChooser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With a supplied collection the panel is hidden and the grid filled; with none the panel
        ' shows and the grid waits for Search.
        If Not ShowSearchOptions(_zipCodes Is Nothing) Then
            InitializeZipCodesUltraDataSource()
        End If
    End Sub

    Private Sub frmZipCodeChooser_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Windows.Forms.Keys.Escape Then
            DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub ZipCodesSplitContainer_Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ZipCodesSplitContainer.Panel1.Paint
        ' Checked on every repaint of the panel. The bracket spans from the top of the city box to
        ' the bottom of the zip box, e.g. city at Y 10 and zip at Y 60 with height 20 gives a
        ' height of 70. Without the right, the add controls are hidden instead.
        If CourtControlsGlobals.Globals.Database.CurrentUser.Rights.CanAccess("Admin_tblZipCode") Then
            Dim x As Integer = CityTextBox.Location.X + CityTextBox.Width + 2
            Dim y1 As Integer = CityTextBox.Location.Y
            Dim y2 As Integer = ZipCodeTextBox.Location.Y + ZipCodeTextBox.Height
            Dim height As Integer = (y2 - y1)
            Dim startPoint As Point = New Point(x, y1)

            Dim g As Graphics = e.Graphics
            cGlobal.CurlyBracket(g, startPoint, 24, height, False)
        Else
            Me.AddZipCodeButton.Visible = False
            Me.AddZipCodeLabel.Visible = False
        End If
    End Sub

    Private Sub SearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchButton.Click
        If Not _zipCodes Is Nothing Then
            _zipCodes.Dispose()
            _zipCodes = Nothing
        End If

        _zipCodes = New cZipCodes(CourtControlsGlobals.Globals.Database, CourtControlsGlobals.Globals)
        ' Each term matches anywhere in its column, and an empty box becomes '%%', which puts no
        ' limit on that column; single quotes are doubled so typed text stays inside its SQL
        ' string literal.
        _zipCodes.Load(String.Format("SELECT {0} FROM {1} WHERE ZipCode LIKE '%{2}%' AND City LIKE '%{3}%' AND State LIKE '%{4}%'", _zipCodes.GetCSVListofDBFields(), _zipCodes.GetTableName, ZipCodeTextBox.Text.Replace("'", "''"), CityTextBox.Text.Replace("'", "''"), StateTextBox.Text.Replace("'", "''")))

        InitializeZipCodesUltraDataSource()
    End Sub

    Private Sub AddZipCodeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddZipCodeButton.Click
        ' All three boxes are required, and Exists stops a second row with the same zip, city and
        ' state.
        If Not String.IsNullOrEmpty(ZipCodeTextBox.Text) AndAlso Not String.IsNullOrEmpty(CityTextBox.Text) AndAlso Not String.IsNullOrEmpty(StateTextBox.Text) Then
            Dim newZipCode As New cZipCode(CourtControlsGlobals.Globals.Database, CourtControlsGlobals.Globals)

            ' see if it exists.
            If newZipCode.Exists(ZipCodeTextBox.Text, CityTextBox.Text, StateTextBox.Text) Then
                MessageBox.Show("The data specified already exists.", "Choose Zip Code", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                With newZipCode
                    .ZipCode = ZipCodeTextBox.Text
                    .City = CityTextBox.Text
                    .State = StateTextBox.Text
                    .CreateByUserID = CourtControlsGlobals.Globals.Database.CurrentUser.PartyID
                    .ModifyByUserID = .CreateByUserID
                    ' The timestamp comes from the database, and a new record starts with modify
                    ' values equal to its create values.
                    .CreateDate = CourtControlsGlobals.Globals.Database.GetCurrentDateTime()
                    .ModifyDate = .CreateDate
                End With
                newZipCode.Save()
            End If

            ' Rerunning the search with the current box values refreshes the grid so the entry
            ' just added or found shows up.
            SearchButton_Click(Nothing, Nothing)
        Else
            MessageBox.Show("Please fill in all of the fields before attempting to add a new Zip Code entry.", "Choose Zip Code", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub ZipCodesUltraGrid_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles ZipCodesUltraGrid.DoubleClickRow
        ' Uses the grid row index to reach the data source row; rows whose Tag is not a record are
        ' ignored and the dialog stays open.
        If TypeOf Me.ZipCodesUltraDataSource.Rows(e.Row.Index).Tag Is cZipCode Then
            _selectedZipCode = DirectCast(ZipCodesUltraDataSource.Rows(e.Row.Index).Tag, cZipCode)
            DialogResult = System.Windows.Forms.DialogResult.OK
            Close()
        End If
    End Sub
End Class
