' Sets up the court screen's main form: the constructor builds the designer controls, styles the
' charge and sentencing-fee grids, prepares an update action for the sentencing tab, gathers the
' tab buttons into one array and binds a set of delegate fields to methods of this form. The rest
' declares the state the other parts of the class share: loading and selection flags, child user
' controls wired through WithEvents, date converters, forced-reload flags, public events and the
' sentencing field-name list. The order in the constructor matters because every control it
' touches is created by InitializeComponent, so that call has to come first.
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms

Imports System.Data.SqlClient



Imports FENRIZA.Court.OBTS
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.CourtControls.Touch
Imports FENRIZA.Constants

''' <summary>
''' Class for the InCourt application
''' </summary>
''' <remarks></remarks>
Partial Public Class frmMain


    Inherits System.Windows.Forms.Form


    Public Sub New()
        ' The stopwatch starts before InitializeComponent, so the value read into start afterwards
        ' is the time spent building the designer controls, in milliseconds.
        Dim sw As New Stopwatch
        sw.Start()

        InitializeComponent()


        Dim start As Long = sw.ElapsedMilliseconds


        ' ChargesGrid and fgSentencingFees are still Nothing until InitializeComponent has run, so
        ' these styling calls and the fee cell styles must stay after it.
        CourtGlobals.SetGridColorsICP(ChargesGrid)
        CourtGlobals.SetGridColorsICP(fgSentencingFees)
        AddSentencingFeeGridCellStyles()


        ' The action is created once, with Nothing for both object arguments and DateTime.MinValue
        ' as the date, and kept in _updateSentencingTab so later code reuses this instance instead
        ' of building a new one.
        _updateSentencingTab = CreateUpdateActionForAllTabs(Nothing, Nothing, DateTime.MinValue)

        ' The array literal fixes the order of the twelve tab buttons. Any loop or index over
        ' _tabButtons sees them in this order, so inserting or moving a button changes the
        ' position of every button after it.
        _tabButtons = {AppearanceButton, ProcessActionsButton, ProsecutorPhaseButton, SentencingButton,
                       FeesButton, DocketsButton, MotionsButton, CompliancesButton, EventsButton, FormsButton,
                       SummaryButton, MuniSentencingButton}


        ' PopulateState takes a Boolean, so a lambda that passes False is used to fit the
        ' parameterless delegate. The other delegate fields below point straight at methods
        ' through AddressOf, because those signatures already match.
        _delPopulateStateAsync = Sub() PopulateState(False)
        ' Each delegate field is bound once here, so the same delegate instance is reused for the
        ' life of the form rather than a new one being created at each use.
        _delLoadSummaryForChargesAsync =
            AddressOf LoadSummaryForCharges
        _delShowPrintFormsOnFormsTab =
            AddressOf ClearReportControlAndAddNew
        _delUpdateHeader =
            AddressOf UpdateHeaderText
        _delDisplayButtonsPerIcpPresentation =
            AddressOf DisplayButtonsPerIcpPresentation
        _delSelectionChanged =
            AddressOf RaiseSelectionChanged
        _delCheckIfTabsUpdated =
            AddressOf CheckIfTabsUpdated
        _delPopulateChargesList =
            AddressOf PopulateChargesList
        _delUpdateDefendantMenu =
            AddressOf UpdateDefendantMenu
        _delLoadAvailableForms =
            AddressOf PopulateForms
        _delSetTabText =
            AddressOf SetButtonText

    End Sub

#Region "Delegate Declarations"

#End Region

