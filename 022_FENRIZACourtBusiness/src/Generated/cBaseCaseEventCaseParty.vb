' Generated layer of the court's business objects: the columns of tblCaseEventCaseParty as properties.
' The business rules of cCaseEventCaseParty, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Each row pairs one CasePartyID with one CaseEventID. Both are plain Integers, and nothing
    ''' here checks that either key exists.
    ''' </summary>
    <FENRIZATableInfo("tblCaseEventCaseParty")>
    Public Class cBaseCaseEventCaseParty
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' As in the other generated items, passing Nothing keeps the shared GlobalClass, and
            ' any other value replaces it.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' CaseEventCasePartyID is the row's own key and is the same value as the base ID.
        ''' CaseEventID below is a separate column holding the event's key, not this row's.
        ''' </summary>
        Public Property CaseEventCasePartyID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CasePartyID As Integer
            Get
                Return CIntFromObj(GetValue("CasePartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CasePartyID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseEventID As Integer
            Get
                Return CIntFromObj(GetValue("CaseEventID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseEventID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseEventCaseParty
        Inherits cBaseCaseEventCaseParty

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseEventCaseParties
        Inherits FENRIZABaseClassCollection(Of cCaseEventCaseParty)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' After the base's parameterless constructor runs, the database is stored in the
            ' inherited _DB field instead of being passed to a base constructor.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
