' Generated layer of the court's business objects: the columns of tblCaseFeeWaive as properties.
' The business rules of cCaseFeeWaive, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps tblCaseFeeWaive: a waive amount, an interest flag, and a pair of date and party columns
    ''' for the waive and for its reversal.
    ''' </summary>
    <FENRIZATableInfo("tblCaseFeeWaive")>
    Public Class cBaseCaseFeeWaive
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Replaces the shared GlobalClass only when pGlobals is given.
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Alias of the inherited ID, with no DBColumn attribute.
        ''' </summary>
        Public Property CaseFeeWaiveID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property WaiveReasonID As Integer
            Get
                Return CIntFromObj(GetValue("WaiveReasonID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("WaiveReasonID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property WaiveDate As Date
            Get
                Return CDateFromObj(GetValue("WaiveDate"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue is written as a null Object rather than as a date.
                SetValue("WaiveDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property WaiveByPartyID As Integer
            Get
                Return CIntFromObj(GetValue("WaiveByPartyID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("WaiveByPartyID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property UnWaiveDate As Date
            Get
                Return CDateFromObj(GetValue("UnWaiveDate"))
            End Get
            Set(ByVal value As Date)
                ' Same Date.MinValue rule as WaiveDate, so a row can hold a WaiveDate with this
                ' column left empty. Nothing here links the two dates or checks their order.
                SetValue("UnWaiveDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property UnWaiveByPartyID As Integer
            Get
                Return CIntFromObj(GetValue("UnWaiveByPartyID"))
            End Get
            Set(ByVal value As Integer)
                ' Integer IDs have no empty mapping like the dates: a 0 is written as 0, not as
                ' Nothing.
                SetValue("UnWaiveByPartyID", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property WaiveAmount As Decimal
            Get
                Return CDecFromObj(GetValue("WaiveAmount"))
            End Get
            Set(ByVal value As Decimal)
                ' WaiveAmount and WaiveInterest are separate columns, and setting the amount does
                ' not change the interest flag.
                SetValue("WaiveAmount", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property WaiveInterest As Boolean
            Get
                Return CBoolFromObj(GetValue("WaiveInterest"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("WaiveInterest", value)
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

    Partial Public Class cCaseFeeWaive
        Inherits cBaseCaseFeeWaive

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseFeeWaives
        Inherits FENRIZABaseClassCollection(Of cCaseFeeWaive)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Sets _DB directly and, when given, the shared FENRIZABaseClassItem.GlobalClass.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
