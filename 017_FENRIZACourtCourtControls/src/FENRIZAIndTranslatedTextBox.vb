' A text box that shows a display value looked up in a collection while it keeps a separate
' underlying value, which it writes back to a named field of a bound object. It is set up either
' from a field default record through SetTranslationFromFieldDefaults or through its properties:
' the display class collection, the value, display and description fields, and a filter. The Value
' setter is the central path: it writes the bound field, refreshes Text through DoConversion and
' raises ValueChanged. Typed text comes back through Validating, or C1EditorGetValue inside a
' C1FlexGrid, which map display text to a value with GetValueFromDisplayValue. The lookup dialog,
' opened by key, double-click or the attached button, commits through the same Value setter. The
' autocomplete list built by GetAutocompleteData also drives OnKeyPress, which rejects keystrokes
' that match no entry.
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Reflection
Imports System.Windows.Forms.Design
Imports DradaNo
Imports C1.Win.C1FlexGrid
Imports FENRIZA.DradaNo
Imports FENRIZA.GalsaLix
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports FENRIZALib

<Description("Textbox that allows a lookup/code collection to populate a textbox from another value."), _
ToolboxBitmap(GetType(FENRIZAIndTranslatedTextBox), "FENRIZAIndTranslatedTextBox.bmp")> _
Public Class FENRIZAIndTranslatedTextBox
    Inherits System.Windows.Forms.TextBox
    Implements IC1EmbeddedEditor
    Implements INeedsTabHint
    Implements FENRIZA.DradaNo.IPTGIndependantObjectSupport
    ''' <summary>
    ''' Gap in pixels between the right edge of the box and the attached lookup button, used both
    ''' when the button is created and when it is repositioned on resize.
    ''' </summary>
    Protected Const BUTTON_PADDING As Integer = 3

#Region " Events "

    ''' <summary>
    ''' Raised by the Value setter only when the new value, normalized to a string, differs from the
    ''' stored one, so it fires for programmatic sets as well as user edits.
    ''' </summary>
    Public Event ValueChanged As EventHandler
    ''' <summary>
    ''' Raised from WndProc when a paste message arrives; setting Cancel to True keeps the message
    ''' from reaching the base text box, so nothing is pasted.
    ''' </summary>
    <Description("Paste about to occur, allows cancelling or custom paste handling")> Public Event PasteRequested As System.ComponentModel.CancelEventHandler
    ''' <summary>
    ''' Raised by Validating and LaunchLookup with the candidate value; a handler may set Cancel to
    ''' revert the text and show its ErrorText, or change Value, which is what then gets assigned.
    ''' </summary>
    <Description("Fired when validation occurs, before the value is set so you may do custom validation on the item")> Public Event ValidateTranslation(sender As Object, e As ValidateTranslationEventArgs)

    ''' <summary>
    ''' Arguments for the two lookup events; LookupForm is Nothing for LookupRequestedBeforeForm and
    ''' the configured frmLookup for LookupRequested.
    ''' </summary>
    Public Class IndLookupRequestedEventArgs
        Inherits EventArgs

        ''' <summary>
        ''' Hidden so every instance is built with an explicit form argument, even when that
        ''' argument is Nothing.
        ''' </summary>
        Private Sub New()
        End Sub

        Public Sub New(pLookupForm As DradaNo.frmLookup)
            _LookupForm = pLookupForm
        End Sub

        ''' <summary>
        ''' Starts True so handlers that ignore the flag let the lookup go ahead; setting it False
        ''' stops LaunchLookup at that stage.
        ''' </summary>
        Private _ShowLookup As Boolean = True
        Private _LookupForm As DradaNo.frmLookup

        Public ReadOnly Property LookupForm() As DradaNo.frmLookup
            Get
                Return _LookupForm
            End Get
        End Property
        Public Property ShowLookup() As Boolean
            Get
                Return _ShowLookup
            End Get
            Set(ByVal Value As Boolean)
                _ShowLookup = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Raised inside LaunchLookup after the frmLookup has its data source, columns, value field and
    ''' filter set, and just before ShowDialog.
    ''' </summary>
    <Description("Event Fired Before A lookup page is shown, but after the Form is initialized (So you can change the form and lookup properties) (Usually from F9)")> _
    Public Event LookupRequested(sender As Object, e As IndLookupRequestedEventArgs)
    ''' <summary>
    ''' Raised at the start of LaunchLookup; a handler stops the lookup by setting ShowLookup to
    ''' False on the arguments, whose form is Nothing here.
    ''' </summary>
    <Description("Event Fired Before A lookup page is even initialized (In case you don't even want to show the form, set e.cancel to true)")> _
    Public Event LookupRequestedBeforeForm(sender As Object, e As IndLookupRequestedEventArgs)
    ''' <summary>
    ''' Raised only after a user-driven commit in Validating or LaunchLookup, never from a
    ''' programmatic Value assignment.
    ''' </summary>
    Public Event ValueChangedByThisControl As EventHandler
#End Region

#Region " Fields "
    ''' <summary>
    ''' Recreated by the ErrorText setter for each non-empty message and disposed when the message
    ''' changes or clears.
    ''' </summary>
    Protected ErrorProvider1 As System.Windows.Forms.ErrorProvider = Nothing
    ''' <summary>
    ''' Underlying value kept as a string; the Value setter normalizes Nothing to "" before
    ''' comparing and storing.
    ''' </summary>
    Protected _Value As String = ""
    Protected _ReadOnlyBackColor As Color = CourtConstants.Colors.ReadOnlyBackground
    ''' <summary>
    ''' Created on the first error message; its Tick clears ErrorText after _ErrorMarkTimeoutMS.
    ''' </summary>
    Protected WithEvents RemoveErrorTimer As System.Windows.Forms.Timer
    Protected _FENRIZALookupDisplayField As String = String.Empty
    Protected _FENRIZALookupValueField As String = String.Empty
    Protected _dropped As Boolean = False 'flexgrid
    ''' <summary>
    ''' True while SetTranslationFromFieldDefaults or Init is applying settings; RedoAutoComplete
    ''' does nothing while it is set, and the Value setter writes to the bound object without
    ''' wrapping exceptions.
    ''' </summary>
    Protected _InInit As Boolean = False
    Protected _UseTextOnFlexGrid As Boolean = True
    ''' <summary>
    ''' PictureBox created once by InitLookupButton and added to the parent's Controls, not to this
    ''' control, so its position has to be kept in step in Resize and it is disposed explicitly in
    ''' the Disposed handler.
    ''' </summary>
    Protected _AttachedLookupButton As PictureBox = Nothing
    Protected _FENRIZAShowLookupButton As Boolean = True
    ''' <summary>
    ''' Ten seconds: how long the error mark stays before the timer clears it.
    ''' </summary>
    Protected Const _ErrorMarkTimeoutMS As Integer = 10000
    ''' <summary>
    ''' Set once GetAutocompleteData has run against a collection; Enter uses it to build the list
    ''' lazily, and OnKeyPress filters keystrokes only after it is set.
    ''' </summary>
    Protected _AutocompletePopulated As Boolean = False
    Protected _AutoCompleteData As AutoCompleteStringCollection = Nothing
    ''' <summary>
    ''' Text captured on Enter; Validating and C1EditorGetValue skip translation entirely when Text
    ''' still equals it.
    ''' </summary>
    Protected _CurrentText As String
    Protected _TabAfterLookup As Boolean = True
    Protected _ValueFieldName As String
    Protected _OriginalBackColor As Color = SystemColors.Window
    ''' <summary>
    ''' Text that failed validation under the message-box path, put back into the box on the next
    ''' Enter; the Value setter clears it and the CancelOperation key overwrites it with the
    ''' converted value.
    ''' </summary>
    Protected _LastEntered As String = ""
    Protected _SelectedObject As Object = Nothing
    Protected _bBeepOnError As Boolean = True
    Protected _bShowMessageBoxOnError As Boolean = True
    Protected _ErrorText As String = ""
    Protected _LookupDescriptionField As String = ""
    Protected _LookupRequired As Boolean = True
    Protected _AllowNull As Boolean = True
    Protected _filterLookupWindow As Boolean = False
    Protected _FENRIZAAllowF9Lookup As Boolean = True
    ''' <summary>
    ''' Field default record last applied; when set, HasLookupAbility and LaunchLookup use it
    ''' instead of looking one up by table and field name.
    ''' </summary>
    Protected _SetFieldDefault As cFieldDefault = Nothing
    Protected _InvalidItemText As String = ""
    ''' <summary>
    ''' Filter used for conversion, reverse lookup and autocomplete; SetTranslationFromFieldDefaults
    ''' fills it from the record's LookupGroup and LookupGroupField.
    ''' </summary>
    Protected _ListFilter As New FENRIZA.SharedRemoting.FENRIZAFilterValue
    Protected _LookupButtonHeight As Integer = 16
    Protected _LookupButtonWidth As Integer = 16
    Protected _ForceUpper As Boolean = False
    ''' <summary>
    ''' Extra filters built from column SearchText in SetTranslationFromFieldDefaults;
    ''' GetAutocompleteData applies them only for collections that do not implement
    ''' IAutoCompleteSupport.
    ''' </summary>
    Private _FieldFilters As New List(Of FENRIZA.SharedRemoting.FENRIZAFilterValue)
#End Region

