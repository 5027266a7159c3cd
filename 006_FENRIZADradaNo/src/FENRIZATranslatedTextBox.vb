' Shows a stored code value as display text taken from a lookup collection, and turns typed
' display text back into a code value. The collection is chosen by the FENRIZADisplayClass string
' and then cached in _DisplayClassObject: "g." reads a field of the parent page's global class,
' "tbl" asks the subclass, and any other value is walked as a dotted property path on the parent
' page. On Validating, typed text is matched to a value, and ValidateTranslation handlers may veto
' it. Setting Value then rebuilds the text through DoConversion and raises ValueChanged. A
' PictureBox lookup button sits beside the box on the same parent, errors show through an
' ErrorProvider cleared by a timer, and design time (Site set) skips all lookups.
Imports System.Windows.Forms
Imports System.ComponentModel

Partial Public MustInherit Class FENRIZATranslatedTextBox
    Inherits System.Windows.Forms.TextBox

    Implements IPTGDisplayFieldSupport


    ''' <summary>
    ''' Gap in pixels between the textbox's right edge and the lookup button; the same offset is
    ''' used when the button is created, resized or reparented.
    ''' </summary>
    Protected Const BUTTON_PADDING As Integer = 3
    ''' <summary>
    ''' Separator in autocomplete entries; GetAutoCompleteValue takes the part after it, so "A |*|
    ''' Apple" is looked up as "Apple".
    ''' </summary>
    Protected Const AUTOCOMPLETESEARCH_PIPE As String = " |*| "
    ''' <summary>
    ''' Raised by the Value setter only when the string form of the value actually changes, and
    ''' suppressed while AccessibleDescription is "inbinding".
    ''' </summary>
    Public Event ValueChanged As EventHandler
    <Description("Fired when validation occurs, before the value is set so you may do custom validation on the item")> _
    Public Event ValidateTranslation(ByVal sender As Object, ByVal e As ValidateTranslationEventArgs)
    ''' <summary>
    ''' Also raised on demand by FireValueChangedByControlEvent.
    ''' </summary>
    Public Event ValueChangedByThisControl As EventHandler 'will be raised ONLY as the result of user action in this control (enter, leave, type)

    ''' <summary>
    ''' Disposed and replaced on every ErrorText assignment; it stays Nothing while no error is
    ''' shown.
    ''' </summary>
    Protected ErrorProvider1 As ErrorProvider = Nothing
    ''' <summary>
    ''' The value kept in string form; the Value setter normalises every assignment through
    ''' GetString, so Nothing becomes "".
    ''' </summary>
    Protected _Value As String = ""

    ''' <summary>
    ''' The prefix of this string chooses how GetFENRIZADisplayClassObject finds the collection
    ''' ("g.", "tbl", or a dotted property path).
    ''' </summary>
    Public MustOverride Property FENRIZADisplayClass() As String Implements IPTGDisplayFieldSupport.FENRIZADisplayClass

    ''' <summary>
    ''' Field name matched against Value to find the current item, and read back to produce a value
    ''' from typed text.
    ''' </summary>
    Public MustOverride Property FENRIZAValueMember() As String Implements IPTGDisplayFieldSupport.FENRIZALookupValueField

    ''' <summary>
    ''' Field whose content becomes the textbox text, and which typed text is matched against during
    ''' validation.
    ''' </summary>
    Public MustOverride Property FENRIZADisplayMember() As String

    ' <summary>
    ' Mean to be over ridden for the parent class to provide the Global Class
    ' Object holding the needed display values for the field
    ' </summary>
    Public MustOverride Function GetFENRIZADisplayClassObjectFromTable() As FENRIZA.SharedRemoting.IPTGBaseClassCollection

    ''' <summary>
    ''' Called by RedoAutoComplete to fill AutoCompleteCustomSource whenever AutoCompleteMode is not
    ''' None.
    ''' </summary>
    Public MustOverride Function GetAutocompleteData() As System.Windows.Forms.AutoCompleteStringCollection

    ''' <summary>
    ''' Applied by the ReadOnly setter when the box becomes read-only.
    ''' </summary>
    Protected _ReadOnlyBackColor As System.Drawing.Color = System.Drawing.SystemColors.Control

    <Description("Background color when this is Read Only"), Category("FENRIZA TransText")> _
    Public Property ReadOnlyBackColor() As System.Drawing.Color
        Get
            Return _ReadOnlyBackColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            _ReadOnlyBackColor = Value
        End Set
    End Property


    ''' <summary>
    ''' Created on the first non-empty ErrorText; its Tick clears the error mark.
    ''' </summary>
    Protected WithEvents RemoveErrorTimer As System.Windows.Forms.Timer

    ''' <summary>
    ''' 10000 ms, so an error mark disappears after ten seconds unless ErrorText is set again, which
    ''' restarts the timer.
    ''' </summary>
    Protected Const _ErrorMarkTimeoutMS As Integer = 10000

    ''' <summary>
    ''' While False, entering the box rebuilds autocomplete; the key-by-key list check in OnKeyPress
    ''' runs only while it is True.
    ''' </summary>
    Protected _AutocompletePopulated As Boolean = False

    ''' <summary>
    ''' Lives in the parent's Controls collection, not inside the textbox, so it has to be moved and
    ''' removed by hand when the parent changes; its Click goes to HandleLookupClick.
    ''' </summary>
    Protected WithEvents _AttachedLookupButton As PictureBox = Nothing

    Protected _TabAfterLookup As Boolean = True
    Protected _FENRIZAShowLookupButton As Boolean = True

    ''' <summary>
    ''' Searched by StartsWithOk for prefix matches when keystrokes are checked against the list.
    ''' </summary>
    Protected _AutoCompleteData As System.Windows.Forms.AutoCompleteStringCollection = Nothing


    ''' <summary>
    ''' Text captured on Enter when no rejected entry is waiting to be restored.
    ''' </summary>
    Protected _CurrentText As String

    ''' <summary>
    ''' Back colour saved when switching to read-only and restored when switching back.
    ''' </summary>
    Protected _OriginalBackColor As System.Drawing.Color = System.Drawing.SystemColors.Window

    ''' <summary>
    ''' Text from the last entry rejected in Validating, put back into the box on the next Enter;
    ''' the Value setter clears it and Escape sets it to the converted text.
    ''' </summary>
    Protected _LastEntered As String = ""
    Protected _bBeepOnError As Boolean = True
    Protected _bShowMessageBoxOnError As Boolean = True
    Protected _ErrorText As String = ""
    Protected _DescriptionField As String = ""
    ''' <summary>
    ''' Together with _AllowNull, picks which Validating branch handles text that matches no item.
    ''' </summary>
    Protected _EnforceList As Boolean = True
    Protected _AllowNull As Boolean = True
    ''' <summary>
    ''' Returned by DoConversion when no item matches Value, so an unmatched value shows this text
    ''' (default "").
    ''' </summary>
    Protected _InvalidItemText As String = ""
    ''' <summary>
    ''' Filter passed to GetItemByFieldValue when turning Value into display text; reverse lookups
    ''' from typed text do not use it.
    ''' </summary>
    Protected _ListFilter As New FENRIZA.SharedRemoting.FENRIZAFilterValue()

    Private _FENRIZADisplayMember As String
    Private _FENRIZADisplayClass As String
    Private _FENRIZAValueMember As String
    ''' <summary>
    ''' Page whose ParentKeyDown this control is subscribed to, kept so RedoAutoComplete can
    ''' unsubscribe from it after reparenting.
    ''' </summary>
    Private _SubscribedParentPage As FENRIZABaseSingleUC = Nothing


    <Description("Turns of/on the lookup button generated to the right of the textbox!"), DefaultValue(True), Category("FENRIZA TransText")> _
    Public Property FENRIZAShowLookupButton() As Boolean
        Get
            Return _FENRIZAShowLookupButton
        End Get
        Set(ByVal value As Boolean)
            _FENRIZAShowLookupButton = value
            ' An existing button is only shown or hidden. At run time a missing button is created,
            ' but InitLookupButton does nothing until the box has a Parent.
            If _AttachedLookupButton IsNot Nothing Then
                _AttachedLookupButton.Visible = value
            ElseIf Me.Site Is Nothing Then
                If value AndAlso HasLookupAbility() Then
                    InitLookupButton()
                End If
            End If
        End Set
    End Property


    ''' <summary>
    ''' Detaches the Escape handler from the current parent page, drops the cached collection and
    ''' disposes the lookup button, which sits outside this control in the parent's Controls.
    ''' </summary>
    Private Sub FENRIZATranslatedTextBox_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        If Me.ParentUCSingleItem IsNot Nothing Then
            RemoveHandler Me.ParentUCSingleItem.ParentKeyDown, AddressOf HandleParentKeyDown
        End If
        _DisplayClassObject = Nothing
        If _AttachedLookupButton IsNot Nothing Then
            If Not _AttachedLookupButton.IsDisposed Then
                _AttachedLookupButton.Dispose()
                _AttachedLookupButton = Nothing
            End If
        End If
        _AutoCompleteData = Nothing
    End Sub


    ''' <summary>
    ''' Shadows rather than overrides, so the button follows Enabled only when the property is set
    ''' through this type.
    ''' </summary>
    <DefaultValue(True)>
    Public Shadows Property Enabled As Boolean
        Get
            Return MyBase.Enabled
        End Get
        Set(ByVal value As Boolean)
            MyBase.Enabled = value
            If _AttachedLookupButton IsNot Nothing Then
                _AttachedLookupButton.Enabled = value
            End If
        End Set
    End Property


    <Description("Turns on/off the autotab after a successful lookup"), DefaultValue(True), Category("FENRIZA TransText")> _
    Public Property FENRIZATabAfterLookup() As Boolean
        Get
            Return _TabAfterLookup
        End Get
        Set(ByVal value As Boolean)
            _TabAfterLookup = value
        End Set
    End Property


    ''' <summary>
    ''' The button stays visible only while both the textbox is visible and FENRIZAShowLookupButton
    ''' is on; hiding the box always hides the button.
    ''' </summary>
    <DefaultValue(True)>
    Public Shadows Property Visible As Boolean
        Get
            Return MyBase.Visible
        End Get
        Set(ByVal value As Boolean)
            MyBase.Visible = value
            If _AttachedLookupButton IsNot Nothing AndAlso HasLookupAbility() Then
                _AttachedLookupButton.Visible = value AndAlso FENRIZAShowLookupButton
            End If
        End Set
    End Property


    ''' <summary>
    ''' At design time the getter returns Nothing and sets are ignored. At run time the getter
    ''' resolves and caches lazily, and the setter replaces the cache and rebuilds autocomplete.
    ''' </summary>
    <Description("Set the Display Object Manually, if needed, or get the current Object"), Browsable(False), Category("FENRIZA Translated Textbox")> _
    Public Property DisplayClassObject() As FENRIZA.SharedRemoting.IPTGBaseClassCollection
        Get
            If Me.Site Is Nothing Then
                If _DisplayClassObject Is Nothing Then
                    _DisplayClassObject = GetFENRIZADisplayClassObject()
                End If
                Return _DisplayClassObject
            Else
                Return Nothing
            End If
        End Get
        Set(ByVal value As FENRIZA.SharedRemoting.IPTGBaseClassCollection)
            If Me.Site Is Nothing Then
                _DisplayClassObject = value
                RedoAutoComplete()
            End If
        End Set
    End Property


    <Description("If true, will force all characters entered to be upper case."), Category("FENRIZA TransText"), DefaultValue(False)> _
    Public Property FENRIZAForceUpperCase() As Boolean
        Get
            Return _ForceUpper
        End Get
        Set(ByVal value As Boolean)
            _ForceUpper = value
        End Set
    End Property


    <Description("Sets the field used for a discription display (Optional) appears CODE - Description if used"), Category("FENRIZA TransText"), DefaultValue("")> _
    Public Property FENRIZADescriptionField() As String
        Get
            Return _DescriptionField
        End Get
        Set(ByVal value As String)
            _DescriptionField = value
        End Set
    End Property


    <Description("Text to display if invalid"), Category("FENRIZA TransText"), DefaultValue("")> _
    Protected Property InvalidItemText() As String
        Get
            Return _InvalidItemText
        End Get
        Set(ByVal value As String)
            _InvalidItemText = value
        End Set
    End Property


    <Description("Determine if a code MUST be from the list, or if it's just a suggestion"), Category("FENRIZA TransText"), DefaultValue(True)> _
    Public Property FENRIZAEnforceList() As Boolean
        Get
            Return _EnforceList
        End Get
        Set(ByVal value As Boolean)
            _EnforceList = value
        End Set
    End Property


    <Description("Determine if the user is allowed to blank out (Null out) a field"), Category("FENRIZA TransText"), DefaultValue(True)> _
    Public Property FENRIZAAllowNull() As Boolean
        Get
            Return _AllowNull
        End Get
        Set(ByVal value As Boolean)
            _AllowNull = value
        End Set
    End Property


    <Description("Filter Settings for the list, if applicable"), Category("FENRIZA TransText"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property FENRIZAFilter() As FENRIZA.SharedRemoting.FENRIZAFilterValue
        Get
            Return _ListFilter
        End Get
    End Property


    Public Property Value() As Object
        Get
            Return _Value
        End Get
        Set(ByVal newValue As Object)
            ' Comparison is on string forms, so assigning 5 when _Value is "5" changes nothing and
            ' raises no event.
            If FENRIZALib.StringUtils.GetString(newValue, "") <> _Value Then
                InitLookupButton()
                If FENRIZALib.StringUtils.GetString(newValue, "") = "" Then
                    ' GetBaseType still sees the old Value here, so the type comes from the
                    ' display field of the item selected before clearing.
                    Dim baseType As Type = GetBaseType()
                    If baseType IsNot Nothing Then
                        ' Turns the empty value into whatever FilterDBNull yields for that type
                        ' name, stored back as a string.
                        newValue = FENRIZALib.[Shared].FilterDBNull(baseType.Name, Nothing)
                        _Value = FENRIZALib.StringUtils.GetString(newValue, "")
                    Else
                        _Value = ""
                    End If
                Else
                    _Value = FENRIZALib.StringUtils.GetString(newValue, "")
                End If
                ' A new value discards any rejected entry, so the next Enter shows the converted
                ' text.
                _LastEntered = ""
                MyBase.Text = DoConversion(True)
                ' Lets binding code set Value without raising ValueChanged.
                If Me.AccessibleDescription <> "inbinding" Then
                    RaiseEvent ValueChanged(Me, EventArgs.Empty)
                End If
                ' The Refresh override runs DoConversion again before repainting.
                Refresh()
            End If
        End Set
    End Property


    <Description("Turns on/off showing of an error message box when an error occurs."), DefaultValue(True), Category("FENRIZA TransText")> _
    Public Property ShowMessageBoxOnError() As Boolean
        Get
            Return _bShowMessageBoxOnError
        End Get
        Set(ByVal value As Boolean)
            _bShowMessageBoxOnError = value
        End Set
    End Property


    <Description("Turns on/off Error Beeping for this control"), Category("FENRIZA TransText"), DefaultValue(True)> _
    Public Property BeepOnError() As Boolean
        Get
            Return _bBeepOnError
        End Get
        Set(ByVal value As Boolean)
            _bBeepOnError = value
        End Set
    End Property


    <Description("Set Text for error Exclamation Mark"), Browsable(False), Category("FENRIZA TransText"), DefaultValue("")> _
    Public Property ErrorText() As String
        Get
            Return _ErrorText
        End Get
        Set(ByVal value As String)
            ' Each assignment stops the timer and replaces the provider, so a new error gets a
            ' full ten seconds; assigning "" only clears the mark.
            If RemoveErrorTimer IsNot Nothing Then
                RemoveErrorTimer.Stop()
            End If
            _ErrorText = value
            If ErrorProvider1 IsNot Nothing Then
                ErrorProvider1.Dispose()
            End If
            ErrorProvider1 = Nothing
            If _ErrorText <> "" Then
                If BeepOnError Then
                    ' The ErrorProvider is created only for non-empty text.
                    Beep()
                End If
                ErrorProvider1 = New ErrorProvider()
                If RemoveErrorTimer Is Nothing Then
                    RemoveErrorTimer = New System.Windows.Forms.Timer()
                    RemoveErrorTimer.Interval = _ErrorMarkTimeoutMS
                End If
                ErrorProvider1.SetError(Me, _ErrorText)
                If _ErrorText <> "" Then
                    RemoveErrorTimer.Start()
                End If
            End If
        End Set
    End Property


    ''' <summary>
    ''' Finds the item whose value member equals Value under FENRIZAFilter and returns its display
    ''' field. With a description field set and non-empty display text, a display "NY" and
    ''' description "New York" give "NY - New York". With no item it returns InvalidItemText, and
    ''' with no collection it returns "{Loading...}".
    ''' </summary>
    Public Function DoConversion(Optional ByVal bShowDescription As Boolean = True) As String
        Dim classObject As FENRIZA.SharedRemoting.IPTGBaseClassCollection = GetFENRIZADisplayClassObject()
        If classObject IsNot Nothing Then
            Dim item As FENRIZA.SharedRemoting.FENRIZABaseClassItem = classObject.GetItemByFieldValue(FENRIZAValueMember, Value, FENRIZAFilter)
            If item Is Nothing Then
                Return InvalidItemText
            Else
                Dim displayText As String = FENRIZALib.StringUtils.GetString(item.FieldByName(FENRIZADisplayMember), "")
                If bShowDescription AndAlso FENRIZADescriptionField <> "" AndAlso displayText <> "" Then
                    displayText = displayText & " - " & FENRIZALib.StringUtils.GetString(item.FieldByName(FENRIZADescriptionField), "")
                End If
                Return displayText
            End If
        Else
            Return "{Loading...}"
        End If
    End Function


    ''' <summary>
    ''' Returns the runtime type of the current item's display field, or Nothing when the
    ''' collection, the item or the field value is missing.
    ''' </summary>
    Protected Function GetBaseType() As Type
        Dim classObject As FENRIZA.SharedRemoting.IPTGBaseClassCollection = GetFENRIZADisplayClassObject()
        If classObject IsNot Nothing Then
            Dim item As FENRIZA.SharedRemoting.FENRIZABaseClassItem = classObject.GetItemByFieldValue(FENRIZAValueMember, Value, FENRIZAFilter)
            If item IsNot Nothing Then
                Dim displayValue As Object = item.FieldByName(FENRIZADisplayMember)
                If displayValue IsNot Nothing Then
                    Return displayValue.GetType()
                End If
            End If
        End If
        Return Nothing
    End Function


    Public Function GetFENRIZADisplayClassObject() As FENRIZA.SharedRemoting.IPTGBaseClassCollection
        ' A cached collection is returned first, so the prefix rules and _dataSourceType are only
        ' evaluated until a collection has been stored.
        If _DisplayClassObject IsNot Nothing Then
            Return _DisplayClassObject
        End If

        If FENRIZADisplayClass <> "" Then
            ' Prefix test is case-insensitive; "g.Countries" drops the first two characters and
            ' reads the field "Countries" of the parent page's global class.
            If FENRIZADisplayClass.ToLower().StartsWith("g.") Then
                _dataSourceType = TranslatedDataSourceType.GlobalDataSource
                Dim parentPage As FENRIZABaseSingleUC = ParentUCSingleItem()
                ' Returning Nothing caches nothing, so a later call retries once the control is
                ' placed on a page that has a ClassObject.
                If parentPage Is Nothing Then
                    Return Nothing
                End If
                If parentPage.ClassObject Is Nothing Then
                    Return Nothing
                End If
                Dim globalClass As Object = parentPage.ClassObject.GetGlobalClass()
                _DisplayClassObject = CType(FENRIZALib.[Shared].FieldByName(globalClass, Strings.Right(FENRIZADisplayClass, FENRIZADisplayClass.Length - 2)), FENRIZA.SharedRemoting.IPTGBaseClassCollection)
                Return _DisplayClassObject
            End If

            If FENRIZADisplayClass.ToLower().StartsWith("tbl") Then
                _dataSourceType = TranslatedDataSourceType.GlobalDataSource
                ' The subclass result is returned without being stored in _DisplayClassObject, so
                ' the subclass is asked again on each lookup.
                Return GetFENRIZADisplayClassObjectFromTable()
            End If

            _dataSourceType = TranslatedDataSourceType.PropertyDataSource
            Dim singlePage As FENRIZABaseSingleUC = ParentUCSingleItem()
            If singlePage Is Nothing Then
                Return Nothing
            End If
            ' For "Order.Customers", "Order" is fetched from the page. If it is already a
            ' collection, it is used and the rest of the path is ignored; otherwise each following
            ' part is read with FieldByName.
            Dim classParts() As String = FENRIZADisplayClass.Split("."c)
            Dim propertyValue As Object = singlePage.GetPropertyByName(classParts(0))
            If propertyValue IsNot Nothing Then
                If GetType(FENRIZA.SharedRemoting.IPTGBaseClassCollection).IsAssignableFrom(propertyValue.GetType()) Then
                    _DisplayClassObject = CType(propertyValue, FENRIZA.SharedRemoting.IPTGBaseClassCollection)
                    Return _DisplayClassObject
                End If
                Dim partIndex As Integer = 1
                Dim currentObject As Object = propertyValue
                While partIndex < classParts.Length
                    currentObject = FENRIZALib.[Shared].FieldByName(currentObject, classParts(partIndex))
                    If currentObject Is Nothing Then
                        Return Nothing
                    End If
                    ' An intermediate object is accepted only at the last path part; a path that
                    ' ends on a non-collection falls through to Nothing.
                    If GetType(FENRIZA.SharedRemoting.IPTGBaseClassCollection).IsAssignableFrom(currentObject.GetType()) AndAlso partIndex = classParts.Length - 1 Then
                        _DisplayClassObject = CType(currentObject, FENRIZA.SharedRemoting.IPTGBaseClassCollection)
                        Return _DisplayClassObject
                    End If
                    partIndex += 1
                End While
            End If
        End If
        Return Nothing
    End Function


    Public Function ParentUCSingleItem() As FENRIZABaseSingleUC
        Return Me.ParentOfType(Of FENRIZABaseSingleUC)()
    End Function


    ''' <summary>
    ''' Walks up the Parent chain and returns the nearest ancestor of type T, or Nothing when none
    ''' exists.
    ''' </summary>
    Public Function ParentOfType(Of T As Control)() As T
        Dim currentParent As Control = Me.Parent
        While currentParent IsNot Nothing
            If TypeOf currentParent Is T Then
                Return CType(currentParent, T)
            End If
            currentParent = currentParent.Parent
        End While
        Return Nothing
    End Function


    <Description("Indicates if this Translated TextBox starts in Read Only mode or not"), DefaultValue(False)> _
    Public Shadows Property [ReadOnly]() As Boolean
        Get
            Return MyBase.ReadOnly
        End Get
        Set(ByVal value As Boolean)
            ' Acts only on a real change. The current colour is saved unless it already equals the
            ' read-only colour, so setting True twice cannot overwrite the saved original.
            If value <> MyBase.ReadOnly Then
                MyBase.ReadOnly = value

                If value Then
                    If MyBase.BackColor <> _ReadOnlyBackColor Then
                        _OriginalBackColor = MyBase.BackColor
                    End If

                    MyBase.BackColor = _ReadOnlyBackColor
                Else
                    MyBase.BackColor = _OriginalBackColor
                End If
            End If
        End Set
    End Property


    Private Sub FENRIZATranslatedTextBox_Enter(sender As Object, e As EventArgs) Handles MyBase.Enter
        If Not Me.ReadOnly Then

            ' Autocomplete is rebuilt lazily on focus rather than at construction.
            If AutoCompleteMode <> Windows.Forms.AutoCompleteMode.None Then
                If Not _AutocompletePopulated Then
                    RedoAutoComplete()
                End If
            End If


            ' Puts back the text that failed validation, so the user can correct it rather than
            ' retype it.
            If _LastEntered <> "" Then
                MyBase.Text() = _LastEntered
            Else
                _CurrentText = Text
            End If

            ' Select entire textbox contents 
            Me.SelectionStart = Text.Length
            ' With the caret at the end, Shift+Home selects back to the start. SendKeys delivers
            ' this to the focused control after the handler returns.
            SendKeys.Send("+{HOME}")

        End If
    End Sub


    Private Sub FENRIZATranslatedTextBox_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Validating
        ' A non-Nothing result means the text matched an item's display field.
        Dim pvaluemember As Object = Me.GetAutoCompleteValue(Me.Text)

        If (pvaluemember IsNot Nothing) Then 'if there is a value to use from the lookup, do it first!
            ' Handlers receive the proposed value, the current Value and the text, and may change
            ' the value or set Cancel with an ErrorText.
            Dim vEvent As New ValidateTranslationEventArgs(pvaluemember, Value, Text)
            RaiseEvent ValidateTranslation(Me, vEvent)

            If vEvent.Cancel Then
                ' On cancel the text reverts to the current Value's display and the handler's
                ' error is shown; Value itself is untouched.
                MyBase.Text = DoConversion(True)
                ErrorText = vEvent.ErrorText
            Else
                ' Takes the value from the event args, so a handler may substitute a different
                ' value.
                Value = vEvent.Value
                ErrorText = ""
                RaiseEvent ValueChangedByThisControl(Me, EventArgs.Empty)
            End If
        ElseIf Not FENRIZAEnforceList Then
            'this code is open ended, allowed to "validate anything" in it
            'except find the actual "value" if any text was entered
            Dim vEvent As New ValidateTranslationEventArgs(Text, Value, Text)
            RaiseEvent ValidateTranslation(Me, vEvent)

            If vEvent.Cancel Then
                MyBase.Text = DoConversion(True)
                ErrorText = vEvent.ErrorText
            Else
                Value = vEvent.Value
                ErrorText = ""
                RaiseEvent ValueChangedByThisControl(Me, EventArgs.Empty)
            End If

        ElseIf Text.Trim() = "" AndAlso FENRIZAAllowNull Then
            'clear out the value

            Dim vEvent As New ValidateTranslationEventArgs("", Value, Text)
            RaiseEvent ValidateTranslation(Me, vEvent)

            If vEvent.Cancel Then
                MyBase.Text = DoConversion(True)
                ErrorText = vEvent.ErrorText
            Else

                ' The explicit text update below is needed because the Value setter does nothing
                ' when Value was already empty, which would leave stray whitespace in the box.
                Value = vEvent.Value
                MyBase.Text = DoConversion(True)
                ErrorText = ""
                RaiseEvent ValueChangedByThisControl(Me, EventArgs.Empty)
            End If

        Else
            ' Captured before any Text assignment below can replace it.
            Dim lastEnter As String = Text

            ' Display text for the unchanged Value, computed now for use in the revert step below.
            Dim strtemp As String = DoConversion(True)

            ' Without a message box the beep comes from the ErrorText setter instead, so only one
            ' beep sounds.
            If BeepOnError AndAlso ShowMessageBoxOnError Then
                Beep()
            End If

            If ShowMessageBoxOnError Then
                ' Cancelling keeps focus in the box; the rejected text is saved so Enter can
                ' restore it.
                e.Cancel = True
                _LastEntered = lastEnter
                If Parent IsNot Nothing Then
                    ' An empty entry with FENRIZAAllowNull off still cancels, but without a
                    ' message box.
                    If lastEnter <> "" Then
                        MsgBox("Invalid Value Entered: " + lastEnter, MsgBoxStyle.Exclamation, "Invalid Value")
                        Text = lastEnter
                    End If
                End If
            Else
                ' Focus is allowed to leave; the error mark shows instead of a message box.
                ErrorText = "Invalid Value Entered: " + Text
            End If

            If ShowMessageBoxOnError = False Then
                ' Reverts the visible text to the current Value, since the rejected text was not
                ' accepted.
                MyBase.Text = strtemp
            End If
        End If
    End Sub

    ''' <summary>
    ''' Blank input gives Nothing. Text containing the pipe is used only when it splits into exactly
    ''' two non-empty parts, and then the second part is used; other text is matched whole.
    ''' </summary>
    Public Function GetAutoCompleteValue(ByVal tautocompletevalue As String) As Object
        Dim parray() As String
        Dim returnvalue As Object = Nothing

        If (tautocompletevalue.ToString.Trim.Length > 0) Then
            If (Convert.ToString(tautocompletevalue).Contains(AUTOCOMPLETESEARCH_PIPE)) Then
                parray = tautocompletevalue.Split(New String() {AUTOCOMPLETESEARCH_PIPE}, StringSplitOptions.RemoveEmptyEntries)

                If (parray.Length = 2) Then
                    returnvalue = Me.GetValueFromDisplayValue(parray(1))
                End If
            Else
                returnvalue = Me.GetValueFromDisplayValue(tautocompletevalue)
            End If
        End If

        Return returnvalue
    End Function

    ''' <summary>
    ''' Returns the value member of the first item whose display field equals the text. It returns
    ''' Nothing for blank text, no collection or no match, and throws when a non-blank text meets a
    ''' collection but FENRIZAValueMember is Nothing.
    ''' </summary>
    Public Function GetValueFromDisplayValue(ByVal tdisplayValue As Object) As Object
        Dim p As FENRIZA.SharedRemoting.FENRIZABaseClassItem
        Dim controlClassObject = GetFENRIZADisplayClassObject()
        Dim ret As Object = Nothing
        If tdisplayValue.ToString.Trim.Length > 0 AndAlso controlClassObject IsNot Nothing Then
            ' Matches on the display field with no filter, whereas DoConversion applies
            ' FENRIZAFilter, so a filtered-out item can still be picked here.
            p = controlClassObject.GetItemByFieldValue(FENRIZADisplayMember, tdisplayValue, Nothing)
            If p IsNot Nothing AndAlso Me.FENRIZAValueMember IsNot Nothing Then
                Return p.FieldByName(FENRIZAValueMember)
            End If
            If Me.FENRIZAValueMember Is Nothing Then
                Throw New ArgumentNullException("FENRIZAValueMember is not set for Control " & Me.Name & " on " & Utilities.GetControlHeirarchy(Me), "Translated Text Box Incorrectly Set up")
            End If
        End If
        Return ret
    End Function


    ''' <summary>
    ''' Keeps the button aligned: with Left 100 and Width 150 it sits at Left 253, one pixel below
    ''' the box's top.
    ''' </summary>
    Private Sub FENRIZATranslatedTextBox_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Resize
        InitLookupButton()

        If _AttachedLookupButton IsNot Nothing Then
            _AttachedLookupButton.Top = Me.Top + 1
            _AttachedLookupButton.Left = Me.Left + Me.Width + BUTTON_PADDING
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking opens the same lookup as the button.
    ''' </summary>
    Private Sub FENRIZATranslatedTextBox_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles Me.DoubleClick
        HandleLookupClick(Me, e)
    End Sub


    Protected Sub TextBox_ParentChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ParentChanged
        If _AttachedLookupButton IsNot Nothing Then
            If Me.Parent IsNot Nothing Then
                ' Adding the button to the new parent's Controls removes it from the old parent's
                ' collection.
                Me.Parent.Controls.Add(_AttachedLookupButton)
                _AttachedLookupButton.Top = Me.Top + 1
                _AttachedLookupButton.Left = Me.Left + Me.Width + BUTTON_PADDING
            ElseIf _AttachedLookupButton.Parent IsNot Nothing Then
                _AttachedLookupButton.Parent.Controls.Remove(_AttachedLookupButton)
            End If
        End If
        ' Rebuilding here also moves the Escape subscription to the new parent page.
        RedoAutoComplete()
    End Sub


    ''' <summary>
    ''' DefaultValue 3 is AutoCompleteMode.SuggestAppend, matching the constructor, so the designer
    ''' does not serialise the default.
    ''' </summary>
    <Description("Autocomplete"), DefaultValue(3)>
    Public Shadows Property AutoCompleteMode() As System.Windows.Forms.AutoCompleteMode
        Get
            Return MyBase.AutoCompleteMode
        End Get
        Set(ByVal Value As System.Windows.Forms.AutoCompleteMode)
            MyBase.AutoCompleteMode = Value
        End Set
    End Property

    Sub New()
        MyBase.New()
        MyBase.AutoCompleteMode = Windows.Forms.AutoCompleteMode.SuggestAppend ' .SuggestAppend default
    End Sub

    ''' <summary>
    ''' ErrorText = "" also disposes the ErrorProvider, removing the mark.
    ''' </summary>
    Private Sub RemoveErrorTimer_Elapsed(ByVal sender As Object, ByVal e As EventArgs) Handles RemoveErrorTimer.Tick
        RemoveErrorTimer.Stop()
        ErrorText = ""
    End Sub


    ''' <summary>
    ''' Creates the 16x16 button once, and only when it is enabled and the box has a Parent. Each
    ''' call brings it to the front so sibling controls cannot cover it.
    ''' </summary>
    Public Sub InitLookupButton()
        If FENRIZAShowLookupButton AndAlso Me.Parent IsNot Nothing Then
            If _AttachedLookupButton Is Nothing Then
                _AttachedLookupButton = New PictureBox()
                _AttachedLookupButton.Name = "btnLookupFor" & Me.Name
                _AttachedLookupButton.Height = 16
                _AttachedLookupButton.Width = 16
                _AttachedLookupButton.Image = My.Resources.Window_Search_16
                _AttachedLookupButton.Top = Me.Top + 1
                _AttachedLookupButton.TabStop = False
                _AttachedLookupButton.Left = Me.Left + Me.Width + BUTTON_PADDING
                _AttachedLookupButton.Cursor = Cursors.Hand
                _AttachedLookupButton.BorderStyle = System.Windows.Forms.BorderStyle.None
                _AttachedLookupButton.Visible = FENRIZAShowLookupButton
                If Me.Parent IsNot Nothing Then
                    Me.Parent.Controls.Add(_AttachedLookupButton)
                End If
            End If
            _AttachedLookupButton.BringToFront()
        End If
    End Sub


    ''' <summary>
    ''' Escape with no modifiers, while this box has focus, discards typing. The text reverts to the
    ''' current Value's display, and that display also becomes the text restored on the next Enter.
    ''' </summary>
    Protected Sub HandleParentKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If Me.Focused AndAlso e.Modifiers = Keys.None AndAlso e.KeyCode = Keys.Escape Then
            _LastEntered = DoConversion(True)
            Text = DoConversion(True)
        End If
    End Sub


    ''' <summary>
    ''' Does nothing when read-only. The assigner of the nearest single-item page is preferred,
    ''' otherwise a collection page's ClassAssigner. After an OK result a TAB moves focus on, which
    ''' runs Validating on the chosen text.
    ''' </summary>
    Public Sub HandleLookupClick(ByVal sender As Object, ByVal e As EventArgs) Handles _AttachedLookupButton.Click
        If Not Me.ReadOnly Then
            Dim singlePage As FENRIZABaseSingleUC = ParentUCSingleItem()
            If singlePage IsNot Nothing Then
                Dim assigner As FENRIZAClassAssigner = singlePage.GetAssignerObject()
                Me.Focus()
                If assigner IsNot Nothing AndAlso assigner.ShowLookup(Me) = DialogResult.OK Then
                    SendKeys.Send("{TAB}")
                End If
            Else
                Dim collectionPage As FENRIZABaseCollectionUC = Me.ParentOfType(Of FENRIZABaseCollectionUC)()
                If collectionPage IsNot Nothing AndAlso collectionPage.ClassAssigner IsNot Nothing AndAlso collectionPage.ClassAssigner.ShowLookup(Me) = DialogResult.OK Then
                    SendKeys.Send("{TAB}")
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Returns True unconditionally, so the lookup checks in the ShowLookupButton and Visible
    ''' setters always pass.
    ''' </summary>
    Public Function HasLookupAbility() As Boolean
        Return True
    End Function


    ''' <summary>
    ''' Lets lookup code raise ValidateTranslation, so the same handlers can veto or alter a value
    ''' chosen by lookup.
    ''' </summary>
    Public Sub LookupAbouttToChange(ByVal pEvent As ValidateTranslationEventArgs)
        RaiseEvent ValidateTranslation(Me, pEvent)
    End Sub


    ''' <summary>
    ''' Lets outside code, such as a lookup, report a change as user-driven.
    ''' </summary>
    Public Sub FireValueChangedByControlEvent()
        RaiseEvent ValueChangedByThisControl(Me, EventArgs.Empty)
    End Sub


    Public Sub RedoAutoComplete()
        ' Runs only at run time and not while the control is being disposed.
        If Me.Site Is Nothing AndAlso Not Me.Disposing AndAlso Not Me.IsDisposed Then
            If _SubscribedParentPage IsNot Nothing Then
                RemoveHandler _SubscribedParentPage.ParentKeyDown, AddressOf HandleParentKeyDown
                _SubscribedParentPage = Nothing
            End If
            If ParentUCSingleItem() IsNot Nothing Then
                ' Removing before adding stops repeated calls from attaching the Escape handler
                ' twice.
                RemoveHandler ParentUCSingleItem().ParentKeyDown, AddressOf HandleParentKeyDown
                AddHandler ParentUCSingleItem().ParentKeyDown, AddressOf HandleParentKeyDown
                _SubscribedParentPage = ParentUCSingleItem()
                InitLookupButton()
            End If

            If AutoCompleteMode <> Windows.Forms.AutoCompleteMode.None Then
                ' Replaces the custom source with fresh data on every call and switches the source
                ' to CustomSource if needed.
                AutoCompleteCustomSource = GetAutocompleteData()
                If AutoCompleteSource <> Windows.Forms.AutoCompleteSource.CustomSource Then
                    AutoCompleteSource = Windows.Forms.AutoCompleteSource.CustomSource
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Case-insensitive prefix test against _AutoCompleteData; "ne" matches "New York".
    ''' </summary>
    Protected Function StartsWithOk(ByVal psString As String) As Boolean
        Return (From tempStr In _AutoCompleteData
                Where Convert.ToString(tempStr).ToLower().StartsWith(psString.ToLower())
                Select tempStr).Count() > 0
    End Function


    Public Overrides Sub Refresh()
        ' Any typed but unvalidated text is replaced by the current Value's display before
        ' repainting.
        MyBase.Text = DoConversion(True)
        MyBase.Refresh()
    End Sub


    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        If _ForceUpper Then
            ' Upper-casing happens before the list check, so the check sees the upper-cased
            ' character.
            e.KeyChar = Char.ToUpper(e.KeyChar)
        End If

        ' Control characters below 32, such as Backspace (8), skip the check so editing keys still
        ' work.
        If Me.Focused AndAlso FENRIZAEnforceList AndAlso _AutocompletePopulated AndAlso Asc(e.KeyChar) >= 32 Then
            ' Builds the text as it would be after the key replaces the selection: "NEW" with
            ' SelectionStart 1, SelectionLength 2 and key "O" gives "NO".
            Dim newText As String = Text.Substring(0, Me.SelectionStart) & e.KeyChar & Text.Substring(Me.SelectionStart + Me.SelectionLength, Text.Length - (Me.SelectionStart + Me.SelectionLength))
            If Not StartsWithOk(newText) Then
                ' A rejected key is never passed to the base, so it is not inserted.
                e.Handled = True
                If BeepOnError Then
                    Beep()
                End If
            End If
        End If

        If Not e.Handled Then
            MyBase.OnKeyPress(e)
        End If
    End Sub


    Protected _ForceUpper As Boolean = False

    Protected _DisplayClassObject As FENRIZA.SharedRemoting.IPTGBaseClassCollection = Nothing


    ''' <summary>
    ''' Windows message sent to an edit control to paste from the clipboard.
    ''' </summary>
    Protected Const WM_PASTE As Int32 = &H302

    <Description("Paste about to occur, allows cancelling or custom paste handling")> _
    Public Event PasteRequested(ByVal sender As Object, ByVal e As CancelEventArgs)


    <DebuggerStepThrough()> _
    Protected Overrides Sub WndProc(ByRef m As Message)
        Dim callBase As Boolean = True
        Select Case m.Msg
            Case WM_PASTE
                Dim pasteArgs As New CancelEventArgs(False)
                RaiseEvent PasteRequested(Me, pasteArgs)
                callBase = Not pasteArgs.Cancel
        End Select

        If callBase Then
            MyBase.WndProc(m)
        End If
    End Sub


    ''' <summary>
    ''' Set as a side effect of resolving the collection; once a collection is cached it is no
    ''' longer updated.
    ''' </summary>
    Private _dataSourceType As TranslatedDataSourceType = TranslatedDataSourceType.GlobalDataSource
    Public ReadOnly Property DataSourceType() As TranslatedDataSourceType
        Get
            Return _dataSourceType
        End Get
    End Property

    ''' <summary>
    ''' Prefixes "g." and "tbl" both yield GlobalDataSource; any other display class path yields
    ''' PropertyDataSource.
    ''' </summary>
    Public Enum TranslatedDataSourceType

        ''' <summary>
        ''' Data used from a table in the database
        ''' </summary>
        ''' <remarks></remarks>
        GlobalDataSource

        ''' <summary>
        ''' Data used from another binding, generally a display primary key to look up the proper value
        ''' </summary>
        ''' <remarks></remarks>
        PropertyDataSource


    End Enum
End Class
