' Shows one case event in a single-item user control. The constructor gives the event to the base
' control and also keeps it locally. The read-only properties reach through the event's parent
' event to get its judge, courtroom and event type.
Imports FENRIZA.DradaNo
Imports FENRIZA.FENRIZALib
Imports FENRIZA.CourtDataLayer
Imports FENRIZA.Court.Business

Public Class ucCaseEvent
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

    Private mcCaseEvent As Business.cCaseEvent = Nothing
    Public Property CaseEvent() As Business.cCaseEvent
        Get
            Return mcCaseEvent
        End Get
        Set(ByVal value As Business.cCaseEvent)
            mcCaseEvent = value
        End Set
    End Property
    Public Sub New(ByRef pcCaseEvent As Business.cCaseEvent)
        MyBase.New(pcCaseEvent)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mcCaseEvent = pcCaseEvent

    End Sub
    ''' <summary>
    ''' Judge, CourtRoom and EventType all go through this property, so CaseEvent and its
    ''' ParentEvent must both be set, or reading them raises a NullReferenceException.
    ''' </summary>
    Public ReadOnly Property ParentEvent() As Business.cEvent
        Get
            Return CaseEvent.ParentEvent
        End Get
    End Property

    Public ReadOnly Property Judge() As Business.cPartyJudge
        Get
            Return (ParentEvent.Judge)
        End Get
    End Property

    Public ReadOnly Property CourtRoom() As Business.cLookup
        Get
            Return (ParentEvent.CourtRoom)
        End Get
    End Property

    Public ReadOnly Property EventType() As Business.cEventType
        Get
            Return (ParentEvent.EventType)
        End Get
    End Property

    Private Sub ucCaseEvent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub
End Class
