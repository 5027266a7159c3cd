' Generated layer of the court's business objects: the columns of tblJailBookingParty as properties.
' The business rules of cJailBookingParty, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps tblJailBookingParty; all four columns are nvarchar and come back as strings through
    ''' CStrFromObj.
    ''' </summary>
    <FENRIZATableInfo("tblJailBookingParty")>
    Public Class cBaseJailBookingParty
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' If pGlobals is left out, the shared GlobalClass stays as it was, so items built without
        ''' it see whatever value an earlier constructor set.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' There is no separate column; the value is the inherited ID.
        ''' </summary>
        Public Property JailBookingPartyID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property LastName As String
            Get
                Return CStrFromObj(GetValue("LastName"))
            End Get
            Set(ByVal value As String)
                SetValue("LastName", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property FirstName As String
            Get
                Return CStrFromObj(GetValue("FirstName"))
            End Get
            Set(ByVal value As String)
                SetValue("FirstName", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property MiddleName As String
            Get
                ' CStrFromObj makes the getter return a String, whatever object GetValue holds.
                Return CStrFromObj(GetValue("MiddleName"))
            End Get
            Set(ByVal value As String)
                ' MiddleName may be set to Nothing or to an empty string; SetValue receives either
                ' one unchanged.
                SetValue("MiddleName", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property PartyType As String
            Get
                Return CStrFromObj(GetValue("PartyType"))
            End Get
            Set(ByVal value As String)
                ' PartyType is an unrestricted string; no allowed values are checked here.
                SetValue("PartyType", value)
            End Set
        End Property

    End Class

    Partial Public Class cJailBookingParty
        Inherits cBaseJailBookingParty

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Passes the database and the globals on unchanged to cBaseJailBookingParty.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
