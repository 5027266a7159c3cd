' Generated layer of the court's business objects: the columns of tblFee as properties.
' The business rules of cFee, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps rows of tblFee onto cBaseFee, whose column properties read and write values by column
    ''' name through the inherited GetValue and SetValue and convert each raw value with a
    ''' CxxFromObj helper. FeeID is the exception: it aliases the inherited ID rather than a column.
    ''' cFee adds no members here and only forwards its constructors, so it is the concrete item
    ''' type the lists hold. cFees reaches cGlobalList(Of cFee) through cBaseFees, which supplies
    ''' only the parent-item constructor; the database constructor exists on cFees alone.
    ''' </summary>
    <FENRIZATableInfo("tblFee")>
    Public Class cBaseFee
        Inherits FENRIZABaseClassItem

        ''' <summary>
        ''' Runs only the base's parameterless constructor, so no database is attached and
        ''' GlobalClass is left as it is.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database goes to the base constructor; GlobalClass is replaced only when pGlobals is
        ''' supplied, so passing Nothing keeps whatever value it already holds.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Aliases the inherited ID rather than a tblFee column, which is why it has no DBColumn
        ''' attribute; setting it changes ID itself.
        ''' </summary>
        Public Property FeeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' Each column property follows one pattern: the getter fetches the raw value by column
        ''' name and converts it with the matching CxxFromObj helper, and the setter hands the value
        ''' to SetValue under the same name, so both strings must match the column exactly.
        ''' Overridable lets a subclass such as cFee replace it.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property FeeType As Integer
            Get
                Return CIntFromObj(GetValue("FeeType"))
            End Get
            Set(ByVal value As Integer)
                SetValue("FeeType", value)
            End Set
        End Property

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
        Public Overridable Property AutoAssess As Boolean
            Get
                Return CBoolFromObj(GetValue("AutoAssess"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AutoAssess", value)
            End Set
        End Property

        ''' <summary>
        ''' Decimal column read through CDecFromObj, so the property type and the helper must change
        ''' together if the column type does.
        ''' </summary>
        <DBColumn("decimal")>
        Public Overridable Property FeeBaseAmount As Decimal
            Get
                Return CDecFromObj(GetValue("FeeBaseAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("FeeBaseAmount", value)
            End Set
        End Property

        ''' <summary>
        ''' Stored as one string; nothing in this class checks or splits the code.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property CCOCMandatoryCode As String
            Get
                Return CStrFromObj(GetValue("CCOCMandatoryCode"))
            End Get
            Set(ByVal value As String)
                SetValue("CCOCMandatoryCode", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property AllowMultiple As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowMultiple"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AllowMultiple", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property DisplayOrder As Integer
            Get
                Return CIntFromObj(GetValue("DisplayOrder"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DisplayOrder", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property FeeCode As String
            Get
                Return CStrFromObj(GetValue("FeeCode"))
            End Get
            Set(ByVal value As String)
                SetValue("FeeCode", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property FeeDescription As String
            Get
                Return CStrFromObj(GetValue("FeeDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("FeeDescription", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property FeeShortDescription As String
            Get
                Return CStrFromObj(GetValue("FeeShortDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("FeeShortDescription", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseMasterFinancialID As Integer
            Get
                Return CIntFromObj(GetValue("CaseMasterFinancialID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseMasterFinancialID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CourtTypeID As Integer
            Get
                Return CIntFromObj(GetValue("CourtTypeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CourtTypeID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CourtTypePresentationID As Integer
            Get
                Return CIntFromObj(GetValue("CourtTypePresentationID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CourtTypePresentationID", value)
            End Set
        End Property

    End Class

    Partial Public Class cFee
        Inherits cBaseFee

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Forwards pDataBase and pGlobals unchanged, so the GlobalClass rule of cBaseFee applies.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    ''' <summary>
    ''' Binds cGlobalList to cFee, so the list holds cFee items rather than cBaseFee.
    ''' </summary>
    Public Class cBaseFees
        Inherits cGlobalList(Of cFee)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

    Partial Public Class cFees
        Inherits cBaseFees

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The base's parameterless constructor runs implicitly, then the database is stored
        ''' directly in the inherited _DB field. GlobalClass is reached through the
        ''' FENRIZABaseClassItem type name, so it is a shared value and supplying pGlobals changes
        ''' it for every item.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Needed because constructors are not inherited: without it cFees could not be built from
        ''' a parent item even though cBaseFees can.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
