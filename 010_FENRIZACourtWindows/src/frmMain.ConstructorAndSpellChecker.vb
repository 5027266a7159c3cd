Imports System.Collections.Generic
Imports CourtDataLayer
Imports FENRIZA.Core.Windows
Imports FENRIZA.Shared.WinForms
Imports CivilTraffic = FENRIZA.Court.CivilTraffic
Imports System.Linq

Partial Public Class frmMain
  Inherits FENRIZA.DradaNo.FENRIZAForm

  Dim _bDoLogout As Boolean = True
  Private WithEvents ReadyFormTimer As New Timer ' handles the case where forms will not work without a document opened
  Private _mTopPos As Integer = 555
  Private WithEvents _mdiClientController As New MdiClientController()

  Public Property Relog As Boolean = False
  Private Property CloseAfterLoad As Boolean = False

  Private spellCheckItems As New List(Of TextBoxBase)

  Private _preferredScanBatchTypeID As Integer = -1


  Private _updatingFees As Boolean = False

  Public Sub New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    'Part of the upgrade to v12.1 steps
    IXXP.Licensing.UnlockRuntime(0, 0, 0, 0) ' IMAGXPRESS-UNLOCK-CODES
    IXXP.Licensing.LicenseEditionChoice = Drarivan.ImagXpressSdk.LicenseEditionType.ImagXpressProfessional

    WebSupergoo.ABCpdf11.XSettings.InstallRedistributionLicense("YOUR-ABCPDF-LICENSE-KEY")

    'By setting these, any additional toolstrip added by a child form
    'is automatically added to utmMain and toolstrip dropdown menus
    'are updated to use the new toolbar handlers.

    _toolstripHandler = New ToolStripItemClickedEventHandler(AddressOf utmMain_ToolClick)
    _toolstripDropDown = New EventHandler(AddressOf HandleToolStripMenuItemDropDownOpened)

    ' Set the ToolStrip that will be searched for additional toolstrip
    ' items that child forms specify.
    MyBase.ToolstripControls.Add(utmMain)
    ' Login runs inside the constructor. If it does not return OK, the form is hidden,
    ' CloseAfterLoad is set and the rest of the constructor is skipped, so none of the handlers
    ' below are attached.
    If (Not Me.DesignMode) Then
      If DoLogin(False, Relog) <> DialogResult.OK Then
        Me.Visible = False
        CloseAfterLoad = True
        Return
      End If
    End If
    ' Reached only after a successful login or in design mode, so a pending relog request is
    ' cleared here.
    Relog = False

    _mdiClientController.ParentForm = Me
    _mdiClientController.BorderStyle = BorderStyle.FixedSingle

    ShowBackground()

    ' The payment plans button is only touched when the toolbar contains it and Globals exists, so
    ' the constructor does not fail if either is missing.
    If Not utmMain Is Nothing Then
      If utmMain.Items.ContainsKey("btnPaymentPlans") Then
        If Not Globals Is Nothing Then
          Me.btnPaymentPlans.Visible = Globals.Settings.UsePaymentPlans
        End If
      End If
    End If


    ' These handlers are attached to the form types themselves, not to one form instance, so they
    ' receive events from every instance of those forms.
    AddHandler frmEditParty.DLInfoChanged, AddressOf HandleDLInfoChanged
    AddHandler CivilTraffic.frmCitationEntry.EditThisPartyPlease, AddressOf LaunchEditParty

    'needed so C# handler lambda can be used successfully
    AddHandler frmScanBatch.OpenSingleCase, AddressOf OpenSingleCaseAsSubSoItCanBeAddressOfInHandlingStatement
    AddHandler ucStorageMaintenance.OpenSingleCase, AddressOf OpenSingleCaseAsSubSoItCanBeAddressOfInHandlingStatement

    If Not DataLayer Is Nothing Then
      btnIssuedBonds.Visible = CurrentUser.Rights.OnlyCanAccess("PostIssuedBonds")
      btnBondForfeitureRealization.Visible = CurrentUser.Rights.OnlyCanAccess("BondForfeitureRealization")
    End If


    ' The spell checker the designer created is thrown away. SpellChecker_SetActiveSpellChecking
    ' builds a new one on first use, so a Nothing UltraSpell means no text box currently has spell
    ' checking.
    UltraSpell.Dispose()
    UltraSpell = Nothing

    Me.InitializingPerUser()

  End Sub
  ' this function is getting called all over the place
  'instead of dealing with this  during startup which was 
  '/based at the logging in per user which is changed to default user id
  'I'm centralizing some of the ini reading into a function and calling from start up and from the places
  'that are logged in calling from 
  'here was previously called from doLogin function
  Private Sub InitializingPerUser() 'alternate name would be LoginToServer

    If Not DataLayer Is Nothing Then
      btnIssuedBonds.Visible = CurrentUser.Rights.OnlyCanAccess("PostIssuedBonds")
      btnBondForfeitureRealization.Visible = CurrentUser.Rights.OnlyCanAccess("BondForfeitureRealization")
      Me.DetermineVisibilityOfDashBoardButton()
      Me.DetermineVisibilityOfCreateChecksToolbarButton()
    End If
  End Sub
  Public Sub SpellChecker_SetActiveSpellChecking(tb As TextBoxBase, active As Boolean)

    If active Then
      If Not tb Is Nothing Then
        'if we don't have the spell checker set, set up some properties for it
        'so the spell check doesn't cause events that will cause current the
        'control to lose focus, the user will still be able to switch focus
        'to other controls in the form during active spell checking
        If UltraSpell Is Nothing Then
          ' Passing components ties the new checker to the form's container, so it is disposed
          ' along with the form.
          UltraSpell = New Infragistics.Win.UltraWinSpellChecker.UltraSpellChecker(components)
          If Globals.Settings.SpellCheckingUseDialog Then
            UltraSpell.Mode = Infragistics.Win.UltraWinSpellChecker.SpellCheckingMode.AutoPopup
          Else
            UltraSpell.Mode = Infragistics.Win.UltraWinSpellChecker.SpellCheckingMode.AutoRealTime
          End If
          ' Only add a backslash when the path lacks one. For example, "C:\App" becomes
          ' "C:\App\Infragistics\...", and a root path "C:\" becomes "C:\Infragistics\...".
          UltraSpell.UserDictionary = If(My.Application.Info.DirectoryPath.EndsWith("\"),
                                   My.Application.Info.DirectoryPath &
                                     "Infragistics\SpellChecker\us-english-v2-whole.dict",
                                   My.Application.Info.DirectoryPath &
                                     "\Infragistics\SpellChecker\us-english-v2-whole.dict")
        End If

        ' A disposed or disposing text box is neither tracked nor configured.
        If Not tb.IsDisposed AndAlso Not tb.Disposing Then
          If Not spellCheckItems.Contains(tb) Then
            spellCheckItems.Add(tb)
          End If
          Dim r As New Infragistics.Win.UltraWinSpellChecker.SpellCheckerSettings
          r.Enabled = True
          UltraSpell.SetSpellCheckerSettings(tb, r)
        End If
      End If

    ElseIf (Not UltraSpell Is Nothing) Then
      'unload spell checking from the control
      If Not tb Is Nothing Then
        If Not tb.IsDisposed AndAlso Not tb.Disposing Then
          Dim r As New Infragistics.Win.UltraWinSpellChecker.SpellCheckerSettings
          r.Enabled = False
          UltraSpell.SetSpellCheckerSettings(tb, r)
        End If
        ' The text box is removed from the list even when it is already disposed, so the count can
        ' reach zero.
        If spellCheckItems.Contains(tb) Then
          spellCheckItems.Remove(tb)
        End If

        'if there are no more spell checks active, dispose of the spell checker
        If spellCheckItems.Count = 0 Then
          UltraSpell.UserDictionary = ""
          UltraSpell.Dispose()
          UltraSpell = Nothing
        End If
      End If
    End If

  End Sub

  ''' <summary>
  ''' This method only ever hides the button, so otherwise it keeps its designer visibility.
  ''' Checking rights first avoids the Master GL query for users without the right.
  ''' </summary>
  Private Sub DetermineVisibilityOfCreateChecksToolbarButton()
    'Only show Create Checks if user has rights, 
    'and if any one agency in Master GL has a check account set
    If Not CurrentUser.Rights.CanAccess("CreateAgencyChecks") Then
      Me.btnCreateAgencyChecks.Visible = False
      Return
    End If

    ' A Master GL counts only when both IDs are positive. An agency with AgencyID 3 but
    ' CheckAccountID 0 does not count.
    Dim cmgLinq = From cMasterGL As cMasterGL In Globals.MasterGLs Where cMasterGL.AgencyID > 0 AndAlso cMasterGL.CheckAccountID > 0
    If cmgLinq.ToList.Count = 0 Then
      Me.btnCreateAgencyChecks.Visible = False
    End If
  End Sub
  Private Sub DetermineVisibilityOfDashBoardButton()
    'Visible button if they have any dashboard defined (thats how it is done in calendar)
    Dim qLinq = From cQuery As cQuery In Globals.Queries Where cQuery.DashboardRightName.Trim.Length > 0
    Dim queries = qLinq.ToList()
    Dim foundone As Boolean = False
    For Each q As cQuery In queries
      If CurrentUser.Rights.HasRight(q.AccessRightName) Then
        foundone = True
        Exit For
      End If
    Next
    queries.Clear()
    queries = Nothing

    Me.btnDashboard.Visible = foundone
  End Sub

  ''' <summary>
  ''' The list is rebuilt every time the menu opens, so it always reflects the latest opened cases.
  ''' </summary>
  Private Sub mnuMostRecentCasesMuni_DropDownOpening(sender As Object, e As EventArgs) Handles mnuMostRecentCasesMuni.DropDownOpening
    RepopulateMostRecentlyOpenedCasesList()
  End Sub

  Private Sub mnuMostRecentCases_DropDownOpening(sender As Object, e As EventArgs) Handles mnuMostRecentCases.DropDownOpening
    RepopulateMostRecentlyOpenedCasesList()
  End Sub

  Private Sub mnuTool_DropDownOpening(sender As Object, e As EventArgs) Handles mnuTools.DropDownOpening
    ' Copy and transfer apply only when the active tab holds a case form. If that form has no
    ' CaseObject, both buttons keep whatever state they had before.
    If Not Me.utMDI.ActiveTab Is Nothing AndAlso TypeOf (Me.utMDI.ActiveTab.Form) Is frmCaseInformation Then
      Dim caseform As frmCaseInformation = CType(Me.utMDI.ActiveTab.Form, frmCaseInformation)
      If Not caseform.CaseObject Is Nothing Then
        ' A case whose status is not CLOS can always be copied. A CLOS case can be copied only by
        ' a user who has the CopyClosedCase right. TransferClosedCase works the same way for
        ' transfers.
        btnCopyCase.Enabled = caseform.CaseObject.CaseStatus <> "CLOS" OrElse CourtGlobal.DataLayer.CurrentUser.Rights.OnlyCanAccess("CopyClosedCase")
        btnTransferCase.Enabled = caseform.CaseObject.CaseStatus <> "CLOS" OrElse CourtGlobal.DataLayer.CurrentUser.Rights.OnlyCanAccess("TransferClosedCase")
        Me.UpdateCaseSecurityButtons(caseform.CaseObject)
      End If
    Else
      btnCopyCase.Enabled = False
      btnTransferCase.Enabled = False
    End If
  End Sub

End Class
