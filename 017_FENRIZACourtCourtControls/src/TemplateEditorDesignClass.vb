' Exposes one template question row (a cTemplateObject) to a WinForms PropertyGrid, and supplies a
' drop-down editor that lists collection properties to choose from. TemplateEditorDesignClass
' passes almost every grid property straight through to the wrapped object, so a grid edit changes
' that object at once. Two properties hold parsed copies of serialized text: DisplayFilter writes
' its changes back to the template object, while LookupColumns writes back to the matching field
' default. Change notifications from the wrapped object are raised again as this class's own
' PropertyChanged event. teDisplayClasses gets the grid's selected TemplateEditorDesignClass and
' uses its source objects to build its pick list.
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports FENRIZALib

Public Class TemplateEditorDesignClass
    Implements ComponentModel.INotifyPropertyChanged
    ''' <summary>
    ''' Raised with the wrapped template object as sender, because
    ''' _BaseTemplateObject_PropertyChanged passes the original sender and args through unchanged.
    ''' </summary>
    Public Event PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Implements ComponentModel.INotifyPropertyChanged.PropertyChanged
#Region " Design Properties "
    <ComponentModel.Description("The Database Primary Key for this Question Row")> _
        <ComponentModel.Category("Read Only")> _
        Public ReadOnly Property TemplateObjectID() As Integer
        Get
            Return _BaseTemplateObject.TemplateObjectID
        End Get
    End Property
    <ComponentModel.Description("Template Key that this Question Belongs To")> _
    <ComponentModel.Category("Read Only")> _
    Public ReadOnly Property TemplateKey() As String
        Get
            ' Reaches the template through the owning collection, so this getter needs the
            ' template object to belong to a collection that has a parent template.
            Return _BaseTemplateObject.ParentTemplateObjects.ParentTemplate.TemplateKey
        End Get
    End Property
    <ComponentModel.Description("Row Index for the Q/A Grid")> _
        <ComponentModel.Category("Read Only")> _
        Public ReadOnly Property RowSequence() As Integer
        Get
            Return _BaseTemplateObject.RowSequence
        End Get
    End Property
    ''' <summary>
    ''' FieldTableName also picks the source object that GetObjectFromName, LookupColumns and the
    ''' display-class editor work from. Changing it changes which collections those features offer
    ''' and resolve.
    ''' </summary>
    <ComponentModel.Description("Table or Class Name that this Question Row Uses for Data")> _
<ComponentModel.Category("Data")> _
<ComponentModel.Editor(GetType(teSourceObjectSelection), _
                       GetType(System.Drawing.Design.UITypeEditor))> _
Public Property FieldTableName() As String
        Get
            Return _BaseTemplateObject.FieldTableName
        End Get
        Set(ByVal value As String)
            _BaseTemplateObject.FieldTableName = value
        End Set
    End Property
    ''' <summary>
    ''' Together with FieldTableName, this value is the key for the field-default lookup used by
    ''' LookupColumns and by the column write-back handler.
    ''' </summary>
    <ComponentModel.Description("The field name from the table or class.")> _
<ComponentModel.Category("Data")> _
<ComponentModel.Editor(GetType(teFieldSelection), _
                       GetType(System.Drawing.Design.UITypeEditor))> _
Public Property FieldName() As String
        Get
            Return _BaseTemplateObject.FieldName
        End Get
        Set(ByVal value As String)
            _BaseTemplateObject.FieldName = value
        End Set
    End Property
    <ComponentModel.Description("Text to display in the label on the screen.")> _
    <ComponentModel.Category("Data")> _
    Public Property FieldQuestion() As String
        Get
            Return _BaseTemplateObject.FieldQuestion
        End Get
        Set(ByVal value As String)
            _BaseTemplateObject.FieldQuestion = value
        End Set
    End Property

    <ComponentModel.Description("Denotes the type of object Editor to add to the form. Value list:  txt, cbo, dtp, header for Headers.  Leave Blank to use default for field datatype.")> _
    <ComponentModel.Category("Display")> _
    <ComponentModel.Editor(GetType(teObjectTypes), _
                                           GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property ObjectType() As String
        Get
            Return _BaseTemplateObject.ObjectType
        End Get
        Set(ByVal value As String)
            _BaseTemplateObject.ObjectType = value
        End Set
    End Property
    <ComponentModel.Description("Tooltip text to use when hovering over field on form, or a long description of this field.")> _
<ComponentModel.Category("Display")> _
<ComponentModel.DefaultValue("")> _
Public Property ToolTipText() As String
        Get
            Return _BaseTemplateObject.ToolTipText
        End Get
        Set(ByVal value As String)
            _BaseTemplateObject.ToolTipText = value
        End Set
    End Property
    ''' <summary>
    ''' Takes either "G.&lt;property&gt;", which is resolved against the globals object, or a dotted
    ''' path walked from the source object; GetFENRIZADisplayClassObject does the resolving.
    ''' </summary>
    <ComponentModel.Description("Class associated with the translated value, assumes child of field table Name or g. For globals.  Leave Blank to Disable.")> _
<ComponentModel.Category("Display Translation")> _
<ComponentModel.DefaultValue("")> _
<ComponentModel.Editor(GetType(teDisplayClasses), _
                                       GetType(System.Drawing.Design.UITypeEditor))> _
Public Property DisplayClass() As String
        Get
            Return _BaseTemplateObject.DisplayClass
        End Get
        Set(ByVal value As String)
            _BaseTemplateObject.DisplayClass = value
        End Set
    End Property
    ''' <summary>
    ''' DisplayFieldName, DisplayValueField and DisplayDescriptionField all use the same field
    ''' editor and only matter when DisplayClass names a collection.
    ''' </summary>
    <ComponentModel.Description("If using a translated display class, Use this Field Name for display.")> _
<ComponentModel.Category("Display Translation")> _
<ComponentModel.DefaultValue("")> _
<ComponentModel.Editor(GetType(teDisplayFields), _
                                       GetType(System.Drawing.Design.UITypeEditor))> _
Public Property DisplayFieldName() As String
        Get
            Return _BaseTemplateObject.DisplayFieldName
        End Get
        Set(ByVal value As String)
            _BaseTemplateObject.DisplayFieldName = value
        End Set
    End Property
    <ComponentModel.Description("If using a translated class, Use this for the Value Field Returned")> _
    <ComponentModel.DefaultValue("")> _
    <ComponentModel.Category("Display Translation")> _
    <ComponentModel.Editor(GetType(teDisplayFields), _
                                       GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property DisplayValueField() As String
        Get
            Return _BaseTemplateObject.DisplayValueField
        End Get
        Set(ByVal value As String)
            _BaseTemplateObject.DisplayValueField = value
        End Set
    End Property
    <ComponentModel.Description("The Description field showed next to a code when you use a Display Translation (optional)")> _
    <ComponentModel.DefaultValue("")> _
    <ComponentModel.Category("Display Translation")> _
    <ComponentModel.Editor(GetType(teDisplayFields), _
                                       GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property DisplayDescriptionField() As String
        Get
            Return _BaseTemplateObject.DisplayDescriptionField
        End Get
        Set(ByVal value As String)
            _BaseTemplateObject.DisplayDescriptionField = value
        End Set
    End Property

    ''' <summary>
    ''' Declared WithEvents so that assigning a new instance in DisplayFilter rewires the Handles
    ''' clause. Each later change to the filter is serialized back into the template object's
    ''' DisplayFilter text.
    ''' </summary>
    Private WithEvents _FilterValue As FENRIZAFilterValue = Nothing
    <ComponentModel.Description("Filter Object to Filter out values for this class.")> _
        <ComponentModel.Category("Display Translation")> _
        Public ReadOnly Property DisplayFilter() As FENRIZAFilterValue
        Get
            ' The filter is parsed once and then cached, so later grid reads return the same
            ' instance, and edits to it raise the change event that persists them.
            If _FilterValue Is Nothing Then
                _FilterValue = New FENRIZAFilterValue
                ' An empty or whitespace-only stored filter leaves the new empty filter in place
                ' without trying to deserialize.
                If _BaseTemplateObject.DisplayFilter.Trim <> "" Then
                    Try
                        _FilterValue = DeserializeObject(_BaseTemplateObject.DisplayFilter, GetType(FENRIZAFilterValue))
                    Catch ex As Exception
                        Globals.LogMessage("Could not deserialize DisplayFilter in TemplateObject# " & _BaseTemplateObject.ID & " - " & ex.Message, ex, TraceEventType.Warning, False)
                        ' On a parse failure this call returns a separate empty filter, while the
                        ' field keeps the empty instance created above, and later reads return
                        ' that cached instance.
                        Return New FENRIZAFilterValue
                    End Try
                End If
            End If

            Return _FilterValue
        End Get
    End Property
    <ComponentModel.Description("Old style Combo List Value String, Combo list to drive available options for a field object.  Any template object with a combo list value will display a combo box (drop down box) instead of a standard text box.")> _
    <ComponentModel.Category("Display Translation")> _
    <ComponentModel.DefaultValue("")> _
    Public Property ComboListValue() As String
        Get
            Return _BaseTemplateObject.ComboListValue
        End Get
        Set(ByVal value As String)
            _BaseTemplateObject.ComboListValue = value
        End Set
    End Property
    <ComponentModel.Description("Data Format, for numerics and dates, such as 0.00 for money and ie M/d/yyyy HH:mm:ss for date and time")> _
    <ComponentModel.Category("Display Translation")> _
    <ComponentModel.DefaultValue("")> _
    Public Property DataFormat() As String
        Get
            Return _BaseTemplateObject.DataFormat
        End Get
        Set(ByVal value As String)
            _BaseTemplateObject.DataFormat = value
        End Set
    End Property

    <ComponentModel.Description("Font Style - Bold, Italic, Regular")> _
    <ComponentModel.Category("Display Translation")> _
    <ComponentModel.DefaultValue("")> _
    Public Property FontStyle() As String
        Get
            Return _BaseTemplateObject.FontStyle
        End Get
        Set(ByVal value As String)
            _BaseTemplateObject.FontStyle = value
        End Set
    End Property

    <ComponentModel.Description("Font Name")> _
    <ComponentModel.Category("Display Translation")> _
    <ComponentModel.DefaultValue("")> _
    Public Property FontName() As String
        Get
            Return _BaseTemplateObject.FontName
        End Get
        Set(ByVal value As String)
            _BaseTemplateObject.FontName = value
        End Set
    End Property

    <ComponentModel.Description("Font Size")> _
    <ComponentModel.Category("Display Translation")> _
    <ComponentModel.DefaultValue("")> _
    Public Property FontSize() As Integer
        Get
            Return _BaseTemplateObject.FontSize
        End Get
        Set(ByVal value As Integer)
            _BaseTemplateObject.FontSize = value
        End Set
    End Property

    <ComponentModel.Description("Question Font Style - Bold, Italic, Regular")> _
    <ComponentModel.Category("Display Translation")> _
    <ComponentModel.DefaultValue("")> _
    Public Property QuestionFontStyle() As String
        Get
            Return _BaseTemplateObject.FontStyleQuestion
        End Get
        Set(ByVal value As String)
            _BaseTemplateObject.FontStyleQuestion = value
        End Set
    End Property

    <ComponentModel.Description("Question Font Name")> _
    <ComponentModel.Category("Display Translation")> _
    <ComponentModel.DefaultValue("")> _
    Public Property QuestionFontName() As String
        Get
            Return _BaseTemplateObject.FontNameQuestion
        End Get
        Set(ByVal value As String)
            _BaseTemplateObject.FontNameQuestion = value
        End Set
    End Property

    <ComponentModel.Description("Question Font Size")> _
    <ComponentModel.Category("Display Translation")> _
    <ComponentModel.DefaultValue("")> _
    Public Property QuestionFontSize() As Integer
        Get
            Return _BaseTemplateObject.FontSizeQuestion
        End Get
        Set(ByVal value As Integer)
            _BaseTemplateObject.FontSizeQuestion = value
        End Set
    End Property


    ''' <summary>
    ''' DefaultValue lets the PropertyGrid show non-default values in bold and offer Reset; the Data
    ''' Behavior category groups these flags in the grid.
    ''' </summary>
    <ComponentModel.Description("Indicates that this field is read only and uneditable")> _
