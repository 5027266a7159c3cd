' Generated layer of the court's business objects: the columns of tblPartyNotification as properties.
' The business rules of cPartyNotification, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' The table name here and the string keys given to GetValue and SetValue below tie each
    ''' property to a column of tblPartyNotification. The key literal, not the property name, picks
    ''' the column, so renaming a property alone leaves the stored column unchanged.
    ''' </summary>
    <FENRIZATableInfo("tblPartyNotification")>
    Public Class cBasePartyNotification
        Inherits FENRIZABaseClassItem

        ''' <summary>
        ''' Declaring the parameterized constructor removes the implicit default one, so this empty
        ''' constructor keeps a parameterless New available.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' GlobalClass is replaced only when pGlobals is not Nothing, so omitting the argument
            ' keeps whatever GlobalClass already holds.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Carries no DBColumn attribute. The key lives in the inherited ID member, so this
        ''' property and ID read and write the same value.
        ''' </summary>
        Public Property PartyNotificationID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property NotificationSeverity As String
            Get
                Return CStrFromObj(GetValue("NotificationSeverity"))
            End Get
            Set(ByVal value As String)
                SetValue("NotificationSeverity", value)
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

        <DBColumn("nvarchar")>
        Public Overridable Property NotificationTitle As String
            Get
                Return CStrFromObj(GetValue("NotificationTitle"))
            End Get
            Set(ByVal value As String)
                SetValue("NotificationTitle", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue, the value of an unset Date, is passed to SetValue as Nothing, so
                ' the column gets no value. CObj makes the If typed Object, because with a Date
                ' branch the Nothing would turn back into Date.MinValue.
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseID As Integer
            Get
                Return CIntFromObj(GetValue("CaseID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseID", value)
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

        <DBColumn("nvarchar")>
        Public Overridable Property NotificationMessage As String
            Get
                Return CStrFromObj(GetValue("NotificationMessage"))
            End Get
            Set(ByVal value As String)
                SetValue("NotificationMessage", value)
            End Set
        End Property

    End Class

    Partial Public Class cPartyNotification
        Inherits cBasePartyNotification

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cPartyNotifications
        Inherits FENRIZABaseClassCollection(Of cPartyNotification)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            ' GlobalClass is reached through the type name, so it is Shared. A cGlobal given here
            ' is the one every item sees, and it is the same member the item constructors set.
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
