' Builds the case information form's runtime state. Its fields hold the case's tab user controls,
' declared WithEvents so their events can be handled by Handles clauses, and one stored toolbar
' click handler. The constructor maps the open mode to a view mode, applies persisted visibility
' to toolbar separators and subscribes to payment plan creation and deletion. It then hides every
' status indicator and its panel, renames the petitions tab from settings and creates the toolbar
' click delegate. All of this is skipped while the form is in design mode.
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

	Private WithEvents _generalScreen As ucGeneralScreen
	Private WithEvents _ucCaseDocketGridControl As ucCaseDocketGridControl
	Private WithEvents _ucCaseDocketGrid As ucCaseDocketGrid
	Private WithEvents _ucPaymentPlans As ucPaymentPlans
	Private WithEvents _ucRegistry As ucRegistry
	Private WithEvents _ucGarnishment As ucGarnishment










	'Bypass DS issue for search screen


	Private _FlashTimerText As String = String.Empty


	Private WithEvents _myCaseParties As myCaseParties
	Private WithEvents _ucCaseParties2 As ucCaseParties2
	Private WithEvents _ucCivilDisposition As ucCivilDisposition
	Private WithEvents _ucNotes As ucNotes


#Region "Set Name"
	''' <summary>
	''' These case-type tab controls start as Nothing, so any code using them must check that they
	''' have been assigned.
	''' </summary>
	Private WithEvents _ucDivorce As ucDivorce = Nothing
	Private WithEvents _ucForeclosure As ucForeclosure = Nothing
	Private WithEvents _ucPetitions As ucPetitions = Nothing
	Private WithEvents _ucMarriage As ucMarriage = Nothing
	Private WithEvents _ucForeclosureParcel As ucForeclosureParcel = Nothing
	Private WithEvents _ucForeclosureRedemption As ucForeclosureRedemption = Nothing
	Private WithEvents _ucForeclosureCure As ucForeclosureCure = Nothing

	Friend WithEvents _ucCaseEmails As ucCaseEmails = Nothing
	Private WithEvents _ucNotifications As ucNotifications = Nothing
	Private WithEvents _ucCasePrograms As ucCasePrograms = Nothing
	Friend Property CaseAlertsForm() As cCaseAlert




#End Region

#End Region

#Region "Handlers"

	''' <summary>
	''' Keeping one delegate instance lets the same handler be attached and later detached with
	''' RemoveHandler.
	''' </summary>
	Private _toolstripHandler As ToolStripItemClickedEventHandler

#End Region

	Public Sub New(ByVal peOpenMode As eOpenMode)
		InitializeComponent()
		Dim persistText As cPersistText
		Dim petitionTabText As String
		' Runtime setup is skipped in the designer, where settings and globals are not meant to be
		' read.
		If Not DesignMode Then
			_OpenMode = peOpenMode
			' Only Detail opens in detail view; every other open mode falls back to the list view.
			If peOpenMode = eOpenMode.Detail Then
				_ViewMode = eViewMode.Detail
			Else
				_ViewMode = eViewMode.List
			End If
			FlashTimer.Interval = 500
			ActiveProcess = False
			IsJuvenile = False
			persistText = Nothing
			' Only separators are checked. A separator with no persisted entry keeps its designer
			' visibility.
			For Each item As ToolStripItem In utbMainToolbar.Items
				If TypeOf item Is ToolStripSeparator Then
					persistText = CourtGlobal.Globals.PersistTexts.GetByParentNameControlName("frmCaseInformation", item.Name)
					If persistText IsNot Nothing Then
						item.Visible = Not persistText.Hidden
					End If
				End If
			Next
			' Both handlers are attached once per form instance, each time the constructor runs.
			AddHandler frmManagePaymentPlan.PaymentPlanCreated, AddressOf HandlePaymentPlanCreated
			AddHandler ucPaymentPlans.PaymentPlanDeleted, AddressOf HandlePaymentPlanDeleted
			btnInCourt.Visible = CourtGlobal.Settings.InCourtTouch
			utbActiveProcess.Visible = False
			' Status indicators and their panels start hidden. Panels shared by two indicators go
			' through combined setters, which take False here.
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
			SetV_pnl_utbActiveCaseUsers(False, Nothing)
			petitionTabText = CourtGlobal.Globals.Settings.PetitionTabText
			' A setting of "Motion" makes the tab read "Motions". An empty or Nothing setting
			' keeps the designer text.
			If Not String.IsNullOrEmpty(petitionTabText) Then
				utcCase.Tabs("ucPetitions").Text = petitionTabText & "s"
			End If
			btnRecorder.Visible = False
			Me.RedactionNeeded = False
			' The delegate is only created here; attaching it to a toolbar is left to other code.
			_toolstripHandler = New ToolStripItemClickedEventHandler(AddressOf ToolStrip_ItemClicked)
		End If
	End Sub

End Class