#Region "Declarations"
    ''' <summary>
    ''' _preLoad starts True and _loading starts False. Code that reads them before anything assigns
    ''' them sees these starting values.
    ''' </summary>
    Private _preLoad As Boolean = True
    Private _loading As Boolean = False

    ''' <summary>
    ''' Dim at class level declares a Private field, the same as the Private declarations around it.
    ''' </summary>
    Dim _chargeSelection As Boolean = False
    ''' <summary>
    ''' WithEvents lets Handles clauses in this class subscribe to the control's events. Assigning a
    ''' new instance moves those handlers to the new object, and assigning Nothing detaches them.
    ''' </summary>
    Private WithEvents _ucCaseInfo As ucCaseInfo
    Private WithEvents _ucSummary As ucSummary
    Private WithEvents _ucCaseFees As ucCaseFees
    Private WithEvents _courtDocketManager As Court.Business.cCourtDocketManager = Nothing
    Private _frmCaseInformationLoaded As Boolean = False
    Private _selectionChanging As Boolean = False

    ''' <summary>
    ''' Starts as Nothing, so code that reads it has to allow for the control not being created yet.
    ''' </summary>
    Private WithEvents _ucProsecutorPhase As ucProsecutorPhase = Nothing

    Private WithEvents _ucCourtAppearance As ucCourtAppearance = Nothing
    Private WithEvents _munisentencing As ucMuniSentencing = Nothing
    ''' <summary>
    ''' Created with New at declaration, so the list exists before the constructor body runs and
    ''' starts empty rather than Nothing.
    ''' </summary>
    Private _QuerySaveHeaders As New List(Of FENRIZA.Court.Business.cQuerySaveHeader)

    ''' <summary>
    ''' The starting charge filter is ALLSAVE_DROPPED_ABANDONED until something assigns another
    ''' value.
    ''' </summary>
    Private _chargeFilter As ChargeFilterEnum = ChargeFilterEnum.ALLSAVE_DROPPED_ABANDONED


