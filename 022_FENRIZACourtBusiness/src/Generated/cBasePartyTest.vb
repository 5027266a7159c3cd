' Generated layer of the court's business objects: the columns of tblPartyTest as properties.
' The business rules of cPartyTest, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' These are the columns of tblPartyTest, each named by the key literal in its GetValue and
    ''' SetValue calls.
    ''' </summary>
    <FENRIZATableInfo("tblPartyTest")>
    Public Class cBasePartyTest
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' Replaces the Shared GlobalClass only when pGlobals is not Nothing.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The key is kept in the inherited ID.
        ''' </summary>
        Public Property PartyTestID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' RequestedByPartyID is an int column, and this class does not check that it names an
        ''' existing party.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property RequestedByPartyID As Integer
            Get
                Return CIntFromObj(GetValue("RequestedByPartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("RequestedByPartyID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property TestType As String
            Get
                Return CStrFromObj(GetValue("TestType"))
            End Get
            Set(ByVal value As String)
                SetValue("TestType", value)
            End Set
        End Property

        ''' <summary>
        ''' Result is free text, and no link to TestType is checked here.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property Result As String
            Get
                Return CStrFromObj(GetValue("Result"))
            End Get
            Set(ByVal value As String)
                SetValue("Result", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property TestDate As Date
            Get
                Return CDateFromObj(GetValue("TestDate"))
            End Get
            Set(ByVal value As Date)
                ' A TestDate of Date.MinValue is stored as Nothing. CObj keeps the If typed Object
                ' so the Nothing does not turn back into Date.MinValue.
                SetValue("TestDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ControlName As String
            Get
                Return CStrFromObj(GetValue("ControlName"))
            End Get
            Set(ByVal value As String)
                SetValue("ControlName", value)
            End Set
        End Property

    End Class

    Partial Public Class cPartyTest
        Inherits cBasePartyTest

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cPartyTests
        Inherits FENRIZABaseClassCollection(Of cPartyTest)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' The database goes straight into _DB under a parameterless base construction.
            _DB = pDataBase
            ' GlobalClass is Shared, so this assignment is seen by all items.
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' Only the parent item is passed on, and _DB stays unset.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
