' Generated layer of the court's business objects: the columns of tblCaseLienCaseFee as properties.
' The business rules of cCaseLienCaseFee, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    <FENRIZATableInfo("tblCaseLienCaseFee")>
    Public Class cBaseCaseLienCaseFee
        Inherits FENRIZABaseClassItem

        ''' <summary>
        ''' Declaring any constructor removes the parameterless one Visual Basic would otherwise
        ''' supply, so this empty constructor keeps New() available with no database or globals
        ''' attached.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' The collection classes assign GlobalClass through the type name, so it is a Shared
        ''' member. A non-Nothing pGlobals here therefore replaces the value seen by every item.
        ''' Passing Nothing leaves whatever was set before.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' This property aliases the inherited ID instead of reading a column by key. That is why
        ''' it has no DBColumn attribute and is not Overridable.
        ''' </summary>
        Public Property CaseLienCaseFeeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseFeeID As Integer
            Get
                ' The getter and setter use the same literal key. Renaming one of the two strings
                ' alone would make writes and reads go to different keys.
                Return CIntFromObj(GetValue("CaseFeeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseFeeID", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Overridable Property SatisfyDate As Date
            Get
                Return CDateFromObj(GetValue("SatisfyDate"))
            End Get
            Set(ByVal value As Date)
                ' CObj types the If result as Object. Without it, Nothing would convert to
                ' Date.MinValue. So setting Date.MinValue hands SetValue a null reference, while
                ' any other date reaches SetValue as a boxed Date.
                SetValue("SatisfyDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property CaseLienID As Integer
            Get
                Return CIntFromObj(GetValue("CaseLienID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseLienID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCaseLienCaseFee
        Inherits cBaseCaseLienCaseFee

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCaseLienCaseFees
        Inherits FENRIZABaseClassCollection(Of cCaseLienCaseFee)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' No MyBase.New call appears here, so the base's parameterless constructor runs first and
        ''' the database is then stored straight into _DB.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' The parent item goes to the base collection constructor unchanged, with no database or
        ''' globals of its own.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
