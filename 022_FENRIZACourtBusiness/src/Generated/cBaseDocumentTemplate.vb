' Generated layer of the court's business objects: the columns of tblDocumentTemplate as properties.
' The business rules of cDocumentTemplate, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps a row of tblDocumentTemplate onto an object. The key is read and written through the
    ''' inherited ID, and each column goes through GetValue and SetValue under its literal column
    ''' name, converted by a helper for its type. Two columns need more than a plain conversion:
    ''' FileContent is cast straight to a byte array, and UniqueId is stored as text but handed out
    ''' as a Guid. cDocumentTemplate adds nothing beyond constructors that pass through to the base.
    ''' </summary>
    <FENRIZATableInfo("tblDocumentTemplate")>
    Public Class cBaseDocumentTemplate
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        Public Property DocumentTemplateID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Title As String
            Get
                Return CStrFromObj(GetValue("Title"))
            End Get
            Set(ByVal value As String)
                SetValue("Title", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ActionID As Integer
            Get
                Return CIntFromObj(GetValue("ActionID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ActionID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Description As String
            Get
                Return CStrFromObj(GetValue("Description"))
            End Get
            Set(ByVal value As String)
                SetValue("Description", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property Type As Integer
            Get
                Return CIntFromObj(GetValue("Type"))
            End Get
            Set(ByVal value As Integer)
                SetValue("Type", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property PromptForCaseEvent As Boolean
            Get
                Return CBoolFromObj(GetValue("PromptForCaseEvent"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("PromptForCaseEvent", value)
            End Set
        End Property

        <DBColumn("varbinary")>
        Public Overridable Property FileContent As Byte()
            Get
                ' CType does no conversion here: a stored Nothing comes back as Nothing, and a
                ' value of any type other than Byte() raises InvalidCastException.
                Return CType(GetValue("FileContent"), Byte())
            End Get
            Set(ByVal value As Byte())
                SetValue("FileContent", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property UniqueId As Guid
            Get
                Dim lID As Guid
                ' TryParse sets lID to Guid.Empty when the text is missing or not a Guid, so a
                ' malformed value is returned as Guid.Empty rather than raising an error.
                Guid.TryParse(CStrFromObj(GetValue("UniqueId")), lID)
                Return lID
            End Get
            Set(ByVal value As Guid)
                ' ToString writes the 36-character hyphenated form, which the getter's TryParse
                ' reads back unchanged.
                SetValue("UniqueId", value.ToString)
            End Set
        End Property

        ''' <summary>
        ''' Unlike PartyID in cBaseDocumentSignature, this column is nvarchar and is passed through
        ''' as a String, so it is compared as text.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property PartyId As String
            Get
                Return CStrFromObj(GetValue("PartyId"))
            End Get
            Set(ByVal value As String)
                SetValue("PartyId", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property FieldList As String
            Get
                Return CStrFromObj(GetValue("FieldList"))
            End Get
            Set(ByVal value As String)
                SetValue("FieldList", value)
            End Set
        End Property

    End Class

    Partial Public Class cDocumentTemplate
        Inherits cBaseDocumentTemplate

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
