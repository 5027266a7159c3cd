' Generated layer of the court's business objects: the columns of tblPartyMarriage as properties.
' The business rules of cPartyMarriage, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Only the key of tblPartyMarriage is exposed; no column property is defined in this class.
    ''' </summary>
    <FENRIZATableInfo("tblPartyMarriage")>
    Public Class cBasePartyMarriage
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' GlobalClass changes only when a globals object is passed.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' This reads and writes the inherited ID under a table-specific name.
        ''' </summary>
        Public Property PartyMarriageID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

    End Class

    Partial Public Class cPartyMarriage
        Inherits cBasePartyMarriage

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cPartyMarriages
        Inherits FENRIZABaseClassCollection(Of cPartyMarriage)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' This assigns _DB directly instead of chaining to a base constructor. A non-Nothing
        ''' pGlobals overwrites the shared GlobalClass, which every item sees.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The collection is built from a parent item through the base constructor.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
