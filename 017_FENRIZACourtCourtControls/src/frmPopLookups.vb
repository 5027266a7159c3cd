' A modal touch picker that hosts either a LookPanelPage of lookup buttons or a ucCalendar, chosen
' by which public constructor the caller uses. Each public constructor first chains to the private
' one so the designer components exist. It then docks its single hosted control to fill the form
' and routes that control's Done event to Done_Click. Callers may preselect entries with
' SelectLookups or SelectLookupsSilent before showing the form. After ShowDialog returns OK, they
' read SelectedItems in lookup mode or SelectedDate in calendar mode.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls.Touch

Public Class frmPopLookups
    ''' <summary>
    ''' Win32 class style bit for a drop shadow, OR-ed into the class style in CreateParams.
    ''' </summary>
    Private Const CS_DROPSHADOW As Integer = &H20000
    ''' <summary>
    ''' Zero unless the constructor taking a lookup group, court type and statute is used.
    ''' </summary>
    Private _courttypeid As Integer = 0
    Private _statuteid As Integer = 0
    Private _lookupPanel As LookPanelPage
    ''' <summary>
    ''' Set only by the constructor that receives a cCourtTypeQueries instance.
    ''' </summary>
    Private _queries As cCourtTypeQueries = Nothing

    ''' <summary>
    ''' Nothing means lookup mode; SelectedDate and Done_Click branch on this.
    ''' </summary>
    Private _calendar As ucCalendar = Nothing
#Region "Properties"
    ''' <summary>
    ''' Same shadow logic as the other pop-up forms; the check runs each time the window handle is
    ''' created.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        <Security.Permissions.SecurityPermissionAttribute(Security.Permissions.SecurityAction.LinkDemand, UnmanagedCode:=True)> Get
            Dim cp As CreateParams = MyBase.CreateParams
            If DropShadowSupported Then
                cp.ClassStyle = cp.ClassStyle Or CS_DROPSHADOW
            End If '  DropShadowSupported
            Return cp
        End Get
    End Property
    Public Shared ReadOnly Property DropShadowSupported() As Boolean
        Get
            Return IsWindowsXPOrAbove
        End Get
    End Property
    Public Shared ReadOnly Property IsWindowsXPOrAbove() As Boolean
        Get
            Dim os As OperatingSystem = Environment.OSVersion

            Return (os.Platform = PlatformID.Win32NT AndAlso Not os.Version.CompareTo(New Version(5, 1, 0, 0)) < 0)
        End Get
    End Property


#End Region

#Region "Constructor"
    ''' <summary>
    ''' Private, so every instance is built through an overload that also adds a hosted control.
    ''' </summary>
    Private Sub New()
        InitializeComponent()
    End Sub


    ''' <summary>
    ''' This overload alone passes doubleWidthButtons and uses a dark gray, single-line border
    ''' instead of the silver 3D one.
    ''' </summary>
    Public Sub New(title As String, lookups As cLookups, allowMultiple As Boolean, Optional doubleWidthButtons As Boolean = False)
        Me.New()
        _lookupPanel = New LookPanelPage(title, lookups, allowMultiple, doubleWidthButtons)
        _lookupPanel.Dock = DockStyle.Fill
        _lookupPanel.BackColor = System.Drawing.Color.DarkGray
        _lookupPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle

        Me.Controls.Add(_lookupPanel)
        AddHandler _lookupPanel.Done, AddressOf Done_Click
    End Sub

    Public Sub New(title As String, courtTypeId As Integer, allowMultiple As Boolean)
        Me.New()
        _lookupPanel = New LookPanelPage(title, courtTypeId, allowMultiple)
        _lookupPanel.Dock = DockStyle.Fill
        _lookupPanel.BackColor = Color.Silver
        _lookupPanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D

        Me.Controls.Add(_lookupPanel)
        AddHandler _lookupPanel.Done, AddressOf Done_Click
    End Sub

    Public Sub New(title As String, lookupGroup As String, allowMultiple As Boolean, courttypeid As Integer, statuteid As Integer)
        Me.New()
        _courttypeid = courttypeid
        _statuteid = statuteid
        _lookupPanel = New LookPanelPage(title, lookupGroup, allowMultiple, courttypeid, statuteid)
        _lookupPanel.Dock = DockStyle.Fill
        _lookupPanel.BackColor = Color.Silver
        _lookupPanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D

        Me.Controls.Add(_lookupPanel)
        AddHandler _lookupPanel.Done, AddressOf Done_Click
    End Sub

    Public Sub New(title As String, lookupGroup As String, judgeId As Integer)
        Me.New()
        _lookupPanel = New LookPanelPage(title, lookupGroup, judgeId)
        _lookupPanel.Dock = DockStyle.Fill
        _lookupPanel.BackColor = Color.Silver
        _lookupPanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D

        Me.Controls.Add(_lookupPanel)
        AddHandler _lookupPanel.Done, AddressOf Done_Click
    End Sub

    Public Sub New(title As String, lookupGroup As String, allowMultiple As Boolean)
        Me.New()
        _lookupPanel = New LookPanelPage(title, lookupGroup, allowMultiple)
        _lookupPanel.Dock = DockStyle.Fill
        _lookupPanel.BackColor = Color.Silver
        _lookupPanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D

        Me.Controls.Add(_lookupPanel)
        AddHandler _lookupPanel.Done, AddressOf Done_Click
    End Sub

    Public Sub New(title As String, lookupGroup As String, allowMultiple As Boolean, queries As cCourtTypeQueries)
        Me.New()
        _queries = queries
        _lookupPanel = New LookPanelPage(title, lookupGroup, allowMultiple, queries)
        _lookupPanel.Dock = DockStyle.Fill
        _lookupPanel.BackColor = Color.Silver
        _lookupPanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D

        Me.Controls.Add(_lookupPanel)
        AddHandler _lookupPanel.Done, AddressOf Done_Click
    End Sub

    ''' <summary>
    ''' Calendar mode leaves _lookupPanel Nothing, so SelectedItems, MultiSelect and
    ''' UpdateSelectedButtons must not be called on such a form.
    ''' </summary>
    Public Sub New(title As String, currentDate As Date)
        Me.New()
        _calendar = New ucCalendar(currentDate, title)
        _calendar.Dock = DockStyle.Fill
        ' Height is enlarged by 52 before the calendar is docked in.
        Me.Height = Me.Height + 52
        Me.Controls.Add(_calendar)
        AddHandler _calendar.Done, AddressOf Done_Click
        ' Only the calendar raises Cancel; lookup mode has no cancel path here.
        AddHandler _calendar.Cancel, AddressOf Cancel_Click
    End Sub

