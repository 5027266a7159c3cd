' Generated layer of the court's business objects: the columns of tblAccountingDate as properties.
' The business rules of cAccountingDate, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    <FENRIZATableInfo("tblAccountingDate")>
    Public Class cBaseAccountingDate
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        Public Property AccountingDateID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' The integer goes to SetValue as given. Unlike the Date setters below, there is no case
        ''' that turns it into Nothing, so 0 is passed on as 0.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CloseByID As Integer
            Get
                Return CIntFromObj(GetValue("CloseByID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CloseByID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CloseDate As Date
            Get
                Return CDateFromObj(GetValue("CloseDate"))
            End Get
            Set(ByVal value As Date)
                ' A Date equal to Date.MinValue, which is the value of an unassigned Date, is
                ' written as Nothing instead of that date. So clearing CloseDate means assigning
                ' Date.MinValue. CObj boxes every other value, which makes both branches of If an
                ' Object.
                SetValue("CloseDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property AccountingDate As Date
            Get
                Return CDateFromObj(GetValue("AccountingDate"))
            End Get
            Set(ByVal value As Date)
                ' Uses the same rule as CloseDate: Date.MinValue is stored as Nothing, and any
                ' other date is stored as given.
                SetValue("AccountingDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

    End Class

    Partial Public Class cAccountingDate
        Inherits cBaseAccountingDate

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
