' Generated layer of the court's business objects: the columns of tblCaseFeeInterestDisbursement as properties.
' The business rules of cCaseFeeInterestDisbursement, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps tblCaseFeeInterestDisbursement, whose row holds two integer columns,
    ''' CaseFeeDisbursementID and CaseFeeInterestID, alongside its own ID.
    ''' </summary>
    <FENRIZATableInfo("tblCaseFeeInterestDisbursement")>
    Public Class cBaseCaseFeeInterestDisbursement
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Replaces the shared GlobalClass only when pGlobals is given.
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Alias of the inherited ID. In this class CaseFeeInterestID is a column of the row and a
        ''' different value, whereas in cBaseCaseFeeInterest the property of that name is the row ID
        ''' itself.
        ''' </summary>
        Public Property CaseFeeInterestDisbursementID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseFeeDisbursementID As Integer
            Get
                Return CIntFromObj(GetValue("CaseFeeDisbursementID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseFeeDisbursementID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseFeeInterestID As Integer
            Get
                ' Column value converted by CIntFromObj. It is not tied to this row's own ID.
                Return CIntFromObj(GetValue("CaseFeeInterestID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseFeeInterestID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseFeeInterestDisbursement
        Inherits cBaseCaseFeeInterestDisbursement

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseFeeInterestDisbursements
        Inherits FENRIZABaseClassCollection(Of cCaseFeeInterestDisbursement)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Sets _DB directly and, when given, the shared FENRIZABaseClassItem.GlobalClass.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
