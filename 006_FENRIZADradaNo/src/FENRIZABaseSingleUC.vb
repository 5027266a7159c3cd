Imports System.Reflection
Imports FENRIZA.SharedRemoting.Attributes
Imports FENRIZA.Shared
Imports FENRIZA.SharedRemoting
Imports FENRIZALib

''' <summary>
'''  Base Control Class that all single Item user controls should be based off of
''' </summary>
''' <remarks></remarks>
<System.ComponentModel.Description("Base Control Class that all single Item user controls should be based off of")> _
Public Class FENRIZABaseSingleUC

       'A collection to remember that when we gain focus on a TextBox,
       'whether mouse-up events should initialize MRU selection or leave
       'its choice to the user.
       Protected _ShouldSelectCollection As New System.Collections.Specialized.HybridDictionary

       ''' <summary>
       ''' Created in OnLoad with a random interval of 50 to 254 ms, because Random.Next excludes
       ''' its upper bound. It ticks once to raise ClassLoadBegin and is then disposed, so that
       ''' event always comes after the Load event.
       ''' </summary>
       Protected WithEvents _controlTimer As System.Windows.Forms.Timer

       ''' <summary>
       ''' Temporary Storage for the CLass Object Until Everything is Loaded
       ''' </summary>
       Protected WithEvents _ClassObject As FENRIZABaseClassItem = Nothing

       ''' <summary>
       ''' Base class used to cast the _ClassObject item to a proper type
       ''' </summary>
       Protected _ClassType As Type = GetType(FENRIZABaseClassItem)

       ''' <summary>
       ''' Set once OnLoad has finished loading the control
       ''' </summary>
       Protected _BaseUCLoadComplete As Boolean = False

       ''' <summary>
       ''' Caches getter delegates by property name, filled by GetPropertyByName. Dispose clears it
       ''' and sets it to Nothing.
       ''' </summary>
       Protected _PropertySetters As New Hashtable

       ''' <summary>
       '''  Event fired when Control is fully populated with data from Class after a save
       ''' </summary>
       Public Event ClassLoadComplete(sender As Object, e As EventArgs)
       ''' <summary>
       ''' Event fired BEFORE control is populated with data from Class
       ''' </summary>
       Public Event ClassLoadBegin(sender As Object, e As EventArgs)

       ''' <summary>
       ''' Event fired BEFORE the control is about to be saved
       ''' </summary>
       Public Event ClassSaveBegin(sender As Object, e As EventArgs)

       ''' <summary>
       ''' Event fired when the value in the control is saved and all validations completed
       ''' </summary>
       Public Event ClassSaveComplete(sender As Object, e As EventArgs)

       '''<Event>
       ''' <summary>
       ''' All System Keys defined in Enumeration CommandKey in the shared library are passed on to this control from the form
       ''' </summary>
       Public Event ParentKeyDown(ByVal sender As Object, e As KeyEventArgs)

       ''' <summary>
       ''' Event fired when a binding value is about to be set to a Class Field value
       ''' </summary>
       Public Event ParseBindValue(ByVal sender As Object, ByVal e As System.Windows.Forms.ConvertEventArgs)

       ''' <summary>
       ''' Forwarded from _ClassObject.PropertyChanged with the original sender.
       ''' </summary>
       <System.ComponentModel.Description("Event fired when any field in the class's value changes.  Arguments show field name.")> _
       Public Event ClassValueChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs)

       Public Event TooltipRequested(sender As Object, e As PopupEventArgs)

       '''<Event>
       ''' <summary>
       ''' Event fired when any field in the class's value changes.  Arguments show field name.
       ''' </summary>
       <System.ComponentModel.Description("Event fired when any field in the class's value changes.  Arguments show field name.")> _
       <System.ComponentModel.Category("Child Events")> _
       Public Event ChildValueChanged(sender As Object, e As BaseItemChangedEventArgs)


       '''<Event>
       ''' <summary>
       ''' Event fired when an item is added to a child collection UNDER this class's item
       ''' </summary>
       <System.ComponentModel.Description("Event fired when a collection under the child has an item added.")> _
       <System.ComponentModel.Category("Child Events")> _
       Public Event ChildItemAdded(sender As Object, e As ItemAddedEventArgs)

	'''<Event>
	''' <summary>
	''' Event fired when a collection under the child has an item removed.
	''' </summary>
	<System.ComponentModel.Description("Event fired when a collection under the child has an item removed.")> _
	<System.ComponentModel.Category("Child Events")> _
	Public Event ChildItemRemoved( sender As Object, e As ItemRemovedEventArgs )


       '''<event>
       ''' <summary>
       ''' Event fired when read only is about to be set per control.
       ''' </summary>
       <System.ComponentModel.Description("Event fired when read only is about to be set per control.")> _
       Public Event ReadOnlyBeingSet(sender As Object, e As ReadOnlyBeingSetEventArgs)

       Public Sub New()
		MyBase.New()

		'This call is required by the Component Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call.


	End Sub

	''' <summary>
	''' Constructor Must Take in a ptgclassitem of some nature
	''' </summary>
	''' <param name="pcClassObject"></param>
	''' <remarks></remarks>
	Public Sub New(ByVal pcClassObject As FENRIZABaseClassItem)
		MyBase.New()

		' Set before InitializeComponent. Because the field is WithEvents, PropertyChanged and
		' Child* events are forwarded from this point on.
		_ClassObject = pcClassObject

		'This call is required by the Component Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call.
           If pcClassObject IsNot Nothing AndAlso pcClassObject.ParentCollection IsNot Nothing Then
               Dim ClassParent As FENRIZABaseClassItem

               ClassParent = pcClassObject.ParentCollection?.ParentItem
               If ClassParent IsNot Nothing Then
                   ' A court code is derived only when the parent item comes from "tblCase",
                   ' through CourtType and then Court. Any missing link leaves CourtCode as "".
                   If ClassParent.GetTableName = "tblCase" Then
                       Dim CourtType As FENRIZABaseClassItem = TryCast(ClassParent.FieldByName("CourtType"), FENRIZABaseClassItem)
                       If CourtType IsNot Nothing Then
                           Dim Court As FENRIZABaseClassItem = TryCast(CourtType.FieldByName("Court"), FENRIZABaseClassItem)
                           If Court IsNot Nothing Then
                               _courtCode = Court.FieldByName("CourtCode").ToString
                           End If
                       End If
                   End If

               End If
           End If

       End Sub



       ''' <summary>
       ''' VB runs this initializer right after MyBase.New and before the rest of the constructor,
       ''' so it does not overwrite the code set there.
       ''' </summary>
       Dim _courtCode As String = ""
       Public ReadOnly Property CourtCode As String
           Get
               Return _courtCode
           End Get
       End Property

       Public ReadOnly Property TimerTickLoad As Boolean
           Get
               Return _timeTickLoad
           End Get
       End Property

       Public ReadOnly Property IsLoading As Boolean
           Get
               Return _loadingControl
           End Get
       End Property

       Public ReadOnly Property BaseUCLoadComplete As Boolean
           Get
               Return _BaseUCLoadComplete
           End Get
       End Property

       ''' <summary>
       ''' gets the parent form if and only if the parent form is a FENRIZAForm 
       ''' then we return the handle to the FENRIZAForm
       '''  otherwise return NOTHING
       ''' </summary>
       <System.ComponentModel.Browsable(False), System.ComponentModel.Description("Gets the Object handle to the Parent FENRIZA Form"), System.ComponentModel.Category("FENRIZA")>
	Public ReadOnly Property ParentFENRIZAForm() As FENRIZAForm
		Get
			If TypeOf Me.ParentForm Is FENRIZAForm Then
				Return Me.ParentForm
			Else
				Return Nothing
			End If
		End Get
	End Property

       Public Function FindParentFENRIZAForm() As FENRIZAForm
           ' Falls back to FindForm when ParentForm is not a FENRIZAForm. Either way, only a
           ' FENRIZAForm is returned.
           If ParentFENRIZAForm IsNot Nothing Then
               Return ParentFENRIZAForm
           Else
               Dim pForm As Form = FindForm()

               If TypeOf pForm Is FENRIZAForm Then
                   Return pForm
               Else

                   pForm = Nothing
                   Return Nothing
               End If
           End If
       End Function

       Private _loadingControl As Boolean = False
       Private _timeTickLoad As Boolean = False

       ''' <summary>
       ''' Set the Class Class Object.  On Get, returns the collection associated with the class object running in this class.
       ''' Property should be made read only in the overriding Implementation of each derived class
       ''' </summary>
       ''' <value></value>
       ''' <returns></returns>
       ''' <remarks></remarks>
       <System.ComponentModel.Category("FENRIZA"), System.ComponentModel.Description(" Get or set the associated FENRIZA Class Value"), System.ComponentModel.DefaultValue("")>
	Public Overridable Property ClassObject() As _
		FENRIZABaseClassItem
		Get
			Return _ClassObject
		End Get
		Set( ByVal value As FENRIZABaseClassItem )
			Dim LoadRefresh As Boolean = False

			If _ClassObject Is Nothing Then LoadRefresh = True

			' _ClassObject is WithEvents, so this assignment moves the PropertyChanged and
			' Child* handlers from the old object to the new one.
			_ClassObject = value
               ' Resets the assigner on the first assignment (previous object Nothing) or once
               ' OnLoad has finished. Assigning a replacement while the control is still loading
               ' skips the reset.
               If LoadRefresh OrElse _BaseUCLoadComplete Then
                   Dim Assigner As FENRIZAClassAssigner = GetAssignerObject()
                   If Assigner IsNot Nothing Then
                       Assigner.Reset(Me)
                   End If
               End If
           End Set
	End Property

       ''' <summary>
       ''' set the property for the Class Class Type
       ''' </summary>
       ''' <value></value>
       ''' <returns></returns>
       ''' <remarks></remarks>
       <System.ComponentModel.Editor(GetType(SingleItemTypeSelector), GetType(System.Drawing.Design.UITypeEditor)), System.ComponentModel.Description("Gets/Sets the Single Item Class System Type (must be FENRIZABaseItem Derived)"), System.ComponentModel.Category("FENRIZA"), System.ComponentModel.DefaultValue(GetType(FENRIZABaseClassItem))>
	Public Overridable Property ClassType() _
		As Type
		Get
			Return _ClassType
		End Get
		Set( ByVal value As Type )
			_ClassType = value
		End Set
	End Property

	''' <summary>
	''' Returns the Class name for this control as a String
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	<System.ComponentModel.Category("FENRIZA"), System.ComponentModel.Description("Returns the Class name for this control as a String")>
	Public Overridable ReadOnly Property ClassName() As String
		Get
			If _ClassType IsNot Nothing Then
				If _ClassType Is GetType( FENRIZABaseClassItem ) Then
					Return "(Please Set ClassType First)"
				Else
					' The type must carry a FENRIZATableInfo attribute, inherited ones
					' included. With none, indexing the empty array throws.
					Dim theDBTableInfoAttr As FENRIZATableInfo = _
						( _
							CType _
							( _
								_ClassType.GetCustomAttributes _
								( _
									GetType(FENRIZATableInfo), True _
								)( 0 ), FENRIZATableInfo _
							) _
						)

					Return theDBTableInfoAttr.GetSingleName
				End If
			End If
			Return "(Nothing)"
		End Get
	End Property

	''' <summary>Gets the parent collection control that keeps track of whether or not it is dirty/allowed to exit.</summary>
	''' <returns>The nearest parent collection control, or Nothing.</returns>
	<System.ComponentModel.Category("FENRIZA")>
	Public Overridable Property ParentCollectionControl() As _
		FENRIZABaseCollectionUC
		Get
			' Walks through all ancestors and returns the nearest FENRIZABaseCollectionUC,
			' not just the direct parent.
			Dim parent_control As System.Windows.Forms.Control = Me.Parent
			Do Until parent_control Is Nothing
				If TypeOf (parent_control) Is FENRIZABaseCollectionUC Then _
					Return DirectCast(parent_control, FENRIZABaseCollectionUC)
				parent_control = parent_control.Parent
			Loop
			Return Nothing
		End Get
		Set( ByVal value As FENRIZABaseCollectionUC )
			' Assigning Nothing is ignored, so this setter cannot detach the control.
			If Not value Is Nothing Then
				Me.Parent = value
			End If
		End Set
	End Property


	Protected Function PopulateControl( ByVal pcControl As System.Windows.Forms.Control ) As Integer
		Dim iCounter As Integer = 0
		Dim sPrefix As String = String.Empty
		Dim sName As String = String.Empty


		If pcControl.Controls.Count > 0 Then
			For Each uControl As System.Windows.Forms.Control In pcControl.Controls
				iCounter += PopulateControl (uControl)
			Next
		End If

		' Names are a three-letter prefix plus a field name, e.g. "txtCaseNumber" maps to
		' field "CaseNumber". Names of three characters or fewer are skipped here, though
		' their children were already processed above.
		If pcControl.Name.Length > 3 Then
			sPrefix = pcControl.Name.Substring( 0, 3 ).ToLower
			sName = pcControl.Name.Substring(3)

			'''  MUST HAVE AN OBJECT FOR THIS TO WORK !!
			If ClassObject Is Nothing Then _
				Return iCounter
			If Not ClassObject.FieldExists(sName) Then
				Return iCounter
			End If


			Select Case True
				Case TypeOf pcControl Is Label
					DirectCast(pcControl, Label).Text = (ClassObject.FieldByName(sName)).ToString

					' An "lbd" label shows the field name itself, overwriting the value set
					' above. Only these labels are counted.
					If sPrefix = "lbd" Then
						DirectCast(pcControl, Label).Text = sName
						iCounter += 1
					End If

				Case TypeOf pcControl Is TextBox
					DirectCast(pcControl, TextBox).Text = (ClassObject.FieldByName(sName)).ToString
					iCounter += 1

				Case TypeOf pcControl Is ComboBox
					DirectCast(pcControl, ComboBox).SelectedValue = ClassObject.FieldByName(sName)
					iCounter += 1

				Case TypeOf pcControl Is DateTimePicker, TypeOf pcControl Is FENRIZADateBox
					Dim theDate As Date = ClassObject.FieldByName(sName)
					' 1/1/1900 is treated as an empty date, and the database's current date
					' and time is shown instead.
					If theDate = #1/1/1900# Then
						DirectCast(pcControl, DateTimePicker).Value = _ClassObject._DB.GetCurrentDateTime
					Else
						DirectCast(pcControl, DateTimePicker).Value = theDate
					End If
					iCounter += 1

				' Unhandled types return before Refresh.
				Case Else
					Return iCounter
			End Select

			pcControl.Refresh()
		End If

		Return iCounter
	End Function

	Public Function GetAssignerObject() As FENRIZAClassAssigner
		' Matches only fields declared exactly as FENRIZAClassAssigner, and returns the first
		' one even when it holds Nothing; LoadControl skips empty fields instead. GetFields
		' does not return private fields declared in base classes.
		Dim fiFields() As FieldInfo = Me.GetType.GetFields(BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.IgnoreCase)

		For Each fiField As FieldInfo In fiFields
			If fiField.FieldType Is GetType(FENRIZAClassAssigner) Then Return DirectCast(fiField.GetValue(Me), FENRIZAClassAssigner)
		Next
		Return Nothing
	End Function

       Public Function GetClassInfoForControl(pControl As Control) As FENRIZAClassAssigner.FENRIZAClassInfo
           Dim Assigner As FENRIZAClassAssigner = GetAssignerObject()
           If Assigner IsNot Nothing Then
               Return Assigner.GetClassInfoForComponent(pControl)

           End If
           Return Nothing
       End Function

       ''' <summary>
       ''' Attaches the Class Assigner's event handlers to the bound controls, then raises ClassLoadComplete
       ''' </summary>
       ''' <returns></returns>
       ''' <remarks></remarks>
       Protected Overridable Function LoadControl() As Integer
           Try
               _loadingControl = True
               Dim iCounter As Integer = 0
               Dim fiFields() As FieldInfo = Me.GetType.GetFields(BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.IgnoreCase)

               '''  Find the Class Assigner Object in order to add the event handlers to all controls with databindings (those found in the designer with data binding)
               For Each fiField As FieldInfo In fiFields
                   ' Only the first assigner field that holds an object gets AddEventHandlers.
                   If fiField.FieldType Is GetType(FENRIZAClassAssigner) Then
                       If fiField.GetValue(Me) IsNot Nothing Then
                           DirectCast(fiField.GetValue(Me), FENRIZAClassAssigner).AddEventHandlers(Me)
                           Exit For
                       End If
                   End If
               Next

               ' ClassLoadComplete is raised while IsLoading is still True. The count returned is
               ' always 0.
               RaiseEvent ClassLoadComplete(Me, New EventArgs)
               Return iCounter
		Finally
			_loadingControl = False
		End Try
	End Function

	''' <summary>
	'''  Binds a single control to its class field.  Should only be called by the Assigner Object as a callback
	''' </summary>
	''' <param name="pcControl"></param>
	''' <param name="pInfo"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function LoadControl( ByVal pcControl As System.Windows.Forms.Control, ByVal pInfo As FENRIZAClassAssigner.FENRIZAClassInfo) As Integer
		Try
			_loadingControl = True
			Dim iCounter As Integer

			iCounter = 0
			' Both names must be set and the named property must return an object; otherwise
			' nothing is bound and 0 is returned. Read-only is applied right after binding, so
			' late-bound controls match the current state.
			If pInfo.PropertyName <> "" And pInfo.FieldName <> "" Then
				Dim pItem As FENRIZABaseClassItem = GetPropertyByName(pInfo.PropertyName)

				If pItem IsNot Nothing Then
					If pInfo.AutoBind Then
						iCounter += FENRIZABindControl(pcControl, pInfo)
						SetControlReadOnly(pcControl, Me.ReadOnly)
					End If
				End If
			End If
			Return iCounter

		Finally
			_loadingControl = False
		End Try

	End Function




	''' <summary>
	'''  Binds the control to the class field described by pinfo
	''' </summary>
	''' <returns></returns>
	''' <remarks></remarks>
	Protected Function FENRIZABindControl( ByVal pcControl As System.Windows.Forms.Control, ByVal pinfo As FENRIZAClassAssigner.FENRIZAClassInfo) As Integer
		Dim sbindingProperty As String = ""
		' OnValidation writes to the field when the control validates. Lookup buttons and
		' combo boxes switch to OnPropertyChanged, so each change is written immediately.
		Dim dataSourceUpdateMode As DataSourceUpdateMode = DataSourceUpdateMode.OnValidation

		Dim sTooltip As String
		If pinfo.SetTooltipFromFieldDefaults Then
			sTooltip = pinfo.GetTooltipText(Me)
			If sTooltip <> "" Then BaseTooltip.SetToolTip(pcControl, sTooltip)
		End If

		Select Case True
			Case TypeOf pcControl Is FENRIZALookupButton
				sbindingProperty = "Value"
				dataSourceUpdateMode = DataSourceUpdateMode.OnPropertyChanged

			Case TypeOf pcControl Is MonthCalendar
				sbindingProperty = "SelectionRange.Start"

			Case TypeOf pcControl Is FENRIZATranslatedLabel, TypeOf pcControl Is FENRIZATranslatedTextBox, TypeOf pcControl Is NumericUpDown
				sbindingProperty = "Value"

			Case TypeOf pcControl Is TextBox, TypeOf pcControl Is Label
				sbindingProperty = "Text"

			Case TypeOf pcControl Is ComboBox
				If TypeOf pcControl Is FENRIZAComboBox Then
					DirectCast(pcControl, FENRIZAComboBox).Repopulate()
				End If
				sbindingProperty = "SelectedValue"
				dataSourceUpdateMode = DataSourceUpdateMode.OnPropertyChanged

			Case TypeOf pcControl Is CheckBox, TypeOf pcControl Is RadioButton
				sbindingProperty = "Checked"

			Case TypeOf pcControl Is DateTimePicker, TypeOf pcControl Is FENRIZADateBox
				sbindingProperty = "Value"

			Case Else
				sbindingProperty = ""
		End Select

		' Runs for every control, so an unsupported type leaves here with no bindings at all.
		' For supported types it keeps a repeated call from stacking bindings. Under Mono a cleared
		' binding still writes the control's value to its old object on Validating, so it is stopped first.
		For Each oldBinding As Binding In pcControl.DataBindings : oldBinding.DataSourceUpdateMode = DataSourceUpdateMode.Never : Next
		pcControl.DataBindings.Clear()

		If sbindingProperty <> "" Then
			Dim pItem As FENRIZABaseClassItem = CType( Me.GetType.GetProperty( pinfo.PropertyName ).GetValue( Me, Nothing ), FENRIZABaseClassItem )
			If TypeOf pcControl Is TextBox AndAlso Not pItem.FieldByName(pinfo.FieldName) Is Nothing Then
				' Decided from the field's current value. A boxed Integer or Decimal gets the
				' numeric filter and select-all handlers; a Nothing value or any other type
				' does not. Controls whose type name contains "Translated" are left out.
				If pItem.FieldByName(pinfo.FieldName).GetType Is GetType(Integer) OrElse pItem.FieldByName(pinfo.FieldName).GetType Is GetType(Decimal) Then
					'if control is a control that will have MRU items, don't add gui accelerator focus handlers.
					If Not pcControl.GetType().Name.Contains("Translated") Then
						Dim tx As TextBox = CType( pcControl, TextBox )
						'A control may be bound more than once; to be safe,
						'remove handlers before adding them.
						RemoveHandler tx.GotFocus, AddressOf GotFocusHandler
						AddHandler tx.GotFocus, AddressOf GotFocusHandler
						RemoveHandler tx.LostFocus, AddressOf LostFocusHandler
						AddHandler tx.LostFocus, AddressOf LostFocusHandler
						RemoveHandler tx.MouseUp, AddressOf MouseUpHandler
						AddHandler tx.MouseUp, AddressOf MouseUpHandler
						RemoveHandler tx.KeyPress, AddressOf NumberHandler
						AddHandler tx.KeyPress, AddressOf NumberHandler
					End If
				End If
			End If
			If pcControl.DataBindings(sbindingProperty) Is Nothing Then
				Dim pbindItem As New Binding( sbindingProperty, pItem, pinfo.FieldName, True, dataSourceUpdateMode )
				pbindItem.FormatString = pinfo.FENRIZADisplayFormat

				If pbindItem.FormatString.Trim <> "" Then pbindItem.FormattingEnabled = True

	'''  Here in the direct code we will add maxlength to all textboxes as requested.
				If TypeOf pcControl Is TextBox Then
					Dim myTextBox As TextBox = pcControl

					Dim dbc As DBColumn = pItem.FieldAttributes(pinfo.FieldName)
					' MaxLength is copied only for string fields with a positive column
					' length. Otherwise the TextBox default stays.
					If dbc IsNot Nothing AndAlso dbc.MaxLength > 0 AndAlso TypeOf pItem.FieldByName(pinfo.FieldName) Is String Then
						myTextBox.MaxLength = dbc.MaxLength
					End If
				End If

				' Remove-before-add keeps a single Parse handler and a single Disposed handler
				' when a control is rebound.
				RemoveHandler pbindItem.Parse, AddressOf ParseEntryValue
				RemoveHandler pcControl.Disposed, AddressOf RemoveBindingHandler

				AddHandler pbindItem.Parse, AddressOf ParseEntryValue
				AddHandler pcControl.Disposed, AddressOf RemoveBindingHandler
				' Handlers run during DataBindings.Add can detect the "inbinding" marker.
				' Afterwards the description is always empty, whatever it held before.
				pcControl.AccessibleDescription = "inbinding"
				pcControl.DataBindings.Add(pbindItem)
				pcControl.AccessibleDescription = ""
				' Under Mono a binding does not follow its object's PropertyChanged as under .NET, so a
				' value that the code changes (a bond's status after Post) reaches the control here.
				AddHandler pItem.PropertyChanged, Sub(s, e) If e.PropertyName = pinfo.FieldName AndAlso pcControl.DataBindings.Cast(Of Binding).Contains(pbindItem) Then pbindItem.ReadValue()
				Return 1
			End If
		End If
		Return 0


	End Function

       Protected Overridable Sub GotFocusHandler(sender As Object, e As EventArgs)
           If TypeOf (sender) Is TextBox Then
               Dim tx As TextBox = CType(sender, TextBox)


               tx.SelectAll()
           End If
       End Sub

	Protected Overridable Sub LostFocusHandler( sender As Object, e As EventArgs )
		If TypeOf (sender) Is TextBox Then
			Dim tx As TextBox = CType( sender, TextBox )
               ' Re-arms select-all for the first mouse-up after focus returns.
               _ShouldSelectCollection(tx) = True
		End If
	End Sub

	Protected Overridable Sub MouseUpHandler( sender As Object, e As MouseEventArgs )
		If TypeOf (sender) Is TextBox Then
			Dim tx As TextBox = CType( sender, TextBox )

               ' A box with no entry yet, or one flagged by LostFocusHandler, gets a full
               ' selection on this mouse-up and is then flagged False. Later clicks in the same
               ' focus period place the caret normally. Without this, the click that gave focus
               ' would collapse the selection made by GotFocusHandler.
               If _ShouldSelectCollection(tx) Is Nothing OrElse CBoolFromObj(_ShouldSelectCollection(tx)) = True Then
				tx.SelectAll()
                   _ShouldSelectCollection(tx) = False
			End If
		End If
	End Sub

	Protected Overridable Sub NumberHandler (ByVal Sender As Object, ByVal E As System.Windows.Forms.KeyPressEventArgs)

		' Allows digits 48 to 57, minus, period, backspace, tab and space. Any other code from
		' 33 to 127 beeps and is swallowed. Control characters below 32, such as Ctrl+C (3) or
		' Ctrl+V (22), and codes above 127 pass through, so pasted text and non-ASCII input
		' are not filtered here.
		Select Case Asc(E.KeyChar)
			Case 48 To 57
			Case 45, 46, 8, 9, 32
				'Do nothing, allow numbers, minus, decimals, backspace, tab, space
			Case Else

				If Asc(E.KeyChar) >= 32 AndAlso Asc(E.KeyChar) <= 127 Then
					Beep()
					E.Handled = True
				End If
		End Select
	End Sub

	''' <summary>
	''' Runs when a bound control is disposed. It detaches the TextBox handlers, clears the
	''' bindings and unhooks itself.
	''' </summary>
	Protected Overridable Sub RemoveBindingHandler(ByVal sender As Object, ByVal e As System.EventArgs)
		If TypeOf (sender) Is TextBox Then
			Dim tx As TextBox = CType( sender, TextBox )
			RemoveHandler tx.GotFocus, AddressOf GotFocusHandler
			RemoveHandler tx.LostFocus, AddressOf LostFocusHandler
			RemoveHandler tx.MouseUp, AddressOf MouseUpHandler
			RemoveHandler tx.KeyPress, AddressOf NumberHandler
		End If


		Dim c As Control = CType( sender, Control )
		c.DataBindings.Clear()
		RemoveHandler c.Disposed, AddressOf RemoveBindingHandler

	End Sub

	''' <summary>
	''' Receives the event from clsClassAssigner since clsclassassigner has to intercept all Parse events on all data bound controls
	''' Calls the ParseEntryValue on the parent control with the event data passed to us.  The Parent control will override this 
	''' sub to do specific field level validation when there is a value change on any bound control caught by the clsClassAssigner
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	''' <remarks></remarks>
	Public Overridable Sub ParseEntryValue( ByVal sender As Object, ByVal e As System.Windows.Forms.ConvertEventArgs )

		' Subscribers see the raw value first. Whatever they leave in e.Value is then coerced
		' for String, Date, Integer, Decimal and Boolean targets; other target types pass
		' through unchanged.
		RaiseEvent ParseBindValue(sender, e)

		Select Case True
			Case (e.DesiredType Is GetType( String )) : e.Value = GetString(e.Value, "")
			Case (e.DesiredType Is GetType( Date )) : e.Value = CDateFromObj(e.Value)
			Case (e.DesiredType Is GetType( Integer )) : e.Value = CIntFromObj(e.Value)
			Case (e.DesiredType Is GetType( Decimal )) : e.Value = CDecFromObj(e.Value)
			Case (e.DesiredType Is GetType( Boolean )) : e.Value = CBoolFromObj(e.Value)
		End Select


	End Sub

	''' <summary>
	''' Setter for Data Control Types.  Can be overriden for special data types that need custom values handling.
	''' </summary>
	''' <param name="pcControl">Control being set by calling routine</param>
	''' <param name="pValue"> Value being set</param>
	''' <returns>1 if handled - 0 is NOT</returns>
	''' <remarks></remarks>
	Public Function SetControlValue( ByVal pcControl As System.Windows.Forms.Control, ByVal pValue As Object ) As Integer
		Dim iCounter As Integer = 0

		' The first matching Case wins. FENRIZAComboBox must stay above ComboBox for its
		' Repopulate to run.
		Select Case True
			Case TypeOf pcControl Is Label
				CType(pcControl, Label).Text = GetString(pValue, "")
				iCounter += 1

			Case TypeOf pcControl Is CheckBox
				DirectCast(pcControl, CheckBox).Checked = CBoolFromObj(pValue)
				iCounter += 1

			Case TypeOf pcControl Is TextBox
				DirectCast(pcControl, TextBox).Text = GetString(pValue, "")
				iCounter += 1

			' Counts nothing; only refreshes the autocomplete list.
			Case TypeOf pcControl Is FENRIZATranslatedTextBox
				DirectCast(pcControl, FENRIZATranslatedTextBox).RedoAutoComplete()

			Case TypeOf pcControl Is FENRIZAComboBox
				Dim cboControl As FENRIZAComboBox = CType(pcControl, FENRIZAComboBox)
				If cboControl.DataSource Is Nothing AndAlso cboControl.FENRIZADisplayClass <> "" Then
					cboControl.Repopulate()
				End If
				cboControl.SelectedValue = pValue
				iCounter += 1

			Case TypeOf pcControl Is ComboBox
				DirectCast(pcControl, ComboBox).SelectedValue = pValue
				iCounter += 1

			Case TypeOf pcControl Is DateTimePicker
				Dim theDate As Date

				theDate = CDateFromObj(pValue)
				' A Date.MinValue leaves the picker's current value, but the control is still
				' counted as handled.
				If theDate <> Date.MinValue Then
					DirectCast(pcControl, DateTimePicker).Value = theDate
				End If

				iCounter += 1

			Case Else
				Return iCounter
		End Select

		Return iCounter
	End Function

	Protected Overridable Function SaveItems( ByVal pcControl As System.Windows.Forms.Control ) As Integer
		Dim iCounter As Integer = 0
		Dim sPrefix As String = String.Empty
		Dim sName As String = String.Empty

		' As in PopulateControl, names of three characters or fewer are not saved, though
		' their children still are. ClassObject must be set, or this throws.
		If pcControl.Name.Length > 3 Then
			sPrefix = pcControl.Name.Substring( 0, 3 ).ToLower
			sName = pcControl.Name.Substring(3)
		End If


		If pcControl.Controls.Count > 0 Then
			For Each uControl As System.Windows.Forms.Control In pcControl.Controls
				iCounter += SaveItems (uControl)
			Next
		End If


		'''  MUST HAVE AN OBJECT FOR THIS TO WORK !!
		If sName = "" OrElse Not ClassObject.FieldExists(sName) Then Return iCounter

		Select Case True
			' Labels match but are never written back.
			Case TypeOf pcControl Is Label
			Case TypeOf pcControl Is TextBox
				ClassObject.FieldByName(sName) = DirectCast(pcControl, TextBox).Text
				iCounter += 1

			Case TypeOf pcControl Is ComboBox
				' Saves SelectedValue when a ValueMember is set, matching PopulateControl;
				' otherwise the displayed Text.
				If DirectCast(pcControl, ComboBox).ValueMember <> "" Then
					ClassObject.FieldByName(sName) = DirectCast(pcControl, ComboBox).SelectedValue
				Else
					ClassObject.FieldByName(sName) = DirectCast(pcControl, ComboBox).Text
				End If
				iCounter += 1

			Case TypeOf pcControl Is DateTimePicker
				ClassObject.FieldByName(sName) = CDateFromObj( DirectCast(pcControl, DateTimePicker).Value )
				iCounter += 1

			Case Else
				Return iCounter
		End Select

		Return iCounter

	End Function

	''' <summary>
	''' Wrapper for clsClass assigner save control call.  Overriding this Property should be a Single User control should save the data items in the Class
	''' and execute any custom save routinges.  The FENRIZABaseUC Class save method perform all data bound activity, but should call this optional overridable.
	''' </summary>
	''' <param name="pcControl"></param>
	''' <param name="pInfo"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Overridable Function SaveControl( ByVal pcControl As System.Windows.Forms.Control, ByVal pInfo As FENRIZAClassAssigner.FENRIZAClassInfo) As Integer

		If Not pInfo.AutoBind Then
			'''  Do this if you want to handle the Saving of data
			SaveItems(pcControl)
		End If
	End Function

	Protected Overridable Function SaveControl() As Integer
		Dim iCounter As Integer = 0

           ' Both events are raised even when there is no object to save. The count returned is
           ' always 0.
           RaiseEvent ClassSaveBegin(Me, EventArgs.Empty)

           If _ClassObject IsNot Nothing Then
               _ClassObject.Save()
           End If
           RaiseEvent ClassSaveComplete(Me, EventArgs.Empty)

           Return iCounter


	End Function

       ''' <summary>
       ''' Custom function can be overloaded, then call base(me) to perform all saves includes FENRIZAClassAssigner Save
       ''' </summary>
       ''' <returns></returns>
       ''' <remarks></remarks>
	Public Overridable Function Save() As Integer
		Return SaveControl()
	End Function

	''' <summary>
	''' Allow refresh of FENRIZAClass Change
	''' </summary>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Overridable Function Repopulate() As Integer
		Me.SuspendLayout()
		Dim iCounter As Integer = LoadControl()
		Me.ResumeLayout()
		Return iCounter
	End Function

	' Override to get Opportunity to set ClassObject or perform Loadcontrol Routine
	Protected Overrides Sub OnLoad( ByVal e As EventArgs )
           ' Order matters. LoadControl runs before the read-only pass, so controls it sets up
           ' receive the form's state. _BaseUCLoadComplete is set before MyBase.OnLoad, so Load
           ' handlers that assign ClassObject trigger an assigner reset.
           Me.SuspendLayout()

		LoadControl()

		If Not Me.ParentForm Is Nothing Then
               ' ParentChanged may already have attached this handler. Removing first keeps one
               ' subscription, so ParentKeyDown fires once per key.
               RemoveHandler Me.ParentForm.KeyDown, AddressOf DoParentKeyDown
               AddHandler Me.ParentForm.KeyDown, AddressOf DoParentKeyDown

               If TypeOf Me.ParentForm Is FENRIZAForm Then
                   With CType(Me.ParentForm, FENRIZAForm)
                       RemoveHandler .ReadOnlyChanged, AddressOf HandleReadOnlyChange
                       AddHandler .ReadOnlyChanged, AddressOf HandleReadOnlyChange
                       Me.ReadOnly = .ReadOnly
                   End With
               End If
           End If
		_BaseUCLoadComplete = True


           ' The form's flag is copied to the control and then pushed through the whole tree,
           ' raising ReadOnlyBeingSet for each control.
           If ParentFENRIZAForm IsNot Nothing Then
               Me.SetControlReadOnly(Me, ParentFENRIZAForm.ReadOnly)
           End If
           Me.ResumeLayout()

           MyBase.OnLoad(e)

           ' Started after MyBase.OnLoad, so ClassLoadBegin handlers run after LoadControl, the
           ' read-only pass and all Load handlers.
           _controlTimer = New Timer

           Dim rnd As New System.Random()
           _controlTimer.Interval = rnd.Next(50, 255)
           _controlTimer.Start()
	End Sub

	Protected Overridable Sub FENRIZABaseSingleUC_Load( ByVal sender As Object, ByVal e As EventArgs ) Handles MyBase.Load

	End Sub

	''' <summary>
	'''  Get the passed Property off of the current object.  Does NOT set the Property
	''' </summary>
	''' <param name="psName"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function GetPropertyByName( ByVal psName As String ) As Object
		' Returns Nothing after Dispose has cleared the cache. It also returns Nothing while
		' ClassObject is Nothing, even for a property that exists.
		If _PropertySetters Is Nothing Then Return Nothing


		Dim pMethod As FastPropertyGetHandler = Nothing
		If ClassObject IsNot Nothing Then
			If _PropertySetters.Contains(psName) Then
				pMethod = _PropertySetters(psName)
			Else
				Dim pProperty As PropertyInfo = Me.GetType.GetProperty(psName)
				' An unknown name throws on its first lookup. Getters that are found are
				' cached per name, so reflection runs once per property.
				If pProperty Is Nothing Then Throw New ArgumentException("Property " & psName & " does not exist in " & Me.GetType.Name & " on GetpropertyByName", "psName")
				pMethod = DynamicCalls.GetPropertyGetter(pProperty)
				_PropertySetters.Add(psName, pMethod)

			End If


			If pMethod IsNot Nothing Then
				Return pMethod(Me)
			End If
		End If

		Return Nothing
	End Function

       Private Sub FENRIZABaseSingleUC_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

       End Sub

       Public Sub DoParentKeyDown(sender As Object, e As KeyEventArgs)
           RaiseEvent ParentKeyDown(sender, e)
       End Sub

       Private Sub FENRIZABaseSingleUC_ParentChanged(sender As Object, e As EventArgs) Handles Me.ParentChanged
           ' Skipped in the designer (Site set) and while disposing. KeyPreview is forced on so
           ' the form sees keys before the focused child and can forward them through
           ' ParentKeyDown.
           If Me.Site Is Nothing AndAlso Not IsDisposed AndAlso Not Disposing AndAlso Not Me.ParentForm Is Nothing Then
               'If there is a Parent Form, remove any existing ParentKeyDown handler, then re-add it
               Me.ParentForm.KeyPreview = True

               RemoveHandler Me.ParentForm.KeyDown, AddressOf DoParentKeyDown
               AddHandler Me.ParentForm.KeyDown, AddressOf DoParentKeyDown

               If TypeOf Me.ParentForm Is FENRIZAForm Then
                   With CType(Me.ParentForm, FENRIZAForm)
                       RemoveHandler .ReadOnlyChanged, AddressOf HandleReadOnlyChange
                       AddHandler .ReadOnlyChanged, AddressOf HandleReadOnlyChange

                   End With
               End If
           End If

       End Sub

       ''' <summary>
       ''' Keeps following the form after load. Does nothing if the control now sits on a form of
       ''' another type.
       ''' </summary>
       Public Overridable Sub HandleReadOnlyChange(sender As Object, e As EventArgs)
           If TypeOf Me.ParentForm Is FENRIZAForm Then
               With CType(Me.ParentForm, FENRIZAForm)
                   Me.ReadOnly = .ReadOnly
               End With
           End If
       End Sub

       Protected Sub HandleValueChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles _ClassObject.PropertyChanged

           RaiseEvent ClassValueChanged(sender, e)
       End Sub

	Private Sub _ClassObject_ChildAdded( sender As Object, e As ItemAddedEventArgs ) Handles _ClassObject.ChildAdded

		RaiseEvent ChildItemAdded(sender, e)
	End Sub

	Private Sub _ClassObject_ChildChanged( sender As Object, e As BaseItemChangedEventArgs ) Handles _ClassObject.ChildChanged
		RaiseEvent ChildValueChanged( sender, e )
	End Sub


	Private Sub _ClassObject_ChildRemoved(sender As Object, e As ItemRemovedEventArgs ) Handles _ClassObject.ChildRemoved

		RaiseEvent ChildItemRemoved(sender, e)
	End Sub

       Public Sub SetControlReadOnly(ByVal pControl As Control, ByVal pReadOnly As Boolean)
           Dim c As Control

           If pControl.Controls IsNot Nothing Then
               For Each c In pControl.Controls
                   ' Nested single-item controls are skipped because they follow the form through
                   ' their own handler. Children are visited before ReadOnlyBeingSet is raised
                   ' for their container.
                   If Not TypeOf c Is FENRIZABaseSingleUC Then SetControlReadOnly(c, pReadOnly)
               Next
           End If

           ' Handlers may change ReadOnly for this one control, or set Cancel to leave it
           ' untouched. A changed value does not reach the children, which were already set.
           Dim rBOargs As New ReadOnlyBeingSetEventArgs(pControl, pReadOnly)

           RaiseEvent ReadOnlyBeingSet(Me, rBOargs)


           pReadOnly = rBOargs.ReadOnly

           If rBOargs.Cancel = False Then

               Select Case True
                   Case TypeOf pControl Is FENRIZATranslatedTextBox
                       CType(pControl, FENRIZATranslatedTextBox).ReadOnly = pReadOnly

                   Case TypeOf (pControl) Is TextBox
                       CType(pControl, TextBox).ReadOnly = pReadOnly

                   Case TypeOf (pControl) Is FENRIZADateBox
                       CType(pControl, FENRIZADateBox).ReadOnly = pReadOnly

                   Case TypeOf (pControl) Is ComboBox
                       CType(pControl, ComboBox).Enabled = Not pReadOnly

                   Case TypeOf (pControl) Is Button
                       CType(pControl, Button).Enabled = Not pReadOnly

                   Case TypeOf (pControl) Is CheckBox
                       CType(pControl, CheckBox).Enabled = Not pReadOnly

                   ' Matched by type name only, so a renamed or derived grid class is not caught.
                   Case (pControl.GetType.Name = "C1FlexGrid" Or pControl.GetType.Name = "PTGQAGrid")
                       FENRIZALib.Shared.FieldByName(pControl, "AllowEditing") = Not pReadOnly

               End Select
           End If
       End Sub

	''' <summary>
	''' Detaches from the given form only. Dispose does the same for whatever form
	''' FindParentFENRIZAForm returns at that time.
	''' </summary>
	Public Sub RemoveHandlers(ByVal parentFENRIZAForm As FENRIZAForm)
           If parentFENRIZAForm IsNot Nothing Then
               RemoveHandler parentFENRIZAForm.KeyDown, AddressOf DoParentKeyDown
               RemoveHandler parentFENRIZAForm.ReadOnlyChanged, AddressOf HandleReadOnlyChange
           End If

       End Sub


       Private Sub _controlTimer_Tick(sender As Object, e As EventArgs) Handles _controlTimer.Tick

           _timeTickLoad = True
           ' Stopped first so the event is raised exactly once, even if a handler pumps messages.
           ' TimerTickLoad is True only while ClassLoadBegin handlers run.
           _controlTimer.Stop()
           RaiseEvent ClassLoadBegin(Me, EventArgs.Empty)
           _controlTimer.Dispose()
           _controlTimer = Nothing
           _timeTickLoad = False

       End Sub

       ''' <summary>
       ''' Use this to set tooltips all over the place in our little control universe
       ''' </summary>
       ''' <param name="sender"></param>
       ''' <param name="e"></param>
       ''' <remarks></remarks>
       Private Sub BaseTooltip_Popup(sender As Object, e As System.Windows.Forms.PopupEventArgs) Handles BaseTooltip.Popup
           RaiseEvent TooltipRequested(sender, e)

       End Sub

       Protected Class FENRIZAClassInfo
           Public TheClassName As String
           Public FieldName As String
       End Class

   End Class
