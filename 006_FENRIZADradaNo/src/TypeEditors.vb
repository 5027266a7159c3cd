' Provides design-time property editors and a converter for a column list and for class-bound
' fields. The abstract column chooser editor finds the data class behind the edited property. It
' tries the enclosing FENRIZABaseSingleUC first, then a class assigner or a template editor's
' lookup class, and hands that type and the live FENRIZAColumnCollection to a modal chooser form.
' The converter turns the collection into its comma-separated field list for the grid text, and
' FENRIZAColumnInfo holds per-column display and search settings. Two drop-down editors resolve a
' parent type from the control's site name and list either DBColumn-tagged properties or
' properties typed as FENRIZABaseClassItem subclasses. The two selector classes restrict a type
' editor to one base type.
Imports System.Drawing.Design
Imports System.ComponentModel
Imports FENRIZA.Shared
Imports System.Windows.Forms
Imports FENRIZA.SharedRemoting
Imports FENRIZA.SharedRemoting.Attributes
Imports System.ComponentModel.Design
Imports System.Reflection
Imports FENRIZALib


''' <summary>
''' Abstract modal editor for column collections. Subclasses supply the two type lookups, and the
''' permission attributes demand full trust from inheriting classes and from direct callers.
''' </summary>
<System.Security.Permissions.PermissionSet(System.Security.Permissions.SecurityAction.InheritanceDemand, Name:="FullTrust")> _
<System.Security.Permissions.PermissionSet(System.Security.Permissions.SecurityAction.LinkDemand, Name:="FullTrust")> _
Public MustInherit Class FENRIZAColumnChooserButton
    Inherits UITypeEditor

    ''' <summary>
    ''' EditValue tries this first and calls GetClassFieldObjectTypeFromAssigner only when this
    ''' returns Nothing. It is called only for components that sit inside a
    ''' FENRIZABaseSingleUC.
    ''' </summary>
    Protected MustOverride Function GetClassFieldObjectTypeFromComponent(ByRef pComponent As Component, ByRef Pprovider As IServiceProvider) As Type

    ''' <summary>
    ''' Fallback lookup that EditValue uses when the component-based lookup returns Nothing. It
    ''' receives the same component and provider.
    ''' </summary>
    Protected MustOverride Function GetClassFieldObjectTypeFromAssigner(ByRef pComponent As Component, ByRef Pprovider As IServiceProvider) As Type

    ''' <summary>
    ''' Walks up the Parent chain and returns the component itself or its nearest
    ''' FENRIZABaseSingleUC ancestor. It returns Nothing for a non-Control component or when no
    ''' ancestor matches.
    ''' </summary>
    Protected Function GetUCITemFromComponent(ByRef pComponent As Component) As FENRIZABaseSingleUC

        ' A component that is not a Control has no Parent chain to walk, so it goes straight to
        ' Nothing.
        If TypeOf pComponent Is Control Then
            Dim oControl As Control = DirectCast(pComponent, Control)
            ' The loop stops at the first FENRIZABaseSingleUC, which may be the component itself,
            ' or at Nothing after passing the top-level control.
            Do While Not oControl Is Nothing AndAlso _
                 Not TypeOf oControl Is FENRIZABaseSingleUC
                oControl = oControl.Parent
            Loop
            ' Re-testing the type tells the two loop exits apart, because a Nothing oControl fails
            ' TypeOf.
            If TypeOf oControl Is FENRIZABaseSingleUC Then
                Return DirectCast(oControl, FENRIZABaseSingleUC)
            End If
        End If
        Return Nothing

    End Function

    ''' <summary>
    ''' This edits the column collection in place through the modal form and always returns the
    ''' same instance. The designer learns of the change only through OnComponentChanged, which
    ''' runs when the form closes with OK or when the dialog throws.
    ''' </summary>
    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
        ' Stays Nothing when every lookup fails, in which case the form is given a Nothing
        ' SourceType.
        Dim ColumnObjectType As Type = Nothing
        ' Without a context instance or a provider there is nothing to edit, and the value comes
        ' back unchanged.
        If (Not context Is Nothing AndAlso Not context.Instance Is Nothing AndAlso Not provider Is Nothing) Then

            Dim editorService As System.Windows.Forms.Design.IWindowsFormsEditorService = CType(provider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)), System.Windows.Forms.Design.IWindowsFormsEditorService)

            ' The editor service supplies the modal dialog. A value of any other type is returned
            ' without showing the form.
            If Not editorService Is Nothing AndAlso Not value Is Nothing AndAlso TypeOf value Is FENRIZAColumnCollection Then

                Try
                    ' The edited component is read from the provider's Component property by
                    ' reflection. A provider without that property makes this line throw, and the
                    ' empty Catch leaves ColumnObjectType as Nothing.
                    Dim oComps As Component = CType(provider.GetType().GetProperty("Component").GetGetMethod().Invoke(provider, New Object() {}), System.ComponentModel.Component)
                    ' Lookups run only for components inside a FENRIZABaseSingleUC, matching the
                    ' contract of GetClassFieldObjectTypeFromComponent.
                    If Me.GetUCITemFromComponent(oComps) Is Nothing Then
                    Else
                        ColumnObjectType = Me.GetClassFieldObjectTypeFromComponent(oComps, provider)
                        If ColumnObjectType Is Nothing Then
                            ColumnObjectType = Me.GetClassFieldObjectTypeFromAssigner(oComps, provider)
                        End If
                    End If
                Catch
                End Try
                ' This second, independent lookup runs even after the first succeeded. When the
                ' grid is showing a TemplateEditorDesignClass, its result replaces whatever the
                ' first block found.
                Try
                    ' if it is a template editor, then get the object type based on the lookup class.
                    Dim grid As PropertyGrid = CType(provider.GetType().GetProperty("OwnerGrid").GetGetMethod().Invoke(provider, New Object() {}), System.Windows.Forms.PropertyGrid)

                    If Not grid Is Nothing Then
                        Dim selObject As Object = grid.SelectedObject
                        ' The selected object is matched by simple type name only, so a class
                        ' named TemplateEditorDesignClass in any namespace qualifies.
                        If Not selObject Is Nothing AndAlso selObject.GetType().Name = "TemplateEditorDesignClass" Then
                            'get the actual class from the template editor
                            Dim oFENRIZADisplayClass As Object = CallByName(selObject, "GetFENRIZADisplayClassObject", CallType.Method, selObject.GetType.GetProperty("LookupClass").GetValue(selObject, Nothing))
                            ' The LookupClass value is passed to GetFENRIZADisplayClassObject by
                            ' late binding. A collection result yields its single item type, so
                            ' the columns describe one row, and any other object yields its own
                            ' type. A Nothing result throws on GetType, and the Catch keeps the
                            ' earlier type.
                            If GetType(IPTGBaseClassCollection).IsAssignableFrom(oFENRIZADisplayClass.GetType) Then
                                ColumnObjectType = DirectCast(oFENRIZADisplayClass, IPTGBaseClassCollection).GetSingleItemType
                            Else
                                ColumnObjectType = oFENRIZADisplayClass.GetType
                            End If

                        End If
                    End If
                Catch
                End Try

                ' The form receives the collection instance itself rather than a copy, so whatever
                ' it changes happens directly on the property value.
                Dim oFrm As New frmColumnChooser
                oFrm.ColumnsCollection = DirectCast(value, FENRIZAColumnCollection)
                oFrm.SourceType = ColumnObjectType

                ' If the dialog throws, a change is reported and the exception is passed on.
                ' The form is disposed in every case.
                Try
                    ' OnComponentChanged is not called when the dialog closes with anything other
                    ' than OK.
                    If editorService.ShowDialog(oFrm) = Windows.Forms.DialogResult.OK Then
                        context.OnComponentChanged()
                    End If
                Catch ex As Exception
                    context.OnComponentChanged()
                    Throw
                Finally
                    oFrm.Dispose()
                End Try

            End If
        End If

        Return value
    End Function

    ''' <summary>
    ''' Returns the component when it is itself a FENRIZAClassAssigner. Otherwise it returns the
    ''' first assigner in the component's container, in container order, or Nothing when there is
    ''' none.
    ''' </summary>
    Protected Function GetAssignerFromComponent(ByVal pComponent As Component) As FENRIZAClassAssigner

        ' The parameter is already typed Component, so this test only filters out Nothing.
        If TypeOf pComponent Is Component Then
            If TypeOf pComponent Is FENRIZAClassAssigner Then
                Return DirectCast(pComponent, FENRIZAClassAssigner)
            Else
                For Each _comp As Component In pComponent.Container.Components
                    ' IsAssignableFrom accepts subclasses of FENRIZAClassAssigner as well as the
                    ' class itself.
                    If GetType(FENRIZAClassAssigner).IsAssignableFrom(_comp.GetType) Then
                        Return DirectCast(_comp, FENRIZAClassAssigner)
                    End If
                Next
                If TypeOf pComponent Is FENRIZAClassAssigner Then
                    Return DirectCast(pComponent, FENRIZAClassAssigner)
                End If
            End If
        End If
        Return Nothing

    End Function


    ''' <summary>
    ''' Modal style makes the property grid show an ellipsis button, and clicking it calls
    ''' EditValue.
    ''' </summary>
    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
        ' Indicates that this editor can display a 
        ' Modal window.
        Return System.Drawing.Design.UITypeEditorEditStyle.Modal
    End Function
