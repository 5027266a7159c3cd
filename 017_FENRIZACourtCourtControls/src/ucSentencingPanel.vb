''' <summary>
''' A user control that captures a sentence from three lookup panels (type, code and conditions) and
''' a term number pad, and builds one sentence text from them in ToString. Most properties pass
''' titles and lookup groups straight through to the child panels. The visibility flags are kept in
''' fields, and the selected-item getters return Nothing while their panel is hidden. Every child
''' change is forwarded as a single TermsChanged event that says whether it was a deselection. A
''' length code and an entered term exclude each other: picking a code clears the pad, and entering
''' a term unselects the code buttons.
''' </summary>
Public Class ucSentencingPanel

#Region " GENERAL VARIABLES "

  ''' <summary>
  ''' These defaults are pushed to the child panels by the constructor, so the conditions panel
  ''' starts hidden and the type and code panels start shown.
  ''' </summary>
  Private _typeVisible As Boolean = True
  Private _codeVisible As Boolean = True
  Private _conditionsVisible As Boolean = False


#End Region

#Region " PROPERTIES "

#Region " TYPE "

  <System.ComponentModel.Browsable(True), _
   System.ComponentModel.Category("Lookup Settings"), _
   System.ComponentModel.Description("")> _
  Public Property TypeTitle() As String
    Get
      Return lkpType.Title
    End Get
    Set(ByVal Value As String)
      lkpType.Title = Value
    End Set
  End Property

  <System.ComponentModel.Browsable(True), _
   System.ComponentModel.Category("Lookup Settings"), _
   System.ComponentModel.Description("")> _
  Public Property ConditionsTitle() As String
    Get
      Return lkpConditions.Title
    End Get
    Set(ByVal Value As String)
      lkpConditions.Title = Value
    End Set
  End Property

  <System.ComponentModel.Browsable(True), _
 System.ComponentModel.Category("Lookup Settings"), _
 System.ComponentModel.Description("")> _
  Public Property TypeLookupGroup() As String
    Get
      Return lkpType.LookupGroup
    End Get
    Set(ByVal Value As String)
      lkpType.LookupGroup = Value
    End Set
  End Property

  <System.ComponentModel.Browsable(True), _
 System.ComponentModel.Category("Lookup Settings"), _
 System.ComponentModel.Description("")> _
  Public Property ConditionsLookupGroup() As String
    Get
      Return lkpConditions.LookupGroup
    End Get
    Set(ByVal Value As String)
      lkpConditions.LookupGroup = Value
    End Set
  End Property

  <System.ComponentModel.Browsable(True), _
   System.ComponentModel.Category("Lookup Settings"), _
   System.ComponentModel.Description("")> _
  Public Property TypeVisible() As Boolean
    Get
      Return _typeVisible
    End Get
    Set(ByVal Value As Boolean)
      ' The getter returns this field rather than lkpType.Visible, because a WinForms control
      ' reports Visible as False while its parent is not shown.
      _typeVisible = Value
      lkpType.Visible = Value
    End Set
  End Property

  <System.ComponentModel.Browsable(True), _
   System.ComponentModel.Category("Lookup Settings"), _
   System.ComponentModel.Description("")> _
  Public Property ConditionsVisible() As Boolean
    Get
      Return _conditionsVisible
    End Get
    Set(ByVal Value As Boolean)
      _conditionsVisible = Value
      ' When conditions are shown, the code and conditions panels split the type panel's height.
      ' For a type height of 300, conditions get 150, code gets 143, and conditions sit at code's
      ' Y plus 143 plus the 7 pixel gap.
      If (Value) Then
        lkpConditions.Size = New System.Drawing.Size(lkpType.Size.Width, FENRIZALib.Conversion.CIntFromObj(lkpType.Size.Height / 2))
        lkpCode.Size = New System.Drawing.Size(lkpType.Size.Width, FENRIZALib.Conversion.CIntFromObj(lkpType.Size.Height / 2) - 7)
        lkpConditions.Location = New Point(lkpCode.Location.X, lkpCode.Location.Y + lkpCode.Height + 7)
      Else
        ' When conditions are hidden, both panels go back to the full type panel size, and the
        ' conditions panel keeps its last location.
        lkpConditions.Size = New System.Drawing.Size(lkpType.Size.Width, lkpType.Size.Height)
        lkpCode.Size = New System.Drawing.Size(lkpType.Size.Width, lkpType.Size.Height)
      End If
      lkpConditions.Visible = Value
    End Set
  End Property


  <System.ComponentModel.Browsable(False), _
   System.ComponentModel.Category("Lookup Settings"), _
   System.ComponentModel.Description("")> _
  Public ReadOnly Property TypeSelectedItem() As Business.cLookup
    Get
      ' A hidden type panel yields Nothing, so ToString leaves the type description out.
      If Not (TypeVisible) Then Return Nothing Else Return lkpType.SelectedItem
    End Get
  End Property

  <System.ComponentModel.Browsable(False), _
   System.ComponentModel.Category("Lookup Settings"), _
   System.ComponentModel.Description("")> _
  Public ReadOnly Property ConditionsSelectedItems() As List(Of Court.Business.cLookup)
    Get
      If Not TypeVisible Then Return Nothing Else Return lkpConditions.SelectedItems
    End Get
  End Property


#End Region

#Region " CODE "

  <System.ComponentModel.Browsable(True), _
   System.ComponentModel.Category("Lookup Settings"), _
   System.ComponentModel.Description("")> _
  Public Property CodeTitle() As String
    Get
      Return lkpCode.Title
    End Get
    Set(ByVal Value As String)
      lkpCode.Title = Value
    End Set
  End Property

  <System.ComponentModel.Browsable(True), _
   System.ComponentModel.Category("Lookup Settings"), _
   System.ComponentModel.Description("")> _
  Public Property CodeLookupGroup() As String
    Get
      Return lkpCode.LookupGroup
    End Get
    Set(ByVal Value As String)
      lkpCode.LookupGroup = Value
    End Set
  End Property

  <System.ComponentModel.Browsable(True), _
   System.ComponentModel.Category("Lookup Settings"), _
   System.ComponentModel.Description("")> _
  Public Property CodeVisible() As Boolean
    Get
      Return _codeVisible
    End Get
    Set(ByVal Value As Boolean)
      _codeVisible = Value
      lkpCode.Visible = Value
    End Set
  End Property

  <System.ComponentModel.Browsable(False), _
   System.ComponentModel.Category("Lookup Settings"), _
   System.ComponentModel.Description("")> _
  Public ReadOnly Property CodeSelectedItem() As Business.cLookup
    Get
      If (Not CodeVisible) Then Return Nothing Else Return lkpCode.SelectedItem
    End Get
  End Property

#End Region

#Region " TERM "

  <System.ComponentModel.Browsable(False), _
   System.ComponentModel.Category("Lookup Settings"), _
   System.ComponentModel.Description("")> _
  Public ReadOnly Property TermString() As String
    Get
      ' The pad's own text is also what lkpCode_SelectedItemChanged tests to decide whether a term
      ' was entered.
      Return numPad.ToString
    End Get
  End Property

  <System.ComponentModel.Browsable(False), _
   System.ComponentModel.Category("Lookup Settings"), _
   System.ComponentModel.Description("")> _
  Public ReadOnly Property TermYears() As Decimal
    Get
      Return numPad.Years
    End Get
  End Property

  <System.ComponentModel.Browsable(False), _
   System.ComponentModel.Category("Lookup Settings"), _
   System.ComponentModel.Description("")> _
  Public ReadOnly Property TermMonths() As Decimal
    Get
      Return numPad.Months
    End Get
  End Property

  <System.ComponentModel.Browsable(False), _
   System.ComponentModel.Category("Lookup Settings"), _
   System.ComponentModel.Description("")> _
  Public ReadOnly Property TermDays() As Decimal
    Get
      Return numPad.Days
    End Get
  End Property

#End Region

  Public ReadOnly Property HasSentencing() As Boolean
    Get
      ' This is False when nothing is selected and every term part is zero, because ToString then
      ' builds an empty string.
      Return ToString.Length > 0
    End Get
  End Property

  Public ReadOnly Property CodeLookupPanel() As Touch.LookupPanel
    Get
      Return lkpCode
    End Get
  End Property

  Public ReadOnly Property TypeLookupPanel() As Touch.LookupPanel
    Get
      Return lkpType
    End Get
  End Property

  Public ReadOnly Property ConditionsLookupPanel() As Touch.LookupPanel
    Get
      Return lkpConditions
    End Get
  End Property

#End Region

#Region " FUNCTIONS & SUB ROUTINES "

  ''' <summary>
  ''' The type description comes first, followed by either the code description or the term parts;
  ''' the term is used only when no code is selected. For example, type "Custody", no code, and 2
  ''' years, 0 months, 15 days give "Custody 2 Years 15 Days". Zero parts are skipped, and
  ''' conditions never appear in the text.
  ''' </summary>
  Public Overloads Function ToString() As String
    Dim str As New System.Text.StringBuilder
    'Type
    If Not TypeSelectedItem Is Nothing Then str.Append(TypeSelectedItem.Description)
    'Code
    If Not CodeSelectedItem Is Nothing Then
      ' A space is added only when something already precedes, so the text never starts with a
      ' space.
      If str.Length > 0 Then str.Append(" ")
      str.Append(CodeSelectedItem.Description)
    Else
      If TermYears > 0 Then
        If str.Length > 0 Then
          str.Append(" ")
        End If
        ' Decimal.ToString uses the current culture, so a fractional value such as 1.5 may show a
        ' comma on some systems.
        str.Append(TermYears.ToString)
        str.Append(" Years")
      End If
      If TermMonths > 0 Then
        If str.Length > 0 Then
          str.Append(" ")
        End If
        str.Append(TermMonths.ToString)
        str.Append(" Months")
      End If
      If TermDays > 0 Then
        If str.Length > 0 Then
          str.Append(" ")
        End If
        str.Append(TermDays.ToString)
        str.Append(" Days")
      End If
    End If
    Return str.ToString
  End Function

  Private Sub lkpCode_SelectedItemChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lkpCode.SelectedItemChanged
    ' Clearing the pad when a code is picked keeps the code and the term exclusive, so ToString
    ' shows only the code.
    If numPad.ToString.Length > 0 Then
      numPad.ClearAll()
    End If
    ' The lookup panel's Deselection flag is passed on, so listeners can tell a removed selection
    ' from a new one.
    RaiseEvent TermsChanged(Me, lkpCode.Deselection)
  End Sub

  Private Sub lkpType_SelectedItemChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lkpType.SelectedItemChanged
    RaiseEvent TermsChanged(Me, lkpType.Deselection)
  End Sub

  Private Sub numPad_TermChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numPad.TermChanged
    ' Entering a term drops any chosen code, the mirror of the rule in
    ' lkpCode_SelectedItemChanged.
    If lkpCode.SelectedItem IsNot Nothing Then
      lkpCode.UnSelectAllButtons()
    End If
    ' Term edits are always reported as not being a deselection.
    RaiseEvent TermsChanged(Me, False)
  End Sub

  Private Sub lkpConditions_SelectedItemsChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lkpConditions.SelectedItemsChanged
    RaiseEvent TermsChanged(Me, lkpConditions.Deselection)
  End Sub

  Public Event TermsChanged(ByVal sender As Object, ByVal isDeselection As Boolean)

  Public Sub New()
    InitializeComponent()
    ' Re-running the setters after InitializeComponent applies the field defaults to the child
    ' panels, including the conditions layout split.
    TypeVisible = _typeVisible
    CodeVisible = _codeVisible
    ConditionsVisible = _conditionsVisible
  End Sub

  ''' <summary>
  ''' Conditions are not touched here; only the code, type and term selections are reset.
  ''' </summary>
  Private Sub cmdClearAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClearAll.Click
    lkpCode.UnSelectAllButtons()
    lkpType.UnSelectAllButtons()
    numPad.ClearAll()
  End Sub

  Public Sub SetType(ByVal plu As Business.cLookup)
    ' The panel is reset first so no earlier button or "other" choice remains. Passing Nothing
    ' leaves the type with no selection.
    lkpType.UnSelectAllButtons()
    lkpType.OtherSelected = False
    lkpType.SelectedItem = plu
    If Not plu Is Nothing Then
      ' SelectedItem is assigned again after SelectButton so that the stored item is plu, whatever
      ' SelectButton itself sets.
      lkpType.SelectButton(plu.Code)
      lkpType.SelectedItem = plu
    End If
  End Sub

  Public Sub SetLengthCode(ByVal plu As Business.cLookup)
    ' Uses the same reset, select and reassign sequence as SetType, applied to the length code
    ' panel.
    lkpCode.UnSelectAllButtons()
    lkpCode.OtherSelected = False
    lkpCode.SelectedItem = plu
    If Not plu Is Nothing Then
      lkpCode.SelectButton(plu.Code)
      lkpCode.SelectedItem = plu
    End If
  End Sub

  Public Sub SetConditionsSelectedItems(ByVal items As List(Of Court.Business.cLookup))
    ' The list is handed to the conditions panel as is; this panel keeps no copy of it.
    lkpConditions.SetSelectedItems(items)
  End Sub

  Public Sub SetTerm(ByVal pyears As Decimal, ByVal pmonths As Decimal, ByVal pdays As Decimal)
    ' The three parts are set one by one, and UpdateDisplay then refreshes what the pad shows.
    numPad.Years = pyears
    numPad.Months = pmonths
    numPad.Days = pdays
    numPad.UpdateDisplay()
  End Sub

  Public Overrides Property BackColor() As Color
    Get
      Return MyBase.BackColor
    End Get
    Set(ByVal Value As Color)
      ' The colour is pushed to every child, and each child is checked for Nothing because
      ' BackColor can be set during InitializeComponent before the children exist.
      MyBase.BackColor = Value
      If Not lkpType Is Nothing Then
        lkpCode.BackColor = Value
      End If
      If Not lkpConditions Is Nothing Then
        lkpConditions.BackColor = Value
      End If
      If Not lkpType Is Nothing Then
        lkpType.BackColor = Value
      End If
      If Not numPad Is Nothing Then
        numPad.BackColor = Value
      End If
    End Set
  End Property

#End Region

End Class
