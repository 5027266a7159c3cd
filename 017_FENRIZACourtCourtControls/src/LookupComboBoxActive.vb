''' <summary>
''' A user control that stacks two combo boxes at the same spot. cboAllValues holds every lookup in
''' the chosen group and stays disabled, while cboActiveValues holds only the active ones and takes
''' the user's choice. Both lists are built from Globals.Lookups filtered by LookupGroup, with a
''' blank entry first, and are rebuilt whenever LookupGroup or DisplayMemberMode is set outside
''' design mode. A pick in the active list is mirrored into the full list, and opening the full list
''' opens the active one instead.
''' </summary>
Public Class LookupComboBoxActive

    Public Enum eDisplayMemberMode
        Code
        Description
        CodeDescription
    End Enum

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        cboActiveValues.AutoCompleteMode = AutoCompleteMode.None
        ' Both combos sit at the origin with equal size, so one overlays the other exactly.
        cboAllValues.Location = New Point(0, 0)
        cboActiveValues.Location = New Point(0, 0)
        cboActiveValues.Size = cboAllValues.Size
        Me.Size = cboAllValues.Size
        cboAllValues.Enabled = False
        ' Skips loading lookups when Util.DesignMode detects a designer host process.
        If Not Util.DesignMode Then SetDataSources()
    End Sub
    <System.ComponentModel.Browsable(True), _
    System.ComponentModel.Category("Lookup Settings"), _
    System.ComponentModel.Description("LookupCombo is in a grid")> _
    Public Property InGrid As Boolean
    <System.ComponentModel.Browsable(True), _
    System.ComponentModel.Category("Lookup Settings"), _
    System.ComponentModel.Description("Send Tab after selection")> _
    Public Property TabAfterSelection As Boolean
    Private _lookupGroup As String = String.Empty
    <System.ComponentModel.Browsable(True), _
    System.ComponentModel.Category("Lookup Settings"), _
    System.ComponentModel.Description("The lookup group to populate the combobox from.")> _
    Public Property LookupGroup() As String
        Get
            Return _lookupGroup
        End Get
        Set(ByVal Value As String)
            ' The value is stored first, so SetDataSources filters on the new group.
            _lookupGroup = Value
            If Util.DesignMode Then Return
            Try
                SetDataSources()
            Catch ex As Exception
                Throw
            End Try
        End Set
    End Property

    Private _displayMode As eDisplayMemberMode = eDisplayMemberMode.Code
    <System.ComponentModel.Browsable(True), _
        System.ComponentModel.Category("Lookup Settings"), _
        System.ComponentModel.Description("Code (ABC), Description (MyValue), CodeDescription (ABC - MyValue)")> _
    Public Property DisplayMemberMode() As eDisplayMemberMode
        Get
            Return _displayMode
        End Get
        Set(ByVal value As eDisplayMemberMode)
            ' Display members are switched before the rebuild, so the new lists bind with the
            ' matching column.
            _displayMode = value
            Select Case value
                Case eDisplayMemberMode.Code
                    cboAllValues.DisplayMember = "Code"
                    cboActiveValues.DisplayMember = "Code"
                Case eDisplayMemberMode.Description
                    cboAllValues.DisplayMember = "Description"
                    cboActiveValues.DisplayMember = "Description"
                Case eDisplayMemberMode.CodeDescription
                    ' Summary is bound for the combined "ABC - MyValue" form.
                    cboAllValues.DisplayMember = "Summary"
                    cboActiveValues.DisplayMember = "Summary"
            End Select
            If Util.DesignMode Then Return
            SetDataSources()
        End Set
    End Property

    Private Sub SetDataSources()
        If Util.DesignMode Then Return
        ' A blank, active lookup lets both lists offer an empty choice.
        Dim oEmpty = New Business.cLookup(Globals.Database, Globals)
        oEmpty.Code = String.Empty
        oEmpty.Description = String.Empty
        oEmpty.Active = True
        Dim oList = (From x In Globals.Lookups Where x.LookupGroup = LookupGroup).ToList
        ' The blank entry is inserted here, but the sort below decides its final place. An empty
        ' string sorts before any other text, so with codes "B", "A" and "" the result is "", "A",
        ' "B".
        oList.Insert(0, oEmpty)
        Select Case DisplayMemberMode
            ' CodeDescription is ordered by Code, the same as Code mode.
            Case LookupComboBoxActive.eDisplayMemberMode.Code, LookupComboBoxActive.eDisplayMemberMode.CodeDescription
                Me.cboAllValues.DataSource = (From x In oList Order By x.Code).ToList
                Me.cboActiveValues.DataSource = (From x In oList Where x.Active = True Order By x.Code).ToList
            Case LookupComboBoxActive.eDisplayMemberMode.Description
                Me.cboAllValues.DataSource = (From x In oList Order By x.Description).ToList
                Me.cboActiveValues.DataSource = (From x In oList Where x.Active = True Order By x.Description).ToList
        End Select
        ' ToList above made new lists, so clearing oList leaves the bound data sources intact.
        oList.Clear()
        oList = Nothing
    End Sub
    Private Sub cboActiveValues_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboActiveValues.SelectedValueChanged
        Dim oLookup As Business.cLookup
        ' TryCast gives Nothing rather than failing when the value is not a cLookup.
        oLookup = TryCast(cboActiveValues.SelectedValue, Business.cLookup)
        ' Both lists hold the same cLookup objects from oList, so the chosen instance is found in
        ' the full list too.
        cboAllValues.SelectedItem = oLookup
    End Sub
    Private Sub LookupComboBoxActive_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        cboAllValues.Size = Me.Size
        ' Panel1 spans all but the rightmost 20 pixels of the control.
        Panel1.Size = New Size(Me.Width - 20, Me.Height)
        cboActiveValues.Size = cboAllValues.Size
    End Sub
    Private Sub cboAllValues_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAllValues.Click
    End Sub
    Private Sub cboAllValues_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAllValues.DropDown
        ' Opening the full list is redirected: the active list drops down at 200 pixels wide and
        ' takes focus, while the full list is closed and shrunk to 1 pixel wide.
        cboActiveValues.DroppedDown = True
        cboActiveValues.DropDownWidth = 200
        cboActiveValues.Focus()
        cboAllValues.DroppedDown = False
        cboAllValues.DropDownWidth = 1
    End Sub
    Private Sub cboAllValues_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboAllValues.MouseClick

    End Sub
End Class
''' <summary>
''' Shared helper that reports whether code runs inside a development environment.
''' </summary>
Friend NotInheritable Class Util
    Private Sub New() ' Does not allow any instance. All methods are static.
    End Sub

    Public Shared ReadOnly Property DesignMode() As Boolean
        Get
            Return _designMode
        End Get
    End Property

    Public Shared _designMode As Boolean = False
    ''' <summary>
    ''' Runs once, before DesignMode is first read, and compares the lower-cased process name
    ''' against known IDE host names.
    ''' </summary>
    Shared Sub New()
        Dim DevEnvironments As New List(Of String) _
            (New String() {"devenv", _
                           "vcsexpress", _
                           "vbexpress", _
                           "vcexpress", _
                           "sharpdevelop"})

        Using proc As Process = Process.GetCurrentProcess()
            Dim procName As String = proc.ProcessName.ToLower
            _designMode = DevEnvironments.Contains(procName)
        End Using

    End Sub

End Class