#End Region

    Private _loadingcombo As Boolean = False
    Private _loadingCourtResult As Boolean = False

    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so string operations on it work before any
    ''' value is stored.
    ''' </summary>
    Public OtherActiveProcessCases As String = String.Empty

    ''' <summary>
    ''' The converter for the court court decision date
    ''' </summary>
    ''' <remarks></remarks>
    Public CourtDecisionDateConverter As FENRIZA_Date_String_Converter = Nothing

    ''' <summary>
    ''' The converter for the court court final plea entered date
    ''' </summary>
    ''' <remarks></remarks>
    Public CourtFinalPleaEnteredDateConverter As FENRIZA_Date_String_Converter = Nothing

    ''' <summary>
    ''' The converter for the court court sentence imposed date
    ''' </summary>
    ''' <remarks></remarks>
    Public SentenceImposedDateConverter As FENRIZA_Date_String_Converter = Nothing

    ''' <summary>
    ''' The converter for the court court sentence Effective date (Begin Confinement)
    ''' </summary>
    ''' <remarks></remarks>
    Public SentenceEffectiveDateConverter As FENRIZA_Date_String_Converter = Nothing

    ''' <summary>
    ''' The converter for the DL Suspension Start Date
    ''' </summary>
    ''' <remarks></remarks>
    Public DLSuspensionStartDateConverter As FENRIZA_Date_String_Converter = Nothing

    ''' <summary>
    ''' The converter for the DL Suspension End Date
    ''' </summary>
    ''' <remarks></remarks>
    Public DLSuspensionEndDateConverter As FENRIZA_Date_String_Converter = Nothing


    ''' <summary>
    ''' These events are raised from other parts of the class with RaiseEvent. A handler attached by
    ''' another object runs on that call, and an event with no handlers is skipped without error.
    ''' </summary>
    Public Event PrintForm As PrintFormEventHandler

    Public Event PrintInCourtForm As PrintInCourtFormEventHandler

    Public Event ClearChosenEvents As ClearChosenEventsEventHandler

    Public Event SelectionChanged As SelectionChangedEventHandler
    ''' <summary>
    ''' Field initializers run before the constructor body, so this asks the database for its
    ''' current date and time once, as the form is created, and .Date removes the time part. A form
    ''' created at 23:59 keeps that day's date even after midnight, because the value is never read
    ''' again.
    ''' </summary>
    Public ReadOnly TodayDate As Date = (CourtGlobals.Globals.Database.GetCurrentDateTime()).Date

    Public Event ShowReleaseBond As ShowReleaseBondEventHandler

    Public Event ShowManageWaives As ShowManageWaivesEventHandler

    Public Event ShowManageLiens As ShowManageLiensEventHandler
    Public Event ShowAddCaseEvent As ShowAddCaseEventEventHandler
    Public Event ShowAddPostBondEvent As ShowAddPostBondEventEventHandler

    Public Event PayEstreature As PayEstreatureEventHandler
    Public Event ReleaseBond As ReleaseBondEventHandler

    ''' <summary>
    ''' Holds -1 until a presentation ID is stored, so the first comparison with a real ID read from
    ''' data sees a different value.
    ''' </summary>
    Private _currentICPPresentationID As Integer = -1
    ''' <summary>
    ''' SortedList keeps its entries in ascending order of the Integer key whatever order they are
    ''' added in. Add throws if the key is already present, while assigning through the indexer
    ''' replaces the existing entry.
    ''' </summary>
    Public LastTab_QuickLinks As New SortedList(Of Integer, String)
    Public LastTab_Sentencing As New SortedList(Of Integer, String)
    ''' <summary>
    ''' DateTime.MinValue stands for no event date until a real one is assigned.
    ''' </summary>
    Private _eventDate As Date = DateTime.MinValue
    ''' <summary>
    ''' Created empty at declaration so code can add to it or count it without a Nothing check.
    ''' </summary>
    Private _chosenEvents As New List(Of FENRIZA.Court.Business.cEvent)
    Private _calendarEventFormCanceled As Boolean = False
    ''' <summary>
    ''' Starts at 0 until a court type ID is stored, so a comparison with any other ID sees a
    ''' difference.
    ''' </summary>
    Private _loadedFormsCourtTypeID As Integer = 0
    Private _handlingPropertyChanged As Boolean = False


    ''' <summary>
    ''' Determines whether the Sentencing page should be reloaded
    ''' </summary>
    ''' <remarks></remarks>
    Private _ForceReloadSentencing As Boolean = False

    ''' <summary>
    ''' Determines whether the Dockets page should be reloaded
    ''' </summary>
    ''' <remarks></remarks>
    Private _ForceReloadDockets As Boolean = False

    ''' <summary>
    ''' Determines whether the Compliances page should be reloaded
    ''' </summary>
    ''' <remarks></remarks>
    Private _ForceReloadCompliances As Boolean = False

    ''' <summary>
    ''' Determines whether the Motions page should be reloaded
    ''' </summary>
    ''' <remarks></remarks>
    Private _ForceReloadMotions As Boolean = False

    ''' <summary>
    ''' Boolean to see if we need to resize the Court Status in case a long name
    ''' </summary>
    ''' <remarks></remarks>
    Private _courtStatusPanelNeedsToResize As Boolean = True


    ''' <summary>
    ''' An array to hold the table code and column names in InCen in order to check to see
    ''' if the values have been changed in In-Court so that the InCen tables can be updated 
    ''' when its supposed to be
    ''' </summary>
    ''' <remarks></remarks>
    Private arySentencingFieldNames As String() = {"JurisdictionRetained", "SentenceStatus",
                                                   "SentenceStatusCaseNumber", "SentenceStatusChargeCount",
                                                   "SentenceNotes",
                                                   "CourtDocketNumber", "MinConfinementCode", "MaxConfinementCode",
                                                   "MinConfinementYears", "MinConfinementMonths",
                                                   "MinConfinementDays", "MaxConfinementYears",
                                                   "MaxConfinementMonths", "MaxConfinementDays",
                                                   "OBTSMinConfinementYears", "OBTSMinConfinementMonths",
                                                   "OBTSMinConfinementDays", "OBTSMaxConfinementYears",
                                                   "OBTSMaxConfinementMonths", "OBTSMaxConfinementDays",
                                                   "ConfinementTypeCode", "SuspendConfinementYears",
                                                   "SuspendConfinementMonths", "SuspendConfinementDays",
                                                   "OBTSSuspendConfinementYears", "OBTSSuspendConfinementMonths",
                                                   "OBTSSuspendConfinementDays", "CreditTimeServedCode",
                                                   "CreditTimeServedYears", "CreditTimeServedMonths",
                                                   "CreditTimeServedDays", "OBTSCreditTimeServedHours",
                                                   "ProbationTypeCode", "ProbationLengthCode",
                                                   "ProbationLengthYears", "ProbationLengthMonths",
                                                   "ProbationLengthDays", "OBTSProbationLengthYears",
                                                   "OBTSProbationLengthMonths", "OBTSProbationLengthDays",
                                                   "CommunityControlYears", "CommunityControlMonths",
                                                   "CommunityControlDays", "OBTSCommunityControlYears",
                                                   "OBTSCommunityControlMonths", "OBTSCommunityControlDays",
                                                   "DLActionCode", "LicenseSuspendedCode",
                                                   "LicenseSuspendedYears", "LicenseSuspendedMonths",
                                                   "LicenseSuspendedDays", "LicenseReceivedByCourt",
                                                   "OBTSLicenseSuspendedYears", "OBTSLicenseSuspendedMonths",
                                                   "OBTSLicenseSuspendedDays", "FineAmount", "CourtCostAmount",
                                                   "RestitutionAmount",
                                                   "SentenceProvision1", "SentenceProvision2", "SentenceProvision3",
                                                   "SentenceProvision4", "SentenceProvision5",
                                                   "SpecialSentenceProvision1", "SpecialSentenceProvision2",
                                                   "SpecialSentenceProvision3",
                                                   "SpecialSentenceProvision4", "SpecialSentenceProvision5",
                                                   "SpecialSentenceProvision6", "SpecialSentenceProvision7",
                                                   "DrugTraffickingTermYears", "DrugTraffickingTermMonths",
                                                   "DrugTraffickingTermDays", "OBTSDrugTraffickingTermYears",
                                                   "OBTSDrugTraffickingTermMonths", "OBTSDrugTraffickingTermDays",
                                                   "CostOfSupervisionRate",
                                                   "CountyOfSupervision", "CommunityServiceHours", "TrialType",
                                                   "VerdictTypeCode",
                                                   "AppearanceTypeCode", "DLRestrictedCode", "LicenseRestrictedCode",
                                                   "LicenseRestrictedYears", "LicenseRestrictedMonths",
                                                   "LicenseRestrictedDays", "OBTSLicenseRestrictedYears",
                                                   "OBTSLicenseRestrictedMonths",
                                                   "OBTSLicenseRestrictedDays", "FailureTermDays",
                                                   "FailureTermCreditTimeServed",
                                                   "GuidelinesWaived",
                                                   "DLReExam", "Commitment", "FollowedBy",
                                                   "JudicialWarning",
                                                   "AlternativeCourtSanction", "NonJudicial",
                                                   "ImpoundmentVIN", "ImpoundmentNoticeDate", "ImpoundmentPlateNumber",
                                                   "ImpoundmentVehicleYear", "ImpoundmentVehicleMake",
                                                   "ImpoundmentVehicleModel", "ImpoundmentVehicleColor",
                                                   "ImpoundmentDays", "ImpoundmentOwnerID",
                                                   "ImpoundmentLienHolderID",
                                                   "VerdictDate", "IDISchool", "ChildRestraintSchool",
                                                   "SentencingSchoolHours", "CommunityControlLengthCode",
                                                   "ProbationStartDate", "ProbationEndDate", "ConfinementStartDate",
                                                   "WaivedAttorney", "MandateDate", "RestitutionAmountSentencing",
                                                   "DLSuspensionStartDate", "DLSuspensionEndDate",
                                                   "DLModifySuspensionStartDate",
                                                   "DLModifySuspensionEndDate", "DLModificationCode",
                                                   "CourtStatuteModifiedReason"}

    ''' <summary>
    ''' The fee charge filter is a plain string that starts as "ALL", not a value of
    ''' ChargeFilterEnum, so it is compared as text. A spelling or case difference would not match.
    ''' </summary>
    Private _selectedChargeFilterForFees As String = "ALL"


End Class
