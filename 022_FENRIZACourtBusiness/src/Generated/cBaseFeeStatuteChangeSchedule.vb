' Generated layer of the court's business objects: the columns of tblFeeStatuteChangeSchedule as properties.
' The business rules of cFeeStatuteChangeSchedule, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps tblFeeStatuteChangeSchedule onto cBaseFeeStatuteChangeSchedule, with
    ''' FeeStatuteChangeScheduleID aliasing the inherited ID and the other columns read and written
    ''' by name through GetValue and SetValue. Its two datetime properties differ from the plain
    ''' columns because they translate Date.MinValue to Nothing on the way in.
    ''' cFeeStatuteChangeSchedule forwards its constructors, and cFeeStatuteChangeSchedules lists
    ''' those items in a cGlobalList.
    ''' </summary>
    <FENRIZATableInfo("tblFeeStatuteChangeSchedule")>
    Public Class cBaseFeeStatuteChangeSchedule
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        Public Property FeeStatuteChangeScheduleID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property StartDateTime As Date
            Get
                Return CDateFromObj(GetValue("StartDateTime"))
            End Get
            Set(ByVal value As Date)
                ' A Date cannot hold Nothing, so Date.MinValue, the default of an unset Date,
                ' stands for no value and is passed to SetValue as Nothing; any other date is
                ' boxed with CObj and passed as given. CObj makes both If branches Object; without
                ' it the If result would be typed Date and Nothing would turn back into
                ' Date.MinValue.
                SetValue("StartDateTime", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property FeeID As Integer
            Get
                Return CIntFromObj(GetValue("FeeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("FeeID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property CompleteDateTime As Date
            Get
                Return CDateFromObj(GetValue("CompleteDateTime"))
            End Get
            Set(ByVal value As Date)
                ' Same rule as StartDateTime: Date.MinValue is written as Nothing, any other date
                ' as itself.
                SetValue("CompleteDateTime", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property MachineName As String
            Get
                ' Plain string column; the value is stored as given and not filled in by this
                ' class.
                Return CStrFromObj(GetValue("MachineName"))
            End Get
            Set(ByVal value As String)
                SetValue("MachineName", value)
            End Set
        End Property

    End Class

    Partial Public Class cFeeStatuteChangeSchedule
        Inherits cBaseFeeStatuteChangeSchedule

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cFeeStatuteChangeSchedules
        Inherits cGlobalList(Of cFeeStatuteChangeSchedule)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            ' Sets _DB after the implicit base constructor; a non-Nothing pGlobals replaces
            ' GlobalClass for every item.
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
