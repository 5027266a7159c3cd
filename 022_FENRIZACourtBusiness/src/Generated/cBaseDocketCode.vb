' Generated layer of the court's business objects: the columns of tblDocketCode as properties.
' The business rules of cDocketCode, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' A docket code row has fifteen DBColumn properties: text fields, several bits, an Integer
    ''' CourtTypeID and two default settings. DocketCodeID maps onto the inherited ID. Each property
    ''' reads and writes its own column key through GetValue and SetValue, so the properties never
    ''' depend on one another.
    ''' </summary>
    <FENRIZATableInfo("tblDocketCode")>
    Public Class cBaseDocketCode
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database goes to the base item. GlobalClass is changed only when pGlobals is not
        ''' Nothing, and otherwise keeps its current value.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' DocketCodeID is the inherited ID under another name. It is separate from the DocketCode
        ''' text column further down.
        ''' </summary>
        Public Property DocketCodeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DocketText As String
            Get
                ' The text is read through CStrFromObj and written as given. This class does no
                ' trimming or length check.
                Return CStrFromObj(GetValue("DocketText"))
            End Get
            Set(ByVal value As String)
                SetValue("DocketText", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DocketDateDefault As String
            Get
                ' DocketDateDefault is kept as text. Unlike the datetime columns of the document
                ' rows, it gets no Date conversion and no Date.MinValue handling here.
                Return CStrFromObj(GetValue("DocketDateDefault"))
            End Get
            Set(ByVal value As String)
                SetValue("DocketDateDefault", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property RADTableName As String
            Get
                Return CStrFromObj(GetValue("RADTableName"))
            End Get
            Set(ByVal value As String)
                SetValue("RADTableName", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Category As String
            Get
                ' Category is free text in this class. No list of allowed values is checked on
                ' set.
                Return CStrFromObj(GetValue("Category"))
            End Get
            Set(ByVal value As String)
                SetValue("Category", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DefaultHideCode As Integer
            Get
                Return CIntFromObj(GetValue("DefaultHideCode"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DefaultHideCode", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DefaultHideFromWeb As Boolean
            Get
                ' The getter converts through CBoolFromObj and the setter stores the Boolean as
                ' given, so the value is read back through that helper.
                Return CBoolFromObj(GetValue("DefaultHideFromWeb"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("DefaultHideFromWeb", value)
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

        <DBColumn("nvarchar")>
        Public Overridable Property DefaultImage As String
            Get
                Return CStrFromObj(GetValue("DefaultImage"))
            End Get
            Set(ByVal value As String)
                SetValue("DefaultImage", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property Active As Boolean
            Get
                ' Active is a plain bit. This class does not filter inactive codes out of anything
                ' by itself.
                Return CBoolFromObj(GetValue("Active"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Active", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property PromptDialogue As String
            Get
                Return CStrFromObj(GetValue("PromptDialogue"))
            End Get
            Set(ByVal value As String)
                SetValue("PromptDialogue", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property AutoDocket As Boolean
            Get
                ' AutoDocket is stored independently of PromptDialogue above. Setting one does not
                ' change the other.
                Return CBoolFromObj(GetValue("AutoDocket"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AutoDocket", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DocketCode As String
            Get
                ' DocketCode is a text column, not the row key, so it can be changed without
                ' touching DocketCodeID.
                Return CStrFromObj(GetValue("DocketCode"))
            End Get
            Set(ByVal value As String)
                SetValue("DocketCode", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property ERecord As Boolean
            Get
                ' ERecord and ERecordWithCertification are two independent bits, and nothing in
                ' this class ties one to the other.
                Return CBoolFromObj(GetValue("ERecord"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ERecord", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property ERecordWithCertification As Boolean
            Get
                Return CBoolFromObj(GetValue("ERecordWithCertification"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ERecordWithCertification", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CourtTypeID As Integer
            Get
                ' CourtTypeID is read through CIntFromObj under the same key its setter writes.
                Return CIntFromObj(GetValue("CourtTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CourtTypeID", value)
            End Set
        End Property

    End Class

    Partial Public Class cDocketCode
        Inherits cBaseDocketCode

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Both arguments are passed through unchanged to cBaseDocketCode.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cDocketCodes
        Inherits cGlobalList(Of cDocketCode)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Unlike the other lists in these files, cDocketCodes derives from cGlobalList(Of
        ''' cDocketCode). It still assigns _DB itself after the implicit parameterless base
        ''' constructor, and it sets FENRIZABaseClassItem.GlobalClass when pGlobals is supplied.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The parent item is handed to the cGlobalList constructor.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
