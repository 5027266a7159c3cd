' Generated layer of the court's business objects: the columns of tblCaseFeeWaiveDisbursement as properties.
' The business rules of cCaseFeeWaiveDisbursement, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps tblCaseFeeWaiveDisbursement, whose row holds CaseFeeDisbursementID and CaseFeeWaiveID
    ''' as integers plus one text column.
    ''' </summary>
    <FENRIZATableInfo("tblCaseFeeWaiveDisbursement")>
    Public Class cBaseCaseFeeWaiveDisbursement
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Replaces the shared GlobalClass only when pGlobals is given.
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Alias of the inherited ID; it is distinct from the CaseFeeWaiveID and
        ''' CaseFeeDisbursementID columns below.
        ''' </summary>
        Public Property CaseFeeWaiveDisbursementID As Integer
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

        ''' <summary>
        ''' Declared nvarchar and typed String, not Decimal, so it is read and written as text
        ''' through CStrFromObj. Any sum over it has to parse the text first.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property AmountWaived_Article5 As String
            Get
                Return CStrFromObj(GetValue("AmountWaived_Article5"))
            End Get
            Set(ByVal value As String)
                SetValue("AmountWaived_Article5", value)
            End Set
        End Property

        ''' <summary>
        ''' Column of this row, converted by CIntFromObj; it is not the row's own ID.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CaseFeeWaiveID As Integer
            Get
                Return CIntFromObj(GetValue("CaseFeeWaiveID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseFeeWaiveID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseFeeWaiveDisbursement
        Inherits cBaseCaseFeeWaiveDisbursement

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseFeeWaiveDisbursements
        Inherits FENRIZABaseClassCollection(Of cCaseFeeWaiveDisbursement)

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
