' Templates by group (the citation templates), the document templates' prompts and docket code,
' and the event types' auto-complete list.
Namespace FENRIZA.Court.Business

    ''' <summary>How a document template's prompt takes the items chosen for it.</summary>
    Public Enum DocumentTemplatePromptSelectionType
        IndividualValue = 0
        List = 1
        Collection = 2
        StaysTogether = 3
    End Enum

    Partial Public Class cTemplate
        <DBColumn("bit")>
        Public Property DefaultTemplate As Boolean
            Get
                Return CBoolFromObj(GetValue("DefaultTemplate"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("DefaultTemplate", value)
            End Set
        End Property

    End Class

    Partial Public Class cTemplates

        ''' <summary>The templates of the group (e.g. "Citation"), in the collection's order.</summary>
        Public Function GetByGroup(ByVal pGroup As String) As List(Of cTemplate)
            Return Me.Where(Function(t) String.Equals(t.TemplateGroup, pGroup, StringComparison.OrdinalIgnoreCase)).ToList
        End Function

        ''' <summary>The uniform traffic citation template: the default of the citation templates, else the first; 0 for none.</summary>
        Public ReadOnly Property DefaultUTCTemplateID As Integer
            Get
                Dim lCitation As List(Of cTemplate) = GetByGroup("Citation")
                Dim lTemplate As cTemplate = If(lCitation.FirstOrDefault(Function(t) t.DefaultTemplate), lCitation.FirstOrDefault)
                Return If(lTemplate Is Nothing, 0, lTemplate.ID)
            End Get
        End Property

    End Class

    Partial Public Class cTemplateHighlights
        ''' <summary>The highlight by its ID: citation entry and 001 read TemplateHighlights(TemplateHighlightID), after Contains(ID).</summary>
        Default Public Shadows ReadOnly Property Item(ByVal pTemplateHighlightID As Integer) As cTemplateHighlight
            Get
                Return GetByID(pTemplateHighlightID)
            End Get
        End Property
    End Class

    Partial Public Class cDocumentTemplate
        <DBColumn("int")>
        Public Property DocketCodeId As Integer
            Get
                Return CIntFromObj(GetValue("DocketCodeId"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DocketCodeId", value)
            End Set
        End Property

        Private _Prompts As cDocumentTemplatePrompts

        ''' <summary>The prompts linked to the template (tblDocumentTemplatePromptLink).</summary>
        Public ReadOnly Property Prompts As cDocumentTemplatePrompts
            Get
                If _Prompts Is Nothing Then
                    _Prompts = New cDocumentTemplatePrompts(_DB)
                    If Not IsNew Then _Prompts.LoadBySQL("SELECT p.* FROM tblDocumentTemplatePrompt p INNER JOIN tblDocumentTemplatePromptLink l ON l.DocumentTemplatePromptID = p.DocumentTemplatePromptID WHERE l.DocumentTemplateID = @ID ORDER BY p.PromptName", _DB.Param("@ID", ID))
                End If
                Return _Prompts
            End Get
        End Property

        ''' <summary>Reads the template's prompts again (after links were added or removed).</summary>
        Public Sub RefreshPrompts()
            _Prompts = Nothing
        End Sub

    End Class

    Partial Public Class cDocumentTemplatePrompt

        <DBColumn("int")>
        Public Property SelectionType As Integer
            Get
                Return CIntFromObj(GetValue("SelectionType"))
            End Get
            Set(ByVal value As Integer)
                SetValue("SelectionType", value)
            End Set
        End Property

        Public Property SelectionTypeEnum As DocumentTemplatePromptSelectionType
            Get
                Return CType(SelectionType, DocumentTemplatePromptSelectionType)
            End Get
            Set(ByVal value As DocumentTemplatePromptSelectionType)
                SelectionType = CInt(value)
            End Set
        End Property

    End Class

    ''' <summary>Document template prompts (those linked to a template).</summary>
    Public Class cDocumentTemplatePrompts
        Inherits FENRIZABaseClassCollection(Of cDocumentTemplatePrompt)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase)
            _DB = pDataBase
        End Sub

    End Class

    Partial Public Class cEventTypes
        Implements IAutoCompleteSupport

        ''' <summary>The values of a column of the event types (those the filter lets through), for a lookup box's auto-complete.</summary>
        Public Function GetAutoCompleteData(ByVal pDisplayMember As String, ByVal pFilter As FENRIZAFilterValue) As Windows.Forms.AutoCompleteStringCollection Implements IAutoCompleteSupport.GetAutoCompleteData
            Dim lList As New Windows.Forms.AutoCompleteStringCollection
            For Each lType As cEventType In Me
                If pFilter IsNot Nothing AndAlso GetItemByFieldValue(pDisplayMember, lType.FieldByName(pDisplayMember), pFilter) Is Nothing Then Continue For
                Dim lValue As String = CStrFromObj(lType.FieldByName(pDisplayMember))
                If lValue <> "" AndAlso Not lList.Contains(lValue) Then lList.Add(lValue)
            Next
            Return lList
        End Function

    End Class

End Namespace
