' Lists the public instance properties of a chosen type in a flex grid, one row per property, and
' reports which property the user picks. Setting SelectedType, toggling DBFieldsOnly (also by
' Ctrl+L) or loading the control rebuilds the grid through PopulateGrid, which stores each row's
' PropertyInfo in that row's UserData. RowColChange reads that UserData back into
' _PropertyInfoSelected and raises SelectedColumnChanged. Both the control and the event args
' expose the DBColumn attribute of the chosen property.
Imports System.ComponentModel
Imports System.Reflection
Imports FENRIZA.SharedRemoting.Attributes
Imports FENRIZA.Shared

Public Class ucFENRIZAClassFieldListing

#Region " Events "
    ''' <summary>
    ''' Carries the newly selected property to SelectedColumnChanged handlers; the property is
    ''' Nothing when the selection has moved off the data rows.
    ''' </summary>
    Public Class SelectedColumnChangedEventArgs
        Inherits EventArgs
        Protected _PropertyInfo As PropertyInfo
        ''' <summary>
        ''' Kept private so args are only built through the constructor that takes a property, which
        ''' may itself be Nothing.
        ''' </summary>
        Private Sub New()
        End Sub
        Public Sub New(ByVal pPropertyInfo As PropertyInfo)
            _PropertyInfo = pPropertyInfo
        End Sub
        Public ReadOnly Property PropertyInfoSelected() As PropertyInfo
            Get
                Return _PropertyInfo
            End Get
        End Property
        ''' <summary>
        ''' Derived again on each read from the property's DBColumn attributes, inherited ones
        ''' included, and is Nothing when no property is selected.
        ''' </summary>
        Public ReadOnly Property DBColumnInfoSelected() As DBColumn
            Get
                Dim oresult As DBColumn = Nothing
                If Not PropertyInfoSelected Is Nothing Then
                    oresult = CType(FENRIZALib.Shared.GetFirstInArray(PropertyInfoSelected.GetCustomAttributes(GetType(DBColumn), True)), DBColumn)
                End If
                Return oresult
            End Get
        End Property

    End Class

    Public Delegate Sub SelectedColumnChangedEventHandler(ByVal sender As Object, ByVal e As SelectedColumnChangedEventArgs)
    Public Event SelectedColumnChanged As SelectedColumnChangedEventHandler
#End Region


#Region " Properties "
    Protected _SelectedType As Type = Nothing
    <Description("Gets Sets the Selected Type to Display")> _
    <Category("FENRIZA")> _
    Public Property SelectedType() As Type
        Get
            Return _SelectedType
        End Get
        Set(ByVal Value As Type)
            ' Rebuilds the grid on every set, even with the same type, which also clears the
            ' current selection.
            _SelectedType = Value
            PopulateGrid()
        End Set
    End Property

    Protected _DBFieldsOnly As Boolean = True
    <Description("If true, only displays database fields, otherwise will list all properties of the class")> _
    <Category("FENRIZA")> _
    <DefaultValue(True)> _
    Public Property DBFieldsOnly() As Boolean
        Get
            Return _DBFieldsOnly
        End Get
        Set(ByVal Value As Boolean)
            ' Only a real change rebuilds the grid, so setting the same value costs nothing.
            If Not _DBFieldsOnly = Value Then
                _DBFieldsOnly = Value
                PopulateGrid()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Grid row of the last reported selection, or -1 for none; RowColChange compares against it so
    ''' that moving between columns of one row raises no event.
    ''' </summary>
    Protected _LastRowSelected As Integer = -1
    Protected _PropertyInfoSelected As PropertyInfo = Nothing
    Public ReadOnly Property PropertyInfoSelected() As PropertyInfo
        Get
            Return _PropertyInfoSelected
        End Get
    End Property
    Public ReadOnly Property DBColumnInfoSelected() As DBColumn
        Get
            Dim oresult As DBColumn = Nothing
            If Not PropertyInfoSelected Is Nothing Then
                oresult = CType(FENRIZALib.Shared.GetFirstInArray(PropertyInfoSelected.GetCustomAttributes(GetType(DBColumn), True)), DBColumn)
            End If
            Return oresult
        End Get
    End Property

#End Region

