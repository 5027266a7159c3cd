' Generated layer of the court's business objects: the columns of tblPackage as properties.
' The business rules of cPackage, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps tblPackage. All column values are kept and read by key in the base item, with no fields
    ''' in this class.
    ''' </summary>
    <FENRIZATableInfo("tblPackage")>
    Public Class cBasePackage
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database is handed to the base. GlobalClass is touched only when pGlobals is not
        ''' Nothing.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Alias for ID, so setting PackageID re-identifies the item for the base class.
        ''' </summary>
        Public Property PackageID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' Holds the case link as a bare ID. No case object is loaded or checked when it is set.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CaseID As Integer
            Get
                Return CIntFromObj(GetValue("CaseID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Subject As String
            Get
                Return CStrFromObj(GetValue("Subject"))
            End Get
            Set(ByVal value As String)
                SetValue("Subject", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Comments As String
            Get
                Return CStrFromObj(GetValue("Comments"))
            End Get
            Set(ByVal value As String)
                SetValue("Comments", value)
            End Set
        End Property

        ''' <summary>
        ''' ToPartyID and FromPartyID are two independent party IDs; the setters accept the same ID
        ''' in both.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property ToPartyID As Integer
            Get
                Return CIntFromObj(GetValue("ToPartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ToPartyID", value)
            End Set
        End Property

        ''' <summary>
        ''' Status and StatusDate are set separately, so changing Status does not update StatusDate.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property Status As String
            Get
                Return CStrFromObj(GetValue("Status"))
            End Get
            Set(ByVal value As String)
                SetValue("Status", value)
            End Set
        End Property

        ''' <summary>
        ''' MinValue becomes Nothing: StatusDate = New Date() clears the column rather than storing
        ''' the year-one date.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property StatusDate As Date
            Get
                Return CDateFromObj(GetValue("StatusDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("StatusDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' Stored exactly as given; zero is passed through as zero.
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

        <DBColumn("int")>
        Public Overridable Property FromPartyID As Integer
            Get
                Return CIntFromObj(GetValue("FromPartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("FromPartyID", value)
            End Set
        End Property

        ''' <summary>
        ''' Same MinValue-to-Nothing rule as StatusDate, with CObj keeping the Nothing branch as an
        ''' Object.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

    End Class

    Partial Public Class cPackage
        Inherits cBasePackage

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Forwards the database and optional globals to the base constructor.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
