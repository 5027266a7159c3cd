' A date entry control that pairs a text box with a drop-down picker and leaves the storage of
' Value to subclasses. Typing sets the shared _bChanged flag. ValidateDate, run on Enter or
' Validating, parses the text, clamps it to MinDate and MaxDate, and raises the cancellable
' BeforeValueChanged before assigning Value and reformatting the text. A picker selection goes
' through the same event. The C1Editor methods let a C1FlexGrid use it as a cell editor, and when
' the parent is such a grid a message filter routes Tab presses to TabHit.
Imports FENRIZA.Shared
Imports C1.Win.C1FlexGrid
<System.ComponentModel.Description("FENRIZA Date Entry Box")> _
<System.Drawing.ToolboxBitmap(GetType(FENRIZADateBox), "FENRIZADate.bmp")> _
Partial Public MustInherit Class FENRIZADateBox
    Inherits UserControl
    Implements INeedsTabHint
    Public Event ValueChanged As EventHandler

    ''' <summary>
    ''' Carries the current and proposed dates to BeforeValueChanged handlers; a handler sets Cancel
    ''' to reject the change or overwrites NewDate to substitute another date, and the raiser reads
    ''' both after the event returns.
    ''' </summary>
    Public Class PreDateValueChangedEventArgs
        Protected _Cancel As Boolean = False
        Protected _OriginalDate As Date = Nothing
        Protected _NewDate As Date = Nothing
        Public Sub New(ByVal pOriginalValue As Date, ByVal pNewValue As Date)
            MyBase.New()
            _OriginalDate = pOriginalValue
            _NewDate = pNewValue
        End Sub
        ''' <summary>
        ''' The private parameterless constructor stops callers from building the arguments without
        ''' the two dates.
        ''' </summary>
        Private Sub New()

        End Sub
        Public Property Cancel() As Boolean
            Get
                Return _Cancel
            End Get
            Set(ByVal Value As Boolean)
                _Cancel = Value
            End Set
        End Property
        Public ReadOnly Property OriginalDate() As Date
            Get
                Return _OriginalDate
            End Get
        End Property
        Public Property NewDate() As Date
            Get
                Return _NewDate
            End Get
            Set(ByVal Value As Date)
                _NewDate = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Raised before Value is assigned from the picker or from typed text; the raising code honours
    ''' Cancel and uses NewDate afterwards.
    ''' </summary>
    Public Shadows Event BeforeValueChanged(ByVal sender As Object, ByVal e As PreDateValueChangedEventArgs)
    Public Shadows Event Tabhithit(ByVal sender As Object, ByVal e As EventArgs)

    Public MustOverride Property Value() As Date

    ''' <summary>
    ''' The date restored on Escape; Nothing here is DateTime.MinValue, which Escape treats as
    ''' nothing to restore.
    ''' </summary>
    Protected _DateValue As Date = Nothing
    Protected _OriginalBackColor As Color = System.Drawing.SystemColors.Window
    Protected _Readonly As Boolean = False
    Protected _dropped As Boolean = False
    Protected _LookupKeyCode As Keys = Keys.F9
    ''' <summary>
    ''' Starts True so the first ValidateDate or C1EditorGetValue parses the text even if the user
    ''' never edited it.
    ''' </summary>
    Protected _bChanged As Boolean = True
    ''' <summary>
    ''' When True, the picker's ValueChanged handler ignores changes, so code can set the picker
    ''' without feeding the value back into Value.
    ''' </summary>
    Protected _bSuppressDTPValueChange As Boolean = False
    ''' <summary>
    ''' These bounds are the clamp limits in ValidateDate; MinDate at DateTime.MinValue applies no
    ''' lower limit.
    ''' </summary>
    Protected _MaxDate As DateTime = New DateTime(9997, 12, 31, 23, 59, 59, 999)
    Protected _MinDate As DateTime = DateTime.MinValue
    Private _IsInFrmScanBatch As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Sizes the text box to leave a 16-pixel strip at the right edge of the control uncovered.
    ''' </summary>
    Public Sub EnsureDatePickerVisible()
        If txtDate IsNot Nothing Then
            txtDate.Width = Me.Width - 16
        End If
    End Sub
    Protected Overloads ReadOnly Property ChildDateBox() As NullableDateTimePicker
        Get
            Return dtpDate
        End Get
    End Property
    Protected Overloads ReadOnly Property ChildTextBox() As FENRIZATextBox
        Get
            Return txtDate
        End Get
    End Property
    Public Property IsInFrmScanBatch As Boolean
        Get
            Return _IsInFrmScanBatch
        End Get
        Set(ByVal value As Boolean)
            _IsInFrmScanBatch = value
        End Set
    End Property
    Public ReadOnly Property TextValue() As String
        Get
            If txtDate Is Nothing Then Return ""
            Return txtDate.Text
        End Get
    End Property
    Public Overrides Property BackColor() As System.Drawing.Color
        Get
            Return MyBase.BackColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            If txtDate IsNot Nothing Then
                txtDate.BackColor = Value
            End If
            MyBase.BackColor = Value
        End Set
    End Property
    Public ReadOnly Property TextBox() As System.Windows.Forms.TextBox
        Get
            Return txtDate
        End Get
    End Property
    ''' <summary>
    ''' The setter does nothing, and does not store the flag, when the value is unchanged or either
    ''' child control is missing.
    ''' </summary>
    <System.ComponentModel.Description("Turn Read Only for this control on/off")> _
   <System.ComponentModel.Category("FENRIZA Date")> _
   <System.ComponentModel.DefaultValue(False)> _
   Public Overridable Property [ReadOnly]() As Boolean
        Get
            Return _Readonly
        End Get
        Set(ByVal Value As Boolean)
            If _Readonly = Value Then Exit Property
            If txtDate Is Nothing Then Exit Property
            If dtpDate Is Nothing Then Exit Property
            _Readonly = Value
            If Value = True Then
                ' Only a colour other than Control is saved, so switching read-only on twice in a
                ' row cannot replace the saved colour with grey; switching it off restores that
                ' saved colour.
                If txtDate.BackColor <> SystemColors.Control Then
                    _OriginalBackColor = txtDate.BackColor
                End If
                txtDate.BackColor = SystemColors.Control
                txtDate.FocusBackColor = SystemColors.Control
            Else
                txtDate.BackColor = _OriginalBackColor
                txtDate.FocusBackColor = _OriginalBackColor
            End If
            txtDate.ReadOnly = Value
            dtpDate.Enabled = Not Value
        End Set
    End Property

    <System.ComponentModel.Description("Date Value")> _
    <System.ComponentModel.Category("FENRIZA Date")> _
    <System.ComponentModel.DefaultValue("MM/dd/yyyy")> _
    Public Overridable Property FormatString() As String
        Get
            If txtDate Is Nothing Then Return ""
            Return txtDate.SetFormatString
        End Get
        Set(ByVal Value As String)
            If txtDate Is Nothing Then Exit Property
            txtDate.SetFormatString = Value
        End Set
    End Property

    <System.ComponentModel.Description("Gets or sets the Maximum selectable Date")> _
    <System.ComponentModel.Category("FENRIZA Date")> _
    Public Property MaxDate() As Date
        Get
            Return _MaxDate
        End Get
        Set(ByVal Value As Date)
            ' The bound is always kept for clamping typed dates, but it reaches the picker only
            ' when it is on or after 1/1/1753; the default MinDate of DateTime.MinValue therefore
            ' stays only in _MinDate.
            _MaxDate = Value
            If dtpDate Is Nothing Then Exit Property
            If Value >= #1/1/1753 12:00:00 AM# Then
                dtpDate.MaxDate = Value
            End If
        End Set
    End Property
    <System.ComponentModel.Description("Gets or sets the Maximum selectable Date")> _
    <System.ComponentModel.Category("FENRIZA Date")> _
    Public Property MinDate() As Date
        Get
            Return _MinDate
        End Get
        Set(ByVal Value As Date)
            _MinDate = Value
            If Me.dtpDate Is Nothing Then Exit Property
            If Value >= #1/1/1753 12:00:00 AM# AndAlso Value <= DateTime.MaxValue Then
                dtpDate.MinDate = Value
            End If
        End Set
    End Property


    <System.ComponentModel.Category("FENRIZA Date")> _
    <System.ComponentModel.Description("Lookup Key code to fire off popup calendar")> _
    <System.ComponentModel.DefaultValue(Keys.F9)> _
    Public Property LookupKeyCode() As Keys
        Get
            Return _LookupKeyCode
        End Get
        Set(ByVal Value As Keys)
            _LookupKeyCode = Value
        End Set
    End Property
    <System.ComponentModel.Description("Set the Character mask for edit only, display is Format String")> _
    <System.ComponentModel.Category("FENRIZA Date")> _
    <System.ComponentModel.DefaultValue("##S##S####")> _
    Public Overridable Property EditMask() As String
        Get
            If txtDate Is Nothing Then Return ""
            Return txtDate.Mask
        End Get
        Set(ByVal Value As String)
            If txtDate Is Nothing Then Exit Property
            txtDate.Mask = Value
        End Set
    End Property
    Private Sub dtpDate_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate.CloseUp
        If txtDate Is Nothing Then Exit Sub
        txtDate.Focus()
        'this makes the textbox active 'so if they use the keyboard to select the HOT key combo the txt follows so if they select today the textbox Date value is the current date

    End Sub
    ''' <summary>
    ''' A cancelled change leaves both Value and any error text in place; otherwise the handler's
    ''' NewDate is assigned and the error is cleared.
    ''' </summary>
    Private Sub dtpDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate.ValueChanged
        If _bSuppressDTPValueChange = True Then Exit Sub
        If Me.dtpDate Is Nothing Then Exit Sub
        If Me.dtpDate.Value Is Nothing Then Exit Sub
        Dim oEventArgs As New PreDateValueChangedEventArgs(Me.Value, FENRIZALib.Conversion.CDateFromObj(dtpDate.Value))
        RaiseEvent BeforeValueChanged(Me, oEventArgs)
        If Not oEventArgs.Cancel Then
            Me.Value = FENRIZALib.Conversion.CDateFromObj(oEventArgs.NewDate)
            Me.txtDate.ErrorTxt = "" 'clear any errors
        End If

    End Sub
    Private Sub txtDate_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtDate.KeyDown
        ' Setting _bChanged forces a re-parse even when the text was not edited, and the key is
        ' then raised on this control so its host sees it.
        If e.KeyData = Keys.Enter OrElse e.KeyData = Keys.Return Then
            _bChanged = True
            ValidateDate()
            Me.OnKeyDown(e)
        ElseIf e.KeyData = Keys.Escape Then
            Try
                If _DateValue <> Nothing Then
                    dtpDate.Value = _DateValue
                    Me.txtDate.Text = _DateValue.ToString("MM/dd/yyyy")
                    Me.Value = _DateValue
                End If
                Me.OnKeyDown(e)
            Catch ex As Exception
            End Try
        End If
    End Sub
    Private Sub txtDate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDate.TextChanged
        _bChanged = True
    End Sub
    Private Sub txtDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDate.Validating
        ValidateDate()
    End Sub
    ''' <summary>
    ''' Skipped when nothing changed since the last parse. Invalid text keeps its wording and shows
    ''' an error, and Nothing (DateTime.MinValue) is offered as the new date, so unless a handler
    ''' cancels, Value is cleared.
    ''' </summary>
    Private Sub ValidateDate()
        If _bChanged = False Then Exit Sub
        Dim bInvalid As Boolean = False
        Dim newDate As DateTime = FENRIZALib.Shared.ParseDateString(txtDate.Text, bInvalid)
        If bInvalid = True Then
            txtDate.ErrorTxt = "Invalid Date Entered (" & txtDate.Text & ")"
            Dim oCancel As New PreDateValueChangedEventArgs(Me.Value, Nothing)
            RaiseEvent BeforeValueChanged(Me, oCancel)
            If Not oCancel.Cancel Then
                Me.Value = oCancel.NewDate
            End If
            _bChanged = False
            Exit Sub
        Else
            txtDate.ErrorTxt = ""
        End If

        ' A parsed date equal to Value raises no event and leaves the text as typed.
        If Me.Value = newDate Then
            _bChanged = False
            Exit Sub
        End If
        ' For example, with MinDate set to 1/1/2000, a typed 3/5/1999 becomes 1/1/2000.
        ' DateTime.MinValue is exempt from the lower clamp, so an empty date can pass.
        If newDate < _MinDate AndAlso newDate <> DateTime.MinValue Then
            newDate = _MinDate
        ElseIf newDate > _MaxDate Then
            newDate = _MaxDate
        End If
        Dim oEventArgs As New PreDateValueChangedEventArgs(Me.Value, newDate)
        RaiseEvent BeforeValueChanged(Me, oEventArgs)
        If Not oEventArgs.Cancel Then
            Me.Value = oEventArgs.NewDate
        End If
        ' The text is rewritten from Value even when the change was cancelled, so a rejected entry
        ' reverts to the current date; DateTime.MinValue shows as blank.
        If Me.Value <> DateTime.MinValue Then
            txtDate.Text = Me.Value.ToString("MM/dd/yyyy")
        Else
            txtDate.Text = ""
        End If
        _bChanged = False
    End Sub

    Private Sub FENRIZADateBox_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

    End Sub

    ''' <summary>
    ''' Called with the grid cell's value; Nothing leaves Value untouched.
    ''' </summary>
    Public Sub C1EditorInitialize(ByVal pvalue As Object, ByVal attributes As System.Collections.IDictionary)
        If pvalue IsNot Nothing Then
            Me.Value = FENRIZALib.Conversion.CDateFromObj(pvalue)
        End If
        _dropped = False
    End Sub
    ''' <summary>
    ''' Unlike ValidateDate, this path does not clamp or raise BeforeValueChanged; it raises
    ''' ValueChanged directly when the parsed date differs, and invalid text only sets the error and
    ''' returns the unchanged Value.
    ''' </summary>
    Public Function C1EditorGetValue() As Object
        If _bChanged Then
            Dim bInvalid As Boolean = False
            Dim newDate As Date = FENRIZALib.Shared.ParseDateString(txtDate.Text, bInvalid)
            If bInvalid = True Then
                txtDate.ErrorTxt = "Invalid Date Entered (" & txtDate.Text & ")"
            Else
                txtDate.ErrorTxt = ""
                If Me.Value <> newDate Then
                    Me.Value = newDate
                    RaiseEvent ValueChanged(Me, EventArgs.Empty)
                End If
            End If
            _bChanged = False
        End If
        Return Me.Value

    End Function

    Public Function C1EditorGetStyle() As System.Drawing.Design.UITypeEditorEditStyle

    End Function
    Dim _messageFilter As TabMessageFilter = Nothing
    Protected Overrides Sub InitLayout()
        ' The parent's type name is compared case-insensitively with "c1flexgrid", so only that
        ' exact class name installs the Tab filter.
        If IsNothing(Me.Parent) = False AndAlso Me.Parent.GetType.Name.ToLower = "c1flexgrid" Then

            _messageFilter = New TabMessageFilter(Me)
            Application.AddMessageFilter(_messageFilter)

        End If
        MyBase.InitLayout()
    End Sub
    Protected Sub TabHit()

        ' Acts only when the control is hosted in the grid and it or one of its children has
        ' focus; Tabhithit is raised even when IsInFrmScanBatch suppresses the forwarded Tab key.
        If IsNothing(Me.Parent) = False AndAlso (Me.Focused Or txtDate.Focused Or dtpDate.Focused) AndAlso Me.Parent.GetType.Name.ToLower = "c1flexgrid" Then
            If Not Me.IsInFrmScanBatch Then
                SendKeys.Send("{TAB}")
            End If
            RaiseEvent Tabhithit(Me, EventArgs.Empty)
        End If


    End Sub
    Private Sub INeedsTabHint_TabHit() Implements INeedsTabHint.TabHit
        TabHit()
    End Sub

    Protected Shadows Sub SetDateTextBox(ByVal value As String)
        If txtDate IsNot Nothing Then
            txtDate.Text = value
        End If
    End Sub

    ''' <summary>
    ''' These protected helpers let subclasses raise the events, since Visual Basic allows only the
    ''' declaring class to use RaiseEvent on them.
    ''' </summary>
    Protected Sub RaiseEventValueChanged(ByVal e As System.EventArgs)
        RaiseEvent ValueChanged(Me, e)
    End Sub

    Protected Sub RaiseEventBeforeValueChanged(ByVal e As PreDateValueChangedEventArgs)
        RaiseEvent BeforeValueChanged(Me, e)
    End Sub

    Protected Sub RaiseEventTabhithit(ByVal e As System.EventArgs)
        RaiseEvent Tabhithit(Me, e)
    End Sub


End Class
