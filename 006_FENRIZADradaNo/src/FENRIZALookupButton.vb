' A button that opens a modal lookup dialog over a collection found through its enclosing
' single-item user control. On click it passes the value-field name to the dialog and resolves
' FENRIZADisplayClass into a collection. When a collection is found it shows the dialog and, on
' OK, stores the selection in Value, raises SelectedItemChanged and validates the form. Grid
' columns, search visibility and the data source all pass through to the one frmLookup created
' with the button, and when nothing resolves a click does nothing.
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Shared

<System.ComponentModel.Description("Button That Launches a Lookup Page")> _
<System.Drawing.ToolboxBitmap(GetType(FENRIZALookupButton), "Favorites Search.bmp")> _
Public MustInherit Class FENRIZALookupButton
    Inherits Button
    Implements IPTGDisplayFieldSupport
    Public Event SelectedItemChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Subclasses supply the path to the data collection and the name of the field returned as the
    ''' selected value.
    ''' </summary>
    Public MustOverride Property FENRIZADisplayClass() As String Implements IPTGDisplayFieldSupport.FENRIZADisplayClass
    Public MustOverride Property FENRIZALookupValueField() As String Implements IPTGDisplayFieldSupport.FENRIZALookupValueField
    Protected _Value As Object
    ''' <summary>
    ''' One dialog per button, reused on every click, so column and search settings made in the
    ''' designer carry over.
    ''' </summary>
    Protected _LookupForm As New frmLookup("", Nothing)
    Protected _ListFilter As New FENRIZAFilterValue
    ''' <summary>
    ''' Always returns an empty string and ignores assignments.
    ''' </summary>
    Public Property FENRIZADisplayField() As String
        Get
            Return ""
        End Get
        Set(ByVal Value As String)
        End Set
    End Property

    <System.ComponentModel.Description("Value of Item")> _
   <System.ComponentModel.Category("FENRIZA")> _
    Public Property Value() As Object
        Get
            Return _Value
        End Get
        Set(ByVal Value As Object)
            _Value = Value
        End Set
    End Property

    <System.ComponentModel.Description("Lookup Columns Default")> _
    <System.ComponentModel.Category("FENRIZA")> _
    <System.ComponentModel.Browsable(True)> _
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property GridColumns() As FENRIZAColumnCollection
        Get
            Return _LookupForm.LookupControl.GridColumns
        End Get
    End Property

    <System.ComponentModel.Description("Show or hide the Search Portion of the lookup")> _
    <System.ComponentModel.Category("FENRIZA")> _
    <System.ComponentModel.DefaultValue(True)> _
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public Property ShowSearch() As Boolean
        Get
            Return _LookupForm.LookupControl.ShowSearch
        End Get
        Set(ByVal Value As Boolean)
            _LookupForm.LookupControl.ShowSearch = Value
        End Set
    End Property

    ''' <summary>
    ''' Clicking overwrites the dialog's DataSource with the resolved collection before showing it,
    ''' so a value set here is replaced whenever the dialog opens.
    ''' </summary>
    <System.ComponentModel.Description("Datasource of Data, if not using FENRIZA fields")> _
    <System.ComponentModel.Category("FENRIZA")> _
    Public Property DataSource() As Object
        Get
            Return _LookupForm.DataSource
        End Get
        Set(ByVal value As Object)
            _LookupForm.DataSource = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the nearest FENRIZABaseSingleUC above this button, or Nothing if there is none.
    ''' </summary>
    Public Function ParentUCSingleItem() As FENRIZABaseSingleUC
        Dim ucitem As FENRIZABaseSingleUC = Nothing
        Dim oControl As Control = Me.Parent
        While oControl IsNot Nothing
            If TypeOf oControl Is FENRIZABaseSingleUC Then
                ucitem = oControl
                Exit While
            End If
            oControl = oControl.Parent
        End While
        Return ucitem
    End Function
    ''' <summary>
    ''' Resolves FENRIZADisplayClass from the enclosing single-item control. A "g." prefix (in any
    ''' case) names a field of the global class. Any other value is a dotted path whose first part
    ''' is a property of that control. Returns Nothing when the class is empty, no enclosing control
    ''' exists or any step is missing.
    ''' </summary>
    Public Function GetFENRIZADisplayClassObject() As IPTGBaseClassCollection
        If FENRIZADisplayClass <> "" Then
            Dim ucitem As FENRIZABaseSingleUC
            ' For example, "g.States" looks up the field "States" on the global class of the
            ' enclosing control.
            If (FENRIZADisplayClass.ToLower.StartsWith("g.")) Then
                ucitem = ParentUCSingleItem()
                If ucitem Is Nothing Then Return Nothing
                Dim oTmp As IPTGBaseClassCollection = FENRIZALib.Shared.FieldByName(ucitem.ClassObject.GetGlobalClass, Strings.Right(FENRIZADisplayClass, FENRIZADisplayClass.Length - 2))
                Return oTmp
            Else
                ucitem = ParentUCSingleItem()
                If ucitem Is Nothing Then Return Nothing
                ' For a path such as "Order.Customer.Addresses", "Order" is read as a property of
                ' the enclosing control; if that is already a collection it is returned at once
                ' and the rest of the path is ignored, otherwise "Customer" and then "Addresses"
                ' are walked.
                Dim props() As String = FENRIZADisplayClass.Split(".")
                Dim DisplayObject As Object = ucitem.GetPropertyByName(props(0))
                If Not IsNothing(DisplayObject) Then
                    If GetType(IPTGBaseClassCollection).IsAssignableFrom(DisplayObject.GetType) = True Then
                        Return DirectCast(DisplayObject, IPTGBaseClassCollection)
                    Else
                        Dim n As Integer = 1
                        Dim objtmp As Object = DisplayObject
                        While n < props.Length
                            objtmp = FENRIZALib.Shared.FieldByName(objtmp, props(n))
                            If IsNothing(objtmp) Then Return Nothing
                            ' A collection found partway along the path does not stop the walk;
                            ' only the last segment is returned, and if it is not a collection the
                            ' loop ends and Nothing is returned.
                            If GetType(IPTGBaseClassCollection).IsAssignableFrom(objtmp.GetType) = True AndAlso n = props.Length - 1 Then
                                Return DirectCast(objtmp, IPTGBaseClassCollection)
                            End If

                            n += 1
                        End While
                    End If
                End If
            End If
        End If
        Return Nothing

    End Function
    Private Sub FENRIZALookupButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Click
        _LookupForm.ValueFieldName = FENRIZALookupValueField

        Dim poFENRIZADisplayClass As IPTGBaseClassCollection = GetFENRIZADisplayClassObject()


        If poFENRIZADisplayClass IsNot Nothing Then
            _LookupForm.DataSource = poFENRIZADisplayClass
            If _LookupForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.Value = _LookupForm.SelectedValue
                RaiseEvent SelectedItemChanged(Me, EventArgs.Empty)
                ' Validating the form runs the validation handlers of the containing form's
                ' controls once a new selection is stored.
                Me.FindForm.Validate()
            End If

        End If

    End Sub
End Class
