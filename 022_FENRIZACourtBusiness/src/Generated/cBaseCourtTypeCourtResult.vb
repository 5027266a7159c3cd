' Generated layer of the court's business objects: the columns of tblCourtTypeCourtResult as properties.
' The business rules of cCourtTypeCourtResult, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    <FENRIZATableInfo("tblCourtTypeCourtResult")>
    Partial Public Class cBaseCourtTypeCourtResult
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The database goes to FENRIZABaseClassItem first, and GlobalClass, a Shared member, is
        ''' replaced only for a non-Nothing pGlobals.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Wraps ID. cBaseCourtTypeCourtResultReport has an int column of this same name, which is
        ''' stored through SetValue and is not its own key.
        ''' </summary>
        Public Property CourtTypeCourtResultID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CourtResult As String
            Get
                Return CStrFromObj(GetValue("CourtResult"))
            End Get
            Set(ByVal value As String)
                SetValue("CourtResult", value)
            End Set
        End Property

        ''' <summary>
        ''' Kept as nvarchar text; nothing here checks it against any list of locations.
        ''' </summary>
        <DBColumn("nvarchar")>
        Public Overridable Property SwitchToLocation As String
            Get
                Return CStrFromObj(GetValue("SwitchToLocation"))
            End Get
            Set(ByVal value As String)
                SetValue("SwitchToLocation", value)
            End Set
        End Property

        ''' <summary>
        ''' ShowPleaForm is only stored and read back through CBoolFromObj; no form is opened from
        ''' this class.
        ''' </summary>
        <DBColumn("bit")>
        Public Overridable Property ShowPleaForm As Boolean
            Get
                Return CBoolFromObj(GetValue("ShowPleaForm"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ShowPleaForm", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Overridable Property CourtResultDescription As String
            Get
                Return CStrFromObj(GetValue("CourtResultDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("CourtResultDescription", value)
            End Set
        End Property

    End Class

    Partial Public Class cCourtTypeCourtResult
        Inherits cBaseCourtTypeCourtResult

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCourtTypeCourtResults
        Inherits FENRIZABaseClassCollection(Of cCourtTypeCourtResult)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' This collection derives from FENRIZABaseClassCollection rather than cGlobalList as
        ''' cCourtTypes does. Like the other lists, it keeps the database in _DB by hand and
        ''' overwrites the Shared GlobalClass only for a non-Nothing pGlobals.
        ''' </summary>
        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            _DB = pDataBase
            If pGlobals IsNot Nothing Then FENRIZABaseClassItem.GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Passes the parent item to FENRIZABaseClassCollection's own constructor.
        ''' </summary>
        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

    End Class

End Namespace
