' Generated layer of the court's business objects: the columns of tblCasePartyAlert as properties.
' The business rules of cCasePartyAlert, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Binds the class to tblCasePartyAlert. Its data is one alert code per row, linked to a case
    ''' party by integer.
    ''' </summary>
    <FENRIZATableInfo("tblCasePartyAlert")>
    Public Class cBaseCasePartyAlert
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' A null pGlobals leaves the shared GlobalClass as it was. Any other value replaces it
            ' for all items.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The key is the inherited ID under another name, so setting one sets the other.
        ''' </summary>
        Public Property CasePartyAlertID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' The code is stored as the given string, with no check against a list of known codes in
        ''' this class.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property PartyAlertCode As String
            Get
                Return CStrFromObj(GetValue("PartyAlertCode"))
            End Get
            Set(ByVal value As String)
                SetValue("PartyAlertCode", value)
            End Set
        End Property

        ''' <summary>
        ''' Only the integer is stored. Several rows may carry the same CasePartyID, since nothing
        ''' here stops it.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CasePartyID As Integer
            Get
                Return CIntFromObj(GetValue("CasePartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CasePartyID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCasePartyAlert
        Inherits cBaseCasePartyAlert

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCasePartyAlerts
        Inherits FENRIZABaseClassCollection(Of cCasePartyAlert)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Stores the database straight into _DB after the implicit base constructor has run.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
