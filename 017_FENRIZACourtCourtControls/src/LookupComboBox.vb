' The court's lookup combo box: it lists the lookups of one lookup
' group from the court's globals (CourtControlsGlobals.Globals.Lookups), a blank choice first, and
' hands back the code of the chosen one. LookupTextComboBox is the same box with a typed text.
Imports System.ComponentModel
Imports FENRIZA.Court.Business

''' <summary>
''' Lists the lookups of one group from CourtControlsGlobals.Globals.Lookups and binds them as the
''' box's DataSource, with a blank lookup added at the top, and reads and writes the choice by code.
''' Repopulate does the work: it keeps the current code, filters by group, active status and allowed
''' codes, sorts by code or description, inserts the blank item and selects the kept code again.
''' Setting LookupGroup, AllowedLookupCodes, DisplayMemberMode or DisplayStatusMode runs Repopulate
''' again each time, so these can be set in any order. OnFormat builds each item's text from
''' DisplayMemberMode. ReadOnly is enforced only by OnKeyDown and OnDropDown.
''' </summary>
Public Class LookupComboBox
    Inherits ComboBox

    ''' <summary>What each item shows: its code, its description, or both.</summary>
    Public Enum eDisplayMemberMode
        ''' <summary>
        ''' OnFormat shows the bare code for Code, the bare description for Description,
        ''' DescriptionOnly, Descr, LookupDescrOnly and LookupDescription, "description - code" for
        ''' DescriptionCode and Description_and_Code, and "code - description" for every other mode;
        ''' CodeFirst sorts by description for exactly the description-first modes.
        ''' </summary>
        Code
        Description
        CodeDescription
        CodeAndDescription
        UserDefinedCodeAndDescription
        Active_Code_Description
        CodeAndExtended
        Full
        [Custom]
        [Shared]
        DescriptionCode
        Description_and_Code
        DescriptionOnly
        Descr
        LookupDescrOnly
        LookupDescription
    End Enum

    ''' <summary>Which lookups are listed: the active-only modes leave inactive lookups out, the others list all.</summary>
    Public Enum eDisplayStatusMode
        ''' <summary>
        ''' Only Active, ActiveOnly, EnabledOnly, SelectableOnly and VerifyActive make ActiveOnly()
        ''' true and drop inactive lookups; every other value lists them all.
        ''' </summary>
        None
        Active
        ActiveOnly
        EnabledOnly
        SelectableOnly
        VerifyActive
        Combobox
        Description
        Disable
        DoNotAllowAccess
        FromSearch
        FullDescription
        NoDisplay
        NoStatus
        No_Show
        NotDisplayed
        Off
        Show_Effective
        Show_Non
    End Enum

    ''' <summary>
    ''' Repopulate replaces this with a new list rather than clearing it, so a list taken earlier
    ''' from Items no longer matches what the box shows.
    ''' </summary>
    Private _Items As New List(Of cLookup)
    Private _LookupGroup As String = ""
    Private _AllowedLookupCodes As String = ""
    Private _DisplayMemberMode As eDisplayMemberMode = eDisplayMemberMode.Description
    Private _DisplayStatusMode As eDisplayStatusMode = eDisplayStatusMode.None
    ''' <summary>
    ''' Setting it neither repopulates nor disables the box; the choice can still be changed in
    ''' code.
    ''' </summary>
    Private _ReadOnly As Boolean

    Public Sub New()
        MyBase.New()
        FormattingEnabled = True
        ' DropDownList keeps the user from typing text that is not in the list.
        SetDropDownStyle(ComboBoxStyle.DropDownList)
    End Sub

    Public Sub New(ByVal container As IContainer)
        Me.New()
        ' Adding the box to the designer's container lets the container dispose it with the form.
        If container IsNot Nothing Then container.Add(Me)
    End Sub

    ''' <summary>
    ''' Protected so a derived box can switch to a style that accepts typed text.
    ''' </summary>
    Protected Sub SetDropDownStyle(ByVal pStyle As ComboBoxStyle)
        DropDownStyle = pStyle
    End Sub

    <Category("Lookup Settings"), Description("The lookup group to populate the combobox from.")>
    Public Property LookupGroup As String
        Get
            Return _LookupGroup
        End Get
        Set(ByVal value As String)
            ' Nothing is stored as "" because Repopulate compares and trims the group; an empty
            ' group makes Repopulate exit and leaves the old list bound.
            _LookupGroup = If(value, "")
            Repopulate()
        End Set
    End Property

    <Category("Lookup Settings"), Description("Codes to list, separated by commas; blank lists every code of the group.")>
    Public Property AllowedLookupCodes As String
        Get
            Return _AllowedLookupCodes
        End Get
        Set(ByVal value As String)
            ' Repopulate splits this on commas, semicolons and pipes, trimming and upper-casing
            ' each entry, so " abc ;DEF" allows ABC and DEF.
            _AllowedLookupCodes = If(value, "")
            Repopulate()
        End Set
    End Property

    <Category("Lookup Settings"), Description("Code (ABC), Description (MyValue), CodeDescription (ABC - MyValue)")>
    Public Property DisplayMemberMode As eDisplayMemberMode
        Get
            Return _DisplayMemberMode
        End Get
        Set(ByVal value As eDisplayMemberMode)
            _DisplayMemberMode = value
            Repopulate()
        End Set
    End Property

    <Category("Lookup Settings")>
    Public Property DisplayStatusMode As eDisplayStatusMode
        Get
            Return _DisplayStatusMode
        End Get
        Set(ByVal value As eDisplayStatusMode)
            _DisplayStatusMode = value
            Repopulate()
        End Set
    End Property

    ''' <summary>
    ''' Read only by OnDropDown when the list opens.
    ''' </summary>
    <Category("Lookup Settings"), Description("Widest that the open list grows to fit its items; 0 keeps the box's width.")>
    Public Property MaxWidth As Integer

    <Category("Lookup Settings"), Description("LookupCombo is in a grid")>
    Public Property InGrid As Boolean

    ''' <summary>
    ''' Applied in OnSelectionChangeCommitted, and not at all when InGrid is set.
    ''' </summary>
    <Category("Lookup Settings"), Description("Send Tab after selection")>
    Public Property TabAfterSelection As Boolean

    <Category("Lookup Settings"), Description("The choice can be seen but not changed.")>
    Public Property [ReadOnly] As Boolean
        Get
            Return _ReadOnly
        End Get
        Set(ByVal value As Boolean)
            _ReadOnly = value
        End Set
    End Property

    ''' <summary>The listed lookups, the blank choice first.</summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Shadows ReadOnly Property Items As List(Of cLookup)
        Get
            Return _Items
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Shadows Property SelectedItem As cLookup
        Get
            ' Nothing when no row is chosen, since TryCast of a missing item gives Nothing.
            Return TryCast(MyBase.SelectedItem, cLookup)
        End Get
        Set(ByVal value As cLookup)
            ' Tries the same object first, then any listed lookup with an equal code, so a cLookup
            ' loaded elsewhere still selects its row; Nothing or an unlisted code clears the
            ' choice.
            Dim lIndex As Integer = If(value Is Nothing, -1, _Items.IndexOf(value))
            If lIndex < 0 AndAlso value IsNot Nothing Then lIndex = IndexOfCode(value.Code)
            SelectIndex(lIndex)
        End Set
    End Property

    ''' <summary>The chosen lookup's code, "" when none is chosen; setting it chooses the lookup of that code.</summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property SelectedCode As String
        Get
            Dim lLookup As cLookup = SelectedItem
            ' The blank row's code is "", so choosing it and choosing nothing both read as "".
            Return If(lLookup Is Nothing, "", If(lLookup.Code, ""))
        End Get
        Set(ByVal value As String)
            ' An empty code gives -1 and clears the choice instead of selecting the blank row; an
            ' unknown code clears it too.
            SelectIndex(IndexOfCode(value))
        End Set
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Shadows Property SelectedValue As String
        Get
            ' Shadows the Object-typed base property with a String one that simply reads and
            ' writes the code.
            Return SelectedCode
        End Get
        Set(ByVal value As String)
            SelectedCode = value
        End Set
    End Property

    <Browsable(False)>
    Public ReadOnly Property SelectedDescription As String
        Get
            Dim lLookup As cLookup = SelectedItem
            Return If(lLookup Is Nothing, "", If(lLookup.Description, ""))
        End Get
    End Property

    ''' <summary>A bound list may keep its first item on the first -1, so no choice is set twice.</summary>
    Private Sub SelectIndex(ByVal pIndex As Integer)
        SelectedIndex = pIndex
        If pIndex < 0 Then SelectedIndex = -1
    End Sub

    ''' <summary>The index of the lookup of that code; -1 for an empty code (no choice, not the blank line).</summary>
    Private Function IndexOfCode(ByVal pCode As String) As Integer
        ' Nothing is treated as "" and surrounding spaces are ignored on both sides of the
        ' comparison.
        Dim lCode As String = If(pCode, "").Trim
        If lCode = "" Then Return -1
        ' Case is ignored and the first match wins if a group holds duplicate codes; the blank row
        ' can never match because a non-empty code is required here.
        Return _Items.FindIndex(Function(l) String.Equals(If(l.Code, "").Trim, lCode, StringComparison.OrdinalIgnoreCase))
    End Function

    Private Function CodeFirst() As Boolean
        Return _DisplayMemberMode <> eDisplayMemberMode.Description AndAlso _DisplayMemberMode <> eDisplayMemberMode.DescriptionOnly AndAlso
            _DisplayMemberMode <> eDisplayMemberMode.Descr AndAlso _DisplayMemberMode <> eDisplayMemberMode.LookupDescrOnly AndAlso
            _DisplayMemberMode <> eDisplayMemberMode.LookupDescription AndAlso _DisplayMemberMode <> eDisplayMemberMode.DescriptionCode AndAlso
            _DisplayMemberMode <> eDisplayMemberMode.Description_and_Code
    End Function

    Private Function ActiveOnly() As Boolean
        Select Case _DisplayStatusMode
            ' Every other status mode lists inactive lookups as well.
            Case eDisplayStatusMode.Active, eDisplayStatusMode.ActiveOnly, eDisplayStatusMode.EnabledOnly, eDisplayStatusMode.SelectableOnly, eDisplayStatusMode.VerifyActive
                Return True
        End Select
        Return False
    End Function

    ''' <summary>Lists the group's lookups again from the globals, keeping the chosen code.</summary>
    Public Sub Repopulate()
        ' In design mode, without globals or without a group, the list is left exactly as it was.
        If Util.DesignMode OrElse CourtControlsGlobals.Globals Is Nothing OrElse _LookupGroup = "" Then Exit Sub
        ' Read before the DataSource is replaced, because rebinding loses the current choice.
        Dim lCode As String = SelectedCode
        Dim lAllowed As String() = _AllowedLookupCodes.Split(New Char() {","c, ";"c, "|"c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(s) s.Trim.ToUpper).ToArray
        ' Group names are compared trimmed and ignoring case; an empty allowed list lets every
        ' code through.
        Dim lList = CourtControlsGlobals.Globals.Lookups.Where(Function(l) String.Equals(If(l.LookupGroup, "").Trim, _LookupGroup.Trim, StringComparison.OrdinalIgnoreCase) AndAlso
                                                                     (Not ActiveOnly() OrElse l.Active) AndAlso
                                                                     (lAllowed.Length = 0 OrElse lAllowed.Contains(If(l.Code, "").Trim.ToUpper)))
        ' OrderBy uses the default string comparer, so codes "B", "a" and "C" come out as a, B, C;
        ' sorting happens before the blank row is inserted so that row stays first.
        _Items = If(CodeFirst(), lList.OrderBy(Function(l) l.Code), lList.OrderBy(Function(l) l.Description)).ToList
        ' The blank lookup is marked active and is added after filtering, so it is always listed,
        ' whatever the status mode.
        Dim lEmpty As New cLookup(CourtControlsGlobals.Globals.Database, CourtControlsGlobals.Globals)
        lEmpty.Code = ""
        lEmpty.Description = ""
        lEmpty.LookupGroup = _LookupGroup
        lEmpty.Active = True
        _Items.Insert(0, lEmpty)
        ' Description is the default text, which OnFormat replaces for every row except the blank
        ' one.
        DisplayMember = "Description"
        ValueMember = "Code"
        ' A box not yet on a form has no binding context, and its list would stay empty (and a
        ' code chosen meanwhile out of range) until it is placed: it binds through its own.
        If BindingContext Is Nothing Then BindingContext = New BindingContext
        DataSource = _Items
        ' A kept code that the new filter dropped finds no row and leaves the box with no choice.
        SelectIndex(If(lCode = "", -1, IndexOfCode(lCode)))
    End Sub

    ''' <summary>An item's text in the display mode: "ABC", "My value", "ABC - My value" or "My value - ABC".</summary>
    Protected Overrides Sub OnFormat(ByVal e As ListControlConvertEventArgs)
        ' The base call fills e.Value from DisplayMember first, so the blank row keeps its empty
        ' description; a code of Nothing also compares equal to "" and is treated as blank.
        MyBase.OnFormat(e)
        Dim lLookup As cLookup = TryCast(e.ListItem, cLookup)
        If lLookup Is Nothing OrElse lLookup.Code = "" Then Exit Sub
        ' With code "ABC", description "My value" and mode CodeAndDescription, the Case Else gives
        ' "ABC - My value".
        Select Case _DisplayMemberMode
            Case eDisplayMemberMode.Code
                e.Value = lLookup.Code
            Case eDisplayMemberMode.Description, eDisplayMemberMode.DescriptionOnly, eDisplayMemberMode.Descr, eDisplayMemberMode.LookupDescrOnly, eDisplayMemberMode.LookupDescription
                e.Value = lLookup.Description
            Case eDisplayMemberMode.DescriptionCode, eDisplayMemberMode.Description_and_Code
                e.Value = lLookup.Description & " - " & lLookup.Code
            Case Else
                e.Value = lLookup.Code & " - " & lLookup.Description
        End Select
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        ' Tab still passes so the user can leave a read-only box.
        If _ReadOnly AndAlso e.KeyCode <> Keys.Tab Then
            e.Handled = True
            e.SuppressKeyPress = True
            Exit Sub
        End If
        MyBase.OnKeyDown(e)
    End Sub

    Protected Overrides Sub OnDropDown(ByVal e As EventArgs)
        MyBase.OnDropDown(e)
        If _ReadOnly Then
            ' The close is posted with BeginInvoke so it runs after the list has finished opening.
            BeginInvoke(New MethodInvoker(Sub() DroppedDown = False))
        ElseIf MaxWidth > 0 Then
            Dim lWidest As Integer = Width
            For Each lLookup As cLookup In _Items
                lWidest = Math.Max(lWidest, TextRenderer.MeasureText(GetItemText(lLookup), Font).Width + SystemInformation.VerticalScrollBarWidth)
            Next
            ' With a width of 120, a widest text of 250 plus a 17 px scroll bar and a MaxWidth of
            ' 200, the list opens at 200; with a MaxWidth of 100 it stays at 120, never narrower
            ' than the box.
            DropDownWidth = Math.Max(Width, Math.Min(MaxWidth, lWidest))
        End If
    End Sub

    Protected Overrides Sub OnSelectionChangeCommitted(ByVal e As EventArgs)
        MyBase.OnSelectionChangeCommitted(e)
        ' Fires only on a choice the user commits, not on one set in code; it moves to the next
        ' tab stop, descending into containers and wrapping at the end.
        If TabAfterSelection AndAlso Not InGrid AndAlso Parent IsNot Nothing Then Parent.SelectNextControl(Me, True, True, True, True)
    End Sub

End Class
