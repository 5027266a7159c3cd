' Generated layer of the court's business objects: the columns of tblCaseNotification as properties.
' The business rules of cCaseNotification, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' The attribute names tblCaseNotification. Three of its columns are Dates, which share a
    ''' MinValue-to-Nothing setter, alongside two Integer IDs and one nvarchar string.
    ''' </summary>
    <FENRIZATableInfo("tblCaseNotification")>
    Public Class cBaseCaseNotification
        Inherits FENRIZABaseClassItem

        ''' <summary>
        ''' This empty constructor exists because the parameterised one would otherwise remove the
        ''' parameterless New().
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' The base constructor receives the database. The Shared GlobalClass is replaced only when
        ''' pGlobals is not Nothing, so later calls with Nothing keep the earlier value.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' This property reads and writes ID itself, with no column key.
        ''' </summary>
        Public Property CaseNotificationID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property NotificationSentDate As Date
            Get
                Return CDateFromObj(GetValue("NotificationSentDate"))
            End Get
            Set(ByVal value As Date)
                ' CObj gives the If operator an Object result. Date.MinValue therefore reaches
                ' SetValue as a null reference, and every other date reaches it boxed. Without
                ' CObj, Nothing would become Date.MinValue again.
                SetValue("NotificationSentDate", If(value = Date.MinValue, Nothing, CObj(value)))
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
        Public Overridable Property CasePartyID As Integer
            Get
                Return CIntFromObj(GetValue("CasePartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CasePartyID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                ' This uses the same rule as NotificationSentDate: assigning Date.MinValue clears
                ' the stored value instead of storing that date.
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

        <DBColumn("nvarchar")>
        Public Overridable Property NotificationType As String
            Get
                Return CStrFromObj(GetValue("NotificationType"))
            End Get
            Set(ByVal value As String)
                ' The string is stored as given. Nothing here checks it against a fixed set of
                ' notification types.
                SetValue("NotificationType", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseNotification
        Inherits cBaseCaseNotification

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' This forwards to cBaseCaseNotification, so the derived class shares the base
            ' database and globals setup.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseNotifications
        Inherits FENRIZABaseClassCollection(Of cCaseNotification)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' The base collection's parameterless constructor runs first, and then _DB holds the
            ' database.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
