' A touch-screen user control that shows a titled column of buttons for one lookup group, with an
' "Other" button that opens a popup picker for the rest of the group. Lookups builds and caches
' the item set, and InitializePanel lays out buttons from it once the control has loaded. Button
' ItemSelected and ItemDeselected events feed into SelectedItem or SelectedItems, depending on
' AllowMultiple. Value, SelectButton and the Other popup change the selection from outside and
' raise SelectedItemChanged, SelectedItemsChanged or PropertyChanged. The colours and text of the
' Other button show whether the current choice lies off the visible buttons.
Imports System.ComponentModel
Imports FENRIZA.Court.CourtControls.Globals
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business

Namespace Touch
Public Class LookupPanel
  Implements ComponentModel.INotifyPropertyChanged

  ''' <summary>
  ''' Chains to the parameterless constructor first, so that lblTitle exists before Title writes to
  ''' it.
  ''' </summary>
  Public Sub New(ByVal panelName As String, ByVal group As cLookups)
    MyClass.New()
    Me.Title = panelName
    ' A set given here bypasses LookupGroup loading and leaves _lookupGroup empty; InitializePanel
    ' builds the buttons from it.
    _lookups = group
  End Sub
  Public Sub New()
    ' Creates the child controls (lblTitle, pnlMain, pnlButtons, lstItems, cmdOther) that every
    ' other member relies on.
    Me.InitializeComponent()
  End Sub

#Region "Properties"
#Region "Button Display Mode"
  'properties for dealing with the display mode
  Public Enum PanelDisplayMode
    ''' <summary>
    ''' Default gives single selection with buttons. The DisplayMode setter turns AllowMultiple off
    ''' for it and on for the two multiple modes.
    ''' </summary>
    [Default] = 0
    ''' <summary>
    ''' Buttons plus multiple selection. UpdateList, SelectButton and ItemDeSelected each have a
    ''' branch that runs only in this mode.
    ''' </summary>
    MultipleSelections = 1
    ''' <summary>
    ''' Shows the list box instead of buttons. Clicking the list opens the same popup as the Other
    ''' button.
    ''' </summary>
    MultipleSelectionsWithList = 2
    ' Single selections, laid out as the in-court screens name them.
    ButtonsAndText = 3
    ''' <summary>
    ''' This mode and the two around it fall into InitializePanel's empty Case Else, so no buttons
    ''' are laid out for them.
    ''' </summary>
    Horizontal = 4
    NoTitle = 5
  End Enum
