' A touch button that shows a lookup value as upper-case text and toggles between a selected and
' an unselected look. Assigning Lookup or DisplayMemberMode writes the lookup's code, summary or
' description into Text. One flag holds the selection state, and Selected, Selected_Silent and
' SelectMe all write it. Each of those calls UpdateMe to repaint the colours and font. Only
' Selected raises ItemSelected or ItemDeselected, so the other two change state without notifying
' listeners.
Imports System.ComponentModel
Imports FENRIZA.Court
Namespace Touch
  Public Class LookupButton

    Public Enum eICPSelectType
      [Single]
      Multiple
      ' How the in-court screens pick the button's lookup; kept with the button, not acted on here.
      ICPCombo
      Name
      Comma
      Group
      Begin
      CaseEventType
      Combo
      Filtered
      None
    End Enum
    Public Enum eDisplayMemberMode
      [Code]
      [Description]
      CodeDescription
      ' Text shows the description, ID and UserDefinedCode the code; DontShow sets no text.
      Text = Description
      ID = Code
      UserDefinedCode = Code
      DontShow
    End Enum

    Public Event ItemSelected(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event ItemDeselected(ByVal sender As Object, ByVal e As System.EventArgs)


    ''' <summary>
    ''' Runs the parameterless constructor first so the size, cursor and unselected colours are in
    ''' place. The Lookup setter then fills Text using the default Description mode.
    ''' </summary>
    Sub New(ByVal lkp As Business.cLookup)
      Me.New()

      Me.Lookup = lkp

    End Sub
    Sub New()
      MyBase.New()

      'This call is required by the Component Designer.
      InitializeComponent()

      'Add any initialization after the InitializeComponent() call
      Me.AutoEllipsis = True
      Me.Size = New Drawing.Size(128, 55)
      Me.Cursor = Windows.Forms.Cursors.Hand
      ' _selected is still False and ICP is still False here, so the button starts in the
      ' unselected colours with its font weight left unchanged.
      Me.UpdateMe()

    End Sub

    Private _ICP As Boolean = False
    <Browsable(True), Category("ICP"), Description("Boolean denoting whether or not this button is used in ICP")> _
    Public Property ICP() As Boolean
      Get
        Return _ICP
      End Get
      Set(ByVal value As Boolean)
        _ICP = value
      End Set
    End Property

    Public Property ComboItem As Business.cComboItem = Nothing

    ''' <summary>
    ''' Only forwards to the base Size. The constructor's default of 128 by 55 passes through here.
    ''' </summary>
    Public Shadows Property Size() As System.Drawing.Size
      Get
        Return MyBase.Size
      End Get
      Set(ByVal Value As Drawing.Size)
        MyBase.Size = Value
      End Set
    End Property

    Private _displayMode As eDisplayMemberMode = eDisplayMemberMode.Description
    Private _selectedColor As System.Drawing.Color = Drawing.Color.DarkOrange

    <DefaultValue(GetType(Drawing.Color), "DarkOrange"), Category("Appearance"), _
     Description("The selected color of the control.")> _
    Public Property SelectedColor() As System.Drawing.Color
      Get
        Return _selectedColor
      End Get
      Set(ByVal Value As System.Drawing.Color)
        _selectedColor = Value
      End Set
    End Property

    Private _selected As Boolean
    <System.ComponentModel.DefaultValue(GetType(Boolean), "False"), _
     System.ComponentModel.Category("Appearance"), _
    System.ComponentModel.Description("Is the button selected")> _
    Public Property Selected() As Boolean
      Get
        Return _selected
      End Get
      Set(ByVal Value As Boolean)
        ' The event fires on every assignment, even when the value is unchanged. Setting True
        ' twice raises ItemSelected twice.
        _selected = Value
        If _selected = True Then
          RaiseEvent ItemSelected(Me, System.EventArgs.Empty)
        Else
          RaiseEvent ItemDeselected(Me, System.EventArgs.Empty)
        End If
        UpdateMe()
      End Set
    End Property

    ''' <summary>
    ''' Same state change and repaint as Selected, but no ItemSelected or ItemDeselected event is
    ''' raised.
    ''' </summary>
    Public Property Selected_Silent() As Boolean
      Get
        Return _selected
      End Get
      Set(ByVal Value As Boolean)
        _selected = Value
        UpdateMe()
      End Set
    End Property


    Private _lookup As Business.cLookup = Nothing
    Private _icpComboCollectionName As String = String.Empty
    <Browsable(True), Category("ICP"), Description("Gets/Sets the combo collection name in ICP")> _
    Public Property ICPComboCollectionName() As String
      Get
        Return _icpComboCollectionName
      End Get
      Set(ByVal Value As String)
        _icpComboCollectionName = Value
      End Set
    End Property

    Private _icpSelectType As eICPSelectType = eICPSelectType.Single
    <Browsable(True), Category("ICP"), Description("Gets/Sets the selection for the combo collection in ICP")> _
    Public Property ICPSelectType() As eICPSelectType
      Get
        Return _icpSelectType
      End Get
      Set(ByVal Value As eICPSelectType)
        _icpSelectType = Value
      End Set
    End Property

    Private _icpSelectionTitle As String = String.Empty
    <Browsable(True), Category("ICP"), Description("Gets/Sets the combo collection title to display in ICP")> _
    Public Property ICPSelectionTitle() As String
      Get
        Return _icpSelectionTitle
      End Get
      Set(ByVal Value As String)
        _icpSelectionTitle = Value
      End Set
    End Property

    <Browsable(False), Category("Lookup Settings"), _
   Description("Sets the Text Value of the button. Code (ABC), Description (MyValue), CodeDescription (ABC - MyValue)")> _
    Public Property Lookup() As Business.cLookup
      Get
        Return _lookup
      End Get
      Set(ByVal Value As Business.cLookup)
        _lookup = Value
        SetupDisplay()
      End Set
    End Property

    <Browsable(True), Category("Lookup Settings"), _
    Description("Sets the Text Value of the button. Code (ABC), Description (MyValue), CodeDescription (ABC - MyValue)")> _
    Public Property DisplayMemberMode() As eDisplayMemberMode
      Get
        Return _displayMode
      End Get
      Set(ByVal Value As eDisplayMemberMode)
        _displayMode = Value

        ' In design mode, or before a Lookup is set, only the mode is stored. Text is filled
        ' later, when assigning Lookup calls SetupDisplay with this stored mode.
        If (Me.DesignMode = False AndAlso Me.Lookup IsNot Nothing) Then
          ' Mode values that match none of the three cases leave Text as it was.
          Select Case Value
            Case eDisplayMemberMode.Code
              Me.Text = Lookup.Code.ToUpper
            Case eDisplayMemberMode.CodeDescription
              Me.Text = Lookup.Summary.ToUpper
            Case eDisplayMemberMode.Description
              Me.Text = Lookup.Description.ToUpper
          End Select
          Me.Refresh()
        End If
      End Set
    End Property

    ''' <summary>
    ''' Despite its name this toggles the state. On an unselected button it selects it and raises
    ''' ItemSelected.
    ''' </summary>
    Public Sub UnClickButton()
      Selected = Not Selected
      Me.Refresh()
    End Sub

    ''' <summary>
    ''' Forces the selected look without toggling and without raising ItemSelected.
    ''' </summary>
    Public Sub SelectMe()
      _selected = True
      UpdateMe()
    End Sub

    Private Sub LookupButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
      ' Going through the Selected property, not the field, is what makes a user click raise the
      ' selection events.
      Selected = Not Selected
    End Sub

    ''' <summary>
    ''' Unlike the DisplayMemberMode setter, this has no DesignMode check, so a Lookup assigned in
    ''' the designer still sets Text.
    ''' </summary>
    Private Sub SetupDisplay()
      If Lookup IsNot Nothing Then
        Select Case DisplayMemberMode
          Case eDisplayMemberMode.Code
            Me.Text = Lookup.Code.ToUpper
          Case eDisplayMemberMode.CodeDescription
            Me.Text = Lookup.Summary.ToUpper
          Case eDisplayMemberMode.Description
            Me.Text = Lookup.Description.ToUpper
        End Select
      End If
    End Sub

    Private Sub UpdateMe()
      ' When selected, the font is made regular and SelectedColor fills both the background and
      ' the inner border. When unselected, the button gets the fixed blue background (55, 121,
      ' 205) and a DarkSlateGray border.
      If Selected Then
        If Me.Font.Bold Then
          ' A new Font replaces the current one, keeping its family and size and changing only the
          ' style.
          Dim f As New Drawing.Font(Me.Font.FontFamily, Me.Font.Size, Drawing.FontStyle.Regular)
          Me.Font = f
        End If
        Me.BackColor = Me.SelectedColor
        Me.ForeColor = Drawing.Color.Black
        Me.GlowColor = Drawing.Color.White
        Me.InnerBorderColor = Me.SelectedColor
      Else
        Me.BackColor = Drawing.Color.FromArgb(55, 121, 205)
        ' Bold is applied only to ICP buttons. A non-ICP button keeps whatever weight it had, so
        ' after being selected once it stays regular. An ICP button becomes bold on its first
        ' unselected repaint after ICP is set, because the constructor ran before ICP could be
        ' True.
        If ICP = True Then
          If Me.Font.Bold = False Then
            Dim f As New Drawing.Font(Me.Font.FontFamily, Me.Font.Size, Drawing.FontStyle.Bold)
            Me.Font = f
          End If
        End If
        Me.ForeColor = Drawing.Color.Black
        Me.GlowColor = Drawing.Color.White
        Me.InnerBorderColor = Drawing.Color.DarkSlateGray
      End If
      Me.Refresh()
    End Sub


  End Class

End Namespace
