' Generated layer of the court's business objects: the columns of tblPartyEmployment as properties.
' The business rules of cPartyEmployment, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' This class maps tblPartyEmployment: activity and program types, a start and end date, an
    ''' address format and a phone number. No PartyID property is defined in this class.
    ''' </summary>
    <FENRIZATableInfo("tblPartyEmployment")>
    Public Class cBasePartyEmployment
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' pGlobals is optional; when it is Nothing, GlobalClass keeps its earlier value.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' This is an alias of the inherited ID.
        ''' </summary>
        Public Property PartyEmploymentID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ActivityType As String
            Get
                Return CStrFromObj(GetValue("ActivityType"))
            End Get
            Set(ByVal value As String)
                SetValue("ActivityType", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ProgramType As String
            Get
                Return CStrFromObj(GetValue("ProgramType"))
            End Get
            Set(ByVal value As String)
                SetValue("ProgramType", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property StartDate As Date
            Get
                Return CDateFromObj(GetValue("StartDate"))
            End Get
            Set(ByVal value As Date)
                ' Default Date values become Nothing before SetValue, so an unset StartDate is
                ' stored empty. CObj is what lets Nothing survive, because without it If would
                ' yield a Date.
                SetValue("StartDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property EndDate As Date
            Get
                Return CDateFromObj(GetValue("EndDate"))
            End Get
            Set(ByVal value As Date)
                ' An EndDate left at Date.MinValue is stored as Nothing, and no check against
                ' StartDate is made here.
                SetValue("EndDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property AddressFormat As String
            Get
                Return CStrFromObj(GetValue("AddressFormat"))
            End Get
            Set(ByVal value As String)
                SetValue("AddressFormat", value)
            End Set
        End Property

        ''' <summary>
        ''' Phone is free text, and nothing here validates or formats it.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property Phone As String
            Get
                Return CStrFromObj(GetValue("Phone"))
            End Get
            Set(ByVal value As String)
                SetValue("Phone", value)
            End Set
        End Property

    End Class

    Partial Public Class cPartyEmployment
        Inherits cBasePartyEmployment

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Both arguments go to cBasePartyEmployment, which applies the globals rule.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cPartyEmployments
        Inherits FENRIZABaseClassCollection(Of cPartyEmployment)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Unlike the item constructors, this one assigns _DB itself instead of chaining to a base
        ''' constructor with the database. A given globals object replaces the shared GlobalClass
        ''' for all items.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The base collection builds itself from the parent item.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