<ComponentModel.Category("Data Behavior")> _
<ComponentModel.DefaultValue(False)> _
Public Property FieldReadOnly() As Boolean
        Get
            Return _BaseTemplateObject.FieldReadOnly
        End Get
        Set(ByVal value As Boolean)
            _BaseTemplateObject.FieldReadOnly = value
        End Set
    End Property
    <ComponentModel.Description("Indicates that this field is required for input.")> _
<ComponentModel.Category("Data Behavior")> _
<ComponentModel.DefaultValue(False)> _
Public Property IsRequired() As Boolean
        Get
            Return _BaseTemplateObject.IsRequired
        End Get
        Set(ByVal value As Boolean)
            _BaseTemplateObject.IsRequired = value
        End Set
    End Property
    <ComponentModel.Description("Indicates if the field is visible on the screen.")> _
        <ComponentModel.DefaultValue(True)> _
    <ComponentModel.Category("Data Behavior")> _
    Public Property FieldVisible() As Boolean
        Get
            Return _BaseTemplateObject.FieldVisible
        End Get
        Set(ByVal value As Boolean)
            _BaseTemplateObject.FieldVisible = value
        End Set
    End Property
    <ComponentModel.Description("Default value to pre-populate text boxes with on new items.")> _
<ComponentModel.Category("Data Behavior")> _
<ComponentModel.DefaultValue("")> _
Public Property DefaultValue() As String
        Get
            Return _BaseTemplateObject.DefaultValue
        End Get
        Set(ByVal value As String)
            _BaseTemplateObject.DefaultValue = value
        End Set
    End Property
    ''' <summary>
    ''' Uses the same class editor as DisplayClass, so it offers the same source-object and "G."
    ''' collection names.
    ''' </summary>
    <ComponentModel.Description("Contains Name of Lookup collection class (If applicable),assumes child of field table Name or g. For globals")> _