#End Region

#Region "Properties"
    Public ReadOnly Property SelectedDate As Date
        Get
            If _calendar IsNot Nothing Then
                Return _calendar.Calendar.Value
            End If

            ' Lookup-mode forms always report DateTime.MinValue.
            Return DateTime.MinValue
        End Get
    End Property
    Public ReadOnly Property SelectedItems As List(Of cLookup)
        Get
            Return _lookupPanel.SelectedItems
        End Get
    End Property

    Public ReadOnly Property MultiSelect As Boolean
        Get
            Return _lookupPanel.MultiSelect
        End Get
    End Property

#End Region

#Region "events"

    ''' <summary>
    ''' In lookup mode GetSelectedItems runs before the result is set, so its work finishes before
    ''' the caller's ShowDialog returns.
    ''' </summary>
    Private Sub Done_Click(ByVal sender As Object, ByVal e As EventArgs)
        If _calendar Is Nothing Then
            _lookupPanel.GetSelectedItems()
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
        ' Close follows DialogResult, so the result is already set when the form closes.
        Me.Close()
    End Sub
    Private Sub Cancel_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
#End Region

#Region "Methods"

    ''' <summary>
    ''' Unlike the SelectLookups methods, this has no Nothing guard and requires lookup mode.
    ''' </summary>
    Public Sub UpdateSelectedButtons()
        _lookupPanel.UpdateSelectedButtons()
    End Sub

    Public Sub SelectLookups(ByVal lookups As IEnumerable(Of cLookup))
        If _lookupPanel IsNot Nothing Then
            ' False here versus True in SelectLookupsSilent is the only difference between the two
            ' methods.
            _lookupPanel.SelectLookups(lookups, False)
        End If
    End Sub


    Public Sub SelectLookupsSilent(ByVal lookups As IEnumerable(Of cLookup))
        ' The guard makes both selection methods do nothing on a calendar-mode form.
        If _lookupPanel IsNot Nothing Then
            _lookupPanel.SelectLookups(lookups, True)
        End If

    End Sub

#End Region

End Class
