Imports C1.Win.C1FlexGrid
Imports CourtConstants
Imports CourtConstants.Constants
Imports CourtDataLayer
Imports CourtDataLayer.DalUtilities
Imports FENRIZA.Calendar
Imports FENRIZA.Captcha
Imports FENRIZA.Constants.ControlTexts
Imports FENRIZA.Constants.PersistText
Imports FENRIZA.Constants.PersistText.Arguments
Imports FENRIZA.Constants.PersistText.GridControls
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Business.eRecord
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.Interfaces
Imports FENRIZA.Extensions
Imports FENRIZA.Interfaces
Imports FENRIZA.DradaNo
Imports FENRIZA.SimpleGridQuery
Imports FENRIZA.SystemConfiguration.Business
Imports FENRIZA.UIServices
Imports System.Collections.Specialized
Imports System.Threading
Imports CourtWin.Import
Imports FENRIZA.Windows
Imports Citation.Scan.Transmitter.Base

Imports Court.CivilTraffic
Imports FENRIZA.Court.InCourt

Partial Public Class frmCaseInformation
	Inherits FENRIZAForm

#Region "Properties"

	Private _ucGeneral As New Dictionary(Of String, ucGeneralScreen)
	Private WithEvents _generalScreen As ucGeneralScreen
	Private WithEvents _ucCaseDocketGridControl As ucCaseDocketGridControl
	Private WithEvents _ucCaseDocketGrid As ucCaseDocketGrid
	Private WithEvents _ucPaymentPlans As ucPaymentPlans
	Private WithEvents _ucRegistry As ucRegistry
	Private WithEvents _ucGarnishment As ucGarnishment

	Private _query As New cQuery(Nothing, Nothing)

	Private _reportsToPrint As New List(Of cQuerySaveHeader)
	Private _batchPrintOptions As New ValidReportsPerSelectedCaseForBatchPrintButton

	Private mCasesToSkip As New List(Of cCase)

	Private ttbCourtAttorneyEditor As New FENRIZAIndTranslatedTextBox

	Private _chosenEvents As New List(Of cEvent)

	Private CourtFinalPleaEditEnabled As Boolean = False
	Private CaseChargeIDColumnNameForFinalPlea As String = String.Empty
	Private CourtFinalPleaColumnName As String = String.Empty

	Private _selectedCaseIds As New List(Of Integer)

	Private _fgListEditableColNames As New List(Of String)(New String() {"CourtResult",
	"Present",
	"DefPresent",
	"DefAttyPresent",
	"PltfAttyPresent",
	"Plea",
	"CourtFinalPlea",
	"DefendingAttorney",
	"ProsecutingAttorney",
	"Routing",
	"Remark",
	"Complete",
	"tblCaseTask.Complete"})

	Private _ListOfSelectedCases As New List(Of cCase)

	'Bypass DS issue for search screen
	Private mCurrentListCases As New ListDictionary

	Private _TCATSError As String = String.Empty
	Private _OBTSError As String = String.Empty

	Private _FlashTimerText As String = String.Empty


	Private WithEvents _myCaseParties As myCaseParties
	Private WithEvents _ucCaseParties2 As ucCaseParties2
	Private WithEvents _ucCivilDisposition As ucCivilDisposition
	Private WithEvents _ucNotes As ucNotes

	Private WithEvents _inCourtWindows As New List(Of frmMain)

#Region "Set Name"
	Private WithEvents _ucDivorce As ucDivorce = Nothing
	Private WithEvents _ucForeclosure As ucForeclosure = Nothing
	Private WithEvents _ucPetitions As ucPetitions = Nothing
	''' <summary>
	''' The event starts unsignaled. Each Set releases a single waiting thread and then resets by
	''' itself.
	''' </summary>
	Private _autoResetEvent As New AutoResetEvent(False)
	Private WithEvents _ucMarriage As ucMarriage = Nothing
	Private WithEvents _ucForeclosureParcel As ucForeclosureParcel = Nothing
	Private WithEvents _ucForeclosureRedemption As ucForeclosureRedemption = Nothing
	Private WithEvents _ucForeclosureCure As ucForeclosureCure = Nothing

	Private WithEvents _ucCaseEmails As ucCaseEmails = Nothing
	Private WithEvents _ucNotifications As ucNotifications = Nothing
	Private WithEvents _ucCasePrograms As ucCasePrograms = Nothing
	Public Property RedactionNeeded() As Boolean
		Get
			Return _redactionneeded
		End Get
		Set(ByVal value As Boolean)
			_redactionneeded = value
			' The redaction banner shows only while the sealed banner's panel is hidden, so a
			' sealed case hides it even when redaction is needed.
			utbRedactionNeeded.Visible = _redactionneeded And pnl_utbCaseSealed.Visible = False
		End Set
	End Property
	Friend Property CaseAlertsForm() As cCaseAlert


	Private LastButtonClicked As String = String.Empty

	''' <summary>
	''' Both dates start at the moment the form is created, time of day included, so the initial
	''' range covers that instant only.
	''' </summary>
	Private _warrantListFromDate As Date = Now
	Private _warrantListToDate As Date = Now
	Private SkipAffadavit As Boolean = False

