Imports FENRIZALib.Conversion
Imports FENRIZA.Court.Business.CourtDataLayer
''' <summary>
''' Search field pairing a question label with a dropdown whose choices come from the list spec
''' given to the constructor.
''' </summary>
Public Class ucSearchItemCombo
    Implements SearchItemInterface
    Private _ParamFieldName As String = String.Empty
    Public Property ParamQuestion As String Implements SearchItemInterface.ParamQuestion
        Get
            Return lblQuestion.Text
        End Get
        Set(value As String)
            lblQuestion.Text = value
        End Set
    End Property

    Public Property ParamValue As String Implements SearchItemInterface.ParamValue
        Get
            If Me.cboParameter.SelectedValue Is Nothing Then
                Return String.Empty
            Else
                Return Me.cboParameter.SelectedValue.ToString
            End If
        End Get
        Set(value As String)
            Me.cboParameter.SelectedValue = value
        End Set
    End Property

    Public Property ParamFieldName As String Implements SearchItemInterface.ParamFieldName
        Get
            Return _ParamFieldName
        End Get
        Set(value As String)
            _ParamFieldName = value
        End Set
    End Property

    Public Property ParamFieldType As DbType Implements SearchItemInterface.ParamFieldType
        Get
            Return _ParamFieldType
        End Get
        Set(value As DbType)
            _ParamFieldType = value
        End Set
    End Property

    Private _ParamFieldType As DbType = System.Data.DbType.AnsiString
    Private _ComboListValue As String = String.Empty

    ''' <summary>
    ''' The spec is only stored here; the dropdown is not filled until Load.
    ''' </summary>
    Sub New(psComboListValue As String)

        ' This call is required by the designer.
        InitializeComponent()
        _ComboListValue = psComboListValue
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub ucSearchItemCombo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            'if the listvalue is empty then dont try to set the combo box data source.
            Call SetDataSource()
        Catch ex As Exception
            Call CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Three spec forms, tested in this order. A leading hyphen reads a database table. Any
    ''' semicolon means key;text pairs split by pipes, so "1;Yes|2;No" gives keys 1 and 2 shown as
    ''' Yes and No. Anything else is pipe-split text where each item is both shown and returned, so
    ''' "Open|Closed" gives two items. An empty spec leaves the dropdown unbound. Errors are shown,
    ''' not raised.
    ''' </summary>
    Private Sub SetDataSource()
        Try
            If _ComboListValue = String.Empty Then Return
            ' The hyphen test comes first, so a table spec whose filter holds a semicolon still
            ' goes to the database.
            If _ComboListValue.Substring(0, 1) = "-" Then
                'list should be populated from a database lookup table.
                'this will be indicated by a leading hyphen -   -TableNameInDB|KeyField|ValueField|E>Working-Expression-Like-In-WHERE-CLAUSE 
                ' | D>ShownFieldName (where E is any sql valid expression and D is the field in the table that indicates the key is disabled when = 1)
                Dim sCLisValueParts() As String = Split(_ComboListValue.Substring(1), "|")
                Dim dtComboList As DataTable
                ' With the same key and display field, only one column is selected and any fifth
                ' part stays out of the query.
                If sCLisValueParts(1) = sCLisValueParts(2) Then
                    'display and key value field are the same in the database. (optimization to Keep key/value fields from being returned twice)
                    dtComboList = GlobalsShared.Database.GetDataSet("SELECT " & sCLisValueParts(1) & " FROM " & sCLisValueParts(0) & " " & sCLisValueParts(3) & " ORDER BY " & sCLisValueParts(2), False).Tables(0)
                Else
                    ' The fifth part follows the display field after a space, acting as its alias,
                    ' and becomes the DisplayMember below.
                    If sCLisValueParts.Length > 4 AndAlso sCLisValueParts(4) <> String.Empty Then
                        dtComboList = GlobalsShared.Database.GetDataSet("SELECT " & sCLisValueParts(1) & "," & sCLisValueParts(2) & " " & sCLisValueParts(4) & " FROM " & sCLisValueParts(0) & " " & sCLisValueParts(3) & " ORDER BY " & sCLisValueParts(2), False).Tables(0)
                    Else
                        dtComboList = GlobalsShared.Database.GetDataSet("SELECT " & sCLisValueParts(1) & "," & sCLisValueParts(2) & " FROM " & sCLisValueParts(0) & " " & sCLisValueParts(3) & " ORDER BY " & sCLisValueParts(2), False).Tables(0)
                    End If
                End If
                ' audit_link_id being used instead of counties, display county instead
                If sCLisValueParts(1) <> sCLisValueParts(2) AndAlso sCLisValueParts.Length > 4 AndAlso sCLisValueParts(4) <> String.Empty Then
                    Me.cboParameter.DisplayMember = sCLisValueParts(4)
                Else
                    Me.cboParameter.DisplayMember = sCLisValueParts(2)
                End If
                Me.cboParameter.ValueMember = sCLisValueParts(1)
                ' DataSource goes last so the list binds with both members already set.
                Me.cboParameter.DataSource = dtComboList
            ElseIf _ComboListValue.Contains(";") Then
                'The custom list of key value pairs in semicolon delimited format.
                Dim sComboListParts() As String = Split(_ComboListValue, "|")
                Dim dtComboList As New DataTable
                ' Keys must convert with CShort, from -32768 to 32767; a missing semicolon or bad
                ' key stops the load and shows the error.
                dtComboList.Columns.Add("KeyValue", Type.GetType("System.Int16"))
                dtComboList.Columns.Add("DisplayValue", Type.GetType("System.String"))
                For iLoop As Integer = 0 To UBound(sComboListParts)
                    Dim sCurrMember() As String = Split(sComboListParts(iLoop), ";")
                    Dim drNewRow As DataRow = dtComboList.Rows.Add()
                    drNewRow("KeyValue") = CShort(sCurrMember(0))
                    ' Any text after a second semicolon in a pair is dropped.
                    drNewRow("DisplayValue") = sCurrMember(1)
                Next
                Me.cboParameter.DisplayMember = "DisplayValue"
                Me.cboParameter.ValueMember = "KeyValue"
                Me.cboParameter.DataSource = dtComboList
            Else
                ' Duplicates stay as separate items, and a trailing pipe adds a blank one.
                Dim dtManualList As New DataTable
                dtManualList.Columns.Add("DisplayMember", GetType(String))
                Dim manualList As String() = Split(_ComboListValue, "|")
                For Each member As String In manualList
                    Dim drNewRow As DataRow = dtManualList.Rows.Add()
                    drNewRow("DisplayMember") = member
                Next
                Me.cboParameter.DisplayMember = "DisplayMember"
                Me.cboParameter.ValueMember = "DisplayMember"
                Me.cboParameter.DataSource = dtManualList
            End If
        Catch ex As Exception
            Call CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Sub cboParameter_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboParameter.SelectedValueChanged
        Try
            'this is to set the value on the control level every time the text gets changed.
            'otherwise we have to go out to the top User control to make sure the current 
            'value is copied out.
            If Not Me.cboParameter.SelectedValue Is Nothing Then Me.ParamValue = Me.cboParameter.SelectedValue.ToString
        Catch ex As Exception
            Call CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

End Class
