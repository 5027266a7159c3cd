' A user control that shows a court charge through the template-driven controls qa1 and qa2 and
' watches the charge for disposition changes. Setting CaseCharge, calling Refresh and the Load
' event all run SetupGrids, which finds templates by court type code and binds the charge and its
' current sentencing to each control. SetAllDisposed records whether all sibling charges were
' disposed. Later changes to plea or decision fields run CheckIfDisposed, which offers to close
' the case when that state turns from not disposed to disposed.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Constants
Imports FENRIZA.SharedRemoting

<System.ComponentModel.ToolboxItem(False)> _
Partial Public Class ucMuniChargeDetails
    Implements IChargeDetails

    ''' <summary>
    ''' Prefix for template keys: the court type code, "Default" or "2" is appended, e.g. with code
    ''' X the first control tries "InitialCaseChargeX", then "InitialCaseChargeDefault", then
    ''' "InitialCaseCharge".
    ''' </summary>
    Private _baseTemplateType As String = "InitialCaseCharge"

    ''' <summary>
    ''' Shadows hides Control.Name, so the value set through this type or the interface is kept in
    ''' its own backing field and does not rename the control.
    ''' </summary>
    Public Shadows Property Name As String Implements IChargeDetails.Name

    Public Sub SuspendLayoutCall() Implements IChargeDetails.SuspendLayoutCall
        Me.SuspendLayout()
    End Sub

    Public Sub ResumeLayoutCall() Implements IChargeDetails.ResumeLayoutCall
        Me.ResumeLayout()
    End Sub

    Public Sub ResumeLayoutCall(ByVal performLayout As Boolean) Implements IChargeDetails.ResumeLayoutCall
        Me.ResumeLayout(performLayout)
    End Sub

    Public Overrides Property Dock() As DockStyle Implements IChargeDetails.Dock
        Get
            Return MyBase.Dock
        End Get
        Set(ByVal value As DockStyle)
            MyBase.Dock = value
        End Set
    End Property

    ''' <summary>
    ''' Repaints first, then rebuilds both template controls from the current charge.
    ''' </summary>
    Public Overrides Sub Refresh() Implements IChargeDetails.Refresh
        MyBase.Refresh()

        SetupGrids()
    End Sub

    ''' <summary>
    ''' WithEvents wires PropertyChanged to _caseCharge_PropertyChanged; assigning a new charge
    ''' moves the subscription from the old object to the new one.
    ''' </summary>
    Private WithEvents _caseCharge As cCaseCharge = Nothing
    Public Property CaseCharge() As cCaseCharge Implements IChargeDetails.CaseCharge
        Get
            Return _caseCharge
        End Get
        Set(value As cCaseCharge)
            _caseCharge = value
            SetupGrids()
            ' Resets the disposed baseline for the new charge, so its existing disposed state does
            ' not trigger a close-case prompt.
            SetAllDisposed()
        End Set
    End Property

    Private _ChargesDisposedPrevious As Boolean = False
    ''' <summary>
    ''' Stores the baseline that CheckIfDisposed compares against; it stays False when any link from
    ''' the charge to its court type is missing.
    ''' </summary>
    Private Sub SetAllDisposed()
        Dim courtType As String
        _ChargesDisposedPrevious = False
        If (Not CaseCharge Is Nothing AndAlso Not CaseCharge.ParentCaseCharges Is Nothing AndAlso
                Not CaseCharge.ParentCaseCharges.ParentCase Is Nothing AndAlso Not CaseCharge.ParentCaseCharges.ParentCase.CourtType Is Nothing) Then
            courtType = CaseCharge.ParentCase.CourtType.CourtType
            _ChargesDisposedPrevious = CaseCharge.ParentCaseCharges.AllChargesDisposed
        End If
    End Sub
    Public Sub RepopulatePartyNameDropdowns() Implements IChargeDetails.RepopulatePartyNameDropdowns
    End Sub

    Public Sub SelectATab(tab As Integer) Implements IChargeDetails.SelectATab
    End Sub

    Public Sub SelectATab(tab As String) Implements IChargeDetails.SelectATab
    End Sub

    Public Sub SetFocusToTabControl() Implements IChargeDetails.SetFocusToTabControl
    End Sub

    Public Sub SetSelectedTab(tab As Integer) Implements IChargeDetails.SetSelectedTab
    End Sub

    Public Sub ShowCourtTab() Implements IChargeDetails.ShowCourtTab
    End Sub

    ''' <summary>
    ''' Assigns the field directly rather than through the property, so the templates are built on
    ''' Load, after InitializeComponent has created qa1 and qa2.
    ''' </summary>
    Public Sub New(ByVal pcCaseCharge As cCaseCharge)
        _caseCharge = pcCaseCharge
        InitializeComponent()
        SetAllDisposed()
    End Sub

    Private Sub ucMuniChargeDetails_Load(sender As Object, e As EventArgs) Handles Me.Load
        SetupGrids()
    End Sub

    Private Sub SetupGrids()
        Dim template As cTemplate
        Dim courtTypeCode As String

        ' With no charge or no parent case, both controls keep their current state and nothing is
        ' rebuilt.
        If (Not _caseCharge Is Nothing AndAlso Not _caseCharge.ParentCase Is Nothing) Then
            courtTypeCode = _caseCharge.ParentCase.CourtTypeCode
            template = CourtGlobal.Globals.Templates.GetByTemplateKey(_baseTemplateType & _caseCharge.ParentCase.CourtTypeCode)
            If (template Is Nothing) Then
                template = CourtGlobal.Globals.Templates.GetByTemplateKey(_baseTemplateType & "Default")
            End If
            If (template Is Nothing) Then
                template = CourtGlobal.Globals.Templates.GetByTemplateKey(_baseTemplateType)
            End If
            ' If no first-level template exists, both controls are hidden, a message is shown, and
            ' the second lookup is skipped.
            If (template Is Nothing) Then
                qa1.Visible = False
                qa2.Visible = False
                MessageBox.Show("There are no Templates setup to handle this Charge Sentencing.")
                Exit Sub
            Else
                qa1.Visible = True
                qa1.TemplateKey = template.TemplateKey
                qa1.CourtTypeCode = courtTypeCode
                qa1.SourceObjects.Clear()
                qa1.SourceObjects.Add(_caseCharge)
                qa1.SourceObjects.Add(_caseCharge.CurrentSentencing)
                qa1.RebuildQA(False)
            End If

            template = Nothing
            ' The second control uses the same fallback chain with "2" placed before the court
            ' type code, e.g. "InitialCaseCharge2X".
            template = CourtGlobal.Globals.Templates.GetByTemplateKey(_baseTemplateType & "2" & _caseCharge.ParentCase.CourtTypeCode)
            If (template Is Nothing) Then
                template = CourtGlobal.Globals.Templates.GetByTemplateKey(_baseTemplateType & "2Default")
            End If
            If (template Is Nothing) Then
                template = CourtGlobal.Globals.Templates.GetByTemplateKey(_baseTemplateType & "2")
            End If
            ' A missing second template only hides qa2; unlike the first control, no message is
            ' shown.
            If (template Is Nothing) Then
                qa2.Visible = False
                Exit Sub
            Else
                qa2.Visible = True
                qa2.TemplateKey = template.TemplateKey
                qa2.CourtTypeCode = courtTypeCode
                qa2.SourceObjects.Clear()
                qa2.SourceObjects.Add(_caseCharge)
                qa2.SourceObjects.Add(_caseCharge.CurrentSentencing)
                qa2.RebuildQA(False)
            End If
        End If
    End Sub

    Public Sub SentencingCleared(caseCharge As cCaseCharge) Implements IChargeDetails.SentencingCleared

    End Sub

    Public Event TabChanged As IChargeDetails.TabChangedEventHandler Implements IChargeDetails.TabChanged


    ''' <summary>
    ''' Prompts only if the court type closes cases on disposal, the case is still open, and
    ''' AllChargesDisposed has gone from False to True since the last check. With a baseline of
    ''' False and a current value of True, it prompts once; later changes that leave it True do not
    ''' prompt again. The baseline is updated whatever the user answers.
    ''' </summary>
    Private Sub CheckIfDisposed()

        If (Not CaseCharge Is Nothing AndAlso Not CaseCharge.ParentCaseCharges Is Nothing AndAlso Not CaseCharge.ParentCase Is Nothing) Then
            Dim ChargesDisposed As Boolean = CaseCharge.ParentCaseCharges.AllChargesDisposed
            If (CaseCharge.ParentCase.CourtType.CloseCaseIfChargesDisposed AndAlso
                Not CaseCharge.ParentCase.IsClosed) Then
                If (ChargesDisposed AndAlso ChargesDisposed <> _ChargesDisposedPrevious) Then
                    If (MessageBox.Show("All charges have been disposed, do you wish to close the case?", "Close Case", MessageBoxButtons.YesNo) = DialogResult.Yes) Then
                        ' Saves the charge before closing, so the case is closed with the pending
                        ' edit stored, using the date from GetDateForCaseClosing.
                        CaseCharge.Save()
                        CaseCharge.ParentCaseCharges.ParentCase.CloseCase(CaseCharge.ParentCaseCharges.GetDateForCaseClosing())
                    End If
                End If
            End If
            _ChargesDisposedPrevious = ChargesDisposed
        End If
    End Sub

    Private Sub _caseCharge_PropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles _caseCharge.PropertyChanged
        ' Only these five disposition-related properties trigger the check; other property changes
        ' are ignored.
        Select Case e.PropertyName
            Case "CourtFinalPlea",
                    "CourtDecisionDate",
                    "DispositionPartyNameID",
                    "CourtActionTaken",
                    "CourtFinalPleaEnteredDate"
                CheckIfDisposed()
        End Select
    End Sub

End Class
