' Citation templates: the fields (template objects) a citation form asks for, and the
' highlights (regions of the scanned page) each field is read from.
Namespace FENRIZA.Court.Business

    Partial Public Class cTemplate
        ''' <summary>
        ''' Backing fields that ChildList receives together with the owning template.
        ''' </summary>
        Private _TemplateHighlights As cTemplateHighlights
        Private _TemplateObjects As cTemplateObjects

        <ForeignKeyTable("tblTemplateHighlight")>
        Public ReadOnly Property TemplateHighlights As cTemplateHighlights
            Get
                Return ChildList(_TemplateHighlights, Me)
            End Get
        End Property

        <ForeignKeyTable("tblTemplateObject")>
        Public ReadOnly Property TemplateObjects As cTemplateObjects
            Get
                Return ChildList(_TemplateObjects, Me)
            End Get
        End Property
    End Class

    Partial Public Class cTemplates
        ''' <summary>
        ''' Ignores case and returns the first match; a Nothing key matches only templates whose key
        ''' is Nothing.
        ''' </summary>
        Public Function GetByTemplateKey(ByVal pTemplateKey As String) As cTemplate
            Return Me.FirstOrDefault(Function(t) String.Equals(t.TemplateKey, pTemplateKey, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cTemplateHighlight
        Private _TemplateHighlightTemplateObjects As cTemplateHighlightTemplateObjects

        <ForeignKeyTable("tblTemplateHighlightTemplateObject")>
        Public ReadOnly Property TemplateHighlightTemplateObjects As cTemplateHighlightTemplateObjects
            Get
                Return ChildList(_TemplateHighlightTemplateObjects, Me)
            End Get
        End Property
    End Class

    Partial Public Class cTemplateHighlightTemplateObjects
        ''' <summary>
        ''' Searches only the links already loaded for this highlight; Nothing when none names the
        ''' object.
        ''' </summary>
        Public Function GetByTemplateObjectID(ByVal pTemplateObjectID As Integer) As cTemplateHighlightTemplateObject
            Return Me.FirstOrDefault(Function(o) o.TemplateObjectID = pTemplateObjectID)
        End Function
    End Class

    Partial Public Class cTemplateObject
        ''' <summary>The field default of the object's table and field.</summary>
        Public ReadOnly Property FieldDefault As cFieldDefault
            Get
                ' TryCast gives Nothing when GlobalClass is not a cGlobal, so the property returns
                ' Nothing instead of throwing. The lookup takes the field name before the table
                ' name, the reverse of GetByTableNameFieldName.
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                Return If(lGlobals Is Nothing, Nothing, lGlobals.FieldDefaults_GetByFieldNameFieldTableName(FieldName, FieldTableName))
            End Get
        End Property

        ''' <summary>Drops unsaved changes: the stored row is read again.</summary>
        Public Sub Revert()
            ' A new object has no stored row, so it is left unchanged.
            If Not IsNew Then Load(ID)
        End Sub
    End Class

    Partial Public Class cTemplateObjects
        ''' <summary>
        ''' Both names must match, ignoring case; with duplicates the first one loaded wins.
        ''' </summary>
        Public Function GetByTableNameFieldName(ByVal pFieldTableName As String, ByVal pFieldName As String) As cTemplateObject
            Return Me.FirstOrDefault(Function(o) String.Equals(o.FieldTableName, pFieldTableName, StringComparison.OrdinalIgnoreCase) AndAlso String.Equals(o.FieldName, pFieldName, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

End Namespace
