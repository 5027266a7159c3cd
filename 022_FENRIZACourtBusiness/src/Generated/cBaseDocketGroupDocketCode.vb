' Generated layer of the court's business objects: the columns of tblDocketGroupDocketCode as properties.
' The business rules of cDocketGroupDocketCode, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Each row pairs a DocketGroupID with a DocketCodeID. The row key is kept in the inherited ID.
    ''' </summary>
    <FENRIZATableInfo("tblDocketGroupDocketCode")>
    Public Class cBaseDocketGroupDocketCode
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' pDataBase goes to the base constructor. GlobalClass is replaced only when pGlobals is
        ''' not Nothing.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' DocketGroupDocketCodeID is another name for ID. It is neither a DBColumn property nor
        ''' Overridable.
        ''' </summary>
        Public Property DocketGroupDocketCodeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property DocketGroupID As Integer
            Get
                ' Both Integer columns are read through CIntFromObj. The literal key in each
                ' getter must match the key in its setter.
                Return CIntFromObj(GetValue("DocketGroupID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DocketGroupID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property DocketCodeID As Integer
            Get
                Return CIntFromObj(GetValue("DocketCodeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DocketCodeID", value)
            End Set
        End Property

    End Class

    Partial Public Class cDocketGroupDocketCode
        Inherits cBaseDocketGroupDocketCode

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' The constructor forwards both arguments unchanged to cBaseDocketGroupDocketCode.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cDocketGroupDocketCodes
        Inherits FENRIZABaseClassCollection(Of cDocketGroupDocketCode)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' No arguments reach the base collection here. Its parameterless constructor runs, then
        ''' _DB is set, and pGlobals, if given, is written to FENRIZABaseClassItem.GlobalClass.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Construction from a parent item is done entirely by the base collection.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
