' A user control that shows one charge of a case and lets the user pick its statute. The case and
' an optional charge come in through the constructor. Clicking the edit label uses the current
' charge, or creates a new one for the case when there is none. It then opens a statute lookup and
' assigns the chosen statute. Reassigning the charge refreshes both captions.
Imports FENRIZA.Court.Business
Imports FENRIZALib

Public Class ucCitationVerificationCharge

    Dim _CaseObject As cCase

#Region " Properties "

    Private Property CaseObject() As cCase
        Set(ByVal value As cCase)
            _CaseObject = value
        End Set
        Get
            Return _CaseObject
        End Get
    End Property


    Dim _caseCharge As cCaseCharge = Nothing
    ''' <summary>
    ''' The setter writes the charge summary into both the label and the group box caption, or "No
    ''' Charge Selected" when the value is Nothing.
    ''' </summary>
    Public Property CaseCharge() As cCaseCharge
        Get
            Return _caseCharge
        End Get
        Set(ByVal value As cCaseCharge)
            _caseCharge = value
            If _caseCharge IsNot Nothing Then Me.lblChargeDescription.Text = _caseCharge.SummaryTextWithCount
            If _caseCharge IsNot Nothing Then Me.ugbeStatute.Text = _caseCharge.SummaryTextWithCount
            If _caseCharge Is Nothing Then Me.ugbeStatute.Text = "No Charge Selected"
            If _caseCharge Is Nothing Then Me.lblChargeDescription.Text = "No Charge Selected"
        End Set
    End Property

#End Region


    Public Sub New(ByVal pCase As cCase, Optional ByRef pCaseCharge As cCaseCharge = Nothing)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        CaseObject = pCase
        ' Assigning through the property rather than the field fills both captions before the
        ' control is shown.
        CaseCharge = pCaseCharge

    End Sub


    Private Sub lblEditCharge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblEditCharge.Click

        If CaseObject Is Nothing Then
            MessageBox.Show("Please select a case.", "No Case Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        Dim charge As cCaseCharge = Nothing
        ' With no charge yet, a new one is made from the case's charge collection and tied to this
        ' case's ID.
        If CaseCharge Is Nothing Then
            charge = CaseObject.CaseCharges.CreateNew
            charge.CaseID = CaseObject.CaseID
        Else
            charge = CaseCharge
        End If

        ' Only active statutes are offered, and only those whose default court type is 0 or
        ' matches the case's court type.
        Dim intStatuteID As Integer = CIntFromObj(CourtGlobal.LaunchLookup("tblCaseCharge", "InitialStatuteID", CourtGlobal.Globals.Statutes.Where(Function(x) (x.DefaultCourtTypeID = 0 OrElse x.DefaultCourtTypeID = CaseObject.CourtTypeID) AndAlso x.Active).ToList))

        ' Only a positive ID replaces the statute, so any other result leaves the charge's statute
        ' unchanged.
        If intStatuteID > 0 Then
            charge.InitialStatuteID = intStatuteID
        End If

        ' This runs even when no statute was picked, so a newly created charge still becomes the
        ' current one and the captions refresh.
        CaseCharge = charge

    End Sub

End Class
