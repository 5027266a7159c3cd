' Shows the employment, drug test and prescription histories of a case's first defendant party,
' each in its own child control placed in a panel. Assigning ProbationCase, either directly or
' through RefreshControl, saves the case being replaced and then calls SetupDisplay. SetupDisplay
' builds each child control the first time and afterwards points the existing child at the new
' case and its lists.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Supervision.Business.ProbationBusiness
Imports FENRIZA.SharedRemoting

Public Class ucProbationPartyManagement
  Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

  Private _case As cCase = Nothing
  Private WithEvents _firstDefendantParty As cParty = Nothing


  Public Sub New()
    MyBase.New(Nothing)
    InitializeComponent()
  End Sub

  Public Sub New(ByVal pcase As cCase)
    ' The base collection is the case's rearrests, so pcase must not be Nothing here.
    MyBase.New(pcase.CaseRearrests.ToBaseCollection)
    InitializeComponent()
    Me.ProbationCase = pcase
  End Sub


  Public Property ProbationCase() As cCase
    Get
      Return _case
    End Get
    Set(ByVal value As cCase)
      ' The outgoing case is saved only when a different case, or Nothing, replaces it; assigning
      ' the same instance again skips the save but still refreshes the display.
      If _case IsNot Nothing AndAlso _case IsNot value Then
        CType(_case, FENRIZABaseClassItem).Save()
      End If

      _case = value
      SetupDisplay()

    End Set
  End Property

  Public Property FirstDefendantParty As cParty
    Get
      Return _firstDefendantParty
    End Get
    Set(ByVal value As cParty)
      _firstDefendantParty = value
    End Set
  End Property

  ''' <summary>
  ''' Items that are not a cCase are ignored, leaving the current case and display unchanged.
  ''' </summary>
  Public Overrides Sub RefreshControl(pcase As SharedRemoting.FENRIZABaseClassItem)
    If TypeOf pcase Is cCase Then
      Me.ProbationCase = pcase
    End If
  End Sub
  Private Sub SetupDisplay()

    ' If the case has no first defendant or that defendant has no party, no panel is touched.
    If Me.ProbationCase IsNot Nothing AndAlso Me.ProbationCase.FirstDefendant IsNot Nothing AndAlso Me.ProbationCase.FirstDefendant.Party IsNot Nothing Then
      ' This relies on the panel holding only this child type at index 0; any other control there
      ' makes the DirectCast throw.
      If pnlEmploymentHistory.Controls.Count = 0 Then
        pnlEmploymentHistory.Controls.Add(New ucProbationEmploymentHistory(Me.ProbationCase.FirstDefendant.Party.PartyEmployments, Me.ProbationCase))
      Else
        DirectCast(pnlEmploymentHistory.Controls(0), ucProbationEmploymentHistory).ProbationCase = Me.ProbationCase
        DirectCast(pnlEmploymentHistory.Controls(0), ucProbationEmploymentHistory).Employments = Me.ProbationCase.FirstDefendant.Party.PartyEmployments
      End If

      If pnlTests.Controls.Count = 0 Then
        pnlTests.Controls.Add(New ucProbationTestHistory(Me.ProbationCase.FirstDefendant.Party.PartyTests, ProbationCase))
      Else
        DirectCast(pnlTests.Controls(0), ucProbationTestHistory).ProbationCase = Me.ProbationCase
        DirectCast(pnlTests.Controls(0), ucProbationTestHistory).Tests = Me.ProbationCase.FirstDefendant.Party.PartyTests
      End If

      If pnlPrescription.Controls.Count = 0 Then

        pnlPrescription.Controls.Add(New ucProbationPartyPrescriptions(Me.ProbationCase.FirstDefendant.Party.PartyPrescriptions, ProbationCase))
        ' Of the three children, only the prescriptions control is docked to fill its panel.
        DirectCast(pnlPrescription.Controls(0), ucProbationPartyPrescriptions).Dock = DockStyle.Fill
      Else
        DirectCast(pnlPrescription.Controls(0), ucProbationPartyPrescriptions).ProbationCase = ProbationCase
        DirectCast(pnlPrescription.Controls(0), ucProbationPartyPrescriptions).Prescriptions = Me.ProbationCase.FirstDefendant.Party.PartyPrescriptions

      End If
    End If


    End Sub


End Class
