''' <summary>
''' Class used to create Drop down list for TemplateEditor CustomTypeEditor
''' </summary>
''' <remarks>Used in conjunction with TemplateEditorDesignClass</remarks>
Public Class teDisplayFields
    Inherits System.Drawing.Design.UITypeEditor

    ''' <summary>
    ''' EditValue for editing Display Items
    ''' </summary>
    ''' <param name="context">The ITypeDescriptorContext object that provides methods for getting additional information about the attribute and the control that holds the attribute.</param>
    ''' <param name="pProvider">The IServiceProvider object that returns an instance of the IDesignerHost related to the control that holds the custom attribute.</param>
    ''' <param name="value">The System.Object to manipulate for providing editing functionality within the System.Drawing.Design.UITypeEditor.EditValue() method.</param>
    ''' <returns>The value to set the custom attribute equal to.</returns>
    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal pProvider As System.IServiceProvider, ByVal value As Object) As Object

        ' Nothing is stored here unless a drop-down can be shown and an item is picked. In every
        ' other case the incoming value goes back unchanged.
        Dim pEditorService As System.Windows.Forms.Design.IWindowsFormsEditorService

        If Not pProvider Is Nothing Then
            pEditorService = DirectCast(pProvider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)), System.Windows.Forms.Design.IWindowsFormsEditorService)

            If Not pEditorService Is Nothing Then
                'The property grid provides an extremely easy way to 
                'to get a reference to our property grid, though that should probably
                'be done a different way since this could change.
                If pProvider.GetType().FullName = "System.Windows.Forms.PropertyGridInternal.PropertyDescriptorGridEntry" Then
                    ' The list needs the grid's SelectedObject to know which class to read, so
                    ' OwnerGrid is fetched by reflection from the grid entry. This only happens
                    ' when the provider is that exact type. Any other host gets no list and keeps
                    ' the value.
                    Dim pPropertyGrid As System.Windows.Forms.PropertyGrid = _
                    DirectCast(pProvider.GetType().GetProperty("OwnerGrid").GetGetMethod().Invoke(pProvider, New Object(-1) {}), System.Windows.Forms.PropertyGrid)
                    Dim PropList As PropertiesList
                    PropList = New PropertiesList(pPropertyGrid)
                    ' DropDownControl returns only after the drop-down closes, so the selection
                    ' below is the user's final choice.
                    pEditorService.DropDownControl(PropList)
                    ' With no selection the old value is kept. Picking the "None" placeholder
                    ' stores the text "None" itself.
                    If PropList.SelectedIndices.Count >= 1 Then value = PropList.SelectedItem.ToString()
                    pEditorService.CloseDropDown()
                    PropList.Dispose()

                End If

            End If
        End If

        Return value
    End Function

    ''' <summary>
    ''' Give us an arrow to click on
    ''' </summary>
    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
        ' DropDown makes the grid show an arrow button and host the list under the cell.
        Return System.Drawing.Design.UITypeEditorEditStyle.DropDown
    End Function

    ''' <summary>
    ''' List box for properties and fields that are available
    ''' </summary>
    Private Class PropertiesList
        Inherits System.Windows.Forms.ListBox

        Dim _ControlTable As Hashtable

        ''' <summary>
        ''' The grid's SelectedObject must be a TemplateEditorDesignClass. Any other object fails
        ''' the implicit conversion and throws.
        ''' </summary>
        Public Sub New(ByVal component As System.Windows.Forms.PropertyGrid)
            Dim pTE As TemplateEditorDesignClass
            pTE = component.SelectedObject
            Dim pSelectedObject As Object
            ' A Nothing result leaves the list empty, so only the "None" placeholder is offered.
            pSelectedObject = pTE.GetFENRIZADisplayClassObject(pTE.DisplayClass)
            If pSelectedObject IsNot Nothing Then
                ' For a collection, the properties of its item type are listed, not those of the
                ' collection object.
                If GetType(FENRIZA.SharedRemoting.IPTGBaseClassCollection).IsAssignableFrom(pSelectedObject.GetType) Then
                    Dim pCollection As FENRIZA.SharedRemoting.IPTGBaseClassCollection
                    pCollection = CType(pSelectedObject, FENRIZA.SharedRemoting.IPTGBaseClassCollection)
                    ' Type.GetProperties returns public properties only. It does not see the
                    ' TypeDescriptor additions that the single-object branch would include.
                    For Each pProperty As System.Reflection.PropertyInfo In pCollection.GetSingleItemType.GetProperties
                        ' Properties whose type is an ICollection or an IPTGBaseClassCollection
                        ' are skipped, so only single-valued fields can be picked.
                        If Not (GetType(ICollection).IsAssignableFrom(pProperty.PropertyType) OrElse GetType(FENRIZA.SharedRemoting.IPTGBaseClassCollection).IsAssignableFrom(pProperty.PropertyType)) Then
                            Me.Items.Add(pProperty.Name)
                        End If
                    Next
                Else
                    'No it's a single class collection
                    Dim pproperties As System.ComponentModel.PropertyDescriptorCollection
                    ' TypeDescriptor works on the instance, so properties supplied through a
                    ' custom type descriptor are listed too.
                    pproperties = System.ComponentModel.TypeDescriptor.GetProperties(pSelectedObject)
                    For Each pProperty As System.ComponentModel.PropertyDescriptor In pproperties
                        If Not (GetType(ICollection).IsAssignableFrom(pProperty.PropertyType) OrElse GetType(FENRIZA.SharedRemoting.IPTGBaseClassCollection).IsAssignableFrom(pProperty.PropertyType)) Then
                            Me.Items.Add(pProperty.Name)
                        End If
                    Next
                End If
            End If

            ' The placeholder keeps the drop-down from opening empty.
            If Items.Count = 0 Then
                Me.Items.Add("None")
            End If
            ' Sorted is set after filling, which sorts the items already added.
            Me.Sorted = True
            Me.BorderStyle = BorderStyle.None

        End Sub
    End Class
End Class

''' <summary>
''' Class used to create Drop down list for TemplateEditor CustomTypeEditor
''' </summary>
''' <remarks>Used in conjunction with TemplateEditorDesignClass</remarks>
Public Class teFieldSelection
    Inherits System.Drawing.Design.UITypeEditor

    ''' <summary>
    ''' EditValue for editing Display Items
    ''' </summary>
    ''' <param name="context">The ITypeDescriptorContext object that provides methods for getting additional information about the attribute and the control that holds the attribute.</param>
    ''' <param name="pProvider">The IServiceProvider object that returns an instance of the IDesignerHost related to the control that holds the custom attribute.</param>
    ''' <param name="value">The System.Object to manipulate for providing editing functionality within the System.Drawing.Design.UITypeEditor.EditValue() method.</param>
    ''' <returns>The value to set the custom attribute equal to.</returns>
    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal pProvider As System.IServiceProvider, ByVal value As Object) As Object

        Dim pEditorService As System.Windows.Forms.Design.IWindowsFormsEditorService

        If Not pProvider Is Nothing Then
            pEditorService = DirectCast(pProvider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)), System.Windows.Forms.Design.IWindowsFormsEditorService)

            If Not pEditorService Is Nothing Then
                'The property grid provides an extremely easy way to 
                'to get a reference to our property grid, though that should probably
                'be done a different way since this could change.
                If pProvider.GetType().FullName = "System.Windows.Forms.PropertyGridInternal.PropertyDescriptorGridEntry" Then
                    Dim pPropertyGrid As System.Windows.Forms.PropertyGrid = _
                    DirectCast(pProvider.GetType().GetProperty("OwnerGrid").GetGetMethod().Invoke(pProvider, New Object(-1) {}), System.Windows.Forms.PropertyGrid)
                    Dim PropList As PropertiesList
                    PropList = New PropertiesList(pPropertyGrid)
                    pEditorService.DropDownControl(PropList)
                    ' Same rules as teDisplayFields: no selection keeps the old value, and "None"
                    ' is stored as text.
                    If PropList.SelectedIndices.Count >= 1 Then value = PropList.SelectedItem.ToString()
                    pEditorService.CloseDropDown()
                    PropList.Dispose()

                End If

            End If
        End If

        Return value
    End Function

    ''' <summary>
    ''' Give us an arrow to click on
    ''' </summary>
    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
        ' Shows the arrow button, as in teDisplayFields.
        Return System.Drawing.Design.UITypeEditorEditStyle.DropDown
    End Function

    ''' <summary>
    ''' List box for properties and fields that are available
    ''' </summary>
    Private Class PropertiesList
        Inherits System.Windows.Forms.ListBox

        Dim _ControlTable As Hashtable

        Public Sub New(ByVal component As System.Windows.Forms.PropertyGrid)
            Dim pTE As TemplateEditorDesignClass
            ' Must be a TemplateEditorDesignClass, or the implicit conversion throws.
            pTE = component.SelectedObject
            Dim pSelectedObject As Object
            ' Unlike teDisplayFields, a collection result is not unwrapped to its item type. The
            ' properties of the returned object itself are listed.
            pSelectedObject = pTE.GetObjectFromName(pTE.FieldTableName)
            Dim pproperties As System.ComponentModel.PropertyDescriptorCollection
            pproperties = System.ComponentModel.TypeDescriptor.GetProperties(pSelectedObject)
            For Each pProperty As System.ComponentModel.PropertyDescriptor In pproperties
                ' Collection-typed properties are excluded, as in the other lists.
                If Not (GetType(ICollection).IsAssignableFrom(pProperty.PropertyType) OrElse GetType(FENRIZA.SharedRemoting.IPTGBaseClassCollection).IsAssignableFrom(pProperty.PropertyType)) Then
                    Me.Items.Add(pProperty.Name)
                End If
            Next

            ' Placeholder so the list is never empty.
            If Items.Count = 0 Then
                Me.Items.Add("None")
            End If
            Me.Sorted = True
            Me.BorderStyle = BorderStyle.None

        End Sub
    End Class