#Region " Construction "
    ''' <summary>
    ''' Outside the designer autocomplete starts as SuggestAppend, matching the DefaultValue
    ''' declared on the AutoCompleteMode property.
    ''' </summary>
    Sub New()
        MyBase.New()
        If Me.DesignMode Then
            MyBase.AutoCompleteMode = AutoCompleteMode.None
        Else
            MyBase.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Uses the current FENRIZAValueFieldName as the field; in the designer it reports success
    ''' without doing anything.
    ''' </summary>
    Public Function SetTranslationFromFieldDefaults(ByVal psTable As String) As Boolean
        If Me.DesignMode Then
            Return True
        End If
        Return SetTranslationFromFieldDefaults(psTable, FENRIZAValueFieldName)
    End Function


    ''' <summary>
    ''' When True the grid editor loads Value from the cell and hands Text back as the cell value;
    ''' when False C1EditorGetValue translates the text into a value.
    ''' </summary>
    <DefaultValue(True)> _
    Public Property UseTextOnFlexGrid As Boolean
        Get
            Return _UseTextOnFlexGrid
        End Get
        Set(value As Boolean)
            _UseTextOnFlexGrid = value
        End Set
    End Property

    ''' <summary>
    ''' Finds the record by field and table, logging a warning and returning False when none exists;
    ''' FENRIZAValueFieldName is set before the record is applied so log messages and later
    ''' conversions name this field.
    ''' </summary>
    Public Function SetTranslationFromFieldDefaults(ByVal psTable As String, ByVal psField As String) As Boolean
        If Me.DesignMode Then
            Return True
        End If
        Dim fd As FENRIZA.Court.Business.cFieldDefault
        'get the field value
        fd = CourtControlsGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName(psField, psTable)
        If fd Is Nothing Then
            CourtControlsGlobals.Globals.LogMessage(psTable & "." & psField & " has no Field Default value in tblFieldDefaults!", Nothing, TraceEventType.Warning, False)
            Return False
        End If
        FENRIZAValueFieldName = psField
        Return SetTranslationFromFieldDefaults(fd)
    End Function

    ''' <summary>
    ''' Sends a Tab keystroke only when this box has focus, moving focus on to the next control.
    ''' </summary>
    Public Sub TabHit() Implements FENRIZA.DradaNo.INeedsTabHint.TabHit
        If Me.Focused Then
            SendKeys.Send("{Tab}")
        End If
    End Sub
    ''' <summary>
    ''' Checks the record, then wires the fields, display collection, filter and column filters, and
    ''' finally rebuilds autocomplete; it returns False at the first failing check, resetting
    ''' _InInit on each such path. If LookupValueField and LookupDisplayField are both blank, szMsg
    ''' becomes "LookupValueField, LookupDisplayField" and the method returns False without logging.
    ''' </summary>
    Public Function SetTranslationFromFieldDefaults(ByVal pFieldDefault As FENRIZA.Court.Business.cFieldDefault) As Boolean
        'make sure we've popluated from here..
        Dim szMsg As String
        ' Set before the property assignments below so the FENRIZADisplayClassObject setter's
        ' RedoAutoComplete call returns early; the rebuild happens once at the end.
        _InInit = True
        If Me.DesignMode Then
            Return True
        End If
        szMsg = ""


        'first check everything is filled in...
        _SetFieldDefault = pFieldDefault
        ' Builds a comma-separated list of blank required columns, adding ", " only between
        ' entries.
        If pFieldDefault.LookupValueField.Trim = "" Then
            szMsg = szMsg & "LookupValueField"
        End If
        If pFieldDefault.LookupTable.Trim = "" Then
            If szMsg.Length > 0 Then
                szMsg = szMsg & ", "
            End If
            szMsg = szMsg & "LookupTable"
        End If
        If pFieldDefault.LookupDisplayField.Trim = "" Then
            If szMsg.Length > 0 Then
                szMsg = szMsg & ", "
            End If
            szMsg = szMsg & "LookupDisplayField"
        End If

        If szMsg <> "" Then
            'no good -- no lookupvaluefield
            _InInit = False
            Return False
        End If

        ' Each of these setters refreshes Text when the box is not focused; the text that finally
        ' shows comes from the FENRIZADisplayClassObject assignment below, once a collection is
        ' available.
        FENRIZALookupDisplayField = pFieldDefault.LookupDisplayField
        FENRIZALookupValueField = pFieldDefault.LookupValueField
        FENRIZALookupRequired = pFieldDefault.LookupRequired
        FENRIZAAllowNull = pFieldDefault.LookupAllowNull
        'now check the objects themselves:
        Dim szParty As String = ""
        ' Party lookups need LookupGroup because it is passed to GetGlobalFromTableName to select
        ' the collection; other tables pass "" and use the group as a filter further down.
        If pFieldDefault.LookupTable.ToLower = "tblparty" Then
            szParty = pFieldDefault.LookupGroup
            If szParty.Trim = "" Then
                CourtControlsGlobals.Globals.LogMessage("Field Default for: " & pFieldDefault.FieldTableName & "." & FENRIZAValueFieldName & " referneces a tblParty lookup but has nothing in the LookupGroup field on " & Me.Name & "!", Nothing, TraceEventType.Warning, False)
                _InInit = False
                Return False

            End If
        End If
        ' An exception while resolving the global collection is logged as a warning and turned
        ' into a False result, not rethrown.
        Try
            FENRIZADisplayClassObject = CourtControlsGlobals.Globals.GetGlobalFromTableName(pFieldDefault.LookupTable, szParty, "", "")
        Catch ex As Exception
            CourtControlsGlobals.Globals.LogMessage("Field Default for: " & pFieldDefault.FieldTableName & "." & FENRIZAValueFieldName & " could not find Global Table Name on " & Me.Name & "!  " & ex.Message, ex, TraceEventType.Warning, False)

            _InInit = False
            Return False
        End Try

        ' A table name unknown to the globals gives Nothing here; below, the value, display and
        ' optional description field names are checked against the collection's item type.
        If FENRIZADisplayClassObject Is Nothing Then
            CourtControlsGlobals.Globals.LogMessage("Field Default for: " & pFieldDefault.FieldTableName & "." & FENRIZAValueFieldName & " has invalid Lookup Table (Not in globals): " & pFieldDefault.LookupTable & " on " & Me.Name & "!", Nothing, TraceEventType.Warning, False)
            _InInit = False
            Return False
        End If

        'check the fields:
        If Not FieldExists(FENRIZADisplayClassObject.GetSingleItemType(), pFieldDefault.LookupValueField) Then
            If szMsg.Length > 0 Then
                szMsg = szMsg & ", "
            End If
            szMsg = szMsg & "LookupValueField: """ & pFieldDefault.LookupValueField & """ Not found"
        End If
        If Not FieldExists(FENRIZADisplayClassObject.GetSingleItemType(), pFieldDefault.LookupDisplayField) Then
            If szMsg.Length > 0 Then
                szMsg = szMsg & ", "
            End If
            szMsg = szMsg & "LookupDisplayField: """ & pFieldDefault.LookupDisplayField & """ Not found"
        End If
        ' The description field is optional, so it is checked only when the record names one.
        If Not pFieldDefault.LookupDescriptionField.Trim = "" Then
            If Not FieldExists(FENRIZADisplayClassObject.GetSingleItemType(), pFieldDefault.LookupDescriptionField) Then
                If szMsg.Length > 0 Then
                    szMsg = szMsg & ", "
                End If
                szMsg = szMsg & "LookupDescriptionField: """ & pFieldDefault.LookupDescriptionField & """ Not found"
            End If
        End If
        ' All field-name failures are collected first so one warning lists every missing field,
        ' for example "LookupValueField: "X" Not found, LookupDisplayField: "Y" Not found".
        If szMsg <> "" Then
            CourtControlsGlobals.Globals.LogMessage("Field Default for: " & pFieldDefault.FieldTableName & "." & FENRIZAValueFieldName & " has invalid fields: " & szMsg & " on " & Me.Name & "!", Nothing, TraceEventType.Warning, False)
            _InInit = False
            Return False
        End If

        ' For non-party tables LookupGroup becomes the filter value unless the caller already set
        ' one, and LookupGroupField becomes the filter field. If the value is still blank the
        ' field is cleared, and GetAutocompleteData skips a filter whose Field is blank.
        If Not pFieldDefault.LookupTable.ToLower = "tblparty" Then
            If FENRIZAFilter.Value Is Nothing OrElse FENRIZAFilter.Value.Trim.Length = 0 Then
                FENRIZAFilter.Value = pFieldDefault.LookupGroup
            End If
            FENRIZAFilter.ComparisonType = ComparisonTypes.Equals
            FENRIZAFilter.Field = pFieldDefault.LookupGroupField
            If FENRIZAFilter.Value Is Nothing OrElse FENRIZAFilter.Value.Trim = "" Then
                FENRIZAFilter.Field = ""
            End If

        End If

        'add the filters for the columns/flexgrid
        Dim oSer As System.Xml.Serialization.XmlSerializer = Nothing
        Dim colCols As DradaNo.FENRIZAColumnCollection
        Dim colFilterToAdd As FENRIZA.SharedRemoting.FENRIZAFilterValue = Nothing
        oSer = New System.Xml.Serialization.XmlSerializer(GetType(FENRIZA.DradaNo.FENRIZAColumnCollection))
        ' LookupColumns holds XML for a column collection; each column with non-blank SearchText
        ' adds a case-insensitive filter on its DataField using the column's comparison type.
        ' Errors while deserializing here are not caught.
        If Not pFieldDefault.LookupColumns.Trim = "" Then
        Using sr As New System.IO.StringReader(pFieldDefault.LookupColumns)
            colCols = TryCast(oSer.Deserialize(sr), FENRIZA.DradaNo.FENRIZAColumnCollection)
            For Each ci As FENRIZA.DradaNo.FENRIZAColumnInfo In CType(colCols, Collections.ArrayList)
                If ci.SearchText.Trim.Length > 0 Then
                    colFilterToAdd = New FENRIZA.SharedRemoting.FENRIZAFilterValue
                    colFilterToAdd.Value = ci.SearchText
                    colFilterToAdd.Field = ci.DataField
                    colFilterToAdd.ComparisonType = ci.ComparisonType
                    colFilterToAdd.CaseInsensitive = True
                    _FieldFilters.Add(colFilterToAdd)
                End If
            Next
            colFilterToAdd = Nothing
            colCols = Nothing
        End Using
        End If
        oSer = Nothing

        ' Cleared before RedoAutoComplete, which does nothing while _InInit is True.
        _InInit = False

        RedoAutoComplete()

        Return True


    End Function

    ''' <summary>
    ''' Takes table and field from the bound object and FENRIZAValueFieldName; unlike the other
    ''' overloads it returns False in the designer, and it also returns False when the bound object
    ''' is not a FENRIZABaseClassItem.
    ''' </summary>
    Public Function SetTranslationFromFieldDefaults() As Boolean
        If Me.DesignMode Then
            Return False
        End If
        If TypeOf FENRIZASelectedObject Is FENRIZA.SharedRemoting.FENRIZABaseClassItem Then
            Dim pc As FENRIZA.SharedRemoting.FENRIZABaseClassItem = CType(FENRIZASelectedObject, FENRIZA.SharedRemoting.FENRIZABaseClassItem)
            'get the field value
            Dim dd As cFieldDefault = CourtControlsGlobals.Globals.FieldDefaults_GetByTableNameFieldName(pc.GetTableName, FENRIZAValueFieldName)
            If dd Is Nothing Then
                CourtControlsGlobals.Globals.LogMessage(pc.GetTableName & "." & FENRIZAValueFieldName & " has no Field Default value in tblFieldDefaults!", Nothing, TraceEventType.Warning, False)
                Return False
            End If

            Return SetTranslationFromFieldDefaults(dd)
        End If

        Return False
    End Function

    ''' <summary>
    ''' The setter moves the PropertyChanged subscription from the old object to the new one so
    ''' HandleAutoBinding follows only the current object. Text is refreshed only when an object was
    ''' already bound, so the first assignment leaves Text for Init or the field setters to refresh.
    ''' </summary>
    <EditorBrowsable(False)>
    Public Property FENRIZASelectedObject() As Object Implements FENRIZA.DradaNo.IPTGIndependantObjectSupport.FENRIZASelectedObject
        Get
            Return Me._SelectedObject
        End Get
        Set(ByVal Value As Object)
            If Me.DesignMode Then
                Return
            End If
            Dim bRefreshText As Boolean = (_SelectedObject IsNot Nothing)
            If TypeOf _SelectedObject Is FENRIZABaseClassItem Then
                RemoveHandler CType(_SelectedObject, FENRIZABaseClassItem).PropertyChanged, AddressOf HandleAutoBinding
            End If
            _SelectedObject = Value
            If TypeOf _SelectedObject Is FENRIZABaseClassItem Then
                AddHandler CType(_SelectedObject, FENRIZABaseClassItem).PropertyChanged, AddressOf HandleAutoBinding
            End If
            If bRefreshText Then
                Text = Me.DoConversion
            End If

        End Set
    End Property

    ''' <summary>
    ''' Reacts only when the changed property name matches FENRIZAValueFieldName, ignoring case, and
    ''' copies it into Value. The Value setter writes the same field back, but a second pass finds
    ''' the normalized value unchanged and stops there.
    ''' </summary>
    Public Sub HandleAutoBinding(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
        If Me.DesignMode Then
            Return
        End If
        If e.PropertyName.ToLower = FENRIZAValueFieldName.ToLower Then
            Value = FieldByName(sender, FENRIZAValueFieldName)
        End If
    End Sub

    <Description("Turn on/off the F9 Hookup to Lookup Ability."), DefaultValue(True), Category("FENRIZA Ind TransText")> _
    Public Property FENRIZAAllowF9Lookup() As Boolean
        Get
            Return _FENRIZAAllowF9Lookup
        End Get
        Set(value As Boolean)
            _FENRIZAAllowF9Lookup = value
        End Set
    End Property
    <Description("If true, will force all characters entered to be upper case."), DefaultValue(False), Category("FENRIZA Ind TransText")> _
    Public Property FENRIZAForceUpperCase As Boolean
        Get
            Return _ForceUpper
        End Get
        Set(value As Boolean)
            _ForceUpper = value
        End Set
    End Property

    ''' <summary>
    ''' Toggles an existing button's visibility; with no button yet, one is created only outside a
    ''' designer site and when HasLookupAbility succeeds.
    ''' </summary>
    <Description("Turns of/on the lookup button generated to the right of the textbox!"), DefaultValue(True), Category("FENRIZA Ind TransText")> _
    Public Property FENRIZAShowLookupButton() As Boolean
        Get
            Return _FENRIZAShowLookupButton
        End Get
        Set(ByVal Value As Boolean)
            _FENRIZAShowLookupButton = Value
            If _AttachedLookupButton IsNot Nothing Then
                _AttachedLookupButton.Visible = Value
            ElseIf Me.Site Is Nothing Then
                'we are in a real UI, and not another design time designer thing, so initialize it if we want it and it can....
                If Value AndAlso HasLookupAbility() Then
                    InitLookupButton()
                End If
            End If

        End Set
    End Property

    <Description("Turns on/off the autotab after a successful lookup"), DefaultValue(True), Category("FENRIZA Ind TransText")> _
    Public Property FENRIZATabAfterLookup() As Boolean
        Get
            Return _TabAfterLookup
        End Get
        Set(ByVal Value As Boolean)
            _TabAfterLookup = Value
        End Set
    End Property

    ''' <summary>
    ''' Text is refreshed only when the box is not focused, so changing the field name does not
    ''' overwrite text the user is typing; DoConversion works from Value, not from the named field.
    ''' </summary>
    <EditorBrowsable(False)>
    Public Property FENRIZAValueFieldName() As String Implements FENRIZA.DradaNo.IPTGIndependantObjectSupport.FENRIZAValueFieldName
        Get
            Return _ValueFieldName
        End Get
        Set(ByVal Value As String)
            If Me.DesignMode Then
                Return
            End If
            If Not Value = _ValueFieldName Then
                _ValueFieldName = Value
                If Not Me.Focused Then
                    Me.Text = DoConversion()
                End If
            End If
        End Set
    End Property

    <Description("Background color when this is Read Only"), Category("FENRIZA Ind TransText")> _
    Public Property ReadOnlyBackColor() As Color
        Get
            Return Me._ReadOnlyBackColor
        End Get
        Set(ByVal Value As Color)
            Me._ReadOnlyBackColor = Value
        End Set
    End Property

    ''' <summary>
    ''' Re-exposes the base property so the designer default matches the SuggestAppend that the
    ''' constructor sets.
    ''' </summary>
    <Description("Autocomplete"), DefaultValue(AutoCompleteMode.SuggestAppend)> _
    Public Overloads Property AutoCompleteMode() As AutoCompleteMode
        Get
            Return MyBase.AutoCompleteMode
        End Get
        Set(ByVal Value As AutoCompleteMode)
            MyBase.AutoCompleteMode = Value
        End Set
    End Property

    ''' <summary>
    ''' Like the other lookup field setters, the refresh is skipped in a designer site and while the
    ''' box has focus.
    ''' </summary>
    <Description("Field to Display With (Need to Also Set FENRIZADisplayClass)."), Editor(GetType(FENRIZASingleClassFieldSelectorWithGlobals), GetType(System.Drawing.Design.UITypeEditor)), Category("FENRIZA Ind TransText"), DefaultValue("")> _
    Public Property FENRIZALookupDisplayField() As String
        Get
            Return _FENRIZALookupDisplayField
        End Get
        Set(ByVal Value As String)
            If Me.DesignMode Then
                Return
            End If
            If _FENRIZALookupDisplayField <> Value Then
                _FENRIZALookupDisplayField = Value
                If Me.Site Is Nothing Then
                    If Not Me.Focused Then
                        Me.Text = DoConversion()
                    End If
                End If
            End If
        End Set
    End Property
    <Description("Sets the field used for a discription display (Optional) appears CODE - Description if used"), Category("FENRIZA Ind TransText"), DefaultValue("")> _
    Public Property FENRIZALookupDescriptionField() As String
        Get
            Return _LookupDescriptionField
        End Get
        Set(ByVal Value As String)
            _LookupDescriptionField = Value
        End Set
    End Property
    ''' <summary>
    ''' Returned by DoConversion when a lookup is required and no item matches; with the default ""
    ''' an unmatched value shows as blank.
    ''' </summary>
    <Description("Text to display if invalid"), Category("FENRIZA Ind TransText"), DefaultValue("")> _
    Protected Property InvalidItemText() As String
        Get
            Return _InvalidItemText
        End Get
        Set(ByVal Value As String)
            _InvalidItemText = Value
        End Set
    End Property
    ''' <summary>
    ''' When False, Validating accepts free text as the value and OnKeyPress stops rejecting
    ''' keystrokes; when True, text must match a display value.
    ''' </summary>
    <Description("Determine if a code MUST be from the list, or if it's just a suggestion"), Category("FENRIZA Ind TransText"), DefaultValue(True)> _
    Public Property FENRIZALookupRequired() As Boolean
        Get
            Return _LookupRequired
        End Get
        Set(ByVal Value As Boolean)
            _LookupRequired = Value
        End Set
    End Property
    ''' <summary>
    ''' Only consulted when a lookup is required: blank text is then accepted, as value 0, only if
    ''' this is True.
    ''' </summary>
    <Description("Determine if the user is allowed to blank out (Null out) a field"), Category("FENRIZA Ind TransText"), DefaultValue(True)> _
    Public Property FENRIZAAllowNull() As Boolean
        Get
            Return _AllowNull
        End Get
        Set(ByVal Value As Boolean)
            _AllowNull = Value
        End Set
    End Property
    ''' <summary>
    ''' Affects only the lookup dialog; conversion, reverse lookup and autocomplete always apply
    ''' FENRIZAFilter.
    ''' </summary>
    <Description("Determine if lookup window should filter values based on Me.FENRIZAFilter"), Category("FENRIZA Ind TransText"), DefaultValue(False)> _
    Public Property FilterLookupWindow() As Boolean
        Get
            Return _filterLookupWindow
        End Get
        Set(ByVal Value As Boolean)
            _filterLookupWindow = Value
        End Set
    End Property
    ''' <summary>
    ''' The setter compares by reference; on a real change outside a designer site it rebuilds
    ''' autocomplete and then refreshes Text unless the box is focused.
    ''' </summary>
    Private _FENRIZADisplayClassObject As IPTGBaseClassCollection
    <Description("Property/Global To Get Display Source Data"), Category("FENRIZA Ind TransText")> _
        Public Property FENRIZADisplayClassObject() As IPTGBaseClassCollection
        Get
            Return _FENRIZADisplayClassObject
        End Get
        Set(ByVal Value As IPTGBaseClassCollection)
            If Me.DesignMode Then
                Return
            End If
            If Value IsNot _FENRIZADisplayClassObject Then
                _FENRIZADisplayClassObject = Value
                If Site Is Nothing Then
                    'we are in a real UI, and not another design time designer thing, so initialize it!
                    RedoAutoComplete()
                    If Not Me.Focused Then
                        Me.Text = DoConversion()
                    End If

                End If

            End If
        End Set
    End Property
    <Description("Field That Links the Display Value to Actual Value"), Editor(GetType(FENRIZASingleClassFieldSelectorWithGlobals), GetType(System.Drawing.Design.UITypeEditor)), Category("FENRIZA Ind TransText")> _
    Public Property FENRIZALookupValueField() As String
        Get
            Return _FENRIZALookupValueField
        End Get
        Set(ByVal Value As String)
            If Me.DesignMode Then
                Return
            End If
            If Not Value = _FENRIZALookupValueField Then
                _FENRIZALookupValueField = Value
                If Site Is Nothing Then
                    'we are in a real UI, and not another design time designer thing, so initialize it!

                    If Not Me.Focused Then
                        Me.Text = DoConversion()
                    End If


                End If

            End If
        End Set
    End Property

    ''' <summary>
    ''' Read-only, but serialized as content, so the designer stores the filter's own properties and
    ''' SetTranslationFromFieldDefaults changes this same instance.
    ''' </summary>
    <Description("Filter Settings for the list, if applicable"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Category("FENRIZA Ind TransText")> _
    Public ReadOnly Property FENRIZAFilter() As FENRIZA.SharedRemoting.FENRIZAFilterValue
        Get
            Return _ListFilter
        End Get
    End Property

    ''' <summary>
    ''' Copies the bound field into Value with _InInit set, so the setter writes it back without
    ''' exception wrapping, then creates the lookup button if a lookup is possible.
    ''' </summary>
    Public Sub Init()
        If Me.DesignMode Then
            Return
        End If
        'called by the datasource binding routine so items are filled in.

        'set inner value
        If Not FENRIZASelectedObject Is Nothing Then
            _InInit = True
            Me.Value = FieldByName(FENRIZASelectedObject, FENRIZAValueFieldName)
            _InInit = False
        End If

        InitLookupButton()
    End Sub

    ''' <summary>
    ''' Does nothing when the button is turned off or no lookup is possible, and creates the button
    ''' only once; Layout and Resize call it too. The button sits BUTTON_PADDING to the right and
    ''' one pixel below the top, so a box at Left 100 with Width 120 gets the button at Left 223.
    ''' </summary>
    Public Sub InitLookupButton()
        If Not (FENRIZAShowLookupButton AndAlso HasLookupAbility) Then
            Return
        End If

        If _AttachedLookupButton Is Nothing Then
            _AttachedLookupButton = New PictureBox
            _AttachedLookupButton.Name = "btnLookupFor" + Me.Name
            _AttachedLookupButton.Height = _LookupButtonHeight
            _AttachedLookupButton.Width = _LookupButtonWidth
            _AttachedLookupButton.Image = My.Resources.Window_Search_16
            _AttachedLookupButton.Top = Me.Top + 1
            _AttachedLookupButton.TabStop = False
            _AttachedLookupButton.Left = Me.Left + Me.Width + BUTTON_PADDING
            _AttachedLookupButton.BorderStyle = BorderStyle.None
            _AttachedLookupButton.Cursor = Cursors.Hand
            _AttachedLookupButton.Visible = FENRIZAShowLookupButton
            If Parent IsNot Nothing Then
                Parent.Controls.Add(_AttachedLookupButton)
            End If
            AddHandler _AttachedLookupButton.Click, AddressOf HandleLookupClick
        End If
    End Sub


    ''' <summary>
    ''' Mirrors Enabled onto the attached button; because it Shadows rather than overrides, this
    ''' happens only when set through this class's type.
    ''' </summary>
    <DefaultValue(True)> _
    Public Shadows Property Enabled() As Boolean
        Get
            Return MyBase.Enabled
        End Get
        Set(value As Boolean)
            MyBase.Enabled = value
            If _AttachedLookupButton IsNot Nothing Then
                _AttachedLookupButton.Enabled = value
            End If
        End Set
    End Property


    ''' <summary>
    ''' Visible is likewise shadowed, so the button follows only assignments made through this
    ''' class's type.
    ''' </summary>
    <DefaultValue(True)> _
    Public Shadows Property Visible() As Boolean
        Get
            Return MyBase.Visible
        End Get
        Set(value As Boolean)
            MyBase.Visible = value
            If _AttachedLookupButton IsNot Nothing Then
                ' The button shows only when the box is visible and FENRIZAShowLookupButton is
                ' on.
                _AttachedLookupButton.Visible = value AndAlso Me.FENRIZAShowLookupButton
            End If
        End Set
    End Property

    Public Sub HandleLookupClick(ByVal sender As Object, ByVal e As System.EventArgs)
        LaunchLookup()
    End Sub
    ''' <summary>
    ''' True only when a field default with non-blank LookupColumns is found and those columns
    ''' deserialize. It prefers _SetFieldDefault; otherwise it needs FENRIZADisplayClassObject and
    ''' looks the record up by that collection's table name. The column collection built here is
    ''' then dropped; only success matters.
    ''' </summary>
    Public Function HasLookupAbility() As Boolean
        If Me.DesignMode Then
            Return False
        End If
        Dim bOKToShow As Boolean = False
        If TypeOf FENRIZASelectedObject Is FENRIZABaseClassItem OrElse _SetFieldDefault IsNot Nothing Then

            Dim bFENRIZA As FENRIZABaseClassItem
            Dim dd As cFieldDefault
            If Not _SetFieldDefault Is Nothing Then
                dd = _SetFieldDefault
            Else
                bFENRIZA = CType(FENRIZASelectedObject, FENRIZABaseClassItem)
                'get the field value
                If Me.FENRIZADisplayClassObject Is Nothing Then
                    CourtControlsGlobals.Globals.LogMessage(bFENRIZA.GetTableName & "." & FENRIZAValueFieldName & " has no FENRIZADisplayClass Object set (in " + Me.Name + ")!", Nothing, TraceEventType.Warning, False)
                    Return False
                End If
                dd = CourtControlsGlobals.Globals.FieldDefaults_GetByTableNameFieldName(FENRIZADisplayClassObject.GetTableName, FENRIZAValueFieldName)
                If dd Is Nothing Then
                    CourtControlsGlobals.Globals.LogMessage(bFENRIZA.GetTableName & "." & FENRIZAValueFieldName & " has no Field Default value in tblFieldDefaults!", Nothing, TraceEventType.Warning, False)
                End If
            End If
            If Not dd Is Nothing Then

                Dim ProspectiveColumns As DradaNo.FENRIZAColumnCollection = Nothing
                If Not dd.LookupColumns.Trim = "" Then
                    Try
                        ProspectiveColumns = CType(DeserializeXMLToObject(dd.LookupColumns, GetType(DradaNo.FENRIZAColumnCollection)), DradaNo.FENRIZAColumnCollection)
                        ProspectiveColumns.DefaultSortField = dd.LookupSortOrder
                        If Not dd.LookupCaption.Trim = "" Then
                            ProspectiveColumns.FormCaption = dd.LookupCaption
                        End If
                        bOKToShow = True
                    Catch ex As Exception
                        CourtControlsGlobals.Globals.LogMessage("Error deserializing the LookupColumns For " & dd.FieldTableName & "." & dd.FieldName & " : " & ex.Message, ex, TraceEventType.Warning, False)
                    End Try
                End If


            End If
        End If


        Return bOKToShow
    End Function

    ''' <summary>
    ''' Setting this directly skips the checks that SetTranslationFromFieldDefaults performs, yet
    ''' HasLookupAbility and LaunchLookup still use it.
    ''' </summary>
    <Browsable(False)> _
    Property LookupFieldDefault() As cFieldDefault
        Get
            Return _SetFieldDefault
        End Get
        Set(value As cFieldDefault)
            _SetFieldDefault = value
        End Set
    End Property
    ''' <summary>
    ''' The setter compares normalized strings, so 5 and "5" count as equal and nothing happens. An
    ''' empty value is passed through FilterDBNull with the type name of the current display field
    ''' value. It then stores the value, writes it to the bound field (wrapping failures with
    ''' control, table and field names), refreshes text and raises ValueChanged.
    ''' </summary>
    Public Shadows Property Value() As Object
        Get
            Return _Value
        End Get
        Set(ByVal Value As Object)
            If Me.DesignMode Then
                Return
            End If
            If Not FENRIZALib.StringUtils.GetString(Value, "") = _Value Then
                If FENRIZALib.StringUtils.GetString(Value, "") = "" Then
                    'get base obejct, etc...
                    Dim oTmpType As Type = GetBaseType()
                    If Not oTmpType Is Nothing Then
                        Dim hold As Object = Nothing
                        Value = FilterDBNull(oTmpType.Name, hold)
                    End If
                End If
                _Value = FENRIZALib.StringUtils.GetString(Value, "")
                If Not Me.FENRIZASelectedObject Is Nothing Then
                    If _InInit Then
                        'no exception handeling.
                        FieldByName(FENRIZASelectedObject, FENRIZAValueFieldName) = Value
                        _Value = FENRIZALib.StringUtils.GetString(Value, "")
                    Else
                        Try
                            FieldByName(FENRIZASelectedObject, FENRIZAValueFieldName) = Value
                        Catch ex As Exception
                            Dim szBaseObj As String
                            If FENRIZASelectedObject Is Nothing Then
                                szBaseObj = "(NOTHING!)"
                            Else
                                If TypeOf FENRIZASelectedObject Is FENRIZABaseClassItem Then
                                    szBaseObj = CType(FENRIZASelectedObject, FENRIZABaseClassItem).GetTableName
                                Else
                                    szBaseObj = FENRIZASelectedObject.GetType.Name
                                End If
                            End If
                            Throw New ApplicationException("For ttb """ & Me.Name & """ Could not Set Value """ & FENRIZALib.StringUtils.GetString(_Value, "") & """ to Destination " & szBaseObj & "." & FENRIZALib.GetString(FENRIZAValueFieldName, "(NOTHING!)") & " : " & ex.Message, ex)
                        End Try
                    End If
                End If
                ' Cleared so the next Enter shows the converted text rather than an old rejected
                ' entry.
                _LastEntered = ""
                MyBase.Text = DoConversion()
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End If
        End Set
    End Property
    <Description("Turns on/off showing of an error message box when an error occurs."), Category("FENRIZA Ind TransText"), DefaultValue(True)> _
    Public Property ShowMessageBoxOnError() As Boolean
        Get
            Return _bShowMessageBoxOnError
        End Get
        Set(ByVal Value As Boolean)
            _bShowMessageBoxOnError = Value
        End Set
    End Property

    <Description("Turns on/off Error Beeping for this control"), Category("FENRIZA Ind TransText"), DefaultValue(True)> _
    Public Property BeepOnError() As Boolean
        Get
            Return _bBeepOnError
        End Get
        Set(ByVal Value As Boolean)
            _bBeepOnError = Value
        End Set
    End Property
    ''' <summary>
    ''' Each change stops the timer and disposes the old provider; a non-empty message beeps if
    ''' enabled, creates a new provider and starts the timer, so the mark clears after ten seconds.
    ''' An empty string only removes the mark.
    ''' </summary>
    <Description("Set Text for error Exclamation Mark"), Category("FENRIZA Ind TransText"), DefaultValue(""), Browsable(False)> _
    Public Property ErrorText() As String
        Get
            Return _ErrorText
        End Get
        Set(ByVal Value As String)
            If RemoveErrorTimer IsNot Nothing Then
                RemoveErrorTimer.Stop()
            End If
            _ErrorText = Value
            If ErrorProvider1 IsNot Nothing Then
                ErrorProvider1.Dispose()
            End If
            ErrorProvider1 = Nothing
            If Not _ErrorText = "" Then
                'beep
                If BeepOnError Then Beep()
                ErrorProvider1 = New ErrorProvider()
                If RemoveErrorTimer Is Nothing Then
                    RemoveErrorTimer = New Timer()
                    RemoveErrorTimer.Interval = _ErrorMarkTimeoutMS
                End If

                ErrorProvider1.SetError(Me, _ErrorText)
                If Not _ErrorText = "" Then
                    RemoveErrorTimer.Start()
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Finds the item whose value field equals Value under FENRIZAFilter. If none matches, it
    ''' returns InvalidItemText when a lookup is required and the raw value otherwise. A match
    ''' returns the display field, plus " - " and the description when asked and both are set, for
    ''' example "A1 - First item". Without a collection or value field it returns "{Base obj not
    ''' found}"; lookup exceptions are rethrown with context.
    ''' </summary>
    Public Function DoConversion(Optional bShowDescription As Boolean = True) As String
        If Me.DesignMode Then
            Return ""
        End If
        Dim oWk As IPTGBaseClassCollection = FENRIZADisplayClassObject
        If oWk IsNot Nothing AndAlso Not FENRIZALookupValueField.Trim = "" Then
            Dim piBase As FENRIZABaseClassItem = Nothing
            Try
                piBase = oWk.GetItemByFieldValue(FENRIZALookupValueField, Value, FENRIZAFilter)
            Catch ex As Exception
                Dim szExceptionMessage As String = "Could not Get Item By Field Value for Field """ & oWk.GetTableName & "." & FENRIZALookupValueField & """ from the value """ & FENRIZALib.StringUtils.GetString(Value, "") & """ for the textbox """ & Me.Name & """"
                If Not _SetFieldDefault Is Nothing Then
                    szExceptionMessage = szExceptionMessage & " Check FieldDef: " & _SetFieldDefault.ToString
                End If
                Throw New ApplicationException(szExceptionMessage & "- " & ex.Message, ex)
            End Try
            If piBase Is Nothing Then
                If FENRIZALookupRequired Then
                    Return InvalidItemText
                Else
                    Return Me.Value.ToString
                End If
            Else
                Dim szToDisplay As String = FENRIZALib.StringUtils.GetString(piBase.FieldbyName(FENRIZALookupDisplayField), "")
                If bShowDescription Then
                    If Not FENRIZALookupDescriptionField = "" AndAlso Not szToDisplay = "" Then
                        szToDisplay = szToDisplay & " - " & FENRIZALib.StringUtils.GetString(piBase.FieldbyName(FENRIZALookupDescriptionField), "")
                    End If
                End If
                Return szToDisplay
            End If

        Else
            If Not Me.DesignMode Then
                Return "{Base obj not found}"
            Else
                Return String.Empty
            End If
        End If

    End Function
    ''' <summary>
    ''' Gives the runtime type of the display field value on the item that matches the current
    ''' Value; Nothing when there is no collection, no match or a null field.
    ''' </summary>
    Protected Function GetBaseType() As Type
        'returns the expected type of the value that it corresponds to...
        Dim oWk As IPTGBaseClassCollection = FENRIZADisplayClassObject
        If oWk IsNot Nothing Then
            Dim piItem As FENRIZABaseClassItem = oWk.GetItemByFieldValue(FENRIZALookupValueField, Me.Value, FENRIZAFilter)
            If Not piItem Is Nothing Then
                Dim displayFieldValue As Object = piItem.FieldbyName(FENRIZALookupDisplayField)
                If Not displayFieldValue Is Nothing Then
                    Return displayFieldValue.GetType
                End If
            End If

        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Acts only on a real change; entering read-only saves the current back colour unless it
    ''' already is the read-only colour, and leaving read-only restores the saved colour.
    ''' </summary>
    <Description("Indicates if this Translated TextBox starts in Read Only mode or not"), DefaultValue(False)> _
    Public Shadows Property [Readonly]() As Boolean
        Get
            Return MyBase.ReadOnly
        End Get
        Set(ByVal Value As Boolean)
            If Not Value = MyBase.ReadOnly Then
                MyBase.ReadOnly = Value
                If Value Then
                    If Not BackColor.Equals(_ReadOnlyBackColor) Then
                        _OriginalBackColor = BackColor
                    End If
                    BackColor = _ReadOnlyBackColor
                Else
                    BackColor = _OriginalBackColor
                End If

            End If
        End Set
    End Property



    'EVENTS:

    Private Sub FENRIZAIndTranslatedTextBox_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        ' Unsubscribes from the bound object and the form KeyDown hook so neither keeps a delegate
        ' to this disposed control, and disposes the button, which belongs to the parent's
        ' Controls rather than to this box.
        If TypeOf _SelectedObject Is FENRIZABaseClassItem Then
            RemoveHandler CType(_SelectedObject, FENRIZABaseClassItem).PropertyChanged, AddressOf HandleAutoBinding
        End If
        _SelectedObject = Nothing
        If _AttachedLookupButton IsNot Nothing Then
            If Not _AttachedLookupButton.IsDisposed Then
                RemoveHandler _AttachedLookupButton.Click, AddressOf HandleLookupClick
                _AttachedLookupButton.Dispose()
                _AttachedLookupButton = Nothing
            End If
        End If
        _AutoCompleteData = Nothing
        _SetFieldDefault = Nothing
        _FENRIZADisplayClassObject = Nothing
        Dim FindForm = Me.FindForm()
        If FindForm IsNot Nothing Then
            RemoveHandler FindForm.KeyDown, AddressOf HandleParentKeyDown
        End If
        If _FieldFilters IsNot Nothing Then
            For Each fv As FENRIZA.SharedRemoting.FENRIZAFilterValue In _FieldFilters
                fv = Nothing
            Next
            _FieldFilters.Clear()
        End If
        _FieldFilters = Nothing
    End Sub

    ''' <summary>
    ''' Double-click opens the same lookup as the button and the lookup key.
    ''' </summary>
    Private Sub FENRIZAIndTranslatedTextBox_DoubleClick(sender As Object, e As System.EventArgs) Handles Me.DoubleClick
        If Me.DesignMode Then
            Return
        End If
        LaunchLookup()
    End Sub

    ''' <summary>
    ''' Read-only boxes keep their text and selection. Otherwise autocomplete is built on first
    ''' entry, rejected text from the message-box path is put back, or the current text is recorded
    ''' as the baseline Validating compares against.
    ''' </summary>
    Private Sub FENRIZATranslatedTextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        If Me.DesignMode Then
            Return
        End If
        If Me.Readonly Then
            Return
        End If
        If AutoCompleteMode <> AutoCompleteMode.None AndAlso Not _AutocompletePopulated Then
            RedoAutoComplete()
        End If
        If Not _LastEntered = "" Then
            MyBase.Text = _LastEntered
        Else
            _CurrentText = Me.Text
        End If
        Me.SelectAll()

    End Sub


    Private Sub FENRIZATranslatedTextBox_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Validating
        If Me.DesignMode Then
            Return
        End If
        ' Translation runs only when the text changed since Enter. Displayed text that still
        ' carries a " - description" suffix is never looked up unless it was edited.
        If Not _CurrentText = Text Then
            Dim oSelectedValue As Object = GetValueFromDisplayValue(Text)
            ' The text matched a display value; the candidate is the matching item's value field,
            ' and handlers may cancel or replace it.
            If oSelectedValue IsNot Nothing Then
                Dim teArg As ValidateTranslationEventArgs = New ValidateTranslationEventArgs(GetValueFromDisplayValue(Text), Value, Text)
                RaiseEvent ValidateTranslation(Me, teArg)
                If teArg.Cancel Then
                    MyBase.Text = DoConversion()
                    ErrorText = teArg.ErrorText
                Else
                    Value = teArg.Value
                    ErrorText = ""
                    RaiseEvent ValueChangedByThisControl(Me, EventArgs.Empty)
                End If
            Else

                ' A lookup is optional here, so the typed text itself is offered as the value.
                If Not FENRIZALookupRequired Then
                    Dim vArg = New ValidateTranslationEventArgs(Text, Value, Text)
                    RaiseEvent ValidateTranslation(Me, vArg)
                    If vArg.Cancel Then
                        MyBase.Text = DoConversion()
                        ErrorText = vArg.ErrorText
                    Else
                        Value = vArg.Value
                        ErrorText = ""
                        RaiseEvent ValueChangedByThisControl(Me, EventArgs.Empty)
                    End If
                Else
                    'lookup IS required
                    If (Text.Trim = "") AndAlso FENRIZAAllowNull Then
                        ' A lookup is required but blank text is allowed: 0 is offered as the
                        ' empty value, and Text is reconverted from whatever value is committed.
                        Dim vArg = New ValidateTranslationEventArgs(0, Value, Text)
                        RaiseEvent ValidateTranslation(Me, vArg)
                        If vArg.Cancel Then
                            MyBase.Text = DoConversion()
                            ErrorText = vArg.ErrorText
                        Else
                            Value = vArg.Value
                            MyBase.Text = Me.DoConversion
                            ErrorText = ""
                            RaiseEvent ValueChangedByThisControl(Me, EventArgs.Empty)
                        End If
                    Else
                        'hey don't exist... change back
                        Dim entered As String = Text
                        ' Unmatched text when a lookup is required; temp holds the text for the
                        ' value still in place, used for reverting.
                        Dim temp As String = DoConversion()
                        ' Beeps here only on the message-box path; on the other path the ErrorText
                        ' setter beeps by itself.
                        If BeepOnError AndAlso ShowMessageBoxOnError Then
                            Beep()
                        End If
                        ' Cancelling keeps focus in the box, and _LastEntered lets Enter restore
                        ' the rejected text; without the message box the entry is reported through
                        ' ErrorText and validation proceeds.
                        If ShowMessageBoxOnError Then
                            e.Cancel = True
                            'this is outside their control, so messagebox
                            _LastEntered = entered
                            If Me.Parent IsNot Nothing Then
                                MsgBox("Invalid Value Entered: " & entered, MsgBoxStyle.Exclamation, "Invalid Value")
                                Text = entered
                            End If
                        Else
                            'otherwise just go back to the entered item -- prompt in ErrorText
                            ErrorText = "Invalid Value Entered: " & Text

                        End If

                        ' Without a message box the text reverts to the conversion of the value
                        ' still in place.
                        If Not ShowMessageBoxOnError Then
                            'autorevert
                            MyBase.Text = temp
                        End If


                    End If
                End If


            End If

        End If
    End Sub

    ''' <summary>
    ''' Reverse of DoConversion: finds the item whose display field equals the given text under
    ''' FENRIZAFilter and returns its value field, or Nothing when there is no collection or no
    ''' match.
    ''' </summary>
    Public Function GetValueFromDisplayValue(ByVal tdisplayValue As Object) As Object
        Dim oWk As IPTGBaseClassCollection = FENRIZADisplayClassObject
        If Not oWk Is Nothing Then
            Dim piBase As FENRIZABaseClassItem = oWk.GetItemByFieldValue(FENRIZALookupDisplayField, tdisplayValue, FENRIZAFilter)
            If Not piBase Is Nothing Then
                Return piBase.FieldbyName(FENRIZALookupValueField)
            End If
        End If
        Return Nothing
    End Function

#Region "Lookup Support"

    ''' <summary>
    ''' Runs from the form's KeyDown, enabled by KeyPreview in RedoAutoComplete, and directly from
    ''' OnKeyDown inside a grid; it acts only while this box has focus. Key bindings are resolved by
    ''' name on every key press.
    ''' </summary>
    Protected Sub HandleParentKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If Me.Focused Then
            Select Case e.KeyData
                ' Select Case takes the first matching binding, so if two names share keys the
                ' earlier case wins.
                Case CourtControlsGlobals.GetKeybindByName("CancelOperation")
                    ' Discards typing: both the restore text and the visible text become the
                    ' conversion of the current value.
                    _LastEntered = DoConversion()
                    Text = DoConversion()
                Case CourtControlsGlobals.GetKeybindByName("TemplateEdit")
                    LaunchEditor()
                Case CourtControlsGlobals.GetKeybindByName("FieldInfo")
                    ShowPropertyInfo()
                ' Tab is re-sent only inside a C1FlexGrid, so focus moves on within the grid.
                Case Keys.Tab 'tab OUT
                    If (TypeOf Me.Parent Is C1FlexGrid) Then
                        SendKeys.Send("{TAB}")
                    End If
                ' Only this key is marked handled, and only when F9 lookups are allowed.
                Case CourtControlsGlobals.GetKeybindByName("DoLookup")
                    If Me.FENRIZAAllowF9Lookup Then
                        LaunchLookup()
                        e.Handled = True
                    End If

            End Select

        End If

    End Sub


    ''' <summary>
    ''' Opens a modal property-info form for the bound object and value field.
    ''' </summary>
    Public Sub ShowPropertyInfo()
        Dim oInfo As DradaNo.frmClassPropertyInfo = New DradaNo.frmClassPropertyInfo
        oInfo.ClassInfoControl.SelectedObject = FENRIZASelectedObject
        oInfo.ClassInfoControl.SelectedField = FENRIZAValueFieldName
        oInfo.ClassInfoControl.SourceControl = Me
        oInfo.ShowDialog()
    End Sub

    ''' <summary>
    ''' Order: raise LookupRequestedBeforeForm, find a field default, build columns, configure
    ''' frmLookup, raise LookupRequested, show the dialog, then validate and commit the selection.
    ''' It stops quietly when a handler declines, no bound item or field default exists, or
    ''' LookupColumns is blank.
    ''' </summary>
    Public Sub LaunchLookup()

        If Me.DesignMode Then
            Return
        End If
        Dim ev As New IndLookupRequestedEventArgs(Nothing)
        RaiseEvent LookupRequestedBeforeForm(Me, ev)
        If ev.ShowLookup Then
            ' A lookup needs either a bound FENRIZABaseClassItem or an applied field default.
            If Not TypeOf FENRIZASelectedObject Is FENRIZABaseClassItem AndAlso _SetFieldDefault Is Nothing Then
                Return
            End If


            Dim piBase As FENRIZABaseClassItem
            Dim dd As FENRIZA.Court.Business.cFieldDefault = _SetFieldDefault
            If dd Is Nothing Then
                piBase = CType(FENRIZASelectedObject, FENRIZABaseClassItem)
                'get the field value
                dd = CourtControlsGlobals.Globals.FieldDefaults_GetByTableNameFieldName(piBase.GetTableName, FENRIZAValueFieldName)
                ' Without a record nothing is shown; only the warning is logged.
                If dd Is Nothing Then
                    CourtControlsGlobals.Globals.LogMessage(piBase.GetTableName & "." & FENRIZAValueFieldName & " has no Field Default value in tblFieldDefaults!", Nothing, TraceEventType.Warning, False)
                End If

            End If

            If Not dd Is Nothing Then

                Dim ProspectiveColumns As DradaNo.FENRIZAColumnCollection = Nothing
                If Not dd.LookupColumns.Trim = "" Then
                    Try
                        ProspectiveColumns = CType(DeserializeXMLToObject(dd.LookupColumns, GetType(DradaNo.FENRIZAColumnCollection)), DradaNo.FENRIZAColumnCollection)
                        ProspectiveColumns.DefaultSortField = dd.LookupSortOrder
                        If Not dd.LookupCaption.Trim = "" Then
                            ProspectiveColumns.FormCaption = dd.LookupCaption
                        End If

                        ' Using disposes the form once the dialog closes.
                        Using oLookup As New FENRIZA.DradaNo.frmLookup("", Nothing)
                            oLookup.DataSource = FENRIZADisplayClassObject

                            oLookup.ShowSearch = True
                            oLookup.LookupControl.GridColumns = ProspectiveColumns
                            'use field name instead of property to get to inner controls...
                            oLookup.LookupControl.ValueFieldName = FENRIZALookupValueField
                            ' The autocomplete source built by RedoAutoComplete is shared with the
                            ' dialog together with the field names it needs to map entries back to
                            ' values.
                            If Not AutoCompleteCustomSource Is Nothing Then
                                oLookup.LookupControl.MyAutoCompleteSource = AutoCompleteCustomSource
                                oLookup.LookupControl.MyAutoCompleteSourceDisplayFieldName = FENRIZALookupDisplayField
                                oLookup.LookupControl.MyAutoCompleteDisplayClass = FENRIZADisplayClassObject.GetTableName
                                oLookup.LookupControl.MyAutoCompleteValueFieldName = FENRIZALookupValueField
                                oLookup.LookupControl.MyAutoCompleteDescriptionFieldName = FENRIZALookupDescriptionField

                                If LookupFieldDefault IsNot Nothing Then
                                    oLookup.LookupControl.MyLookupFields = LookupFieldDefault.LookupFields()
                                End If
                            End If

                            ' The dialog is filtered only when FilterLookupWindow is on; the box's
                            ' own conversion always filters.
                            If FilterLookupWindow Then
                                oLookup.FENRIZAFilter = FENRIZAFilter
                            End If
                            Dim result As DialogResult = DialogResult.OK


                            Dim iave As New IndLookupRequestedEventArgs(oLookup)
                            RaiseEvent LookupRequested(Me, iave)
                            If iave.ShowLookup Then
                                result = oLookup.ShowDialog()
                                ' A read-only box ignores the selection even after OK. The tab
                                ' keystroke is queued first, then the selected value goes through
                                ' ValidateTranslation with an empty text.
                                If result = DialogResult.OK AndAlso Not Me.Readonly Then
                                    If FENRIZATabAfterLookup Then
                                        SendKeys.Send("{TAB}")
                                    End If
                                    Dim oArgs As ValidateTranslationEventArgs = New ValidateTranslationEventArgs(oLookup.SelectedValue, Value, "")
                                    RaiseEvent ValidateTranslation(Me, oArgs)
                                    If oArgs.Cancel Then
                                        MyBase.Text = DoConversion()
                                        ErrorText = oArgs.ErrorText
                                    Else
                                        'set value!
                                        Value = oArgs.Value
                                        MyBase.Text = Me.DoConversion
                                        ErrorText = ""
                                        RaiseEvent ValueChangedByThisControl(Me, EventArgs.Empty)
                                    End If


                                End If
                            End If

                        End Using
                    Catch ex As Exception
                        ' Any error while building or showing the lookup is logged as a warning
                        ' instead of reaching the caller.
                        CourtControlsGlobals.Globals.LogMessage("Could not View Lookup for " & dd.FieldTableName & "." & FENRIZAValueFieldName & " on " & Me.Name & ": " & ex.Message, ex, TraceEventType.Warning, False)
                    End Try
                End If
            End If


        End If

    End Sub
    ''' <summary>
    ''' Shared and independent of the instance; opens the object explorer maximized and modal.
    ''' </summary>
    Public Shared Sub LaunchEditor()

        'this is a hook into our object editor for basclass objects
        Dim oEditor As frmFENRIZAObjectExplorer = New frmFENRIZAObjectExplorer()
        oEditor.WindowState = FormWindowState.Maximized
        oEditor.ShowDialog()

    End Sub

    ''' <summary>
    ''' Reparenting can change the owning form, so the key hook and autocomplete list are rebuilt
    ''' for the new parent.
    ''' </summary>
    Protected Sub TextBox_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ParentChanged
        If Me.DesignMode Then
            Return
        End If
        If Me.Parent IsNot Nothing Then
            If Not Me.Parent.IsDisposed AndAlso Not Me.IsDisposed Then
                RedoAutoComplete()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Runs only at run time outside a designer site and not during _InInit. Removing the handler
    ''' before adding it keeps repeated calls to one subscription. KeyPreview is set so the form
    ''' sees keys before this box does.
    ''' </summary>
    Public Sub RedoAutoComplete()
        If Me.DesignMode Then
            Return
        End If
        If Me.Site Is Nothing AndAlso Not _InInit Then


            Dim FindForm = Me.FindForm
            If Not FindForm Is Nothing Then
                FindForm.KeyPreview = True
                RemoveHandler FindForm.KeyDown, AddressOf HandleParentKeyDown
                AddHandler FindForm.KeyDown, AddressOf HandleParentKeyDown
            End If
            ' With autocomplete off the custom source is left as it was.
            If Not AutoCompleteMode = AutoCompleteMode.None Then
                AutoCompleteCustomSource = GetAutocompleteData()
                AutoCompleteSource = AutoCompleteSource.CustomSource
            End If

        End If

    End Sub


    ''' <summary>
    ''' Needs a display field and a collection; otherwise it returns the previous list, which may be
    ''' Nothing. Collections implementing IAutoCompleteSupport supply the list themselves; other
    ''' collections are walked item by item.
    ''' </summary>
    Public Function GetAutocompleteData() As AutoCompleteStringCollection
        If Me.DesignMode Then
            Return New AutoCompleteStringCollection
        End If
        If FENRIZALookupDisplayField.Trim <> "" Then
            Dim oWk As IPTGBaseClassCollection = FENRIZADisplayClassObject

            If oWk IsNot Nothing Then
                If GetType(SharedRemoting.IAutoCompleteSupport).IsAssignableFrom(oWk.GetType) Then
                    Dim ioWk As SharedRemoting.IAutoCompleteSupport = CType(oWk, SharedRemoting.IAutoCompleteSupport)
                    _AutoCompleteData = ioWk.GetAutoCompleteData(FENRIZALookupDisplayField, Me.FENRIZAFilter)

                Else

                    Dim piItem As FENRIZABaseClassItem
                    _AutoCompleteData = New AutoCompleteStringCollection
                    Dim cr As Boolean = True
                    Dim szShowItem As String

                    ' The collection is sorted by the display field for the walk, and the string
                    ' Sort returns is passed back to Sort after the loop.
                    Dim szSortField As String = oWk.Sort(FENRIZALookupDisplayField)
                    ' An item is skipped when its trimmed display text is empty, when it fails
                    ' FENRIZAFilter (applied only if a filter field is set), or when it fails any
                    ' column filter. For example, an item passing the main filter but failing one
                    ' SearchText filter is left out.
                    For Each piItem In CType(oWk.InnerList(), List(Of Object))
                        cr = True

                        szShowItem = StringUtils.GetString(piItem.FieldbyName(FENRIZALookupDisplayField), "").Trim()

                        If szShowItem.Length = 0 Then
                            Continue For
                        ElseIf FENRIZAFilter IsNot Nothing AndAlso FENRIZAFilter.Field IsNot Nothing AndAlso FENRIZAFilter.Field.Trim.Length > 0 Then
                            If Not FENRIZAFilter.DoCompare(piItem.FieldbyName(FENRIZAFilter.Field), Nothing) Then
                                Continue For
                            End If

                        End If

                        'special filter items added with FENRIZAColumnCollections
                        For Each fv As FENRIZA.SharedRemoting.FENRIZAFilterValue In _FieldFilters
                            ' A column filter whose Field is blank is ignored; the first failing
                            ' filter ends the check for that item.
                            If fv IsNot Nothing AndAlso fv.Field.Trim.Length > 0 AndAlso Not fv.DoCompare(piItem.FieldbyName(fv.Field), Nothing) Then
                                cr = False
                                Exit For
                            End If
                        Next

                        If cr Then
                            _AutoCompleteData.Add(szShowItem)
                        End If

                    Next
                    oWk.Sort(szSortField)
                End If

                _AutocompletePopulated = True

            End If

        End If


        Return _AutoCompleteData
    End Function
    ''' <summary>
    ''' Case-insensitive prefix test against the autocomplete entries; with entries "AB12" and
    ''' "AC3", "a" and "ab" pass but "ad" fails, and an empty string passes whenever any entry
    ''' exists.
    ''' </summary>
    Protected Function StartsWithOk(ByVal psString As String) As Boolean
        psString = psString.ToLower
        Dim iWk As List(Of String) = New List(Of String)
        For iloopIndex As Integer = 0 To _AutoCompleteData.Count - 1
            iWk.Add(_AutoCompleteData(iloopIndex))
        Next
        Return iWk.Where(Function(x) x.ToLower.StartsWith(psString)).FirstOrDefault IsNot Nothing
    End Function


    ''' <summary>
    ''' Clears the error mark once the timeout elapses; the ErrorText setter stops the timer again.
    ''' </summary>
    Private Sub RemoveErrorTimer_Elapsed(ByVal sender As Object, ByVal e As System.EventArgs) Handles RemoveErrorTimer.Tick
        Me.RemoveErrorTimer.Stop()
        Me.ErrorText = ""
    End Sub

#End Region


    ''' <summary>
    ''' Layout can come before or after configuration, so each pass tries to create the button.
    ''' </summary>
    Private Sub FENRIZAIndTranslatedTextBox_Layout(sender As Object, e As System.Windows.Forms.LayoutEventArgs) Handles Me.Layout
        'when layout changes, reposition.
        InitLookupButton()
    End Sub

    ''' <summary>
    ''' The button is not a child of this box, so width and position changes have to be copied to it
    ''' here.
    ''' </summary>
    Private Sub FENRIZAIndTranslatedTextBox_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        'when layout changes, reposition.
        InitLookupButton()
        If _AttachedLookupButton IsNot Nothing Then
            _AttachedLookupButton.Top = Me.Top + 1
            _AttachedLookupButton.Left = Me.Left + Me.Width + BUTTON_PADDING
        End If
    End Sub


    'let's try the flexgrid antics here!
    Private Sub FENRIZAIndTranslatedTextBox_LostFocus(sender As Object, e As System.EventArgs) Handles Me.LostFocus
        ' Inside a grid the button is hidden when the editor loses focus.
        If Not _AttachedLookupButton Is Nothing AndAlso TypeOf Me.Parent Is C1FlexGrid Then
            _AttachedLookupButton.Visible = False
        End If

    End Sub

#Region "Base Class Overrides"

    ''' <summary>
    ''' Inside a C1FlexGrid the shortcut keys are handled from this control's own KeyDown before
    ''' base processing.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(e As System.Windows.Forms.KeyEventArgs)
        If TypeOf Me.Parent Is C1FlexGrid Then
            HandleParentKeyDown(Me, e)
        End If
        MyBase.OnKeyDown(e)
    End Sub

    ''' <summary>
    ''' Registers a TabMessageFilter for the whole application when the box is hosted in a
    ''' C1FlexGrid.
    ''' </summary>
    Protected Overrides Sub InitLayout()
        MyBase.InitLayout()
        If TypeOf Me.Parent Is C1FlexGrid Then
            Application.AddMessageFilter(New TabMessageFilter(Me))
        End If
    End Sub

    ''' <summary>
    ''' A typed Tab character is marked handled so no tab is inserted, and the base still sees the
    ''' event. Other keys are uppercased if required, then checked against autocomplete when the box
    ''' is focused, a lookup is required and the list is built.
    ''' </summary>
    Protected Overrides Sub OnKeyPress(e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = ChrW(Keys.Tab) Then
            'do NOT handle tabs.
            e.Handled = True
            MyBase.OnKeyPress(e)
        Else

            If Me._ForceUpper Then
                e.KeyChar = Char.ToUpper(e.KeyChar)
            End If

            'autocomplete checking...
            If Me.Focused AndAlso FENRIZALookupRequired AndAlso _AutocompletePopulated Then
                ' Control characters such as backspace (code 8) skip the check, so deleting is
                ' never blocked.
                If Not Asc(e.KeyChar) < 32 Then
                    Dim szWk As String
                    ' The candidate is the text with the key in place of the current selection.
                    ' With SuggestAppend the appended suggestion is selected, so typing replaces
                    ' it. For example, Text "DUI" with "UI" selected (start 1, length 2) and key
                    ' "W" gives "DW", which is rejected when no entry starts with "dw".
                    szWk = Me.Text.Substring(0, Me.SelectionStart) _
                            & e.KeyChar _
                            & Me.Text.Substring(Me.SelectionStart + Me.SelectionLength, Me.Text.Length - (Me.SelectionStart + Me.SelectionLength))
                    If Not StartsWithOk(szWk) Then
                        'throw it away...
                        e.Handled = True
                        If BeepOnError Then
                            Beep()
                        End If
                    End If
                End If


            End If
            If Not e.Handled Then
                MyBase.OnKeyPress(e)
            End If


        End If
    End Sub


    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
    End Sub

#End Region

#Region "C1FlexGrid Editor Support"

    ''' <summary>
    ''' With UseTextOnFlexGrid the cell value becomes Value, which converts it for display;
    ''' AcceptsTab lets Tab reach the editor's key handling.
    ''' </summary>
    Public Sub C1EditorInitialize(ByVal pvalue As Object, ByVal attributes As System.Collections.IDictionary) Implements C1.Win.C1FlexGrid.IC1EmbeddedEditor.C1EditorInitialize
        If Me.UseTextOnFlexGrid Then
            Me.Value = pvalue
        End If
        'review the attributes for special processing and set the value
        Me.AcceptsTab = True
        _dropped = False
    End Sub

    ''' <summary>
    ''' With UseTextOnFlexGrid the text itself is the cell value. Otherwise it mirrors Validating
    ''' without events or message boxes and returns the resulting Value, not the text.
    ''' </summary>
    Public Function C1EditorGetValue() As Object Implements C1.Win.C1FlexGrid.IC1EmbeddedEditor.C1EditorGetValue
        If Me.UseTextOnFlexGrid Then
            Return Me.Text
        Else
            If Not _CurrentText = Me.Text Then
                Dim oSelectedValue As Object = GetValueFromDisplayValue(Me.Text)
                If oSelectedValue IsNot Nothing Then
                    Value = GetValueFromDisplayValue(Me.Text)
                    ErrorText = ""
                Else
                    If Not FENRIZALookupRequired Then
                        'need this
                        If Me.FENRIZADisplayClassObject.GetFieldTypeByName(FENRIZALookupValueField) Is GetType(Int32) AndAlso Not IsNumeric(Me.Text) AndAlso Not Me.Text.Trim = "" Then
                            ' An Int32 value field cannot hold free text, so non-numeric text such
                            ' as "abc" stores 0 and logs a warning, while "42" is stored as typed.
                            Value = 0
                            CourtControlsGlobals.Globals.LogMessage("On " & Name & " ttb - Field Default for: " & Me.FENRIZADisplayClassObject.GetTableName & "." & FENRIZAValueFieldName & " is an Int32 field, but has LookupRequired off, and is returning a text value.  It is very likely you need to set this field default to have LookupRequired on!", Nothing, TraceEventType.Warning, False)
                        Else
                            Value = Me.Text
                        End If

                        ErrorText = ""
                    Else
                        'lookup IS required
                        If (Me.Text.Trim = "") AndAlso FENRIZAAllowNull Then
                            ' Blank text with nulls allowed stores 0 and clears the visible text.
                            Value = 0
                            MyBase.Text = ""
                            ErrorText = ""
                        Else
                            'hey don't exist... change back
                            Dim entered As String = Text
                            Dim temp As String = DoConversion()
                            ErrorText = "Invalid Value Entered: " & Text
                            ' When the value in place converts to blank (no match with an empty
                            ' InvalidItemText), the value is reset: 0 for an Int32 value field,
                            ' otherwise Nothing.
                            If temp.Trim = "" Then
                                If Me.FENRIZADisplayClassObject.GetFieldTypeByName(FENRIZALookupValueField) Is GetType(Int32) Then
                                    Value = 0
                                Else

                                    Value = Nothing
                                End If
                            End If
                            If Not ShowMessageBoxOnError Then
                                'use the conversino that we have left in Text
                                MyBase.Text = temp
                            End If
                        End If
                    End If
                End If

            End If

            Return Value

        End If

    End Function
    Protected Overrides Function IsInputKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Dim bRet As Boolean = MyBase.IsInputKey(keyData)
        Return bRet
    End Function
    Public Function C1EditorGetStyle() As System.Drawing.Design.UITypeEditorEditStyle Implements C1.Win.C1FlexGrid.IC1EmbeddedEditor.C1EditorGetStyle
        Return Nothing
    End Function

    ''' <summary>
    ''' True ends grid editing: the StartEdit binding, Tab (which is also re-sent so the grid moves
    ''' on) and Shift+Tab; any other key keeps the editor open.
    ''' </summary>
    Protected Function C1EditorKeyDownFinishEdit(e As KeyEventArgs) As Boolean Implements IC1EmbeddedEditor.C1EditorKeyDownFinishEdit
        Select Case e.KeyData
            Case CourtControlsGlobals.GetKeybindByName("StartEdit")
                Return True
            Case Keys.Tab
                SendKeys.Send("{TAB}")
                Return True
            Case (Keys.Shift Or Keys.Tab)
                Return True
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Fills the cell rectangle the grid supplies.
    ''' </summary>
    Protected Sub C1EditorUpdateBounds(ByVal rc As Rectangle) Implements C1.Win.C1FlexGrid.IC1EmbeddedEditor.C1EditorUpdateBounds
        Me.Left = rc.Left
        Me.Top = rc.Top
        Me.Width = rc.Width
        Me.Height = rc.Height
    End Sub

    ''' <summary>
    ''' Cell display text is the value's ToString, or "" for Nothing.
    ''' </summary>
    Protected Function C1EditorFormat(ByVal value As Object, ByVal mask As String) As String Implements C1.Win.C1FlexGrid.IC1EmbeddedEditor.C1EditorFormat
        ' return formatted text for display (if different from the editor)
        If value Is Nothing Then Return ""
        Return value.ToString
    End Function

    ''' <summary>
    ''' Calls C1EditorGetValue for its side effects, which commit Value and set ErrorText, so the
    ''' cell counts as valid exactly when no error message remains.
    ''' </summary>
    Protected Function C1EditorValueIsValid() As Boolean Implements C1.Win.C1FlexGrid.IC1EmbeddedEditor.C1EditorValueIsValid
        'return true if current value is valid
        ' show error flag if not...

        Me.C1EditorGetValue()   'sets any errors

        Return (Me.ErrorText = "")
    End Function

#End Region

    ''' <summary>
    ''' For the paste message PasteRequested is raised, and a cancelled request keeps the message
    ''' from the base text box; every other message passes straight through.
    ''' </summary>
    <DebuggerStepThrough()> _
    Protected Overrides Sub WndProc(ByRef m As Message)
        'Inspect the Windows message
        Dim goodToPaste = True

        Select Case m.Msg
            Case &H302
                'cancel paste if app asks
                Dim cea As New CancelEventArgs(False)
                RaiseEvent PasteRequested(Me, cea)
                goodToPaste = Not cea.Cancel
        End Select

        If goodToPaste Then
            MyBase.WndProc(m)
        End If
    End Sub


End Class
