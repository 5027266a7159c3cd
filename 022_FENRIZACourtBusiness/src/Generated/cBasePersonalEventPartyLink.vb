' Generated layer of the court's business objects: the columns of tblPersonalEventPartyLink as properties.
' The business rules of cPersonalEventPartyLink, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' The row's key is mapped through the PersonalEventPartyLinkID alias, and the columns through
    ''' string names that must match tblPersonalEventPartyLink.
    ''' </summary>
    <FENRIZATableInfo("tblPersonalEventPartyLink")>
    Public Class cBasePersonalEventPartyLink
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' A Nothing pGlobals keeps whatever GlobalClass already holds; a non-Nothing one replaces
        ''' the shared value.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' PersonalEventPartyLinkID reads and writes the inherited ID, so the two names can never
        ''' hold different values.
        ''' </summary>
        Public Property PersonalEventPartyLinkID As Integer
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
                ' Date.MinValue is stored as Nothing. For example, a ModifyDate that was never
                ' assigned stays at MinValue, so setting it from that default leaves the value
                ' empty.
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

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
        Public Overridable Property EditorPartyID As Integer
            Get
                Return CIntFromObj(GetValue("EditorPartyID"))
            End Get
            Set(ByVal value As Integer)
                ' EditorPartyID and EditingPartyID are separate columns whose names differ by only
                ' a few letters, so check the string key when changing either one.
                SetValue("EditorPartyID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property EditingPartyID As Integer
            Get
                Return CIntFromObj(GetValue("EditingPartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("EditingPartyID", value)
            End Set
        End Property

    End Class

    Partial Public Class cPersonalEventPartyLink
        Inherits cBasePersonalEventPartyLink

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Only forwards the arguments, because constructors are not inherited in Visual Basic.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cPersonalEventPartyLinks
        Inherits FENRIZABaseClassCollection(Of cPersonalEventPartyLink)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' The database is set on _DB after the implicit parameterless base constructor has
            ' run, and a given pGlobals changes the Shared GlobalClass for all items.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' Passes the parent item straight to the base collection constructor.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
