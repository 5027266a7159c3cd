' Presents the questions of one template (cTemplate) as rows of a two-column flex grid, with each
' question's text in column 0 and the bound field's value in column 1. Callers fill SourceObjects
' and set TemplateKey or TemplateID, then call RebuildQA. RebuildQA creates a QAGridItemInfo for
' every template object and stores it in the row's UserData. It binds that item to the source
' object GetObjectFromName picks by table or type name, and it chooses the row's styles and
' editors. RefreshRow reads each value, translating it through a display collection when the
' template names one. AfterEdit, Delete/Backspace handling, SetDefaults and LaunchLookup write
' back through the same item info, PropertyChanged events from the source objects refresh the
' matching row, and Save saves the source objects.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid
Imports System.Drawing
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls.PTGQAGrid
Imports FENRIZA.SharedRemoting
Imports FENRIZA.DradaNo
Imports FENRIZALib


''' <summary>
''' At runtime, with no designer Site, the grid rebuilds itself when it gets a parent or when its
''' ReadOnly value changes. In a designer only the placeholder row is shown. Every data row's
''' UserData holds the QAGridItemInfo that the event handlers read back.
''' </summary>
<Description("Custom Flex Grid (QA Style) for a single item collection, template based, etc. "), System.Drawing.ToolboxBitmap(GetType(PTGQAGrid), "QAGrid.bmp")> Public Class PTGQAGrid

    ''' <summary>
    ''' Binds one template object to one field of one class object. The field is reached by name
    ''' through a cached PropertyDescriptor. When the template names a display collection, the raw
    ''' value is translated to and from the text a user sees. The caches are filled on first use and
    ''' partly reset when ClassObject or FieldName change.
    ''' </summary>
    Public Class QAGridItemInfo
        Implements IDisposable

        Private _BaseObject As Object = Nothing
        Private _BaseFieldName As String = String.Empty
        ''' <summary>
        ''' Cached descriptor for _BaseFieldName on _BaseObject. Both the ClassObject and FieldName
        ''' setters clear it, so it is found again on next use.
        ''' </summary>
        Private _BaseProperty As PropertyDescriptor = Nothing
        ''' <summary>
        ''' Cached descriptor of a property named ModifiedProperty on the class object. It is
        ''' cleared only when ClassObject changes, because it does not depend on the field.
        ''' </summary>
        Private _ModifiedProperty As PropertyDescriptor = Nothing
        Private _TemplateObject As cTemplateObject = Nothing
        ''' <summary>
        ''' Set by the Value getter: True when the field could not be found on the class object.
        ''' RefreshRow then shows the row in red and locks it.
        ''' </summary>
        Private _HasError As Boolean = False
        ''' <summary>
        ''' Deserialized lazily by Filter and never reset, so changes the lookup methods make to its
        ''' Value stay on the same instance for later calls.
        ''' </summary>
        Private _TheFilter As FENRIZAFilterValue = Nothing

        Public ReadOnly Property Filter As FENRIZAFilterValue
            Get
                ' A filter exists only for rows that support a display field and whose template
                ' carries a DisplayFilter string; otherwise Filter stays Nothing and lookups run
                ' unfiltered.
                If _TheFilter Is Nothing AndAlso SupportsDisplayField AndAlso TemplateObject IsNot Nothing AndAlso TemplateObject.DisplayFilter <> "" Then
                    _TheFilter = DeserializeObject(TemplateObject.DisplayFilter, GetType(FENRIZAFilterValue))
                End If

                Return _TheFilter
            End Get
        End Property

        Private ReadOnly Property BaseProperty As PropertyDescriptor
            Get

                If _BaseProperty Is Nothing AndAlso _BaseObject IsNot Nothing AndAlso _BaseFieldName <> "" Then
                    ' Passing True skips custom type descriptors, so only the object's own
                    ' declared properties are searched; Find then matches the field name ignoring
                    ' case.
                    Dim props As PropertyDescriptorCollection = TypeDescriptor.GetProperties(_BaseObject, True)
                    _BaseProperty = props.Find(_BaseFieldName, True)
                End If

                Return _BaseProperty
            End Get
        End Property

        Private ReadOnly Property ModifiedProperty As PropertyDescriptor
            Get

                If _ModifiedProperty Is Nothing AndAlso _BaseObject IsNot Nothing Then
                    Dim props As PropertyDescriptorCollection = TypeDescriptor.GetProperties(_BaseObject, True)
                    ' An object that exposes a property with this exact name gets the changed
                    ' field's name written to it by the Value setter, before the field itself is
                    ' set.
                    _ModifiedProperty = props.Find("ModifiedProperty", True)
                End If

                Return _ModifiedProperty
            End Get
        End Property

        ''' <summary>
        ''' Copied from the grid's CourtTypeCode in RebuildQA and ReFreshQA. It is appended to
        ''' court-type lookup group names so that a court-specific group is tried first.
        ''' </summary>
        Public Property CourtTypeCode As String = String.Empty

        Public ReadOnly Property FieldDefault As cFieldDefault
            Get
                If TemplateObject IsNot Nothing Then
                    ' Nothing when there is no template object; otherwise whatever the global
                    ' field-default lookup returns for the template's table and field names.
                    Return Globals.FieldDefaults_GetByTableNameFieldName(TemplateObject.FieldTableName, TemplateObject.FieldName)
                End If

                Return Nothing
            End Get
        End Property

        Public Sub New(ByVal psFieldName As String, ByVal pTemplateObject As cTemplateObject, ByVal pClassObject As Object)
            ' Only stores the references; property descriptors, filter and display collection are
            ' resolved later, on first use.
            _TemplateObject = pTemplateObject
            _BaseFieldName = psFieldName
            _BaseObject = pClassObject
        End Sub

        Public ReadOnly Property MaxLength As Integer
            Get
                ' The result is -1 when the class object is not a FENRIZABaseClassItem or has no
                ' attributes for the field. SetupEditor applies a limit only when it is above 1.
                Dim lRet As Integer = -1
                If TypeOf ClassObject Is FENRIZABaseClassItem Then
                    If CType(ClassObject, FENRIZABaseClassItem).FieldAttributes(Me.FieldName) IsNot Nothing Then
                        lRet = CType(ClassObject, FENRIZABaseClassItem).FieldAttributes(Me.FieldName).MaxLength
                    End If
                End If
                Return lRet
            End Get
        End Property

        Public Property TemplateObject As cTemplateObject
            Get
                Return _TemplateObject
            End Get
            Set(ByVal value As cTemplateObject)
                _TemplateObject = value
            End Set
        End Property

        Public Property ClassObject As Object
            Get
                Return _BaseObject
            End Get
            Set(ByVal Value As Object)
                ' A different instance, or Nothing over Nothing, clears the descriptor and
                ' display-collection caches, because they were tied to the old object. Assigning
                ' the same instance keeps them, and the filter is never reset here.
                If _BaseObject Is Nothing OrElse _BaseObject IsNot Value Then
                    _BaseObject = Value
                    _BaseProperty = Nothing
                    _ModifiedProperty = Nothing
                    _displayClassObject = Nothing
                End If
            End Set
        End Property

        Public Property FieldName As String
            Get
                Return _BaseFieldName
            End Get
            Set(ByVal Value As String)
                ' Changing the name drops only the base descriptor. The ModifiedProperty
                ' descriptor belongs to the object, not the field, so it is kept.
                If Value <> _BaseFieldName Then
                    _BaseFieldName = Value
                    _BaseProperty = Nothing
                End If
            End Set
        End Property

        Public ReadOnly Property HasError As Boolean
            Get
                Return _HasError
            End Get
        End Property

        Public ReadOnly Property ValueType As Type
            Get
                ' Nothing when the field cannot be found, so tests such as ValueType Is
                ' GetType(Date) are simply False for such rows.
                Dim oProp As PropertyDescriptor = BaseProperty
                If oProp IsNot Nothing Then
                    Return oProp.PropertyType
                Else
                    Return Nothing
                End If
            End Get
        End Property

        Public ReadOnly Property DisplayType As Type
            Get
                ' Rows with a display collection always edit and show text. RebuildQA therefore
                ' gives them String as row data type, even when the underlying field is numeric.
                If SupportsDisplayField Then
                    Return GetType(String)
                Else
                    Return ValueType
                End If
            End Get
        End Property

        Public Function GetDescription() As String
            ' Returns the description of the item matching the current raw value. It returns an
            ' empty string when the row has no display collection or no item matches. RefreshRow
            ' appends the result after the value.
            Dim sRet As String = ""

            If SupportsDisplayField Then
                'LIST VALUE
                Dim oClass As IPTGBaseClassCollection = GetFENRIZADisplayClassObject()
                If oClass IsNot Nothing Then
                    If Filter IsNot Nothing Then
                        If Filter.Field IsNot Nothing AndAlso Filter.Field.Trim.Length > 0 AndAlso Filter.Value IsNot Nothing AndAlso Filter.Value.Trim.Length > 0 Then
                            ' For a court-type lookup group, the suffixed group is used only if
                            ' the display collection holds an item in it. For example, filter
                            ' value Plea with court code CR becomes PleaCR only when such an item
                            ' exists. This check searches the collection, while the other lookup
                            ' methods count rows in tblLookup.
                            If String.Compare(Filter.Field, "LookupGroup", True) = 0 AndAlso StaticInfo.delIsCourtTypeLookupGroup(Filter.Value) Then
                                If oClass.GetItemByFieldValue(Filter.Field, Filter.Value & CourtTypeCode) IsNot Nothing Then
                                    Filter.Value = Filter.Value & CourtTypeCode
                                End If
                            End If
                        End If
                    End If

                    ' The raw field value is matched against DisplayValueField, within the filter
                    ' when one is set.
                    Dim oItem As FENRIZABaseClassItem = oClass.GetItemByFieldValue(TemplateObject.DisplayValueField, Value, Filter)

                    If oItem IsNot Nothing Then
                        sRet = GetString(oItem.FieldByName(TemplateObject.DisplayDescriptionField), "")
                    End If
                End If
            End If

            Return sRet
        End Function

        Public Property DisplayValue As Object
            Get
                If SupportsDisplayField Then
                    ' The getter turns the raw value into its display text. The setter maps
                    ' display text back and, unlike TrySetValue, writes Nothing to the field when
                    ' no item matches.
                    Return GetTranslatedValue(Value)
                Else
                    Return Value
                End If
            End Get
            Set(ByVal value As Object)
                If SupportsDisplayField Then
                    Me.Value = GetValueFromDisplayValue(value)
                Else
                    Me.Value = value
                End If
            End Set
        End Property

        ''' <summary>
        ''' Returns False only for display-field rows whose text matches no item, leaving the field
        ''' unchanged; AfterEdit then clears or restores the cell. Plain fields are always written
        ''' and return True.
        ''' </summary>
        Public Function TrySetValue(ByVal value As Object) As Boolean
            Dim bRet As Boolean = True

            If SupportsDisplayField Then
                Dim vNewValue As Object = GetValueFromDisplayValue(value)
                If vNewValue Is Nothing Then
                    bRet = False
                Else
                    Me.Value = vNewValue
                End If
            Else
                Me.Value = value
            End If

            Return bRet
        End Function

        Public Function GetTranslatedValue(ByVal tValue As Object) As Object
            ' Returns Nothing when there is no display collection, and an empty string when no
            ' item has tValue in DisplayValueField. Otherwise it returns that item's
            ' DisplayFieldName value. A lookup error is returned as bracketed text instead of
            ' being thrown, so the row displays it.
            Dim oRet As Object
            Dim oClass As IPTGBaseClassCollection = GetFENRIZADisplayClassObject()
            If oClass IsNot Nothing Then
                Try
                    Dim oItem As FENRIZABaseClassItem = Nothing
                    ' An incomplete filter, with a missing or blank Field or Value, is passed
                    ' through unchanged.
                    If Filter Is Nothing OrElse Filter.Field Is Nothing OrElse Filter.Field.Trim.Length = 0 OrElse Filter.Value Is Nothing OrElse Filter.Value.Trim.Length = 0 Then
                        oItem = oClass.GetItemByFieldValue(TemplateObject.DisplayValueField, tValue, Filter)
                    Else
                        If String.Compare(Filter.Field, "LookupGroup", True) = 0 AndAlso StaticInfo.delIsCourtTypeLookupGroup(Filter.Value) Then
                            ' Counts tblLookup rows in the court-specific group; quotes in the
                            ' group name are doubled before it goes into the SQL text. Only a
                            ' positive count switches the filter to that group.
                            If CIntFromObj(Globals.Database.ExecuteScalar("SELECT COUNT(*) FROM tblLookup WITH(NOLOCK) WHERE LookupGroup='" & (Filter.Value & CourtTypeCode).Replace("'", "''") & "'")) > 0 Then
                                'Lookup group specific to Court Type
                                Filter.Value = Filter.Value & CourtTypeCode
                            End If
                        End If
                        oItem = oClass.GetItemByFieldValue(TemplateObject.DisplayValueField, tValue, Filter)
                    End If

                    If oItem Is Nothing Then
                        oRet = ""
                    Else
                        ' The column read here is DisplayFieldName, the text the user sees, not
                        ' the description used by GetDescription.
                        oRet = oItem.FieldByName(TemplateObject.DisplayFieldName)
                    End If
                Catch ex As Exception
                    oRet = "{Bad Display Value Field " & TemplateObject.DisplayValueField & " " & ex.Message & "}"
                End Try
            Else
                oRet = Nothing
            End If

            Return oRet
        End Function

        Public Function GetValueFromDisplayValue(ByVal tdisplayValue As Object) As Object
            ' The inverse of GetTranslatedValue: it finds the item whose DisplayFieldName equals
            ' the shown text and returns its DisplayValueField. It returns Nothing when there is
            ' no collection or no match, and TrySetValue relies on that Nothing to reject unknown
            ' text.
            Dim oClass As IPTGBaseClassCollection = GetFENRIZADisplayClassObject()
            If oClass IsNot Nothing Then
                If Filter IsNot Nothing Then
                    If Filter.Field IsNot Nothing AndAlso Filter.Field.Trim.Length > 0 AndAlso Filter.Value IsNot Nothing AndAlso Filter.Value.Trim.Length > 0 Then
                        If String.Compare(Filter.Field, "LookupGroup", True) = 0 AndAlso StaticInfo.delIsCourtTypeLookupGroup(Filter.Value) Then
                            If CIntFromObj(Globals.Database.ExecuteScalar("SELECT COUNT(*) FROM tblLookup WITH(NOLOCK) WHERE LookupGroup='" & (Filter.Value & CourtTypeCode).Replace("'", "''") & "'")) > 0 Then
                                'Lookup group specific to Court Type
                                Filter.Value = Filter.Value & CourtTypeCode
                            End If
                        End If
                    End If
                End If
                Dim oItem As FENRIZABaseClassItem = oClass.GetItemByFieldValue(TemplateObject.DisplayFieldName, tdisplayValue, Filter)
                If oItem IsNot Nothing Then
                    Return oItem.FieldByName(TemplateObject.DisplayValueField)
                End If
            End If
            Return Nothing
        End Function

        Public Function GetAutocompleteData() As AutoCompleteStringCollection
            ' Builds the list used as the editor text box's AutoCompleteCustomSource: the
            ' DisplayFieldName of every collection item, sorted by that field, or only of items
            ' passing a complete filter. EditorTextBox_KeyPress refuses typing that is not a
            ' prefix of one of these entries, so this list also limits what can be entered.
            Dim sRet As New AutoCompleteStringCollection

            Dim oClass As IPTGBaseClassCollection = GetFENRIZADisplayClassObject()
            If oClass IsNot Nothing Then
                Dim oList As List(Of Object) = oClass.InnerList
                ' ToList produces a new list, so clearing colObjects further down does not touch
                ' the collection's InnerList.
                Dim colObjects As List(Of FENRIZABaseClassItem) = oList.Select(Function(x) TryCast(x, FENRIZABaseClassItem)).ToList
                If Filter Is Nothing OrElse Filter.Field Is Nothing OrElse Filter.Field.Trim.Length = 0 OrElse Filter.Value Is Nothing OrElse Filter.Value.Trim.Length = 0 Then
                    sRet.AddRange((From x In colObjects Order By x.FieldByName(TemplateObject.DisplayFieldName) Select CStrFromObj(x.FieldByName(TemplateObject.DisplayFieldName))).ToArray)
                Else
                    If String.Compare(Filter.Field, "LookupGroup", True) = 0 AndAlso StaticInfo.delIsCourtTypeLookupGroup(Filter.Value) Then
                        Dim lCount As Integer = CIntFromObj(Globals.Database.ExecuteScalar("SELECT COUNT(*) FROM tblLookup WITH(NOLOCK) WHERE LookupGroup='" & (Filter.Value & CourtTypeCode).Replace("'", "''") & "'"))
                        If lCount > 0 Then
                            'Lookup group specific to Court Type
                            Filter.Value = Filter.Value & CourtTypeCode
                        End If
                    End If
                    ' DoCompare tests each item's value in the filter field; the entries returned
                    ' are display names, not raw values.
                    sRet.AddRange((From x In colObjects Where Filter.DoCompare(x.FieldByName(Filter.Field), Nothing) Order By x.FieldByName(TemplateObject.DisplayFieldName) Select CStrFromObj(x.FieldByName(TemplateObject.DisplayFieldName))).ToArray)
                End If

                colObjects.Clear()
                colObjects = Nothing
            End If

            oClass = Nothing

            Return sRet
        End Function

        Public ReadOnly Property SupportsLookup As Boolean
            Get
                ' A template flagged for the lookup button always supports lookup. Otherwise the
                ' field default for this field and the class object's table decides, and any other
                ' object gives False. The answer drives the search icon and the click area checked
                ' in MouseDown.
                If Me.TemplateObject IsNot Nothing AndAlso Me.TemplateObject.IsLookupButtonLookup Then
                    Return True
                End If

                Dim bRet As Boolean = False
                If Me.ClassObject IsNot Nothing AndAlso TypeOf Me.ClassObject Is FENRIZABaseClassItem Then
                    Dim oClass As FENRIZABaseClassItem = CType(Me.ClassObject, FENRIZABaseClassItem)
                    Dim oFieldDefault As cFieldDefault = CType(oClass.GetGlobalClass, cGlobal).FieldDefaults_GetByFieldNameFieldTableName(Me.FieldName, oClass.GetTableName)
                    If oFieldDefault IsNot Nothing Then
                        bRet = oFieldDefault.SupportsLookup
                    End If
                End If

                Return bRet
            End Get
        End Property

        Public ReadOnly Property IsLookupButtonLookup As Boolean
            Get
                Return Me.TemplateObject IsNot Nothing AndAlso Me.TemplateObject.IsLookupButtonLookup
            End Get
        End Property

        Public ReadOnly Property LookupButtonType As String
            Get
                If Me.TemplateObject IsNot Nothing Then
                    ' String.Compare without an ignore-case argument is case-sensitive, so
                    ' LookupClass must match one of the four names exactly; anything else yields
                    ' an empty string.
                    If String.Compare(Me.TemplateObject.LookupClass, "SentenceProvision") = 0 Then
                        Return "SentenceProvision"
                    ElseIf String.Compare(Me.TemplateObject.LookupClass, "SpecialSentenceProvision") = 0 Then
                        Return "SpecialSentenceProvision"
                    ElseIf String.Compare(Me.TemplateObject.LookupClass, "ProbationCondition") = 0 Then
                        Return "ProbationCondition"
                    ElseIf String.Compare(Me.TemplateObject.LookupClass, "SentenceStatus") = 0 Then
                        Return "SentenceStatus"
                    Else
                        Return String.Empty
                    End If
                End If

                Return String.Empty
            End Get
        End Property

        Public ReadOnly Property LookupButtonMultipleType As LookupPanel_Button.enumMultipleType
            Get
                If Me.TemplateObject IsNot Nothing Then
                    ' Maps the four button types to their enum members; an empty or unknown type,
                    ' or no template object, gives None.
                    Select Case Me.LookupButtonType
                        Case "SentenceProvision"
                            Return LookupPanel_Button.enumMultipleType.SentenceProvisions
                        Case "SpecialSentenceProvision"
                            Return LookupPanel_Button.enumMultipleType.SpecialSentenceProvisions
                        Case "ProbationCondition"
                            Return LookupPanel_Button.enumMultipleType.ProbationConditions
                        Case "SentenceStatus"
                            Return LookupPanel_Button.enumMultipleType.SentenceStatus
                    End Select
                    Return LookupPanel_Button.enumMultipleType.None
                End If

                Return LookupPanel_Button.enumMultipleType.None
            End Get
        End Property

        ''' <summary>
        ''' Cache of the resolved display collection. The ClassObject setter clears it, and Dispose
        ''' may dispose it.
        ''' </summary>
        Private _displayClassObject As IPTGBaseClassCollection = Nothing

        ''' <summary>
        ''' Resolves TemplateObject.DisplayClass to a collection. A name starting with g., in any
        ''' case, names a property of Globals; otherwise the dotted path starts at ClassObject. If
        ''' the first segment is already a collection it is used and the rest ignored; otherwise
        ''' later segments are read in turn and a collection counts only at the last one. A missing
        ''' segment returns Nothing. Only a found collection is cached, so failed lookups are
        ''' retried on each call, and TemplateObject must be set.
        ''' </summary>
        Public Function GetFENRIZADisplayClassObject() As IPTGBaseClassCollection
            Dim oQAItem As QAGridItemInfo = Me

            If oQAItem Is Nothing Then
                Return Nothing
            End If

            If _displayClassObject Is Nothing Then
                If oQAItem.TemplateObject.DisplayClass <> "" Then
                    ' Strings.Right keeps all but the first two characters, so g.Lookups resolves
                    ' the Globals property Lookups.
                    If oQAItem.TemplateObject.DisplayClass.ToLower.StartsWith("g.") Then
                        'Global
                        _displayClassObject = FieldByName(Globals, Strings.Right(oQAItem.TemplateObject.DisplayClass, oQAItem.TemplateObject.DisplayClass.Length - 2))
                    Else
                        Dim sArray() As String = oQAItem.TemplateObject.DisplayClass.Split(New Char() {"."c})
                        Dim oObject As Object = FieldByName(oQAItem.ClassObject, sArray(0))
                        If oObject IsNot Nothing Then
                            If GetType(IPTGBaseClassCollection).IsAssignableFrom(oObject.GetType) Then
                                _displayClassObject = CType(oObject, IPTGBaseClassCollection)
                            Else
                                'Set this variable so we are not dealing with ByRef issues while drilling the array
                                Dim oNewObject As Object = oObject
                                'So here we try to drill down on the object until we either reach the end or we return a null object
                                For i = 1 To sArray.Length - 1
                                    ' For DisplayClass Case.Charges, Case is read from
                                    ' ClassObject, then Charges from that result, and Charges is
                                    ' kept only if it is a collection.
                                    oNewObject = FieldByName(oNewObject, sArray(i))

                                    If oNewObject Is Nothing Then
                                        'We cant find the object, return Nothing!
                                        Return Nothing
                                    End If
                                    'Object is found.  If it is the display collection (last item) than return it and we are done
                                    If GetType(IPTGBaseClassCollection).IsAssignableFrom(oNewObject.GetType) Then
                                        ' An intermediate collection is stepped through, not
                                        ' returned. A path ending in a non-collection therefore
                                        ' leaves the cache empty, and the method returns Nothing.
                                        If i = sArray.Length - 1 Then
                                            _displayClassObject = CType(oNewObject, IPTGBaseClassCollection)
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    End If
                End If
            End If

            Return _displayClassObject
        End Function

        Public ReadOnly Property SupportsDisplayField As Boolean
            Get
                If TemplateObject Is Nothing Then
                    Return False
                End If

                ' All three template names must be non-empty; one blank name makes the row a plain
                ' field bound directly to its value.
                Return (TemplateObject.DisplayClass <> "" AndAlso TemplateObject.DisplayFieldName <> "" AndAlso TemplateObject.DisplayValueField <> "")
            End Get
        End Property

        Public Property Value As Object
            Get
                ' Lookup-button rows show the plural of their button type instead of a field
                ' value. SentenceProvision becomes SentenceProvisions, while SentenceStatus
                ' already ends in s and is returned unchanged.
                If Me.IsLookupButtonLookup Then
                    Return Me.LookupButtonType & If(Me.LookupButtonType.EndsWith("s"), "", "s")
                End If

                Dim oRet As Object

                If _BaseObject Is Nothing Then
                    oRet = String.Empty
                Else
                    Dim oProp As PropertyDescriptor = BaseProperty
                    ' A field missing from the object yields readable error text and sets
                    ' HasError, which RefreshRow uses to color the row red and stop editing. A
                    ' found field clears the flag.
                    If oProp Is Nothing Then
                        _HasError = True
                        oRet = "{Field " & _BaseFieldName & " not found in the " & _BaseObject.GetType.Name & " object}"
                    Else
                        _HasError = False
                        oRet = oProp.GetValue(_BaseObject)
                    End If
                End If

                Return oRet
            End Get
            Set(ByVal value As Object)
                ' Lookup-button rows have no bound field, so writes are dropped.
                If Me.IsLookupButtonLookup Then
                    Exit Property
                End If

                If _BaseObject IsNot Nothing Then
                    Dim oProp As PropertyDescriptor = BaseProperty
                    If oProp IsNot Nothing Then
                        ' PropertyType.ToString gives the full type name, so only the three plain
                        ' integer types take the CIntFromObj conversion. Other types, nullable
                        ' integers included, receive the value as given. Both branches first
                        ' record the field name in ModifiedProperty when the object has one.
                        Select Case oProp.PropertyType.ToString
                            Case "System.Int16", "System.Int32", "System.Int64"
                                'Integer data...if value = "", convert to 0
                                If ModifiedProperty IsNot Nothing Then
                                    ModifiedProperty.SetValue(_BaseObject, oProp.Name)
                                End If
                                BaseProperty.SetValue(_BaseObject, CIntFromObj(value))

                            Case Else
                                If ModifiedProperty IsNot Nothing Then
                                    ModifiedProperty.SetValue(_BaseObject, oProp.Name)
                                End If

                                BaseProperty.SetValue(_BaseObject, value)
                        End Select
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' Parse our field question and replace any variables.  Returns text if no class object is associated with the grid.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Parse() As String
            If ClassObject Is Nothing Then
                ' Without a class object the question text is returned unparsed; TemplateObject
                ' must be set in either case.
                Return TemplateObject.FieldQuestion
            Else
                Dim sRet As String = String.Empty
                ' The parser evaluates the question text against the class object, so variables in
                ' the question are filled from that object's data. The Using block disposes the
                ' parser after Run.
                Using MyParser As New FENRIZALib.FENRIZAParser
                    MyParser.OwnerObject = ClassObject
                    MyParser.Text = TemplateObject.FieldQuestion
                    sRet = MyParser.Run().ToString
                End Using

                Return sRet
            End If
        End Function


        Private disposedValue As Boolean = False        ' To detect redundant calls

        ' IDisposable
        Protected Overridable Sub Dispose(ByVal disposing As Boolean)

            ' Only records that disposal happened; the references are released in the public
            ' Dispose.
            If Not Me.disposedValue Then
                If disposing Then
                End If
            End If
            Me.disposedValue = True
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            ' Drops the template, descriptor and filter references so a disposed item no longer
            ' keeps them alive.
            _TemplateObject = Nothing
            _BaseProperty = Nothing
            _TheFilter = Nothing

            If _displayClassObject IsNot Nothing Then
                ' Only a tblLookup collection flagged as a copy of a global collection is disposed
                ' here. Any other display collection, such as one reached through Globals or the
                ' class object, is left to its owner.
                If _displayClassObject.GetTableName = "tblLookup" AndAlso CType(_displayClassObject, cLookups).DisposeMeBecauseIAmACopyOfAcGlobalCollection Then
                    _displayClassObject.Dispose()
                    _displayClassObject = Nothing
                End If
            End If

            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub
    End Class

    ''' <summary>
    ''' Passed to LookupRequested handlers. A handler may change the lookup form, or it may set
    ''' ShowLookup to False and put a value in ValueOverride; LaunchLookup then writes that value
    ''' instead of showing the form.
    ''' </summary>
    Public Class QALookupRequestedEventArgs
        Inherits System.EventArgs

        ''' <summary>
        ''' Kept private so every instance carries a lookup form and a row item.
        ''' </summary>
        Private Sub New()
            'You cant do this....must specifiy lookup form here.
        End Sub

        Public Sub New(ByVal pLookupForm As frmLookup, ByVal pQAINfo As QAGridItemInfo)
            _LookupForm = pLookupForm
            _QAInfo = pQAINfo
        End Sub

        ''' <summary>
        ''' True by default, so the form is shown unless a handler turns it off.
        ''' </summary>
        Private _ShowLookup As Boolean = True
        Private _LookupForm As frmLookup
        Private _QAInfo As QAGridItemInfo = Nothing
        ''' <summary>
        ''' Used only when ShowLookup is False; Nothing there leaves the field unchanged.
        ''' </summary>
        Private _ValueOverride As Object = Nothing

        Public ReadOnly Property QAInfo As QAGridItemInfo
            Get
                Return _QAInfo
            End Get
        End Property

        Public Property ValueOverride As Object
            Get
                Return _ValueOverride
            End Get
            Set(ByVal value As Object)
                _ValueOverride = value
            End Set
        End Property

        Public ReadOnly Property LookupForm As frmLookup
            Get
                Return _LookupForm
            End Get
        End Property

        Public Property ShowLookup As Boolean
            Get
                Return _ShowLookup
            End Get
            Set(ByVal value As Boolean)
                _ShowLookup = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Raised by LaunchLookup after the lookup form has been created and titled, but before any
    ''' permission check or ShowDialog.
    ''' </summary>
    <Description("Event Fired Before A lookup page is shown, but after the Form is initialized (So you can change the form and lookup properties) (Usually from F9)")> _
    Public Event LookupRequested(ByVal sender As Object, ByVal e As PTGQAGrid.QALookupRequestedEventArgs)

    ''' <summary>
    ''' Key the Template getter uses to load the template when none is cached.
    ''' </summary>
    Protected _TemplateKey As String = String.Empty
    Protected _Template As cTemplate = Nothing
    ''' <summary>
    ''' The objects the rows bind to. GetObjectFromName searches them in list order, RebuildQA
    ''' subscribes to their PropertyChanged events, and Save saves them from last to first.
    ''' </summary>
    Protected _SourceObjects As ArrayList = New ArrayList

    ''' <summary>
    ''' Declared WithEvents, so the KeyDown and KeyPress handlers follow whichever text box was
    ''' assigned last. RebuildQA assigns a new one per display-field row, so only the most recently
    ''' assigned box is wired.
    ''' </summary>
    Protected WithEvents EditorTextBox As TextBox

    ''' <summary>
    ''' Also WithEvents: EditorDateBox_KeyDown is attached to the instance currently held, and each
    ''' date row in RebuildQA replaces it.
    ''' </summary>
    Protected WithEvents EditorDateBox As FENRIZADateBox = New FENRIZA.GalsaLix.CourtDateBox


    Public Sub New()
        ' Sets the grid's fixed look and behavior, then leaves a placeholder two-by-two layout
        ' that a designer shows until RebuildQA replaces it.
        MyBase.AllowResizing = AllowResizingEnum.Both

        MyBase.AllowSorting = AllowSortingEnum.None
        MyBase.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None


        MyBase.ExtendLastCol = True
        MyBase.FocusRect = FocusRectEnum.None
        MyBase.KeyActionTab = 1

        MyBase.Rows.Count = 1
        MyBase.Rows.DefaultSize = 17
        MyBase.Rows.MinSize = 21

        MyBase.SelectionMode = SelectionModeEnum.Cell

        MyBase.ShowCellLabels = True
        MyBase.ShowSort = False

        MyBase.HighLight = HighLightEnum.Always

        MyBase.StyleInfo = Global.CourtConstants.Styles.QAGridStyle

        'Default grid styles manually

        MyBase.Rows.Count = 2
        ' One fixed column for the questions and one fixed header row; RebuildQA relies on exactly
        ' two columns and on row 0 being the header.
        MyBase.Cols.Count = 2

        MyBase.Cols.Fixed = 1
        MyBase.Rows.Fixed = 1

        _QuestionColumn = MyBase.Cols(0)
        _AnswerColumn = MyBase.Cols(1)
        _AnswerColumn.Sort = SortFlags.None
        _HeaderRow = MyBase.Rows(0)
        _QuestionColumn.Caption = "Question"
        _AnswerColumn.Caption = "Answer"
        ' Placeholder text; at design time the TemplateKey setter writes the key into cell (1,1).
        MyBase.Rows(1)(0) = "My Template is"
        MyBase.Rows(1)(1) = "(Undefined)"

        Dim NormalAnswerStyle As CellStyle
        ' Styles.Highlight is changed in place, so the left alignment applies to whatever cell is
        ' highlighted. BeforeRowColChange later adjusts the same style for each row.
        NormalAnswerStyle = MyBase.Styles.Highlight
        NormalAnswerStyle.TextAlign = TextAlignEnum.LeftCenter

        ' Based on the Fixed style with red text; RebuildQA assigns it to the question cell of
        ' required rows.
        _RequiredStyle = MyBase.Styles.Add("Required", "Fixed")
        _RequiredStyle.ForeColor = Color.Red
    End Sub

    ''' <summary>
    ''' Passed to each row's item info during a rebuild and to the lookup form factory. A change
    ''' takes effect only after RebuildQA or ReFreshQA.
    ''' </summary>
    Public Property CourtTypeCode As String = String.Empty

    <Category("FENRIZA QA"), Description("Makes Grid Readonly or Not"), DefaultValue(False)> _
    Public Overloads Property [ReadOnly] As Boolean
        Get
            Return _ReadOnly
        End Get
        Set(ByVal value As Boolean)
            ' A change rebuilds the grid only when the control is not sited in a designer.
            ' RebuildQA and ReFreshQA then turn editing off on every data row.
            If _ReadOnly <> value Then
                _ReadOnly = value
                If MyBase.Site Is Nothing Then
                    Call RebuildQA()
                End If
            End If
        End Set
    End Property

    <Category("FENRIZA QA"), Description("Template Key used for display when loading this grid.")> _
    Public Overloads Property TemplateKey As String
        Get
            Return _TemplateKey
        End Get
        Set(ByVal value As String)
            ' Changing the key drops the cached template so the Template getter loads the new one.
            ' The grid is not rebuilt here, so RebuildQA must follow. At design time the key is
            ' shown in the placeholder cell.
            If _TemplateKey <> value Then
                _TemplateKey = value
                _Template = Nothing
                If MyBase.Site IsNot Nothing Then
                    Me.Rows(1)(1) = value
                End If
            End If
        End Set
    End Property

    <Category("FENRIZA QA"), Description("Get/Set Template By TemplateID"), Browsable(False)> _
    Public Property TemplateID As Integer
        Get
            If Template IsNot Nothing Then
                Return Template.ID
            Else
                Return 0
            End If
        End Get
        Set(ByVal value As Integer)
            ' Loading by ID replaces the cached template but leaves TemplateKey as it was. If
            ' Globals is missing or the ID is not found, the Template getter later falls back to
            ' loading by key.
            _Template = Nothing
            If Globals IsNot Nothing Then
                _Template = Globals.Templates.Item(value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' When True, RebuildQA gives read-only rows the shared ReadOnly style with an AliceBlue
    ''' background, which RowColChange also uses to skip such rows. When False, those rows keep
    ''' their field style.
    ''' </summary>
    Public Property InitiallyShowReadOnlyFieldsAsEditable As Boolean = True

    <Category("FENRIZA QA"), Description("List of Source Objects to Apply to this QA Grid")> _
    Public ReadOnly Property SourceObjects As ArrayList
        Get
            Return _SourceObjects
        End Get
    End Property

    <Category("FENRIZA QA"), Description("Handle to the Template Object Associated with this QA Grid"), Browsable(False)> _
    Public ReadOnly Property Template As cTemplate
        Get
            ' Loaded from the global template list on first access after the key is set, and
            ' cached until TemplateKey or TemplateID is set again.
            If _Template Is Nothing AndAlso TemplateKey <> "" Then
                _Template = Globals.Templates.GetByTemplateKey(_TemplateKey)
            End If

            Return _Template
        End Get
    End Property

    Private _showFixedRow As Boolean = True

    Public Property ShowFixedRow As Boolean
        Get
            Return _showFixedRow
        End Get
        Set(ByVal value As Boolean)
            ' Only stored; RebuildQA applies it to the header row at its very end.
            _showFixedRow = value
        End Set
    End Property

    Protected _ReadOnly As Boolean = False

    Protected _QuestionColumn As Column = Nothing
    Protected _AnswerColumn As Column = Nothing
    Protected _HeaderRow As C1.Win.C1FlexGrid.Row = Nothing

    Private _delValidateCitationNumber As ValidateCitationNumber = Nothing
    Private _RequiredStyle As CellStyle = Nothing
    Private _HeaderStyle As CellStyle = Nothing

    ''' <summary>
    ''' Called by LaunchLookup for sentence status rows instead of opening a lookup panel.
    ''' </summary>
    Public _delShowSentenceStatus As ShowSentenceStatusForm = Nothing

    ''' <summary>
    ''' Raised by RefreshRow with the row index, after the row's value and height are updated.
    ''' </summary>
    Public Event AfterRefreshRow(ByVal sender As Object, ByVal index As Integer)

    Private ReadOnly Property HeaderStyle As CellStyle
        Get
            ' Fetches or creates the Header style and reapplies all its settings on every access,
            ' so each read also allocates a new Font.
            _HeaderStyle = Styles("Header")
            If _HeaderStyle Is Nothing Then
                _HeaderStyle = Styles.Add("Header")
            End If

            With _HeaderStyle
                .Font = New Font("Tahoma", 8, FontStyle.Bold)
                .ForeColor = Color.FromArgb(21, 66, 139)
                .ImageAlign = ImageAlignEnum.LeftCenter
                .ImageSpacing = 5
                .BackgroundImage = My.Resources.QA_Header
                .BackgroundImageLayout = ImageAlignEnum.TileStretch

            End With

            Return _HeaderStyle
        End Get
    End Property

#Region " Methods "

    ''' <summary>
    ''' Rebuilds every row from the template. It disposes old item infos and renews event
    ''' subscriptions. The row count becomes the number of template objects plus the header row, and
    ''' each template object, sorted by RowSequence then FieldQuestion, gets an item info, an editor
    ''' and styles. RefreshAllData fills values, SetDefaults fills defaults, and the header row is
    ''' shown or hidden last.
    ''' </summary>
    Public Sub RebuildQA(Optional ByVal newrecord As Boolean = False)
        Me.SuspendLayout()

        MyBase.Cols.Count = 2
        ClearGrid()
        Dim oIPTGDBBaseObject As Object
        For Each oIPTGDBBaseObject In SourceObjects
            If oIPTGDBBaseObject IsNot Nothing Then
                If GetType(INotifyPropertyChanged).IsAssignableFrom(oIPTGDBBaseObject.GetType) Then
                    Dim fenrizaPTGDBBaseObject As INotifyPropertyChanged = oIPTGDBBaseObject
                    ' Removing before adding keeps exactly one subscription per object, however
                    ' often the grid is rebuilt.
                    RemoveHandler fenrizaPTGDBBaseObject.PropertyChanged, AddressOf PropertyChangedEventHandler
                    AddHandler fenrizaPTGDBBaseObject.PropertyChanged, AddressOf PropertyChangedEventHandler
                End If
            End If
        Next

        _QuestionColumn = MyBase.Cols(0)
        _AnswerColumn = MyBase.Cols(1)
        _AnswerColumn.Sort = SortFlags.None
        _HeaderRow = MyBase.Rows(0)
        _QuestionColumn.Caption = "Question"
        _AnswerColumn.Caption = "Answer"
        _HeaderRow(0) = "Question"
        _HeaderRow(1) = "Answer"

        Dim oItem As cTemplateObject = Nothing
        If Template IsNot Nothing Then
            ' A template with five objects gives six rows: row 0 is the header and rows 1 to 5
            ' hold the questions.
            MyBase.Rows.Count = Template.TemplateObjects.Count + 1

            ' Sorting first makes row order follow RowSequence, with FieldQuestion breaking ties.
            Template.TemplateObjects.Sort("RowSequence, FieldQuestion")

            Dim lRow As Integer = 1
            For Each oItem In Template.TemplateObjects
                Dim oRow As C1.Win.C1FlexGrid.Row = Me.Rows(lRow)
                Dim oObject As Object = GetObjectFromName(oItem.FieldTableName)
                ' The item info is bound to the source object whose table or type name matches the
                ' template's FieldTableName. If none matches, ClassObject is Nothing and
                ' RefreshRow shows a message in the answer cell.
                Dim tQACol = New QAGridItemInfo(oItem.FieldName, oItem, oObject)
                tQACol.CourtTypeCode = Me.CourtTypeCode
                oRow.UserData = tQACol

                'Initialize the style textalign for cell out here because it isnt overrided if templateobject is header
                oRow.StyleDisplay.TextAlign = TextAlignEnum.LeftCenter

                ' Template visibility is set first; CheckTemplateObjectRight can still hide the
                ' row when the user lacks access.
                oRow.Visible = oItem.FieldVisible
                oRow.TextAlign = TextAlignEnum.LeftCenter

                oRow.Editor = Nothing
                Dim cs As CellStyle = Nothing
                Dim csQuestion As CellStyle = Nothing

                Dim cr As CellRange = Me.GetCellRange(oRow.Index(), 1)

                Dim oColRange As CellRange = Me.GetCellRange(oRow.Index, 0)

                Dim bUsingHeaderStyleNew As Boolean = False

                bUsingHeaderStyleNew = False

                ' ObjectType is compared in lower case, so Header and header both make a section
                ' heading row.
                Select Case oItem.ObjectType.ToLower
                    Case "header"
                        'Sub Header Object, Merge entire row!
                        oRow.AllowMerging = True
                        ' Heading rows show only parsed question text; GetMergedRange stretches
                        ' column 0 across the answer column, and the answer cell is emptied and
                        ' locked.
                        oRow(0) = tQACol.Parse
                        oRow(1) = String.Empty

                        oRow.AllowEditing = False
                        cs = HeaderStyle

                        ' The range is widened to both columns so the header style assigned
                        ' further down covers the whole row.
                        cr = Me.GetCellRange(oRow.Index, 0, oRow.Index, 1)

                        SetCellStyle(oRow.Index, 1, cs)
                        ' This flag stops the row-edit style copy at the end of the loop from
                        ' replacing the header or read-only style.
                        bUsingHeaderStyleNew = True

                        Call CheckTemplateObjectRight(oItem, oRow, tQACol, cs)

                    Case Else
                        oRow(0) = tQACol.Parse
                        oRow.DataType = tQACol.DisplayType()
                        ' Each field has its own answer style named table_field and a question
                        ' style with a _Q suffix, such as tblCase_Status and tblCase_Status_Q.
                        ' Existing styles are reused, so settings from an earlier rebuild carry
                        ' over unless they are set again.
                        cs = Styles(oItem.FieldTableName & "_" & tQACol.FieldName)
                        If cs Is Nothing Then
                            cs = Styles.Add(oItem.FieldTableName & "_" & tQACol.FieldName)
                        End If
                        cs.TextAlign = TextAlignEnum.LeftCenter
                        csQuestion = Styles(oItem.FieldTableName & "_" & tQACol.FieldName & "_Q")
                        If csQuestion Is Nothing Then
                            csQuestion = Styles.Add(oItem.FieldTableName & "_" & tQACol.FieldName & "_Q")

                        End If
                        csQuestion.TextAlign = TextAlignEnum.LeftCenter

                        If tQACol.ValueType Is GetType(Date) Then
                            ' Date fields without a DataFormat edit through a court date box
                            ' limited to the template's minimum and maximum dates. With a format
                            ' they use a DateTimePicker in that custom format.
                            If oItem.DataFormat.Trim.Length = 0 Then

                                EditorDateBox = New FENRIZA.GalsaLix.CourtDateBox
                                EditorDateBox.MaxDate = tQACol.TemplateObject.RestrictionMaxDate
                                EditorDateBox.MinDate = tQACol.TemplateObject.RestrictionMinDate

                                oRow.Editor = EditorDateBox
                            Else
                                ' The mask and format go on the question style here, while the
                                ' answer cell gets the picker's format through its display style.
                                csQuestion.EditMask = oItem.DataFormat
                                csQuestion.Format = oItem.DataFormat

                                Dim EditorTime As DateTimePicker = New DateTimePicker
                                EditorTime.Format = DateTimePickerFormat.Custom
                                EditorTime.CustomFormat = oItem.DataFormat
                                oRow.Editor = EditorTime

                                cr.StyleDisplay.Format = EditorTime.CustomFormat

                                ' A RowStyle of time, in any case, makes the picker a spinner
                                ' instead of a drop-down calendar.
                                If oItem.RowStyle IsNot Nothing AndAlso String.Compare(oItem.RowStyle, "time", True) = 0 Then EditorTime.ShowUpDown = True
                            End If
                        End If

                        If tQACol.SupportsDisplayField Then
                            ' Display-field rows get a new autocomplete text box filled from the
                            ' display collection, replacing any date editor set above for the same
                            ' row. Assigning the WithEvents field moves the key handlers to this
                            ' box.
                            EditorTextBox = New TextBox
                            EditorTextBox.Name = "txtEdit" & tQACol.FieldName
                            EditorTextBox.BorderStyle = BorderStyle.None
                            EditorTextBox.AutoCompleteCustomSource = tQACol.GetAutocompleteData
                            EditorTextBox.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                            EditorTextBox.AutoCompleteSource = AutoCompleteSource.CustomSource

                            oRow.Editor = EditorTextBox
                        End If

                        If tQACol.SupportsLookup Then
                            ' Lookup rows show a search icon at the right edge of the answer;
                            ' MouseDown treats clicks over that icon's width as a lookup request.
                            cs.BackgroundImage = My.Resources.Window_Search_16
                            cs.BackgroundImageLayout = ImageAlignEnum.RightCenter
                        End If

                        If tQACol.ValueType Is GetType(Boolean) Then
                            cs.ImageAlign = ImageAlignEnum.LeftCenter
                        End If

                        If oItem.FieldReadOnly Then

                            ' Read-only template fields are never editable by the template's
                            ' choice. The ReadOnly style is one shared style, so the font set here
                            ' for this row also changes every earlier read-only row.
                            oRow.AllowEditing = False
                            If InitiallyShowReadOnlyFieldsAsEditable Then
                                cs = Styles("ReadOnly")
                                cs.Font = GetFontForTQACol(tQACol)
                                cs.Border.Color = Color.AliceBlue
                                cs.BackColor = Color.AliceBlue
                                bUsingHeaderStyleNew = True
                            End If

                        Else
                            oRow.AllowEditing = True
                        End If
                        ' When the template names a right, editing follows CanUpdate for that
                        ' right, replacing the choice made above.
                        Call CheckTemplateObjectRight(oItem, oRow, tQACol, cs)
                        ' The grid's own ReadOnly runs last, so it wins over both the template and
                        ' the rights.
                        If Me.ReadOnly Then oRow.AllowEditing = False

                        cs.Trimming = StringTrimming.EllipsisCharacter
                        cs.WordWrap = True

                        If oItem.IsRequired Then
                            SetCellStyle(oRow.Index, 0, _RequiredStyle)
                        End If
                End Select

                ' DataFormat is applied to the answer style for every row type, headers included.
                If oItem.DataFormat <> "" Then
                    cs.Format = oItem.DataFormat
                End If

                Dim fntFamily As FontFamily = Me.Font.FontFamily
                Dim fntStyle As FontStyle = FontStyle.Regular
                Dim fntSize As Single = Me.Font.Size

                ' The answer font is the grid font unless the template names a family, a positive
                ' size or one style name. An unknown family makes FontFamily throw, which is
                ' caught so the grid family stays. An unknown style name leaves Regular, and only
                ' one style can be chosen.
                If oItem.FontName IsNot Nothing AndAlso oItem.FontName <> "" Then
                    Try
                        fntFamily = New FontFamily(oItem.FontName)
                    Catch ex As Exception

                    End Try
                End If

                If oItem.FontSize > 0 Then
                    fntSize = oItem.FontSize
                End If

                If oItem.FontStyle IsNot Nothing AndAlso oItem.FontStyle <> "" Then
                    Select Case oItem.FontStyle.ToLower
                        Case "Bold".ToLower
                            fntStyle = FontStyle.Bold
                        Case "Italic".ToLower
                            fntStyle = FontStyle.Italic
                        Case "Regular".ToLower
                            fntStyle = FontStyle.Regular
                        Case "Strikeout".ToLower
                            fntStyle = FontStyle.Strikeout
                        Case "Underline".ToLower
                            fntStyle = FontStyle.Underline
                    End Select
                End If
                cs.Font = New Font(fntFamily, fntSize, fntStyle)

                ' The answer cell, or the whole header row, takes the finished style.
                cr.Style = cs

                'OVERRIDE Font Attributes for the Question
                fntFamily = Me.Font.FontFamily
                ' The question font is worked out the same way from the template's question font
                ' settings, starting again from the grid font.
                fntStyle = FontStyle.Regular
                fntSize = Me.Font.Size

                If oItem.FontNameQuestion IsNot Nothing AndAlso oItem.FontNameQuestion <> "" Then
                    Try
                        fntFamily = New FontFamily(oItem.FontNameQuestion)
                    Catch ex As Exception

                    End Try
                End If

                If oItem.FontSizeQuestion > 0 Then
                    fntSize = oItem.FontSizeQuestion
                End If

                If oItem.FontStyleQuestion IsNot Nothing AndAlso oItem.FontStyleQuestion <> "" Then
                    Select Case oItem.FontStyleQuestion.ToLower
                        Case "Bold".ToLower
                            fntStyle = FontStyle.Bold
                        Case "Italic".ToLower
                            fntStyle = FontStyle.Italic
                        Case "Regular".ToLower
                            fntStyle = FontStyle.Regular
                        Case "Strikeout".ToLower
                            fntStyle = FontStyle.Strikeout
                        Case "Underline".ToLower
                            fntStyle = FontStyle.Underline
                    End Select
                End If

                If csQuestion IsNot Nothing Then
                    csQuestion.Font = New Font(fntFamily, fntSize, fntStyle)

                    If Not cs Is HeaderStyle Then
                        'if the header style is in effect. leave the question alone, or it will change to match the value!
                        oColRange.Style = csQuestion
                    End If
                End If

                If tQACol.SupportsLookup Then
                    cr.StyleNew.BackgroundImage = My.Resources.Window_Search_16
                    cr.StyleNew.BackgroundImageLayout = ImageAlignEnum.RightCenter
                Else

                End If

                'Finally Prepare the new style we will use for the row editor
                If oRow.DataType IsNot GetType(String) AndAlso bUsingHeaderStyleNew = False Then
                    'If the style DataType is string, the row editor has its own default style and we cant access it

                    Dim csRowEdit As CellStyle = Styles.Add("RowEdit_" & lRow.ToString)
                    'Import the "edit style settings, but revert back to the CellStyleEditor to the default style
                    csRowEdit.ParseString(cs.BuildString())
                    ' The copy is named RowEdit_ plus the row number, such as RowEdit_3. It takes
                    ' cs's settings through BuildString and ParseString and carries the row's data
                    ' type, then replaces cs as the answer cell's style. String rows, headers and
                    ' shared read-only rows are left out.
                    csRowEdit.DataType = oRow.DataType
                    SetCellStyle(oRow.Index, 1, csRowEdit)
                End If

                lRow += 1
            Next
            ' Passing True stops RefreshAllData from calling RebuildQA again when the template had
            ' no objects and only the header row exists.
            RefreshAllData(True)
            AutoSizeCol(0)
            ' Defaults run after values are loaded, so only cells still blank, or zero for integer
            ' fields, receive them.
            SetDefaults()

            If MyBase.AutoResize Then
                AutoSizeRows()
            End If

        End If
        Me.ResumeLayout(True)

        'Hide/show based on Property!


        If Not Me.IsDisposed AndAlso Not Me.Disposing Then

            ' Header visibility is applied last, and only while the control is alive.
            Me.Rows(0).Visible = Me.ShowFixedRow
        End If
    End Sub

    ''' <summary>
    ''' Same font rules as the answer font in RebuildQA. Used wherever the shared ReadOnly or
    ''' Highlight style must take the row's own font.
    ''' </summary>
    Private Function GetFontForTQACol(ByVal tQACol As QAGridItemInfo) As Font

        Dim fntFamily As FontFamily = Me.Font.FontFamily
        Dim fntStyle As FontStyle = FontStyle.Regular
        Dim fntSize As Single = Me.Font.Size

        If tQACol.TemplateObject.FontName IsNot Nothing AndAlso tQACol.TemplateObject.FontName <> "" Then
            Try
                fntFamily = New FontFamily(tQACol.TemplateObject.FontName)
            Catch ex As Exception

            End Try
        End If

        If tQACol.TemplateObject.FontSize > 0 Then
            fntSize = tQACol.TemplateObject.FontSize
        End If

        If tQACol.TemplateObject.FontStyle IsNot Nothing AndAlso tQACol.TemplateObject.FontStyle <> "" Then
            Select Case tQACol.TemplateObject.FontStyle.ToLower
                Case "Bold".ToLower
                    fntStyle = FontStyle.Bold
                Case "Italic".ToLower
                    fntStyle = FontStyle.Italic
                Case "Regular".ToLower
                    fntStyle = FontStyle.Regular
                Case "Strikeout".ToLower
                    fntStyle = FontStyle.Strikeout
                Case "Underline".ToLower
                    fntStyle = FontStyle.Underline
            End Select
        End If

        Return New Font(fntFamily, fntSize, fntStyle)
    End Function

    ''' <summary>
    ''' Re-binds and repaints rows without resizing the grid, so it needs the row count left by
    ''' RebuildQA for the same template; Rows(lRow) fails if the template has grown. Unlike
    ''' RebuildQA, it sets no question styles or fonts and uses no DateTimePicker for formatted
    ''' dates. It always applies the ReadOnly style to read-only fields and leaves the header row's
    ''' visibility alone.
    ''' </summary>
    Public Sub ReFreshQA()
        Me.SuspendLayout()
        ClearGrid()
        Dim oIPTGDBBaseObject As Object
        For Each oIPTGDBBaseObject In SourceObjects
            If oIPTGDBBaseObject IsNot Nothing Then
                If GetType(INotifyPropertyChanged).IsAssignableFrom(oIPTGDBBaseObject.GetType) Then
                    Dim fenrizaPTGDBBaseObject As INotifyPropertyChanged = oIPTGDBBaseObject
                    RemoveHandler fenrizaPTGDBBaseObject.PropertyChanged, AddressOf PropertyChangedEventHandler
                    AddHandler fenrizaPTGDBBaseObject.PropertyChanged, AddressOf PropertyChangedEventHandler
                End If
            End If
        Next

        _QuestionColumn = MyBase.Cols(0)
        _AnswerColumn = MyBase.Cols(1)
        _AnswerColumn.Sort = SortFlags.None
        _HeaderRow = MyBase.Rows(0)
        _QuestionColumn.Caption = "Question"
        _AnswerColumn.Caption = "Answer"
        _HeaderRow(0) = "Question"
        _HeaderRow(1) = "Answer"

        Dim oItem As cTemplateObject = Nothing
        If Template IsNot Nothing Then
            Template.TemplateObjects.Sort("RowSequence, FieldQuestion")

            Dim lRow As Integer = 1
            For Each oItem In Template.TemplateObjects
                Dim oRow As C1.Win.C1FlexGrid.Row = Me.Rows(lRow)
                Dim oObject As Object = GetObjectFromName(oItem.FieldTableName)
                Dim tQACol = New QAGridItemInfo(oItem.FieldName, oItem, oObject)
                tQACol.CourtTypeCode = Me.CourtTypeCode
                oRow.UserData = tQACol

                'Initialize the style textalign for cell out here because it isnt overrided if templateobject is header
                oRow.StyleDisplay.TextAlign = TextAlignEnum.LeftCenter

                oRow.Visible = oItem.FieldVisible
                oRow.TextAlign = TextAlignEnum.LeftCenter

                Dim cs As CellStyle = Nothing

                Dim cr As CellRange = Me.GetCellRange(oRow.Index(), 1)

                Select Case oItem.ObjectType.ToLower
                    Case "header"
                        'Sub Header Object, Merge entire row!
                        oRow.AllowMerging = True
                        oRow(0) = tQACol.Parse
                        oRow(1) = String.Empty

                        oRow.AllowEditing = False
                        oRow.AllowEditing = False
                        ' Uses the Header style as it stands, without reapplying its settings
                        ' through HeaderStyle.
                        cs = Styles("Header")


                    Case Else
                        oRow(0) = tQACol.Parse
                        oRow.DataType = tQACol.DisplayType()
                        cs = Styles(oItem.FieldTableName & "_" & tQACol.FieldName)
                        If cs Is Nothing Then
                            cs = Styles.Add(oItem.FieldTableName & "_" & tQACol.FieldName)
                        End If
                        cs.TextAlign = TextAlignEnum.LeftCenter

                        If tQACol.ValueType Is GetType(Date) = True Then
                            EditorDateBox = New FENRIZA.GalsaLix.CourtDateBox
                            EditorDateBox.MaxDate = tQACol.TemplateObject.RestrictionMaxDate
                            EditorDateBox.MinDate = tQACol.TemplateObject.RestrictionMinDate
                            oRow.Editor = EditorDateBox
                        End If

                        If tQACol.SupportsDisplayField Then
                            EditorTextBox = New TextBox
                            EditorTextBox.Name = "txtEdit" & tQACol.FieldName
                            EditorTextBox.BorderStyle = BorderStyle.None
                            EditorTextBox.AutoCompleteCustomSource = tQACol.GetAutocompleteData
                            EditorTextBox.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                            EditorTextBox.AutoCompleteSource = AutoCompleteSource.CustomSource

                            oRow.Editor = EditorTextBox
                        End If

                        If tQACol.SupportsLookup Then
                            cs.BackgroundImage = My.Resources.Window_Search_16
                            cs.BackgroundImageLayout = ImageAlignEnum.RightCenter
                        End If

                        If tQACol.ValueType Is GetType(Boolean) Then
                            cs.ImageAlign = ImageAlignEnum.LeftCenter
                        End If

                        If oItem.FieldReadOnly Then
                            oRow.AllowEditing = False
                            cs = Styles("ReadOnly")
                            cs.Font = GetFontForTQACol(tQACol)
                            cs.Border.Color = Color.AliceBlue
                            cs.BackColor = Color.AliceBlue
                        Else
                            oRow.AllowEditing = True
                        End If

                        Call CheckTemplateObjectRight(oItem, oRow, tQACol, cs)
                        If Me.ReadOnly Then oRow.AllowEditing = False
                End Select

                If oItem.DataFormat <> "" Then
                    cs.Format = oItem.DataFormat
                End If
                cr.Style = cs
                If tQACol.SupportsLookup Then
                    cr.StyleNew.BackgroundImage = My.Resources.Window_Search_16
                    cr.StyleNew.BackgroundImageLayout = ImageAlignEnum.RightCenter
                Else

                End If
                ' Unlike RebuildQA, the row-edit copy is made for every non-string row, header and
                ' read-only rows included.
                If oRow.DataType IsNot GetType(String) Then
                    'If the style DataType is string, the row editor has its own default style and we cant access it

                    Dim csRowEdit As CellStyle = Styles.Add("RowEdit_" & lRow.ToString)
                    csRowEdit.ParseString(cs.BuildString())
                    csRowEdit.DataType = oRow.DataType
                    SetCellStyle(oRow.Index, 1, csRowEdit)
                End If
                lRow += 1
            Next

            ' Both columns are sized here, while RebuildQA sizes only the question column.
            AutoSizeCol(0)
            AutoSizeCol(1)
            RefreshAllData(False)
            SetDefaults()

        End If
        Me.ResumeLayout(True)
    End Sub

    Private Sub CheckTemplateObjectRight(ByVal tTemplateObject As cTemplateObject, ByRef tNewRow As C1.Win.C1FlexGrid.Row, ByVal tQACol As QAGridItemInfo, ByRef tCs As C1.Win.C1FlexGrid.CellStyle)
        ' Without a right name, the row keeps the visibility and editing its caller chose. With
        ' one, CanAccess decides visibility and CanUpdate decides editing, and a locked non-header
        ' row also has its editor control disabled.
        If Not String.IsNullOrWhiteSpace(tTemplateObject.RightName) Then
            tNewRow.Visible = Globals.Database.CurrentUser.Rights.CanAccess(tTemplateObject.RightName)

            tNewRow.AllowEditing = Globals.Database.CurrentUser.Rights.CanUpdate(tTemplateObject.RightName)

            If tNewRow.AllowEditing = False AndAlso tTemplateObject.ObjectType <> "header" Then
                If tNewRow.Editor IsNot Nothing Then tNewRow.Editor.Enabled = False
            End If
        End If
    End Sub

    Public Shared Function GetChangedEventDelegate(ByVal tObject As Object, ByVal psFieldname As String) As EventDescriptor
        ' Looks for an event named after the field with Changed appended, ignoring case; for field
        ' Status that is StatusChanged. Returns Nothing when the object is Nothing or has no such
        ' event.
        If tObject IsNot Nothing Then
            Dim colDescriptors As EventDescriptorCollection = TypeDescriptor.GetEvents(tObject.GetType)
            If colDescriptors IsNot Nothing Then
                Dim psEventName As String = psFieldname & "Changed"
                Dim ed As EventDescriptor = colDescriptors.Find(psEventName, True)
                Return ed
            End If
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Fills template defaults into rows that are still empty. Integer fields (FieldType int or
    ''' int32, in any case) count as empty when their cell converts to 0, and other fields when the
    ''' trimmed text is blank. The default text is written to the cell and the AfterEdit handler is
    ''' called directly, so the value reaches the object through TrySetValue just as a user edit
    ''' would. Template must be set.
    ''' </summary>
    Public Sub SetDefaults()
        'For each property where there is a default, set the default if no data is present
        Dim sCurValue As String = String.Empty

        Dim lRowsProcessed As New System.Collections.Generic.List(Of Integer)

        Dim oitem As cTemplateObject
        For Each oitem In Template.TemplateObjects
            'Need to add support if there are multiple objects with the same fieldname
            If oitem.DefaultValue.Trim.Length > 0 Then
                ' Only the first row bound to the same object and field gets the default.
                Dim iRowIndex As Integer = Me.FindRowByObjectFieldName(GetObjectFromName(oitem.FieldTableName), oitem.FieldName)

                If iRowIndex >= 0 Then
                    sCurValue = StringFromObject(Rows(iRowIndex)(1)).Trim
                    If oitem.FieldDefault IsNot Nothing AndAlso (String.Compare(oitem.FieldDefault.FieldType, "int", True) = 0 OrElse String.Compare(oitem.FieldDefault.FieldType, "int32", True) = 0) Then
                        Dim ival As Integer = CIntFromObj(sCurValue)
                        If ival = 0 Then
                            If oitem.DefaultValue.Trim.Length > 0 Then
                                ' For example, an integer field showing 0 with default 5 gets 5 in
                                ' the cell, and AfterEdit then writes 5 to the object.
                                Rows(iRowIndex).Item(1) = oitem.DefaultValue.Trim

                                Me.PTGQAGrid_AfterEdit(Me, New C1.Win.C1FlexGrid.RowColEventArgs(iRowIndex, 1))
                                lRowsProcessed.Add(iRowIndex)
                            End If
                        End If
                    Else
                        If sCurValue.Length = 0 Then
                            'Only if value is blank do we also set the value
                            'This has to be last so there is no recursion went setval also updtes the display
                            If oitem.DefaultValue.Trim.Length > 0 Then
                                Rows(iRowIndex).Item(1) = oitem.DefaultValue.Trim
                                Me.PTGQAGrid_AfterEdit(Me, New C1.Win.C1FlexGrid.RowColEventArgs(iRowIndex, 1))
                                lRowsProcessed.Add(iRowIndex)
                            End If
                        End If
                    End If
                End If
            End If
        Next

        Dim lRow As Integer
        For Each lRow In lRowsProcessed

            ' Rows are refreshed after the loop so the displayed text reflects the value the
            ' object now holds.
            Me.RefreshRow(lRow)
        Next
    End Sub

    Private Sub PropertyChangedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)

        ' Raised by source objects for each property change; ignored while the grid is being torn
        ' down.
        If Me.IsDisposed = True Or Me.Disposing = True Then Exit Sub
        'Refresh this row data!
        Dim tIndex As Integer = FindRowByObjectFieldName(sender, e.PropertyName)
        ' FindRowByObjectFieldName returns -1 when no row shows that property and never returns 0,
        ' so this test skips unknown properties.
        If tIndex > 0 Then
            Dim qaItem As QAGridItemInfo = GetRowQAInfo(tIndex)
            If qaItem IsNot Nothing Then
                RefreshRow(tIndex)
            End If
        End If
    End Sub

    Public Function GetRowQAInfo(ByVal piRow As Integer) As QAGridItemInfo
        ' Out-of-range indexes give Nothing instead of an exception.
        If piRow >= 0 AndAlso piRow < Rows.Count Then
            Return CType(Rows(piRow).UserData, QAGridItemInfo)
        Else
            Return Nothing
        End If
    End Function

    Public Function SelectRowByObjectFieldName(ByVal pObject As Object, ByVal psFieldname As String) As Boolean
        Dim i As Integer = FindRowByObjectFieldName(pObject, psFieldname)
        If i >= 0 Then
            ' Going through -1 first makes the next assignment a real change of row, so the
            ' row-change handlers run even when row i was already current. The answer cell is then
            ' selected.
            Row = -1
            Row = i
            Me.Select(Row, 1)
        End If
        Return i >= 0
    End Function

    Public Function FindRowByObjectFieldName(ByVal pObject As Object, ByVal psFieldName As String) As Integer
        Dim i As Integer
        ' Searches data rows from 1 upward, comparing the class object by reference and the field
        ' name ignoring case. The first match wins, and -1 is returned when nothing matches.
        For i = 1 To Rows.Count - 1
            Dim qi As QAGridItemInfo = CType(Rows(i).UserData, QAGridItemInfo)
            If qi IsNot Nothing Then
                If qi.ClassObject Is pObject AndAlso psFieldName.ToLower = qi.FieldName.ToLower Then
                    Return i
                End If
            End If
        Next

        Return -1
    End Function

    Public Sub HandleClassItemsChanged()
        ' Call after SourceObjects have been replaced or reloaded. Each row looks up its object
        ' again by table name, and only rows whose object instance changed are re-bound, which
        ' clears their caches, and refreshed.
        Dim i As Integer
        For i = 1 To Rows.Count - 1
            Dim oRow As C1.Win.C1FlexGrid.Row = Rows(i)
            Dim qInfo As QAGridItemInfo = CType(oRow.UserData, QAGridItemInfo)
            If qInfo IsNot Nothing Then
                Dim oItem As cTemplateObject = qInfo.TemplateObject
                If oItem IsNot Nothing Then
                    Dim oNewClassObject As Object = GetObjectFromName(oItem.FieldTableName)
                    If oNewClassObject IsNot qInfo.ClassObject Then
                        'if the class object changed, it means that the linked object has addded/deleted or we have reloaded a term from the database... - reset class object
                        qInfo.ClassObject = oNewClassObject
                        RefreshRow(i)
                    End If
                End If
            End If
        Next
    End Sub

