Imports FENRIZA.SharedRemoting
Imports FENRIZA.FENRIZALib
Imports FENRIZA.DradaNo
Imports System.ComponentModel
Imports FENRIZA.Court.Business
''' <summary>
''' Label that shows the display text of the lookup item whose value field matches Value, not Value
''' itself. It can follow a selected object through its PropertyChanged event.
''' </summary>
<Description("Independant Label that allows a lookup/code collection to populate a description from another value."), System.Drawing.ToolboxBitmapAttribute(GetType(PTGINDTranslatedLabel), "FENRIZAIndTranslatedLabel.bmp")> _
Public Class PTGINDTranslatedLabel
    Inherits System.Windows.Forms.Label

    Implements DradaNo.IPTGIndependantObjectSupport
    Implements DradaNo.IPTGDisplayFieldSupport
    'The FENRIZAFilterValue system is complicated.  It has to be an object.  If it isn't an object, then the designer won't treat it as 
    'needing persistence (Thus the developer will need to write code that resets the value)
    'If it IS an object (and we create it at declaration time) it will not serialize until we ADD something to it (Example: LookupField1 = "TACN")
    'Tha latter situation is how the property will almost always end up being.  So once you do this we can use setDefault() to set defaults
    'and shouldSerialize() to determine if we've changed it.  We can't use defaults through the property args because of the 
    'hybrid nature set above
    Protected _ListFilter As New FENRIZAFilterValue()
    ''' <summary>
    ''' Sets up the lookup from the field default for the selected object's table and
    ''' FENRIZAValueFieldName. Returns False after logging a warning when the object is not a
    ''' FENRIZABaseClassItem or any setting is missing or invalid. Returns True without changing
    ''' anything when the field default names no lookup table.
    ''' </summary>
    Public Function SetTranslationFromFieldDefaults() As Boolean
        If TypeOf (FENRIZASelectedObject) Is FENRIZABaseClassItem Then
            Dim o As FENRIZABaseClassItem = CType(FENRIZASelectedObject, FENRIZABaseClassItem)
            Dim FD As cFieldDefault = Globals.FieldDefaults_GetByTableNameFieldName(o.GetTableName, FENRIZAValueFieldName)
            If FD Is Nothing Then
                Globals.LogMessage(o.GetTableName & "." & FENRIZAValueFieldName & " has not Field Default value in tblFieldDefaults!", Nothing, TraceEventType.Warning, False)
                Return False
            End If
            Dim sMissing As String = ""
            ' IsNullOrEmpty lets a whitespace-only table name through, and the Trim check below
            ' then reports it as missing.
            If Not String.IsNullOrEmpty(FD.LookupTable) Then
                If FD.LookupValueField.Trim = "" Then
                    sMissing &= "LookupValueField"
                End If
                If FD.LookupTable.Trim = "" Then
                    If sMissing.Length > 0 Then sMissing &= ", "
                    sMissing &= "LookupTable"
                End If
                If FD.LookupDisplayField.Trim = "" Then
                    If sMissing.Length > 0 Then sMissing &= ", "
                    sMissing &= "LookupDisplayField"
                End If
                ' All missing names go into one warning, e.g. "LookupValueField,
                ' LookupDisplayField".
                If sMissing <> "" Then
                    Globals.LogMessage("Field Default for: " & o.GetTableName & "." & FENRIZAValueFieldName & " has missing " & sMissing & "!", Nothing, TraceEventType.Warning, False)
                    Return False
                End If

                ' These are assigned before the later checks, so a False return further down still
                ' leaves them changed.
                FENRIZALookupValueField = FD.LookupValueField
                ' The description field wins. The display field is used only when the description
                ' field is empty.
                FENRIZADisplayField = FD.LookupDescriptionField
                If FENRIZADisplayField = "" Then FENRIZADisplayField = FD.LookupDisplayField
                Dim sDisplayClass As String = ""
                ' The match ignores case, so "TBLPARTY" is treated the same way.
                If FD.LookupTable.ToLower = "tblparty" Then
                    'tblParty has different classes assigned to various codes depending on the party type
                    'So, we need the group field to extract the one we need.
                    sDisplayClass = FD.LookupGroup
                    If sDisplayClass.Trim = "" Then
                        Globals.LogMessage("Field Default for: " & FD.FieldTableName & "." & FENRIZAValueFieldName & " referneces a tblParty lookup but has nothing in the LookupGroup field!", Nothing, TraceEventType.Warning, False)
                        Return False
                    End If
                End If
                Try
                    ' sDisplayClass stays empty for every table except tblParty.
                    FENRIZADisplayClassObject = Globals.GetGlobalFromTableName(FD.LookupTable, sDisplayClass, "", "")
                Catch ex As Exception
                    Globals.LogMessage("Field Default for: " & FD.FieldTableName & "." & FENRIZAValueFieldName & " could not find Global Table Name!  " & ex.Message, ex, TraceEventType.Warning, False)
                    Return False
                End Try
                If FENRIZADisplayClassObject Is Nothing Then
                    Globals.LogMessage("Field Default for: " & FD.FieldTableName & "." & FD.FieldName & " has invalid Lookup Table (Not in globals): " & FD.LookupTable & "!", Nothing, TraceEventType.Warning, False)
                    Return False
                End If
                'Make sure all the fields exist in our globals table
                If Not FieldExists(FENRIZADisplayClassObject.GetSingleItemType, FD.LookupValueField) Then
                    ' sMissing is empty here because any earlier entry already returned. It is
                    ' reused to collect fields that the item type lacks.
                    If sMissing.Length > 0 Then sMissing &= ", "
                    sMissing &= "LookupValueField: """ & FD.LookupValueField & """ Not found"
                End If
                If Not FieldExists(FENRIZADisplayClassObject.GetSingleItemType, FD.LookupDisplayField) Then
                    If sMissing.Length > 0 Then sMissing &= ", "
                    sMissing &= "LookupDisplayField: """ & FD.LookupDisplayField & """ Not found"
                End If
                If FD.LookupDescriptionField.Trim <> "" Then
                    If Not FieldExists(FENRIZADisplayClassObject.GetSingleItemType, FD.LookupDescriptionField) Then
                        If sMissing.Length > 0 Then sMissing &= ", "
                        sMissing &= "LookupDescriptionField: """ & FD.LookupDescriptionField & """ Not found"
                    End If
                End If
                If sMissing <> "" Then
                    Globals.LogMessage("Field Default for: " & FD.FieldTableName & "." & FENRIZAValueFieldName & " has invalid fields: " & sMissing & "!", Nothing, TraceEventType.Warning, False)
                    Return False
                End If
                'Note:  Filters are disabled for group as this is redundant and would be handled by the group filtering in global lists
                'and the filter field for a group filter has to be delimited by plus instead of comma
                If FD.LookupTable.ToLower <> "tblparty" Then
                    ' Skipped for tblParty, where the group already chose the display class. The
                    ' filter there keeps whatever it held before.
                    FENRIZAFilter.Value = FD.LookupGroup
                    FENRIZAFilter.ComparisonType = ComparisonTypes.EqualsExact
                    FENRIZAFilter.Field = FD.LookupGroupField

                    ' The Nothing check comes first so Trim is never called on a null value. A
                    ' blank group clears Field, so no group column is left paired with an empty
                    ' value.
                    If FENRIZAFilter.Value Is Nothing OrElse FENRIZAFilter.Value.Trim = "" Then FENRIZAFilter.Field = ""
                End If
            End If
        Else
            Return False
        End If
        Return True
    End Function
    Public Sub Init()
        ' Without a selected object, Value keeps its current content.
        If FENRIZASelectedObject Is Nothing Then Exit Sub
        Value = FieldByName(FENRIZASelectedObject, FENRIZAValueFieldName)
    End Sub

    'Handle Expanding this into the auto databind for you semi automatically
    'Assuming someone set the SourceObject property (which is the default property for a custom databind type like this)
    Public Sub HandleAutoBinding(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)
        ' Property names are compared without regard to case. Changes to any other property are
        ' ignored.
        If e.PropertyName.ToLower = FENRIZAValueFieldName.ToLower Then
            Value = FieldByName(sender, FENRIZAValueFieldName)
        End If
    End Sub
#Region "Paint Properties"
    'Paint properties would be added here.  For this example, there are none needed
#End Region

#Region "Global Value Translation code (Ind Object Links up to Global list for all the values)"

    'The select object would be the Global Value translation object.  
    'Declare the field type the object represents so you get intellisense, and then cast it in the property value
    'Declare a FENRIZABaseClassItem, and then cast it in the property value
    <Description("Field to Display With (Need to Also Set FENRIZADisplayClass).")> _
    <Editor(GetType(FENRIZA.GalsaLix.FENRIZASingleClassFieldSelectorWithGlobals), GetType(System.Drawing.Design.UITypeEditor))> _
    <System.ComponentModel.Category("FENRIZA Ind TransText")> _
    <System.ComponentModel.DefaultValue("")> _
    Public Property FENRIZALookupDisplayField() As String
        Get
            Return _FENRIZALookupDisplayField
        End Get
        Set(value As String)
            If _FENRIZALookupDisplayField <> value Then
                _FENRIZALookupDisplayField = value
                ' Site is set while the control sits on a design surface, so the text is
                ' recomputed only at run time, and never while the control has focus.
                If Me.Site Is Nothing Then
                    If Not Me.Focused Then
                        Me.Text = DoConversion()
                    End If
                End If
            End If
        End Set
    End Property

    <System.ComponentModel.Description("Get or set the Null Text displayed when an item is null or 0")> _
    <System.ComponentModel.DefaultValue("")> _
    <System.ComponentModel.Category("FENRIZA Ind TransText")> _
    Public Property NULLText() As String
        Get
            Return _NULLText
        End Get
        Set(value As String)
            _NULLText = value
        End Set
    End Property
    Protected _SelectedObject As Object = Nothing
    Public Property FENRIZASelectedObject() As Object Implements DradaNo.IPTGIndependantObjectSupport.FENRIZASelectedObject
        Get
            Return _SelectedObject
        End Get
        Set(ByVal value As Object)
            ' Only replacing an existing object recomputes the text. The first assignment leaves
            ' that to Init or Value.
            Dim OldValue As Boolean = _SelectedObject IsNot Nothing

            ' The handler is removed from the old object before the swap, so a replaced object no
            ' longer pushes changes into this label.
            If TypeOf _SelectedObject Is FENRIZABaseClassItem Then RemoveHandler CType(_SelectedObject, FENRIZABaseClassItem).PropertyChanged, AddressOf HandleAutoBinding
            _SelectedObject = value
            If TypeOf _SelectedObject Is FENRIZABaseClassItem Then AddHandler CType(_SelectedObject, FENRIZABaseClassItem).PropertyChanged, AddressOf HandleAutoBinding
            If OldValue Then
                MyBase.Text = DoConversion()
            End If
        End Set
    End Property

    <Description("Property/Global To Get Display Source Data"), System.ComponentModel.Category("FENRIZA Ind TransText")> _
    Public Property FENRIZADisplayClassObject() As IPTGBaseClassCollection
        Get
            Return _FENRIZADisplayClassObject
        End Get
        Set(ByVal value As IPTGBaseClassCollection)
            ' Same reference: skip the recompute.
            If value Is _FENRIZADisplayClassObject Then Exit Property
            _FENRIZADisplayClassObject = value
            If Me.Site Is Nothing Then
                If Not Me.Focused Then
                    Me.Text = DoConversion()
                End If
            End If
        End Set
    End Property
    Public Property FENRIZAValueFieldName() As String Implements DradaNo.IPTGIndependantObjectSupport.FENRIZAValueFieldName
        Get
            Return _ValueFieldName
        End Get
        Set(ByVal value As String)
            If value = _ValueFieldName Then Exit Property
            _ValueFieldName = value
            ' This setter has no Site check, so the text is also recomputed on the design surface.
            If Not Me.Focused Then
                MyBase.Text = DoConversion()
            End If
        End Set
    End Property
    Protected _ValueFieldName As String = String.Empty

    'Xtra properties that are not native in IPTGDisplayFieldSupport and IPTGIndependantObjectSupport
    'These are for the Lookup lst data
    <Description("Filter Settings for the list, if applicable"), System.ComponentModel.Category("FENRIZA Label"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property FENRIZAFilter() As FENRIZAFilterValue
        Get
            Return _ListFilter
        End Get
    End Property

    <Description("Value to actually set, it will translate to the proper display text"), System.ComponentModel.Category("FENRIZA Label")> _
    Public Property Value() As Object
        Get
            Return _Value
        End Get
        Set(ByVal value As Object)
            ' There is no equality check, so every assignment recomputes the text at run time.
            _Value = value
            If Me.Site Is Nothing Then
                MyBase.Text = DoConversion()
            End If
        End Set
    End Property
    Protected _Value As Object = Nothing
    Protected _FENRIZALookupValueField As String = String.Empty
    Protected _DisplayClass As String = String.Empty
    Protected _InvalidItemText As String = String.Empty

    <Description("Text to display if invalid"), System.ComponentModel.Category("FENRIZA Label"), System.ComponentModel.DefaultValue("")> _
    Public Property InvalidItemText() As String
        Get
            Return _InvalidItemText
        End Get
        Set(ByVal value As String)
            _InvalidItemText = value
        End Set
    End Property

    Protected _bBeepOnError As Boolean = True
    Protected _FENRIZADisplayClassObject As IPTGBaseClassCollection
    Protected _bShowMessageBoxOnError As Boolean = True
    Protected _ErrorText As String = String.Empty
    Protected _LookupDescriptionField As String = String.Empty
    Protected _FENRIZALookupDisplayField As String = String.Empty
    <Description("Field to Display With (Need to Also Set FENRIZADisplayClass)."), Editor(GetType(FENRIZA.GalsaLix.FENRIZASingleClassFieldSelectorWithGlobals), GetType(System.Drawing.Design.UITypeEditor)), _
        System.ComponentModel.Category("FENRIZA Label"), System.ComponentModel.DefaultValue("")> _
    Public Property FENRIZADisplayField() As String
        Get
            Return _LookupDescriptionField
        End Get
        Set(ByVal value As String)
            _LookupDescriptionField = value
        End Set
    End Property
    Protected _EnforceList As Boolean = True
    Protected _AllowNull As Boolean = True
    Protected _NULLText As String = ""

    Public Property FENRIZADisplayClass() As String Implements DradaNo.IPTGDisplayFieldSupport.FENRIZADisplayClass
        Get
            Return _DisplayClass
        End Get
        Set(ByVal value As String)
            _DisplayClass = value
        End Set
    End Property

    Public Property FENRIZALookupValueField() As String Implements DradaNo.IPTGDisplayFieldSupport.FENRIZALookupValueField
        Get
            Return _FENRIZALookupValueField
        End Get
        Set(ByVal value As String)
            _FENRIZALookupValueField = value
            If Me.Site Is Nothing Then
                MyBase.Text = DoConversion()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Returns "{Loading...}" until a display collection is assigned, and NULLText when no item
    ''' matches Value under FENRIZAFilter. Otherwise it returns the matched item's
    ''' FENRIZADisplayField.
    ''' </summary>
    Public Function DoConversion() As String
        Dim dataclass As IPTGBaseClassCollection = GetFENRIZADisplayClassObject()
        If dataclass IsNot Nothing Then
            Dim item As FENRIZABaseClassItem = dataclass.GetItemByFieldValue(FENRIZALookupValueField, Value, FENRIZAFilter)
            If item Is Nothing Then
                Return NULLText
            Else
                Return GetString(item.FieldByName(FENRIZADisplayField), "")
            End If
        End If
        Return "{Loading...}"
    End Function

    Public Function GetFENRIZADisplayClassObject() As IPTGBaseClassCollection
        Return FENRIZADisplayClassObject
    End Function
#End Region

    ''' <summary>
    ''' The text is recomputed before the base repaint so that the repaint shows the current
    ''' translation.
    ''' </summary>
    Public Overrides Sub Refresh()
        MyBase.Text = DoConversion()
        MyBase.Refresh()
    End Sub

    ''' <summary>
    ''' Unhooks PropertyChanged, because the selected object's event would otherwise keep a
    ''' reference to this disposed label and keep calling into it.
    ''' </summary>
    Private Sub PTGINDTranslatedLabel_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If _SelectedObject IsNot Nothing Then
            If TypeOf _SelectedObject Is FENRIZABaseClassItem Then RemoveHandler CType(_SelectedObject, FENRIZABaseClassItem).PropertyChanged, AddressOf HandleAutoBinding
            _SelectedObject = Nothing
        End If
        _FENRIZADisplayClassObject = Nothing
    End Sub
End Class
