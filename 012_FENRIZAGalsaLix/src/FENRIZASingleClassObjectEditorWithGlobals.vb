' Supplies a design-time drop-down editor for a property grid value that names a collection
' property. When the grid edits a value, it climbs from the edited component to the nearest
' FENRIZABaseSingleUC, picks a type for that control, and shows a list of property paths whose
' types implement IPTGBaseClassCollection. The text of the chosen entry becomes the new value. If
' nothing is chosen, or no control is found, the old value is returned unchanged.
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms.Design
Imports System.Reflection
Imports FENRIZA.Shared
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business

Public Class FENRIZASingleClassObjectEditorWithGlobals
    Inherits UITypeEditor

    ''' <summary>
    ''' Returns the control itself or its nearest ancestor through Parent that is a
    ''' FENRIZABaseSingleUC, and Nothing for components that are not controls or when the chain ends
    ''' without a match.
    ''' </summary>
    Protected Function GetUCITemFromComponent(ByRef pComponent As System.ComponentModel.Component) As DradaNo.FENRIZABaseSingleUC
        If TypeOf (pComponent) Is System.Windows.Forms.Control Then
            Dim tControl As Control = pComponent
            Do While Not tControl Is Nothing AndAlso Not TypeOf (tControl) Is DradaNo.FENRIZABaseSingleUC
                If TypeOf (tControl) Is DradaNo.FENRIZABaseSingleUC Or tControl.GetType Is GetType(DradaNo.FENRIZABaseSingleUC) Then Return tControl
                tControl = tControl.Parent
            Loop
            ' After the loop, tControl is either the matching control or Nothing, so this check
            ' separates the two.
            If TypeOf tControl Is DradaNo.FENRIZABaseSingleUC Then Return tControl
        End If
        Return Nothing
    End Function


    Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal pProvider As IServiceProvider, ByVal value As Object) As Object
        If Not pProvider Is Nothing Then
            Dim tEditorService As System.Windows.Forms.Design.IWindowsFormsEditorService = pProvider.GetService(GetType(IWindowsFormsEditorService))

            If Not tEditorService Is Nothing Then
                'If the provider name is anything else we can get in trouble as it won't try and get the current object
                If pProvider.GetType.FullName = "System.Windows.Forms.PropertyGridInternal.PropertyDescriptorGridEntry" Then
                    ' The grid entry type is not public, so its Component property is read through
                    ' reflection.
                    Dim tComponent As System.ComponentModel.Component = CType(pProvider.GetType.[GetProperty]("Component").GetGetMethod.Invoke(pProvider, New Object() {}), System.ComponentModel.Component)

                    Dim tFENRIZABaseUC As DradaNo.FENRIZABaseSingleUC = GetUCITemFromComponent(tComponent)
                    If tFENRIZABaseUC Is Nothing Then Return value
                    Dim tControlType As Type = tFENRIZABaseUC.GetType

                    ' A site name that differs from the runtime type name is matched
                    ' case-insensitively against known types. For example, site "orderUC" selects
                    ' type "OrderUC". With no match, the runtime type is kept.
                    If Not tFENRIZABaseUC.Site Is Nothing AndAlso tFENRIZABaseUC.Site.Name <> tFENRIZABaseUC.GetType.Name Then
                        For Each tType As Type In New TypeLister.TypeEnumerator(pProvider).Types
                            If tType.Name.ToLower = tFENRIZABaseUC.Site.Name.ToLower Then
                                tControlType = tType
                                Exit For
                            End If
                        Next
                    End If


                    If Not tFENRIZABaseUC Is Nothing Then
                        Using tList As New PropertiesList(tControlType)
                            ' DropDownControl blocks until the drop-down closes, so the selection
                            ' is read afterwards.
                            tEditorService.DropDownControl(tList)
                            ' With no selection, value keeps what the grid passed in.
                            If tList.SelectedIndices.Count >= 1 Then
                                value = tList.SelectedItem().ToString()
                            End If
                            tEditorService.CloseDropDown()
                        End Using
                    End If
                End If
            End If
        End If

        ' Return the value
        Return value
    End Function


    ''' <summary>
    ''' DropDown makes the grid show an arrow that opens the list.
    ''' </summary>
    Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
        ' Return the editing style of the editor, in our case DropDown
        Return UITypeEditorEditStyle.DropDown
    End Function


    ''' <summary>
    ''' A list box whose entries are property paths. Only the entry text is used by EditValue.
    ''' </summary>
    Private Class PropertiesList
        Inherits ListBox


        Private _ControlTable As Hashtable

        '////////////////////////////////////////////////////////////////////////////////
        ' Constructor
        '////////////////////////////////////////////////////////////////////////////////
        Public Sub New(ByVal component As Type)
            ' Adds public instance properties of the control type that are collections, by plain
            ' name.
            For Each pInfo As PropertyInfo In component.GetProperties(BindingFlags.Instance Or BindingFlags.Public)
                If GetType(IPTGBaseClassCollection).IsAssignableFrom(pInfo.PropertyType) Then
                    Me.Items.Add(pInfo.Name)
                End If
            Next
            ' Looks one level down: for properties whose type derives from FENRIZABaseClassItem,
            ' adds their collection properties as "Parent.Child".
            For Each pInfo As PropertyInfo In component.GetProperties(BindingFlags.Instance Or BindingFlags.Public)
                If pInfo.PropertyType.IsSubclassOf(GetType(FENRIZABaseClassItem)) Then
                    For Each tInfo As PropertyInfo In pInfo.PropertyType.GetProperties(BindingFlags.Instance Or BindingFlags.Public)
                        If GetType(IPTGBaseClassCollection).IsAssignableFrom(tInfo.PropertyType) Then
                            Me.Items.Add(pInfo.Name & "." & tInfo.Name)
                        End If
                    Next
                End If
            Next
            ' Adds collection properties of cGlobal, prefixed "G.".
            For Each pInfo As PropertyInfo In GetType(cGlobal).GetProperties(BindingFlags.Instance Or BindingFlags.Public)
                If GetType(IPTGBaseClassCollection).IsAssignableFrom(pInfo.PropertyType) Then
                    Me.Items.Add("G." & pInfo.Name)
                End If
            Next

            Me.Items.Add("None")
            ' Sorting applies to all entries, so "None" appears in alphabetical order rather than
            ' at the end.
            Me.Sorted = True
            Me.BorderStyle = BorderStyle.None
        End Sub

    End Class

End Class