End Class

''' <summary>
''' Gives the column collection its property grid text and offers no expandable sub-properties.
''' </summary>
Public Class FENRIZAColumnChooserTypeConverter
    Inherits TypeConverter

    ''' <summary>
    ''' Conversion from string is left to the base class, which does not accept string, so the grid
    ''' text cannot be typed over.
    ''' </summary>
    Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
        Return MyBase.CanConvertFrom(context, sourceType)
    End Function

    Public Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean
        ' change the Type of the property into string so property grid can display it
        If (destinationType Is GetType(String)) Then
            Return True
        Else
            Return MyBase.CanConvertTo(context, destinationType)
        End If
    End Function

    ''' <summary>
    ''' Any cast or FieldList failure becomes a string of the form (message) instead of an
    ''' exception.
    ''' </summary>
    Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As Globalization.CultureInfo, ByVal value As Object) As Object
        If (TypeOf value Is String) Then ' from type string
            Try
                Return CType(value, FENRIZAColumnCollection).FieldList
            Catch ex As Exception
                Return "(" & ex.Message & ")"
            End Try
        Else
            Return MyBase.ConvertFrom(context, culture, value)
        End If
    End Function

    Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object

        ' The value must be a non-null FENRIZAColumnCollection, or FieldList throws. The grid
        ' shows the returned field list as the property text.
        If destinationType.Equals(GetType(String)) Then
            ' here you either return a string or null because it won't 
            ' be converted to anything other than string
            Return CType(value, FENRIZAColumnCollection).FieldList
        Else
            Return MyBase.ConvertTo(context, culture, value, destinationType)
        End If

    End Function

    ''' <summary>
    ''' Returning False keeps the grid from offering an expand box, consistent with GetProperties
    ''' returning Nothing.
    ''' </summary>
    Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return False
    End Function
    Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributes() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection
        Return Nothing
    End Function


End Class

''' <summary>
''' XmlInclude lets the XML serializer handle the FENRIZAColumnInfo items held in this untyped
''' ArrayList.
''' </summary>
<Browsable(True)> _
<Editor(GetType(FENRIZAColumnChooserButton), GetType(UITypeEditor))> _
<Description("Column Selection")> _
<TypeConverter(GetType(FENRIZAColumnChooserTypeConverter))> _
<System.Xml.Serialization.XmlInclude(GetType(FENRIZAColumnInfo))> _
Public Class FENRIZAColumnCollection
    Inherits ArrayList
    Implements System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' Raised only from RaisePropertyChanged. Property setters and list changes in this class do
    ''' not raise it themselves.
    ''' </summary>
    Event PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Nothing until set. This class stores it without checking it against the columns.
    ''' </summary>
    Private _DefaultSortField As String
    Private _SortDirection As System.ComponentModel.ListSortDirection = System.ComponentModel.ListSortDirection.Ascending

    ''' <summary>
    ''' The initial value matches the DefaultValue attribute below, so the designer treats an
    ''' unchanged caption as default and does not persist it.
    ''' </summary>
    Private _FormCaption As String = "Lookup Value"
    <System.ComponentModel.Description("Text to display on lookup form caption.")> _
    <System.ComponentModel.DefaultValue("Lookup Value")> _
    Public Property FormCaption() As String
        Get
            Return _FormCaption
        End Get
        Set(ByVal value As String)
            _FormCaption = value
        End Set
    End Property

    Public Property DefaultSortField() As String
        Get
            Return _DefaultSortField
        End Get
        Set(ByVal value As String)
            _DefaultSortField = value
        End Set
    End Property

    <System.ComponentModel.Description("Starting Sort Direction")> _
    <System.ComponentModel.DefaultValue(System.ComponentModel.ListSortDirection.Ascending)> _
    Public Property SortDirection() As System.ComponentModel.ListSortDirection
        Get
            Return _SortDirection
        End Get
        Set(ByVal value As System.ComponentModel.ListSortDirection)
            _SortDirection = value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes go through GetByFieldName, so the name matches without regard to case. An
    ''' unknown name reads as an empty string, and a write to it is dropped.
    ''' </summary>
    Public Property SearchText(ByVal psFieldName As String) As String
        Get
            Dim aByName As FENRIZAColumnInfo = GetByFieldName(psFieldName)
            If Not aByName Is Nothing Then
                Return aByName.SearchText
            Else
                Return String.Empty
            End If
        End Get
        Set(ByVal value As String)
            Dim aByName As FENRIZAColumnInfo = GetByFieldName(psFieldName)
            If Not aByName Is Nothing Then aByName.SearchText = value
        End Set
    End Property

    ''' <summary>
    ''' This is a case-insensitive match that returns the first column found, or Nothing. Every
    ''' item must be a FENRIZAColumnInfo, or the For Each cast throws. A Nothing name matches a
    ''' column whose DataField is Nothing.
    ''' </summary>
    Public Function GetByFieldName(ByVal psFieldName As String) As FENRIZAColumnInfo
        For Each ocol As FENRIZAColumnInfo In Me
            If String.Compare(ocol.DataField, psFieldName, True) = 0 Then
                Return ocol
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Joins the DataField of each column in list order with commas and no spaces. For example,
    ''' columns ID and Name give ID,Name. Because the comma test looks at the builder's length, an
    ''' empty first DataField makes the next column start without a comma.
    ''' </summary>
    Public Function FieldList() As String

        Dim oSb As New System.Text.StringBuilder

        For Each oColInfo As FENRIZAColumnInfo In Me
            If oSb.Length > 0 Then
                oSb.Append(",")
            End If
            oSb.Append(oColInfo.DataField)
        Next
        ' Reached for an empty list and also when every DataField is Nothing or empty.
        If oSb.Length = 0 Then
            oSb.Append("(None)")
        End If

        Return oSb.ToString

    End Function

    ''' <summary>
    ''' Lists and grids that call ToString show the same text as the type converter.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return FieldList()
    End Function

    Public Sub RaisePropertyChanged()
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(""))
    End Sub