End Class

''' <summary>
''' Class used to create Drop down list for TemplateEditor CustomTypeEditor
''' </summary>
''' <remarks>Used in conjunction with TemplateEditorDesignClass</remarks>
Public Class teLookupFields
    Inherits System.Drawing.Design.UITypeEditor

    ''' <summary>
    ''' EditValue for editing Display Items
    ''' </summary>
    ''' <param name="context">The ITypeDescriptorContext object that provides methods for getting additional information about the attribute and the control that holds the attribute.</param>
    ''' <param name="pProvider">The IServiceProvider object that returns an instance of the IDesignerHost related to the control that holds the custom attribute.</param>
    ''' <param name="value">The System.Object to manipulate for providing editing functionality within the System.Drawing.Design.UITypeEditor.EditValue() method.</param>
    ''' <returns>The value to set the custom attribute equal to.</returns>
    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal pProvider As System.IServiceProvider, ByVal value As Object) As Object

        Dim pEditorService As System.Windows.Forms.Design.IWindowsFormsEditorService

        If Not pProvider Is Nothing Then
            pEditorService = DirectCast(pProvider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)), System.Windows.Forms.Design.IWindowsFormsEditorService)

            If Not pEditorService Is Nothing Then
                'The property grid provides an extremely easy way to 
                'to get a reference to our property grid, though that should probably
                'be done a different way since this could change.
                If pProvider.GetType().FullName = "System.Windows.Forms.PropertyGridInternal.PropertyDescriptorGridEntry" Then
                    Dim pPropertyGrid As System.Windows.Forms.PropertyGrid = _
                    DirectCast(pProvider.GetType().GetProperty("OwnerGrid").GetGetMethod().Invoke(pProvider, New Object(-1) {}), System.Windows.Forms.PropertyGrid)
                    Dim PropList As PropertiesList
                    PropList = New PropertiesList(pPropertyGrid)
                    pEditorService.DropDownControl(PropList)
                    ' No selection keeps the old value.
                    If PropList.SelectedIndices.Count >= 1 Then value = PropList.SelectedItem.ToString()
                    pEditorService.CloseDropDown()
                    PropList.Dispose()

                End If

            End If
        End If

        Return value
    End Function

    ''' <summary>
    ''' Give us an arrow to click on
    ''' </summary>
    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
        Return System.Drawing.Design.UITypeEditorEditStyle.DropDown
    End Function

    ''' <summary>
    ''' List box for properties and fields that are available
    ''' </summary>
    Private Class PropertiesList
        Inherits System.Windows.Forms.ListBox

        Dim _ControlTable As Hashtable

        Public Sub New(ByVal component As System.Windows.Forms.PropertyGrid)
            Dim pTE As TemplateEditorDesignClass
            ' Must be a TemplateEditorDesignClass, or the implicit conversion throws.
            pTE = component.SelectedObject
            Dim pSelectedObject As Object
            ' Same listing rules as teDisplayFields, but keyed by LookupClass instead of
            ' DisplayClass.
            pSelectedObject = pTE.GetFENRIZADisplayClassObject(pTE.LookupClass)
            If pSelectedObject IsNot Nothing Then
                ' For a collection, its item type's public properties are listed.
                If GetType(FENRIZA.SharedRemoting.IPTGBaseClassCollection).IsAssignableFrom(pSelectedObject.GetType) Then
                    Dim pCollection As FENRIZA.SharedRemoting.IPTGBaseClassCollection
                    pCollection = CType(pSelectedObject, FENRIZA.SharedRemoting.IPTGBaseClassCollection)
                    For Each pProperty As System.Reflection.PropertyInfo In pCollection.GetSingleItemType.GetProperties
                        If Not (GetType(ICollection).IsAssignableFrom(pProperty.PropertyType) OrElse GetType(FENRIZA.SharedRemoting.IPTGBaseClassCollection).IsAssignableFrom(pProperty.PropertyType)) Then
                            Me.Items.Add(pProperty.Name)
                        End If
                    Next
                Else
                    'No it's a single class collection
                    Dim pproperties As System.ComponentModel.PropertyDescriptorCollection
                    ' Single object: its TypeDescriptor properties are listed.
                    pproperties = System.ComponentModel.TypeDescriptor.GetProperties(pSelectedObject)
                    For Each pProperty As System.ComponentModel.PropertyDescriptor In pproperties
                        If Not (GetType(ICollection).IsAssignableFrom(pProperty.PropertyType) OrElse GetType(FENRIZA.SharedRemoting.IPTGBaseClassCollection).IsAssignableFrom(pProperty.PropertyType)) Then
                            Me.Items.Add(pProperty.Name)
                        End If
                    Next
                End If
            End If

            ' Placeholder so the list is never empty.
            If Items.Count = 0 Then
                Me.Items.Add("None")
            End If
            Me.Sorted = True
            Me.BorderStyle = BorderStyle.None

        End Sub
    End Class
End Class

''' <summary>
''' Class used to create Drop down list for TemplateEditor CustomTypeEditor
''' </summary>
''' <remarks>Used in conjunction with TemplateEditorDesignClass</remarks>
Public Class teObjectTypes
    Inherits System.Drawing.Design.UITypeEditor

    ''' <summary>
    ''' EditValue for editing Display Items
    ''' </summary>
    ''' <param name="context">The ITypeDescriptorContext object that provides methods for getting additional information about the attribute and the control that holds the attribute.</param>
    ''' <param name="pProvider">The IServiceProvider object that returns an instance of the IDesignerHost related to the control that holds the custom attribute.</param>
    ''' <param name="value">The System.Object to manipulate for providing editing functionality within the System.Drawing.Design.UITypeEditor.EditValue() method.</param>
    ''' <returns>The value to set the custom attribute equal to.</returns>
    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal pProvider As System.IServiceProvider, ByVal value As Object) As Object

        Dim pEditorService As System.Windows.Forms.Design.IWindowsFormsEditorService

        If Not pProvider Is Nothing Then
            pEditorService = DirectCast(pProvider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)), System.Windows.Forms.Design.IWindowsFormsEditorService)

            If Not pEditorService Is Nothing Then
                'The property grid provides an extremely easy way to 
                'to get a reference to our property grid, though that should probably
                'be done a different way since this could change.
                If pProvider.GetType().FullName = "System.Windows.Forms.PropertyGridInternal.PropertyDescriptorGridEntry" Then
                    Dim pPropertyGrid As System.Windows.Forms.PropertyGrid = _
                    DirectCast(pProvider.GetType().GetProperty("OwnerGrid").GetGetMethod().Invoke(pProvider, New Object(-1) {}), System.Windows.Forms.PropertyGrid)
                    Dim PropList As PropertiesList
                    PropList = New PropertiesList(pPropertyGrid)
                    pEditorService.DropDownControl(PropList)
                    ' Picking the empty entry stores an empty string, which is distinct from
                    ' keeping the old value.
                    If PropList.SelectedIndices.Count >= 1 Then value = PropList.SelectedItem.ToString()
                    pEditorService.CloseDropDown()
                    PropList.Dispose()

                End If

            End If
        End If

        Return value
    End Function

    ''' <summary>
    ''' Give us an arrow to click on
    ''' </summary>
    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
        Return System.Drawing.Design.UITypeEditorEditStyle.DropDown
    End Function

    ''' <summary>
    ''' List box for properties and fields that are available
    ''' </summary>
    Private Class PropertiesList
        Inherits System.Windows.Forms.ListBox

        Dim _ControlTable As Hashtable

        Public Sub New(ByVal component As System.Windows.Forms.PropertyGrid)
            Dim pTE As TemplateEditorDesignClass
            pTE = component.SelectedObject
            Dim pSelectedObject As Object
            pSelectedObject = pTE.GetObjectFromName(pTE.FieldTableName)
            Dim pproperties As System.ComponentModel.PropertyDescriptorCollection
            pproperties = System.ComponentModel.TypeDescriptor.GetProperties(pSelectedObject)
            ' The choices are fixed: "header" and an empty string, whatever FieldTableName points
            ' to.
            Me.Items.Add("header")
            Me.Items.Add("")


            ' After sorting, the empty entry sits above "header".
            Me.Sorted = True
            Me.BorderStyle = BorderStyle.None

        End Sub
    End Class