#End Region

#End Region

#Region "Handlers"

	Private _toolstripHandler As ToolStripItemClickedEventHandler

#End Region

	Public Sub New(ByVal peOpenMode As eOpenMode)
		InitializeComponent()
		Dim persistText As cPersistText
		Dim petitionTabText As String
		' Runtime setup runs only outside the designer. In design mode, open mode, view mode and
		' banner states keep their defaults.
		If Not DesignMode Then
			_OpenMode = peOpenMode
			' Any open mode other than Detail starts the screen in list view.
			If peOpenMode = eOpenMode.Detail Then
				_ViewMode = eViewMode.Detail
			Else
				_ViewMode = eViewMode.List
			End If
			' The timer ticks every 500 ms, twice a second.
			FlashTimer.Interval = 500
			ActiveProcess = False
			IsJuvenile = False
			persistText = Nothing
			' Only separators are checked. A separator with no persisted text for this form keeps
			' its designer visibility, and one with a record is shown unless that record marks it
			' hidden.
			For Each item As ToolStripItem In utbMainToolbar.Items
				If TypeOf item Is ToolStripSeparator Then
					persistText = CourtGlobal.Globals.PersistTexts.GetByParentNameControlName("frmCaseInformation", item.Name)
					If persistText IsNot Nothing Then
						item.Visible = Not persistText.Hidden
					End If
				End If
			Next
			' These handlers attach through type names, not through this form's controls, so they
			' are not removed along with the form's controls. Each new instance of this form adds
			' another subscription.
			AddHandler frmManagePaymentPlan.PaymentPlanCreated, AddressOf HandlePaymentPlanCreated
			AddHandler ucPaymentPlans.PaymentPlanDeleted, AddressOf HandlePaymentPlanDeleted
			btnInCourt.Visible = CourtGlobal.Settings.InCourtTouch
			utbActiveProcess.Visible = False
			' Some panels hold two or three banners, and their setters are named after every
			' banner they hold. So the same panel setter runs again after each of its banners is
			' hidden, and every banner starts out hidden whatever order they are reset in.
			SetV_pnl_utbActiveProcess_utbConfidentialAddress(False)
			utbMultipleCases.Visible = False
			pnl_utbMultipleCases.Visible = False
			utbJuvenile.Visible = False
			SetV_pnl_utbJuvenile_utbCaseSecurity_utbRedactionNeeded(False)
			utbTCATS.Visible = False
			pnl_utbTCATSErrors.Visible = False
			utbCaseSecurity.Visible = False
			SetV_pnl_utbJuvenile_utbCaseSecurity_utbRedactionNeeded(False)
			utbInterpreter.Visible = False
			SetV_pnl_utbInterpreter_utbPartyAlert(False)
			utbOtherActiveProcess.Visible = False
			pnl_utbOtherActiveProcess.Visible = False
			utbConfidentialAddress.Visible = False
			SetV_pnl_utbActiveProcess_utbConfidentialAddress(False)
			utbCaseSealed.Visible = False
			pnl_utbCaseSealed.Visible = False
			pnl_utbCaseSealed_base.Visible = False
			' The active-users banner starts hidden, with no user list.
			SetV_pnl_utbActiveCaseUsers(False, Nothing)
			petitionTabText = CourtGlobal.Globals.Settings.PetitionTabText
			If Not String.IsNullOrEmpty(petitionTabText) Then
				' The site's singular label is made plural by appending "s", so "Motion" becomes
				' "Motions". An empty or missing setting leaves the designer's tab text.
				utcCase.Tabs("ucPetitions").Text = petitionTabText & "s"
			End If
			btnRecorder.Visible = False
			' Going through the property also hides utbRedactionNeeded. The sealed panel is
			' already hidden above, so the redaction banner's visibility depends only on the value
			' set here.
			Me.RedactionNeeded = False
			' The handler is built once and kept, so the same delegate can be attached and
			' detached later.
			_toolstripHandler = New ToolStripItemClickedEventHandler(AddressOf ToolStrip_ItemClicked)
		End If
	End Sub

End Class
