' Binds controls to fields of class objects exposed by a hosting FENRIZABaseSingleUC, keeping one
' FENRIZAClassInfo record per control. Setting an extender property on a control for the first
' time creates its record and subscribes this component to that UC's load, save and key-down
' events. Setting it to Nothing removes the record and unsubscribes once no other record resolves
' to the same UC. A load event passes every record to the UC's LoadControl, and a save event
' passes the AutoSave records to SaveControl. Key-down handling turns StaticInfo keybinds into an
' audit view, a field-info dialog or a lookup dialog for the focused control, and raises events
' that handlers may cancel before each action.
Option Explicit On
Option Strict On

Imports System.ComponentModel
Imports FENRIZA.SharedRemoting
Imports FENRIZA.FENRIZALib

''' <summary>
''' Extender that adds binding properties to every eligible control and keeps them per control
''' in assignedClasses. The hosting FENRIZABaseSingleUC's load, save and key events drive
''' loading, saving and the lookups.
''' </summary>
<ProvideProperty("FENRIZAClassField", GetType(Control)), _
ProvideProperty("FENRIZAClassProperty", GetType(Control)), _
ProvideProperty("FENRIZADisplayFormat", GetType(Control)), _
ProvideProperty("AutoBind", GetType(Control)), _
ProvideProperty("AutoSave", GetType(Control)), _
ProvideProperty("FENRIZASetTooltipFromFieldDefaults", GetType(Control)), _
Description("Class that allows links between FENRIZA base classes to Controls on a FENRIZASingleItemBase form."), _
System.Drawing.ToolboxBitmap(GetType(FENRIZA.DradaNo.FENRIZAClassAssigner), "Corn.bmp")> _
Public Class FENRIZAClassAssigner
    Inherits System.ComponentModel.Component
    Implements System.ComponentModel.IExtenderProvider

#Region " Component Designer generated code "

    Private components As System.ComponentModel.IContainer = Nothing

    ''' <summary>
    ''' Creates the Hashtable before any extender setter can run. The getters, setters and handlers
    ''' read assignedClasses directly, so it has to exist from construction until Dispose.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        assignedClasses = New Hashtable
    End Sub

    ''' <summary>
    ''' MyClass.New runs the parameterless constructor first, so the Hashtable exists. Adding the
    ''' component to the container ties its disposal to the container's disposal.
    ''' </summary>
    Public Sub New(ByRef container As System.ComponentModel.IContainer)
        MyClass.New()
        'Required for Windows.Forms Class Composition Designer support
        container.Add(Me)

    End Sub

    'Component overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Resolves each bound control to its UC and unsubscribes before the map is dropped, so the
        ' UC events no longer hold delegates to this component. A UC shared by several controls is
        ' unsubscribed more than once; RemoveHandler of a delegate that is not subscribed has no
        ' effect.
        If assignedClasses IsNot Nothing Then
            For Each pControl As Control In assignedClasses.Keys
                Dim pUC As FENRIZABaseSingleUC = Me.GetUCITemFromComponent(Of FENRIZABaseSingleUC)(pControl)
                If pUC IsNot Nothing Then
                    RemoveEventHandlers(pUC)
                End If
            Next
        End If
        ' After this point assignedClasses is Nothing, so the getters, setters and handlers that
        ' index it would throw if called on a disposed instance.
        If assignedClasses IsNot Nothing Then assignedClasses.Clear()
        assignedClasses = Nothing
        activeControl = Nothing
        _Parent = Nothing
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Component Designer
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

