' Generated layer of the court's business objects: the columns of tblCasePsi as properties.
' The business rules of cCasePsi, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    <FENRIZATableInfo("tblCasePsi")>
    Public Class cBaseCasePsi
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' This property reads and writes the base ID directly. It carries no DBColumn attribute,
        ''' unlike the overridable column properties.
        ''' </summary>
        Public Property CasePsiID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property InterviewerPartyID As Integer
            Get
                Return CIntFromObj(GetValue("InterviewerPartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("InterviewerPartyID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property PsiCategory As String
            Get
                Return CStrFromObj(GetValue("PsiCategory"))
            End Get
            Set(ByVal value As String)
                SetValue("PsiCategory", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property InterviewDate As Date
            Get
                Return CDateFromObj(GetValue("InterviewDate"))
            End Get
            Set(ByVal value As Date)
                ' Passing Date.MinValue clears InterviewDate by storing Nothing. Date.MinValue is
                ' also what Nothing converts to for a Date. CObj keeps the If result typed as
                ' Object, so the Nothing survives.
                SetValue("InterviewDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Consent As String
            Get
                Return CStrFromObj(GetValue("Consent"))
            End Get
            Set(ByVal value As String)
                SetValue("Consent", value)
            End Set
        End Property

    End Class

    Partial Public Class cCasePsi
        Inherits cBaseCasePsi

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCasePsis
        Inherits FENRIZABaseClassCollection(Of cCasePsi)

        ''' <summary>
        ''' Collection with no database; the base collection's parameterless constructor runs.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Sets _DB itself instead of passing the database to a base constructor. GlobalClass is
        ''' reached through the FENRIZABaseClassItem type name, so it is a Shared member. A
        ''' non-Nothing pGlobals here replaces the value seen by every item, not just this
        ''' collection.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Lets the base collection take its context from a parent item. GlobalClass is left
        ''' untouched on this path.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
