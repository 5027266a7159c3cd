' Builds a charge-details user control around one case charge and implements IChargeDetails by
' forwarding its layout, docking, naming and refresh members to the base control. The constructor
' sets _Loading while it initializes components, captures the first defendant's party names,
' subscribes to the case information form's focus-citation event and fills the essential-facts
' lookups for the Initial, Prosecutor and Court phases. Save asks a citation grid to save its
' citation before the base save runs. When the citation viewer raises CitationChanged, the charge
' is saved, the viewer is reset, the case's citation list is extended and the case number may be
' reassigned.
Imports CourtGlobal
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CivilTraffic
Imports FENRIZA.GalsaLix

Partial Public Class ucChargeDetails
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC
    Implements IChargeDetails

    Private WithEvents ugInitialChargeQualifiers As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents pnlCitations As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Private WithEvents ugbTrialInfo As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbFilingInfo As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Private WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Private WithEvents UltraTabPageControl3 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Private WithEvents UltraGroupBox5 As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents grpImpoundment As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents UltraGroupBox6 As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents UltraGroupBox7 As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents UltraGroupBox8 As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents pnlReopens As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Private WithEvents UltraTabPageControl4 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Private WithEvents ugbInitialEssentialFacts As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbProsecutorEssentialFacts As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbCourtEssentialFacts As Infragistics.Win.Misc.UltraGroupBox

    Private WithEvents _PartyNames As cPartyNames = Nothing
    Private _ChargePhase As String = String.Empty
    ''' <summary>
    ''' True only while the constructor runs; the Finally block clears it on normal exit, on the
    ''' early return and on an exception.
    ''' </summary>
    Private _Loading As Boolean = False
    Private _ChargesDisposedPrevious As Boolean = False
    Private WithEvents _ucRestitution As ucCaseRestitution = Nothing
    Private WithEvents _ucCitationViewer As ucCitationViewer = Nothing
    Private WithEvents _selectedCharge As cCaseCharge = Nothing
    Private _prosecutorTabChange As Boolean = False
    Private _offenderNumberNotSetOnLoad As Boolean = False

    Private WithEvents _reopenControl As ucCaseChargeReopen = Nothing

    Private _enableSelectedIndexChanged As Boolean? = False
    Private _ucSentencingCollection As Dictionary(Of String, ISentencing) = New Dictionary(Of String, ISentencing)

    Public Sub New(ByRef pcCaseCharge As cCaseCharge)
        MyBase.New(pcCaseCharge.ToBaseItem)
        Try
            _Loading = True
            InitializeComponent()
            ' _PartyNames stays Nothing when the case has no first defendant or that defendant has
            ' no party.
            If pcCaseCharge.ParentCaseCharges.ParentCase.FirstDefendant IsNot Nothing AndAlso pcCaseCharge.ParentCaseCharges.ParentCase.FirstDefendant.Party IsNot Nothing Then _PartyNames = pcCaseCharge.ParentCaseCharges.ParentCase.FirstDefendant.Party.PartyNames
            ' Focus requests raised by the case information form reach the citation viewer through
            ' FocusCitationField.
            AddHandler frmCaseInformation.FocusCitationField, AddressOf FocusCitationField

            _CaseCharges = pcCaseCharge.ParentCaseCharges
            ' With no essential facts configured, all three phase group boxes are hidden and the
            ' constructor returns before any lookup is filled.
            If Globals.EssentialFacts.Count() = 0 Then
                ugbInitialEssentialFacts.Visible = False
                ugbProsecutorEssentialFacts.Visible = False
                ugbCourtEssentialFacts.Visible = False
                Return
            End If
            ' Fills one lookup for each of the three phases whose group boxes are hidden above.
            SetEssentialFactsLookup("Initial")
            SetEssentialFactsLookup("Prosecutor")
            SetEssentialFactsLookup("Court")
        Finally
            _Loading = False
        End Try
    End Sub
    ''' <summary>
    ''' Shadows the inherited Name so the interface can bind to it, and both accessors forward to
    ''' MyBase, so the two names never differ.
    ''' </summary>
    Public Shadows Property [Name]() As String Implements IChargeDetails.Name
        Get
            Return MyBase.Name
        End Get
        Set(value As String)
            MyBase.Name = value
        End Set
    End Property

    Public Sub SuspendLayoutCall() Implements IChargeDetails.SuspendLayoutCall
        MyBase.SuspendLayout()
    End Sub

    Public Sub ResumeLayoutCall() Implements IChargeDetails.ResumeLayoutCall
        MyBase.ResumeLayout()
    End Sub

    ''' <summary>
    ''' This overload passes performLayout through; the parameterless overload relies on the base
    ''' default.
    ''' </summary>
    Public Sub ResumeLayoutCall(performLayout As Boolean) Implements IChargeDetails.ResumeLayoutCall
        MyBase.ResumeLayout(performLayout)
    End Sub

    Public Overrides Property Dock As DockStyle Implements IChargeDetails.Dock
        Get
            Return MyBase.Dock
        End Get
        Set(value As DockStyle)
            MyBase.Dock = value
        End Set
    End Property

    Public Overrides Sub Refresh() Implements IChargeDetails.Refresh
        MyBase.Refresh()
    End Sub
    ''' <summary>
    ''' Only a ucCitationGrid is saved here, so other citation control types are not flushed. The
    ''' result is whatever the base Save returns.
    ''' </summary>
    Public Overrides Function Save() As Integer
        If _ucCitationViewer IsNot Nothing AndAlso TypeOf (_ucCitationViewer.CitationControl) Is ucCitationGrid Then
            CType(_ucCitationViewer.CitationControl, ucCitationGrid).SaveCitation()

        End If
        Return MyBase.Save()
    End Function
    ''' <summary>
    ''' Each phase checks its own right. A user holding only EditChargeIdentifierFields_Prosecutor
    ''' can edit the five prosecutor fields, while the initial and court fields stay disabled.
    ''' </summary>
    Public Sub SetChargeIdentifierFieldsEnabled()
        Dim bEnabledForm As Boolean = CurrentUser.Rights.CanAccess("EditChargeIdentifierFields_Initial")
        luInitialChargeDegree.Enabled = bEnabledForm
        luInitialChargeLevel.Enabled = bEnabledForm
        luInitialGeneralOffenseCharacter.Enabled = bEnabledForm
        luInitialOffenseActivity.Enabled = bEnabledForm
        txtInitialStatuteDescription.Enabled = bEnabledForm
        bEnabledForm = CurrentUser.Rights.CanAccess("EditChargeIdentifierFields_Prosecutor")
        luProsecutorChargeDegree.Enabled = bEnabledForm
        luProsecutorChargeLevel.Enabled = bEnabledForm
        luProsecutorGeneralOffenseCharacter.Enabled = bEnabledForm
        luProsecutorOffenseActivity.Enabled = bEnabledForm
        txtProsecutorStatuteDescription.Enabled = bEnabledForm
        bEnabledForm = CurrentUser.Rights.CanAccess("EditChargeIdentifierFields_Court")
        luCourtChargeDegree.Enabled = bEnabledForm
        luCourtChargeLevel.Enabled = bEnabledForm
        luCourtGeneralOffenseCharacter.Enabled = bEnabledForm
        luCourtOffenseActivity.Enabled = bEnabledForm
        txtCourtStatuteDescription.Enabled = bEnabledForm
    End Sub
    ''' <summary>
    ''' The string is passed through unchanged, and the call does nothing until the citation viewer
    ''' exists.
    ''' </summary>
    Private Sub FocusCitationField(sender As String)
        If _ucCitationViewer IsNot Nothing Then
            _ucCitationViewer.FocusCitationField(sender)
        End If
    End Sub

    Private Sub _ucCitationViewer_CitationChanged(NewCitation As cCitation, e As EventArgs) Handles _ucCitationViewer.CitationChanged
        ' The charge is saved first. Then the viewer is pointed back at CaseCharge.Citation and
        ' copying is turned off in its citation control.
        CaseCharge.Save()
        If _ucCitationViewer IsNot Nothing Then
            _ucCitationViewer.CurrentCitation = CaseCharge.Citation
            _ucCitationViewer.CitationControl.CopyAvailable = False
        End If
        ' The header is updated even when NewCitation is Nothing, but the case-level steps below
        ' are skipped in that case.
        SetCitationHeader(NewCitation)
        If NewCitation IsNot Nothing AndAlso CaseCharge.ParentCase IsNot Nothing Then
            ' Matching on CitationID keeps a citation that is already on the case from being added
            ' twice.
            If Not CaseCharge.ParentCase.Citations.Contains(NewCitation.CitationID) Then
                CaseCharge.ParentCase.Citations.Add(NewCitation)
            End If
            ' Only a court type whose CaseNumberFormat contains "CaseCitationNumber" reassigns the
            ' case number, passing False to AssignCaseNumber. Any other format leaves the number
            ' unchanged.
            If CaseCharge.ParentCase.CourtType IsNot Nothing AndAlso CaseCharge.ParentCase.CourtType.CaseNumberFormat.Contains("CaseCitationNumber") Then
                CaseCharge.ParentCase.CaseNumber = CaseCharge.ParentCase.CourtType.AssignCaseNumber(CaseCharge.ParentCase, False)
            End If
        End If
    End Sub

End Class