<ComponentModel.Category("Lookups")> _
<ComponentModel.DefaultValue("")> _
<ComponentModel.Editor(GetType(teDisplayClasses), _
                                       GetType(System.Drawing.Design.UITypeEditor))> _
Public Property LookupClass() As String
        Get
            Return _BaseTemplateObject.LookupClass
        End Get
        Set(ByVal value As String)
            _BaseTemplateObject.LookupClass = value
        End Set
    End Property
    <ComponentModel.Description("Contains the field name to return a value from the lookup class to eventually populate the resulting Answer.")> _
            <ComponentModel.Category("Lookups")> _
            <ComponentModel.DefaultValue("")> _
                                   <ComponentModel.Editor(GetType(teLookupFields), _
                                                       GetType(System.Drawing.Design.UITypeEditor))> _
            Public Property LookupValueField() As String
        Get
            Return _BaseTemplateObject.LookupValueField
        End Get
        Set(ByVal value As String)
            _BaseTemplateObject.LookupValueField = value
        End Set
    End Property
    ''' <summary>
    ''' The column grid is stored on the field default, not on this template object; edits are
    ''' written there by _Columncollection_PropertyChanged.
    ''' </summary>
    Private WithEvents _ColumnCollection As DradaNo.FENRIZAColumnCollection = Nothing
    <ComponentModel.Description("Contains the Lookup Search/Display Columns Grid Information used for the F9 lookups (Superceded by FieldDefaults!).")> _
            <ComponentModel.Category("Lookups")> _
            Public ReadOnly Property LookupColumns() As DradaNo.FENRIZAColumnCollection
        Get
            If _ColumnCollection Is Nothing Then
                _ColumnCollection = New DradaNo.FENRIZAColumnCollection
                ' Deserialization is only attempted when the template object's own LookupColumns
                ' text is non-empty, yet the content is read from the field default's
                ' LookupColumns. With no matching field default, the empty collection is kept.
                If _BaseTemplateObject.LookupColumns.Trim <> "" Then
                    Try
                        Dim fd As cFieldDefault = Globals.FieldDefaults_GetByTableNameFieldName(FieldTableName, FieldName)
                        If fd IsNot Nothing Then
                            If fd.LookupColumns.Trim <> "" Then
                                _ColumnCollection = DeserializeObject(fd.LookupColumns, GetType(DradaNo.FENRIZAColumnCollection))
                            End If
                        End If
                        ' Removing before adding means repeated runs of this block do not stack
                        ' extra subscriptions from this code on the same collection.
                        RemoveHandler _ColumnCollection.PropertyChanged, AddressOf _Columncollection_PropertyChanged
                        AddHandler _ColumnCollection.PropertyChanged, AddressOf _Columncollection_PropertyChanged
                    Catch ex As Exception
                        ' On failure the empty or partly set collection stays cached and is
                        ' returned, so the grid still has an object to show.
                        Globals.LogMessage("Could not deserialize LookupColumns in TemplateObject# " & _BaseTemplateObject.ID & " - " & ex.Message, ex, TraceEventType.Warning, False)
                    End Try
                End If
            End If
            Return _ColumnCollection
        End Get
    End Property

    ''' <summary>
    ''' Hidden from the grid and only for code that needs the wrapped object itself, not the
    ''' design-time view.
    ''' </summary>
    <ComponentModel.Browsable(False), _
    ComponentModel.Description("Handle to the template object")> _
    Public ReadOnly Property TemplateObject() As cTemplateObject
        Get
            Return _BaseTemplateObject
        End Get
    End Property


