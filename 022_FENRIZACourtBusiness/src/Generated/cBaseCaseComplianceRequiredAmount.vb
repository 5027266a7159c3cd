' Generated layer of the court's business objects: the columns of tblCaseComplianceRequiredAmount as properties.
' The business rules of cCaseComplianceRequiredAmount, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Each property reads and writes its column through the inherited GetValue and SetValue, using
    ''' the literal column name. Renaming a column therefore means changing that string. The
    ''' DBColumn argument records the column's SQL type.
    ''' </summary>
    <FENRIZATableInfo("tblCaseComplianceRequiredAmount")>
    Public Class cBaseCaseComplianceRequiredAmount
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database goes to the base constructor. GlobalClass is replaced only when pGlobals is
        ''' given, so the default Nothing keeps whatever value an earlier object set. GlobalClass is
        ''' shared, since the collection below reaches it through the type name
        ''' FENRIZABaseClassItem. Setting it here therefore changes it for every item.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Another name for the inherited ID, with no DBColumn attribute and not Overridable.
        ''' Reading or writing either property touches the same key.
        ''' </summary>
        Public Property CaseComplianceRequiredAmountID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property ReceivedDate As Date
            Get
                Return CDateFromObj(GetValue("ReceivedDate"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue, the value of a Date never assigned, is stored as Nothing.
                ' Assigning an unset Date therefore clears the column instead of saving the
                ' minimum date.
                SetValue("ReceivedDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property StartDate As Date
            Get
                Return CDateFromObj(GetValue("StartDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("StartDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property EndDate As Date
            Get
                Return CDateFromObj(GetValue("EndDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("EndDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property ReceivedAmount As Decimal
            Get
                Return CDecFromObj(GetValue("ReceivedAmount"))
            End Get
            Set(ByVal value As Decimal)
                ' Unlike the date setters, zero is passed through unchanged: ReceivedAmount = 0
                ' stores 0 rather than clearing the column.
                SetValue("ReceivedAmount", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Comment As String
            Get
                Return CStrFromObj(GetValue("Comment"))
            End Get
            Set(ByVal value As String)
                ' The string is stored exactly as given, whether it is Nothing, empty or long. No
                ' trimming or length check is done here.
                SetValue("Comment", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseComplianceRequiredAmount
        Inherits cBaseCaseComplianceRequiredAmount

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseComplianceRequiredAmounts
        Inherits FENRIZABaseClassCollection(Of cCaseComplianceRequiredAmount)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Sets _DB directly, so only the base collection's parameterless constructor runs,
            ' implicitly, before this. pGlobals follows the same keep-if-Nothing rule as the item
            ' constructor.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' Hands the parent item to FENRIZABaseClassCollection; this constructor sets neither
            ' _DB nor GlobalClass itself.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
