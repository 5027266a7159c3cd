' Generated layer of the court's business objects: the columns of tblCaseType as properties.
' The business rules of cCaseType, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    <FENRIZATableInfo("tblCaseType")>
    Partial Public Class cBaseCaseType
        Inherits FENRIZABaseClassItem

        ''' <summary>
        ''' Unlike the other base classes beside it, cBaseCaseType is declared Partial, so another
        ''' declaration can add members to it.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' Replaces the Shared GlobalClass only when pGlobals is given.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' An alias of the inherited ID: setting CaseTypeID sets ID.
        ''' </summary>
        Public Property CaseTypeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' Read and written under the exact column name CaseTypeWithDescription; the property adds
        ''' no formatting of its own.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property CaseTypeWithDescription As String
            Get
                Return CStrFromObj(GetValue("CaseTypeWithDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("CaseTypeWithDescription", value)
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

    End Class

    Partial Public Class cCaseType
        Inherits cBaseCaseType

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseTypes
        Inherits cGlobalList(Of cCaseType)

        ''' <summary>
        ''' Derives from cGlobalList rather than FENRIZABaseClassCollection, so its list behaviour
        ''' comes from that class, yet its constructors take the same arguments as the other
        ''' collections.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Sets _DB directly instead of passing the database to a base constructor.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
