' Generated layer of the court's business objects: the columns of tblCasePartyType as properties.
' The business rules of cCasePartyType, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    <FENRIZATableInfo("tblCasePartyType")>
    Public Class cBaseCasePartyType
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        Public Property CasePartyTypeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property SpecialUseCode As String
            Get
                Return CStrFromObj(GetValue("SpecialUseCode"))
            End Get
            Set(ByVal value As String)
                SetValue("SpecialUseCode", value)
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
        Public Overridable Property SearchByPartyType As String
            Get
                Return CStrFromObj(GetValue("SearchByPartyType"))
            End Get
            Set(ByVal value As String)
                SetValue("SearchByPartyType", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CourtTypeID As Integer
            Get
                Return CIntFromObj(GetValue("CourtTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CourtTypeID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseTypeID As Integer
            Get
                Return CIntFromObj(GetValue("CaseTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseTypeID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property PresentationOrder As Integer
            Get
                Return CIntFromObj(GetValue("PresentationOrder"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PresentationOrder", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property Active As Boolean
            Get
                Return CBoolFromObj(GetValue("Active"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Active", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property AllowPrimaryPartyType As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowPrimaryPartyType"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AllowPrimaryPartyType", value)
            End Set
        End Property

    End Class

    Partial Public Class cCasePartyType
        Inherits cBaseCasePartyType

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCasePartyTypes
        Inherits FENRIZABaseClassCollection(Of cCasePartyType)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
