' Generated layer of the court's business objects: the columns of tblPartyRelationship as properties.
' The business rules of cPartyRelationship, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' These are the columns of tblPartyRelationship. Each property's column is the literal key in
    ''' its GetValue and SetValue calls.
    ''' </summary>
    <FENRIZATableInfo("tblPartyRelationship")>
    Public Class cBasePartyRelationship
        Inherits FENRIZABaseClassItem

        ''' <summary>
        ''' Kept because declaring the parameterized constructor removes the implicit parameterless
        ''' one.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The key is stored in the inherited ID, and this property has no DBColumn attribute.
        ''' </summary>
        Public Property PartyRelationshipID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' Two party keys are held: PartyID below and RelatedPartyID here. Nothing in this class
        ''' checks that they differ or that either exists.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property RelatedPartyID As Integer
            Get
                Return CIntFromObj(GetValue("RelatedPartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("RelatedPartyID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property RelationshipType As String
            Get
                Return CStrFromObj(GetValue("RelationshipType"))
            End Get
            Set(ByVal value As String)
                SetValue("RelationshipType", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property RelationshipComment As String
            Get
                Return CStrFromObj(GetValue("RelationshipComment"))
            End Get
            Set(ByVal value As String)
                SetValue("RelationshipComment", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                ' A CreateDate of Date.MinValue is stored as Nothing. With CObj the If is typed
                ' Object; without it, Nothing would become Date.MinValue again.
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property ModifyDate As Date
            Get
                Return CDateFromObj(GetValue("ModifyDate"))
            End Get
            Set(ByVal value As Date)
                ' Follows the same rule as CreateDate. The two dates are set independently, and no
                ' order between them is enforced here.
                SetValue("ModifyDate", If(value = Date.MinValue, Nothing, CObj(value)))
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

    Partial Public Class cPartyRelationship
        Inherits cBasePartyRelationship

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cPartyRelationships
        Inherits FENRIZABaseClassCollection(Of cPartyRelationship)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            ' GlobalClass is Shared, so assigning it here changes it for every item, not only for
            ' cPartyRelationship.
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' Leaves _DB unset; only the parent item reaches the base constructor.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
