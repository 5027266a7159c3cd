' Generated layer of the court's business objects: the columns of tblAppealParty as properties.
' The business rules of cAppealParty, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Ties the class to tblAppealParty. Rows of this table make up cAppeal.AppealPartys.
    ''' </summary>
    <FENRIZATableInfo("tblAppealParty")>
    Public Class cBaseAppealParty
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' An alias of the base ID. It is not PartyID.
        ''' </summary>
        Public Property AppealPartyID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' Points back to the owning cAppeal.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property AppealID As Integer
            Get
                Return CIntFromObj(GetValue("AppealID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("AppealID", value)
            End Set
        End Property

        ''' <summary>
        ''' Drives cAppealParty.Party. Each read compares the cached _Party.ID with PartyID and
        ''' creates and loads a new cParty when they differ. PartyID 0 gives Nothing without calling
        ''' Load. PartyID 12 gives Nothing if Load(12) returns 0.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property PartyID As Integer
            Get
                Return CIntFromObj(GetValue("PartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PartyID", value)
            End Set
        End Property

        ''' <summary>
        ''' Free text. The setter checks nothing before calling SetValue.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property PartyType As String
            Get
                Return CStrFromObj(GetValue("PartyType"))
            End Get
            Set(ByVal value As String)
                SetValue("PartyType", value)
            End Set
        End Property

        ''' <summary>
        ''' Held as nvarchar, so its values compare as text, where "10" comes before "9". Any
        ''' numeric use needs a parse.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property Counter As String
            Get
                Return CStrFromObj(GetValue("Counter"))
            End Get
            Set(ByVal value As String)
                SetValue("Counter", value)
            End Set
        End Property

    End Class

    Partial Public Class cAppealParty
        Inherits cBaseAppealParty

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cAppealPartys
        Inherits FENRIZABaseClassCollection(Of cAppealParty)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Sets _DB directly. A non-Nothing pGlobals replaces the shared GlobalClass.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