#End Region
#Region " Properties "
    ''' <summary>
    ''' Declared WithEvents so that its PropertyChanged is forwarded by
    ''' _BaseTemplateObject_PropertyChanged.
    ''' </summary>
    Private WithEvents _BaseTemplateObject As cTemplateObject = Nothing
    ''' <summary>
    ''' The candidate objects that names such as FieldTableName are matched against. The caller's
    ''' list is kept as a reference, so changes the caller makes to it later are visible here.
    ''' </summary>
    Private _SourceObjects As ArrayList = Nothing
#End Region
    ''' <summary>
    ''' Private so that no instance exists without a template object to delegate to, because every
    ''' property dereferences _BaseTemplateObject.
    ''' </summary>
    Private Sub New()

    End Sub
    Public Sub New(ByVal pTemplateObject As cTemplateObject, ByRef SourceObjects As ArrayList)
        MyBase.New()
        _BaseTemplateObject = pTemplateObject
        _SourceObjects = SourceObjects
    End Sub
    ''' <summary>
    ''' Case-insensitive. The first match in list order wins, and Nothing entries are skipped. A
    ''' FENRIZABaseClassItem matches on its table name, and any object matches on its type name.
    ''' Returns Nothing when nothing matches.
    ''' </summary>
    Public Function GetObjectFromName(ByVal psObjectName As String) As Object
        ' Lower-cased once here, so every comparison below is case-insensitive.
        psObjectName = psObjectName.ToLower

        For Each o As Object In _SourceObjects
            If o Is Nothing Then Continue For
            If TypeOf o Is FENRIZABaseClassItem Then
                With DirectCast(o, FENRIZABaseClassItem)
                    If .GetTableName.ToLower = psObjectName Then Return o
                End With
            End If
            ' A FENRIZABaseClassItem whose table name does not match can still match here on its
            ' type name.
            If psObjectName.ToLower = o.GetType.Name.ToLower Then Return o
        Next


        Return Nothing
    End Function

    ''' <summary>
    ''' Resolves a DisplayClass or LookupClass string to a collection, returning Nothing whenever
    ''' any step fails.
    ''' </summary>
    Public Function GetFENRIZADisplayClassObject(ByVal psName As String) As IPTGBaseClassCollection
        If psName = "" Then Return Nothing
        ' The prefix test is case-insensitive, so "G.Judges" and "g.Judges" both drop their first
        ' two characters and look up "Judges" on Globals.
        If psName.ToLower.StartsWith("g.") Then
            Return FieldByName(Globals, Right(psName, psName.Length - 2))
        End If
        ' The first segment is never used for lookup; the walk starts from the object for
        ' FieldTableName and follows segments from index 1.
        Dim parts() As String = psName.Split(".")

        ' The root always comes from FieldTableName, so the same path can resolve differently for
        ' rows that use different tables.
        Dim o As Object = GetObjectFromName(Me.FieldTableName)
        If o Is Nothing Then Return Nothing
        ' If the root object is already a collection it is returned at once and the path is not
        ' used.
        If GetType(IPTGBaseClassCollection).IsAssignableFrom(o.GetType) Then
            Return DirectCast(o, IPTGBaseClassCollection)
        End If
        Dim iPart As Integer = 1
        Dim obj As Object = o

        ' Example: with parts {"Case","Parties"} the loop runs once for "Parties". With a single
        ' part such as {"Parties"} it never runs, and the result is Nothing unless the root itself
        ' was a collection.
        Do While iPart < parts.Length
            obj = FieldByName(obj, parts(iPart))
            If obj Is Nothing Then Return Nothing
            If GetType(IPTGBaseClassCollection).IsAssignableFrom(obj.GetType) Then
                ' A collection found partway along the path is not returned; only a collection
                ' found at the final segment counts.
                If iPart = parts.Length - 1 Then
                    Return DirectCast(obj, IPTGBaseClassCollection)
                End If
            End If
            iPart += 1
        Loop

        Return Nothing
    End Function


    ''' <summary>
    ''' Returns the same list held by this instance, not a copy.
    ''' </summary>
    Public Function GetSourceObjects() As ArrayList
        Return _SourceObjects
    End Function

    Private Sub _BaseTemplateObject_PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles _BaseTemplateObject.PropertyChanged
        RaiseEvent PropertyChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Each edit to the lookup columns re-serializes the whole collection into the field default
    ''' found by FieldTableName and FieldName. No field default means the edit is not persisted.
    ''' </summary>
    Private Sub _Columncollection_PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles _ColumnCollection.PropertyChanged
        Try
            Dim fd As cFieldDefault = Globals.FieldDefaults_GetByTableNameFieldName(FieldTableName, FieldName)
            If fd IsNot Nothing Then
                fd.LookupColumns = SerializeObjectToText(_ColumnCollection)
            End If

        Catch ex As Exception
            Globals.LogMessage("Could not Serialize LookupColumns in TemplateObject# " & _BaseTemplateObject.ID & " - " & ex.Message, ex, TraceEventType.Warning, False)
        End Try
    End Sub

    ''' <summary>
    ''' Each change to the filter rewrites the template object's DisplayFilter text. That text is
    ''' what DisplayFilter parses the first time it is read on a new instance.
    ''' </summary>
    Private Sub _FilterValue_PropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles _FilterValue.PropertyChanged
        Try
            _BaseTemplateObject.DisplayFilter = SerializeObjectToText(_FilterValue)
        Catch ex As Exception
            Globals.LogMessage("Could not Serialize DisplayFilter in TemplateObject# " & _BaseTemplateObject.ID & " - " & ex.Message, ex, TraceEventType.Warning, False)
        End Try

    End Sub