#End Region

    ''' <summary>
    ''' The Win32 GetFocus returns the handle of the window with keyboard focus for the calling
    ''' thread. HandleLookup maps that handle back to a control with Control.FromHandle.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("user32.dll", EntryPoint:="GetFocus")> _
    Private Shared Function GetFocus() As IntPtr
    End Function

    ''' <summary>
    ''' Binding record for one control. PropertyName names the property on the hosting UC that
    ''' supplies the class object, FieldName picks a field of that object, and the remaining members
    ''' hold formatting, auto-bind/save and tooltip flags plus a cache of the resolved object.
    ''' </summary>
    <Serializable()> _
    Public Class FENRIZAClassInfo
        <Description("Name of the Property class to use")> _
        Protected _PropertyName As String = String.Empty
        <Description("Name of the Property from the class to use")> _
        Public FieldName As String = String.Empty
        <Description("Auto Bind values to the Property")> _
        Public AutoBind As Boolean = True
        <Description("Auto Save (Assign) when control save is called")> _
        Public AutoSave As Boolean = True
        <Description("Number or Date Formatting Characters, if applicable")> _
        Public FENRIZADisplayFormat As String = ""
        ''' <summary>
        ''' This flag is not offered as an extender property. The public ShowLookup opens a lookup
        ''' only while it stays True.
        ''' </summary>
        Public FENRIZALookupUseFieldDefaults As Boolean = True
        <Description("Turns on/off Setting of tooltip from field defaults")> _
        Public SetTooltipFromFieldDefaults As Boolean = True

        ''' <summary>
        ''' Holds the object last resolved from the parent UC. GetFENRIZAClassObject fills it,
        ''' FastGetFENRIZAClassObject reads it, and a new PropertyName clears it.
        ''' </summary>
        Protected _FENRIZABaseItem As FENRIZABaseClassItem = Nothing

        Private _GridColumns As New FENRIZAColumnCollection
        Public ListFilter As New FENRIZAFilterValue

        <Description("Name of the Property class to use on the Control")> _
        Public Property PropertyName() As String
            Get
                Return _PropertyName
            End Get
            Set(ByVal Value As String)
                ' VB string comparison treats Nothing as "", so assigning Nothing over an empty
                ' name changes nothing. Changing "A" to "B" clears the cache, so the next fast
                ' lookup reads the parent again.
                If Value <> _PropertyName Then
                    _FENRIZABaseItem = Nothing
                    _PropertyName = Value
                End If
            End Set
        End Property

        <Category("FENRIZA Lookup"), Description("Lookup Columns")> _
         Public ReadOnly Property GridColumns() As FENRIZAColumnCollection
            Get
                ' Rebuilt on demand when the field is Nothing, so callers of GridColumns never
                ' receive Nothing.
                If _GridColumns Is Nothing Then
                    _GridColumns = New FENRIZAColumnCollection
                End If
                Return _GridColumns
            End Get
        End Property

        ''' <summary>
        ''' Result is "" when PropertyName is empty or no class object resolves. Otherwise it is the
        ''' "ToolTipText" field default for this field in the object's table, converted by
        ''' StringUtils.GetString with "" as the fallback.
        ''' </summary>
        Public Function GetTooltipText(ByVal pParent As FENRIZABaseSingleUC) As String
            Dim result As String = ""

            If PropertyName <> "" Then
                ' Only the table name of the object is used, so a cached object serves as well as
                ' a freshly read one.
                Dim pbase As FENRIZABaseClassItem = FastGetFENRIZAClassObject(pParent)
                If pbase IsNot Nothing Then
                    result = FENRIZALib.StringUtils.GetString(StaticInfo.GetFieldDefaultFieldValue(pbase.GetTableName, FieldName, "ToolTipText"), "")
                End If
            End If

            Return result
        End Function

        ''' <summary>
        ''' Returns the cache without asking the parent. Only when nothing is cached does it fall
        ''' through to GetFENRIZAClassObject, which also stores the result.
        ''' </summary>
        Protected Function FastGetFENRIZAClassObject(ByVal pParent As FENRIZABaseSingleUC) As FENRIZABaseClassItem
            If _FENRIZABaseItem IsNot Nothing Then
                Return _FENRIZABaseItem
            Else
                Return GetFENRIZAClassObject(pParent)
            End If
        End Function

        ''' <summary>
        ''' Always re-reads the property from the parent and refreshes the cache. It returns
        ''' Nothing when PropertyName is empty or the value is not a FENRIZABaseClassItem, and
        ''' in that case the cache is left as it was.
        ''' </summary>
        Public Function GetFENRIZAClassObject(ByVal pParent As FENRIZABaseSingleUC) As FENRIZABaseClassItem
            If PropertyName <> "" Then
                Dim pObj As Object = pParent.GetPropertyByName(PropertyName)
                If pObj IsNot Nothing AndAlso TypeOf pObj Is FENRIZABaseClassItem Then
                    _FENRIZABaseItem = DirectCast(pObj, FENRIZABaseClassItem)
                    Return _FENRIZABaseItem
                End If
            End If

            Return Nothing
        End Function

    End Class

    ''' <summary>
    ''' Raised by ShowPropertyInfo after the info form has been filled. Setting ShowClassInfo to
    ''' False stops the dialog from showing.
    ''' </summary>
    <Description("Fired when class information is requested (Usuall from ctrl-shift-f9)")> _
    Public Event ClassInfoRequested(ByVal sender As Object, ByVal e As ClassInfoRequestedEventArgs)
    ''' <summary>
    ''' Handlers may replace SelectedValue, which is the value written, or set DoAssignValue to
    ''' False so nothing is written and the lookup returns DialogResult.None.
    ''' </summary>
    <Description("Fired when a lookup is completed, but before assigning a value")> _
    Public Event LookupComplete(ByVal sender As Object, ByVal e As LookupCompleteEventArgs)
    ''' <summary>
    ''' Raised before any lookup form is built, so LookupForm is Nothing in these args. ShowLookup
    ''' False returns DialogResult.Cancel.
    ''' </summary>
    <Description("Event Fired Before A lookup page is even initialized (In case you don't even want to show the form, set e.cancel to true)")> _
    Public Event LookupRequestedBeforeForm(ByVal sender As Object, ByVal e As LookupRequestedEventArgs)
    ''' <summary>
    ''' ShowLookup False disposes the already built form and makes the lookup return
    ''' DialogResult.None.
    ''' </summary>
    <Description("Event Fired Before A lookup page is shown, but after the Form is initialized (So you can change the form and lookup properties) (Usually from F9)")> _
    Public Event LookupRequested(ByVal sender As Object, ByVal e As LookupRequestedEventArgs)
    ''' <summary>
    ''' Raised only after the class object's field has been assigned and the form disposed.
    ''' </summary>
    <Description("Fired after a lookup changes an underlying value")> _
    Public Event ValueChangedByLookup(ByVal sender As Object, ByVal e As ValueChangedByLookupEventArgs)
    ''' <summary>
    ''' Raised before StaticInfo.delShowAudit is invoked. ShowAudit False skips the audit display.
    ''' </summary>
    <Description("Fired when audit information is requested (Usuall from shift+7)")> _
    Public Event ViewAuditRequested(ByVal sender As Object, ByVal e As ViewAuditRequestedEventArgs)

    ''' <summary>
    ''' Event data for ClassInfoRequested. The private parameterless constructor leaves only the
    ''' three-argument constructor for callers, and ShowClassInfo starts True.
    ''' </summary>
    Public Class ClassInfoRequestedEventArgs
        Inherits System.EventArgs
        Private Sub New()
        End Sub
        Public Sub New(ByVal pRequestedControl As Control, ByVal pClassInfo As FENRIZAClassInfo, ByVal pClassInfoForm As frmClassPropertyInfo)
            _RequestedControl = pRequestedControl
            _ClassInfo = pClassInfo
            _ClassInfoForm = pClassInfoForm
        End Sub

        Private _RequestedControl As Control = Nothing
        Private _ClassInfo As FENRIZAClassInfo = Nothing
        Private _ShowClassInfo As Boolean = True
        Private _ClassInfoForm As frmClassPropertyInfo

        Public ReadOnly Property RequestedControl() As Control
            Get
                Return _RequestedControl
            End Get
        End Property

        Public ReadOnly Property ClassInfoForm() As frmClassPropertyInfo
            Get
                Return _ClassInfoForm
            End Get
        End Property
        Public ReadOnly Property Classinfo() As FENRIZAClassInfo
            Get
                Return _ClassInfo
            End Get
        End Property
        Public Property ShowClassInfo() As Boolean
            Get
                Return _ShowClassInfo
            End Get
            Set(ByVal Value As Boolean)
                _ShowClassInfo = Value
            End Set
        End Property
    End Class
    ''' <summary>
    ''' Event data for both lookup-request events. ShowLookup starts True, and LookupForm is Nothing
    ''' for the before-form event.
    ''' </summary>
    Public Class LookupRequestedEventArgs
        Inherits System.EventArgs
        Private Sub New()
        End Sub
        Public Sub New(ByVal pRequestedControl As Control, ByVal pClassInfo As FENRIZAClassInfo, ByVal pLookupForm As frmLookup)
            _RequestedControl = pRequestedControl
            _ClassInfo = pClassInfo
            _LookupForm = pLookupForm
        End Sub

        Private _RequestedControl As Control = Nothing
        Private _ClassInfo As FENRIZAClassInfo = Nothing
        Private _ShowLookup As Boolean = True
        Private _LookupForm As frmLookup

        Public ReadOnly Property RequestedControl() As Control
            Get
                Return _RequestedControl
            End Get
        End Property

        Public ReadOnly Property LookupForm() As frmLookup
            Get
                Return _LookupForm
            End Get
        End Property

        Public ReadOnly Property Classinfo() As FENRIZAClassInfo
            Get
                Return _ClassInfo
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
    ''' Event data for LookupComplete. DoAssignValue starts True, and SelectedValue can be replaced
    ''' before it is assigned.
    ''' </summary>
    Public Class LookupCompleteEventArgs
        Inherits System.EventArgs
        Private Sub New()
        End Sub
        Public Sub New(ByVal pRequestedControl As Control, ByVal pClassInfo As FENRIZAClassInfo, ByVal pSelectedValue As Object)
            _RequestedControl = pRequestedControl
            _ClassInfo = pClassInfo
            _SelectedValue = pSelectedValue
        End Sub

        Private _RequestedControl As Control = Nothing
        Private _ClassInfo As FENRIZAClassInfo = Nothing
        Private _AssignValue As Boolean = True
        Private _SelectedValue As Object = Nothing

        Public ReadOnly Property RequestedControl() As Control
            Get
                Return _RequestedControl
            End Get
        End Property
        Public ReadOnly Property Classinfo() As FENRIZAClassInfo
            Get
                Return _ClassInfo
            End Get
        End Property
        Public Property DoAssignValue() As Boolean
            Get
                Return _AssignValue
            End Get
            Set(ByVal Value As Boolean)
                _AssignValue = Value
            End Set
        End Property
        Public Property SelectedValue() As Object
            Get
                Return _SelectedValue
            End Get
            Set(ByVal Value As Object)
                _SelectedValue = Value
            End Set
        End Property
    End Class
    ''' <summary>
    ''' Event data for ValueChangedByLookup, carrying the value taken from LookupComplete's args.
    ''' </summary>
    Public Class ValueChangedByLookupEventArgs
        Inherits System.EventArgs
        Private Sub New()
        End Sub
        Public Sub New(ByVal pRequestedControl As Control, ByVal pClassInfo As FENRIZAClassInfo, ByVal pSelectedValue As Object)
            _RequestedControl = pRequestedControl
            _ClassInfo = pClassInfo
            _SelectedValue = pSelectedValue
        End Sub

        Private _RequestedControl As Control = Nothing
        Private _ClassInfo As FENRIZAClassInfo = Nothing
        Private _SelectedValue As Object = Nothing

        Public ReadOnly Property RequestedControl() As Control
            Get
                Return _RequestedControl
            End Get
        End Property
        Public ReadOnly Property Classinfo() As FENRIZAClassInfo
            Get
                Return _ClassInfo
            End Get
        End Property
        Public Property SelectedValue() As Object
            Get
                Return _SelectedValue
            End Get
            Set(ByVal Value As Object)
                _SelectedValue = Value
            End Set
        End Property
    End Class
    ''' <summary>
    ''' Event data for ViewAuditRequested. ShowAudit starts True.
    ''' </summary>
    Public Class ViewAuditRequestedEventArgs
        Inherits System.EventArgs
        Private Sub New()
        End Sub
        Public Sub New(ByVal pRequestedControl As Control, ByVal pClassInfo As FENRIZAClassInfo)
            _RequestedControl = pRequestedControl
            _ClassInfo = pClassInfo
        End Sub

        Private _RequestedControl As Control = Nothing
        Private _ClassInfo As FENRIZAClassInfo = Nothing
        Private _ShowAudit As Boolean = True

        Public ReadOnly Property RequestedControl() As Control
            Get
                Return _RequestedControl
            End Get
        End Property

        Public ReadOnly Property Classinfo() As FENRIZAClassInfo
            Get
                Return _ClassInfo
            End Get
        End Property
        Public Property ShowAudit() As Boolean
            Get
                Return _ShowAudit
            End Get
            Set(ByVal Value As Boolean)
                _ShowAudit = Value
            End Set
        End Property

    End Class


    ''' <summary>
    ''' Maps each extended Control to its FENRIZAClassInfo. Hashtable.Item gives Nothing for a
    ''' control without an entry, and the getters rely on that to return their defaults.
    ''' </summary>
    Private assignedClasses As Hashtable = Nothing
    Private activeControl As Control
    ''' <summary>
    ''' Set True by ClassLoadBeginHandler and never reset. Until then SetFENRIZAClassField changes
    ''' no bindings, so field assignments made during initialization do not trigger a reload.
    ''' </summary>
    Private _LoadCompleted As Boolean = False
    ''' <summary>
    ''' The UC most recently passed to AddEventHandlers. HandleLookup uses it to gate the lookup and
    ''' info keys, while the audit key resolves its UC from the focused control.
    ''' </summary>
    Private _Parent As Control

    'Key Codes
    <Category("FENRIZA"), Description("Lookup Key code to fire off lookup event")> _
    Public Property LookupKeyCode() As System.Windows.Forms.Keys
        Get
            ' Read from StaticInfo's "DoLookup" keybind on every access. The setter discards its
            ' value, so the key can only change through StaticInfo.
            Return StaticInfo.GetKeybindByName("DoLookup")
        End Get
        Set(ByVal Value As System.Windows.Forms.Keys)
            'Do Nothing
        End Set
    End Property
    <Category("FENRIZA"), Description("Lookup Key code to fire off Class Info Window event")> _
    Public Property ClassInfoKeyCode() As System.Windows.Forms.Keys
        Get
            ' Read from StaticInfo's "FieldInfo" keybind on every access. As with LookupKeyCode,
            ' assignments are ignored.
            Return StaticInfo.GetKeybindByName("FieldInfo")
        End Get
        Set(ByVal Value As System.Windows.Forms.Keys)
            'Do Nothing
        End Set
    End Property

    ''' <summary>
    ''' Offers the extender properties to every Control except this component, single-item and
    ''' collection UCs, and forms. For example, a TextBox inside a UC gets them, but the UC itself
    ''' does not.
    ''' </summary>
    Public Function CanExtend(ByVal target As Object) As Boolean Implements System.ComponentModel.IExtenderProvider.CanExtend
        'We'll allow our class to extend any controls (except ourselves)
        If TypeOf target Is Control And Not TypeOf target Is FENRIZAClassAssigner Then
            'Return true to let the control be extended but false
            'If the control is a form or container
            If TypeOf target Is FENRIZABaseSingleUC OrElse TypeOf target Is FENRIZABaseCollectionUC OrElse TypeOf target Is Form Then
                Return False
            Else
                Return True
            End If
        Else
            Return False
        End If

    End Function

    <Category("FENRIZA"), _
    Editor(GetType(FENRIZASingleClassObjectEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    Description("Set the class Property to use to assign data to")> _
    Public Function GetFENRIZAClassProperty(ByVal pControl As System.Windows.Forms.Control) As String
        Dim pinfo As FENRIZAClassInfo = CType(assignedClasses.Item(pControl), FENRIZAClassInfo)
        If pinfo Is Nothing Then Return Nothing

        Return pinfo.PropertyName
    End Function

    ''' <summary>
    ''' A non-Nothing value creates the record and wires the UC's events. Nothing removes the
    ''' record; the returned, now detached record still has its PropertyName cleared.
    ''' </summary>
    Public Sub SetFENRIZAClassProperty(ByVal pControl As System.Windows.Forms.Control, ByVal value As String)
        Dim pinfo As FENRIZAClassInfo = SetControlClassInfo(pControl, CObj(value))
        If pinfo IsNot Nothing Then pinfo.PropertyName = value
    End Sub

    <Category("FENRIZA"), _
    Editor(GetType(FENRIZASingleClassFieldSelectorEditor), GetType(System.Drawing.Design.UITypeEditor)), _
    Description("Set the field from the Class Property to use to display/set data.  Make sure to set FENRIZAClassProperty first!")> _
    Public Function GetFENRIZAClassField(ByVal pControl As System.Windows.Forms.Control) As String
        Dim pinfo As FENRIZAClassInfo = CType(assignedClasses.Item(pControl), FENRIZAClassInfo)
        If pinfo Is Nothing Then Return Nothing

        Return pinfo.FieldName
    End Function

    ''' <summary>
    ''' Carries its own add/remove logic, wiring the UC's events before inserting the record. It
    ''' then rebinds the control when the field really changes after the first load.
    ''' </summary>
    Public Sub SetFENRIZAClassField(ByVal pControl As System.Windows.Forms.Control, ByVal value As String)
        Dim pInfo As FENRIZAClassInfo = CType(assignedClasses.Item(pControl), FENRIZAClassInfo)

        If pInfo Is Nothing AndAlso value IsNot Nothing Then
            'We need to add
            pInfo = New FENRIZAClassInfo

            ' ui is Nothing when no UC ancestor can be found yet; AddEventHandlers then returns at
            ' once and no events are wired for this control.
            Dim ui As FENRIZABaseSingleUC = Me.GetUCITemFromComponent(Of FENRIZABaseSingleUC)(pControl)
            AddEventHandlers(ui)

            assignedClasses.Add(pControl, pInfo)
        ElseIf pInfo IsNot Nothing AndAlso value Is Nothing Then
            'Remove
            assignedClasses.Remove(pControl)

            Dim ui As FENRIZABaseSingleUC = Me.GetUCITemFromComponent(Of FENRIZABaseSingleUC)(pControl)
            ' Runs after the Remove, so this control no longer counts. The handlers stay attached
            ' while any remaining record resolves to the same UC.
            If ui IsNot Nothing AndAlso Not IsUCInUse(ui) Then
                RemoveEventHandlers(ui)
            End If
        End If

        ' Nothing and "" compare equal, so clearing an already empty field neither assigns nor
        ' reloads. Changing "Name" to "Code" after the first load clears and rebuilds that
        ' control's bindings.
        If pInfo IsNot Nothing AndAlso pInfo.FieldName <> value Then
            pInfo.FieldName = value
            If _LoadCompleted Then Reload(pControl)
        End If

    End Sub

    <Category("FENRIZA"), DefaultValue(""), _
    Description("Numeric/Date Formatting of Output for binding.  Ie Numeric 0.00 for dollars, or M/d/yyyy HH:mm:ss for things such as showing a date an time, leave blank otherwise.")> _
    Public Function GetFENRIZADisplayFormat(ByVal pControl As System.Windows.Forms.Control) As String
        Dim pinfo As FENRIZAClassInfo = CType(assignedClasses.Item(pControl), FENRIZAClassInfo)
        If pinfo Is Nothing Then Return ""

        Return pinfo.FENRIZADisplayFormat
    End Function

    Public Sub SetFENRIZADisplayFormat(ByVal pControl As System.Windows.Forms.Control, ByVal value As String)
        ' CObj of a string is Nothing only for a Nothing string, so setting "" still creates a
        ' record with all other defaults.
        Dim pinfo As FENRIZAClassInfo = SetControlClassInfo(pControl, CObj(value))
        If pinfo IsNot Nothing Then pinfo.FENRIZADisplayFormat = value
    End Sub

    <Category("FENRIZA"), DefaultValue(True), _
    Description("If True (the default) will automatically set the base tooltip to what is in tblFieldDefaults.")> _
    Public Function GetFENRIZASetTooltipFromFieldDefaults(ByVal pControl As System.Windows.Forms.Control) As Boolean
        Dim pinfo As FENRIZAClassInfo = CType(assignedClasses.Item(pControl), FENRIZAClassInfo)
        ' The True default matches the DefaultValue attribute and the record's field initializer,
        ' so a control without a record reports the same value as a fresh record.
        If pinfo Is Nothing Then Return True

        Return pinfo.SetTooltipFromFieldDefaults
    End Function

    Public Sub SetFENRIZASetTooltipFromFieldDefaults(ByVal pControl As System.Windows.Forms.Control, ByVal value As Boolean)
        ' A boxed Boolean is never Nothing, so this setter and the other Boolean setters can
        ' create records but never remove them. Setting AutoBind to False on an unbound control
        ' adds a record with empty PropertyName and FieldName.
        Dim pinfo As FENRIZAClassInfo = SetControlClassInfo(pControl, CObj(value))
        If pinfo IsNot Nothing Then pinfo.SetTooltipFromFieldDefaults = value
    End Sub

    <Category("FENRIZA"), DefaultValue(True), _
     Description("If True, will autobind data changes to the result.")> _
     Public Function GetAutoBind(ByVal pControl As System.Windows.Forms.Control) As Boolean
        Dim pinfo As FENRIZAClassInfo = CType(assignedClasses.Item(pControl), FENRIZAClassInfo)
        If pinfo Is Nothing Then Return True

        Return pinfo.AutoBind
    End Function

    Public Sub SetAutoBind(ByVal pControl As System.Windows.Forms.Control, ByVal value As Boolean)
        Dim pinfo As FENRIZAClassInfo = SetControlClassInfo(pControl, CObj(value))
        If pinfo IsNot Nothing Then pinfo.AutoBind = value
    End Sub

    <Category("FENRIZA"), DefaultValue(True), _
     Description("If True, will autobind data changes to the result.")> _
     Public Function GetAutoSave(ByVal pControl As System.Windows.Forms.Control) As Boolean
        Dim pinfo As FENRIZAClassInfo = CType(assignedClasses.Item(pControl), FENRIZAClassInfo)
        If pinfo Is Nothing Then Return True

        Return pinfo.AutoSave
    End Function

    Public Sub SetAutoSave(ByVal pControl As System.Windows.Forms.Control, ByVal value As Boolean)
        Dim pinfo As FENRIZAClassInfo = SetControlClassInfo(pControl, CObj(value))
        If pinfo IsNot Nothing Then pinfo.AutoSave = value
    End Sub

    ''' <summary>
    ''' Looks first at this component's Container and uses it when it is itself a Component.
    ''' Otherwise it searches the control's Parent chain for the nearest ancestor of type T. It
    ''' returns Nothing when neither yields a T, and also when Container is a Component but not a
    ''' Control.
    ''' </summary>
    Protected Function GetUCITemFromComponent(Of T As Control)(ByVal pComponent As System.ComponentModel.Component) As T
        If pComponent Is Nothing Then Return Nothing

        'Try to get from the designer
        Dim pUCITem As System.ComponentModel.Component = TryCast(Me.Container, System.ComponentModel.Component)

        'If we didn't get it from the designer, try the parent
        If pUCITem Is Nothing AndAlso TypeOf pComponent Is Control Then
            ' The search starts at the Parent, so a UC passed in is never returned for itself. For
            ' a TextBox in a Panel in a UC, the first match is the UC.
            Dim pCurrent As Control = CType(pComponent, Control).Parent
            Do Until pCurrent Is Nothing
                If TypeOf pCurrent Is T Then
                    pUCITem = CType(pCurrent, Component)
                    Return DirectCast(pCurrent, T)
                End If
                pCurrent = pCurrent.Parent
            Loop
        End If

        If pUCITem Is Nothing Then Return Nothing

        'If we are on the designer, just use that component for all controls...
        If TypeOf pUCITem Is Control Then
            Dim pCtrl As Control = CType(pComponent, Control)
            If TypeOf pCtrl Is T Then Return CType(pUCITem, T)
            Do While pCtrl IsNot Nothing AndAlso Not (TypeOf pUCITem Is T)
                If TypeOf pUCITem Is T Or pUCITem.GetType Is GetType(T) Then
                    Return CType(pUCITem, T)
                End If
                pUCITem = pCtrl.Parent
            Loop

            If TypeOf pUCITem Is T Then Return CType(pUCITem, T)
        End If

        Return Nothing
    End Function
    ''' <summary>
    ''' Shadows hides any base member with this name. Removing before adding keeps each handler
    ''' subscribed at most once per UC, however many controls share it. _Parent is overwritten, so
    ''' with several UCs only the last one wired passes HandleLookup's _Parent check.
    ''' </summary>
    Public Shadows Sub AddEventHandlers(ByRef pUCITEM As FENRIZABaseSingleUC)
        If pUCITEM Is Nothing Then Exit Sub

        'Remove all to avoid duplicate handlers
        _Parent = pUCITEM
        RemoveEventHandlers(pUCITEM)
        AddHandler pUCITEM.ClassLoadBegin, AddressOf ClassLoadBeginHandler
        AddHandler pUCITEM.ClassSaveBegin, AddressOf ClassSaveBeginHandler
        AddHandler pUCITEM.ParentKeyDown, AddressOf HandleLookup
    End Sub
    ''' <summary>
    ''' Leaves _Parent unchanged. Calling this for a UC that was never wired has no effect, because
    ''' removing a delegate that is not subscribed does nothing.
    ''' </summary>
    Public Shadows Sub RemoveEventHandlers(ByRef pUCITEM As FENRIZABaseSingleUC)
        If pUCITEM Is Nothing Then Exit Sub

        'Remove all to avoid duplicate handlers
        RemoveHandler pUCITEM.ClassLoadBegin, AddressOf ClassLoadBeginHandler
        RemoveHandler pUCITEM.ClassSaveBegin, AddressOf ClassSaveBeginHandler
        RemoveHandler pUCITEM.ParentKeyDown, AddressOf HandleLookup
    End Sub

    ''' <summary>
    ''' Keys are compared on the full KeyData, so modifiers must match the keybind exactly; Shift+F9
    ''' does not match a plain F9 binding. The audit test and the lookup/info test are separate Ifs,
    ''' so one key bound to both runs both.
    ''' </summary>
    Private Sub HandleLookup(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Keys left unset are Keys.None, which Mono raises for keys it cannot map, such as the
        ' Windows key: no audit, lookup or field information is opened by them.
        If e.KeyData = Keys.None Then Exit Sub
        'Handle audit
        If e.KeyData = StaticInfo.GetKeybindByName("ViewAudit") AndAlso StaticInfo.delShowAudit IsNot Nothing Then
            'Get Fenriza item
            Dim pControl As Control = Control.FromHandle(GetFocus())
            ' Control.FromHandle gives Nothing when the focused window is not a managed control,
            ' and then nothing happens.
            If pControl IsNot Nothing Then
                Dim pinfo As FENRIZAClassInfo = CType(assignedClasses.Item(pControl), FENRIZAClassInfo)

                'If an audit is requested, get it...
                If pinfo IsNot Nothing AndAlso pinfo.FieldName <> "" Then
                    ' The audit path resolves the UC from the focused control itself rather than
                    ' from _Parent, so it works for any UC whose events are wired.
                    Dim pUc As FENRIZABaseSingleUC = Me.GetUCITemFromComponent(Of FENRIZABaseSingleUC)(pControl)
                    If pUc IsNot Nothing Then
                        Dim args As New ViewAuditRequestedEventArgs(pControl, pinfo)
                        RaiseEvent ViewAuditRequested(Me, args)

                        ' The object is read fresh from the UC after the event, so the audit uses
                        ' the object currently held in the property and its current ID.
                        Dim pObj As FENRIZABaseClassItem = pinfo.GetFENRIZAClassObject(pUc)
                        If args.ShowAudit AndAlso pObj IsNot Nothing Then StaticInfo.delShowAudit.Invoke(pObj.GetTableName, pinfo.FieldName, pObj.ID)
                    End If
                End If
            End If
        End If

        ' Tested even when the audit branch ran.
        If e.KeyData = Me.LookupKeyCode OrElse _
           e.KeyData = Me.ClassInfoKeyCode Then
            Dim pFrm As System.Windows.Forms.Form = CType(sender, System.Windows.Forms.Form)

            ' Acts only for the focused control's own record, and only when that record has a
            ' non-empty FieldName.
            If _Parent IsNot Nothing AndAlso TypeOf _Parent Is FENRIZABaseSingleUC Then
                Dim pUC As FENRIZABaseSingleUC = CType(_Parent, FENRIZABaseSingleUC)
                Dim pControl As Control = Control.FromHandle(GetFocus())
                If pControl IsNot Nothing Then

                    'now lets see if it's assigned.
                    Dim info As FENRIZAClassInfo
                    If assignedClasses.Count > 0 Then
                        Dim myenum As IEnumerator = assignedClasses.Keys.GetEnumerator
                        myenum.MoveNext()
                        Dim pObj As Control = CType(myenum.Current, Control)

                        Dim pUCITem As Control = Me.GetUCITemFromComponent(Of FENRIZABaseSingleUC)(pControl)
                    End If
                    info = CType(assignedClasses.Item(pControl), FENRIZAClassInfo)

                    If info IsNot Nothing AndAlso info.FieldName <> "" Then

                        'Determine if control has Lookup values
                        If e.KeyData = Me.ClassInfoKeyCode Then
                            ShowPropertyInfo(pControl)
                        Else
                            ShowLookup(pControl)
                        End If


                    End If

                End If 'Active Control
            End If 'Form null

        End If 'Lookup keycode
    End Sub

    ''' <summary>
    ''' If Reset throws, _LoadCompleted is not set. Once it is True, later SetFENRIZAClassField
    ''' changes reload their control immediately. A sender that is not a single-item UC still sets
    ''' the flag.
    ''' </summary>
    Public Sub ClassLoadBeginHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is FENRIZABaseSingleUC Then
            Reset(CType(sender, FENRIZABaseSingleUC))
        End If
        _LoadCompleted = True
    End Sub

    ''' <summary>
    ''' Every record in the map is passed to this UC's LoadControl, whichever UC the control sits
    ''' in.
    ''' </summary>
    Public Sub Reset(ByVal pUCItem As FENRIZABaseSingleUC)
        If assignedClasses IsNot Nothing Then
            Dim myCollection As System.Collections.ICollection = assignedClasses.Keys

            ' SuspendLayout is paired with ResumeLayout in the Finally, so layout resumes even
            ' when a load fails.
            pUCItem.SuspendLayout()
            Try
            For Each myObject As Control In myCollection
                Dim info As FENRIZAClassInfo = CType(assignedClasses.Item(myObject), FENRIZAClassInfo)
                Try
                    pUCItem.LoadControl(myObject, info)
                Catch ex As Exception
                    ' The first failure stops the loop, and the remaining controls are not loaded.
                    ' The message names the control and the binding, e.g. "Could not Load txtName
                    ' (TextBox) to field Case.Name" followed by the inner message.
                    Dim errString As String = "(Nothing)"
                    If myObject IsNot Nothing Then errString = myObject.Name & " (" & myObject.GetType.Name & ")"
                    Throw New ApplicationException("Could not Load " & errString & " to field " & info.PropertyName & "." & info.FieldName & " " & ex.Message, ex)
                End Try
            Next
            Finally
            pUCItem.ResumeLayout(True)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Writes back every record with AutoSave through this UC's SaveControl, whichever UC the
    ''' control sits in. A SaveControl exception propagates unwrapped and skips the remaining saves.
    ''' </summary>
    Public Sub ClassSaveBeginHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is FENRIZABaseSingleUC Then
            Dim pUC As FENRIZABaseSingleUC = CType(sender, FENRIZABaseSingleUC)
            Dim myCollection As System.Collections.ICollection = assignedClasses.Keys
            For Each myObject As Control In myCollection
                Dim info As FENRIZAClassInfo = CType(assignedClasses.Item(myObject), FENRIZAClassInfo)
                ' Controls with AutoSave False keep their record and still load, but are never
                ' written back here.
                If info.AutoSave Then
                    pUC.SaveControl(myObject, info)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Existing bindings are cleared before the UC loads the control again. If no
    ''' FENRIZABaseSingleUC is found, the bindings stay cleared and nothing is loaded.
    ''' </summary>
    <Description("Reloads and rebinds a specified control")> _
    Public Sub Reload(ByVal pControl As Control)
        'This gets data from remoting. Don't want it to try to re-pull data on prop desc time.
        'We also don't want to call this as an extender change
        If Me.DesignMode Then Exit Sub

        ' Under Mono a cleared binding still writes the control's value to its old object on Validating, so it is stopped first.
        For Each oldBinding As Binding In pControl.DataBindings : oldBinding.DataSourceUpdateMode = DataSourceUpdateMode.Never : Next
        ' Starts LoadControl from a control with no bindings, so it never finds a leftover binding
        ' on the same property.
        pControl.DataBindings.Clear()
        ' Like GetUCITemFromComponent, Container is tried first, but this walk begins at the
        ' control itself rather than its Parent.
        Dim pUCITem As FENRIZABaseSingleUC = TryCast(Container, FENRIZABaseSingleUC)
        If pUCITem Is Nothing Then
            'Look for a fenriza base col parent

            Dim pCurrent As Control = pControl
            Do Until pCurrent Is Nothing
                If TypeOf pCurrent Is FENRIZABaseSingleUC Then
                    pUCITem = CType(pCurrent, FENRIZABaseSingleUC)
                    Exit Do
                End If
                pCurrent = pCurrent.Parent
            Loop
        End If

        If pUCITem IsNot Nothing Then
            ' pInfo is Nothing for a control without a record, and it is passed to LoadControl as
            ' it is.
            Dim pInfo As FENRIZAClassInfo = CType(assignedClasses.Item(pControl), FENRIZAClassInfo)
            pUCITem.LoadControl(pControl, pInfo)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the bindings of every bound control, one Reload per control. In design mode nothing
    ''' happens.
    ''' </summary>
    Public Sub ReloadAll()
        If Not Me.DesignMode Then
            'get the controls
            Dim myCollection As System.Collections.ICollection = assignedClasses.Keys
            For Each ctrl As Control In myCollection
                'Call Reload Control
                Reload(ctrl)
            Next
        End If
    End Sub

    <Description("Return an array of controls controlled by this class")> _
    Public ReadOnly Property Controls() As Control()
        Get
            ' The returned array is a copy, independent of the Hashtable, so callers can keep it
            ' while records are added or removed. Its order follows Hashtable enumeration, which
            ' is not defined.
            Dim pList As New Collections.ArrayList(assignedClasses.Count)
            Dim myCollection As System.Collections.ICollection = assignedClasses.Keys
            For Each pControl As Control In myCollection
                pList.Add(pControl)
            Next
            Return CType(pList.ToArray(GetType(Control)), Control())
        End Get
    End Property
    ''' <summary>
    ''' Value is only tested for Nothing and never assigned, despite ByRef. The record is added
    ''' before the UC's events are wired. The record is returned even on removal, so callers set a
    ''' field on a detached object.
    ''' </summary>
    Protected Function SetControlClassInfo(ByVal Pcontrol As System.Windows.Forms.Control, ByRef Value As Object) As FENRIZAClassInfo
        Dim pInfo As FENRIZAClassInfo = CType(assignedClasses.Item(Pcontrol), FENRIZAClassInfo)

        If pInfo Is Nothing AndAlso Value IsNot Nothing Then
            'We need to add
            pInfo = New FENRIZAClassInfo
            assignedClasses.Add(Pcontrol, pInfo)

            Dim ui As FENRIZABaseSingleUC = Me.GetUCITemFromComponent(Of FENRIZABaseSingleUC)(Pcontrol)
            AddEventHandlers(ui)

        ElseIf pInfo IsNot Nothing AndAlso Value Is Nothing Then
            'Remove
            assignedClasses.Remove(Pcontrol)

            Dim ui As FENRIZABaseSingleUC = Me.GetUCITemFromComponent(Of FENRIZABaseSingleUC)(Pcontrol)
            If ui IsNot Nothing AndAlso Not IsUCInUse(ui) Then
                RemoveEventHandlers(ui)
            End If
        End If

        Return pInfo
    End Function

    ''' <summary>
    ''' The parameter is only read, despite ByRef. The result is Nothing for a control without a
    ''' record.
    ''' </summary>
    Public Function GetClassInfoForComponent(ByRef pComponent As Control) As FENRIZAClassInfo

        Dim pinfo As FENRIZAClassInfo = CType(assignedClasses.Item(pComponent), FENRIZAClassInfo)
        Return pinfo

    End Function

    ''' <summary>
    ''' Resolves the UC of each bound control in turn, so the cost grows with the number of bound
    ''' controls and their nesting depth.
    ''' </summary>
    Private Function IsUCInUse(ByVal pUC As FENRIZABaseSingleUC) As Boolean
        For Each pCtrl As Control In assignedClasses.Keys
            If Me.GetUCITemFromComponent(Of FENRIZABaseSingleUC)(pCtrl) Is pUC Then Return True
        Next
        Return False
    End Function

#Region " Show Info and lookups "

    'Meant for use in controls not on UC0 pages that use more than one class object on a page.  FENRIZATabPage.
    Public Sub ShowPropertyInfo(ByVal pControl As System.Windows.Forms.Control)

        ' The form is filled in before ClassInfoRequested so handlers can adjust it. Nothing
        ' is shown when the control has no FENRIZABaseSingleUC ancestor.
        Dim info As FENRIZAClassInfo = GetClassInfoForComponent(pControl)
        If info IsNot Nothing Then
            ' The form is created before the UC check. When no UC is found it is disposed without
            ' being shown.
            Dim pFrm As frmClassPropertyInfo = New frmClassPropertyInfo
            Dim pUC As FENRIZABaseSingleUC = Me.GetUCITemFromComponent(Of FENRIZABaseSingleUC)(pControl)

            If pUC IsNot Nothing Then
                Dim args As New ClassInfoRequestedEventArgs(pControl, info, pFrm)
                ' GetFENRIZAClassObject reads the UC's property afresh and refreshes the record's
                ' cache as a side effect.
                pFrm.ClassPropertyInfo.SelectedObject = info.GetFENRIZAClassObject(pUC)
                pFrm.ClassPropertyInfo.SelectedField = info.FieldName
                pFrm.ClassPropertyInfo.SourceControl = pControl

                RaiseEvent ClassInfoRequested(Me, args)
                ' ShowDialog blocks until the user closes the form. The Dispose below runs whether
                ' the dialog showed or not.
                If args.ShowClassInfo Then pFrm.ShowDialog()

            End If
            pFrm.Dispose()

        End If ' Info is nothing
    End Sub

    'Meant for use in controls not on UC0 pages that use more than one class object on a page.  FENRIZATabPage.
    Public Function ShowLookup(ByVal pControl As System.Windows.Forms.Control) As DialogResult
        ' Needs delInitLookupForm to be set even when the court-code or source delegate is the
        ' one used later. A single-item UC ancestor is preferred; a collection UC is used only
        ' when none is found, and then its CurrentClassObject is the target, with no court code.
        Dim Info As FENRIZAClassInfo = GetClassInfoForComponent(pControl)
        Dim retval As DialogResult = DialogResult.Cancel

        ' If any of the three conditions fails, DialogResult.Cancel is returned without raising
        ' any event.
        If Info IsNot Nothing AndAlso Info.FENRIZALookupUseFieldDefaults AndAlso StaticInfo.delInitLookupForm IsNot Nothing Then
            Dim pUC As FENRIZABaseSingleUC = Me.GetUCITemFromComponent(Of FENRIZABaseSingleUC)(pControl)
            Dim pCourtCode As String = ""
            If pUC IsNot Nothing Then
                pCourtCode = pUC.CourtCode
                Dim pObj As FENRIZABaseClassItem = Info.GetFENRIZAClassObject(pUC)
                ' An unresolved class object ends the lookup here, before
                ' LookupRequestedBeforeForm is raised.
                If pObj Is Nothing Then Return DialogResult.Cancel
                Return ShowLookup(pControl, pObj, Info, pCourtCode)
            Else
                Dim pUcol As FENRIZABaseCollectionUC = Me.GetUCITemFromComponent(Of FENRIZABaseCollectionUC)(pControl)
                If pUcol IsNot Nothing Then
                    Dim pObj As FENRIZABaseClassItem = pUcol.CurrentClassObject
                    If pObj Is Nothing Then Return DialogResult.Cancel
                    Return ShowLookup(pControl, pObj, Info, pCourtCode)
                End If
            End If
        End If

        Return retval
    End Function

    ''' <summary>
    ''' Steps in order: LookupRequestedBeforeForm (cancel gives Cancel), building the form through
    ''' one of three StaticInfo delegates, LookupRequested (cancel gives None), the modal dialog,
    ''' LookupComplete (veto gives None), the field write, and finally ValueChangedByLookup with OK.
    ''' </summary>
    Private Function ShowLookup(ByVal ctrl As Control, ByVal classObj As FENRIZABaseClassItem, ByVal info As FENRIZAClassInfo, Optional ByVal pCourtCode As String = "") As DialogResult
        'We should check to see if we want to show the lookup.
        Dim pArgs As New LookupRequestedEventArgs(ctrl, info, Nothing)
        RaiseEvent LookupRequestedBeforeForm(Me, pArgs)
        If Not pArgs.ShowLookup Then Return Windows.Forms.DialogResult.Cancel

        'We'd like to show the full name of the field as well as maybe other info
        Dim pCaption As String = "Lookup Value"
        ' Disabled controls also count as read-only, so the dialog still opens for browsing with
        ' the caption "Lookup Value [Read Only]", but a chosen value is not written.
        If IsControlReadOnly(ctrl) Then pCaption &= " [Read Only]"

        'Get a translation if possible...
        Dim pFrmLookup As frmLookup = Nothing

        ' Only a translated text box whose DataSourceType is PropertyDataSource builds the form
        ' from its display class object through delInitLookupFormFromSource. The court code is
        ' passed along there as well.
        If TypeOf ctrl Is FENRIZATranslatedTextBox AndAlso CType(ctrl, FENRIZATranslatedTextBox).DataSourceType = FENRIZATranslatedTextBox.TranslatedDataSourceType.PropertyDataSource Then
            pFrmLookup = StaticInfo.delInitLookupFormFromSource.Invoke(classObj.GetTableName, info.FieldName, CType(ctrl, FENRIZATranslatedTextBox).GetFENRIZADisplayClassObject, pCourtCode)
            If pFrmLookup IsNot Nothing Then
                With CType(ctrl, FENRIZATranslatedTextBox)
                    pFrmLookup.LookupControl.MyAutoCompleteSource = .AutoCompleteCustomSource
                    pFrmLookup.LookupControl.MyAutoCompleteSourceDisplayFieldName = .FENRIZADisplayMember
                    pFrmLookup.LookupControl.MyAutoCompleteDisplayClass = .FENRIZADisplayClass
                    pFrmLookup.LookupControl.MyAutoCompleteValueFieldName = .FENRIZAValueMember
                End With
            End If

        Else
            ' An empty court code selects the two-argument delegate. Lookups reached through a
            ' collection UC always come here with "".
            If pCourtCode <> "" Then
                pFrmLookup = StaticInfo.delInitLookupFormWithCourtCode.Invoke(classObj.GetTableName, info.FieldName, pCourtCode)
            Else
                pFrmLookup = StaticInfo.delInitLookupForm.Invoke(classObj.GetTableName, info.FieldName)
            End If
            ' Translated text boxes of other data-source types still get their autocomplete source
            ' and member names copied to the lookup control.
            If pFrmLookup IsNot Nothing AndAlso TypeOf ctrl Is FENRIZATranslatedTextBox Then
                With CType(ctrl, FENRIZATranslatedTextBox)
                    pFrmLookup.LookupControl.MyAutoCompleteSource = .AutoCompleteCustomSource
                    pFrmLookup.LookupControl.MyAutoCompleteSourceDisplayFieldName = .FENRIZADisplayMember
                    pFrmLookup.LookupControl.MyAutoCompleteDisplayClass = .FENRIZADisplayClass
                    pFrmLookup.LookupControl.MyAutoCompleteValueFieldName = .FENRIZAValueMember
                End With
            End If

        End If

        Dim Val As Object = Nothing
        If pFrmLookup IsNot Nothing Then
            ' The caption set here replaces whatever title the delegate gave the form.
            CType(pFrmLookup, System.Windows.Forms.Form).Text = pCaption

            'We should check to see if we want to show the lookup.
            Dim pArgs2 As New LookupRequestedEventArgs(ctrl, info, pFrmLookup)
            RaiseEvent LookupRequested(Me, pArgs2)
            If Not pArgs2.ShowLookup Then
                pFrmLookup.Dispose()
                Return DialogResult.None
            End If

            'Show the thing... and get the value.
            If pFrmLookup.ShowDialog = Windows.Forms.DialogResult.OK Then
                Val = pFrmLookup.SelectedValue
                Dim pEvt As New LookupCompleteEventArgs(ctrl, info, Val)
                RaiseEvent LookupComplete(Me, pEvt)
                ' A handler setting DoAssignValue to False ends here with None, and nothing is
                ' written to the class object.
                If classObj Is Nothing OrElse Not pEvt.DoAssignValue Then
                    pFrmLookup.Dispose()
                    Return DialogResult.None
                End If

                ' Read-only is checked again after the dialog. A control that became disabled
                ' while the dialog was open also gets Cancel and no write.
                If IsControlReadOnly(ctrl) Then
                    pFrmLookup.Dispose()
                    Return DialogResult.Cancel
                Else

                    'if the control is a FENRIZATranslatedTextBox, we want to use the new routines so the translated value is set.
                    If TypeOf ctrl Is FENRIZATranslatedTextBox Then
                        ' The args carry the handler's SelectedValue and the field's current
                        ' value, and the text box may change Value or set Cancel. When it cancels,
                        ' nothing is written and FireValueChangedByControlEvent is skipped, yet
                        ' ValueChangedByLookup is raised and OK returned.
                        Dim pFieldTranslatedValueargs As New ValidateTranslationEventArgs(pEvt.SelectedValue, classObj.FieldByName(info.FieldName), "")
                        CType(ctrl, FENRIZATranslatedTextBox).LookupAbouttToChange(pFieldTranslatedValueargs)
                        If Not pFieldTranslatedValueargs.Cancel Then
                            classObj.FieldByName(info.FieldName) = pFieldTranslatedValueargs.Value
                            CType(ctrl, FENRIZATranslatedTextBox).FireValueChangedByControlEvent()
                        End If
                    Else
                        ' Other controls get the handler's SelectedValue assigned straight to the
                        ' field. Any refresh of the control then depends on its binding.
                        classObj.FieldByName(info.FieldName) = pEvt.SelectedValue
                    End If

                    pFrmLookup.Dispose()
                    ' Carries pEvt.SelectedValue even when a translated text box wrote a different
                    ' Value.
                    RaiseEvent ValueChangedByLookup(Me, New ValueChangedByLookupEventArgs(ctrl, info, pEvt.SelectedValue))
                    Return DialogResult.OK
                End If
            Else

                pFrmLookup.Dispose()
                Return DialogResult.Cancel
            End If

        End If

        ' Reached when none of the delegates produced a form.
        Return DialogResult.Cancel
    End Function

    ''' <summary>
    ''' Disabled controls are always read-only. An enabled control is read-only only when its
    ''' "ReadOnly" value, read by name and converted with CBoolFromObj, is True; an enabled TextBox
    ''' with ReadOnly False gives False.
    ''' </summary>
    Function IsControlReadOnly(ByVal pControl As Control) As Boolean
        Dim result As Boolean = True
        If pControl.Enabled Then
            If Not FENRIZALib.Conversion.CBoolFromObj(FENRIZALib.[Shared].FieldByName(pControl, "ReadOnly")) Then result = False
        End If
        Return result
    End Function
#End Region

End Class
