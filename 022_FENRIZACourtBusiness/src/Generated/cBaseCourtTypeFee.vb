' Generated layer of the court's business objects: the columns of tblCourtTypeFee as properties.
' The business rules of cCourtTypeFee, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps tblCourtTypeFee: a key held in ID, plus a fee number, two flags and a text code.
    ''' </summary>
    <FENRIZATableInfo("tblCourtTypeFee")>
    Public Class cBaseCourtTypeFee
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database goes to the base item before GlobalClass is set. Since GlobalClass is
        ''' Shared, a non-Nothing pGlobals here affects every item.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        Public Property CourtTypeFeeID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        ''' <summary>
        ''' FeeID is only an int column that CIntFromObj converts from what GetValue returns; no fee
        ''' object is fetched.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property FeeID As Integer
            Get
                Return CIntFromObj(GetValue("FeeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("FeeID", value)
            End Set
        End Property

        ''' <summary>
        ''' Active and AutoAssess are independent bit columns, so either can be True while the other
        ''' is False.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property Active As Boolean
            Get
                Return CBoolFromObj(GetValue("Active"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Active", value)
            End Set
        End Property

        ''' <summary>
        ''' SpecialUseCode is stored as free nvarchar text; no set of allowed codes is checked here.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property SpecialUseCode As String
            Get
                Return CStrFromObj(GetValue("SpecialUseCode"))
            End Get
            Set(ByVal value As String)
                SetValue("SpecialUseCode", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Overridable Property AutoAssess As Boolean
            Get
                Return CBoolFromObj(GetValue("AutoAssess"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AutoAssess", value)
            End Set
        End Property

    End Class

    Partial Public Class cCourtTypeFee
        Inherits cBaseCourtTypeFee

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCourtTypeFees
        Inherits cGlobalList(Of cCourtTypeFee)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Follows the same order as cCourtTypes and cCounties: first the parameterless base, then
        ''' _DB, then GlobalClass, if given.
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
