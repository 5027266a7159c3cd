' A touch-screen panel that shows sentencing details for one court charge at a time. Assigning
' CurrentCharge saves the charge being replaced, then runs SetupDisplay to rebuild bindings and
' button captions for the new one. SetupDisplay holds the _loading flag for the whole rebuild. A
' single global setting chooses which sentencing panel is shown and whether the driver-licence
' lookup buttons are filled.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.CourtControls.Touch
Imports FENRIZA.Core

Partial Public Class ucMuniSentencingDetail_Touch
    Inherits System.Windows.Forms.UserControl

    Private WithEvents btnDLSuspensionCode As Court.CourtControls.Touch.LookupButton
    Private WithEvents btnDLRestrictionCode As Court.CourtControls.Touch.LookupButton
    Private WithEvents btnDLAction As Court.CourtControls.Touch.LookupButton
    Private WithEvents btnRequiredBy As Court.CourtControls.Touch.GlassButton

#Region "Fields"

    ''' <summary>
    ''' True only while SetupDisplay runs. Its Finally block resets it, so the flag returns to False
    ''' even if a setup step throws.
    ''' </summary>
    Private _loading As Boolean = False
    Protected ProbationStartDateConverter As FENRIZA_Date_String_Converter = Nothing
    Protected ProbationEndDateConverter As FENRIZA_Date_String_Converter = Nothing
    Protected RequiredByConverter As FENRIZA_Date_String_Converter = Nothing

    Protected baseTerm As String = String.Empty

#End Region

#Region "Event Listeners"

#Region "Constructor"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If Not Me.DesignMode Then
            ' A placeholder caption stays until a charge is assigned. It is skipped in the
            ' designer, where runtime text is not wanted.
            Me.lblCitationNumber.Text = "(No Citation Selected)"
        End If
    End Sub

#End Region

#End Region

#Region "Properties"

    Public Property Charges() As List(Of cCaseCharge)
        Get
            Return _Charges
        End Get
        Set(ByVal value As List(Of cCaseCharge))
            _Charges = value
        End Set
    End Property

    Public Property CurrentCharge() As cCaseCharge
        Get
            Return _currentCharge
        End Get
        Set(ByVal value As cCaseCharge)
            ' The outgoing charge is saved before it is replaced. Assigning the same charge again
            ' still saves it and redraws the display.
            If _currentCharge IsNot Nothing Then
                _currentCharge.Save()
            End If
            _currentCharge = value
            Me.SetupDisplay()
        End Set
    End Property


#End Region

#Region "Event Listeners"

#End Region

#Region "Methods"

    Private Sub SetupDisplay()
        Try
            Me._loading = True
            Me.CreateBindings()

            Me.Populate_ModifiedOffenseButton()
            Me.Populate_btnCourtActionTaken()
            Me.Populate_btnCourtFinalPlea()

            Me.Populate_txtBondAmount()
            ' Bond amount is editable only if some task type code, uppercased, begins with
            ' ICP_ADDBOND. For example, "icp_addbond2" qualifies.
            Me.txtBondAmount.Enabled = CourtGlobals.Globals.TaskTypes.Any(Function(x) x.TaskTypeCode.ToUpper().StartsWith("ICP_ADDBOND"))
            Me.Setup_ChkApplyBond()
            Me.Setup_ChkForfeitBond()

            SetupSentencingFields()

            ' This uses the same setting that SetupSentencingFields applies to panel visibility,
            ' so these buttons are filled only when their panel is shown.
            If CourtGlobals.Globals.Settings.ICPMuniSentencingFLDisplay Then
                Me.Populate_btnDLAction()
                Me.Populate_btnDLSuspensionCode()
                Me.Populate_btnDLRestrictionCode()
            End If
        Finally
            Me._loading = False
        End Try
    End Sub

    Private Sub SetupSentencingFields()
        ' Exactly one of the two sentencing panels is visible at a time.
        Me.pnlStdSentenceTerms.Visible = Not CourtGlobals.Globals.Settings.ICPMuniSentencingFLDisplay
        Me.pnlTrafficFL.Visible = CourtGlobals.Globals.Settings.ICPMuniSentencingFLDisplay
    End Sub

    Private Sub Populate_btnDLAction()
        Dim buttonText As String = "Not Selected"
        Dim currentCharge = Me.CurrentCharge

        ' The caption stays "Not Selected" when there is no charge, the code is blank, or the
        ' DLAction lookup returns nothing.
        If currentCharge IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(currentCharge.DLActionCode) Then
            Dim lookup = CourtGlobals.Globals.Lookups.GetByCodeLookupGroup(currentCharge.DLActionCode, "DLAction")

            If lookup IsNot Nothing Then
                buttonText = lookup.Description
            End If
        End If

        Me.btnDLAction.Text = buttonText
    End Sub

#End Region


End Class
