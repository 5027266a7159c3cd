' Generated layer of the court's business objects: the columns of tblComplianceType as properties.
' The business rules of cComplianceType, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Every property below except the key reaches its column through GetValue and SetValue under
    ''' one string, and converts the stored object on the way out; the key itself lives in the
    ''' inherited ID.
    ''' </summary>
    <FENRIZATableInfo("tblComplianceType")>
    Public Class cBaseComplianceType
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' GlobalClass is a Shared member of FENRIZABaseClassItem, as the list classes reach it
        ''' through the type name. A non-Nothing pGlobals therefore replaces it for all items at
        ''' once, and Nothing keeps whatever value an earlier constructor left.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' This only renames ID and bypasses GetValue and SetValue, so assigning it changes this
        ''' item's own key rather than a stored column.
        ''' </summary>
        Public Property ComplianceTypeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ComplianceTypeCode As String
            Get
                Return CStrFromObj(GetValue("ComplianceTypeCode"))
            End Get
            Set(ByVal value As String)
                SetValue("ComplianceTypeCode", value)
            End Set
        End Property

    End Class

    Partial Public Class cComplianceType
        Inherits cBaseComplianceType

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cComplianceTypes
        Inherits cGlobalList(Of cComplianceType)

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