End Class

''' <summary>
''' Class used to create Drop down list for TemplateEditor CustomTypeEditor
''' </summary>
''' <remarks>Used in conjunction with TemplateEditorDesignClass</remarks>
Public Class teSourceObjectSelection
    Inherits System.Drawing.Design.UITypeEditor

    ''' <summary>
    ''' EditValue for editing Display Items
    ''' </summary>
    ''' <param name="context">The ITypeDescriptorContext object that provides methods for getting additional information about the attribute and the control that holds the attribute.</param>
    ''' <param name="pProvider">The IServiceProvider object that returns an instance of the IDesignerHost related to the control that holds the custom attribute.</param>
    ''' <param name="value">The System.Object to manipulate for providing editing functionality within the System.Drawing.Design.UITypeEditor.EditValue() method.</param>
    ''' <returns>The value to set the custom attribute equal to.</returns>
    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal pProvider As System.IServiceProvider, ByVal value As Object) As Object

        Dim pEditorService As System.Windows.Forms.Design.IWindowsFormsEditorService

        If Not pProvider Is Nothing Then
            pEditorService = DirectCast(pProvider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)), System.Windows.Forms.Design.IWindowsFormsEditorService)

            If Not pEditorService Is Nothing Then
                'The property grid provides an extremely easy way to 
                'to get a reference to our property grid, though that should probably
                'be done a different way since this could change.
                If pProvider.GetType().FullName = "System.Windows.Forms.PropertyGridInternal.PropertyDescriptorGridEntry" Then
                    Dim pPropertyGrid As System.Windows.Forms.PropertyGrid = _
                    DirectCast(pProvider.GetType().GetProperty("OwnerGrid").GetGetMethod().Invoke(pProvider, New Object(-1) {}), System.Windows.Forms.PropertyGrid)
                    Dim PropList As PropertiesList
                    PropList = New PropertiesList(pPropertyGrid)
                    pEditorService.DropDownControl(PropList)
                    ' The stored value is the displayed name, either a table name or a type name.
                    If PropList.SelectedIndices.Count >= 1 Then value = PropList.SelectedItem.ToString()
                    pEditorService.CloseDropDown()
                    PropList.Dispose()

                End If

            End If
        End If

        Return value
    End Function

    ''' <summary>
    ''' Give us an arrow to click on
    ''' </summary>
    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
        Return System.Drawing.Design.UITypeEditorEditStyle.DropDown
    End Function

    ''' <summary>
    ''' List box for properties and fields that are available
    ''' </summary>
    Private Class PropertiesList
        Inherits System.Windows.Forms.ListBox

        Dim _ControlTable As Hashtable

        Public Sub New(ByVal component As System.Windows.Forms.PropertyGrid)
            Dim pTE As TemplateEditorDesignClass
            ' Must be a TemplateEditorDesignClass, or the implicit conversion throws.
            pTE = component.SelectedObject

            ' Each source object is shown by its type name. Two sources of the same type therefore
            ' give two identical entries.
            For Each pObject As Object In pTE.GetSourceObjects
                Dim pName As String = pObject.GetType.Name
                If TypeOf (pObject) Is FENRIZA.SharedRemoting.FENRIZABaseClassItem Then
                    ' Base class items show their table name instead of the type name.
                    pName = CType(pObject, FENRIZA.SharedRemoting.FENRIZABaseClassItem).GetTableName
                End If
                Me.Items.Add(pName)
            Next
            ' With no source objects only "None" is offered.
            If Items.Count = 0 Then
                Me.Items.Add("None")
            End If
            Me.Sorted = True
            Me.BorderStyle = BorderStyle.None

        End Sub
    End Class


End Class
