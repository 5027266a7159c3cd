' Generated layer of the court's business objects: the columns of tblZipCode as properties.
' The business rules of cZipCode, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Same name-keyed column mapping as the waive reason item, plus audit columns recording who
    ''' created and last modified the row and when.
    ''' </summary>
    <FENRIZATableInfo("tblZipCode")>
    Public Class cBaseZipCode
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            ' Same shared GlobalClass rule as cBaseWaiveReason: a non-Nothing pGlobals replaces it
            ' for all items.
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Alias of the base ID; reading or writing ZipCodeID reads or writes ID.
        ''' </summary>
        Public Property ZipCodeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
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
        Public Overridable Property ModifyByUserID As Integer
            Get
                Return CIntFromObj(GetValue("ModifyByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ModifyByUserID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                ' Date.MinValue is the default of an unassigned Date, so it is written as Nothing
                ' instead. For example, assigning New Date() stores no value rather than year 1,
                ' which also lies outside the SQL datetime range starting in 1753.
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property ModifyDate As Date
            Get
                Return CDateFromObj(GetValue("ModifyDate"))
            End Get
            Set(ByVal value As Date)
                ' Same Date.MinValue-to-Nothing rule as CreateDate, so an unset modify date is
                ' stored as no value.
                SetValue("ModifyDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property ZipCode As String
            Get
                Return CStrFromObj(GetValue("ZipCode"))
            End Get
            Set(ByVal value As String)
                SetValue("ZipCode", value)
            End Set
        End Property

    End Class

    Partial Public Class cZipCode
        Inherits cBaseZipCode

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Passes both arguments on, so the shared GlobalClass rule of the base constructor
            ' applies here too.
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cZipCodes
        Inherits FENRIZABaseClassCollection(Of cZipCode)

        ''' <summary>
        ''' cZipCodes builds on FENRIZABaseClassCollection, whereas cWaiveReasons uses cGlobalList;
        ''' their constructors otherwise follow the same pattern.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' The database goes into _DB directly rather than through a base constructor.
            ' pGlobals, when given, replaces the shared FENRIZABaseClassItem.GlobalClass for every
            ' item.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' Delegates entirely to the base constructor with the owning item.
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
