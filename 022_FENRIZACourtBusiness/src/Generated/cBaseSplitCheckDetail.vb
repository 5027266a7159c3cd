' Generated layer of the court's business objects: the columns of tblSplitCheckDetail as properties.
' The business rules of cSplitCheckDetail, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Every column property below reads its value with GetValue and writes it with SetValue. Both
    ''' accessors use a literal key equal to the property name. If the getter and setter keys were
    ''' ever changed apart, they would address different values.
    ''' </summary>
    <FENRIZATableInfo("tblSplitCheckDetail")>
    Public Class cBaseSplitCheckDetail
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database goes to the base constructor. GlobalClass is assigned only when pGlobals is
        ''' supplied, so leaving it out keeps whatever value was set before.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' A second name for the inherited ID, so reading or writing either one changes the other.
        ''' It has no DBColumn attribute, unlike the column properties.
        ''' </summary>
        Public Property SplitCheckDetailID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property InvoiceAmount As Decimal
            Get
                Return CDecFromObj(GetValue("InvoiceAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("InvoiceAmount", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property UsedAmount As Decimal
            Get
                Return CDecFromObj(GetValue("UsedAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("UsedAmount", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CheckID As Integer
            Get
                Return CIntFromObj(GetValue("CheckID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CheckID", value)
            End Set
        End Property

    End Class

    Partial Public Class cSplitCheckDetail
        Inherits cBaseSplitCheckDetail

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Forwards both arguments, so the base applies the same rule to pGlobals.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cSplitCheckDetails
        Inherits FENRIZABaseClassCollection(Of cSplitCheckDetail)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Stores the database in _DB directly instead of passing it to a base constructor.
        ''' GlobalClass is reached through the type name FENRIZABaseClassItem, so it is a shared
        ''' member. Assigning it here changes it for every item, not only for this collection's
        ''' items.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Builds the collection from a parent item; the base constructor does all the work.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
