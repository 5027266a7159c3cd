' Generated layer of the court's business objects: the columns of tblPartyAttribute as properties.
' The business rules of cPartyAttribute, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' This class maps tblPartyAttribute. Apart from its key, the only column exposed here is
    ''' PartyID.
    ''' </summary>
    <FENRIZATableInfo("tblPartyAttribute")>
    Public Class cBasePartyAttribute
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' A Nothing globals argument keeps whatever GlobalClass already holds.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' This is another name for the inherited ID; writing either one changes both.
        ''' </summary>
        Public Property PartyAttributeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property PartyID As Integer
            Get
                Return CIntFromObj(GetValue("PartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PartyID", value)
            End Set
        End Property

    End Class

    Partial Public Class cPartyAttribute
        Inherits cBasePartyAttribute

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cPartyAttributes
        Inherits FENRIZABaseClassCollection(Of cPartyAttribute)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database goes straight into _DB rather than through a base constructor. Because
        ''' GlobalClass is assigned by type name, a non-Nothing pGlobals changes the shared value
        ''' for all items.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The parent item is passed to the base collection constructor.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
