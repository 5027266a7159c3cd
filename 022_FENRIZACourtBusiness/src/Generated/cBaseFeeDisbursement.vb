' Generated layer of the court's business objects: the columns of tblFeeDisbursement as properties.
' The business rules of cFeeDisbursement, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps tblFeeDisbursement onto cBaseFeeDisbursement, reading and writing its two columns by
    ''' name through the inherited GetValue and SetValue, while FeeDisbursementID aliases the
    ''' inherited ID. FeeID holds an integer fee reference exactly as stored. cFeeDisbursement
    ''' forwards its constructors unchanged, and cFeeDisbursements holds those items in a
    ''' FENRIZABaseClassCollection rather than a cGlobalList.
    ''' </summary>
    <FENRIZATableInfo("tblFeeDisbursement")>
    Public Class cBaseFeeDisbursement
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        Public Property FeeDisbursementID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DisbursementCode As String
            Get
                Return CStrFromObj(GetValue("DisbursementCode"))
            End Get
            Set(ByVal value As String)
                SetValue("DisbursementCode", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property FeeID As Integer
            Get
                ' CIntFromObj converts whatever is stored; no check is made here that a matching
                ' tblFee row exists.
                Return CIntFromObj(GetValue("FeeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("FeeID", value)
            End Set
        End Property

    End Class

    Partial Public Class cFeeDisbursement
        Inherits cBaseFeeDisbursement

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cFeeDisbursements
        Inherits FENRIZABaseClassCollection(Of cFeeDisbursement)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Stores the database in _DB after the implicit parameterless base constructor; a
            ' non-Nothing pGlobals replaces the shared GlobalClass.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