End Class

''' <summary>
''' Drop-down editor listing collection-typed properties of the question's source object plus those
''' on cGlobal. The chosen text goes to DisplayClass or LookupClass and is later resolved by
''' GetFENRIZADisplayClassObject.
''' </summary>
Public Class teDisplayClasses
    Inherits System.Drawing.Design.UITypeEditor
    ''' <summary>
    ''' The drop-down list is built fresh for each edit from the grid's selected object, so its
    ''' contents follow the current FieldTableName.
    ''' </summary>
    Private Class PropertiesList
        Inherits System.Windows.Forms.ListBox
        Private _ControlTable As Hashtable
        Public Sub New(ByVal component As System.Windows.Forms.PropertyGrid)

            ' DirectCast requires the grid's selected object to be a TemplateEditorDesignClass;
            ' anything else throws here.
            Dim tdClass As TemplateEditorDesignClass = DirectCast(component.SelectedObject, TemplateEditorDesignClass)
            Dim sourceObject As Object = tdClass.GetObjectFromName(tdClass.FieldTableName)

            If sourceObject IsNot Nothing Then
                ' TypeDescriptor is used for the source object, so the properties it reports are
                ' the ones listed. Only those whose type implements IPTGBaseClassCollection are
                ' added, without a prefix.
                Dim propCollection As System.ComponentModel.PropertyDescriptorCollection = System.ComponentModel.TypeDescriptor.GetProperties(sourceObject)
                For Each pinf As System.ComponentModel.PropertyDescriptor In propCollection
                    If GetType(FENRIZA.SharedRemoting.IPTGBaseClassCollection).IsAssignableFrom(pinf.PropertyType) Then
                        Me.Items.Add(pinf.Name)
                    End If
                Next
            End If

            ' Global collections come from the public instance properties of the cGlobal type, not
            ' from a live instance. They get the "G." prefix that GetFENRIZADisplayClassObject
            ' recognizes.
            For Each pinf2 As System.Reflection.PropertyInfo In GetType(FENRIZA.Court.Business.cGlobal).GetProperties(System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.Public)
                If GetType(FENRIZA.SharedRemoting.IPTGBaseClassCollection).IsAssignableFrom(pinf2.PropertyType) Then
                    Me.Items.Add("G." + pinf2.Name)
                End If
            Next

            ' The "None" placeholder keeps the list from being empty; choosing it writes the text
            ' "None" into the property.
            If Me.Items.Count = 0 Then
                Me.Items.Add("None")
            End If
            ' Sorting is turned on after filling, so source-object names and "G." names are mixed
            ' in alphabetical order.
            Me.Sorted = True
            Me.BorderStyle = Windows.Forms.BorderStyle.None
        End Sub

    End Class

    Public Sub New()
        MyBase.New()
    End Sub


    ''' <summary>
    ''' Returns the incoming value unchanged unless all conditions below hold and the user has
    ''' selected an item.
    ''' </summary>
    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal pProvider As System.IServiceProvider, ByVal value As Object) As Object
        If pProvider IsNot Nothing Then
            Dim editorService As System.Windows.Forms.Design.IWindowsFormsEditorService = CType(pProvider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)), System.Windows.Forms.Design.IWindowsFormsEditorService)
            If editorService IsNot Nothing Then
                ' The grid that owns the entry is only reachable when the provider is the internal
                ' WinForms grid-entry type. Any other host skips the drop-down and returns the
                ' value unchanged.
                If pProvider.GetType.FullName = "System.Windows.Forms.PropertyGridInternal.PropertyDescriptorGridEntry" Then
                    ' OwnerGrid is read by reflection because it is not public. Its SelectedObject
                    ' is how PropertiesList finds the TemplateEditorDesignClass.
                    Dim PropGrid As System.Windows.Forms.PropertyGrid = pProvider.GetType.GetProperty("OwnerGrid").GetGetMethod.Invoke(pProvider, Nothing)
                    Dim pList As New PropertiesList(PropGrid)
                    ' DropDownControl blocks until the drop-down closes, so the selection is read
                    ' only after the user has finished.
                    editorService.DropDownControl(pList)
                    If pList.SelectedIndices.Count >= 1 Then
                        value = pList.SelectedItem.ToString
                    End If
                    ' CloseDropDown runs after the selection is read; the list is then disposed
                    ' because a new one is built for each edit.
                    editorService.CloseDropDown()
                    pList.Dispose()
                End If
            End If
        End If
        Return value
    End Function

    ' Indicates whether the UITypeEditor provides a form-based (modal) dialog, 
    ' drop down dialog, or no UI outside of the properties window.
    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
        Return Drawing.Design.UITypeEditorEditStyle.DropDown
    End Function

End Class
