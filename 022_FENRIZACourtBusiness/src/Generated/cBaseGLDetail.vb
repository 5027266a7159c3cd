' Generated layer of the court's business objects: the columns of tblGLDetail as properties.
' The business rules of cGLDetail, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps tblGLDetail onto cBaseGLDetail: GLDetailID aliases the inherited ID, and each other
    ''' property reads and writes a column by name through GetValue and SetValue. The two dates
    ''' convert Date.MinValue to Nothing when set, while the user and transaction references are
    ''' plain integers. cGLDetail forwards its constructors, and cGLDetails keeps the items in a
    ''' FENRIZABaseClassCollection.
    ''' </summary>
    <FENRIZATableInfo("tblGLDetail")>
    Public Class cBaseGLDetail
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        Public Property GLDetailID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                ' An unset Date arrives as Date.MinValue and is written as Nothing; CObj keeps
                ' both If branches typed as Object, so Nothing is not turned back into a Date.
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CreateByUserID As Integer
            Get
                Return CIntFromObj(GetValue("CreateByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CreateByUserID", value)
            End Set
        End Property

        ''' <summary>
        ''' ModifyDate and ModifyByUserID are set independently; nothing in this class updates one
        ''' when the other changes, and CreateDate is not filled in here either.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property ModifyDate As Date
            Get
                Return CDateFromObj(GetValue("ModifyDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("ModifyDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ModifyByUserID As Integer
            Get
                Return CIntFromObj(GetValue("ModifyByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ModifyByUserID", value)
            End Set
        End Property

        ''' <summary>
        ''' Integer reference stored as given; no matching transaction detail row is looked up here.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property TransactionDetailID As Integer
            Get
                Return CIntFromObj(GetValue("TransactionDetailID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("TransactionDetailID", value)
            End Set
        End Property

    End Class

    Partial Public Class cGLDetail
        Inherits cBaseGLDetail

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cGLDetails
        Inherits FENRIZABaseClassCollection(Of cGLDetail)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Sets _DB after the implicit base constructor; pGlobals, when given, replaces the
            ' shared GlobalClass.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
