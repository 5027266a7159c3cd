' Generated layer of the court's business objects: the columns of tblCourtTypeCourtResultReport as properties.
' The business rules of cCourtTypeCourtResultReport, where it has any, are in its own file.
Namespace FENRIZA.Court.Business

    ''' <summary>
    ''' Maps tblCourtTypeCourtResultReport. Besides its key, it stores two int columns, QueryID and
    ''' CourtTypeCourtResultID, each through GetValue and SetValue.
    ''' </summary>
    <FENRIZATableInfo("tblCourtTypeCourtResultReport")>
    Public Class cBaseCourtTypeCourtResultReport
        Inherits FENRIZABaseClassItem

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase)
            If pGlobals IsNot Nothing Then GlobalClass = pGlobals
        End Sub

        ''' <summary>
        ''' Wraps ID, this row's own key.
        ''' </summary>
        Public Property CourtTypeCourtResultReportID As Integer
            Get
                Return ID
            End Get
            Set(ByVal value As Integer)
                ID = value
            End Set
        End Property

        <DBColumn("int")>
        Public Overridable Property QueryID As Integer
            Get
                Return CIntFromObj(GetValue("QueryID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("QueryID", value)
            End Set
        End Property

        ''' <summary>
        ''' Here CourtTypeCourtResultID is an ordinary column read through GetValue, not the key, so
        ''' setting it leaves CourtTypeCourtResultReportID unchanged.
        ''' </summary>
        <DBColumn("int")>
        Public Overridable Property CourtTypeCourtResultID As Integer
            Get
                Return CIntFromObj(GetValue("CourtTypeCourtResultID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CourtTypeCourtResultID", value)
            End Set
        End Property

    End Class

    Partial Public Class cCourtTypeCourtResultReport
        Inherits cBaseCourtTypeCourtResultReport

        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

    End Class

    Partial Public Class cCourtTypeCourtResultReports
        Inherits FENRIZABaseClassCollection(Of cCourtTypeCourtResultReport)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Like cCourtTypeCourtResults, this list derives from FENRIZABaseClassCollection. _DB is
        ''' set directly, and the Shared GlobalClass is replaced only for a non-Nothing pGlobals.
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