End Class


''' <summary>
''' Serializable settings for one column. The Data, Display and Search categories group these
''' properties in the property grid.
''' </summary>
<Serializable()> _
<Description("Contains Information About the Column")> _
Public Class FENRIZAColumnInfo
    Private _DataField As String
    <Description("Data Field Associated with this Column")> _
    <Category("Data")> _
    Public Property DataField() As String
        Get
            Return _DataField
        End Get
        Set(ByVal value As String)
            _DataField = value
        End Set
    End Property

    ''' <summary>
    ''' The value -1 means the default width, as the description says. It also matches DefaultValue,
    ''' so an unchanged width is treated as default.
    ''' </summary>
    Private _Width As Integer = -1
    <Description("Width of the column in pixels, use -1 for default")> _
    <System.ComponentModel.DefaultValue(-1)> _
    <Category("Display")> _
    Public Property Width() As Integer
        Get
            Return _Width
        End Get
        Set(ByVal value As Integer)
            _Width = value
        End Set
    End Property

    ''' <summary>
    ''' The public constructor overwrites this with the data field name, so the caption differs from
    ''' the field only after it is changed.
    ''' </summary>
    Private _Caption As String = ""
    <Description("Caption for header")> _
    <Category("Display")> _
    Public Property Caption() As String
        Get
            Return _Caption
        End Get
        Set(ByVal value As String)
            _Caption = value
        End Set
    End Property


    Private _ToolTipText As String = ""
    <Description("Tooltip text displayed when hovered over this column's header")> _
    <Category("Display")> _
    <DefaultValue("")> _
    Public Property ToolTipText() As String
        Get
            Return _ToolTipText
        End Get
        Set(ByVal value As String)
            _ToolTipText = value
        End Set
    End Property


    Private _Hidden As Boolean = False
    <Description("Show or hide this column")> _
    <Category("Display")> _
    <DefaultValue(False)> _
    Public Property Hidden() As Boolean
        Get
            Return _Hidden
        End Get
        Set(ByVal value As Boolean)
            _Hidden = value
        End Set
    End Property

    Private _ShowOnSearch As Boolean = True
    <Description("Show or hide this column on the search list at the top")> _
    <Category("Search")> _
    <DefaultValue(True)> _
    Public Property ShowOnSearch() As Boolean
        Get
            Return _ShowOnSearch
        End Get
        Set(ByVal value As Boolean)
            _ShowOnSearch = value
        End Set
    End Property

    Private _AutoCompleteSearcheable As Boolean = False
    <Description("Allow or disallow this column to be automatically searched in textboxes when providing autocomplete suggestions.")> _
    <Category("Search")> _
    <DefaultValue(False)> _
    Public Property AutoCompleteSearcheable() As Boolean
        Get
            Return _AutoCompleteSearcheable
        End Get
        Set(ByVal value As Boolean)
            _AutoCompleteSearcheable = value
        End Set
    End Property

    ''' <summary>
    ''' New columns search with Contains unless the comparison is changed. The DefaultValue matches
    ''' this initial value.
    ''' </summary>
    Private _ComparisonType As ComparisonTypes = ComparisonTypes.Contains
    <Description("Sets the Default Comparison type for search.")> _
    <Category("Search")> _
    <DefaultValue(ComparisonTypes.Contains)> _
    Public Property ComparisonType() As ComparisonTypes
        Get
            Return _ComparisonType
        End Get
        Set(ByVal value As ComparisonTypes)
            _ComparisonType = value
        End Set
    End Property

    ''' <summary>
    ''' Also reachable through the collection's indexed SearchText, which finds the column by field
    ''' name.
    ''' </summary>
    Private _SearchText As String = String.Empty
    <Description("Sets the default text for the search, useful for filters")> _
    <Category("Data")> _
    Public Property SearchText() As String
        Get
            Return _SearchText
        End Get
        Set(ByVal value As String)
            _SearchText = value
        End Set
    End Property

    ''' <summary>
    ''' A value of 0 stands for the column's own position, as the description says. Nothing in this
    ''' class sorts by it.
    ''' </summary>
    Private _SearchPosition As Integer = 0
    <Description("Search Position, leave as 0 to use column position.  Lower numbers show first.")> _
    <Category("Search")> _
    Public Property SearchPosition() As Integer
        Get
            Return _SearchPosition
        End Get
        Set(ByVal value As Integer)
            _SearchPosition = value
        End Set
    End Property

    Private _DataFormat As String = ""
    <Description("Data Format, for numerics and dates, such as 0.00 for money and ie M/d/yyyy HH:mm:ss for date and time")> _
    <Category("Display")> _
    <System.ComponentModel.DefaultValue("")> _
    Public Property DataFormat() As String
        Get
            Return _DataFormat
        End Get
        Set(ByVal value As String)
            _DataFormat = value
        End Set
    End Property

    ''' <summary>
    ''' Being private, it forces code outside the class to name a data field when creating a column.
    ''' </summary>
    Private Sub New()
        'no parameterless constructor
    End Sub

    ''' <summary>
    ''' The caption starts equal to the field name, which ToString treats as having no separate
    ''' caption.
    ''' </summary>
    Public Sub New(ByVal sDataField As String)
        _DataField = sDataField
        Me.Caption = sDataField
    End Sub

    Public Overrides Function ToString() As String
        ' A Nothing DataField makes Trim throw. A blank or whitespace-only field gives (None!).
        If DataField.Trim = "" Then
            Return "(None!)"
        Else
            Dim sRetval As String = DataField
            ' For example, DataField CustID with Caption Customer gives CustID (Customer), while a
            ' caption left as CustID gives just CustID.
            If DataField <> Me.Caption Then sRetval = sRetval & " (" & Me.Caption & ")"
            Return sRetval
        End If
    End Function

End Class

''' <summary>
''' Drop-down editor that picks one DBColumn-tagged property name from the data class behind the
''' edited control.
''' </summary>
Public Class FENRIZASingleClassFieldSelectorEditor
    Inherits UITypeEditor

    ''' <summary>
    ''' Uses the same lookup as the column chooser: the component itself if it is an assigner, else
    ''' the first assigner in its container.
    ''' </summary>
    Protected Function GetAssignerFromComponent(ByRef pComponent As Component) As FENRIZAClassAssigner
        If TypeOf pComponent Is Component Then
            If TypeOf pComponent Is FENRIZAClassAssigner Then
                Return DirectCast(pComponent, FENRIZAClassAssigner)
            Else

                For Each _comp As Component In pComponent.Container.Components
                    If GetType(FENRIZAClassAssigner).IsAssignableFrom(_comp.GetType) Then
                        Return DirectCast(_comp, FENRIZAClassAssigner)
                    End If
                Next
                If TypeOf pComponent Is FENRIZAClassAssigner Then
                    Return DirectCast(pComponent, FENRIZAClassAssigner)
                End If
            End If
        End If
        Return Nothing

    End Function

    ''' <summary>
    ''' This needs a component inside a FENRIZABaseSingleUC, because oUCItem is used without a
    ''' Nothing check. EditValue checks for that before calling.
    ''' </summary>
    Protected Function GetClassFieldObjectTypeFromComponent(ByRef pComponent As Component, ByRef Pprovider As IServiceProvider) As Type
        'get the class in the parent ctlFENRIZA
        Dim oSelectedClass As Type = Nothing

        Dim oUCItem As FENRIZABaseSingleUC = GetUCITemFromComponent(pComponent)

        Dim oAssigner As FENRIZAClassAssigner = Nothing
        ' Scans the public properties of the enclosing control's class for one holding the
        ' assigner.
        Dim oProperties() As System.Reflection.PropertyInfo = oUCItem.GetType.GetProperties
        ' A control with no Container skips both searches here and falls through to the lookup
        ' from the edited component.
        If Not oUCItem.Container Is Nothing Then
            For Each oPropinfo As System.Reflection.PropertyInfo In oProperties
                ' This is an exact type match, so a property typed as a subclass of
                ' FENRIZAClassAssigner is not read. When several properties match, the last one
                ' read wins, even if its value is Nothing.
                If oPropinfo.PropertyType Is GetType(FENRIZAClassAssigner) Then
                    oAssigner = DirectCast(oPropinfo.GetValue(oUCItem, Nothing), FENRIZAClassAssigner)
                End If
            Next
            If oAssigner Is Nothing Then
                ' Unlike the property scan, the container search stops at the first assigner.
                For Each _comp As Component In oUCItem.Container.Components
                    If TypeOf _comp Is FENRIZAClassAssigner Then
                        oAssigner = DirectCast(_comp, FENRIZAClassAssigner)
                        Exit For
                    End If
                Next
            End If
        End If
        ' The last resort starts from the edited component itself rather than from the enclosing
        ' control.
        If oAssigner Is Nothing Then oAssigner = Me.GetAssignerFromComponent(pComponent)

        If Not oAssigner Is Nothing Then
            ' The assigner names which property of the parent class holds the data class for this
            ' component. An empty name ends the lookup with Nothing.
            Dim sTargetPropertyName As String = StringUtils.GetString(oAssigner.GetFENRIZAClassProperty(pComponent), "")
            If sTargetPropertyName <> "" Then

                'newly added to bing FENRIZA Base class function back
                Dim Parent As Type
                ' Starts from the control's own type. A site name can name a different type, which
                ' is searched for below.
                Parent = oUCItem.GetType
                ' A missing site, or a site name equal to the class name, keeps the control's own
                ' type. For example, a control sited as OrderForm leads to a search for any type
                ' named OrderForm, in any letter case.
                If Not (oUCItem.Site Is Nothing OrElse oUCItem.Site.Name = oUCItem.GetType.Name) Then

                    ' The first type whose simple name matches wins, and namespaces are ignored.
                    ' With no match, Parent stays the control's type.
                    For Each typ As Type In New TypeLister.TypeEnumerator(Pprovider).Types
                        If typ.Name.ToLower = oUCItem.Site.Name.ToLower Then
                            Parent = typ
                            Exit For
                        End If
                    Next

                End If

                ' The result is the property's declared type, not the type of its runtime value. A
                ' missing property gives Nothing.
                Dim osrcProp As Reflection.PropertyInfo = Parent.GetProperty(sTargetPropertyName)
                If Not osrcProp Is Nothing Then oSelectedClass = osrcProp.PropertyType
            End If
        End If

        Return oSelectedClass

    End Function

    ''' <summary>
    ''' Performs the same walk as the column chooser, returning the component or its nearest
    ''' FENRIZABaseSingleUC ancestor, or Nothing.
    ''' </summary>
    Protected Function GetUCITemFromComponent(ByRef pComponent As Component) As FENRIZABaseSingleUC

        If TypeOf pComponent Is Control Then
            Dim oControl As Control = DirectCast(pComponent, Control)
            Do While Not oControl Is Nothing AndAlso _
                 Not TypeOf oControl Is FENRIZABaseSingleUC
                oControl = oControl.Parent
            Loop
            If TypeOf oControl Is FENRIZABaseSingleUC Then
                Return DirectCast(oControl, FENRIZABaseSingleUC)
            End If
        End If
        Return Nothing

    End Function

    ''' <summary>
    ''' Works only for the standard property grid entry, checked by the provider's full type name,
    ''' because the component is read from that entry's Component property by reflection. Without a
    ''' FENRIZABaseSingleUC ancestor or a resolved class type, the value comes back unchanged.
    ''' </summary>
    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal pProvider As System.IServiceProvider, ByVal value As Object) As Object
        If Not pProvider Is Nothing Then
            Dim editorSvc As System.Windows.Forms.Design.IWindowsFormsEditorService = CType(pProvider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)), System.Windows.Forms.Design.IWindowsFormsEditorService)
            If Not editorSvc Is Nothing AndAlso pProvider.GetType().FullName = "System.Windows.Forms.PropertyGridInternal.PropertyDescriptorGridEntry" Then
                Dim comp As Component = CType(pProvider.GetType().GetProperty("Component").GetGetMethod().Invoke(pProvider, New Object() {}), Component)
                If Me.GetUCITemFromComponent(comp) Is Nothing Then
                Else
                    Dim oClassType As Type = Me.GetClassFieldObjectTypeFromComponent(comp, pProvider)
                    If Not oClassType Is Nothing Then
                        Dim fieldList As New FieldPropertiesList(oClassType)
                        ' DropDownControl blocks until the drop-down closes, so the selection is
                        ' read after it returns.
                        editorSvc.DropDownControl(fieldList)
                        ' Exactly one selection replaces the value with the chosen name. Picking
                        ' (None) stores the text (None) instead of clearing the value, and no
                        ' selection keeps the old value.
                        If fieldList.SelectedIndices.Count = 1 Then
                            value = fieldList.SelectedItem.ToString
                        End If

                        editorSvc.CloseDropDown()
                        ' The list is created and disposed once per edit.
                        fieldList.Dispose()
                    End If
                End If
            End If
        End If

        Return value

    End Function

    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
        Return System.Drawing.Design.UITypeEditorEditStyle.DropDown
    End Function


    ''' <summary>
    ''' List box shown in the drop-down. It fills itself from the given type when constructed.
    ''' </summary>
    Private Class FieldPropertiesList
        Inherits ListBox

        Dim _ControlTable As Hashtable

        Public Sub New(ByVal pItem As Type)

            ' TypeDescriptor supplies the properties, including any added by type descriptors.
            ' Only those carrying a DBColumn attribute are listed.
            For Each prp As System.ComponentModel.PropertyDescriptor In System.ComponentModel.TypeDescriptor.GetProperties(pItem)
                If Not IsNothing(prp.Attributes.Item(GetType(DBColumn))) Then Me.Items.Add(prp.Name)
            Next
            Me.Items.Add("(None)")
            ' Turning Sorted on after adding the items still sorts the items already present, the
            ' placeholder included.
            Me.Sorted = True
            Me.BorderStyle = BorderStyle.None

        End Sub

    End Class


End Class


''' <summary>
''' Drop-down editor that picks the name of a property, on the control's resolved parent type, whose
''' type derives from FENRIZABaseClassItem.
''' </summary>
Public Class FENRIZASingleClassObjectEditor
    Inherits UITypeEditor

    Protected Function GetUCITemFromComponent(ByRef pComponent As Component) As FENRIZABaseSingleUC

        If TypeOf pComponent Is Control Then
            Dim oControl As Control = DirectCast(pComponent, Control)
            Do While Not oControl Is Nothing AndAlso _
                 Not GetType(FENRIZABaseSingleUC).IsAssignableFrom(oControl.GetType)
                oControl = oControl.Parent
            Loop
            If TypeOf oControl Is FENRIZABaseSingleUC Then
                Return DirectCast(oControl, FENRIZABaseSingleUC)
            End If
        End If
        Return Nothing

    End Function

    ''' <summary>
    ''' The drop-down lists the resolved parent type's properties whose types derive from
    ''' FENRIZABaseClassItem. The placeholder entry here is "None", without the parentheses
    ''' used by the field selector.
    ''' </summary>
    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal pProvider As System.IServiceProvider, ByVal value As Object) As Object

        If Not pProvider Is Nothing Then

            Dim editorSvc As System.Windows.Forms.Design.IWindowsFormsEditorService = CType(pProvider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)), System.Windows.Forms.Design.IWindowsFormsEditorService)
            ' Like the field selector, this works only when the provider is the standard property
            ' grid entry, whose Component property is read by reflection.
            If Not editorSvc Is Nothing AndAlso pProvider.GetType().FullName = "System.Windows.Forms.PropertyGridInternal.PropertyDescriptorGridEntry" Then

                Dim comp As Component = CType(pProvider.GetType().GetProperty("Component").GetGetMethod().Invoke(pProvider, New Object() {}), Component)

                Dim oUCItem As FENRIZABaseSingleUC = Me.GetUCITemFromComponent(comp)
                If Not oUCItem Is Nothing Then
                    Dim Parent As Type
                    Parent = oUCItem.GetType
                    ' Resolves the parent type from the site name in the same way as the field
                    ' selector: a case-insensitive simple-name match over the enumerated types,
                    ' keeping the control's own type when nothing matches.
                    If Not (oUCItem.Site Is Nothing OrElse oUCItem.Site.Name = oUCItem.GetType.Name) Then

                        For Each typ As Type In New TypeLister.TypeEnumerator(pProvider).Types
                            If typ.Name.ToLower = oUCItem.Site.Name.ToLower Then
                                Parent = typ
                                Exit For
                            End If
                        Next

                    End If

                    ' Unlike the field selector, this needs no class assigner. The list comes
                    ' straight from the resolved parent type.
                    Dim fieldList As New PropertiesList(Parent)
                    editorSvc.DropDownControl(fieldList)
                    ' A ListBox in its default single-selection mode has at most one selected
                    ' item, so this picks the clicked entry, "None" included.
                    If fieldList.SelectedIndices.Count >= 1 Then
                        value = fieldList.SelectedItem.ToString
                    End If

                    editorSvc.CloseDropDown()
                    fieldList.Dispose()

                End If
            End If
        End If

        Return value

    End Function

    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
        Return System.Drawing.Design.UITypeEditorEditStyle.DropDown
    End Function

    Private Class PropertiesList
        Inherits ListBox

        Dim _ControlTable As Hashtable

        Public Sub New(ByVal component As Type)
            ' IsSubclassOf is false for FENRIZABaseClassItem itself, so only properties of
            ' strictly derived types are listed.
            For Each pi As Reflection.PropertyInfo In component.GetProperties(BindingFlags.Instance Or BindingFlags.Public)
                If pi.PropertyType.IsSubclassOf(GetType(FENRIZABaseClassItem)) Then Me.Items.Add(pi.Name)
            Next
            Me.Items.Add("None")
            Me.Sorted = True
            Me.BorderStyle = BorderStyle.None
        End Sub


    End Class
End Class

''' <summary>
''' Pairs with CollectionItemTypeSelector below. The two differ only in the filter type assigned
''' after the base constructor runs.
''' </summary>
Public Class SingleItemTypeSelector
    Inherits TypeLister.TypeEditor
    Public Sub New()
        MyBase.New()
        ' The filter is set after MyBase.New, so the base constructor runs with its own filter. An
        ' exception during the assignment is swallowed, leaving that base filter in place.
        Try
            ' Limits the types offered by the base type editor to the FENRIZABaseClassItem
            ' filter.
            Me._filter = New Type() {GetType(FENRIZABaseClassItem)}
        Catch
        End Try
    End Sub
End Class

''' <summary>
''' Follows the same pattern as SingleItemTypeSelector but restricts the offered types to
''' IPTGBaseClassCollection.
''' </summary>
Public Class CollectionItemTypeSelector
    Inherits TypeLister.TypeEditor
    Public Sub New()
        MyBase.New()
        Try
            Me._filter = New Type() {GetType(IPTGBaseClassCollection)}
        Catch
        End Try
    End Sub
End Class
