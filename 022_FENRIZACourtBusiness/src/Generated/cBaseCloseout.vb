' Generated layer of the court's business objects: the columns of tblCloseout as properties.
' The business rules of cCloseout, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Each column property keys GetValue and SetValue with its own name; the decimal columns read
    ''' through CDecFromObj and the dates through CDateFromObj.
    ''' </summary>
    <FENRIZATableInfo("tblCloseout")>
    Public Class cBaseCloseout
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' Replaces the shared GlobalClass only when pGlobals is given; Nothing keeps the
            ' current one for every item.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        Public Property CloseoutID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' CashierReconciledDate and the CashierReconciled flag below are separate columns: setting
        ''' the flag does not stamp the date, and clearing the date does not clear the flag, so
        ''' callers keep them in step.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property CashierReconciledDate As Date
            Get
                Return CDateFromObj(GetValue("CashierReconciledDate"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue, what an unassigned Date holds, goes to SetValue as Nothing, so it
                ' clears the column instead of storing that date.
                SetValue("CashierReconciledDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property CashierReconciled As Boolean
            Get
                Return CBoolFromObj(GetValue("CashierReconciled"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("CashierReconciled", value)
            End Set
        End Property

        ''' <summary>
        ''' SupervisorReconciled is a flag with no date or user column of its own in this class.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property SupervisorReconciled As Boolean
            Get
                Return CBoolFromObj(GetValue("SupervisorReconciled"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("SupervisorReconciled", value)
            End Set
        End Property

        ''' <summary>
        ''' StartingCash, EndingCash and TotalCash are Decimal, so amounts keep exact cents without
        ''' binary rounding; no total is computed here, and each setter stores what it is given.
        ''' </summary>
        <DBColumn("decimal")>
        Public Overridable Property StartingCash As Decimal
            Get
                Return CDecFromObj(GetValue("StartingCash"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("StartingCash", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property EndingCash As Decimal
            Get
                Return CDecFromObj(GetValue("EndingCash"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("EndingCash", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property TotalCash As Decimal
            Get
                Return CDecFromObj(GetValue("TotalCash"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("TotalCash", value)
            End Set
        End Property

        ''' <summary>
        ''' CheckCount is an integer count, separate from the decimal TotalChecks amount; nothing
        ''' here checks that the count matches the number of checks summed.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CheckCount As Integer
            Get
                Return CIntFromObj(GetValue("CheckCount"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CheckCount", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Overridable Property TotalChecks As Decimal
            Get
                Return CDecFromObj(GetValue("TotalChecks"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("TotalChecks", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CashierByUserID As Integer
            Get
                Return CIntFromObj(GetValue("CashierByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CashierByUserID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CloseoutDate As Date
            Get
                Return CDateFromObj(GetValue("CloseoutDate"))
            End Get
            Set(ByVal value As Date)
                ' Same Date.MinValue-to-Nothing rule as CashierReconciledDate.
                SetValue("CloseoutDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

    End Class

    Partial Public Class cCloseout
        Inherits cBaseCloseout

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCloseouts
        Inherits FENRIZABaseClassCollection(Of cCloseout)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' The inherited _DB is set directly after the parameterless base constructor, and
            ' GlobalClass is shared, so globals given here apply to every item.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Passes the parent item to the base collection without touching GlobalClass.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
