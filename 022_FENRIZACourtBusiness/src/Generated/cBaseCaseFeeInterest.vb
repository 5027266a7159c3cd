' Generated layer of the court's business objects: the columns of tblCaseFeeInterest as properties.
' The business rules of cCaseFeeInterest, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps tblCaseFeeInterest. Besides the inherited ID, the only column exposed is CaseFeeID,
    ''' read through GetValue and written through SetValue under that name.
    ''' </summary>
    <FENRIZATableInfo("tblCaseFeeInterest")>
    Public Class cBaseCaseFeeInterest
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Replaces the shared GlobalClass only when pGlobals is given. Nothing leaves the current
        ''' value in place for every item.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Same value as the inherited ID; it carries no DBColumn attribute of its own.
        ''' </summary>
        Public Property CaseFeeInterestID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseFeeID As Integer
            Get
                Return CIntFromObj(GetValue("CaseFeeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseFeeID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseFeeInterest
        Inherits cBaseCaseFeeInterest

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseFeeInterests
        Inherits FENRIZABaseClassCollection(Of cCaseFeeInterest)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Sets _DB directly and, when globals are given, the shared
            ' FENRIZABaseClassItem.GlobalClass used by all items.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
