' Generated layer of the court's business objects: the columns of tblEvidenceType as properties.
' The business rules of cEvidenceType, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' The class has its key and its table attribute but no column properties, so EvidenceTypeID
    ''' over the inherited ID is the only value it exposes.
    ''' </summary>
    <FENRIZATableInfo("tblEvidenceType")>
    Public Class cBaseEvidenceType
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        Public Property EvidenceTypeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

    End Class

    Partial Public Class cEvidenceType
        Inherits cBaseEvidenceType

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cEvidenceTypes
        Inherits cGlobalList(Of cEvidenceType)

        ''' <summary>
        ''' The list derives from cGlobalList; its database and parent constructors follow the same
        ''' pattern as the other collections.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            ' Only a non-Nothing pGlobals replaces the shared globals.
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' This path sets neither _DB nor the globals.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
