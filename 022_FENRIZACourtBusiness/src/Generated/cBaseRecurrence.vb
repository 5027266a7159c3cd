' Generated layer of the court's business objects: the columns of tblRecurrence as properties.
' The business rules of cRecurrence, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' The class maps the table in the attribute. All column properties share the GetValue and
    ''' SetValue pattern, with the key equal to the property name.
    ''' </summary>
    <FENRIZATableInfo("tblRecurrence")>
    Public Class cBaseRecurrence
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' A non-null pGlobals replaces the Shared GlobalClass for every item, and Nothing leaves
        ''' it as it was.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' RecurrenceID is an alias of the inherited ID, so setting either one changes both.
        ''' </summary>
        Public Property RecurrenceID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' SourceTableName and SourceTableID are separate columns. Nothing here keeps them
        ''' consistent.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property SourceTableName As String
            Get
                Return CStrFromObj(GetValue("SourceTableName"))
            End Get
            Set(ByVal value As String)
                SetValue("SourceTableName", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property SourceTableID As Integer
            Get
                Return CIntFromObj(GetValue("SourceTableID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("SourceTableID", value)
            End Set
        End Property

        ''' <summary>
        ''' ExcludeHolidays and ExcludeWeekends are independent bit columns. The code here only
        ''' stores and returns them.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property ExcludeHolidays As Boolean
            Get
                Return CBoolFromObj(GetValue("ExcludeHolidays"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ExcludeHolidays", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property ExcludeWeekends As Boolean
            Get
                Return CBoolFromObj(GetValue("ExcludeWeekends"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ExcludeWeekends", value)
            End Set
        End Property

        ''' <summary>
        ''' Date.MinValue becomes Nothing, so an unset StartDate clears the column value, while a
        ''' date such as 2/1/2022 is stored. CObj keeps the If expression typed Object so that the
        ''' Nothing branch stays null.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property StartDate As Date
            Get
                Return CDateFromObj(GetValue("StartDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("StartDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' EndDate uses the same MinValue-to-Nothing rule. Nothing here compares it with StartDate.
        ''' </summary>
        <DBColumn("datetime")>
        Public Overridable Property EndDate As Date
            Get
                Return CDateFromObj(GetValue("EndDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("EndDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>
        ''' EndNumber is stored as nvarchar text, not an int. A value like "12" comes back as a
        ''' string, and any arithmetic needs a conversion first.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property EndNumber As String
            Get
                Return CStrFromObj(GetValue("EndNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("EndNumber", value)
            End Set
        End Property

        ''' <summary>
        ''' PaymentAmount is a decimal column read through CDecFromObj. The setter stores zero and
        ''' negative amounts as given.
        ''' </summary>
        <DBColumn("decimal")>
        Public Overridable Property PaymentAmount As Decimal
            Get
                Return CDecFromObj(GetValue("PaymentAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("PaymentAmount", value)
            End Set
        End Property

        ''' <summary>
        ''' NumberWeeks is text even though NumberMonths is an int, so the two count columns come
        ''' back as different types.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property NumberWeeks As String
            Get
                Return CStrFromObj(GetValue("NumberWeeks"))
            End Get
            Set(ByVal value As String)
                SetValue("NumberWeeks", value)
            End Set
        End Property

        ''' <summary>
        ''' Weekdays is a single text column. The code here does not parse or validate its contents.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property Weekdays As String
            Get
                Return CStrFromObj(GetValue("Weekdays"))
            End Get
            Set(ByVal value As String)
                SetValue("Weekdays", value)
            End Set
        End Property

        ''' <summary>
        ''' NumberMonths is an int read through CIntFromObj, and 0 is stored as 0.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property NumberMonths As Integer
            Get
                Return CIntFromObj(GetValue("NumberMonths"))
            End Get
            Set(ByVal value As Integer)
                SetValue("NumberMonths", value)
            End Set
        End Property

        ''' <summary>
        ''' DayOfMonth is stored as text rather than a number, so range checks such as 1 to 31 are
        ''' not applied here.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property DayOfMonth As String
            Get
                Return CStrFromObj(GetValue("DayOfMonth"))
            End Get
            Set(ByVal value As String)
                SetValue("DayOfMonth", value)
            End Set
        End Property

    End Class

    Partial Public Class cRecurrence
        Inherits cBaseRecurrence

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The call forwards the database and globals to cBaseRecurrence.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

End Namespace