#End Region


    Public Sub RefreshRow(ByVal nRowIndex As Integer)
        ' Writes the display text of one row into column 1, then resizes the row and raises
        ' AfterRefreshRow. A row without item info shows red error text and is locked.
        Dim oRow As C1.Win.C1FlexGrid.Row = Rows(nRowIndex)
        Dim qInfo As QAGridItemInfo = CType(oRow.UserData, QAGridItemInfo)
        If qInfo Is Nothing Then
            oRow(1) = "{No QAGridItemInfo!}"
            oRow.StyleDisplay.ForeColor = Color.Red
            oRow.AllowEditing = False
        Else

            ' Header rows re-parse their question text, since it may contain variables taken from
            ' the class object.
            If qInfo.TemplateObject.ObjectType.ToLower = "header" Then
                oRow(0) = qInfo.Parse

                oRow.AllowEditing = False
                oRow(1) = String.Empty
                oRow.AllowMerging = True
            Else

                If qInfo.ClassObject Is Nothing Then
                    ' Without a bound object, the answer cell shows the table name and the
                    ' template object ID instead of a value.
                    oRow(1) = "{ClassObject for " & qInfo.TemplateObject.FieldTableName & " does not exist.  TemplateObjectID# " & qInfo.TemplateObject.ID & "}"
                Else
                    If qInfo.DisplayType Is GetType(Date) Then
                        ' The default Date value (New Date) stands for no date and is shown as an
                        ' empty cell.
                        Dim d As Date = CDate(qInfo.DisplayValue)
                        If d = New Date Then
                            oRow(1) = Nothing
                        Else
                            oRow(1) = d
                        End If
                    Else


                        ' With a description field and a non-empty value, the cell shows value,
                        ' dash, description; G and Guilty give G - Guilty. StartEdit strips the
                        ' description again before editing.
                        If qInfo.SupportsDisplayField AndAlso qInfo.TemplateObject.DisplayDescriptionField <> "" AndAlso GetString(qInfo.DisplayValue, "") <> "" Then

                            oRow(1) = GetString(qInfo.DisplayValue, "") & " - " & qInfo.GetDescription()
                        Else
                            oRow(1) = qInfo.DisplayValue
                        End If
                    End If
                End If

                ' An error found while reading the value, meaning a missing field, colors the text
                ' red and locks the row.
                If qInfo.HasError Then

                    oRow.StyleDisplay.ForeColor = Color.Red
                    oRow.AllowEditing = False
                End If
            End If

        End If
        Me.AutoSizeRow(oRow.Index)

        RaiseEvent AfterRefreshRow(Me, nRowIndex)
    End Sub

    Public Sub RefreshAllData(Optional ByVal rebuild As Boolean = False)

        ' With only the header row and rebuild False, the grid has never been built, so it is
        ' built instead. RebuildQA calls back with True, which ends the recursion. Otherwise every
        ' data row is refreshed while layout is suspended.
        If Rows.Count <= 1 And rebuild = False Then
            Me.RebuildQA()
        Else
            Dim oRow As C1.Win.C1FlexGrid.Row = Nothing
            Me.SuspendLayout()
            Dim i As Integer
            For i = 1 To Rows.Count - 1
                Me.RefreshRow(i)
            Next
            Me.ResumeLayout(True)
        End If

    End Sub

    '08182015
    Public Function GetObjectFromName(ByVal psObjectName As String) As Object
        ' Matching ignores case. The first source object that is a FENRIZABaseClassItem with that
        ' table name, or any object whose type name equals it, is returned, so list order decides
        ' between objects sharing a name. Nothing entries are skipped, and Nothing is returned
        ' when none matches.
        psObjectName = psObjectName.ToLower
        Dim oGlobalClassObject As Object

        'Note the Global object is always last in the collection.  This is becuase the Case must be bound BEFORE the Sub Class which is looked up via the Case
        For Each oGlobalClassObject In SourceObjects
            If oGlobalClassObject Is Nothing Then Continue For


            If TypeOf oGlobalClassObject Is FENRIZABaseClassItem Then
                Dim c As FENRIZABaseClassItem = CType(oGlobalClassObject, FENRIZABaseClassItem)
                If c.GetTableName.ToLower = psObjectName Then
                    Return oGlobalClassObject
                End If

            End If

            If psObjectName.ToLower = oGlobalClassObject.GetType.Name.ToLower Then
                Return oGlobalClassObject
            End If

        Next

        Return Nothing
    End Function

    Public Function Save() As Integer
        Dim lRet As Integer = 0

        If SourceObjects IsNot Nothing Then
            ' Source objects are saved from the last one to the first. Only FENRIZABaseClassItem
            ' instances are saved and counted, so the return value can be lower than
            ' SourceObjects.Count.
            For lIndex = SourceObjects.Count - 1 To 0 Step -1
                Dim oClassObject As Object = SourceObjects(lIndex)
                If oClassObject IsNot Nothing AndAlso TypeOf oClassObject Is FENRIZABaseClassItem Then
                    ' An exception from any Save leaves the loop. Objects at higher indexes are
                    ' then already saved, and lower ones are not tried.
                    DirectCast(oClassObject, FENRIZABaseClassItem).Save()
                    lRet += 1
                End If
            Next
        End If

        Return lRet
    End Function

    <Browsable(False)> _
    Public Shared Shadows Property [DataSource] As Object
        Get
            ' Shadows the base DataSource: reading gives Nothing and setting always throws, so all
            ' binding goes through SourceObjects.
            Return Nothing
        End Get
        Set(ByVal value As Object)
            Throw New ApplicationException("DataSource property not valid with QA grid, use SourceObjects collection instead!")
        End Set
    End Property

