' Lets the user describe a sentence with three lookup button panels (type, length code and
' conditions) and a number pad that holds a year, month and day term, then gives the result back
' as selections, numbers and a text summary. The CaseCharge setter hands one charge object to all
' three lookup panels as their BaseItem. Picking a length code clears the term on the pad, and
' typing a term clears the code buttons, so the length comes from only one of the two at a time.
' Every change in any panel or in the pad is passed on as the single TermsChanged event. ToString
' joins the visible type and code text, or the term, and HasSentencing is true whenever that text
' is not empty.
Option Explicit On
Option Strict On

Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls.Touch

''' <summary>
''' Sentencing UserControl.
''' </summary>
Public Class ucSentencingPanel_Button

    ''' <summary>
    ''' The charge being sentenced; it is handed on to the lookup panels and cleared when the
    ''' control is disposed.
    ''' </summary>
    Private _caseCharge As cCaseCharge = Nothing
    ''' <summary>
    ''' These three flags hold the starting visibility that the constructor applies to the panels:
    ''' type and code are shown, conditions are hidden.
    ''' </summary>
    Private _typeVisible As Boolean = True
    Private _codeVisible As Boolean = True
    Private _conditionsVisible As Boolean = False

#Region "Constructors, Destructors, and Initializers"
    Public Sub New()
        MyBase.New()

        InitializeComponent()
        ' Assigning through the properties after InitializeComponent copies each flag onto its
        ' child panel's Visible; the field initializers alone never touch the panels.
        Me.TypeVisible = _typeVisible
        Me.CodeVisible = _codeVisible
        Me.ConditionsVisible = _conditionsVisible

    End Sub
#End Region

#Region "Public Properties"

    Public Property CaseCharge() As cCaseCharge
        Get
            Return _caseCharge
        End Get
        Set(ByVal Value As cCaseCharge)
            ' The field is stored first so that Me.CaseCharge, read on the next lines, hands the
            ' same object, or Nothing, to all three panels.
            _caseCharge = Value
            Me.lkpCode.BaseItem = Me.CaseCharge
            Me.lkpType.BaseItem = Me.CaseCharge
            Me.lkpConditions.BaseItem = Me.CaseCharge

        End Set
    End Property
#Region "NumberPad" 'used to display term information
    <System.ComponentModel.Browsable(True)> _
        <System.ComponentModel.Category("Lookup Settings"), _
            System.ComponentModel.Description("")> _
    Public Property NumPadDisplayMode() As ucNumberPad.NumberPadDisplayMode
        Get
            ' Passes straight through to the number pad; the control keeps no copy of the display
            ' mode.
            Return Me.numPad.DisplayMode
        End Get
        Set(ByVal Value As ucNumberPad.NumberPadDisplayMode)
            Me.numPad.DisplayMode = Value
        End Set
    End Property

#End Region        ' properties for the numberpad

#Region "Type" 'type is like SENTENCE, COMMUNITY SUPERVISION
    <System.ComponentModel.Browsable(True)> _
        <System.ComponentModel.Category("Lookup Settings"), _
            System.ComponentModel.Description("")> _
    Public Property TypeTitle() As String
        Get
            Return Me.lkpType.Title
        End Get
        Set(ByVal Value As String)
            Me.lkpType.Title = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
        <System.ComponentModel.Category("Lookup Settings"), _
            System.ComponentModel.Description("")> _
        Public Property TypeFieldName() As String
        Get
            Return Me.lkpType.FieldName
        End Get
        Set(ByVal Value As String)
            Me.lkpType.FieldName = Value
        End Set
    End Property
#End Region '.....properties for type
#Region "Code" 'code is like LIFE INDETERMINATE, DEADLY AS A CLASS B FELONY ect
    <System.ComponentModel.Browsable(True)> _
        <System.ComponentModel.Category("Lookup Settings"), _
            System.ComponentModel.Description("")> _
        Public Property CodeFieldName() As String
        Get
            Return Me.lkpCode.FieldName
        End Get
        Set(ByVal Value As String)
            Me.lkpCode.FieldName = Value
        End Set
    End Property
#End Region '........properties for code
#Region "Conditions" 'conditions is list of items like pre sentence recomendation
    <System.ComponentModel.Browsable(True)> _
        <System.ComponentModel.Category("Lookup Settings"), _
            System.ComponentModel.Description("")> _
        Public Property ConditionsTitle() As String
        Get
            Return Me.lkpConditions.Title
        End Get
        Set(ByVal Value As String)
            Me.lkpConditions.Title = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
        <System.ComponentModel.Category("Lookup Settings"), _
            System.ComponentModel.Description("")> _
        Public Property ConditionsAllowMultiple() As Boolean
        Get
            Return Me.lkpConditions.AllowMultiple
        End Get
        Set(ByVal Value As Boolean)
            Me.lkpConditions.AllowMultiple = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
        <System.ComponentModel.Category("Lookup Settings"), _
            System.ComponentModel.Description("")> _
        Public Property ConditionsMultipleType() As LookupPanel_Button.enumMultipleType
        Get
            Return Me.lkpConditions.MultipleType
        End Get
        Set(ByVal Value As LookupPanel_Button.enumMultipleType)
            Me.lkpConditions.MultipleType = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(True)> _
            <System.ComponentModel.Category("Lookup Settings"), _
                System.ComponentModel.Description("")> _
            Public Property TypeLookupGroup() As String
        Get
            Return Me.lkpType.LookupGroup
        End Get
        Set(ByVal Value As String)
            Me.lkpType.LookupGroup = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
        <System.ComponentModel.Category("Lookup Settings"), _
            System.ComponentModel.Description("")> _
        Public Property ConditionsLookupGroup() As String
        Get
            Return Me.lkpConditions.LookupGroup
        End Get
        Set(ByVal Value As String)
            Me.lkpConditions.LookupGroup = Value
        End Set
    End Property

#End Region '...properties for conditions
    <System.ComponentModel.Browsable(True)> _
    <System.ComponentModel.Category("Lookup Settings"), _
    System.ComponentModel.Description("")> _
    Public Property TypeVisible() As Boolean
        Get
            ' Returns the stored flag rather than lkpType.Visible, since a WinForms child reports
            ' Visible as False while its parent is not shown.
            Return _typeVisible
        End Get
        Set(ByVal Value As Boolean)
            _typeVisible = Value
            Me.lkpType.Visible = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True)> _
<System.ComponentModel.Category("Lookup Settings"), _
System.ComponentModel.Description("")> _
    Public Property ConditionsVisible() As Boolean
        Get
            Return _conditionsVisible
        End Get
        Set(ByVal Value As Boolean)
            _conditionsVisible = Value
            Me.lkpConditions.Visible = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(False)> _
            <System.ComponentModel.Category("Lookup Settings"), _
            System.ComponentModel.Description("")> _
    Public ReadOnly Property TypeSelectedItem() As cLookup
        Get
            ' A hidden type panel counts as no selection, so ToString leaves the type text out
            ' even if a button is still selected.
            If Not Me.TypeVisible Then Return Nothing
            Return Me.lkpType.SelectedItem
        End Get
    End Property
    <System.ComponentModel.Browsable(False)> _
            <System.ComponentModel.Category("Lookup Settings"), _
            System.ComponentModel.Description("")> _
    Public ReadOnly Property ConditionsSelectedItems() As List(Of cLookup)
        Get
            ' Returns Nothing whenever TypeVisible is False, whatever ConditionsVisible is;
            ' otherwise it returns the conditions panel's list.
            If Not Me.TypeVisible Then Return Nothing
            Return Me.lkpConditions.SelectedItems
        End Get
    End Property
    <System.ComponentModel.Browsable(True)> _
        <System.ComponentModel.Category("Lookup Settings"), _
            System.ComponentModel.Description("")> _
        Public Property CodeTitle() As String
        Get
            Return Me.lkpCode.Title
        End Get
        Set(ByVal Value As String)
            Me.lkpCode.Title = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(True)> _
        <System.ComponentModel.Category("Lookup Settings"), _
            System.ComponentModel.Description("")> _
        Public Property CodeLookupGroup() As String
        Get
            Return Me.lkpCode.LookupGroup
        End Get
        Set(ByVal Value As String)
            Me.lkpCode.LookupGroup = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(True)> _
    <System.ComponentModel.Category("Lookup Settings"), _
    System.ComponentModel.Description("")> _
    Public Property CodeVisible() As Boolean
        Get
            Return _codeVisible
        End Get
        Set(ByVal Value As Boolean)
            _codeVisible = Value
            Me.lkpCode.Visible = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(False)> _
        <System.ComponentModel.Category("Lookup Settings"), _
            System.ComponentModel.Description("")> _
        Public ReadOnly Property CodeSelectedItem() As cLookup
        Get
            ' A hidden code panel reads as no code, so ToString falls back to the term numbers.
            If Not Me.CodeVisible Then Return Nothing
            Return Me.lkpCode.SelectedItem
        End Get
    End Property
    <System.ComponentModel.Browsable(False)> _
        <System.ComponentModel.Category("Lookup Settings"), _
            System.ComponentModel.Description("")> _
        Public ReadOnly Property TermString() As String
        Get
            ' The number pad's own text form of the term, separate from this control's ToString
            ' summary.
            Return Me.numPad.ToString
        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
        <System.ComponentModel.Category("Lookup Settings"), _
            System.ComponentModel.Description("")> _
    Public ReadOnly Property TermYears() As Decimal
        Get
            Return Me.numPad.Years
        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
        <System.ComponentModel.Category("Lookup Settings"), _
            System.ComponentModel.Description("")> _
    Public ReadOnly Property TermMonths() As Decimal
        Get
            Return Me.numPad.Months
        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
        <System.ComponentModel.Category("Lookup Settings"), _
            System.ComponentModel.Description("")> _
    Public ReadOnly Property TermDays() As Decimal
        Get
            Return Me.numPad.Days
        End Get
    End Property
    Public ReadOnly Property HasSentencing() As Boolean
        Get
            ' Built from ToString, so only type, code and term count; a panel whose only
            ' selections are conditions reports False.
            Return Me.ToString.Length > 0
        End Get
    End Property

    Public ReadOnly Property CodeLookupPanel() As LookupPanel_Button
        Get
            Return Me.lkpCode

        End Get
    End Property
    Public ReadOnly Property TypeLookupPanel() As LookupPanel_Button
        Get
            Return Me.lkpType
        End Get
    End Property
    Public ReadOnly Property ConditionsLookupPanel() As LookupPanel_Button
        Get
            Return Me.lkpConditions
        End Get
    End Property


#End Region 'property for code

#Region "Public Methods"
    ''' <summary>
    ''' Declared Overloads rather than Overrides, so this summary is used only when the call is made
    ''' through this control's type, not through an Object reference.
    ''' </summary>
    Public Overloads Function ToString() As String

        Dim sb As New System.Text.StringBuilder


        ' Example: type "SENTENCE", no code, term 2 years, 6 months, 0 days gives "SENTENCE 2
        ' Years 6 Months"; with a code selected, the result is the type and code text and the term
        ' is left out.
        If Me.TypeSelectedItem IsNot Nothing Then sb.Append(Me.TypeSelectedItem.Description)
        If Me.CodeSelectedItem IsNot Nothing Then
            ' A space is added only when text is already present, so the result never starts with
            ' a space, even when no type is selected.
            If sb.Length > 0 Then sb.Append(" ")
            sb.Append(Me.CodeSelectedItem.Description)
        Else
            ' Only values above zero are written, so a term of all zeros adds nothing; the Decimal
            ' text follows the current culture, e.g. "1.5".
            If Me.TermYears > 0 Then
                If sb.Length > 0 Then sb.Append(" ")
                sb.Append(Me.TermYears.ToString)
                sb.Append(" Years")
            End If
            If Me.TermMonths > 0 Then
                If sb.Length > 0 Then sb.Append(" ")
                sb.Append(Me.TermMonths.ToString)
                sb.Append(" Months")
            End If
            If Me.TermDays > 0 Then
                If sb.Length > 0 Then sb.Append(" ")
                sb.Append(Me.TermDays.ToString)
                sb.Append(" Days")
            End If
        End If

        Return sb.ToString

    End Function

#End Region '.....public methods

#Region "Private Procedures"
    Private Sub lkpCode_SelectedItemChanged(sender As Object, e As EventArgs) Handles lkpCode.SelectedItemChanged
        ' A code and a typed term are kept exclusive; the length check skips ClearAll when the pad
        ' is already empty.
        If numPad.ToString.Length > 0 Then numPad.ClearAll()
        ' Deselection tells listeners whether this change removed a selection rather than adding
        ' one.
        RaiseEvent TermsChanged(Me, Me.lkpCode.Deselection)
    End Sub
    Private Sub lkpType_SelectedItemChanged(sender As Object, e As EventArgs) Handles lkpType.SelectedItemChanged
        RaiseEvent TermsChanged(Me, Me.lkpType.Deselection)
    End Sub
    Private Sub lkpConditions_SelectedItemsChanged(sender As Object, e As EventArgs) Handles lkpConditions.SelectedItemsChanged
        RaiseEvent TermsChanged(Me, Me.lkpConditions.Deselection)
    End Sub

#End Region

    ''' <summary>
    ''' Raised for type, code and conditions changes and for pad edits; pad edits always pass
    ''' isDeselection as False.
    ''' </summary>
    Public Event TermsChanged(ByVal sender As Object, ByVal isDeselection As Boolean)

    Private Sub cmdClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearAll.Click
        ' Clears code, type and term but leaves the conditions selections as they are.
        Me.lkpCode.UnselectAllButtons()
        Me.lkpType.UnselectAllButtons()
        Me.numPad.ClearAll()
    End Sub

    Public Sub SetType(ByVal plu As cLookup)

        ' Clearing first means that passing Nothing leaves the type panel with no button and no
        ' selected item.
        Me.lkpType.UnselectAllButtons()
        Me.lkpType.SelectedItem = plu
        If plu Is Nothing Then Exit Sub

        ' The button is found by plu.Code, and SelectedItem is set again after it so the panel
        ' ends up holding plu itself once the button is highlighted.
        Me.lkpType.SelectButton(plu.Code)
        Me.lkpType.SelectedItem = plu
    End Sub
    Public Sub SetLengthCode(ByVal plu As cLookup)
        ' Same sequence as SetType, applied to the length code panel: clear, assign, then
        ' highlight by Code and assign again.
        Me.lkpCode.UnselectAllButtons()
        Me.lkpCode.SelectedItem = plu
        If plu Is Nothing Then Exit Sub

        Me.lkpCode.SelectButton(plu.Code)
        Me.lkpCode.SelectedItem = plu

    End Sub
    Public Sub SetConditionsSelectedItems(items As List(Of cLookup))
        ' The conditions panel handles the list itself, including any clearing of earlier
        ' selections.
        lkpConditions.SetSelectedItems(items)
    End Sub
    Public Sub SetTerm(ByVal pyears As Decimal, ByVal pmonths As Decimal, ByVal pdays As Decimal)
        With Me.numPad
            .Years = pyears
            .Months = pmonths
            .Days = pdays
            ' The display is refreshed once, after all three parts are set, so it never shows a
            ' mix of old and new values.
            .UpdateDisplay()
        End With

    End Sub

    ''' <summary>
    ''' Keeps the child panels' background matched to the control's own.
    ''' </summary>
    Public Overrides Property BackColor() As System.Drawing.Color
        Get
            Return MyBase.BackColor
        End Get
        Set
            ' The Nothing checks cover a BackColor set before InitializeComponent has created the
            ' child panels.
            MyBase.BackColor = Value
            If Me.lkpType IsNot Nothing Then Me.lkpCode.BackColor = Value
            If Me.lkpConditions IsNot Nothing Then Me.lkpConditions.BackColor = Value
            If Me.lkpType IsNot Nothing Then Me.lkpType.BackColor = Value
        End Set
    End Property

    Private Sub ucSentencingPanel_Button_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Drops the reference to the charge when the control is disposed.
        _caseCharge = Nothing
    End Sub

    Private Sub numPad_TermChanged(sender As Object, e As EventArgs) Handles numPad.TermChanged
        ' The counterpart of the code handler: a typed term clears any selected code, and
        ' listeners are told the change was not a deselection.
        If Me.lkpCode.SelectedItem IsNot Nothing Then Me.lkpCode.UnselectAllButtons()
        RaiseEvent TermsChanged(Me, False)
    End Sub
End Class
