' Generated layer of the court's business objects: the columns of tblPartyAvailability as properties.
' The business rules of cPartyAvailability, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' This class maps tblPartyAvailability: a party ID, a start and end date-time, and audit
    ''' columns. No collection class is defined for it here, only the item and its partial subclass.
    ''' </summary>
    <FENRIZATableInfo("tblPartyAvailability")>
    Public Class cBasePartyAvailability
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' This is an alias of the inherited ID, so the two always hold the same value.
        ''' </summary>
        Public Property PartyAvailabilityID As Integer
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

        <DBColumn("datetime")>
        Public Overridable Property StartDateTime As Date
            Get
                Return CDateFromObj(GetValue("StartDateTime"))
            End Get
            Set(ByVal value As Date)
                ' A Date equal to Date.MinValue is written as Nothing. The CObj cast keeps the
                ' result of If typed Object; with a Date result, Nothing would become
                ' Date.MinValue again.
                SetValue("StartDateTime", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property EndDateTime As Date
            Get
                Return CDateFromObj(GetValue("EndDateTime"))
            End Get
            Set(ByVal value As Date)
                ' Nothing here checks that EndDateTime falls after StartDateTime. The setter only
                ' applies the MinValue-to-Nothing rule.
                SetValue("EndDateTime", If(value = Date.MinValue, Nothing, CObj(value)))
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

        <DBColumn("datetime")>
        Public Overridable Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                ' As with the other date columns, an unset Date is stored as Nothing.
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' This class does not fill in the user-ID columns itself; they hold only what a caller
        ''' sets.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property ModifyByUserID As Integer
            Get
                Return CIntFromObj(GetValue("ModifyByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ModifyByUserID", value)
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

    End Class

    Partial Public Class cPartyAvailability
        Inherits cBasePartyAvailability

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database and globals go to the base, where a Nothing globals argument leaves
        ''' GlobalClass untouched.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
