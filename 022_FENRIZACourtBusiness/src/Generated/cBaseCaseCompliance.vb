' Generated layer of the court's business objects: the columns of tblCaseCompliance as properties.
' The business rules of cCaseCompliance, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    <FENRIZATableInfo("tblCaseCompliance")>
    Partial Public Class cBaseCaseCompliance
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Database through the FENRIZABaseClassItem constructor first, then GlobalClass only when
        ''' pGlobals is not Nothing, so an omitted argument keeps the shared globals.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Alias of the inherited ID, so CaseComplianceID and ID are always the same number.
        ''' </summary>
        Public Property CaseComplianceID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseChargeID As Integer
            Get
                Return CIntFromObj(GetValue("CaseChargeID"))
            End Get
            Set(ByVal value As Integer)
                ' CaseChargeID and CaseFeeID below are separate Integer columns. Each is written
                ' as given, and 0 stays 0 rather than becoming Nothing.
                SetValue("CaseChargeID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseFeeID As Integer
            Get
                Return CIntFromObj(GetValue("CaseFeeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseFeeID", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property Complete As Boolean
            Get
                Return CBoolFromObj(GetValue("Complete"))
            End Get
            Set(ByVal value As Boolean)
                ' Complete and CompleteDate are written separately. Setting Complete to True does
                ' not fill in CompleteDate, and setting it to False does not clear the date.
                SetValue("Complete", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CompleteDate As Date
            Get
                Return CDateFromObj(GetValue("CompleteDate"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue, the value of an unassigned Date, is stored as Nothing; other
                ' dates are boxed. CObj keeps the If result typed Object so the Nothing survives.
                SetValue("CompleteDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property Hold As Boolean
            Get
                Return CBoolFromObj(GetValue("Hold"))
            End Get
            Set(ByVal value As Boolean)
                ' Stored directly as True or False; this setter cannot store Nothing.
                SetValue("Hold", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ComplianceAction As String
            Get
                Return CStrFromObj(GetValue("ComplianceAction"))
            End Get
            Set(ByVal value As String)
                ' Action text stored as given, independent of the two action dates below.
                SetValue("ComplianceAction", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property DateActionIssued As Date
            Get
                Return CDateFromObj(GetValue("DateActionIssued"))
            End Get
            Set(ByVal value As Date)
                ' Same Date.MinValue-to-Nothing rule as the other date columns.
                SetValue("DateActionIssued", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property DateActionOrdered As Date
            Get
                Return CDateFromObj(GetValue("DateActionOrdered"))
            End Get
            Set(ByVal value As Date)
                ' Ordered and issued dates are separate: setting one does not touch the other, and
                ' no order between them is checked.
                SetValue("DateActionOrdered", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Comment As String
            Get
                Return CStrFromObj(GetValue("Comment"))
            End Get
            Set(ByVal value As String)
                SetValue("Comment", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property RequiredBy As Date
            Get
                Return CDateFromObj(GetValue("RequiredBy"))
            End Get
            Set(ByVal value As Date)
                ' Deadline column; New Date() assigned here stores Nothing.
                SetValue("RequiredBy", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property RequiredAmount As Decimal
            Get
                Return CDecFromObj(GetValue("RequiredAmount"))
            End Get
            Set(ByVal value As Decimal)
                ' A Decimal goes straight to SetValue, so an amount of 0 is stored as 0 rather
                ' than as an absent value, and negatives are not rejected.
                SetValue("RequiredAmount", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property TCATSD6Action As Integer
            Get
                Return CIntFromObj(GetValue("TCATSD6Action"))
            End Get
            Set(ByVal value As Integer)
                ' Integer stored as given, 0 included; no value range is checked here.
                SetValue("TCATSD6Action", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseID As Integer
            Get
                Return CIntFromObj(GetValue("CaseID"))
            End Get
            Set(ByVal value As Integer)
                ' Integer case link, written as given.
                SetValue("CaseID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ComplianceTypeID As Integer
            Get
                Return CIntFromObj(GetValue("ComplianceTypeID"))
            End Get
            Set(ByVal value As Integer)
                ' Integer type link, written as given with no lookup against any list of types.
                SetValue("ComplianceTypeID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property AssignedToPartyID As Integer
            Get
                Return CIntFromObj(GetValue("AssignedToPartyID"))
            End Get
            Set(ByVal value As Integer)
                ' Integer party link; 0 is stored as 0.
                SetValue("AssignedToPartyID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CreateByUserID As Integer
            Get
                Return CIntFromObj(GetValue("CreateByUserID"))
            End Get
            Set(ByVal value As Integer)
                ' Integer user link, set only through this setter.
                SetValue("CreateByUserID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                ' Set only through this setter, never stamped automatically here; Date.MinValue
                ' clears it to Nothing.
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

    End Class

    Partial Public Class cCaseCompliance
        Inherits cBaseCaseCompliance

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Forwards both arguments to cBaseCaseCompliance, so its construction rule applies.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cBaseCaseCompliances
        Inherits FENRIZABaseClassCollection(Of cCaseCompliance)

        ''' <summary>
        ''' This base collection has only the parameterless and parent-item constructors. The
        ''' database-taking one is added in cCaseCompliances.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' Passes the parent item on to FENRIZABaseClassCollection.
            MyBase.New(pParentItem)
        End Sub

    End Class

    Partial Public Class cCaseCompliances
        Inherits cBaseCaseCompliances

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Runs cBaseCaseCompliances' parameterless constructor implicitly, then sets _DB and,
            ' when given, the Shared GlobalClass for all items.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' Passes the parent through cBaseCaseCompliances to FENRIZABaseClassCollection; _DB
            ' and GlobalClass are not set here.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
