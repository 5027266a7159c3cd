' Generated layer of the court's business objects: the columns of tblCaseFeeDisbursement as properties.
' The business rules of cCaseFeeDisbursement, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps one row of tblCaseFeeDisbursement. Each column property reads through GetValue and
    ''' writes through SetValue, using its column name as the string key, so a property name and its
    ''' key must be renamed together.
    ''' </summary>
    <FENRIZATableInfo("tblCaseFeeDisbursement")>
    Public Class cBaseCaseFeeDisbursement
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' GlobalClass is assigned here by its bare name and in the collection constructors as
        ''' FENRIZABaseClassItem.GlobalClass, so one value is shared by every item. Passing pGlobals
        ''' replaces it for all items at once, while passing Nothing keeps whatever value is already
        ''' there.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Alias of the inherited ID with no DBColumn attribute, so reading or setting it is
        ''' exactly reading or setting ID.
        ''' </summary>
        Public Property CaseFeeDisbursementID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property GLDescription As String
            Get
                Return CStrFromObj(GetValue("GLDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("GLDescription", value)
            End Set
        End Property

        ''' <summary>
        ''' Each of the four amount columns is read and written on its own. Nothing in these
        ''' properties keeps AmountOutstanding equal to DisburseAmount less AmountPaid and
        ''' WaivedAmount, so any such balance has to be kept by the code that sets them.
        ''' </summary>
        <DBColumn("decimal")>
        Public Overridable Property DisburseAmount As Decimal
            Get
                Return CDecFromObj(GetValue("DisburseAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("DisburseAmount", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property AmountPaid As Decimal
            Get
                Return CDecFromObj(GetValue("AmountPaid"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("AmountPaid", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property WaivedAmount As Decimal
            Get
                Return CDecFromObj(GetValue("WaivedAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("WaivedAmount", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property AmountOutstanding As Decimal
            Get
                Return CDecFromObj(GetValue("AmountOutstanding"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("AmountOutstanding", value)
            End Set
        End Property

        ''' <summary>
        ''' Plain integer column, converted on read by CIntFromObj. No ordering between rows is
        ''' enforced by this property.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property DisbursementPriority As Integer
            Get
                Return CIntFromObj(GetValue("DisbursementPriority"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DisbursementPriority", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property FeeDisbursementID As Integer
            Get
                Return CIntFromObj(GetValue("FeeDisbursementID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("FeeDisbursementID", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property AllowEditInCaseFeesGrid As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowEditInCaseFeesGrid"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AllowEditInCaseFeesGrid", value)
            End Set
        End Property

        ''' <summary>
        ''' Waived is a flag separate from WaivedAmount, WaivedReason, WaivedByID and WaivedDate.
        ''' Setting it here neither fills nor clears those columns.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property Waived As Boolean
            Get
                Return CBoolFromObj(GetValue("Waived"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Waived", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property WaivedReason As String
            Get
                Return CStrFromObj(GetValue("WaivedReason"))
            End Get
            Set(ByVal value As String)
                SetValue("WaivedReason", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property WaivedByID As Integer
            Get
                Return CIntFromObj(GetValue("WaivedByID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("WaivedByID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property WaivedDate As Date
            Get
                Return CDateFromObj(GetValue("WaivedDate"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue, the default of an unassigned Date, is written as Nothing rather
                ' than as a date. The If expression is typed Object, so that Nothing is a null
                ' reference and not a Date.
                SetValue("WaivedDate", If(value = Date.MinValue, Nothing, CObj(value)))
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

    End Class

    Partial Public Class cCaseFeeDisbursement
        Inherits cBaseCaseFeeDisbursement

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Passes both arguments on, so the shared-GlobalClass rule of the base constructor
            ' applies to this type as well.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseFeeDisbursements
        Inherits FENRIZABaseClassCollection(Of cCaseFeeDisbursement)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Stores the database straight into _DB instead of passing it to a base constructor,
            ' so the parameterless base constructor runs first. The globals go to the shared
            ' FENRIZABaseClassItem.GlobalClass, the same value every item reads.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' Passes the parent item to the base collection constructor. No database or globals
            ' are set by this form.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
