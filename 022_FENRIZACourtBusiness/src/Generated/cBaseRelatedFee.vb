' Generated layer of the court's business objects: the columns of tblRelatedFee as properties.
' The business rules of cRelatedFee, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Typed access to tblRelatedFee: the ID alias and three integer columns. Nothing here checks
    ''' that the stored numbers match existing rows.
    ''' </summary>
    <FENRIZATableInfo("tblRelatedFee")>
    Public Class cBaseRelatedFee
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Supplying pGlobals overwrites the shared GlobalClass for all items; leaving it out
        ''' changes nothing.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Alias for the inherited ID with no DBColumn attribute of its own.
        ''' </summary>
        Public Property RelatedFeeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' The key "ServiceFeeID" must stay identical to the column name. Setting 42 passes 42 to
        ''' SetValue, and the getter converts back through CIntFromObj.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property ServiceFeeID As Integer
            Get
                Return CIntFromObj(GetValue("ServiceFeeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ServiceFeeID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property FeeID As Integer
            Get
                Return CIntFromObj(GetValue("FeeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("FeeID", value)
            End Set
        End Property

        ''' <summary>
        ''' Same integer pattern as the other columns, and Overridable, so rules in cRelatedFee can
        ''' intercept reads or writes.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CourtTypeID As Integer
            Get
                Return CIntFromObj(GetValue("CourtTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CourtTypeID", value)
            End Set
        End Property

    End Class

    Partial Public Class cRelatedFee
        Inherits cBaseRelatedFee

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cRelatedFees
        Inherits FENRIZABaseClassCollection(Of cRelatedFee)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' _DB is assigned only after the implicit parameterless base constructor has run.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Lets the base collection build itself from an existing item.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