#Region " Control Methods "
    Private Sub ucFENRIZAClassFieldListing_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        PopulateGrid()
    End Sub

    Public Sub PopulateGrid()
        ' Drops all data rows and keeps row 0 as the header; with no SelectedType the grid stays
        ' empty.
        fgColumns.Rows.Count = 1
        If Not SelectedType Is Nothing Then
            Dim aProperties() As PropertyInfo = SelectedType.GetProperties( _
                BindingFlags.Public Or _
                BindingFlags.Instance)

            ' The order of the rows comes from PropertyInfoComparer.
            Array.Sort(aProperties, New FENRIZA.Shared.PropertyInfoComparer(True))
            ' The selection is reset without raising SelectedColumnChanged, since the rows it
            ' pointed to are gone.
            _PropertyInfoSelected = Nothing
            _LastRowSelected = -1
            For Each oProperty As PropertyInfo In aProperties
                Dim aDBColumn As DBColumn = Nothing
                Dim aSkipColumn As Boolean = False
                aDBColumn = CType(FENRIZALib.Shared.GetFirstInArray(oProperty.GetCustomAttributes(GetType(DBColumn), True)), DBColumn)
                ' With DBFieldsOnly set, properties lacking a DBColumn attribute are skipped;
                ' otherwise every public instance property gets a row.
                If DBFieldsOnly AndAlso aDBColumn Is Nothing Then
                    aSkipColumn = True
                End If
                If Not aSkipColumn Then
                    Dim sDatatype As String = "(Type Unknown)"
                    Dim sFullDatatype As String = "(Full Type Unknown)"
                    Dim sDescription As String = "(No Description)"
                    Dim sLength As String = "N/A"

                    ' A DBColumn description takes precedence over a DescriptionAttribute, and
                    ' with neither the placeholder text stays.
                    If Not aDBColumn Is Nothing Then
                        sDescription = aDBColumn.Description
                    Else
                        Dim oDescr As DescriptionAttribute = CType(FENRIZALib.Shared.GetFirstInArray(oProperty.GetCustomAttributes(GetType(DescriptionAttribute), True)), DescriptionAttribute)
                        If Not oDescr Is Nothing Then
                            sDescription = oDescr.Description
                        End If
                    End If

                    sDatatype = oProperty.PropertyType.Name
                    If Not aDBColumn Is Nothing Then
                        sFullDatatype = aDBColumn.NativeType & " " & aDBColumn.ColumnType
                    Else
                        sFullDatatype = oProperty.PropertyType.FullName
                    End If
                    If Not aDBColumn Is Nothing Then
                        ' Length shows only for DBColumn properties with MaxLength above zero,
                        ' e.g. MaxLength 50 gives "50", while 0 or a plain property leaves "N/A".
                        If aDBColumn.MaxLength > 0 Then
                            sLength = aDBColumn.MaxLength.ToString
                        End If
                    End If

                    Dim orow As C1.Win.C1FlexGrid.Row = fgColumns.Rows.Add()
                    orow.Item(1) = oProperty.Name
                    orow.Item(2) = sDatatype
                    orow.Item(3) = sLength
                    orow.Item(4) = sDescription
                    ' RowColChange reads this PropertyInfo back to learn which property a row
                    ' stands for.
                    orow.UserData = oProperty
                End If
            Next
            fgColumns.AutoSizeCols()
        End If
    End Sub
    Private Sub fgColumns_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgColumns.KeyDown
        Select Case e.KeyData
            ' Ctrl+L flips DBFieldsOnly, whose setter rebuilds the grid because the value always
            ' changes here.
            Case Keys.L Or Keys.Control
                DBFieldsOnly = Not DBFieldsOnly
        End Select
    End Sub
#End Region

    Private Sub fgColumns_RowColChange(ByVal sender As Object, ByVal e As EventArgs) Handles fgColumns.RowColChange
        ' Handles a move onto a different data row; row 0 (the header) and below are left to the
        ' next branch.
        If Not fgColumns.Row = _LastRowSelected AndAlso fgColumns.Row > 0 Then
            Dim oprop As PropertyInfo = Nothing
            oprop = CType(fgColumns.Rows(fgColumns.Row).UserData, PropertyInfo)
            _PropertyInfoSelected = oprop
            _LastRowSelected = fgColumns.Row
            RaiseEvent SelectedColumnChanged(Me, New SelectedColumnChangedEventArgs(_PropertyInfoSelected))
        ElseIf fgColumns.Row <= 0 AndAlso Not _PropertyInfoSelected Is Nothing Then
            _PropertyInfoSelected = Nothing
            _LastRowSelected = -1
            RaiseEvent SelectedColumnChanged(Me, New SelectedColumnChangedEventArgs(_PropertyInfoSelected))
        End If
    End Sub
End Class
