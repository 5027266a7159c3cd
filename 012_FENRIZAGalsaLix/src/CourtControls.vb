' Three court controls sit on DradaNo base controls. CourtDateBox stores its date and copies it
' into a child date picker and a text box, then raises ValueChanged. CourtTranslatedLabel turns
' its display-class name into a collection and caches it until that name changes. CourtComboBox
' refills itself from the collection that GetFENRIZADisplayClassObject returns and restores the
' earlier selection.
Imports System.ComponentModel
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business

''' <summary>
''' The court's date box: Value is the date shown, Date.MinValue when the box is empty.
''' </summary>
Public Class CourtDateBox
    Inherits DradaNo.FENRIZADateBox

    <Description("Date Value"), Category("FENRIZA Date")> _
    Public Overrides Property Value() As Date
        Get
            Return _DateValue
        End Get
        Set(ByVal value As Date)
            ' Assigning the date already held returns here, so the picker and text are not
            ' rewritten and no ValueChanged is raised.
            If _DateValue = value Then Exit Property
            _DateValue = value
            ' The flag is true only while the picker is written, which marks that write as coming
            ' from Value.
            _bSuppressDTPValueChange = True
            ' Date.MinValue clears the picker by passing Nothing. CObj boxes any other date so
            ' both branches are Object.
            ChildDateBox.Value = If(value = Date.MinValue, Nothing, CObj(value))
            _bSuppressDTPValueChange = False
            ' The text uses a two-digit month and day and a four-digit year, and is empty for
            ' Date.MinValue.
            SetDateTextBox(If(value = Date.MinValue, "", value.ToString("MM/dd/yyyy")))
            ' ValueChanged is raised last, so handlers see the stored value, the picker and the
            ' text already updated.
            _bChanged = False
            RaiseEventValueChanged(EventArgs.Empty)
        End Set
    End Property

End Class

''' <summary>
''' The court's translated label: "G.List" names a list of the court's globals, "tblTable.Field"
''' the lookup of that field's default.
''' </summary>
Public Class CourtTranslatedLabel
    Inherits DradaNo.FENRIZATranslatedLabel

    Private _FENRIZADisplayClass As String = ""
    <Description("Property/Global To Get Display Source Data"), Category("FENRIZA Label")> _
    Public Overrides Property FENRIZADisplayClass() As String
        Get
            Return _FENRIZADisplayClass
        End Get
        Set(ByVal value As String)
            ' Only a different name drops the cached collection, so the next lookup resolves
            ' again.
            If value <> _FENRIZADisplayClass Then
                _DisplayClassObject = Nothing
                _FENRIZADisplayClass = value
            End If
        End Set
    End Property

    Private _FENRIZAValueMember As String
    <Description("Field That Links the Display Value to Actual Value"), Category("FENRIZA Label")> _
    Public Overrides Property FENRIZAValueMember() As String
        Get
            Return _FENRIZAValueMember
        End Get
        Set(ByVal value As String)
            _FENRIZAValueMember = value
        End Set
    End Property

    Public Overrides Function GetFENRIZADisplayClassObject() As IPTGBaseClassCollection
        ' Once a collection is cached, or while no display class is set, the cache is returned as
        ' it stands.
        If _DisplayClassObject IsNot Nothing OrElse FENRIZADisplayClass = "" Then Return _DisplayClassObject
        Dim pItem As DradaNo.FENRIZABaseSingleUC = ParentUCSingleItem()
        ' Without a parent item that has a class object, Nothing is returned and nothing is
        ' cached, so a later call tries again.
        If pItem Is Nothing OrElse pItem.ClassObject Is Nothing Then Return Nothing
        Dim globalClass As Object = pItem.ClassObject.GetGlobalClass
        ' The "g." prefix is matched case-insensitively. "G.Courts" reads the member "Courts" of
        ' the global class.
        If FENRIZADisplayClass.ToLower.StartsWith("g.") Then
            _DisplayClassObject = CType(FENRIZALib.Shared.FieldByName(globalClass, FENRIZADisplayClass.Substring(2)), IPTGBaseClassCollection)
        ElseIf TypeOf globalClass Is cGlobal AndAlso FENRIZADisplayClass.StartsWith("tbl") Then
            Dim values As String() = FENRIZADisplayClass.Split("."c)
            ' "tblCase.Status" gives table "tblCase" and field "Status". A name with no dot or
            ' with two dots caches nothing.
            If values.Length = 2 Then
                Dim fldDef As cFieldDefault = CType(globalClass, cGlobal).FieldDefaults_GetByFieldNameFieldTableName(values(1).Trim, values(0).Trim)
                If fldDef IsNot Nothing Then _DisplayClassObject = CType(globalClass, cGlobal).GetGlobalFromTableName(fldDef.LookupTable)
            End If
        End If
        Return _DisplayClassObject
    End Function

End Class

''' <summary>
''' The court's combo box: Repopulate fills it from the list that FENRIZADisplayClass names.
''' </summary>
Public Class CourtComboBox
    Inherits DradaNo.FENRIZAComboBox

    Private _FENRIZADisplayClass As String = ""
    <Description("Property/Global To Get Display Source Data"), Category("FENRIZA ComboBox")> _
    Public Overrides Property FENRIZADisplayClass() As String
        Get
            Return _FENRIZADisplayClass
        End Get
        Set(ByVal value As String)
            If value <> _FENRIZADisplayClass Then
                _DisplayClassObject = Nothing
                _FENRIZADisplayClass = value
            End If
        End Set
    End Property

    Private _FENRIZADisplayMember As String = ""
    <Description("Field to Display With (Need to Also Set FENRIZADisplayClass)."), Category("FENRIZA ComboBox")> _
    Public Overrides Property FENRIZADisplayMember() As String
        Get
            Return _FENRIZADisplayMember
        End Get
        Set(ByVal value As String)
            _FENRIZADisplayMember = value
        End Set
    End Property

    Private _FENRIZAValueMember As String = ""
    <Description("Field That Links the Display Value to Actual Value"), Category("FENRIZA ComboBox")> _
    Public Overrides Property FENRIZAValueMember() As String
        Get
            Return _FENRIZAValueMember
        End Get
        Set(ByVal value As String)
            _FENRIZAValueMember = value
        End Set
    End Property

    ''' <summary>Fills the list again from the display class; returns the number of items.</summary>
    Public Overrides Function Repopulate() As Integer
        Dim classObject As IPTGBaseClassCollection = GetFENRIZADisplayClassObject()
        ' Without a collection the list is left as it is and 0 is returned.
        If classObject Is Nothing Then Return 0
        ' The selection is read before the refill so it can be put back afterwards.
        Dim selected As Object = Me.SelectedValue
        ' SelectedValueChanged, which the binding writes back on, is held while the list fills.
        _IsPopulating = True
        Me.DisplayMember = FENRIZADisplayMember
        Me.ValueMember = FENRIZAValueMember
        GetFENRIZADataSource(classObject)
        ' As under Windows, the refilled list keeps no item unless one was chosen before.
        If selected IsNot Nothing Then Me.SelectedValue = selected Else Me.SelectedIndex = -1
        ' The flag is lowered only after the selection is restored, so that restore also counts as
        ' population.
        _IsPopulating = False
        _PopulationOccurred = True
        Return Me.Items.Count
    End Function

End Class
