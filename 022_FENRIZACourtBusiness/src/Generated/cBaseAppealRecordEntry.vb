' Generated layer of the court's business objects: the columns of tblAppealRecordEntry as properties.
' The business rules of cAppealRecordEntry, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Ties the class to tblAppealRecordEntry. Rows of this table make up
    ''' cAppeal.AppealRecordEntries.
    ''' </summary>
    <FENRIZATableInfo("tblAppealRecordEntry")>
    Public Class cBaseAppealRecordEntry
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' An alias of the base ID.
        ''' </summary>
        Public Property AppealRecordEntryID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' Links the entry to its cAppeal. ParentAppealRecordEntries returns the holding
        ''' collection, not the appeal.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property AppealID As Integer
            Get
                Return CIntFromObj(GetValue("AppealID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("AppealID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue, the default of an unassigned Date, is stored as Nothing. Any
                ' other date is stored as given.
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' The integer is passed on as given, so 0 is stored as 0. Nothing in this file resolves it
        ''' to a user object.
        ''' </summary>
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
        ''' A plain Integer with no enum or range check in this layer, so SetValue receives any
        ''' value that is assigned.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property EntryType As Integer
            Get
                Return CIntFromObj(GetValue("EntryType"))
            End Get
            Set(ByVal value As Integer)
                SetValue("EntryType", value)
            End Set
        End Property

    End Class

    Partial Public Class cAppealRecordEntry
        Inherits cBaseAppealRecordEntry

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cAppealRecordEntries
        Inherits FENRIZABaseClassCollection(Of cAppealRecordEntry)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Assigns _DB directly. pGlobals changes the shared GlobalClass only when it is supplied.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Gives the base collection its owning item. The parameterless form and the database form
        ''' pass none.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
