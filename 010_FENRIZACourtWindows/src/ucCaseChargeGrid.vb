''' <summary>
''' Shows one case charge: the charge is handed to the base control as its ClassObject, the charge
''' phase is kept, and the party names of defendant 1 are captured once at construction, while the
''' three statute properties read through CaseCharge on every call.
''' </summary>
Public Class ucCaseChargeGrid
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC
    Private _PartyNames As Business.cPartyNames = Nothing
    Private msChargePhase As String = String.Empty
    Private mbLoading As Boolean = False
    Public Sub New(ByRef pcCaseCharge As Business.cCaseCharge, ByVal psChargePhase As String)
        MyBase.New(pcCaseCharge)
        Me.InitializeComponent()
        msChargePhase = psChargePhase
        ' If the case has no defendant 1, _PartyNames stays Nothing and PartyNames returns
        ' Nothing.
        If Not pcCaseCharge.ParentCaseCharges.ParentCase.CaseParties.GetDefendant(1) Is Nothing Then
            _PartyNames = pcCaseCharge.ParentCaseCharges.ParentCase.CaseParties.GetDefendant(1).Party.PartyNames
        End If
    End Sub
    Public Property CaseCharge() As Business.cCaseCharge
        Get
            Return Me.ClassObject
        End Get
        Set(ByVal value As Business.cCaseCharge)
            Me.ClassObject = value
        End Set
    End Property
    ReadOnly Property InitialStatute() As Business.cStatute
        Get
            Return CaseCharge.InitialStatute
        End Get
    End Property
    ReadOnly Property ProsecutorStatute() As Business.cStatute
        Get
            Return CaseCharge.ProsecutorStatute
        End Get
    End Property
    ReadOnly Property CourtStatute() As Business.cStatute
        Get
            Return CaseCharge.CourtStatute
        End Get
    End Property
    ''' <summary>
    ''' Holds the names taken in the constructor, so it does not follow a later reassignment of
    ''' CaseCharge.
    ''' </summary>
    ReadOnly Property PartyNames() As Business.cPartyNames
        Get
            Return _PartyNames
        End Get
    End Property
End Class
