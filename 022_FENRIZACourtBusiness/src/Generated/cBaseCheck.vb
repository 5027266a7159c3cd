' Generated layer of the court's business objects: the columns of tblCheck as properties.
' The business rules of cCheck, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Item class for a tblCheck row with twenty-one column properties: address and number strings,
    ''' two amounts, seven dates, integer ids and one bit. Each column name string doubles as the
    ''' GetValue and SetValue key.
    ''' </summary>
    <FENRIZATableInfo("tblCheck")>
    Public Class cBaseCheck
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' GlobalClass is Shared, so a non-Nothing pGlobals replaces it for all items; Nothing
            ' leaves it as it was.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Here CheckID is the alias of the inherited ID and carries no DBColumn, whereas the
        ''' CheckID properties of cBaseCheckApproval and cBaseCheckDetail are ordinary int columns
        ''' read through GetValue.
        ''' </summary>
        Public Property CheckID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CheckName As String
            Get
                Return CStrFromObj(GetValue("CheckName"))
            End Get
            Set(ByVal value As String)
                SetValue("CheckName", value)
            End Set
        End Property

        ''' <summary>
        ''' Address1, Address2, City, State and Zip are five independent strings; nothing here
        ''' joins, trims or validates them.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property Address1 As String
            Get
                Return CStrFromObj(GetValue("Address1"))
            End Get
            Set(ByVal value As String)
                SetValue("Address1", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property Address2 As String
            Get
                Return CStrFromObj(GetValue("Address2"))
            End Get
            Set(ByVal value As String)
                SetValue("Address2", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property City As String
            Get
                Return CStrFromObj(GetValue("City"))
            End Get
            Set(ByVal value As String)
                SetValue("City", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property State As String
            Get
                Return CStrFromObj(GetValue("State"))
            End Get
            Set(ByVal value As String)
                SetValue("State", value)
            End Set
        End Property

        ''' <summary>
        ''' Zip is an nvarchar string, so a value with leading zeros is stored with those zeros
        ''' rather than as a number.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property Zip As String
            Get
                Return CStrFromObj(GetValue("Zip"))
            End Get
            Set(ByVal value As String)
                SetValue("Zip", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CheckAccountID As Integer
            Get
                Return CIntFromObj(GetValue("CheckAccountID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CheckAccountID", value)
            End Set
        End Property

        ''' <summary>
        ''' CheckNumber and NativeCheckNumber are both strings, so comparing or sorting them as
        ''' numbers needs an explicit conversion by the caller.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property CheckNumber As String
            Get
                Return CStrFromObj(GetValue("CheckNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("CheckNumber", value)
            End Set
        End Property

        ''' <summary>
        ''' Status here is an int column, while cBaseCheckApproval.Status is an nvarchar string, so
        ''' the two properties cannot be compared without converting one of them.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property Status As Integer
            Get
                Return CIntFromObj(GetValue("Status"))
            End Get
            Set(ByVal value As Integer)
                SetValue("Status", value)
            End Set
        End Property

        ''' <summary>
        ''' CheckAmount goes to SetValue unchanged; 0D is stored as 0, because only the Date setters
        ''' substitute Nothing.
        ''' </summary>
        <DBColumn("decimal")>
        Public Overridable Property CheckAmount As Decimal
            Get
                Return CDecFromObj(GetValue("CheckAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("CheckAmount", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property NativeCheckNumber As String
            Get
                Return CStrFromObj(GetValue("NativeCheckNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("NativeCheckNumber", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property ReconcileDate As Date
            Get
                Return CDateFromObj(GetValue("ReconcileDate"))
            End Get
            Set(ByVal value As Date)
                ' A ReconcileDate set to New Date() is written as Nothing; any other value goes in
                ' as a boxed Date.
                SetValue("ReconcileDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property VoidDate As Date
            Get
                Return CDateFromObj(GetValue("VoidDate"))
            End Get
            Set(ByVal value As Date)
                ' The CObj keeps the If typed Object. With a bare Date branch, the If would be
                ' typed Date, Nothing would become Date.MinValue, and VoidDate could never be
                ' cleared to Nothing.
                SetValue("VoidDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' Boolean setter with no Nothing mapping: False is written as False.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property DisburseImmediately As Boolean
            Get
                Return CBoolFromObj(GetValue("DisburseImmediately"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("DisburseImmediately", value)
            End Set
        End Property

        ''' <summary>
        ''' CreateDate gets the same Date.MinValue-to-Nothing rule as the other dates; no value is
        ''' filled in automatically here.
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

        <DBColumn("datetime")>
        Public Overridable Property CheckDate As Date
            Get
                Return CDateFromObj(GetValue("CheckDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("CheckDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property ModifyByUserID As Integer
            Get
                Return CIntFromObj(GetValue("ModifyByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ModifyByUserID", value)
            End Set
        End Property

        ''' <summary>
        ''' A plain int column: the setter does no lookup or check against any other check row
        ''' before writing the id.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property ReIssueCheckID As Integer
            Get
                Return CIntFromObj(GetValue("ReIssueCheckID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ReIssueCheckID", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property DisapproveReason As String
            Get
                Return CStrFromObj(GetValue("DisapproveReason"))
            End Get
            Set(ByVal value As String)
                SetValue("DisapproveReason", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ModifyReason As String
            Get
                Return CStrFromObj(GetValue("ModifyReason"))
            End Get
            Set(ByVal value As String)
                SetValue("ModifyReason", value)
            End Set
        End Property

        ''' <summary>
        ''' PartyID of 0 is written as 0, like every other integer column in this class.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property PartyID As Integer
            Get
                Return CIntFromObj(GetValue("PartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("PartyID", value)
            End Set
        End Property

        ''' <summary>
        ''' Description is stored as given; an empty string is not turned into Nothing.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property Description As String
            Get
                Return CStrFromObj(GetValue("Description"))
            End Get
            Set(ByVal value As String)
                SetValue("Description", value)
            End Set
        End Property

        ''' <summary>
        ''' Stored independently of CheckAmount: for a check of 100.00 reconciled at 95.00, both
        ''' values are kept as set, and no comparison is made here.
        ''' </summary>
        <DBColumn("decimal")>
        Public Overridable Property ReconcileAmount As Decimal
            Get
                Return CDecFromObj(GetValue("ReconcileAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("ReconcileAmount", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property ReconcilePayDate As Date
            Get
                Return CDateFromObj(GetValue("ReconcilePayDate"))
            End Get
            Set(ByVal value As Date)
                ' Same rule as ReconcileDate: Date.MinValue becomes Nothing before SetValue.
                SetValue("ReconcilePayDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

    End Class

    Partial Public Class cCheck
        Inherits cBaseCheck

        ''' <summary>
        ''' Adds only constructors; since the base properties are Overridable, cCheck can replace
        ''' their Get or Set behaviour with Overrides.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Forwards both arguments unchanged to cBaseCheck.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cChecks
        Inherits FENRIZABaseClassCollection(Of cCheck)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' The collection stores the database in _DB itself rather than through a base
            ' constructor.
            _DB = pDataBase
            ' Reaches the Shared GlobalClass through the type name, changing it for every item.
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' Passes only the parent item to the base collection.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