#End Region

  ''' <summary>
  ''' True only while ItemSelected clears the other buttons in single-select mode, so outside code
  ''' reading Deselection can tell that clearing from a user's deselect.
  ''' </summary>
  Private _deselection As Boolean = False 'for toggle buttons
  Public ReadOnly Property Deselection() As Boolean
    Get
      Return _deselection
    End Get
  End Property

  'private variables
  Private _lookups As cLookups
  Private _selectedItem As cLookup
  Private _maxItems As Integer
  ''' <summary>
  ''' Vertical gap added below each button when the next button's position is worked out.
  ''' </summary>
  Private _nextY As Integer = 6
  Private _X As Integer = 6
  ''' <summary>
  ''' Position of the first button. Only its Y of 3 survives, because InitializePanel recomputes X
  ''' to centre each button.
  ''' </summary>
  Private _startLocation As New System.Drawing.Point(_X, 3)
  Private _lookupGroup As String = String.Empty
  Private _showBorder As Boolean = True
  Private _shown As Boolean
  Private _otherOrignalLocation As New System.Drawing.Point(6, 75)
  Private _displayMode As PanelDisplayMode = PanelDisplayMode.Default
  ''' <summary>
  ''' Holds the choices when AllowMultiple is true. The SelectedItems property hides this list
  ''' (returns Nothing) otherwise.
  ''' </summary>
  Private _selectedItems As New System.Collections.Generic.List(Of cLookup)
  Private _otherButtonText As String = "OTHER"
  Private _allowMultiple As Boolean = False
  ''' <summary>
  ''' Set by UnSelectAllButtons so that ItemDeSelected does not remove entries from SelectedItems
  ''' while the button visuals are being cleared.
  ''' </summary>
  Private _UnselectingButtons As Boolean = False

#Region " Events "
  Public Event SelectedItemChanged(ByVal sender As Object, ByVal e As System.EventArgs)
  Public Event SelectedItemsChanged(ByVal sender As Object, ByVal e As System.EventArgs)
#End Region
#End Region

#Region " Public Properties "
  <Browsable(True), CategoryAttribute("Lookup Settings"), Description("Show/Hide Border.")> _
  Public Property DisplayMode() As PanelDisplayMode
    Get
      Return _displayMode
    End Get
    Set(ByVal value As PanelDisplayMode)
      _displayMode = value
      ' Modes not listed leave AllowMultiple as it was.
      Select Case value
        Case PanelDisplayMode.MultipleSelectionsWithList
          Me.AllowMultiple = True
        Case PanelDisplayMode.Default
          Me.AllowMultiple = False
        Case PanelDisplayMode.MultipleSelections
          Me.AllowMultiple = True
        Case Else
      End Select
      ' Rebuilds buttons only if no lookup set is held yet, or the set was given without a group.
      InitializePanel()
    End Set
  End Property

  <Browsable(True), CategoryAttribute("Lookup Settings"), Description("Show/Hide Border.")> _
  Public Property ShowBorder() As Boolean
    Get
      Return _showBorder
    End Get
    Set(ByVal value As Boolean)
      _showBorder = value
      ' The border exists only as pnlMain padding: 1 pixel when shown, 0 when hidden, followed by
      ' a repaint.
      If value Then
        Me.pnlMain.Padding = New System.Windows.Forms.Padding(1)
      Else
        Me.pnlMain.Padding = New System.Windows.Forms.Padding(0)
      End If
      Me.Refresh()
    End Set
  End Property

  <Browsable(False), CategoryAttribute("Lookup Settings"), Description("Initial Width.")> _
  Public Shadows ReadOnly Property Width() As Integer
    Get
      ' Always the constant 137, whatever the control's real size. Because it is Shadows, code
      ' that holds the control as a base Control still reads the real width.
      Return 137  'increase the width of the user control by 2 pixels to account for border around entire user control
    End Get
  End Property

  <Browsable(True), CategoryAttribute("Lookup Settings"), Description("Text inside the panel.")> _
  Public Property Title() As String
    Get
      Return Me.lblTitle.Text
    End Get
    Set(ByVal value As String)
      Me.lblTitle.Text = value
    End Set
  End Property

  <Browsable(True), CategoryAttribute("Lookup Settings"), Description("LookupGroup from tblLookup.")> _
  Public Property LookupGroup() As String
    Get
      Return _lookupGroup
    End Get
    Set(ByVal value As String)
      _lookupGroup = value
      ' Drops the cached set so the next Lookups read reloads for the new group and the next
      ' InitializePanel call may rebuild. Nothing is rebuilt here.
      _lookups = Nothing
      If Me.DesignMode Then
      Else
      End If
    End Set
  End Property

  <Browsable(False), CategoryAttribute("Lookup Settings"), Description("")> _
  Public ReadOnly Property Lookups() As cLookups
    Get
      ' Built once and cached until LookupGroup is set. A failure while filling it is passed on
      ' to the caller and no set is cached.
      If _lookups Is Nothing Then
        Try
          ' Starts empty. An empty group, or "xxx" in any case, leaves it empty and unsorted.
          _lookups = New cLookups(Nothing, Nothing)
          If Not String.IsNullOrEmpty(_lookupGroup) AndAlso Not String.Equals(_lookupGroup, "xxx", StringComparison.CurrentCultureIgnoreCase) Then
            ' Counties come from the global county list: the code is the county ID and the
            ' description is the upper-cased name. The county whose name matches the current
            ' county's DisplayName, ignoring case, gets DisplayOrder 1 and the rest get 99999, so
            ' the home county sorts first.
            If String.Compare(_lookupGroup, "Counties", True) = 0 Then
              For Each County As cCounty In CourtControlsGlobals.Globals.Counties
                Dim Item As New cLookup(Nothing, Nothing)
                Item.SuppressDirty = True
                With Item
                  .Code = County.CountyID.ToString
                  .Description = County.CountyName.ToUpper
                  .LookupGroup = "Counties"
                  .Active = True
                  .ICPEnabled = True
                  If String.Compare(County.CountyName, CourtControlsGlobals.Globals.County.DisplayName, True) = 0 Then
                    .DisplayOrder = 1
                  Else
                    .DisplayOrder = 99999
                  End If
                End With
                _lookups.Add(Item)
              Next
            Else
              ' The CourtForms and SentenceTemplates branches add nothing, so those groups give an
              ' empty (sorted) set.
              If String.Compare(_lookupGroup, "CourtForms", True) = 0 Then
              ElseIf String.Compare(_lookupGroup, "SentenceTemplates", True) = 0 Then
              ElseIf String.Compare(_lookupGroup, "FeesToAdd", True) = 0 Then
                ' Only ICP-enabled fees are read, ordered by code. LookupKey carries the FeeID so
                ' a chosen item can be tied back to its fee.
                Using fees As New cFees(CourtControlsGlobals.Globals.Database, CourtControlsGlobals.Globals)
                  fees.Load("SELECT * FROM tblFee WITH (NOLOCK) WHERE ICPEnabled = 1 ORDER BY FeeCode")
                  For Each Fee As cFee In fees
                    Dim Item As New cLookup(Nothing, Nothing)
                    Item.SuppressDirty = True
                    With Item
                      .Code = Fee.FeeCode.ToUpper
                      .Active = Fee.ICPEnabled
                      .ICPEnabled = Fee.ICPEnabled
                      .Description = Fee.FeeShortDescription.ToUpper
                      .LookupGroup = "FeesToAdd"
                      .LookupKey = Fee.FeeID.ToString
                      .DisplayOrder = Fee.DisplayOrder
                    End With
                    _lookups.Add(Item)
                  Next
                End Using
              ElseIf _lookupGroup = "ProsecutorFinalAction" Then
                Dim Item As cLookup = Nothing
                For Each pfa As cProsecutorFinalAction In CourtControlsGlobals.Globals.ProsecutorFinalActions
                  ' These items are built with the global database and globals, while the county
                  ' and fee items get Nothing.
                  Item = New cLookup(CourtControlsGlobals.Globals.Database, CourtControlsGlobals.Globals)
                  Item.SuppressDirty = True
                  Item.Code = pfa.ProsecutorCode.ToUpper
                  Item.Active = pfa.Active
                  Item.ICPEnabled = pfa.Active
                  Item.LookupGroup = "ProsecutorFinalAction"
                  Item.Description = pfa.Description.ToUpper
                  Item.LookupKey = pfa.ProsecutorFinalActionID.ToString
                  Me._lookups.Add(Item)
                Next
              Else
                ' Any other group name is read through the generic lookup loader.
                _lookups.LoadByLookupGroup(_lookupGroup)
              End If  'end if LookupGroup 
            End If  'end if LookupGroup
            ' Sorts by DisplayOrder, then Description. For counties A, B and C with B as home, B
            ' (order 1) comes first, then A and C tie at 99999 and fall back to alphabetical
            ' order.
            Me._lookups.Sort("DisplayOrder, Description")
          End If  'end of check to make sure that the lookup group is not blank
        Catch ex As Exception
          _lookups = Nothing
          Throw
        End Try  'try
      End If  'variable lookups is nothing
      Return Me._lookups
    End Get
  End Property
#End Region
#Region " Value Property - Gets and Sets Lookups based on Code "
  Public Property Value() As String
    Get
      ' Gives the single selection's code. An empty string means nothing is selected; the
      ' multiple-selection list is not consulted.
      If _selectedItem IsNot Nothing Then
        Return _selectedItem.Code
      Else
        Return String.Empty
      End If
    End Get
    Set(ByVal NewValue As String)
      ' Ignored in the designer, so a serialized Value cannot trigger lookups at design time.
      If LicenseManager.CurrentContext.UsageMode = LicenseUsageMode.Designtime Then Exit Property
      ' Goes on when nothing is selected, or when the code differs from the current one and is not
      ' empty. With "A" selected, assigning "" changes nothing and "B" calls SelectButton("B").
      ' SelectButton may already raise PropertyChanged through the SelectedItem setter, so
      ' listeners can see it twice.
      If _selectedItem Is Nothing OrElse (_selectedItem IsNot Nothing AndAlso _selectedItem.Code <> NewValue And NewValue <> "") Then
        Me.SelectButton(NewValue)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("Value"))
      End If
    End Set
  End Property
#End Region

#Region " SelectedItem "
  ' this property represents the selected item in the  group if AllowMultiple = FALSE
  <Browsable(False), CategoryAttribute("Lookup Settings"), Description("")> _
  Public Property SelectedItem() As cLookup
    Get
      Return Me._selectedItem
    End Get
    Set(ByVal value As cLookup)
      ' Compares references, so assigning the same object again raises nothing.
      ' SelectedItemChanged passes the new lookup (or Nothing) as its sender, not the panel.
      If Not (Me._selectedItem Is value) Then
        Me._selectedItem = value
        RaiseEvent SelectedItemChanged(value, EventArgs.Empty)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("Value"))
      End If
    End Set
  End Property
#End Region

#Region " SelectedItems "
  ' this property represents the selected items in the group if AllowMultiple = TRUE
  <Browsable(False), CategoryAttribute("Lookup Settings"), Description("")> _
  Public ReadOnly Property SelectedItems() As System.Collections.Generic.List(Of cLookup)
    Get
      ' Callers in single-select mode get Nothing, not an empty list.
      If AllowMultiple Then
        Return Me._selectedItems
      Else
        Return Nothing
      End If
    End Get
  End Property
  Public Sub SetSelectedItems(ByVal items As List(Of cLookup))
    ' Keeps the caller's list object itself, so later edits through either reference are shared.
    ' UpdateList then redraws the list box or button states.
    Me._selectedItems = items
    UpdateList()
  End Sub
#End Region

#Region " OtherButtonText "
  <Browsable(False), CategoryAttribute("Lookup Settings"), Description("")> _
  Private ReadOnly Property Other() As GlassButton
    Get
      Return Me.cmdOther
    End Get
  End Property
  <Browsable(True), CategoryAttribute("Lookup Settings"), Description("")> _
  Public Property OtherButtonText() As String
    Get
      Return Me._otherButtonText
    End Get
    Set(ByVal value As String)
      Me._otherButtonText = value
      ' Shown at once. UpdateOtherButton later uses the upper-cased text whenever nothing is
      ' chosen through Other.
      Me.Other.Text = value
    End Set
  End Property
#End Region

#Region " AllowMultiple "
  <Browsable(False), CategoryAttribute("Lookup Settings"), Description("")> _
  Public Property AllowMultiple() As Boolean
    Get
      Return Me._allowMultiple
    End Get
    Set(ByVal value As Boolean)
      ' Only stores the flag. Existing selections and buttons are left as they are, but
      ' ItemSelected, the SelectedItems getter and the popup mode all branch on it.
      Me._allowMultiple = value
    End Set
  End Property
#End Region

#Region " Listbox "
  Public ReadOnly Property List() As ListBox
    Get
      Return Me.lstItems
    End Get
  End Property
#End Region

#Region "Methods"
  Public Sub InitializePanel()
    ' Returns at once while a set loaded for LookupGroup is held, so those buttons are built only
    ' when _lookups is Nothing. Setting LookupGroup clears it so the next call can rebuild. The
    ' buttons of a set given to the constructor, which has no group, are rebuilt on every call.
    If _lookups IsNot Nothing AndAlso _lookupGroup <> "" Then Exit Sub
    Me.pnlButtons.SuspendLayout()
    ' Removes only LookupButton controls, so the Other button and the list box stay on the panel.
    ClearButtons()
    List.Visible = False
    Dim _newPoint As System.Drawing.Point = _startLocation
    Select Case Me.DisplayMode
      Case PanelDisplayMode.Default, PanelDisplayMode.MultipleSelections
        ' Button modes build nothing at design time, before Load has set _shown, or when neither a
        ' group nor a supplied set exists. Buttons appear only when InitializePanel runs after
        ' Load.
        If Me.DesignMode Then Exit Select
        If Not Me._shown Then Exit Select
        If Me._lookupGroup = "" AndAlso _lookups Is Nothing Then Exit Select
        Dim intVisibleSpace As Integer = Me.pnlButtons.Height - 12 - 55
        ' Divides by 61 per button, and Convert.ToInt32 rounds to the nearest integer (halves to
        ' even). A panel 300 high gives 233/61 = 3.82, so 4 buttons.
        Dim maxButtons As Integer = System.Convert.ToInt32(intVisibleSpace / 61R)
        ' Counts every item, including inactive or non-ICP ones. With maxButtons 4, five items
        ' hide Other and six show it.
        Me.Other.Visible = Me.Lookups.Items.Count > maxButtons + 1
        ' Runs even without room when the set holds exactly one item.
        If maxButtons > 0 OrElse Me.Lookups.Items.Count = 1 Then
          Dim intButtonsAdded As Integer = 0
          Dim _button As LookupButton
          Dim lookup As cLookup = Nothing
          Me.Lookups.Sort("DisplayOrder, Description")
          For iLookup As Integer = 0 To Me.Lookups.Count - 1
            lookup = Me.Lookups.Items(iLookup)
            ' Skipped items are not counted toward maxButtons.
            If Not lookup.Active Then Continue For
            If Not lookup.ICPEnabled Then Continue For
            intButtonsAdded += 1
            ' create new button
            _button = New LookupButton(lookup)
            _button.Name = lookup.Code
            ' Centres the button: a panel 135 wide and a button 128 wide give 67.5 - 64 = 3.5,
            ' which rounds to 4.
            Dim intX As Integer = System.Convert.ToInt32(Me.pnlButtons.Width / 2R - _button.Width / 2R)
            _newPoint.X = intX
            _button.Location = _newPoint
            'add button
            Me.AddButton(_button)
            'increment the next point
            _newPoint = New System.Drawing.Point(intX, _newPoint.Y + (_button.Height + Me._nextY))
            'If we have added the maximum allowable buttons
            If intButtonsAdded = maxButtons Then
              If Me.Other.Visible Then Exit For
            End If
            If intButtonsAdded > maxButtons Then
              Exit For
            End If
          Next
        End If
        If Me.Other.Visible Then
          ' Other goes where the next button would have gone.
          Me.Other.Location = _newPoint
          Me.Other.Text = OtherButtonText
        End If
      Case PanelDisplayMode.MultipleSelectionsWithList
        ' No buttons in this mode. The list box and its click handler take the place of Other.
        Me.List.Visible = True
        Me.Other.Visible = False
      Case Else
    End Select
    ' Always 128 by 55, matching the height kept in the space calculation.
    Me.Other.Size = New System.Drawing.Size(128, 55)
    Me.pnlButtons.ResumeLayout()
  End Sub
  Public Sub UpdateList()
    Select Case Me.DisplayMode
      Case PanelDisplayMode.MultipleSelectionsWithList
        ' Rebuilt from scratch with upper-cased descriptions. In single mode it reads
        ' SelectedItem.Description, so a selection must exist there.
        Me.List.Items.Clear()
        If Me.AllowMultiple Then
          For Each item As cLookup In Me.SelectedItems
            If Not item Is Nothing Then
              Me.List.Items.Add(item.Description.ToUpper)
            End If
          Next
        Else
          Me.List.Items.Add(Me.SelectedItem.Description.ToUpper)
        End If
      Case PanelDisplayMode.MultipleSelections
        'buttons
        'add selections.
        Dim _button As LookupButton = Nothing
        Dim _found As Boolean = False
        ' Clears every button first, then re-selects each button whose trimmed, lower-cased code
        ' matches any selected item.
        Me.UnSelectAllButtons()
        For Each item As System.Windows.Forms.Control In Me.pnlButtons.Controls
          If TypeOf item Is LookupButton Then
            _button = CType(item, LookupButton)
            For Each Lookup As cLookup In Me.SelectedItems
              If _button.Lookup.Code.Trim.ToLower = Lookup.Code.Trim.ToLower Then
                _button.Selected = True
                Exit For
              End If
            Next
          End If
        Next
        ' Other is highlighted whenever anything is selected, even when every choice has its own
        ' button.
        Me.OtherSelected = Me.SelectedItems.Count > 0
    End Select
  End Sub
  Private Sub AddButton(ByVal button As LookupButton)
    ' Handlers are attached before the button joins the panel, so its first click is already
    ' routed here.
    AddHandler button.ItemSelected, AddressOf Me.ItemSelected
    AddHandler button.ItemDeselected, AddressOf Me.ItemDeSelected
    Me.pnlButtons.Controls.Add(button)
  End Sub
  Private Sub ClearButtons()
    ' Walks backwards because removing a control shifts the indexes of those after it.
    For i As Integer = Me.pnlButtons.Controls.Count - 1 To 0 Step -1
      Dim C As System.Windows.Forms.Control = Me.pnlButtons.Controls(i)
      If TypeOf C Is LookupButton Then
        Me.pnlButtons.Controls.Remove(C)
      End If
    Next
  End Sub
  Private Sub ItemDeSelected(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim _button As LookupButton = TryCast(sender, LookupButton)
    Dim _Lookup As cLookup = Nothing
    ' Acts only when the button's lookup is the very object held as SelectedItem.
    If _button IsNot Nothing AndAlso _button.Lookup Is Me._selectedItem Then
      If Not Me.AllowMultiple Then
        'set selected item to nothing and fire the event to let the user know this
        Me._selectedItem = Nothing
        RaiseEvent SelectedItemChanged(Nothing, EventArgs.Empty)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs("Value"))
      Else
        ' Removes the entry by the button's upper-cased text, which has to match the text
        ' UpdateList added.
        If Me.List.Items.Contains(CType(sender, LookupButton).Text.ToUpper()) Then
          Me.List.Items.Remove(CType(sender, LookupButton).Text.ToUpper())
        End If
      End If
    End If  'end of check that selected item is is not nothing
    If Me.DisplayMode = PanelDisplayMode.MultipleSelections AndAlso _button IsNot Nothing AndAlso _button.Lookup IsNot Nothing Then
      'remove item from selected items
      If (Me._UnselectingButtons) Then Return
      ' Walks backwards so removals do not skip entries. Every entry with a matching code is
      ' removed, and SelectedItemsChanged is raised once per removal.
      For iLookup As Integer = Me.SelectedItems.Count - 1 To 0 Step -1
        _Lookup = Me.SelectedItems(iLookup)
        If _Lookup IsNot Nothing AndAlso _Lookup.Code.Trim.ToLower = _button.Lookup.Code.Trim.ToLower Then
          Me.SelectedItems.Remove(_Lookup)
          RaiseEvent SelectedItemsChanged(Me.SelectedItems, EventArgs.Empty)
        End If
      Next
    End If
  End Sub
  Private Sub ItemSelected(ByVal sender As Object, ByVal e As EventArgs)
    Dim _button As LookupButton = DirectCast(sender, LookupButton)
    If Not Me._allowMultiple Then
      ' Single mode: every other button is cleared first, then the clicked one is selected.
      _deselection = True
      For Each ctrl As System.Windows.Forms.Control In Me.pnlButtons.Controls
        If TypeOf ctrl Is LookupButton Then
          Dim obj As LookupButton = CType(ctrl, LookupButton)
          If obj IsNot _button Then
            obj.Selected = False
            obj.Refresh()
          End If
        End If
      Next
      _deselection = False
      Dim selectNothing As Boolean = True
      _button.SelectMe()
      ' Takes SelectedItem from whichever button ends up selected (the last one found), and
      ' un-highlights Other because the choice is now on a button. If no button is selected, the
      ' selection becomes Nothing.
      For Each ctrl As System.Windows.Forms.Control In Me.pnlButtons.Controls
        If TypeOf ctrl Is LookupButton Then
          Dim obj As LookupButton = CType(ctrl, LookupButton)
          If obj.Selected Then
            Me.SelectedItem = obj.Lookup
            selectNothing = False
            Me.OtherSelected = False
          End If
        End If
      Next ctrl
      If selectNothing Then
        Me.SelectedItem = Nothing
      End If
    Else  'allow multiple
      Dim _found As Boolean = False
      ' A lookup is added only if no entry shares its trimmed, lower-cased code.
      ' SelectedItemsChanged is raised even when nothing was added.
      For Each Lookup As cLookup In Me.SelectedItems
        If CType(sender, LookupButton).Lookup.Code.Trim.ToLower = Lookup.Code.Trim.ToLower Then
          _found = True
          Exit For
        End If
      Next
      If Not _found Then
        Me.SelectedItems.Add(CType(sender, LookupButton).Lookup)
      End If
      RaiseEvent SelectedItemsChanged(Me.SelectedItems, EventArgs.Empty)
    End If 'end if allow multiple or not
  End Sub
  Public Sub SelectButton(ByVal code As String)
    If Me.DesignMode Then Exit Sub
    ' In multiple mode, only the first matching button is selected visually. SelectedItems is not
    ' touched, and a code with no button is ignored.
    If Me.DisplayMode = PanelDisplayMode.MultipleSelections Then
      'multiple 
      For Each ctrl As System.Windows.Forms.Control In Me.pnlButtons.Controls
        If TypeOf ctrl Is LookupButton Then
          Dim obj As LookupButton = CType(ctrl, LookupButton)
          If obj.Lookup IsNot Nothing AndAlso obj.Lookup.Code.Trim.ToLower = code.Trim.ToLower Then
            obj.Selected = True
            obj.Refresh()
            Exit Sub
          End If
        End If
      Next
    Else
      ' In single mode the old selection and the Other highlight are cleared before the search, so
      ' a code that is not found leaves nothing selected.
      Me.UnSelectAllButtons()
      Me.OtherSelected = False
      For Each ctrl As System.Windows.Forms.Control In Me.pnlButtons.Controls
        If TypeOf ctrl Is LookupButton Then
          Dim obj As LookupButton = CType(ctrl, LookupButton)
          If obj.Lookup IsNot Nothing AndAlso obj.Lookup.Code.Trim.ToLower = code.Trim.ToLower Then
            obj.Selected = True
            obj.Refresh()
            Me.SelectedItem = obj.Lookup
            Exit Sub
          End If
        End If
      Next
      ' With no matching button, the code is looked up in the global lookups for this group.
      Dim _lookup As cLookup = CourtControlsGlobals.Globals.Lookups.GetByCodeLookupGroup(code, _lookupGroup)
      If _lookupGroup.ToLower = "counties" Then
        ' For counties the result is replaced by an item built from the county ID; codes that are
        ' blank or "0" skip this. CInt throws on a code that is not numeric. Code "12" gives
        ' county 12's name, with DisplayOrder 1 if it is the home county.
        If Not code.Trim = "0" AndAlso code.Trim.Length > 0 Then
          _lookup = New cLookup(Nothing, Nothing)
          _lookup.SuppressDirty = True
          With _lookup
            .Code = code
            .LookupGroup = "Counties"
            .DisplayOrder = 99999
            'get the county name from the code, which is I.D.
            Dim county As cCounty = CourtControlsGlobals.Globals.Counties.GetByID(CInt(code))
            If county IsNot Nothing Then
              .Description = county.CountyName.ToUpper
              If String.Compare(county.CountyName, CourtControlsGlobals.Globals.County.DisplayName, True) = 0 Then
                .DisplayOrder = 1
              Else
                .DisplayOrder = 99999
              End If
            End If
          End With
        End If
      End If 'end if counties lookup
      ' SelectedItem is set before OtherSelected, because UpdateOtherButton reads its description
      ' to label the Other button.
      If _lookup IsNot Nothing Then
        Me.SelectedItem = _lookup
        Me.OtherSelected = True
      End If
    End If 'end if multiple selections or not
  End Sub
  Public Sub UnSelectAllButtons()
    Dim obj As LookupButton
    Me._UnselectingButtons = True
    ' Clears the single selection first, raising SelectedItemChanged if one was set.
    Me.SelectedItem = Nothing
    For Each C As System.Windows.Forms.Control In Me.pnlButtons.Controls
      If TypeOf C Is LookupButton Then
        obj = CType(C, LookupButton)
        If obj.Selected Then obj.UnClickButton()
        obj.Refresh() 'just to make sure
      End If
    Next
    Me._UnselectingButtons = False
  End Sub
#End Region

#Region " Control Events "
  Private Sub OtherClick(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOther.Click, lstItems.Click
    ' The popup is seeded with the current selection so it opens showing what is already chosen.
    ' The list box click shares this handler.
    Using frm As New frmPopLookups(Me.Title, Me._lookupGroup, Me.AllowMultiple)
      If Me.AllowMultiple Then
        frm.SelectedItems.AddRange(Me.SelectedItems)
      Else
        If Me.SelectedItem IsNot Nothing Then frm.SelectedItems.Add(Me.SelectedItem)
      End If
      frm.UpdateSelectedButtons()
      If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
        If frm.SelectedItems.Count > 0 Then
          ' Branches on the popup's MultiSelect flag, not on AllowMultiple.
          If frm.MultiSelect Then 'allow multiple
            Me.SelectedItem = Nothing
            Me.SelectedItems.Clear()
            Me.UnSelectAllButtons()
            If Me.DisplayMode = PanelDisplayMode.MultipleSelections Then
              'there are already buttons on the screen 
              'simulate a click on the all buttons in the list _SelectedItems,
              ' even thought it is possible it is already on the screen.  
              'this is to make sure the counters and everyone else is updated
              Dim _found As Boolean = False
              For Each item As cLookup In frm.SelectedItems
                ' Each popup item is marked on its button if one exists and added to SelectedItems
                ' unless its code is already there. SelectedItemsChanged is raised once at the
                ' end.
                Me.SelectButton(item.Code)
                _found = False
                For Each Lookup As cLookup In Me.SelectedItems
                  If Lookup.Code.Trim.ToLower = item.Code.Trim.ToLower Then
                    _found = True
                    Exit For
                  End If
                Next
                If Not _found Then
                  Me.SelectedItems.Add(item)
                End If
              Next
              If Me.SelectedItems.Count > 0 Then
                Me.OtherSelected = True
              End If
            Else
              ' In the list mode every popup item is added without checking for duplicate codes.
              For Each item As cLookup In frm.SelectedItems
                Me.SelectedItems.Add(item)
              Next
              Me.OtherSelected = True
            End If

            RaiseEvent SelectedItemsChanged(Me.SelectedItems, EventArgs.Empty)
          Else
            Dim _button As LookupButton = Nothing
            Dim _found As Boolean = False
            For Each C As Windows.Forms.Control In Me.pnlButtons.Controls
              If TypeOf C Is LookupButton Then
                _button = CType(C, LookupButton)
                ' Single mode matches buttons by LookupID, not by code. A match is selected and
                ' run through ItemSelected as if clicked, which also clears the other buttons.
                If _button.Lookup.LookupID = CType(frm.SelectedItems(0), cLookup).LookupID Then
                  _button.Selected = True
                  Me.ItemSelected(_button, EventArgs.Empty)
                  _found = True
                  Exit For
                End If
              End If
            Next
            If Not _found Then
              Me.UnSelectAllButtons()
              ' With no matching button, the popup's item becomes the selection and Other is
              ' highlighted to show it. The order matters for the Other label.
              Me.SelectedItem = frm.SelectedItems(0)
              Me.OtherSelected = True
            Else
              Me.OtherSelected = False
            End If
          End If
        Else 'No items were selected
          ' OK with nothing chosen clears the single selection and, for a multi-select popup,
          ' empties SelectedItems and reports it.
          Me.UnSelectAllButtons()
          Me.OtherSelected = False
          Me.SelectedItem = Nothing
          If frm.MultiSelect Then
            Me.SelectedItems.Clear()
            RaiseEvent SelectedItemsChanged(Me.SelectedItems, EventArgs.Empty)
          End If
        End If
        ' After any OK result the list box or button states are redrawn from the new selection.
        Me.UpdateList()
      End If
    End Using
  End Sub
  Private Sub LookupPanel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Windows.Forms.Application.UseWaitCursor = True
    Try
      ' InitializePanel needs this flag before it will lay out buttons in the button modes.
      MyClass._shown = True
    Catch ex As Exception
    Finally
      Windows.Forms.Application.UseWaitCursor = False
    End Try
  End Sub
#End Region

  Public Overrides Property BackColor() As System.Drawing.Color
    Get
      Return MyBase.BackColor
    End Get
    Set(ByVal value As System.Drawing.Color)
      MyBase.BackColor = value
      'set background color for all controls
      If lblTitle IsNot Nothing Then Me.lblTitle.BackColor = value
      If pnlMain IsNot Nothing Then Me.pnlMain.BackColor = value
      If pnlButtons IsNot Nothing Then Me.pnlButtons.BackColor = value
    End Set
  End Property

  Private _otherSelected As Boolean
  Public Property OtherSelected() As Boolean
    Get
      Return _otherSelected
    End Get
    Set(ByVal value As Boolean)
      _otherSelected = value
      ' Every assignment repaints Other, even when the value does not change.
      UpdateOtherButton()
    End Set
  End Property

  Private Sub UpdateOtherButton()
    With Me.Other
      If Me.OtherSelected Then
        .BackColor = System.Drawing.Color.DarkOrange
        .ForeColor = System.Drawing.Color.Black
        .GlowColor = System.Drawing.Color.White
        .InnerBorderColor = System.Drawing.Color.DarkOrange
        ' A count of exactly 1, or single mode where SelectedItems is Nothing, shows that item's
        ' description. Any other count, such as 3, shows "MULTIPLE SELECTED". In single mode
        ' SelectedItem must not be Nothing here.
        If SelectedItems Is Nothing OrElse SelectedItems.Count = 1 Then
          If AllowMultiple Then
            .Text = SelectedItems(0).Description.ToUpper()
          Else
            .Text = SelectedItem.Description.ToUpper()
          End If
        Else
          .Text = "MULTIPLE SELECTED"
        End If
        .Refresh()
      Else
        ' Unselected state: blue face, the upper-cased OtherButtonText and a blank image.
        .BackColor = Color.FromArgb(55, 121, 205)
        .ForeColor = System.Drawing.Color.Black
        .GlowColor = System.Drawing.Color.White
        .InnerBorderColor = System.Drawing.Color.DarkSlateGray
        .Text = OtherButtonText.ToUpper()
        .Image = My.Resources.blank_16
        .Refresh()
      End If
    End With
  End Sub

#Region " INotifyPropertyChanged Members "
  ''' <summary>
  ''' Raised only with the property name "Value": by the Value setter, the SelectedItem setter and
  ''' single-mode deselection.
  ''' </summary>
  Public Event PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
#End Region

End Class

End Namespace
