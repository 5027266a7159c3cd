' Generated layer of the court's business objects: the columns of tblCaseBankruptcy as properties.
' The business rules of cCaseBankruptcy, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    <FENRIZATableInfo("tblCaseBankruptcy")>
    Public Class cBaseCaseBankruptcy
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Binds the item to the database. GlobalClass, which is shared, is replaced only when a
        ''' globals object is given.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' An alias for the inherited ID, with no DBColumn attribute.
        ''' </summary>
        Public Property CaseBankruptcyID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' BankruptcyFileDate stores Nothing in place of Date.MinValue, so the minimum date clears
        ''' the column.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property BankruptcyFileDate As Date
            Get
                Return CDateFromObj(GetValue("BankruptcyFileDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("BankruptcyFileDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' BankruptcyReliefOfStayDate follows the same rule and is independent of the file date,
        ''' since neither setter reads the other.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property BankruptcyReliefOfStayDate As Date
            Get
                Return CDateFromObj(GetValue("BankruptcyReliefOfStayDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("BankruptcyReliefOfStayDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

    End Class

    Partial Public Class cCaseBankruptcy
        Inherits cBaseCaseBankruptcy

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
