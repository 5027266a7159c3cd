' The Word forms of the main program (010): a document template filled for a case (a version of
' the template, tblDocumentTemplateVersion), the fields and lists read from it, and the items
' chosen at its prompts.
Imports System.Xml.Serialization

Namespace FENRIZA.Court.Business

    ''' <summary>How a template field is edited.</summary>
    Public Enum FieldType
        Text = 0
        Checkbox = 1
        [Date] = 2
        Number = 3
        Money = 4
        Custom = 5
    End Enum

    ''' <summary>The kinds of document a template version is kept as.</summary>
    Public Enum DocumentType
        Word = 0
        PDF = 1
    End Enum

    ''' <summary>The items chosen at one of a template's prompts.</summary>
    Public Class DocumentTemplatePromptSelection
        Public Property DocumentTemplatePromptID As Integer
        Public Property Selections As List(Of Integer)
        Public Property AllSelections As List(Of Integer)
    End Class

    ''' <summary>The items chosen at each of a template's prompts.</summary>
    Public Class DocumentTemplatePromptSelections
        Inherits List(Of DocumentTemplatePromptSelection)
    End Class

    ''' <summary>A field of a template: its name, how it is edited, and the choices of a list field (code, text).</summary>
    Partial Public Class DocumentTemplateField
        Public Property FieldName As String = ""
        Public Property FieldType As String = ""
        Public Property FieldDefaultName As String = ""
        Public Property Prompt As Boolean
        Public Property ComboListData As Dictionary(Of String, String)
    End Class

    ''' <summary>One field of a template with the value it is filled with.</summary>
    Public Class DocumentTemplateFieldAndValue
        Public Property TemplateField As DocumentTemplateField
        Public Property Field As String
        Public Property Value As String
        Public Property Display As String
        Public Property Hidden As Boolean
        Public Property Sign As Boolean
    End Class

    ''' <summary>One value of a template's list, by the item it came from.</summary>
    Public Class DocumentTemplateListValue
        Public Property Id As Integer
        Public Property Value As String
    End Class

    ''' <summary>One list of a template (a table filled from several items) with its values.</summary>
    Public Class DocumentTemplateList
        Public Property TemplateField As DocumentTemplateField
        Public Property Field As String
        Public Property Display As String
        Public Property Values As List(Of DocumentTemplateListValue)
    End Class

    ''' <summary>The fields and lists of a template with their values.</summary>
    Public Class DocumentTemplateInformation
        Public Property SingleValues As New List(Of DocumentTemplateFieldAndValue)
        Public Property Lists As New List(Of DocumentTemplateList)
    End Class

    ''' <summary>A document template filled for a case: the version that is edited, queued, signed and completed.</summary>
    <FENRIZATableInfo("tblDocumentTemplateVersion")>
    Partial Public Class cDocumentTemplateVersion
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        <DBColumn("int")>
        Public Property DocumentTemplateId As Integer
            Get
                Return CIntFromObj(GetValue("DocumentTemplateId"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DocumentTemplateId", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property Title As String
            Get
                Return CStrFromObj(GetValue("Title"))
            End Get
            Set(ByVal value As String)
                SetValue("Title", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property Description As String
            Get
                Return CStrFromObj(GetValue("Description"))
            End Get
            Set(ByVal value As String)
                SetValue("Description", value)
            End Set
        End Property

        ''' <summary>The filled document (Base64 of the file when it was given as bytes).</summary>
        <DBColumn("nvarchar")>
        Public Property FileContent As String
            Get
                Return CStrFromObj(GetValue("FileContent"))
            End Get
            Set(ByVal value As String)
                SetValue("FileContent", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property FieldList As String
            Get
                Return CStrFromObj(GetValue("FieldList"))
            End Get
            Set(ByVal value As String)
                SetValue("FieldList", value)
            End Set
        End Property

        ''' <summary>What the document is kept as (DocumentType: "Word", "PDF").</summary>
        <DBColumn("nvarchar")>
        Public Property DocumentType As String
            Get
                Return CStrFromObj(GetValue("DocumentType"))
            End Get
            Set(ByVal value As String)
                SetValue("DocumentType", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property CaseId As Integer
            Get
                Return CIntFromObj(GetValue("CaseId"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseId", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property CaseNumber As String
            Get
                Return CStrFromObj(GetValue("CaseNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("CaseNumber", value)
            End Set
        End Property

        ''' <summary>The party (user) the version was made by.</summary>
        <DBColumn("int")>
        Public Property PartyId As Integer
            Get
                Return CIntFromObj(GetValue("PartyId"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PartyId", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property CaseEventId As Integer
            Get
                Return CIntFromObj(GetValue("CaseEventId"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseEventId", value)
            End Set
        End Property

        ''' <summary>The items chosen at the template's prompts (DocumentTemplatePromptSelections as XML); empty before any were chosen.</summary>
        <DBColumn("nvarchar")>
        Public Property PromptSelection As String
            Get
                Return CStrFromObj(GetValue("PromptSelection"))
            End Get
            Set(ByVal value As String)
                SetValue("PromptSelection", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property IsQueued As Boolean
            Get
                Return CBoolFromObj(GetValue("IsQueued"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("IsQueued", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property IsSigned As Boolean
            Get
                Return CBoolFromObj(GetValue("IsSigned"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("IsSigned", value)
            End Set
        End Property

        ''' <summary>The template the version was made from.</summary>
        Public Property Template As cDocumentTemplate
        ''' <summary>The case the version is filled for.</summary>
        Public Property TemplateCase As cCase
        ''' <summary>Set once the form has read the version's fields and asked its prompts.</summary>
        Public Property Loaded As Boolean
        Public Property FieldsLoaded As Boolean
        ''' <summary>The fields and lists as the form last read them.</summary>
        Public Property Data As DocumentTemplateInformation

        ''' <summary>The prompts of the template.</summary>
        Public ReadOnly Property Prompts As cDocumentTemplatePrompts
            Get
                Return Template?.Prompts
            End Get
        End Property

        Private _PromptSelections As DocumentTemplatePromptSelections

        ''' <summary>The items chosen at the prompts (read from PromptSelection when not set).</summary>
        Public Property PromptSelections As DocumentTemplatePromptSelections
            Get
                If _PromptSelections Is Nothing Then
                    _PromptSelections = New DocumentTemplatePromptSelections
                    If Not String.IsNullOrWhiteSpace(PromptSelection) Then
                        Using lReader As New IO.StringReader(PromptSelection)
                            _PromptSelections = CType(New XmlSerializer(GetType(DocumentTemplatePromptSelections)).Deserialize(lReader), DocumentTemplatePromptSelections)
                        End Using
                    End If
                End If
                Return _PromptSelections
            End Get
            Set(ByVal value As DocumentTemplatePromptSelections)
                _PromptSelections = value
            End Set
        End Property

        ''' <summary>Keeps the items chosen at the prompts in PromptSelection.</summary>
        Public Sub SavePromptSelections(ByVal pSelections As DocumentTemplatePromptSelections)
            _PromptSelections = pSelections
            Using lWriter As New IO.StringWriter
                Dim lSerializer As New XmlSerializer(GetType(DocumentTemplatePromptSelections))
                lSerializer.Serialize(lWriter, If(pSelections, New DocumentTemplatePromptSelections))
                PromptSelection = lWriter.ToString
            End Using
        End Sub

        ''' <summary>Stores the edited version: its title, description, document (text, or bytes kept as Base64), fields and kind.</summary>
        Public Sub UpdateDocumentTemplateVersion(ByVal pTitle As String, ByVal pDescription As String, ByVal pFileContent As Object, ByVal pFieldList As String, ByVal pDocumentType As String, Optional ByVal pSave As Boolean = True)
            Title = pTitle
            Description = pDescription
            FileContent = If(TypeOf pFileContent Is Byte(), Convert.ToBase64String(DirectCast(pFileContent, Byte())), CStrFromObj(pFileContent))
            FieldList = pFieldList
            If pDocumentType IsNot Nothing Then DocumentType = pDocumentType
            If pSave Then Save()
        End Sub

    End Class

End Namespace
