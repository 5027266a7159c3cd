' Generated layer of the court's business objects: the columns of tblCaseForeclosure as properties.
' The business rules of cCaseForeclosure, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps tblCaseForeclosure: a CaseID, text details of the loan and breach, two decimal amounts
    ''' and a publisher party ID.
    ''' </summary>
    <FENRIZATableInfo("tblCaseForeclosure")>
    Public Class cBaseCaseForeclosure
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Replaces the shared GlobalClass only when pGlobals is given.
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Alias of the inherited ID, with no DBColumn attribute.
        ''' </summary>
        Public Property CaseForeclosureID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseID As Integer
            Get
                Return CIntFromObj(GetValue("CaseID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property AttorneyFileNumber As String
            Get
                ' The file number, loan number and loan type are kept as nvarchar text rather than
                ' numbers, so leading zeros and letters survive a round trip through these
                ' properties.
                Return CStrFromObj(GetValue("AttorneyFileNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("AttorneyFileNumber", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property LoanNumber As String
            Get
                Return CStrFromObj(GetValue("LoanNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("LoanNumber", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property LoanType As String
            Get
                Return CStrFromObj(GetValue("LoanType"))
            End Get
            Set(ByVal value As String)
                SetValue("LoanType", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property WrittenBid As Decimal
            Get
                ' WrittenBid and Deficiency are separate decimal columns. Nothing here derives
                ' Deficiency from WrittenBid or from any other value.
                Return CDecFromObj(GetValue("WrittenBid"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("WrittenBid", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property Deficiency As Decimal
            Get
                Return CDecFromObj(GetValue("Deficiency"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("Deficiency", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property BreachDescription As String
            Get
                Return CStrFromObj(GetValue("BreachDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("BreachDescription", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property PublisherPartyID As Integer
            Get
                ' Stored as a plain integer. Unlike the location columns of cBaseCaseFileTrail, it
                ' is not turned into an object through GlobalClass.
                Return CIntFromObj(GetValue("PublisherPartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PublisherPartyID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseForeclosure
        Inherits cBaseCaseForeclosure

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseForeclosures
        Inherits FENRIZABaseClassCollection(Of cCaseForeclosure)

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
