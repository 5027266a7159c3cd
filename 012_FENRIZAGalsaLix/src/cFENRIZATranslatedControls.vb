' Shows lookup codes as readable text at run time and helps pick the class and field names at
' design time. At run time CourtTranslatedTextBox takes the cGlobal from its host user control's
' class object. It reads FENRIZADisplayClass as "table.field" to find a field default, asks the
' global for that lookup table's collection and caches it. From that collection it builds
' autocomplete entries from the display member plus any alias columns. At design time
' CourtColumnChooserButton and FENRIZASingleClassFieldSelectorWithGlobals read the edited
' component's FENRIZADisplayClass and resolve it to a property type, unwrapping collections to
' their item type. The selector then lists that type's property names in a property grid
' drop-down.
Imports FENRIZA.SharedRemoting.FENRIZABaseClassCollection
Imports System.ComponentModel
Imports System.Drawing
Imports System.Security.Permissions
Imports System.Windows.Forms
Imports FENRIZA.DradaNo
Imports FENRIZA.GalsaLix.FENRIZASingleClassFieldSelectorWithGlobals
Imports FENRIZA.Shared
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business
Imports FENRIZALib

''' <summary>
''' Text box that shows a readable description for a stored code. It finds its lookup data
''' through the host's current cGlobal and the field defaults named by FENRIZADisplayClass.
''' </summary>
<Description("FENRIZA Translated Textbox (PTT) that allows a lookup/code collection to populate a textbox from another value.  This version requires use on a FENRIZA Base User Control, see FENRIZAIndTransTextBox for a version that does not require this control host."),
ToolboxBitmap(GetType(CourtTranslatedLabel), "FENRIZATranslatedTextBox.bmp")> _
Public Class CourtTranslatedTextBox
    Inherits DradaNo.FENRIZATranslatedTextBox

    ''' <summary>
    ''' Suggest-append both completes the typed text inline and opens the suggestion list; the
    ''' entries themselves come from GetAutocompleteData.
    ''' </summary>
    Public Sub New()

        MyBase.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend

    End Sub


    ''' <summary>
    ''' Backing field for the display member, the field of each lookup item whose text is shown and
    ''' added to the autocomplete list.
    ''' </summary>
    Private _FENRIZADisplayMember As String
    <Description("Field to Display With (Need to Also Set FENRIZADisplayClass)."), Category("FENRIZA TransText"), Editor(GetType(FENRIZASingleClassFieldSelectorWithGlobals), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Overrides Property FENRIZADisplayMember() As String
        Get
            Return Me._FENRIZADisplayMember
        End Get
        Set(ByVal value As String)
            ' Only a real change calls RedoAutoComplete, so assigning the same name again does no
            ' work.
            If Me._FENRIZADisplayMember <> value Then
                Me._FENRIZADisplayMember = value
                RedoAutoComplete()
            End If

        End Set
    End Property

    ''' <summary>
    ''' Backing field for the display source; at run time DispayClassToFieldDefault reads it as
    ''' "tblTable.Field", and at design time the editors read a "g." prefix as a cGlobal property.
    ''' </summary>
    Private _FENRIZADisplayClass As String
    <Description("Property/Global To Get Display Source Data"), Category("FENRIZA TransText"), Editor(GetType(FENRIZASingleClassObjectEditorWithGlobals), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Overrides Property FENRIZADisplayClass() As String
        Get
            Return Me._FENRIZADisplayClass
        End Get
        Set(ByVal value As String)
            If value <> Me._FENRIZADisplayClass Then
                ' Dropping the cached collection keeps GetFENRIZADisplayClassObjectFromTable from
                ' falling back to the previous table's data when the new source cannot be
                ' resolved.
                Me._DisplayClassObject = Nothing
                Me._FENRIZADisplayClass = value
                ' Autocomplete is rebuilt only when the control has no Site, so a control placed
                ' on a design surface does not fetch lookup data on each edit.
                If Me.Site Is Nothing Then
                    RedoAutoComplete()
                End If
            End If

        End Set
    End Property

    ''' <summary>
    ''' Backing field for the value member; unlike the other two setters, a change here neither
    ''' clears the cached collection nor rebuilds autocomplete.
    ''' </summary>
    Private _FENRIZAValueMember As String
    <Description("Field That Links the Display Value to Actual Value"), Category("FENRIZA TransText"), Editor(GetType(FENRIZASingleClassFieldSelectorWithGlobals), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Overrides Property FENRIZAValueMember() As String
        Get
            Return Me._FENRIZAValueMember
        End Get
        Set(ByVal value As String)
            If value <> Me._FENRIZAValueMember Then
                Me._FENRIZAValueMember = value
            End If

        End Set
    End Property


    ''' <summary>
    ''' Takes the class object from ParentUCSingleItem when that parent exists, even if its
    ''' ClassObject is Nothing. Only without such a parent does it fall back to the nearest
    ''' FENRIZABaseCollectionUC. Returns Nothing unless the result is a cGlobal.
    ''' </summary>
    Private Function GetGlobalClass() As cGlobal
        Dim target As cGlobal = Nothing

        Dim curClassObj As Object = Nothing

        'Get Curent Class Value
        Dim pItem = Me.ParentUCSingleItem
        If pItem IsNot Nothing Then
            If pItem.ClassObject IsNot Nothing Then
                curClassObj = pItem.ClassObject.GetGlobalClass
            End If
        Else
            Dim pUC = Me.ParentOfType(Of FENRIZABaseCollectionUC)()
            If pUC IsNot Nothing Then
                If pUC.CurrentClassObject IsNot Nothing Then
                    curClassObj = pUC.CurrentClassObject.GetGlobalClass
                End If
            End If
        End If

        ' The class object's GetGlobalClass result is handled as Object, so anything other than a
        ' cGlobal gives Nothing instead of a failed cast.
        If curClassObj IsNot Nothing Then
            If TypeOf curClassObj Is cGlobal Then
                target = CType(curClassObj, cGlobal)
            End If
        End If


        Return target

    End Function
    ''' <summary>
    ''' Turns FENRIZADisplayClass into the matching field default of the global; callers that
    ''' already hold the global pass it in to avoid walking the parents a second time.
    ''' </summary>
    Private Function DispayClassToFieldDefault(Optional ByVal globalClass As cGlobal = Nothing) As cFieldDefault
        Dim target As cFieldDefault = Nothing


        If globalClass Is Nothing Then globalClass = GetGlobalClass()

        If globalClass IsNot Nothing AndAlso Me.FENRIZADisplayClass IsNot Nothing AndAlso Me.FENRIZADisplayClass.StartsWith("tbl") Then
            ' For example "tblCase.StatusCode" splits into "tblCase" and "StatusCode", and the
            ' lookup is called with the field name first and the table name second.
            Dim values As String() = Me.FENRIZADisplayClass.Split(CChar("."))

            ' Exactly one dot is required; "tblA.B.C" or a value with no dot gives Nothing, as
            ' does any value not starting with "tbl", such as a "g." name.
            If values.Length = 2 Then
                target = globalClass.FieldDefaults_GetByFieldNameFieldTableName(values(1).Trim, values(0).Trim)
            End If

        End If


        Return target
    End Function


    ''' <summary>
    ''' In design mode no lookup is attempted and Nothing is returned; otherwise the global and
    ''' field default are resolved and the lookup table's collection is fetched and cached in
    ''' _DisplayClassObject.
    ''' </summary>
    Public Overrides Function GetFENRIZADisplayClassObjectFromTable() As SharedRemoting.IPTGBaseClassCollection
        If Me.DesignMode Then
            Return Nothing
        End If

        Dim [global] = GetGlobalClass()
        Dim fldDef = DispayClassToFieldDefault([global])

        If [global] IsNot Nothing AndAlso fldDef IsNot Nothing Then

            Dim optionalValue As String = String.Empty
            ' Only tblParty lookups pass the field default's LookupGroup as the optional value;
            ' every other table passes an empty string.
            If fldDef.LookupTable = "tblParty" Then
                optionalValue = fldDef.LookupGroup
            End If

            ' The cache is overwritten on every successful resolution, so the collection is
            ' fetched anew on each call rather than reused.
            _DisplayClassObject = [global].GetGlobalFromTableNameForDelegate(fldDef.LookupTable, optionalValue, "", "")
        End If

        ' If no global or field default is found, the previously cached collection is
        ' returned. That is Nothing right after FENRIZADisplayClass changes.
        Return _DisplayClassObject

    End Function
    ''' <summary>
    ''' Builds the autocomplete strings from the display collection. With no collection, the
    ''' existing _AutoCompleteData is returned unchanged and _AutocompletePopulated is not touched.
    ''' </summary>
    Public Overrides Function GetAutocompleteData() As System.Windows.Forms.AutoCompleteStringCollection
        Dim displayCollection As SharedRemoting.IPTGBaseClassCollection = GetFENRIZADisplayClassObject()

        If displayCollection IsNot Nothing Then
            ' Collections implementing IAutoCompleteSupport build the list themselves from the
            ' display member and filter; the alias handling below applies only to other
            ' collections.
            If GetType(IAutoCompleteSupport).IsAssignableFrom(displayCollection.GetType) Then
                Me._AutoCompleteData = CType(displayCollection, IAutoCompleteSupport).GetAutoCompleteData(Me.FENRIZADisplayMember, Me.FENRIZAFilter)
            Else
                Me._AutoCompleteData = New System.Windows.Forms.AutoCompleteStringCollection

                ' The collection is sorted by the display member so entries are added in that
                ' order; the value Sort returns is passed back to Sort after the loop to restore
                ' the collection's ordering.
                Dim assignerSort = displayCollection.Sort(Me.FENRIZADisplayMember)
                ' Called without the global, so GetGlobalClass walks the parents again here.
                Dim fldDef = DispayClassToFieldDefault()
                Dim aliasCols As IEnumerable(Of Object) = Nothing
                Dim fenrizaColumns As FENRIZA.DradaNo.FENRIZAColumnCollection = Nothing

                If fldDef IsNot Nothing Then
                    ' LookupColumns holds a FENRIZAColumnCollection as XML. Only columns
                    ' marked AutoCompleteSearcheable supply aliases.
                    fenrizaColumns = CType(FENRIZALib.Shared.DeserializeXMLToObject(fldDef.LookupColumns, GetType(DradaNo.FENRIZAColumnCollection)), DradaNo.FENRIZAColumnCollection)
                    If fenrizaColumns IsNot Nothing Then
                        ' This query is deferred, so it is evaluated again for each list item in
                        ' the inner loop below.
                        aliasCols = fenrizaColumns.Cast(Of Object).Where(Function(col) TypeOf col Is DradaNo.FENRIZAColumnInfo AndAlso CType(col, DradaNo.FENRIZAColumnInfo).AutoCompleteSearcheable).Select(Function(col) col)
                    End If
                End If

                Dim value As String = String.Empty
                Dim aliasValue As String = String.Empty
                For Each listItem As FENRIZA.SharedRemoting.FENRIZABaseClassItem In displayCollection.InnerList
                    ' A missing or null display value becomes an empty string, which is still
                    ' added when the item passes the filter.
                    value = StringUtils.GetString(listItem.FieldByName(Me.FENRIZADisplayMember), "")

                    ' An item is included when there is no filter, the filter names no field, or
                    ' DoCompare accepts the item's value for the filter field.
                    If Me.FENRIZAFilter Is Nothing OrElse Me.FENRIZAFilter.Field = "" OrElse Me.FENRIZAFilter.DoCompare(listItem.FieldByName(Me.FENRIZAFilter.Field), Nothing) Then
                        _AutoCompleteData.Add(value)
                        If aliasCols IsNot Nothing Then
                            For Each aliasCol As FENRIZA.DradaNo.FENRIZAColumnInfo In aliasCols
                                aliasValue = Convert.ToString(listItem.FieldByName(aliasCol.DataField))
                                If Not String.IsNullOrEmpty(aliasValue) Then
                                    ' Each non-empty alias adds an extra entry with the alias
                                    ' first, e.g. alias "CS" for display "Closed Status" gives "CS
                                    ' |*| Closed Status", so typing the start of the alias also
                                    ' finds the item.
                                    _AutoCompleteData.Add(aliasValue & " |*| " & value)
                                End If
                            Next
                        End If
                    End If
                Next

                displayCollection.Sort(assignerSort)
            End If

            ' Set only when a collection was found, whichever of the two branches built the list.
            _AutocompletePopulated = True

        End If
        Return Me._AutoCompleteData
    End Function

End Class

''' <summary>
''' Column chooser button that finds the item type to offer columns for from the edited component's
''' FENRIZADisplayClass. Under code access security, deriving from it or linking to it requires full
''' trust.
''' </summary>
<PermissionSet(SecurityAction.InheritanceDemand, Name:="FullTrust"),
 PermissionSet(SecurityAction.LinkDemand, Name:="FullTrust")>
Public Class CourtColumnChooserButton
    Inherits FENRIZAColumnChooserButton


    ''' <summary>
    ''' Only components implementing IPTGDisplayFieldSupport with a non-empty FENRIZADisplayClass
    ''' give a type; any other component gives Nothing here, with no fallback to an assigner.
    ''' </summary>
    Protected Overrides Function GetClassFieldObjectTypeFromComponent(ByRef pComponent As System.ComponentModel.Component, ByRef Pprovider As IServiceProvider) As System.Type
        Dim objType As Type = Nothing

        Dim pItem = GetUCITemFromComponent(pComponent)

        If GetType(IPTGDisplayFieldSupport).IsAssignableFrom(pComponent.GetType) Then
            Dim sValue As String = CType(pComponent, IPTGDisplayFieldSupport).FENRIZADisplayClass

            If sValue <> "" Then
                Dim classType As System.Type = Nothing

                ' A "g." prefix in any case names a property of cGlobal; the two prefix characters
                ' are removed before the property lookup.
                If sValue.ToLower.StartsWith("g.") Then
                    sValue = Strings.Right(sValue, sValue.Length - 2)
                    classType = GetType(cGlobal)
                Else
                    ' Otherwise the property is looked up on the host user control's type. When
                    ' the host is sited under a name that differs from its type name, a type with
                    ' that name from the designer's type list is used instead, compared
                    ' case-insensitively.
                    classType = pItem.GetType
                    If pItem.Site IsNot Nothing Then
                        If pItem.Site.Name <> pItem.GetType.Name Then
                            For Each clsType As Type In New TypeLister.TypeEnumerator(Pprovider).Types
                                If clsType.Name.ToLower = pItem.Site.Name.ToLower Then
                                    classType = clsType
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                End If

                ' A missing property leaves objType Nothing, and IsAssignableFrom then returns
                ' False, so Nothing is returned.
                Dim pi = classType.GetProperty(sValue)
                If Not pi Is Nothing Then
                    objType = pi.PropertyType
                End If

                If GetType(IPTGBaseClassCollection).IsAssignableFrom(objType) Then
                    ' Collection properties are replaced by their item type, taken as the first
                    ' generic argument of the collection type's grandparent base type.
                    objType = objType.BaseType.BaseType.GetGenericArguments()(0)
                End If
            End If
        End If

        Return objType
    End Function

    ''' <summary>
    ''' Looks for an assigner in this order. First a FENRIZAClassAssigner property on the host,
    ''' where the last matching property wins. Then the first assigner component in the host's
    ''' container. Finally GetAssignerFromComponent.
    ''' </summary>
    Protected Overrides Function GetClassFieldObjectTypeFromAssigner(ByRef pComponent As System.ComponentModel.Component, ByRef Pprovider As IServiceProvider) As System.Type
        Dim objType As Type = Nothing

        Dim pItem As FENRIZABaseSingleUC = GetUCITemFromComponent(pComponent)

        Dim cAssigner As FENRIZAClassAssigner = Nothing

        ' Only properties whose declared type is exactly FENRIZAClassAssigner match; they are read
        ' through reflection with no index arguments.
        Dim pi() As System.Reflection.PropertyInfo = pItem.GetType.GetProperties
        ' The host's properties and container components are searched only when the host sits in a
        ' container; otherwise only GetAssignerFromComponent is tried.
        If pItem.Container IsNot Nothing Then
            For Each prop As System.Reflection.PropertyInfo In pi
                If prop.PropertyType Is GetType(FENRIZAClassAssigner) Then
                    cAssigner = CType(prop.GetValue(pItem, New Object() {}), FENRIZAClassAssigner)
                End If
            Next

            If cAssigner Is Nothing Then
                For Each pComp As System.ComponentModel.Component In pItem.Container.Components
                    If TypeOf pComp Is FENRIZAClassAssigner Then
                        cAssigner = CType(pComp, FENRIZAClassAssigner)
                        Exit For
                    End If
                Next
            End If
        End If

        If cAssigner Is Nothing Then cAssigner = GetAssignerFromComponent(pComponent)

        If cAssigner IsNot Nothing Then
            Dim sValue As String = ""


            If sValue <> "" Then
                Dim classType As System.Type = Nothing

                If sValue.ToLower.StartsWith("g.") Then
                    sValue = Strings.Right(sValue, sValue.Length - 2)
                    classType = GetType(cGlobal)
                Else
                    classType = pItem.GetType
                    If pItem.Site IsNot Nothing Then
                        If pItem.Site.Name <> pItem.GetType.Name Then
                            For Each clsType As Type In New TypeLister.TypeEnumerator(Pprovider).Types
                                If clsType.Name.ToLower = pItem.Site.Name.ToLower Then
                                    classType = clsType
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                End If

                Dim pi2 = classType.GetProperty(sValue)
                If Not pi2 Is Nothing Then
                    objType = pi2.PropertyType
                End If

                If GetType(IPTGBaseClassCollection).IsAssignableFrom(objType) Then
                    objType = objType.BaseType.BaseType.GetGenericArguments()(0)
                End If
            End If
        End If
        Return objType

    End Function
End Class


''' <summary>
''' Drop-down property editor that lists the field names of the class selected through
''' FENRIZADisplayClass, including classes reached through cGlobal.
''' </summary>
Public Class FENRIZASingleClassFieldSelectorWithGlobals
    Inherits System.Drawing.Design.UITypeEditor

    ''' <summary>
    ''' Resolves the type whose fields the drop-down lists, in the same way as the column chooser's
    ''' override. Components without IPTGDisplayFieldSupport fall back to
    ''' GetClassFieldObjectTypeFromAssigner instead of giving Nothing.
    ''' </summary>
    Protected Function GetClassFieldObjectTypeFromComponent(ByRef pComponent As System.ComponentModel.Component, ByRef Pprovider As IServiceProvider) As System.Type
        Dim objType As Type = Nothing

        Dim pItem = GetUCITemFromComponent(pComponent)

        If GetType(IPTGDisplayFieldSupport).IsAssignableFrom(pComponent.GetType) Then
            Dim sValue As String = CType(pComponent, IPTGDisplayFieldSupport).FENRIZADisplayClass

            If sValue <> "" Then
                Dim classType As System.Type = Nothing

                If sValue.ToLower.StartsWith("g.") Then
                    ' Right keeps all but the first two characters, so "g.Courts" becomes
                    ' "Courts".
                    sValue = Right(sValue, sValue.Length - 2)
                    classType = GetType(cGlobal)
                Else
                    classType = pItem.GetType
                    If pItem.Site IsNot Nothing Then
                        If pItem.Site.Name <> pItem.GetType.Name Then
                            ' The designer's type list is searched only when the site name differs
                            ' from the host's own type name; the first case-insensitive name match
                            ' wins.
                            For Each clsType As Type In New TypeLister.TypeEnumerator(Pprovider).Types
                                If clsType.Name.ToLower = pItem.Site.Name.ToLower Then
                                    classType = clsType
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                End If

                Dim pi = classType.GetProperty(sValue)
                If Not pi Is Nothing Then
                    objType = pi.PropertyType
                End If

                If GetType(IPTGBaseClassCollection).IsAssignableFrom(objType) Then
                    ' As in the column chooser, a collection type is reduced to the first generic
                    ' argument of its grandparent base type.
                    objType = objType.BaseType.BaseType.GetGenericArguments()(0)
                End If
            End If
        Else
            ' Without a display class source, the type is taken from a class assigner instead.
            objType = GetClassFieldObjectTypeFromAssigner(pComponent, Pprovider)
        End If

        Return objType
    End Function

    ''' <summary>
    ''' Finds an assigner in the same order as the column chooser's override: a host property of
    ''' that exact type (the last match wins), then the first assigner in the host's container, then
    ''' GetAssignerFromComponent.
    ''' </summary>
    Protected Function GetClassFieldObjectTypeFromAssigner(ByRef pComponent As System.ComponentModel.Component, ByRef Pprovider As IServiceProvider) As System.Type
        Dim objType As Type = Nothing

        Dim pItem As FENRIZABaseSingleUC = GetUCITemFromComponent(pComponent)

        Dim cAssigner As FENRIZAClassAssigner = Nothing

        Dim pi() As System.Reflection.PropertyInfo = pItem.GetType.GetProperties
        If pItem.Container IsNot Nothing Then
            For Each prop As System.Reflection.PropertyInfo In pi
                If prop.PropertyType Is GetType(FENRIZAClassAssigner) Then
                    cAssigner = CType(prop.GetValue(pItem, New Object() {}), FENRIZAClassAssigner)
                End If
            Next

            If cAssigner Is Nothing Then
                For Each pComp As System.ComponentModel.Component In pItem.Container.Components
                    If TypeOf pComp Is FENRIZAClassAssigner Then
                        cAssigner = CType(pComp, FENRIZAClassAssigner)
                        Exit For
                    End If
                Next
            End If
        End If

        If cAssigner Is Nothing Then cAssigner = GetAssignerFromComponent(pComponent)

        If cAssigner IsNot Nothing Then
            Dim sValue As String = ""


            If sValue <> "" Then
                Dim classType As System.Type = Nothing

                If sValue.ToLower.StartsWith("g.") Then
                    sValue = Right(sValue, sValue.Length - 2)
                    classType = GetType(cGlobal)
                Else
                    classType = pItem.GetType
                    If pItem.Site IsNot Nothing Then
                        If pItem.Site.Name <> pItem.GetType.Name Then
                            For Each clsType As Type In New TypeLister.TypeEnumerator(Pprovider).Types
                                If clsType.Name.ToLower = pItem.Site.Name.ToLower Then
                                    classType = clsType
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                End If

                Dim pi2 = classType.GetProperty(sValue)
                If Not pi2 Is Nothing Then
                    objType = pi2.PropertyType
                End If

                If GetType(IPTGBaseClassCollection).IsAssignableFrom(objType) Then
                    objType = objType.BaseType.BaseType.GetGenericArguments()(0)
                End If
            End If
        End If
        Return objType

    End Function

    ''' <summary>
    ''' Returns the component itself when it is an assigner; otherwise it returns the first
    ''' component in the component's container that is a FENRIZAClassAssigner or derives from it.
    ''' </summary>
    Protected Function GetAssignerFromComponent(ByRef pComponent As System.ComponentModel.Component) As DradaNo.FENRIZAClassAssigner
        If TypeOf pComponent Is System.ComponentModel.Component Then

            Dim pComp As System.ComponentModel.Component = pComponent

            If TypeOf pComp Is FENRIZAClassAssigner Then
                Return CType(pComp, FENRIZAClassAssigner)
            Else
                For Each pComp In pComponent.Container.Components
                    ' IsAssignableFrom also accepts subclasses, unlike the exact type test applied
                    ' to host properties.
                    If GetType(FENRIZAClassAssigner).IsAssignableFrom(pComp.GetType) Then
                        Return CType(pComp, FENRIZAClassAssigner)
                    End If
                Next

            End If

            If TypeOf pComp Is FENRIZAClassAssigner Then
                Return CType(pComp, FENRIZAClassAssigner)
            End If

        End If

        Return Nothing

    End Function

    ''' <summary>
    ''' Walks from the control up through its parents to the nearest FENRIZABaseSingleUC,
    ''' counting the control itself. Non-controls, and controls with no such ancestor, give
    ''' Nothing.
    ''' </summary>
    Protected Function GetUCITemFromComponent(ByRef pComponent As System.ComponentModel.Component) As DradaNo.FENRIZABaseSingleUC

        If TypeOf pComponent Is Control Then

            Dim pCont As System.Windows.Forms.Control = CType(pComponent, Control)

            Do Until pCont Is Nothing OrElse TypeOf pCont Is FENRIZABaseSingleUC
                If TypeOf pCont Is FENRIZABaseSingleUC Then Return CType(pCont, FENRIZABaseSingleUC)
                pCont = pCont.Parent
            Loop
            If TypeOf pCont Is FENRIZABaseSingleUC Then Return CType(pCont, FENRIZABaseSingleUC)
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Reacts only inside the Windows Forms property grid: it checks the provider's type name and
    ''' reads its Component property through reflection to get the control being edited. Any other
    ''' host, a control outside a FENRIZABaseSingleUC, or an unresolved type returns the value
    ''' unchanged.
    ''' </summary>
    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal pProvider As System.IServiceProvider, ByVal value As Object) As Object
        If Not pProvider Is Nothing Then
            Dim editorService As System.Windows.Forms.Design.IWindowsFormsEditorService = CType(pProvider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)), System.Windows.Forms.Design.IWindowsFormsEditorService)

            If Not editorService Is Nothing Then
                If pProvider.GetType.FullName = "System.Windows.Forms.PropertyGridInternal.PropertyDescriptorGridEntry" Then
                    Dim pComp As System.ComponentModel.Component = CType(pProvider.GetType.GetProperty("Component").GetGetMethod.Invoke(pProvider, New Object() {}), System.ComponentModel.Component)

                    If GetUCITemFromComponent(pComp) IsNot Nothing Then
                        Dim objType As System.Type = GetClassFieldObjectTypeFromComponent(pComp, pProvider)
                        If objType IsNot Nothing Then
                            Dim flp1 As New FieldPropertiesList(objType)
                            ' DropDownControl returns only when the drop-down closes. A single
                            ' selected name becomes the new value, and picking "(None)" stores
                            ' that text literally.
                            editorService.DropDownControl(flp1)
                            If flp1.SelectedIndices.Count = 1 Then
                                value = flp1.SelectedItem.ToString
                            End If
                            editorService.CloseDropDown()
                            ' The list is disposed after each edit, and a fresh one is built the
                            ' next time the editor opens.
                            flp1.Dispose()
                        End If
                    End If
                End If
            End If

        End If
        Return value
    End Function

    ''' <summary>
    ''' Drop-down style makes the property grid show an arrow button that opens EditValue's list.
    ''' </summary>
    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
        Return System.Drawing.Design.UITypeEditorEditStyle.DropDown
    End Function


    ''' <summary>
    ''' List box holding every property name that TypeDescriptor reports for the type, plus a
    ''' "(None)" entry, without a border so it fits the grid's drop-down.
    ''' </summary>
    Private Class FieldPropertiesList
        Inherits ListBox

        Private _ControlTable As System.Collections.Hashtable
        Public Sub New(ByVal pItem As System.Type)

            For Each prop As System.ComponentModel.PropertyDescriptor In System.ComponentModel.TypeDescriptor.GetProperties(pItem)
                Me.Items.Add(prop.Name)
            Next

            Me.Items.Add("(None)")

            ' Turning on Sorted after the items are added also sorts the existing items, so
            ' "(None)" is placed by ordinary string order among the names.
            Me.Sorted = True
            Me.BorderStyle = BorderStyle.None
        End Sub
    End Class

End Class