#Region " Events "

    Private Sub PTGQAGrid_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter

        If Me.Disposing OrElse Me.IsDisposed Then Exit Sub

        ' When focus arrives on cell (1,1) styled ReadOnly, the column is moved to -1 and back to
        ' 1. This makes the row/column change handlers run, so RowColChange can move off the
        ' read-only cell. Any other cell or style, or an exception, leaves the selection as it is.
        If Me.Row = 1 And Me.Col = 1 Then
            If Me.Disposing OrElse Me.IsDisposed Then Exit Sub
            Try
                If Not Me.Rows Is Nothing Then

                    If Me.GetCellStyle(Me.Row, 1).Name.ToLower <> "readonly" Then
                        Exit Sub
                    End If
                    SyncLock Me.Rows
                        If Me.Disposing OrElse Me.IsDisposed Then Exit Sub
                        Me.Col = -1
                        Me.Col = 1
                    End SyncLock

                End If
            Catch ex As Exception
                If Me.Disposing OrElse Me.IsDisposed Then Exit Sub
            End Try
        End If


    End Sub


    Private Sub PTGQAGrid_SetupEditor(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles Me.SetupEditor

        ' For string fields the text editor's MaxLength follows the field attribute. A value of 50
        ' allows 50 characters, while -1 or 1 leaves the editor's own limit.
        Dim i As QAGridItemInfo = GetRowQAInfo(e.Row)
        If i IsNot Nothing Then
            If i.ValueType Is GetType(System.String) Then
                Dim max As Integer = i.MaxLength
                If max > 1 AndAlso TypeOf MyBase.Editor Is TextBox Then
                    CType(MyBase.Editor, TextBox).MaxLength = max
                End If
            End If
        End If

    End Sub

    Private Sub PTGQAGrid_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        Dim oInfo As C1.Win.C1FlexGrid.HitTestInfo = MyBase.HitTest(e.X, e.Y)

        ' Only clicks in data rows of the answer column count.
        If oInfo.Row >= Me.Rows.Fixed AndAlso oInfo.Column = 1 Then
            Dim oInfo2 As QAGridItemInfo = GetRowQAInfo(oInfo.Row)
            If oInfo2 IsNot Nothing AndAlso oInfo2.SupportsLookup Then
                'need to do some math to look for clicks left of this
                Dim cellRight As Integer = GetCellRect(oInfo.Row, oInfo.Column).Right
                ' The hit area is the icon width plus 2 pixels, measured from the cell's right
                ' edge. With a 16-pixel icon and the cell ending at x 300, clicks from 282 to 300
                ' open the lookup.
                Dim _lookupOpenX As Integer = cellRight - (My.Resources.Window_Search_16.Width + 2)
                If e.X >= _lookupOpenX AndAlso e.X <= cellRight Then
                    LaunchLookup(oInfo.Row)
                End If
            End If
        End If
    End Sub

    Private Sub PTGQAGrid_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Drops the delegates handed in by the host so the disposed grid holds no references to
        ' them.
        Me._delShowSentenceStatus = Nothing
        Me._delValidateCitationNumber = Nothing
    End Sub

    Public Sub ClearGrid()
        ' Disposes each row's item info and clears UserData so rows no longer reach their old
        ' objects; nothing is done once the grid is disposed.
        If Not Me.IsDisposed Then
            For Each oRow As C1.Win.C1FlexGrid.Row In Rows
                If oRow.UserData IsNot Nothing Then CType(oRow.UserData, QAGridItemInfo).Dispose()
                oRow.UserData = Nothing
            Next
        End If
    End Sub

    ''' <summary>
    ''' Runs after a cell edit is committed, and SetDefaults also calls it directly. It validates
    ''' citation numbers, writes the cell into the bound field, refreshes the row as needed and, on
    ''' date rows, moves down one row. Errors are shown in a message box and the row is redrawn from
    ''' the object. The disposal checks between steps stop work on a grid that has gone away.
    ''' </summary>
    Private Sub PTGQAGrid_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles Me.AfterEdit
        If Me.Disposing = True Or Me.IsDisposed = True Then Exit Sub

        Dim q As QAGridItemInfo = CType(Me.Rows(e.Row).UserData, QAGridItemInfo)

        ' The citation delegate can set e.Cancel to stop the value from being written; blank
        ' citation text skips validation.
        If q.FieldName = "CitationNumber" Then
            If Me.Rows(e.Row)(1).ToString.Trim.Length > 0 Then
                If _delValidateCitationNumber IsNot Nothing Then
                    _delValidateCitationNumber(Me.Rows(e.Row)(1).ToString.Trim, e)
                    If e.Cancel Then
                        Exit Sub
                    End If
                End If
            End If
        End If

        Try

            ' TrySetValue fails only for display text with no matching item. In that case, a blank
            ' cell on a field that is not required resets the field to FilterDBNull of its current
            ' value's type. The refresh afterwards replaces rejected text with what the object
            ' holds.
            If q.TrySetValue(Me.Rows(e.Row)(1)) = False Then
                If Me.Disposing = True Or Me.IsDisposed = True Then Exit Sub
                If Not Me.Rows Is Nothing Then
                    If GetString(Me.Rows(e.Row)(1), "") = "" Then
                        If q.TemplateObject IsNot Nothing Then
                            If q.TemplateObject.IsRequired = False Then
                                q.Value = FilterDBNull(q.Value.GetType, Nothing)
                            End If
                        End If
                    End If
                End If
                If Me.Disposing = True Or Me.IsDisposed = True Then Exit Sub
                RefreshRow(e.Row)
            Else
                ' After a successful write, only display-field rows with a description need
                ' redrawing, to show value and description together.
                If q.SupportsDisplayField AndAlso q.GetDescription <> "" Then
                    If Me.Disposing = True Or Me.IsDisposed = True Then Exit Sub

                    RefreshRow(e.Row)
                End If
            End If

            If Me.Disposing = True Or Me.IsDisposed = True Then Exit Sub
            ' Date rows advance to the next row after a commit unless the current row is the last
            ' one. A value equal to Date.MinValue is redrawn first so it shows as empty.
            If Me.Rows(e.Row).DataType Is GetType(System.DateTime) Then
                If Me.Row < Me.Rows.Count - 1 Then
                    If Me.Disposing = True Or Me.IsDisposed = True Then Exit Sub
                    If q.DisplayValue.ToString = Date.MinValue.ToString Then
                        Me.RefreshRow(e.Row)
                    End If
                    Me.Row += 1
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Cannot Update Field", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            If Me.Disposing = False AndAlso Me.IsDisposed = False Then
                Try
                    RefreshRow(e.Row)
                Catch
                End Try
            End If
        End Try

        Try

            If Me.Disposing = True Or Me.IsDisposed = True Then Exit Sub
            Me.AutoSizeRow(e.Row)
        Catch ex As Exception

        End Try

    End Sub

    Public Sub LaunchLookup(ByVal pRow As Integer)
        ' Opens the lookup for a row; template read-only fields never open. Lookup-button rows are
        ' handled only for case charges, and always stop here. Other rows use the host's lookup
        ' form factory when it is set, or else the template's LookupClass collection in a generic
        ' lookup form.
        Dim oRowItem As QAGridItemInfo = GetRowQAInfo(pRow)

        If oRowItem IsNot Nothing Then
            If oRowItem.TemplateObject IsNot Nothing AndAlso oRowItem.TemplateObject.FieldReadOnly Then Exit Sub

            If oRowItem.IsLookupButtonLookup Then
                Dim sLookupGroup As String = String.Empty
                If TypeOf oRowItem.ClassObject Is cCaseCharge Then
                    Dim oCaseCharge As cCaseCharge = oRowItem.ClassObject
                    ' The group for the charge's court type is tried first, so type
                    ' SentenceProvision with court code CR gives SentenceProvisionCR. An empty
                    ' result falls back to the plain group.
                    Dim sCourtTypeCode As String = oCaseCharge.ParentCase.CourtTypeCode
                    Dim oSentenceList As cLookups = Globals.Lookups.GetLookups(oRowItem.LookupButtonType & sCourtTypeCode, "", "")
                    If oSentenceList.Count > 0 Then
                        'Sentence Provision
                        sLookupGroup = oRowItem.LookupButtonType + sCourtTypeCode
                    Else
                        'Sentence Provision
                        oSentenceList = Globals.Lookups.GetLookups(oRowItem.LookupButtonType, "", "")
                        sLookupGroup = oRowItem.LookupButtonType
                    End If

                    Dim services As List(Of String) = Nothing

                    ' Codes already on the charge are collected in lower case so they preselect
                    ' matching lookup items regardless of case; SentenceStatus collects none.
                    Select Case oRowItem.LookupButtonMultipleType
                        Case LookupPanel_Button.enumMultipleType.SentenceProvisions
                            services = oCaseCharge.CaseChargeSentenceProvisions.Select(Function(x) x.SentenceProvision.ToLower).ToList

                        Case LookupPanel_Button.enumMultipleType.SpecialSentenceProvisions
                            services = oCaseCharge.CaseChargeSpecialSentenceProvisions.Select(Function(x) x.SpecialSentenceProvision.ToLower).ToList

                        Case LookupPanel_Button.enumMultipleType.ProbationConditions
                            services = oCaseCharge.CaseChargeProbationConditions.Select(Function(x) x.ProbationConditionCode.ToLower).ToList

                    End Select

                    ' Sentence status is shown by the host delegate; with no delegate set, nothing
                    ' happens.
                    If oRowItem.LookupButtonMultipleType = LookupPanel_Button.enumMultipleType.SentenceStatus Then
                        If (_delShowSentenceStatus IsNot Nothing) Then
                            _delShowSentenceStatus(TryCast(oRowItem.ClassObject, cCaseCharge))
                        End If
                    Else
                        Using mLocation As New LookupPanel_Button
                            With mLocation
                                .BaseItem = TryCast(oRowItem.ClassObject, FENRIZABaseClassItem)
                                .AllowMultiple = True
                                .LookupGroup = sLookupGroup
                                .MultipleType = oRowItem.LookupButtonMultipleType
                                .SetSelectedItems(oSentenceList.Where(Function(x) services.Contains(x.Code.ToLower)).ToList)
                            End With

                            ' ClickButton opens the panel's selection, and the result is read back
                            ' through SelectedItems.
                            mLocation.ClickButton()

                            mLocation.SetSelectedItems(mLocation.SelectedItems)

                            If oRowItem.LookupButtonMultipleType = LookupPanel_Button.enumMultipleType.SentenceProvisions Then
                                'Save back to Sentence
                                'Order recalculate the number of sentences.  Assume that the UI always loads in order
                                For lCount As Integer = 0 To 4
                                    ' Up to five provisions are copied, in collection order, to
                                    ' SentenceProvision1 to SentenceProvision5, and the rest are
                                    ' blanked; with two provisions, fields 3 to 5 become empty.
                                    ' Special provisions below use seven fields the same way.
                                    If oCaseCharge.CaseChargeSentenceProvisions.Count > lCount Then
                                        oCaseCharge.FieldByName("SentenceProvision" & (lCount + 1).ToString) = oCaseCharge.CaseChargeSentenceProvisions.ElementAt(lCount).SentenceProvision
                                    Else
                                        oCaseCharge.FieldByName("SentenceProvision" & (lCount + 1).ToString) = ""
                                    End If
                                Next
                            ElseIf oRowItem.LookupButtonMultipleType = LookupPanel_Button.enumMultipleType.SpecialSentenceProvisions Then
                                For lCount As Integer = 0 To 6
                                    If oCaseCharge.CaseChargeSpecialSentenceProvisions.Count > lCount Then
                                        oCaseCharge.FieldByName("SpecialSentenceProvision" & (lCount + 1).ToString) = oCaseCharge.CaseChargeSpecialSentenceProvisions.ElementAt(lCount).SpecialSentenceProvision
                                    Else
                                        oCaseCharge.FieldByName("SpecialSentenceProvision" & (lCount + 1).ToString) = ""
                                    End If
                                Next
                            End If
                        End Using
                        ' The lookup list is disposed once the panel is done.
                        oSentenceList.Dispose()
                        oSentenceList = Nothing
                    End If
                End If

                Exit Sub
            End If

            ' This path needs the factory delegate and a FENRIZABaseClassItem. The item's table
            ' name, the field name and the grid's court type code select the form.
            If StaticInfo.delInitLookupForm IsNot Nothing AndAlso TypeOf oRowItem.ClassObject Is FENRIZABaseClassItem Then
                'If we use the 5 parameter version, a Lookup Form is given to us.  Now we do 2 things at this point:
                ' - Set the PROMPT (Column HEADER)
                ' - If the RowItem.FieldObject = Nothing, we can assume we are getting a class that takes in the fieldname
                Dim sNewPrompt As String = "Lookup Value"
                ' The prompt gets a read-only mark when the grid itself disallows editing.
                If Me.AllowEditing = False Then sNewPrompt &= " [Read Only]"

                Dim uLookupForm As frmLookup = StaticInfo.delInitLookupFormWithCourtTypeCode.Invoke(CType(oRowItem.ClassObject, FENRIZABaseClassItem).GetTableName, oRowItem.FieldName, Me.CourtTypeCode)
                Dim oLookupResultValue As Object = Nothing
                If uLookupForm IsNot Nothing Then
                    uLookupForm.Text = sNewPrompt
                    Dim eArgs As QALookupRequestedEventArgs = New QALookupRequestedEventArgs(uLookupForm, oRowItem)
                    ' Handlers run before any permission check and may suppress the form and
                    ' supply a value of their own.
                    RaiseEvent LookupRequested(Me, eArgs)
                    If eArgs.ShowLookup Then
                        ' The permission checks run in order: grid read-only, template read-only,
                        ' then the template's right. Each failure shows a message, disposes the
                        ' form and stops.
                        If Me.ReadOnly Then
                            MessageBox.Show("Cannot launch lookup window while in read-only mode.", "Insufficient Permissions", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            uLookupForm.Dispose()
                            Exit Sub
                        End If
                        If oRowItem IsNot Nothing AndAlso oRowItem.TemplateObject IsNot Nothing Then
                            If oRowItem.TemplateObject.FieldReadOnly Then
                                MessageBox.Show("This field is marked read only and cannot be updated.", "Cannot Update Read Only Field", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                uLookupForm.Dispose()
                                Exit Sub
                            End If

                            If Not IsNullEmptyOrWhiteSpace(oRowItem.TemplateObject.RightName) Then

                                If Not Globals.Database.CurrentUser.Rights.CanUpdate(oRowItem.TemplateObject.RightName) Then
                                    MessageBox.Show("You do not have the required permissions to update this field.", "Insufficient Permissions", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    uLookupForm.Dispose()
                                    Exit Sub
                                End If
                            End If
                        End If

                        If uLookupForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                            oLookupResultValue = uLookupForm.SelectedValue
                        End If
                        uLookupForm.Dispose()
                    Else
                        ' A handler that turned ShowLookup off supplies the value here; Nothing
                        ' leaves the field alone.
                        oLookupResultValue = eArgs.ValueOverride
                        uLookupForm.Dispose()
                    End If
                End If

                If oLookupResultValue IsNot Nothing Then
                    ' The value goes through the Value setter, so integer fields are converted;
                    ' this path does not refresh the row itself.
                    oRowItem.Value = oLookupResultValue
                End If
            Else
                'Try old stuff, if no delegates to code please
                If oRowItem.TemplateObject.LookupClass = "" OrElse oRowItem.TemplateObject.LookupValueField = "" Then Exit Sub
                ' The fallback needs both LookupClass and LookupValueField. The collection is
                ' resolved from LookupClass the same way as the display collection, without
                ' caching.
                Dim oClassObject As Object = GetFENRIZALookupDisplayClassObject(pRow)
                If oClassObject IsNot Nothing Then
                    Try
                        'quick add for read only tests
                        If Me.ReadOnly Then
                            MessageBox.Show("Cannot launch lookup window while in read-only mode.", "Insufficient Permissions", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                        Using oLookUpClass As New FENRIZA.DradaNo.frmLookup("", Nothing)
                            With oLookUpClass
                                .DataSource = oClassObject
                                .LookupControl.ShowSearch = True
                                ' The column layout is stored in the template as a serialized
                                ' column collection.
                                .LookupControl.GridColumns = CType(DeserializeObject(oRowItem.TemplateObject.LookupColumns, GetType(FENRIZAColumnCollection)), FENRIZAColumnCollection)
                                .LookupControl.ValueFieldName = oRowItem.TemplateObject.LookupValueField
                            End With

                            Dim tdg As DialogResult = oLookUpClass.ShowDialog()
                            If tdg = Windows.Forms.DialogResult.OK Then
                                oRowItem.Value = oLookUpClass.SelectedValue
                            End If
                            ' The row is redrawn whether or not a value was chosen.
                            Me.RefreshRow(pRow)
                        End Using
                    Catch ex As Exception
                        ' Any failure while building or showing the lookup is rethrown with the
                        ' lookup row number, and the original exception is kept as the inner
                        ' exception.
                        Throw New ApplicationException("Could not launch lookup for row #" & pRow & " " & ex.Message, ex)
                    End Try
                End If
            End If
        End If
    End Sub

    '08182015
    Private Sub PTGQAGrid_StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles Me.StartEdit
        'Put code to set the editor if one has automcomplete. questions here
        Dim i As QAGridItemInfo = CType(Rows(Row).UserData, QAGridItemInfo)
        ' Before editing a row that shows value and description, the cell is reset to the bare
        ' display text so the user edits only that. The row's editor is the autocomplete text box
        ' set in RebuildQA, and the row comes from the grid's current Row, not from e.
        If i IsNot Nothing Then

            If i.SupportsDisplayField AndAlso i.GetDescription <> "" Then
                Me.Rows(Row)(1) = i.DisplayValue

                Dim oNewEditor As TextBox = CType((Rows(Row).Editor), TextBox)
                oNewEditor.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                Me.Editor = oNewEditor
            End If
        End If
    End Sub

    Public Sub ViewAuditForSelectedRow()
        ' Nothing happens unless the row has item info, the audit delegate is set and the bound
        ' object is a FENRIZABaseClassItem. The delegate receives the table, field and record ID.
        Dim qinfo = GetRowQAInfo(Row)

        If qinfo IsNot Nothing AndAlso StaticInfo.delShowAudit IsNot Nothing AndAlso TypeOf qinfo.ClassObject Is FENRIZABaseClassItem Then
            Dim pc As FENRIZABaseClassItem = CType(qinfo.ClassObject, FENRIZABaseClassItem)
            StaticInfo.delShowAudit.Invoke(pc.GetTableName, qinfo.FieldName, pc.ID)
        End If
    End Sub

    Public Sub ViewFieldInfoForCurrentlySelectedRow()
        Dim qinfo = GetRowQAInfo(Row)
        ' Shows the field-information dialog modally for the current row's object and field, and
        ' disposes it afterwards.
        If qinfo IsNot Nothing Then
            Dim frm As New frmClassPropertyInfo
            frm.ClassInfoControl.SelectedObject = qinfo.ClassObject
            frm.ClassInfoControl.SelectedField = qinfo.FieldName
            frm.ClassInfoControl.SourceControl = Me
            frm.ShowDialog()
            frm.Dispose()
        End If
    End Sub

    Private Sub PTGQAGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Key bindings are looked up by name and compared with the full KeyData, modifiers
        ' included. Branches are tested in order, so a binding equal to a key tested earlier is
        ' shadowed by it; Enter is checked before DoLookup and RefreshScreen.
        If e.KeyData = GetKeybindByName("TemplateEdit") Then
            Me.EditTemplate(Me.Row)
        ElseIf e.KeyData = GetKeybindByName("FieldInfo") Then
            ViewFieldInfoForCurrentlySelectedRow()
        ElseIf e.KeyData = GetKeybindByName("ViewAudit") Then
            ViewAuditForSelectedRow()
        ElseIf e.KeyData = Keys.Enter Then
            ' Enter moves down one row, stopping at the last, and is marked handled so the grid
            ' does not act on it too.
            If Me.Row < Me.Rows.Count - 1 Then
                Me.Row = Me.Row + 1
            End If
            e.Handled = True
        ElseIf e.KeyData = GetKeybindByName("DoLookup") Then
            Me.LaunchLookup(Me.Row)
        ElseIf e.KeyData = GetKeybindByName("RefreshScreen") Then
            'Refresh Screen!  (Rebuild Grid)
            RebuildQA()

        ElseIf e.KeyData = Keys.Up Then
            ' Arrow keys only record the direction; RowColChange uses it to step past header and
            ' read-only rows.
            _NavigationDirection = -1
        ElseIf e.KeyData = Keys.Down Then
            _NavigationDirection = 1
        ElseIf e.KeyData = Keys.Delete OrElse e.KeyData = Keys.Back Then
            ' Delete and Backspace clear the current answer unless the grid, the template field or
            ' the user's rights forbid it.
            If Me.ReadOnly Then Exit Sub

            Dim bSetValueToZero As Boolean = False
            Dim oQA As QAGridItemInfo = CType(Rows(Row).UserData, QAGridItemInfo)
            If oQA IsNot Nothing Then
                If oQA.TemplateObject IsNot Nothing Then
                    If oQA.TemplateObject.FieldReadOnly Then Exit Sub
                    If Not IsNullEmptyOrWhiteSpace(oQA.TemplateObject.RightName) Then
                        If Not Globals.Database.CurrentUser.Rights.CanUpdate(oQA.TemplateObject.RightName) Then
                            Exit Sub
                        End If
                    End If
                End If

                ' Editing starts here so the cleared value is committed through AfterEdit by
                ' FinishEditing further down.
                Me.StartEditing()

                'Get the field type and see if we are an int integer.  if so set value = 0
                'Note that these values are hardcoded numeric but maybe not typed as INT
                Select Case oQA.DisplayType.Name.Trim.ToLower

                    ' Numeric display types clear to 0 instead of an empty string; Int32 gives
                    ' int32 and matches. Display-field rows have String as display type and clear
                    ' to empty.
                    Case "integer", "int16", "int32", "int64", "long", "single", "double", "decimal"
                        bSetValueToZero = True
                End Select

            End If

            If bSetValueToZero Then
                Me.Rows(Me.Row)(1) = "0"
            Else
                Me.Rows(Me.Row)(1) = ""
            End If

            If TypeOf Me.Editor Is DradaNo.FENRIZADateBox Then
                ' A court date box is set to the default Date, which RefreshRow shows as empty. A
                ' DateTimePicker gets a blank custom format, and the grid is rebuilt.
                CType(Me.Editor, DradaNo.FENRIZADateBox).Value = New Date
            ElseIf TypeOf Me.Editor Is DateTimePicker Then
                Dim oDateTime As DateTimePicker = CType(Me.Editor, DateTimePicker)
                oDateTime.Format = DateTimePickerFormat.Custom
                oDateTime.CustomFormat = " "
                RebuildQA()
            Else
                If bSetValueToZero Then
                    Me.Editor.Text = "0"
                Else
                    Me.Editor.Text = ""
                End If

            End If

            If Not Me.IsDisposed AndAlso Not Me.Disposing Then

                ' FinishEditing commits the cleared text and raises AfterEdit, which writes it to
                ' the object.
                Me.FinishEditing()
            End If

        End If
    End Sub

    Private Sub PTGQAGrid_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ParentChanged
        ' Builds the grid once it is placed in a live parent at runtime; sited designer instances
        ' and parents being disposed are skipped.
        If Me.Site Is Nothing AndAlso Me.Disposing = False AndAlso Me.Parent IsNot Nothing AndAlso Me.Parent.Disposing = False Then
            Me.RebuildQA()
        End If
    End Sub

    Public Overrides Function GetMergedRange(ByVal row As Integer, ByVal col As Integer, ByVal clip As Boolean) As C1.Win.C1FlexGrid.CellRange
        ' Rows outside the data range get an empty range.
        If row < Rows.Fixed OrElse row > Rows.Count - 1 Then Return New C1.Win.C1FlexGrid.CellRange

        'Merge All labels for a row, update when we get a col index changed!
        If col = 0 AndAlso Rows(row).UserData IsNot Nothing Then
            ' Header rows merge the question cell across column 1 so the heading spans the row;
            ' for row 4 the range becomes (4,0)-(4,1). Other cells use the base merging.
            If CType(Rows(row).UserData, QAGridItemInfo).TemplateObject.ObjectType.ToLower = "header" Then
                Dim oCR As C1.Win.C1FlexGrid.CellRange = Me.GetCellRange(row, col)
                oCR.c2 = 1
                Return oCR
            End If
        End If
        Return MyBase.GetMergedRange(row, col, clip)
    End Function

    Public Function GetFENRIZALookupDisplayClassObject(ByVal piRow As Integer) As IPTGBaseClassCollection
        ' Resolves TemplateObject.LookupClass the way GetFENRIZADisplayClassObject resolves
        ' DisplayClass: g. for Globals, otherwise a dotted path from the class object, with a
        ' collection accepted at the first or last segment. Returns Nothing when the row has no
        ' item info, no LookupClass or the path breaks. Nothing is cached.
        Dim oRowItem As QAGridItemInfo = CType(Rows(piRow).UserData, QAGridItemInfo)
        If oRowItem Is Nothing Then Return Nothing

        If oRowItem.TemplateObject.LookupClass <> "" Then
            If oRowItem.TemplateObject.LookupClass.ToLower.StartsWith("g.") Then
                'Global
                Return CType(FieldByName(Globals, Strings.Right(oRowItem.TemplateObject.LookupClass, oRowItem.TemplateObject.LookupClass.Length - 2)), IPTGBaseClassCollection)
            Else
                Dim sArray() As String = oRowItem.TemplateObject.LookupClass.Split(New Char() {"."c})
                Dim oObject As Object = FieldByName(oRowItem.ClassObject, sArray(0))
                If oObject IsNot Nothing Then
                    If GetType(IPTGBaseClassCollection).IsAssignableFrom(oObject.GetType) Then
                        Return CType(oObject, IPTGBaseClassCollection)
                    Else
                        'Set this variable so we are not dealing with ByRef issues while drilling the array
                        Dim oNewObject As Object = oObject
                        'So here we try to drill down on the object until we either reach the end or we return a null object
                        For i = 1 To sArray.Length - 1
                            oNewObject = FieldByName(oNewObject, sArray(i))
                            If oNewObject Is Nothing Then Return Nothing
                            'Object is found.  If it is the display collection (last item) than return it and we are done
                            If GetType(IPTGBaseClassCollection).IsAssignableFrom(oNewObject.GetType) Then
                                If i = sArray.Length - 1 Then
                                    Return CType(oNewObject, IPTGBaseClassCollection)
                                End If
                            End If
                        Next

                    End If
                End If
            End If
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Show the Template Edit Form for this clsQA Grid
    ''' </summary>
    ''' <param name="piStartupRow"></param>
    ''' <returns></returns>
    Public Function EditTemplate(ByVal piStartupRow As Integer) As Boolean

        ' Opens the template editor on this grid's template with the same source objects and
        ' starting row. The grid is rebuilt when the editor returns OK, and True is returned only
        ' then.
        Dim bRet As Boolean = False
        Dim f As New frmTemplateEditor(Me.Template)


        'The QA Grid can have N Objects Dimentioned to it...
        For Each o As Object In Me.SourceObjects
            f.SourceObjects.Add(o)
        Next

        f.TemplateEditor.StartupRow = piStartupRow
        Dim dgResult As DialogResult = f.ShowDialog()
        If dgResult = Windows.Forms.DialogResult.OK Then
            Me.RebuildQA()
            bRet = True
        End If
        f.Dispose()
        Return bRet
    End Function

    Private Sub PTGQAGrid_BeforeRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles Me.BeforeRowColChange
        ' Runs only on the normal two-column layout with at least one data row. The cell being
        ' left gets its own style back, because the cell being entered is given the shared
        ' Highlight style further down.
        If Me.Cols.Count <> 2 OrElse Me.Rows.Count <= Me.Rows.Fixed Then Exit Sub

        If e.OldRange.r1 >= Me.Rows.Fixed AndAlso e.OldRange.r1 < Me.Rows.Count Then
            ' A styled non-header answer cell is restored as RebuildQA would set it: ReadOnly or
            ' the table_field style, date limits on a court date box, the lookup icon, Boolean
            ' image alignment and DataFormat.
            If e.OldRange.r1 >= Me.Rows.Fixed AndAlso Not Me.GetCellStyle(e.OldRange.r1, 1) Is Nothing AndAlso Me.GetCellStyle(e.OldRange.r1, 1).Name.ToLower <> "header" Then
                'FIXES left over style after deserialize of grid
                Dim oQAInfo As QAGridItemInfo = TryCast(Me.Rows(e.OldRange.r1).UserData, QAGridItemInfo)

                If oQAInfo IsNot Nothing Then
                    Dim cs As CellStyle = Nothing

                    Dim cr As CellRange = Me.GetCellRange(e.OldRange.r1, 1)
                    Select Case oQAInfo.TemplateObject.ObjectType.ToLower
                        Case "header"
                            cs = Me.Styles("Header")

                        Case Else
                            If oQAInfo.TemplateObject IsNot Nothing AndAlso oQAInfo.TemplateObject.FieldReadOnly Then
                                cs = Me.Styles("ReadOnly")
                                cs.Font = GetFontForTQACol(oQAInfo)
                                cs.BackColor = Color.AliceBlue
                                cs.Border.Color = Color.AliceBlue

                            Else
                                cs = Me.Styles(oQAInfo.TemplateObject.FieldTableName & "_" & oQAInfo.FieldName)
                            End If

                            If cs Is Nothing Then
                                cs = Styles.Add(oQAInfo.TemplateObject.FieldTableName & "_" & oQAInfo.FieldName)
                            End If
                            cs.TextAlign = TextAlignEnum.LeftCenter

                            If oQAInfo.ValueType Is GetType(Date) = True AndAlso TypeOf Me.Rows(e.OldRange.r1).Editor Is FENRIZADateBox Then
                                Dim oDateBox As FENRIZADateBox = CType(Me.Rows(e.OldRange.r1).Editor, FENRIZADateBox)
                                oDateBox.MaxDate = oQAInfo.TemplateObject.RestrictionMaxDate
                                oDateBox.MinDate = oQAInfo.TemplateObject.RestrictionMinDate
                            End If

                            If oQAInfo.SupportsLookup Then
                                cs.BackgroundImage = My.Resources.Window_Search_16
                                cs.BackgroundImageLayout = ImageAlignEnum.RightCenter
                            End If

                            If oQAInfo.ValueType Is GetType(Boolean) Then
                                cs.ImageAlign = ImageAlignEnum.LeftCenter
                            End If

                    End Select
                    If oQAInfo.TemplateObject.DataFormat <> "" Then
                        cs.Format = oQAInfo.TemplateObject.DataFormat
                    End If

                    cr.Style = cs

                    If oQAInfo.SupportsLookup Then
                        cr.StyleNew.BackgroundImage = My.Resources.Window_Search_16
                        cr.StyleNew.BackgroundImageLayout = ImageAlignEnum.RightCenter
                    End If
                End If
            Else
                ' A cell without a style is set to Normal; a header cell keeps its style.
                If e.OldRange.r1 > 0 Then
                    If Me.GetCellStyle(e.OldRange.r1, 1) Is Nothing OrElse Me.GetCellStyle(e.OldRange.r1, 1).Name.ToLower <> "header" Then
                        Me.SetCellStyle(e.OldRange.r1, 1, Me.Styles.Normal)
                    End If
                End If
            End If
        End If

        If e.NewRange.r1 >= Me.Rows.Fixed AndAlso e.NewRange.r1 < Me.Rows.Count Then
            ' The entered cell gets Highlight only if it already has a style that is neither
            ' Header nor ReadOnly.
            If e.NewRange.r1 >= Me.Rows.Fixed AndAlso Not Me.GetCellStyle(e.NewRange.r1, 1) Is Nothing AndAlso Me.GetCellStyle(e.NewRange.r1, 1).Name.ToLower <> "header" AndAlso Me.GetCellStyle(e.NewRange.r1, 1).Name.ToLower <> "readonly" Then
                If e.NewRange.r1 > 0 Then
                    Dim oQAInfo As QAGridItemInfo = TryCast(Me.Rows(e.NewRange.r1).UserData, QAGridItemInfo)
                    If oQAInfo IsNot Nothing Then
                        ' Highlight is shared, so its image alignment, icon and font are redone on
                        ' every move. Boolean rows put the check image on the left, and other rows
                        ' put it on the right.
                        If oQAInfo.ValueType Is GetType(Boolean) Then
                            Styles.Highlight.ImageAlign = ImageAlignEnum.LeftCenter
                        Else
                            Styles.Highlight.ImageAlign = ImageAlignEnum.RightCenter
                        End If

                        If oQAInfo.SupportsLookup Then
                            Styles.Highlight.BackgroundImage = My.Resources.Window_Search_16

                            Styles.Highlight.BackgroundImageLayout = ImageAlignEnum.RightCenter
                        Else
                            Styles.Highlight.BackgroundImage = Nothing
                        End If
                        Styles.Highlight.Font = GetFontForTQACol(oQAInfo)

                        Dim Format As String
                        With e.NewRange
                            ' The display format is saved before switching to Highlight and
                            ' restored afterwards, so dates and numbers keep their format while
                            ' selected.
                            Format = .StyleDisplay.Format
                        End With

                        Me.SetCellStyle(e.NewRange.r1, 1, Me.Styles.Highlight)

                        With e.NewRange
                            .StyleDisplay.Format = Format
                        End With
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' 1 for downward, -1 for upward; it starts as downward and changes with the arrow keys.
    ''' </summary>
    Private _NavigationDirection As Integer = 1
    Private Sub PTGQAGrid_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.RowColChange
        Dim lRow As Integer = Me.Row
        Dim lCol As Integer = Me.Col
        If lRow < 0 OrElse lCol < 0 Then Exit Sub

        Dim oRange As CellRange = Me.GetCellRange(lRow, lCol)
        ' Landing on a header cell or on an AliceBlue read-only cell moves the selection one more
        ' row in the last direction. Going up from row 1 moves down instead, and going down from
        ' the last row selects cell (0,0). For example, moving down onto read-only row 3 selects
        ' row 4.
        If oRange.Style IsNot Nothing AndAlso (oRange.Style.Name.ToLower = "header" OrElse oRange.Style.BackColor = Color.AliceBlue) Then
            Select Case _NavigationDirection
                Case -1
                    If lRow >= 2 Then
                        Me.Select(lRow + _NavigationDirection, 1)
                    Else
                        Me.Select(lRow + 1, 1)
                    End If

                Case 1
                    If lRow < Rows.Count - 1 Then
                        Me.Select(lRow + _NavigationDirection, lCol)
                    Else
                        Me.Select(0, 0)
                    End If
            End Select
        End If

    End Sub

    Private Sub EditorTextBox_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles EditorTextBox.KeyDown
        ' The lookup key ends the edit with cancel set to True, discarding the typed text, then
        ' opens the lookup for the row.
        If e.KeyData = GetKeybindByName("DoLookup") Then
            If Not Me.IsDisposed AndAlso Not Me.Disposing Then

                Me.FinishEditing(True)
                LaunchLookup(Me.Row)
            End If
        End If
    End Sub

    Private Sub EditorTextBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles EditorTextBox.KeyPress
        ' Control characters such as Backspace pass through untouched.
        If Asc(e.KeyChar) < 32 Then
            Exit Sub
        End If
        Dim oTextBox As TextBox = CType(sender, TextBox)

        ' Builds the text as it will be after this key replaces the selection: Gu with the caret
        ' at 2 and no selection, plus i, gives Gui.
        Dim sResult As String = oTextBox.Text.Substring(0, oTextBox.SelectionStart) & e.KeyChar & oTextBox.Text.Substring(oTextBox.SelectionStart + oTextBox.SelectionLength, oTextBox.Text.Length - (oTextBox.SelectionStart + oTextBox.SelectionLength))


        ' Keys that would leave no autocomplete entry starting with the text are swallowed with a
        ' beep.
        If StartsWithOk(sResult, oTextBox) = False Then
            e.Handled = True
            Beep()
        End If
    End Sub

    Protected Shared Function StartsWithOk(ByVal psString As String, ByVal tControl As TextBox) As Boolean
        ' Compares lower-cased text against each entry; an empty entry list rejects every key.
        Dim lmax As Integer = (tControl.AutoCompleteCustomSource.Count - 1)

        psString = psString.ToLower
        Dim stext As String = String.Empty

        If lmax >= 0 Then
            For i = 0 To lmax
                stext = tControl.AutoCompleteCustomSource.Item(i).ToLower
                If stext.StartsWith(psString) Then
                    Return True
                End If
            Next
        End If

        Return False
    End Function

    Private Sub EditorDateBox_KeyDown(sender As Object, e As KeyEventArgs) Handles EditorDateBox.KeyDown
        Select Case e.KeyData
            ' Return in the date box commits the edit and is marked handled.
            Case Keys.Return
                If Not Me.IsDisposed AndAlso Not Me.Disposing Then

                    Me.FinishEditing()
                    e.Handled = True
                End If
        End Select
    End Sub

    Public Sub SetValidateCitationDelegate(ByVal pdel As ValidateCitationNumber)
        ' Used by AfterEdit to validate CitationNumber entries; Nothing turns validation off.
        _delValidateCitationNumber = pdel
    End Sub

    Public Sub SetShowSentenceStatusFormDelegate(ByVal pdel As ShowSentenceStatusForm)
        ' Used by LaunchLookup for sentence status lookup buttons; Nothing makes those buttons do
        ' nothing.
        _delShowSentenceStatus = pdel
    End Sub
#End Region

End Class
