' Generated layer of the court's business objects: the columns of tblCounty as properties.
' The business rules of cCounty, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps tblCounty. The key is the inherited ID, and the other four columns go through GetValue
    ''' and SetValue under their own names.
    ''' </summary>
    <FENRIZATableInfo("tblCounty")>
    Public Class cBaseCounty
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database goes to the base item first, and only then is GlobalClass touched. Because
        ''' GlobalClass is Shared, passing pGlobals here changes it for every item, not just this
        ''' county.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Reads and writes ID itself, so assigning CountyID re-keys this object instead of storing
        ''' a column value.
        ''' </summary>
        Public Property CountyID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' The getter and setter both use the key "CountyName"; renaming it in one of them alone
        ''' would make them name different entries.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property CountyName As String
            Get
                Return CStrFromObj(GetValue("CountyName"))
            End Get
            Set(ByVal value As String)
                SetValue("CountyName", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property OBTSCode As String
            Get
                Return CStrFromObj(GetValue("OBTSCode"))
            End Get
            Set(ByVal value As String)
                SetValue("OBTSCode", value)
            End Set
        End Property

        ''' <summary>
        ''' Held as its own int column and returned through CIntFromObj; nothing in this class ties
        ''' it to BookingNumberLengthMin.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property BookingNumberLengthMax As Integer
            Get
                Return CIntFromObj(GetValue("BookingNumberLengthMax"))
            End Get
            Set(ByVal value As Integer)
                SetValue("BookingNumberLengthMax", value)
            End Set
        End Property

        ''' <summary>
        ''' The setter stores the value as given and never compares it with BookingNumberLengthMax,
        ''' so a minimum of 12 against a maximum of 8 is accepted here.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property BookingNumberLengthMin As Integer
            Get
                Return CIntFromObj(GetValue("BookingNumberLengthMin"))
            End Get
            Set(ByVal value As Integer)
                SetValue("BookingNumberLengthMin", value)
            End Set
        End Property

    End Class

    Partial Public Class cCounty
        Inherits cBaseCounty

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCounties
        Inherits cGlobalList(Of cCounty)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Builds the list through its parameterless base constructor and then assigns _DB by hand.
        ''' The Shared GlobalClass is replaced only when pGlobals is not Nothing.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
