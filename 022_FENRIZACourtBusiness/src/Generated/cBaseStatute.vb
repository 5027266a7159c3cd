' Generated layer of the court's business objects: the columns of tblStatute as properties.
' The business rules of cStatute, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Each getter converts the stored object with the helper for its type: CStrFromObj,
    ''' CIntFromObj, CDecFromObj or CBoolFromObj. Each setter passes the value to SetValue under the
    ''' same literal key.
    ''' </summary>
    <FENRIZATableInfo("tblStatute")>
    Public Class cBaseStatute
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' GlobalClass changes only when pGlobals is not Nothing. Calling this with only a database
        ''' leaves the shared GlobalClass as it was.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' StatuteID is another name for the inherited ID. It is the only property here that does
        ''' not go through GetValue.
        ''' </summary>
        Public Property StatuteID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' Overridable, so a class deriving from cBaseStatute, such as cStatute in its own file,
        ''' can replace this accessor. The same holds for every column property in this class.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property UserDefinedCode As String
            Get
                Return CStrFromObj(GetValue("UserDefinedCode"))
            End Get
            Set(ByVal value As String)
                SetValue("UserDefinedCode", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property StatuteShortDescription As String
            Get
                Return CStrFromObj(GetValue("StatuteShortDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("StatuteShortDescription", value)
            End Set
        End Property

        ''' <summary>
        ''' DefaultCourtTypeID and DefaultCourtTypeCode, further down, are separate columns with
        ''' separate keys. Setting one does not update the other.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property DefaultCourtTypeID As Integer
            Get
                Return CIntFromObj(GetValue("DefaultCourtTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DefaultCourtTypeID", value)
            End Set
        End Property

        ''' <summary>
        ''' StatuteNumber is typed String over an nvarchar column, so any ordering on it is textual.
        ''' For example, "10" sorts before "9".
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property StatuteNumber As String
            Get
                Return CStrFromObj(GetValue("StatuteNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("StatuteNumber", value)
            End Set
        End Property

        ''' <summary>
        ''' Read through CDecFromObj as a Decimal. MinBondAmount and MinFineAmount are independent
        ''' columns, and nothing here compares them or checks their range.
        ''' </summary>
        <DBColumn("decimal")>
        Public Overridable Property MinBondAmount As Decimal
            Get
                Return CDecFromObj(GetValue("MinBondAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("MinBondAmount", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property AllowedOffenseActivity As String
            Get
                Return CStrFromObj(GetValue("AllowedOffenseActivity"))
            End Get
            Set(ByVal value As String)
                SetValue("AllowedOffenseActivity", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property AllowedDrugType As String
            Get
                Return CStrFromObj(GetValue("AllowedDrugType"))
            End Get
            Set(ByVal value As String)
                SetValue("AllowedDrugType", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ViolationCode As String
            Get
                Return CStrFromObj(GetValue("ViolationCode"))
            End Get
            Set(ByVal value As String)
                SetValue("ViolationCode", value)
            End Set
        End Property

        ''' <summary>
        ''' A Boolean over a bit column. The getter relies on CBoolFromObj to turn the stored object
        ''' into True or False.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property RequireSpeeds As Boolean
            Get
                Return CBoolFromObj(GetValue("RequireSpeeds"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("RequireSpeeds", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DefaultCourtTypeCode As String
            Get
                Return CStrFromObj(GetValue("DefaultCourtTypeCode"))
            End Get
            Set(ByVal value As String)
                SetValue("DefaultCourtTypeCode", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property MinFineAmount As Decimal
            Get
                Return CDecFromObj(GetValue("MinFineAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("MinFineAmount", value)
            End Set
        End Property

        ''' <summary>
        ''' DefaultCaseTypeID and CaseTypeID are distinct columns. Writing one leaves the other
        ''' unchanged.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property DefaultCaseTypeID As Integer
            Get
                Return CIntFromObj(GetValue("DefaultCaseTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DefaultCaseTypeID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseTypeID As Integer
            Get
                Return CIntFromObj(GetValue("CaseTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseTypeID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property StatuteDescription As String
            Get
                Return CStrFromObj(GetValue("StatuteDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("StatuteDescription", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property StatuteCode As String
            Get
                Return CStrFromObj(GetValue("StatuteCode"))
            End Get
            Set(ByVal value As String)
                SetValue("StatuteCode", value)
            End Set
        End Property

        ''' <summary>
        ''' Active is stored like any other bit column. This class does not filter inactive statutes
        ''' out of anything.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property Active As Boolean
            Get
                Return CBoolFromObj(GetValue("Active"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Active", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property CitationRequired As Boolean
            Get
                Return CBoolFromObj(GetValue("CitationRequired"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("CitationRequired", value)
            End Set
        End Property

        ''' <summary>
        ''' Typed Integer over an int column, unlike the Boolean CitationRequired above. It can
        ''' therefore hold values other than 0 and 1.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CaseEventRequired As Integer
            Get
                Return CIntFromObj(GetValue("CaseEventRequired"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseEventRequired", value)
            End Set
        End Property

        ''' <summary>
        ''' No range check is made here, so zero or a negative age is stored exactly as given.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property MinAgeRequired As Integer
            Get
                Return CIntFromObj(GetValue("MinAgeRequired"))
            End Get
            Set(ByVal value As Integer)
                SetValue("MinAgeRequired", value)
            End Set
        End Property

    End Class

    Partial Public Class cStatute
        Inherits cBaseStatute

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Forwards both arguments to cBaseStatute, which handles pGlobals.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cStatutes
        Inherits cGlobalList(Of cStatute)

        ''' <summary>
        ''' The parameterless form sets neither _DB nor GlobalClass.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' cStatutes derives from cGlobalList rather than FENRIZABaseClassCollection, unlike
        ''' cStatuteFees. Even so, it sets _DB and the shared GlobalClass the same way, and that
        ''' assignment affects every item.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The parent item is passed straight to cGlobalList.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
