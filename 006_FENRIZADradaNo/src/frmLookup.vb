''' <summary>
''' Pop-up window form for utilizing the Lookup Control in FENRIZA Windows programs. 
''' </summary>
''' <remarks>The pop-up form is sized to fit the control being used so either add controls or 
''' a toolbar using dock on the form to change the size of the lookup control window.</remarks>
Public Class frmLookup
#Region "Declarations/Constructor/Destructor"
    ''' <summary>
    ''' The court type and the group check delegate are handed straight to the lookup control. This
    ''' has to happen after InitializeComponent, which creates the control. Both defaults (an empty
    ''' string and Nothing) are passed on as they are.
    ''' </summary>
    Sub New(Optional pCourtType As String = "", Optional ByVal delIsCourtTypeLookupGroup As IsCourtTypeLookupGroup = Nothing)
        MyBase.New()
        InitializeComponent()
        Me.LookupControl.CourtTypeCode = pCourtType
        Me.LookupControl._delIsCourtTypeLookupGroup = delIsCourtTypeLookupGroup
    End Sub

    ''' <summary>
    ''' Raised once, after the lookup control has finished its first load and the caption has been
    ''' applied.
    ''' </summary>
    Public Event LoadComplete As EventHandler
    Private _DataSource As Object = Nothing
    Private _SelectedValue As Object = Nothing
    ''' <summary>
    ''' Guards frmLookup_Load so the control is loaded at most once per form instance.
    ''' </summary>
    Private _ControlLoaded As Boolean = False

    Private _FENRIZAFilter As SharedRemoting.FENRIZAFilterValue = Nothing
    <System.ComponentModel.Description("Filter Settings for the list, if applicable")> _
<System.ComponentModel.Category("FENRIZA Ind TransText")> _
<System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public Property FENRIZAFilter() As SharedRemoting.FENRIZAFilterValue
        Get
            Return _FENRIZAFilter
        End Get
        Set(ByVal value As SharedRemoting.FENRIZAFilterValue)
            _FENRIZAFilter = value
        End Set
    End Property
    ''' <summary>
    ''' When True, closing the form disposes the data source, but only if it is an
    ''' IPTGBaseClassCollection. Other data sources are never disposed here.
    ''' </summary>
    Public DisposeDataSource As Boolean = False
#End Region

#Region "Properties"
    <System.ComponentModel.Description("Datasource of Data, if not using FENRIZA fields")> _
    <System.ComponentModel.Category("FENRIZA")> _
    Public Property DataSource() As Object
        Get
            Return _DataSource
        End Get
        Set(ByVal value As Object)
            _DataSource = value
        End Set
    End Property
    <System.ComponentModel.Description("Show or hide the Search Portion of the lookup")> _
    <System.ComponentModel.DefaultValue(True)> _
    <System.ComponentModel.Category("FENRIZA")> _
    Public Property ShowSearch() As Boolean
        Get
            ' Passes straight through to the lookup control and keeps no local copy, so the value
            ' is live both before and after loading.
            Return Me.LookupControl.ShowSearch
        End Get
        Set(ByVal value As Boolean)
            Me.LookupControl.ShowSearch = value
        End Set
    End Property

    <System.ComponentModel.Description("Field to return when item selected")> _
    <System.ComponentModel.Category("FENRIZA")> _
    Public Property ValueFieldName() As String
        Get
            Return Me.LookupControl.ValueFieldName
        End Get
        Set(ByVal value As String)
            Me.LookupControl.ValueFieldName = value
        End Set
    End Property
    ''' <summary>
    ''' Stays Nothing until a choice is made in the lookup control. The caller reads it after the
    ''' form returns DialogResult.OK.
    ''' </summary>
    Public Property SelectedValue() As Object
        Get
            Return _SelectedValue
        End Get
        Set(ByVal value As Object)
            _SelectedValue = value
        End Set
    End Property
#End Region

#Region "Private Sub/Function"
    Private Sub frmLookup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The TypeOf check lets any other kind of data source pass through untouched, whatever the
        ' DisposeDataSource setting.
        If Not _DataSource Is Nothing AndAlso TypeOf _DataSource Is SharedRemoting.IPTGBaseClassCollection Then
            Dim dsColl As SharedRemoting.IPTGBaseClassCollection = CType(_DataSource, SharedRemoting.IPTGBaseClassCollection)
            If Me.DisposeDataSource Then
                dsColl.Dispose()
            End If
        End If
    End Sub
    Private Sub frmLookup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If _ControlLoaded = False Then
            Me.Cursor = Cursors.WaitCursor
            ' DataSource and FENRIZAFilter must be set before the form loads. Changes made
            ' afterwards do not reach the control.
            LookupControl.LoadControl(DataSource, FENRIZAFilter)
            ' The form title is replaced only when the control supplies a caption that is not
            ' blank after trimming. Otherwise the designer's title stays.
            If Me.LookupControl.GridColumns.FormCaption.Trim <> "" Then Me.Text = Me.LookupControl.GridColumns.FormCaption
            _ControlLoaded = True
            Me.Cursor = Cursors.Default
            ' This clears the application-wide wait cursor as well as the form's own cursor, so a
            ' wait cursor set by the caller is turned off too.
            Application.UseWaitCursor = False
            RaiseEvent LoadComplete(Me, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Handles the control's SelectionChange event. DialogResult is set to OK before closing, so a
    ''' caller using ShowDialog gets OK and can then read SelectedValue.
    ''' </summary>
    Private Sub LookupControl_ChoiceChosen(ByVal sender As Object, ByVal e As ucLookup.LookupEventArgs) Handles LookupControl.SelectionChange
        Me.SelectedValue = e.ChosenValue
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

#End Region

End Class 'frmLookup
