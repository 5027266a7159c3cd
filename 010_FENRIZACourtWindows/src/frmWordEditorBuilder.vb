' Builds a placeholder expression for a Word template by letting the user browse, through
' reflection, the properties and methods reachable from a given type. Members of each type are
' filtered, cached in shared dictionaries and shown in a tree whose expandable nodes load their
' children only when opened. Selecting a node, choosing a template field, typing a prompt or
' entering method argument values each rebuild the expression in InputText. Each rebuild is
' mirrored into the parent editor's GeneratedTextBox. The expression is a dotted path from the
' root node to the selected node, wrapped in braces with optional <R>, <field> and [prompt]
' markers.
Imports System.Reflection
Imports System.Reflection.MethodInfo
Imports System.Reflection.PropertyInfo
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting

Partial Public Class frmWordEditorBuilder
    ''' <summary>
    ''' Caches shared by every instance of the form, keyed by type. Single and multi members are
    ''' kept apart because the two filters accept different members for the same type.
    ''' </summary>
    Private Shared Property PropMeths As New Dictionary(Of Type, PropMethItem)
    Private Shared Property PropMethsMulti As New Dictionary(Of Type, PropMethItem)
    ''' <summary>
    ''' Records which types this form instance has loaded. Its entries point to the same
    ''' PropMethItem objects as the shared caches.
    ''' </summary>
    Private Property CurrentPropMeths As New Dictionary(Of Type, PropMethItem)
    Private Property CurrentPropMethsMulti As New Dictionary(Of Type, PropMethItem)
    Private _type As Type
    Private _multi As Boolean
    Private _prompt As String
    Private _promptMulti As Boolean
    Private _parent As frmWordEditor

    ''' <summary>
    ''' The fields are assigned before InitializeComponent because LoadTreeView, called right after
    ''' it, reads _type and _multi.
    ''' </summary>
    Public Sub New(ByVal parent As frmWordEditor, ByVal type As Type, Optional ByVal prompt As String = "", Optional ByVal multi As Boolean = False, Optional ByVal promptMulti As Boolean = False)
        _type = type
        _multi = multi
        _prompt = prompt
        _promptMulti = promptMulti
        _parent = parent

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        LoadTreeView()
        TextBox1.Focus()

        FieldComboBox.Items.AddRange(CourtGlobal.Globals.DocumentTemplateFields.ToArray())
        FieldComboBox.DisplayMember = "FieldName"
        FieldComboBox.ValueMember = "DocumentTemplateFieldID"
    End Sub

    Private Sub LoadTreeView()
        ObjectTreeView.ImageList = New ImageList()
        ' The order in which images are added gives Property index 0 and Method index 1. This
        ' matches the NodeType values and the image index checks in AddNodes and the selection
        ' handler.
        ObjectTreeView.ImageList.Images.Add("Property", My.Resources.Folder_Documents_16)
        ObjectTreeView.ImageList.Images.Add("Method", My.Resources.Menu_16)

        GetPropertiesAndMethods(_type, _multi)

        ' Builds the initial, unfiltered tree. It relies on GetPropertiesAndMethods having just
        ' placed _type in the shared cache, which TextBox1_TextChanged reads.
        TextBox1_TextChanged(Nothing, Nothing)
    End Sub

    'Get PropMethItem, add to dictionaries
    Private Function GetPropertiesAndMethods(ByVal type As Type, multi As Boolean) As PropMethItem
        ' Checks this instance's dictionary first, then the shared cache, and only reflects over
        ' the type when neither has it. Reflection therefore runs once per type and mode for the
        ' whole process.
        If GetCurrentPropMeths(multi).ContainsKey(type) Then
            'already been 'loaded' and current
            Return GetCurrentPropMeths(multi)(type)
        ElseIf GetPropMeths(multi).ContainsKey(type) Then
            'already been 'loaded'
            GetCurrentPropMeths(multi).Add(type, GetPropMeths(multi)(type))
            Return GetCurrentPropMeths(multi)(type)
        Else
            'not been loaded yet
            Dim itm As New PropMethItem()
            Dim props = type.GetProperties()
            ' Grouping by name keeps only the first member of each name, so overloads and
            ' same-named members appear as a single node.
            itm.Nodes.AddRange(props.Where(Function(x) PropertyFilter(x, multi)).GroupBy(Function(x) x.Name).Select(Function(x) HandleProperty(x)))
            Dim methods = type.GetMethods()
            itm.Nodes.AddRange(methods.Where(Function(x) MethodFilter(x, multi)).GroupBy(Function(x) x.Name).Select(Function(x) HandleMethod(x)))

            GetCurrentPropMeths(multi).Add(type, itm)
            GetPropMeths(multi).Add(type, itm)
            Return itm
        End If
    End Function
    Private methodStartWith As New List(Of String) From {"Save", "Update", "Delete", "Remove", "Add", "Insert", "get_", "Load", "Revert", "Get", "Set", "GetChild", "GetHashCode", "Equals", "GetParentOfType", "ToBaseItem", "CopyTo", "CopyFrom", "FieldExists"}
    Private propertyStartWith As New List(Of String)
    Private Function MethodFilter(x As MethodInfo, multi As Boolean) As Boolean
        If Not multi Then
            ' AndAlso binds tighter than OrElse, so this reads ((not interface and (base item,
            ' enumerable of base item or non-class) and not Void) or String), and the name filter
            ' applies to both branches. Void is excluded explicitly because it is not a class and
            ' would otherwise pass. Names are matched by prefix, so a method such as GetTotal is
            ' also hidden.
            Return (Not x.ReturnType.IsInterface AndAlso
                    (GetType(FENRIZABaseClassItem).IsAssignableFrom(x.ReturnType) OrElse
                    GetType(IEnumerable(Of FENRIZABaseClassItem)).IsAssignableFrom(x.ReturnType) OrElse
                    Not x.ReturnType.IsClass) AndAlso x.ReturnType <> GetType(Void) _
                OrElse x.ReturnType = GetType(String)) AndAlso
                    Not methodStartWith.Any(Function(y) x.Name.StartsWith(y))
        Else
            ' In multi mode only methods that return a base item or a sequence of base items are
            ' offered, so the expression always ends on an object or collection.
            Return (GetType(IEnumerable(Of FENRIZABaseClassItem)).IsAssignableFrom(x.ReturnType) OrElse GetType(FENRIZABaseClassItem).IsAssignableFrom(x.ReturnType)) AndAlso
                Not x.ReturnType.IsInterface AndAlso Not (x.ReturnType = GetType(String)) AndAlso Not (x.ReturnType = GetType(Void)) AndAlso
                Not methodStartWith.Any(Function(y) x.Name.StartsWith(y))
        End If
    End Function

    Private Function PropertyFilter(x As PropertyInfo, multi As Boolean) As Boolean
        If Not multi Then
            ' Beyond the method rules, this also admits cGlobal. propertyStartWith is empty, so no
            ' property is excluded by name.
            Return ((Not x.PropertyType.IsInterface AndAlso
                        (GetType(FENRIZABaseClassItem).IsAssignableFrom(x.PropertyType) OrElse
                        GetType(IEnumerable(Of FENRIZABaseClassItem)).IsAssignableFrom(x.PropertyType) OrElse
                        Not x.PropertyType.IsClass OrElse
                        x.PropertyType = GetType(cGlobal))) OrElse
                   (x.PropertyType = GetType(String))) AndAlso
                        Not propertyStartWith.Any(Function(y) x.Name.StartsWith(y))
        Else
            Return (GetType(IEnumerable(Of FENRIZABaseClassItem)).IsAssignableFrom(x.PropertyType) OrElse GetType(FENRIZABaseClassItem).IsAssignableFrom(x.PropertyType)) AndAlso
                Not x.PropertyType.IsInterface AndAlso x.PropertyType <> GetType(String) AndAlso
                Not propertyStartWith.Any(Function(y) x.Name.StartsWith(y))
        End If
    End Function
    Private Function HandleProperty(x As IGrouping(Of String, PropertyInfo)) As NodeItem
        Dim itm As New NodeItem()
        itm.Property = x.First()
        itm.Name = itm.Property.Name
        ' The GlobalClass property is shown as "_Global" instead of with its type. NodeType is
        ' left at its default, Property.
        itm.NameAndType = If(itm.Property.Name = "GlobalClass", "_Global", itm.Property.Name & " (" & itm.Property.PropertyType.ToString() & ")")
        itm.Type = itm.Property.PropertyType
        Return itm
    End Function

    Private Function HandleMethod(x As IGrouping(Of String, MethodInfo)) As NodeItem
        Dim itm As New NodeItem()
        itm.Method = x.First()
        itm.NodeType = NodeType.Method
        itm.Name = itm.Method.Name
        itm.NameAndType = itm.Method.Name & " (" & itm.Method.ReturnType.ToString() & ")"
        itm.Type = itm.Method.ReturnType
        itm.Parameters = New List(Of ucWordForm.KV)
        ' One KV is created per parameter, in declaration order, with an empty value. The
        ' selection handler relies on this order to pair buttons with parameters.
        itm.Parameters.AddRange(itm.Method.GetParameters().Select(Function(y) New ucWordForm.KV With {.Key = y.Name, .Value = ""}))
        Return itm
    End Function
    Private Function GetPropMeths(multi As Boolean) As Dictionary(Of Type, PropMethItem)
        If multi Then
            Return PropMethsMulti
        Else
            Return PropMeths
        End If
    End Function
    Private Function GetCurrentPropMeths(multi As Boolean) As Dictionary(Of Type, PropMethItem)
        If multi Then
            Return CurrentPropMethsMulti
        Else
            Return CurrentPropMeths
        End If
    End Function

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

        Dim nodes As List(Of NodeItem)
        If Not String.IsNullOrWhiteSpace(TextBox1.Text) Then
            ' The filter is a case-insensitive substring match on NameAndType and applies only to
            ' top-level members. Rebuilding the tree discards any expanded children.
            nodes = GetPropMeths(_multi)(_type).Nodes.Where(Function(x) x.NameAndType.IndexOf(TextBox1.Text, StringComparison.CurrentCultureIgnoreCase) >= 0).ToList()
        Else
            nodes = GetPropMeths(_multi)(_type).Nodes
        End If
        ObjectTreeView.Nodes.Clear()
        ObjectTreeView.Nodes.AddRange(AddNodes(nodes, _multi))

    End Sub
    Private Function AddNodes(nodes As List(Of NodeItem), multi As Boolean) As TreeNode()
        Dim lst As New List(Of TreeNode)()
        lst.AddRange(nodes.Select(Function(x)
                                      Dim index As Integer = If(x.NodeType = NodeType.Method, 1, 0)
                                      Dim n As New TreeNode(x.NameAndType, index, index)
                                      ' Nodes whose type can be walked into get a "Loading..."
                                      ' child so they show an expand arrow. ObjectTreeView_Expand
                                      ' replaces it with the real members.
                                      If (GetType(FENRIZABaseClassItem).IsAssignableFrom(x.[Type])) OrElse (GetType(IEnumerable(Of FENRIZABaseClassItem)).IsAssignableFrom(x.[Type])) OrElse (x.[Type] = GetType(cGlobal)) Then
                                          n.Nodes.Add("Loading...")
                                      End If
                                      ' The tag gets a copy so that argument values typed for one
                                      ' node do not change the cached NodeItem shared with other
                                      ' nodes and forms.
                                      n.Tag = CopyNodeItem(x)
                                      Return n
                                  End Function).ToArray())
        ' Siblings are sorted by display text, which mixes properties and methods.
        Return lst.OrderBy(Function(x) x.Text).ToArray()
    End Function
    Private _lastNode As TreeNode

    Private Function CopyNodeItem(x As NodeItem) As NodeItem
        ' Parameters are copied as new KV objects, so the copy's values can be edited
        ' independently.
        Return New NodeItem With {.NodeType = x.NodeType, .Method = x.Method, .[Property] = x.[Property], .Type = x.Type,
            .Name = x.Name, .NameAndType = x.NameAndType, .Parent = x.Parent,
            .Parameters = x.Parameters.Select(Function(p) New ucWordForm.KV With {.Key = p.Key, .Value = p.Value}).ToList()}
    End Function

    Private Sub ObjectTreeView_SelectionChanged(ByVal sender As System.Object, ByVal e As TreeViewEventArgs) Handles ObjectTreeView.AfterSelect
        ' When e is Nothing, the last selected node is kept and only the input area is refreshed.
        If e IsNot Nothing Then
            _lastNode = e.Node
        End If

        If _lastNode IsNot Nothing Then
            InputLabel.Text = If(_lastNode.ImageIndex = 0, "Property", "Method")
            InputText_TextChanged()
            ' The controls are copied to a list first because disposing a control removes it from
            ' the collection being iterated.
            For Each c As Control In FlowLayoutPanel1.Controls.Cast(Of Control)().ToList()
                c.Dispose()
            Next
            FlowLayoutPanel1.Controls.Clear()
            If _lastNode.ImageIndex = 1 Then
                Dim nodeItem = DirectCast(_lastNode.Tag, NodeItem)
                Dim label = New Label()
                label.Dock = DockStyle.Fill
                label.Text = nodeItem.Name
                ' i pairs each reflected parameter with the KV at the same position in
                ' nodeItem.Parameters, since both come from GetParameters in the same order.
                Dim i As Integer = 0
                For Each parm In nodeItem.Method.GetParameters()
                    Dim btn = New Button()
                    btn.Width = 150
                    btn.Height = 40
                    btn.Text = parm.Name & " (" & parm.ParameterType.Name & ")"
                    btn.Text &= Environment.NewLine & nodeItem.Parameters(i).Value
                    ' The button holds the node's own KV, so editing it changes the value that
                    ' GetTextFromNode later writes inside the parentheses.
                    btn.Tag = nodeItem.Parameters(i)
                    i += 1
                    AddHandler btn.Click, AddressOf MethodButton_Click
                    FlowLayoutPanel1.Controls.Add(btn)
                Next
            End If
        End If
    End Sub

    Private Sub MethodButton_Click(sender As System.Object, e As System.EventArgs)
        Dim kv As ucWordForm.KV = DirectCast(DirectCast(sender, System.Windows.Forms.Control).Tag, ucWordForm.KV)
        ' InputBox returns an empty string when cancelled, so cancelling clears the value.
        kv.Value = InputBox(kv.Key, kv.Key, kv.Value)
        InputText_TextChanged()
    End Sub
    Private Sub InputText_TextChanged(sender As System.Object, e As System.EventArgs) Handles InputText.TextChanged
        ' Every change to InputText, including each partial append during a rebuild, is copied to
        ' the parent editor.
        _parent.GeneratedTextBox.Text = InputText.Text
    End Sub

    Private Sub InputText_TextChanged()
        ' Example: _multi true, field "Client", prompt box "Name", empty _prompt, and a selected
        ' node path Cases > GetName with value "x" gives "{<R><Client>[Name]Case.GetName(x)}".
        InputText.Text = "{"
        If _multi OrElse _promptMulti Then
            InputText.Text &= "<R>"
        End If
        If FieldComboBox.SelectedItem IsNot Nothing Then
            InputText.Text &= "<" & DirectCast(FieldComboBox.SelectedItem, DocumentTemplateField).FieldName & ">"
        End If
        If Not String.IsNullOrWhiteSpace(PromptTextBox.Text) Then
            InputText.Text &= "[" & PromptTextBox.Text & "]"
        End If
        If Not String.IsNullOrWhiteSpace(_prompt) Then
            InputText.Text &= _prompt & "."
        End If
        ' With a node selected its path is used, and the field name is only a fallback for an
        ' empty path. With no node selected, the field name alone forms the body.
        If _lastNode IsNot Nothing Then
            Dim text As String = GetObjectText(_lastNode)
            If String.IsNullOrWhiteSpace(text) AndAlso Not String.IsNullOrWhiteSpace(DirectCast(FieldComboBox.SelectedItem, DocumentTemplateField).FieldName) Then
                InputText.Text &= DirectCast(FieldComboBox.SelectedItem, DocumentTemplateField).FieldName
            Else
                InputText.Text &= text
            End If
        ElseIf FieldComboBox.SelectedItem IsNot Nothing Then
            InputText.Text &= DirectCast(FieldComboBox.SelectedItem, DocumentTemplateField).FieldName
        End If
        InputText.Text &= "}"
    End Sub

    Private Sub PromptTextBox_TextChanged(sender As System.Object, e As System.EventArgs) Handles PromptTextBox.TextChanged
        InputText_TextChanged()
    End Sub
    Private Sub FieldComboBox_SelectionChanged(sender As System.Object, e As System.EventArgs) Handles FieldComboBox.SelectedValueChanged
        InputText_TextChanged()
    End Sub

    Private Function GetObjectText(node As TreeNode) As String
        Dim result As New List(Of String)
        ' Walks from the selected node up to the root, adding each name, then reverses the list.
        ' For example, ["GetName(x)", "Client", "Cases"] becomes "Cases.Client.GetName(x)".
        While node.Parent IsNot Nothing
            GetTextFromNode(result, node, False)
            node = node.Parent
        End While
        GetTextFromNode(result, node, True)
        result.Reverse()
        Return String.Join(".", result)
    End Function

    Private Sub GetTextFromNode(result As List(Of String), n As TreeNode, first As Boolean)
        Dim itm As NodeItem = DirectCast(n.Tag, NodeItem)
        Dim text As String = itm.Name
        If first AndAlso _multi AndAlso itm.NodeType = NodeType.[Property] AndAlso
            String.IsNullOrWhiteSpace(_prompt) Then
            ' Only the root property is singularised, and only in multi mode without a prompt. For
            ' example, "Parties" drops three letters and adds "y" to give "Party", and "Cases"
            ' drops the "s" to give "Case".
            If text.EndsWith("ies") Then
                text = String.Join("", text.Take(text.Length - 3)) & "y"
            ElseIf text.EndsWith("s") Then
                text = String.Join("", text.Take(text.Length - 1))
            End If
        End If
        If itm.NodeType = NodeType.Method Then
            ' Argument values are joined with commas, even when empty. Two parameters with values
            ' "1" and "" give "M(1,)".
            text &= "(" & String.Join(",", itm.Parameters.Select(Function(x) x.Value)) & ")"
        End If

        result.Add(text)
    End Sub

    Private Sub ObjectTreeView_Expand(sender As System.Object, e As System.Windows.Forms.TreeViewEventArgs) Handles ObjectTreeView.AfterExpand
        ' A node with one child or none is treated as holding only the placeholder and is
        ' reloaded.
        If e.Node.Nodes.Count <= 1 Then
            Dim type As Type = DirectCast(e.Node.Tag, NodeItem).Type
            ' For collections, the element type is taken from the generic argument of the
            ' IEnumerable(Of T) interface the type implements.
            Dim enumType As Type = type.GetInterfaces().FirstOrDefault(Function(i) i.IsGenericType AndAlso i.GetGenericTypeDefinition() = GetType(IEnumerable(Of )))
            ' For a collection, the element type comes from the first generic IEnumerable(Of T)
            ' interface found. A non-generic enumerable keeps its own type.
            If GetType(IEnumerable).IsAssignableFrom(type) AndAlso enumType IsNot Nothing Then
                type = enumType.GetGenericArguments().First()
            End If
            ' Children are always loaded with the single-item filter, whatever the form's mode.
            Dim nodes = GetPropertiesAndMethods(type, False)
            Dim childnodes = AddNodes(nodes.Nodes, False)
            e.Node.Nodes.Clear()
            e.Node.Nodes.AddRange(childnodes)
        End If
    End Sub

    Private Sub OkButton_Click(sender As System.Object, e As System.EventArgs) Handles OkButton.Click
        ' Setting DialogResult lets a caller using ShowDialog detect acceptance.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Holds the filtered member nodes for one type. Because instances live in the shared caches,
    ''' tree nodes store copies of them.
    ''' </summary>
    Public Class PropMethItem
        Public Property Nodes As New List(Of NodeItem)
    End Class

    ''' <summary>
    ''' Describes one property or method node. Method and Parameters are set only for methods, and
    ''' Property is set only for properties.
    ''' </summary>
    Public Class NodeItem
        Public Property NodeType As NodeType
        Public Property Method As MethodInfo
        Public Property [Property] As PropertyInfo
        Public Property Parameters As New List(Of ucWordForm.KV)
        Public Property Type As Type
        Public Property Name As String
        Public Property NameAndType As String
        Public Property Parent As NodeItem
    End Class

    Public Enum NodeType
        [Property] = 0
        Method = 1
    End Enum
End Class
