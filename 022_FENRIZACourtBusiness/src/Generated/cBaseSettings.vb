' Generated layer of the court's settings: each setting of tblSetting as a typed property
' (value of the settings group's row, else of the row for all groups; empty when neither exists).
Namespace FENRIZA.Court.Business

    Partial Public Class cBaseSettings
        Inherits FENRIZABaseClassCollection(Of cSetting)

        ''' <summary>
        ''' Every property in this class follows one path. Its literal key is passed to
        ''' GetSettingValue, and the returned object is converted by the helper matching the
        ''' property type: CBoolFromObj, CIntFromObj, CDecFromObj or CStrFromObj. The class stores
        ''' nothing, so each read calls GetSettingValue again. Every property is ReadOnly, so this
        ''' class offers no way to change a setting. Each key literal equals its property name, so
        ''' renaming a property leaves the old key in place and still looks it up.
        ''' </summary>
        Public ReadOnly Property ActiveProcessDialogAutoJudge As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("ActiveProcessDialogAutoJudge"))
            End Get
        End Property

        ''' <summary>
        ''' This is a plain Boolean lookup. Whatever CBoolFromObj makes of the stored object is
        ''' returned as it is; no default is applied in this getter.
        ''' </summary>
        Public ReadOnly Property AddSingleProcessorQueryHint As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("AddSingleProcessorQueryHint"))
            End Get
        End Property

        ''' <summary>
        ''' The Allow flags from here through AllowSplitPaymentPlans are independent lookups.
        ''' Reading one never consults another, so any mix of true and false can come back.
        ''' </summary>
        Public ReadOnly Property AllowAdditionalPartiesInCitationWizard As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("AllowAdditionalPartiesInCitationWizard"))
            End Get
        End Property

        Public ReadOnly Property AllowCheckOptionsOnAllAccounts As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("AllowCheckOptionsOnAllAccounts"))
            End Get
        End Property

        Public ReadOnly Property AllowCommasInLastOrBusinessName As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("AllowCommasInLastOrBusinessName"))
            End Get
        End Property

        Public ReadOnly Property AllowContinuousScanStamping As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("AllowContinuousScanStamping"))
            End Get
        End Property

        ''' <summary>
        ''' This is a single Boolean. Which party types it affects is not expressed here, only
        ''' whether the flag is on.
        ''' </summary>
        Public ReadOnly Property AllowDuplicatePartyCodeByPrimaryPartyType As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("AllowDuplicatePartyCodeByPrimaryPartyType"))
            End Get
        End Property

        Public ReadOnly Property AllowEditDocketText As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("AllowEditDocketText"))
            End Get
        End Property

        Public ReadOnly Property AllowFreeTextDockets As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("AllowFreeTextDockets"))
            End Get
        End Property

        ''' <summary>
        ''' The literal carries the property's spelling letter for letter. Changing the spelling in
        ''' only the literal or only the name would no longer pass the key used so far.
        ''' </summary>
        Public ReadOnly Property AllowMispellingsInCaseDockets As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("AllowMispellingsInCaseDockets"))
            End Get
        End Property

        Public ReadOnly Property AllowMultiCaseActiveProcesses As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("AllowMultiCaseActiveProcesses"))
            End Get
        End Property

        Public ReadOnly Property AllowMultiCaseOnWarrant As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("AllowMultiCaseOnWarrant"))
            End Get
        End Property

        ''' <summary>
        ''' This is a flag only. No maximum number of charges is read here; callers get true or
        ''' false.
        ''' </summary>
        Public ReadOnly Property AllowMultipleChargesPerCitation As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("AllowMultipleChargesPerCitation"))
            End Get
        End Property

        Public ReadOnly Property AllowRemoteSignatures As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("AllowRemoteSignatures"))
            End Get
        End Property

        Public ReadOnly Property AllowSplitPaymentPlans As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("AllowSplitPaymentPlans"))
            End Get
        End Property

        ''' <summary>
        ''' This is returned as one String. Splitting it into separate court types, if callers need
        ''' that, is not done in this getter.
        ''' </summary>
        Public ReadOnly Property AllowedStatuteCourtTypes As String
            Get
                Return CStrFromObj(GetSettingValue("AllowedStatuteCourtTypes"))
            End Get
        End Property

        ''' <summary>
        ''' This is a Boolean. The getter does not look at any case state; it only reports the
        ''' stored setting.
        ''' </summary>
        Public ReadOnly Property AlwaysEnableSentencingTab As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("AlwaysEnableSentencingTab"))
            End Get
        End Property

        ''' <summary>
        ''' This is an Integer with no minimum or default applied here, so whatever CIntFromObj
        ''' yields for an absent value is what callers receive as the font size.
        ''' </summary>
        Public ReadOnly Property AppealFontSize As Integer
            Get
                Return CIntFromObj(GetSettingValue("AppealFontSize"))
            End Get
        End Property

        ''' <summary>
        ''' The appeal flags from here to AppealsMergeVolumes are separate keys, so merging volumes
        ''' and page counting can be switched on and off independently.
        ''' </summary>
        Public ReadOnly Property AppealsBeginPageCountAfterIndexPages As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("AppealsBeginPageCountAfterIndexPages"))
            End Get
        End Property

        Public ReadOnly Property AppealsConfidentialTextAtTheEnd As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("AppealsConfidentialTextAtTheEnd"))
            End Get
        End Property

        Public ReadOnly Property AppealsMergeVolumes As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("AppealsMergeVolumes"))
            End Get
        End Property

        ''' <summary>
        ''' This is a flag only. Any calculation it enables is not performed in this class.
        ''' </summary>
        Public ReadOnly Property AutoCalculateDL As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("AutoCalculateDL"))
            End Get
        End Property

        Public ReadOnly Property AutoCreateRestitutionFees As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("AutoCreateRestitutionFees"))
            End Get
        End Property

        Public ReadOnly Property AutoFinalizePendingReports As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("AutoFinalizePendingReports"))
            End Get
        End Property

        Public ReadOnly Property AutoPopulateAppealAttorneyParties As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("AutoPopulateAppealAttorneyParties"))
            End Get
        End Property

        Public ReadOnly Property AutoPopulateEvidenceInfoFromExhibitInfo As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("AutoPopulateEvidenceInfoFromExhibitInfo"))
            End Get
        End Property

        Public ReadOnly Property AutoPopulateProbationEndDate As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("AutoPopulateProbationEndDate"))
            End Get
        End Property

        Public ReadOnly Property AutoSelectLastChoiceInDropDown As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("AutoSelectLastChoiceInDropDown"))
            End Get
        End Property

        ''' <summary>
        ''' The key is spelled with the lowercase e exactly as the property name is; the lookup
        ''' passes this literal unchanged.
        ''' </summary>
        Public ReadOnly Property AutoeRecord As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("AutoeRecord"))
            End Get
        End Property

        ''' <summary>
        ''' The field name comes back as text. It is not checked here against any list of sortable
        ''' fields, so an unknown name reaches the caller unchanged.
        ''' </summary>
        Public ReadOnly Property BatchCitationSortOrderField As String
            Get
                Return CStrFromObj(GetSettingValue("BatchCitationSortOrderField"))
            End Get
        End Property

        ''' <summary>
        ''' The URL is returned as a raw String with no format check. An empty or malformed value is
        ''' only noticed where a caller uses it.
        ''' </summary>
        Public ReadOnly Property BenchmarkWebUrl As String
            Get
                Return CStrFromObj(GetSettingValue("BenchmarkWebUrl"))
            End Get
        End Property

        ''' <summary>
        ''' The CST settings from here to CSTSkipValidateCitationNumber share a prefix only. Each is
        ''' its own lookup, and all but CSTAgencyName and CSTBranchID are Boolean.
        ''' </summary>
        Public ReadOnly Property CSTAgencyName As String
            Get
                Return CStrFromObj(GetSettingValue("CSTAgencyName"))
            End Get
        End Property

        Public ReadOnly Property CSTAllowSwornMagistrate As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("CSTAllowSwornMagistrate"))
            End Get
        End Property

        Public ReadOnly Property CSTAllowSwornOfficer As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("CSTAllowSwornOfficer"))
            End Get
        End Property

        Public ReadOnly Property CSTBarCodeUseLocal As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("CSTBarCodeUseLocal"))
            End Get
        End Property

        ''' <summary>
        ''' CSTBranchID is the one Integer among the CST settings. It is returned as a number and is
        ''' not resolved to a branch here.
        ''' </summary>
        Public ReadOnly Property CSTBranchID As Integer
            Get
                Return CIntFromObj(GetSettingValue("CSTBranchID"))
            End Get
        End Property

        Public ReadOnly Property CSTCropScan As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("CSTCropScan"))
            End Get
        End Property

        ''' <summary>
        ''' CSTDisplayIgnoreCheckDigit and CSTIgnoreCheckDigitValue are separate keys. Reading one
        ''' never consults the other, so the display flag can be on while the value flag is off.
        ''' </summary>
        Public ReadOnly Property CSTDisplayIgnoreCheckDigit As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("CSTDisplayIgnoreCheckDigit"))
            End Get
        End Property

        ''' <summary>
        ''' The two hide flags are independent lookups; hiding the agency says nothing about hiding
        ''' the branch.
        ''' </summary>
        Public ReadOnly Property CSTHideAgency As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("CSTHideAgency"))
            End Get
        End Property

        Public ReadOnly Property CSTHideBranch As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("CSTHideBranch"))
            End Get
        End Property

        Public ReadOnly Property CSTIgnoreCheckDigitValue As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("CSTIgnoreCheckDigitValue"))
            End Get
        End Property

        Public ReadOnly Property CSTSelectOfficer As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("CSTSelectOfficer"))
            End Get
        End Property

        Public ReadOnly Property CSTSkipValidateCitationNumber As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("CSTSkipValidateCitationNumber"))
            End Get
        End Property

        ''' <summary>
        ''' This is an Integer code rather than a date. This class gives its numbers no meaning.
        ''' </summary>
        Public ReadOnly Property CaseConsolidationDocketDateDefault As Integer
            Get
                Return CIntFromObj(GetSettingValue("CaseConsolidationDocketDateDefault"))
            End Get
        End Property

        Public ReadOnly Property CaseDocketShowAssignedInfo As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("CaseDocketShowAssignedInfo"))
            End Get
        End Property

        Public ReadOnly Property CasePartiesShowInactiveAttorneys As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("CasePartiesShowInactiveAttorneys"))
            End Get
        End Property

        ''' <summary>
        ''' The text is returned as stored, with no trimming or casing applied here.
        ''' </summary>
        Public ReadOnly Property CasePartyAttorneyAppointedText As String
            Get
                Return CStrFromObj(GetSettingValue("CasePartyAttorneyAppointedText"))
            End Get
        End Property

        ''' <summary>
        ''' This is an Integer read fresh on each access, so a changed value shows on the next read
        ''' through GetSettingValue.
        ''' </summary>
        Public ReadOnly Property CaseTabFontSize As Integer
            Get
                Return CIntFromObj(GetSettingValue("CaseTabFontSize"))
            End Get
        End Property

        ''' <summary>
        ''' This is an Integer despite the Enabled name. Callers compare numbers, and any integer
        ''' CIntFromObj yields, such as 2, reaches them unchanged rather than being reduced to true
        ''' or false.
        ''' </summary>
        Public ReadOnly Property CaseTrackerEnabled As Integer
            Get
                Return CIntFromObj(GetSettingValue("CaseTrackerEnabled"))
            End Get
        End Property

        Public ReadOnly Property CaseTypeCodeAndDescriptionInGeneralScreen As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("CaseTypeCodeAndDescriptionInGeneralScreen"))
            End Get
        End Property

        Public ReadOnly Property CentralScanImprint As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("CentralScanImprint"))
            End Get
        End Property

        Public ReadOnly Property CheckCaseDocketSpelling As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("CheckCaseDocketSpelling"))
            End Get
        End Property

        ''' <summary>
        ''' Both CitationCaseEventRequired settings are Integers, not flags. The fatal and serious
        ''' injury cases are separate keys.
        ''' </summary>
        Public ReadOnly Property CitationCaseEventRequired_FatalInjury As Integer
            Get
                Return CIntFromObj(GetSettingValue("CitationCaseEventRequired_FatalInjury"))
            End Get
        End Property

        Public ReadOnly Property CitationCaseEventRequired_SeriousInjury As Integer
            Get
                Return CIntFromObj(GetSettingValue("CitationCaseEventRequired_SeriousInjury"))
            End Get
        End Property

        ''' <summary>
        ''' This is an Integer. Its companion CitationEntryJuvenileAgeBaseDate is a separate String
        ''' lookup, so the two are never read together by this class.
        ''' </summary>
        Public ReadOnly Property CitationEntryConsiderJuvenileAge As Integer
            Get
                Return CIntFromObj(GetSettingValue("CitationEntryConsiderJuvenileAge"))
            End Get
        End Property

        ''' <summary>
        ''' The date is kept as text. No date parsing happens here, so a value that is not a valid
        ''' date only shows up where a caller parses it.
        ''' </summary>
        Public ReadOnly Property CitationEntryJuvenileAgeBaseDate As String
            Get
                Return CStrFromObj(GetSettingValue("CitationEntryJuvenileAgeBaseDate"))
            End Get
        End Property

        ''' <summary>
        ''' The mode is a String, not an enum. Any text stored is returned, and this class does not
        ''' check it against known modes.
        ''' </summary>
        Public ReadOnly Property CitationEntryMode As String
            Get
                Return CStrFromObj(GetSettingValue("CitationEntryMode"))
            End Get
        End Property

        ''' <summary>
        ''' This is a Boolean display flag. It does not change what is stored; it only reports the
        ''' setting.
        ''' </summary>
        Public ReadOnly Property CitationEntryShowSSN As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("CitationEntryShowSSN"))
            End Get
        End Property

        ''' <summary>
        ''' The allowed characters are returned as a String. Checking a citation number against them
        ''' is not done in this class.
        ''' </summary>
        Public ReadOnly Property CitationNumberAllowedCharacters As String
            Get
                Return CStrFromObj(GetSettingValue("CitationNumberAllowedCharacters"))
            End Get
        End Property

        ''' <summary>
        ''' This pair differs in type: the case event requirement is an Integer, while
        ''' Citation_SpeedDifference_GreaterThanAmount is a Boolean despite the Amount in its name.
        ''' </summary>
        Public ReadOnly Property Citation_SpeedDifference_CaseEventRequirement As Integer
            Get
                Return CIntFromObj(GetSettingValue("Citation_SpeedDifference_CaseEventRequirement"))
            End Get
        End Property

        Public ReadOnly Property Citation_SpeedDifference_GreaterThanAmount As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("Citation_SpeedDifference_GreaterThanAmount"))
            End Get
        End Property

        ''' <summary>
        ''' The clearance type is returned as text. It is not converted to any code or enum here.
        ''' </summary>
        Public ReadOnly Property ClearanceFormClearanceType As String
            Get
                Return CStrFromObj(GetSettingValue("ClearanceFormClearanceType"))
            End Get
        End Property

        ''' <summary>
        ''' This is a Decimal returned with no scaling. A stored 10 comes back as 10, not 0.10, so
        ''' whether the rate is a percent or a fraction is decided by callers.
        ''' </summary>
        Public ReadOnly Property CollectionAgencyPercentageRate As Decimal
            Get
                Return CDecFromObj(GetSettingValue("CollectionAgencyPercentageRate"))
            End Get
        End Property

        Public ReadOnly Property ConvertAllGeneratedDocuments As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("ConvertAllGeneratedDocuments"))
            End Get
        End Property

        ''' <summary>
        ''' CountyCode and CountyName are separate lookups. Nothing here requires them to describe
        ''' the same county.
        ''' </summary>
        Public ReadOnly Property CountyCode As String
            Get
                Return CStrFromObj(GetSettingValue("CountyCode"))
            End Get
        End Property

        Public ReadOnly Property CountyName As String
            Get
                Return CStrFromObj(GetSettingValue("CountyName"))
            End Get
        End Property

        Public ReadOnly Property CourtDocketProcessAllCourtResult As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("CourtDocketProcessAllCourtResult"))
            End Get
        End Property

        ''' <summary>
        ''' Several court type codes, if stored, come back as one String. Compare
        ''' RejectedBookingCourtTypeCode, which is read the same way but by its name holds a single
        ''' code.
        ''' </summary>
        Public ReadOnly Property CourtTypeCodesToExcludeBookingEvents As String
            Get
                Return CStrFromObj(GetSettingValue("CourtTypeCodesToExcludeBookingEvents"))
            End Get
        End Property

        ''' <summary>
        ''' This is a String, unlike the Integer ImprintXLoc and ImprintYLoc, so the location is not
        ''' numeric here and is passed on as text.
        ''' </summary>
        Public ReadOnly Property CustomTopStampLocation As String
            Get
                Return CStrFromObj(GetSettingValue("CustomTopStampLocation"))
            End Get
        End Property

        ''' <summary>
        ''' This is an Integer with no floor applied, so zero or a negative interval is returned as
        ''' is.
        ''' </summary>
        Public ReadOnly Property DashboardAutoRefreshInterval As Integer
            Get
                Return CIntFromObj(GetSettingValue("DashboardAutoRefreshInterval"))
            End Get
        End Property

        ''' <summary>
        ''' The group fields come back as one String. Any splitting into individual fields happens
        ''' outside this getter.
        ''' </summary>
        Public ReadOnly Property DashboardGroupFields As String
            Get
                Return CStrFromObj(GetSettingValue("DashboardGroupFields"))
            End Get
        End Property

        ''' <summary>
        ''' All four default margins are Decimal, unlike the Integer imprint positions. A Decimal
        ''' can carry a value such as 0.75, which an Integer property could not return.
        ''' </summary>
        Public ReadOnly Property DefaultBottomMargin As Decimal
            Get
                Return CDecFromObj(GetSettingValue("DefaultBottomMargin"))
            End Get
        End Property

        ''' <summary>
        ''' DefaultExcludeHolidays and DefaultExcludeWeekends are Integers, not Booleans, so callers
        ''' receive a number they must interpret.
        ''' </summary>
        Public ReadOnly Property DefaultExcludeHolidays As Integer
            Get
                Return CIntFromObj(GetSettingValue("DefaultExcludeHolidays"))
            End Get
        End Property

        Public ReadOnly Property DefaultExcludeWeekends As Integer
            Get
                Return CIntFromObj(GetSettingValue("DefaultExcludeWeekends"))
            End Get
        End Property

        ''' <summary>
        ''' The four export paths are independent strings. The CCIS, OBTS and TCATS paths do not
        ''' fall back to DefaultExportPath in this class when empty.
        ''' </summary>
        Public ReadOnly Property DefaultExportPath As String
            Get
                Return CStrFromObj(GetSettingValue("DefaultExportPath"))
            End Get
        End Property

        Public ReadOnly Property DefaultExportPathCCIS As String
            Get
                Return CStrFromObj(GetSettingValue("DefaultExportPathCCIS"))
            End Get
        End Property

        Public ReadOnly Property DefaultExportPathOBTS As String
            Get
                Return CStrFromObj(GetSettingValue("DefaultExportPathOBTS"))
            End Get
        End Property

        Public ReadOnly Property DefaultExportPathTCATS As String
            Get
                Return CStrFromObj(GetSettingValue("DefaultExportPathTCATS"))
            End Get
        End Property

        Public ReadOnly Property DefaultLeftMargin As Decimal
            Get
                Return CDecFromObj(GetSettingValue("DefaultLeftMargin"))
            End Get
        End Property

        ''' <summary>
        ''' This is a Boolean flag. No amount is read here; callers decide what defaulting to zero
        ''' means.
        ''' </summary>
        Public ReadOnly Property DefaultPaymentAmountToZero As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("DefaultPaymentAmountToZero"))
            End Get
        End Property

        ''' <summary>
        ''' This is a Boolean despite the Location in its name. No location value is returned, only
        ''' whether the default applies.
        ''' </summary>
        Public ReadOnly Property DefaultPaymentLocation As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("DefaultPaymentLocation"))
            End Get
        End Property

        ''' <summary>
        ''' This is an Integer, so this property can only return whole percents. A fractional
        ''' percent such as 12.5 cannot come back through it.
        ''' </summary>
        Public ReadOnly Property DefaultPercentOfMonthlyIncome As Integer
            Get
                Return CIntFromObj(GetSettingValue("DefaultPercentOfMonthlyIncome"))
            End Get
        End Property

        ''' <summary>
        ''' The document type is returned as text and not resolved to a type record here.
        ''' </summary>
        Public ReadOnly Property DefaultRecordingDocumentType As String
            Get
                Return CStrFromObj(GetSettingValue("DefaultRecordingDocumentType"))
            End Get
        End Property

        ''' <summary>
        ''' The path is returned as raw text, with no existence check on disk in this getter.
        ''' </summary>
        Public ReadOnly Property DefaultReportPath As String
            Get
                Return CStrFromObj(GetSettingValue("DefaultReportPath"))
            End Get
        End Property

        Public ReadOnly Property DefaultRightMargin As Decimal
            Get
                Return CDecFromObj(GetSettingValue("DefaultRightMargin"))
            End Get
        End Property

        Public ReadOnly Property DefaultTopMargin As Decimal
            Get
                Return CDecFromObj(GetSettingValue("DefaultTopMargin"))
            End Get
        End Property

        ''' <summary>
        ''' This is a flag only. No deletion happens in this class when it is read.
        ''' </summary>
        Public ReadOnly Property DeleteEvidenceWhenCaseEvidenceDeleted As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("DeleteEvidenceWhenCaseEvidenceDeleted"))
            End Get
        End Property

        ''' <summary>
        ''' This flag and ImageWebServiceEndPoint are separate lookups. Turning the flag on does not
        ''' ensure the endpoint is filled in.
        ''' </summary>
        Public ReadOnly Property DesktopUseImageWebService As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("DesktopUseImageWebService"))
            End Get
        End Property

        ''' <summary>
        ''' This is a Boolean. It does not change any case link by being read.
        ''' </summary>
        Public ReadOnly Property DisconnectParentProbationCase As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("DisconnectParentProbationCase"))
            End Get
        End Property

        ''' <summary>
        ''' DisplayFCTCNumber and DisplayFCTCNumberInFirstColumn are separate keys. The column flag
        ''' can be true while the display flag is false; this class does not reconcile them.
        ''' </summary>
        Public ReadOnly Property DisplayFCTCNumber As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("DisplayFCTCNumber"))
            End Get
        End Property

        Public ReadOnly Property DisplayFCTCNumberInFirstColumn As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("DisplayFCTCNumberInFirstColumn"))
            End Get
        End Property

        Public ReadOnly Property DocketEmailPromptForPages As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("DocketEmailPromptForPages"))
            End Get
        End Property

        ''' <summary>
        ''' The DuplexScanning settings mix types. GapFill and IgnoreBorder are Booleans; Margin and
        ''' MinObjectDimension are Integers whose units are not defined here.
        ''' </summary>
        Public ReadOnly Property DuplexScanning_GapFill As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("DuplexScanning_GapFill"))
            End Get
        End Property

        Public ReadOnly Property DuplexScanning_IgnoreBorder As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("DuplexScanning_IgnoreBorder"))
            End Get
        End Property

        ''' <summary>
        ''' The margin comes back as an Integer with no range check, so zero or a negative value
        ''' reaches the scanning code unchanged.
        ''' </summary>
        Public ReadOnly Property DuplexScanning_Margin As Integer
            Get
                Return CIntFromObj(GetSettingValue("DuplexScanning_Margin"))
            End Get
        End Property

        Public ReadOnly Property DuplexScanning_MinObjectDimension As Integer
            Get
                Return CIntFromObj(GetSettingValue("DuplexScanning_MinObjectDimension"))
            End Get
        End Property

        Public ReadOnly Property EFileAutoPostTrans As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("EFileAutoPostTrans"))
            End Get
        End Property

        Public ReadOnly Property EFileReviewQueueShowPartyAKAs As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("EFileReviewQueueShowPartyAKAs"))
            End Get
        End Property

        ''' <summary>
        ''' The default body and subject are separate strings, returned without substitution of any
        ''' placeholders in this class.
        ''' </summary>
        Public ReadOnly Property EMailBodyDefault As String
            Get
                Return CStrFromObj(GetSettingValue("EMailBodyDefault"))
            End Get
        End Property

        Public ReadOnly Property EMailSubjectDefault As String
            Get
                Return CStrFromObj(GetSettingValue("EMailSubjectDefault"))
            End Get
        End Property

        ''' <summary>
        ''' ERecordRequiresRedaction and EmailOnlyRedactedCopy are separate flags, so one can be set
        ''' without the other.
        ''' </summary>
        Public ReadOnly Property ERecordRequiresRedaction As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("ERecordRequiresRedaction"))
            End Get
        End Property

        Public ReadOnly Property EmailOnlyRedactedCopy As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("EmailOnlyRedactedCopy"))
            End Get
        End Property

        Public ReadOnly Property EnableCheckPrintApprovals As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("EnableCheckPrintApprovals"))
            End Get
        End Property

        Public ReadOnly Property EnableOfficerFilteringInSelectEvent As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("EnableOfficerFilteringInSelectEvent"))
            End Get
        End Property

        Public ReadOnly Property EnableSelectAllCheckAccounts As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("EnableSelectAllCheckAccounts"))
            End Get
        End Property

        Public ReadOnly Property EnableWarrantStatusImageStamping As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("EnableWarrantStatusImageStamping"))
            End Get
        End Property

        ''' <summary>
        ''' This flag is read separately from the Password settings. Reading it does not switch the
        ''' others on or off in this class.
        ''' </summary>
        Public ReadOnly Property EnforceNewPasswordSecurity As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("EnforceNewPasswordSecurity"))
            End Get
        End Property

        ''' <summary>
        ''' This is an Integer despite its name reading like a switch, so callers get a number
        ''' rather than true or false.
        ''' </summary>
        Public ReadOnly Property ExcludeZeroBalanceFeesFromCashierThreshold As Integer
            Get
                Return CIntFromObj(GetSettingValue("ExcludeZeroBalanceFeesFromCashierThreshold"))
            End Get
        End Property

        Public ReadOnly Property ExpandCaseReceiptItemDetails As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("ExpandCaseReceiptItemDetails"))
            End Get
        End Property

        ''' <summary>
        ''' The provider is named by a String. It is not checked here against any list of providers.
        ''' </summary>
        Public ReadOnly Property ExternalImageProvider As String
            Get
                Return CStrFromObj(GetSettingValue("ExternalImageProvider"))
            End Get
        End Property

        Public ReadOnly Property FilterEventsByCourtType As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("FilterEventsByCourtType"))
            End Get
        End Property

        Public ReadOnly Property GeneratePaymentPlanPayeeChecks As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("GeneratePaymentPlanPayeeChecks"))
            End Get
        End Property

        Public ReadOnly Property HideResultedCaseEventsICP As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("HideResultedCaseEventsICP"))
            End Get
        End Property

        ''' <summary>
        ''' The higher and lower tribunal titles are separate strings, each returned as stored.
        ''' </summary>
        Public ReadOnly Property HigherTribunalTitle As String
            Get
                Return CStrFromObj(GetSettingValue("HigherTribunalTitle"))
            End Get
        End Property

        ''' <summary>
        ''' The ICP flags through ICPNewBondAddRelatedCases are independent Boolean lookups.
        ''' </summary>
        Public ReadOnly Property ICPFilterSelectedEvents As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("ICPFilterSelectedEvents"))
            End Get
        End Property

        Public ReadOnly Property ICPMuniSentencingFLDisplay As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("ICPMuniSentencingFLDisplay"))
            End Get
        End Property

        Public ReadOnly Property ICPNewBondAddRelatedCases As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("ICPNewBondAddRelatedCases"))
            End Get
        End Property

        ''' <summary>
        ''' The ICTAB settings from here to ICTABSuspended are eleven independent Boolean lookups.
        ''' Each one is read on its own, so any subset can be true.
        ''' </summary>
        Public ReadOnly Property ICTABCommService As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("ICTABCommService"))
            End Get
        End Property

        Public ReadOnly Property ICTABCommunity As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("ICTABCommunity"))
            End Get
        End Property

        ''' <summary>
        ''' ICTABConfineMax and ICTABConfineMin are separate flags. Nothing here requires one
        ''' whenever the other is on.
        ''' </summary>
        Public ReadOnly Property ICTABConfineMax As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("ICTABConfineMax"))
            End Get
        End Property

        Public ReadOnly Property ICTABConfineMin As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("ICTABConfineMin"))
            End Get
        End Property

        Public ReadOnly Property ICTABCredit As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("ICTABCredit"))
            End Get
        End Property

        Public ReadOnly Property ICTABDLRes As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("ICTABDLRes"))
            End Get
        End Property

        Public ReadOnly Property ICTABDLSus As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("ICTABDLSus"))
            End Get
        End Property

        Public ReadOnly Property ICTABDrug As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("ICTABDrug"))
            End Get
        End Property

        Public ReadOnly Property ICTABProbation As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("ICTABProbation"))
            End Get
        End Property

        Public ReadOnly Property ICTABProvNotes As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("ICTABProvNotes"))
            End Get
        End Property

        Public ReadOnly Property ICTABSuspended As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("ICTABSuspended"))
            End Get
        End Property

        ''' <summary>
        ''' This is an Integer with no lower bound applied here. A stored 0 is returned as 0, not
        ''' replaced by a default.
        ''' </summary>
        Public ReadOnly Property ImageMinimumDPI As Integer
            Get
                Return CIntFromObj(GetSettingValue("ImageMinimumDPI"))
            End Get
        End Property

        ''' <summary>
        ''' The endpoint is returned as raw text, with no URL check, whether or not
        ''' DesktopUseImageWebService is on.
        ''' </summary>
        Public ReadOnly Property ImageWebServiceEndPoint As String
            Get
                Return CStrFromObj(GetSettingValue("ImageWebServiceEndPoint"))
            End Get
        End Property

        ''' <summary>
        ''' The imprint settings are read one at a time: the font size and the coordinates are
        ''' Integers, and the formats are Strings.
        ''' </summary>
        Public ReadOnly Property ImprintFontSize As Integer
            Get
                Return CIntFromObj(GetSettingValue("ImprintFontSize"))
            End Get
        End Property

        ''' <summary>
        ''' The format text is returned raw. Any placeholder expansion happens outside this class.
        ''' </summary>
        Public ReadOnly Property ImprintFormat As String
            Get
                Return CStrFromObj(GetSettingValue("ImprintFormat"))
            End Get
        End Property

        Public ReadOnly Property ImprintPageNumFormat As String
            Get
                Return CStrFromObj(GetSettingValue("ImprintPageNumFormat"))
            End Get
        End Property

        ''' <summary>
        ''' ImprintPageNumXLoc and ImprintPageNumYLoc are separate lookups from ImprintXLoc and
        ''' ImprintYLoc. Changing one coordinate moves the page number along one axis only.
        ''' </summary>
        Public ReadOnly Property ImprintPageNumXLoc As Integer
            Get
                Return CIntFromObj(GetSettingValue("ImprintPageNumXLoc"))
            End Get
        End Property

        Public ReadOnly Property ImprintPageNumYLoc As Integer
            Get
                Return CIntFromObj(GetSettingValue("ImprintPageNumYLoc"))
            End Get
        End Property

        Public ReadOnly Property ImprintPageNumber As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("ImprintPageNumber"))
            End Get
        End Property

        ''' <summary>
        ''' This flag is independent of ImprintPageNumber, so stamping the first page only does not
        ''' turn page numbering off here.
        ''' </summary>
        Public ReadOnly Property ImprintStampFirstPageOnly As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("ImprintStampFirstPageOnly"))
            End Get
        End Property

        ''' <summary>
        ''' This is an Integer coordinate read alone. With ImprintYLoc it forms a position only
        ''' where a caller pairs the two values.
        ''' </summary>
        Public ReadOnly Property ImprintXLoc As Integer
            Get
                Return CIntFromObj(GetSettingValue("ImprintXLoc"))
            End Get
        End Property

        Public ReadOnly Property ImprintYLoc As Integer
            Get
                Return CIntFromObj(GetSettingValue("ImprintYLoc"))
            End Get
        End Property

        Public ReadOnly Property InCourtTouch As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("InCourtTouch"))
            End Get
        End Property

        Public ReadOnly Property IndexTranscriptPages As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("IndexTranscriptPages"))
            End Get
        End Property

        Public ReadOnly Property LabelTextTCATS As String
            Get
                Return CStrFromObj(GetSettingValue("LabelTextTCATS"))
            End Get
        End Property

        Public ReadOnly Property LowerTribunalTitle As String
            Get
                Return CStrFromObj(GetSettingValue("LowerTribunalTitle"))
            End Get
        End Property

        ''' <summary>
        ''' This is an Integer with no floor applied. A stored 0 comes back as 0, and this class
        ''' does not treat it as unlimited.
        ''' </summary>
        Public ReadOnly Property MaximumTabCount As Integer
            Get
                Return CIntFromObj(GetSettingValue("MaximumTabCount"))
            End Get
        End Property

        ''' <summary>
        ''' This is an Integer code, not cast to an enum, unlike NewCaseStyle.
        ''' </summary>
        Public ReadOnly Property MultiAppealIndexType As Integer
            Get
                Return CIntFromObj(GetSettingValue("MultiAppealIndexType"))
            End Get
        End Property

        ''' <summary>
        ''' This is a single Boolean read on each access. The getter itself does not change any
        ''' other setting.
        ''' </summary>
        Public ReadOnly Property MuniSystem As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("MuniSystem"))
            End Get
        End Property

        Public ReadOnly Property NewCaseAssignPreviousJudge As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("NewCaseAssignPreviousJudge"))
            End Get
        End Property

        Public ReadOnly Property NewCaseQuickEventEntry As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("NewCaseQuickEventEntry"))
            End Get
        End Property

        Public ReadOnly Property NewCaseStyle As NewCaseStyles
            Get
                ' This is the only setting cast to an enum. CType on an Integer does not check
                ' whether the value is a defined member, so if CIntFromObj yields 7 and
                ' NewCaseStyles has no member 7, the property still returns 7 typed as
                ' NewCaseStyles.
                Return CType(CIntFromObj(GetSettingValue("NewCaseStyle")), NewCaseStyles)
            End Get
        End Property

        ''' <summary>
        ''' OCRDocumentsSavedAsPdfA and StoreDocumentsAsPdfA are separate keys, so each kind of
        ''' document is switched independently.
        ''' </summary>
        Public ReadOnly Property OCRDocumentsSavedAsPdfA As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("OCRDocumentsSavedAsPdfA"))
            End Get
        End Property

        ''' <summary>How often the case screen asks who else has the case open, as a time span ("00:00:30").</summary>
        Public ReadOnly Property OtherUsersInCaseInterval As String
            Get
                ' The String is returned unparsed. No time-span conversion happens in this getter,
                ' so a value that cannot be parsed only fails where a caller converts it.
                Return CStrFromObj(GetSettingValue("OtherUsersInCaseInterval"))
            End Get
        End Property

        ''' <summary>
        ''' The mode is a String, not checked here against known modes.
        ''' </summary>
        Public ReadOnly Property PSIDocumentMode As String
            Get
                Return CStrFromObj(GetSettingValue("PSIDocumentMode"))
            End Get
        End Property

        ''' <summary>
        ''' This is an Integer with no minimum applied here, so a stored 0 comes back as 0 pages.
        ''' </summary>
        Public ReadOnly Property PagesPerAppealsWordDocument As Integer
            Get
                Return CIntFromObj(GetSettingValue("PagesPerAppealsWordDocument"))
            End Get
        End Property

        ''' <summary>
        ''' The Password settings through PasswordSpecialCharacterRequired are separate lookups. The
        ''' Booleans say which character kinds are required, and the Integers give counts and
        ''' lengths.
        ''' </summary>
        Public ReadOnly Property PasswordDigitRequired As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("PasswordDigitRequired"))
            End Get
        End Property

        ''' <summary>
        ''' This is an Integer count. This class does no comparison against earlier passwords; it
        ''' only returns the number.
        ''' </summary>
        Public ReadOnly Property PasswordDuplicateControlCount As Integer
            Get
                Return CIntFromObj(GetSettingValue("PasswordDuplicateControlCount"))
            End Get
        End Property

        ''' <summary>
        ''' This is an Integer day count, returned with no floor applied.
        ''' </summary>
        Public ReadOnly Property PasswordExpiredDays As Integer
            Get
                Return CIntFromObj(GetSettingValue("PasswordExpiredDays"))
            End Get
        End Property

        Public ReadOnly Property PasswordLetterRequired As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("PasswordLetterRequired"))
            End Get
        End Property

        ''' <summary>
        ''' The maximum and minimum lengths are read separately, and this class does not check that
        ''' the minimum is not above the maximum. A minimum of 12 and a maximum of 8 are both
        ''' returned as stored.
        ''' </summary>
        Public ReadOnly Property PasswordMaximumLength As Integer
            Get
                Return CIntFromObj(GetSettingValue("PasswordMaximumLength"))
            End Get
        End Property

        Public ReadOnly Property PasswordMinimumLength As Integer
            Get
                Return CIntFromObj(GetSettingValue("PasswordMinimumLength"))
            End Get
        End Property

        Public ReadOnly Property PasswordSpecialCharacterRequired As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("PasswordSpecialCharacterRequired"))
            End Get
        End Property

        ''' <summary>
        ''' This is an Integer code returned as is. Unlike NewCaseStyle, it is not cast to an enum.
        ''' </summary>
        Public ReadOnly Property PaymentMethod As Integer
            Get
                Return CIntFromObj(GetSettingValue("PaymentMethod"))
            End Get
        End Property

        Public ReadOnly Property PaymentPlanCaseSearchDefaultParty As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("PaymentPlanCaseSearchDefaultParty"))
            End Get
        End Property

        ''' <summary>
        ''' This is a Decimal with no scaling, so a stored 5 is returned as 5, not 0.05.
        ''' </summary>
        Public ReadOnly Property PaymentPlanInterestRate As Decimal
            Get
                Return CDecFromObj(GetSettingValue("PaymentPlanInterestRate"))
            End Get
        End Property

        ''' <summary>
        ''' The modifier is kept as text. It is not applied to any date in this class.
        ''' </summary>
        Public ReadOnly Property PaymentPlanStartDateModifier As String
            Get
                Return CStrFromObj(GetSettingValue("PaymentPlanStartDateModifier"))
            End Get
        End Property

        ''' <summary>
        ''' The default months is an Integer and PaymentPlan_DefaultPaymentAmount is a Decimal. The
        ''' two are read separately, and no amount is derived from the months here.
        ''' </summary>
        Public ReadOnly Property PaymentPlan_DefaultMonths As Integer
            Get
                Return CIntFromObj(GetSettingValue("PaymentPlan_DefaultMonths"))
            End Get
        End Property

        ''' <summary>
        ''' This is a Decimal, so cents such as 25.50 can be returned. It is not checked against
        ''' PaymentPlan_DefaultMonths.
        ''' </summary>
        Public ReadOnly Property PaymentPlan_DefaultPaymentAmount As Decimal
            Get
                Return CDecFromObj(GetSettingValue("PaymentPlan_DefaultPaymentAmount"))
            End Get
        End Property

        ''' <summary>
        ''' The tab text is returned as stored, with no fallback text supplied here.
        ''' </summary>
        Public ReadOnly Property PetitionTabText As String
            Get
                Return CStrFromObj(GetSettingValue("PetitionTabText"))
            End Get
        End Property

        ''' <summary>
        ''' This is a flag only. Reading it does not touch any case number or UCN.
        ''' </summary>
        Public ReadOnly Property PreserveUCNOnCaseNumberEdit As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("PreserveUCNOnCaseNumberEdit"))
            End Get
        End Property

        Public ReadOnly Property PrintBondPostReceipt As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("PrintBondPostReceipt"))
            End Get
        End Property

        Public ReadOnly Property PromptCloseCaseOnTransfer As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("PromptCloseCaseOnTransfer"))
            End Get
        End Property

        Public ReadOnly Property PromptComplianceExtensionDate As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("PromptComplianceExtensionDate"))
            End Get
        End Property

        Public ReadOnly Property PromptForDeactivateOnSecondAttorney As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("PromptForDeactivateOnSecondAttorney"))
            End Get
        End Property

        ''' <summary>
        ''' This is a single Boolean. It does not carry the expected page count itself, only whether
        ''' to ask for it.
        ''' </summary>
        Public ReadOnly Property PromptForExpectedPageCountOnManualRefNumber As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("PromptForExpectedPageCountOnManualRefNumber"))
            End Get
        End Property

        Public ReadOnly Property PromptForReceiptOnPendingTrans As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("PromptForReceiptOnPendingTrans"))
            End Get
        End Property

        Public ReadOnly Property PromptForScanPagesDockets As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("PromptForScanPagesDockets"))
            End Get
        End Property

        Public ReadOnly Property PullLawFirmFromForeclosureAttorney As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("PullLawFirmFromForeclosureAttorney"))
            End Get
        End Property

        ''' <summary>
        ''' By its name this is a single court type code, while CourtTypeCodesToExcludeBookingEvents
        ''' is read the same way. Both come back as raw strings.
        ''' </summary>
        Public ReadOnly Property RejectedBookingCourtTypeCode As String
            Get
                Return CStrFromObj(GetSettingValue("RejectedBookingCourtTypeCode"))
            End Get
        End Property

        ''' <summary>
        ''' RequireOverride and the three RequireOverrideFor settings are separate keys. In this
        ''' class the general flag does not imply any of the specific ones.
        ''' </summary>
        Public ReadOnly Property RequireOverride As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("RequireOverride"))
            End Get
        End Property

        Public ReadOnly Property RequireOverrideForModifyCheck As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("RequireOverrideForModifyCheck"))
            End Get
        End Property

        Public ReadOnly Property RequireOverrideForModifyTransaction As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("RequireOverrideForModifyTransaction"))
            End Get
        End Property

        Public ReadOnly Property RequireOverrideForOBTSNumber As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("RequireOverrideForOBTSNumber"))
            End Get
        End Property

        Public ReadOnly Property RequireSpecialEventCourtRoom As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("RequireSpecialEventCourtRoom"))
            End Get
        End Property

        Public ReadOnly Property RequireTimeInPartyDispositionClaimDate As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("RequireTimeInPartyDispositionClaimDate"))
            End Get
        End Property

        ''' <summary>
        ''' This is a Boolean. No image conversion is performed when it is read.
        ''' </summary>
        Public ReadOnly Property RetainReceivedImageFormat As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("RetainReceivedImageFormat"))
            End Get
        End Property

        ''' <summary>
        ''' The charge and party reopen flags are separate lookups, so either can be on alone.
        ''' </summary>
        Public ReadOnly Property SelectChargesOnCaseReopen As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("SelectChargesOnCaseReopen"))
            End Get
        End Property

        Public ReadOnly Property SelectPartiesOnCaseReopen As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("SelectPartiesOnCaseReopen"))
            End Get
        End Property

        ''' <summary>
        ''' The D6 in the key literal is spelled exactly as in the property name. The flag sends
        ''' nothing by itself.
        ''' </summary>
        Public ReadOnly Property SendD6Clearance As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("SendD6Clearance"))
            End Get
        End Property

        Public ReadOnly Property SetRedactStatusOnManualRedaction As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("SetRedactStatusOnManualRedaction"))
            End Get
        End Property

        ''' <summary>
        ''' The Show flags from here to ShowSendToOnCaseDockets are independent Boolean lookups,
        ''' except ShowEarliestOrLatestCaseReopen, which is a String.
        ''' </summary>
        Public ReadOnly Property ShowAdmittedInCaseEvidence As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("ShowAdmittedInCaseEvidence"))
            End Get
        End Property

        Public ReadOnly Property ShowAllParentProbationCaseCompliances As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("ShowAllParentProbationCaseCompliances"))
            End Get
        End Property

        Public ReadOnly Property ShowBatchScanningExtraDocketCodeColumn As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("ShowBatchScanningExtraDocketCodeColumn"))
            End Get
        End Property

        Public ReadOnly Property ShowChargeDescriptionInNewCase As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("ShowChargeDescriptionInNewCase"))
            End Get
        End Property

        Public ReadOnly Property ShowCreatedInCaseDockets As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("ShowCreatedInCaseDockets"))
            End Get
        End Property

        ''' <summary>
        ''' This is a String rather than a flag, so the earliest-or-latest choice is made by
        ''' comparing text in callers. A value that is neither choice is returned unchanged.
        ''' </summary>
        Public ReadOnly Property ShowEarliestOrLatestCaseReopen As String
            Get
                Return CStrFromObj(GetSettingValue("ShowEarliestOrLatestCaseReopen"))
            End Get
        End Property

        Public ReadOnly Property ShowGeneralNotes As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("ShowGeneralNotes"))
            End Get
        End Property

        Public ReadOnly Property ShowOnlyOfficersForSelectedAgency As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("ShowOnlyOfficersForSelectedAgency"))
            End Get
        End Property

        Public ReadOnly Property ShowPartyInmateID As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("ShowPartyInmateID"))
            End Get
        End Property

        Public ReadOnly Property ShowRelatedCasesForBonds As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("ShowRelatedCasesForBonds"))
            End Get
        End Property

        Public ReadOnly Property ShowSendToOnCaseDockets As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("ShowSendToOnCaseDockets"))
            End Get
        End Property

        ''' <summary>
        ''' The mode is text, not an enum. It is not checked here against known modes.
        ''' </summary>
        Public ReadOnly Property SignaturePadJustifyMode As String
            Get
                Return CStrFromObj(GetSettingValue("SignaturePadJustifyMode"))
            End Get
        End Property

        ''' <summary>
        ''' The address is returned as raw text. There is no format check here, so an invalid
        ''' address only fails where mail is sent.
        ''' </summary>
        Public ReadOnly Property SmtpFromAddress As String
            Get
                Return CStrFromObj(GetSettingValue("SmtpFromAddress"))
            End Get
        End Property

        Public ReadOnly Property SpellCheckingUseDialog As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("SpellCheckingUseDialog"))
            End Get
        End Property

        ''' <summary>
        ''' This is an Integer ID that is not resolved to a party here. A stored 0 comes back as 0.
        ''' </summary>
        Public ReadOnly Property StampCertificationPartyID As Integer
            Get
                Return CIntFromObj(GetSettingValue("StampCertificationPartyID"))
            End Get
        End Property

        Public ReadOnly Property StampWordDocuments As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("StampWordDocuments"))
            End Get
        End Property

        ''' <summary>
        ''' This flag and OCRDocumentsSavedAsPdfA are separate keys. Setting one does not change the
        ''' other.
        ''' </summary>
        Public ReadOnly Property StoreDocumentsAsPdfA As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("StoreDocumentsAsPdfA"))
            End Get
        End Property

        ''' <summary>
        ''' This is a flag only. Reading it moves no images between the database and any other
        ''' store.
        ''' </summary>
        Public ReadOnly Property StoreImagesInDB As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("StoreImagesInDB"))
            End Get
        End Property

        Public ReadOnly Property SwitchMarriageApplicantSections As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("SwitchMarriageApplicantSections"))
            End Get
        End Property

        Public ReadOnly Property UpdateDocketDateForFinalizedDocs As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("UpdateDocketDateForFinalizedDocs"))
            End Get
        End Property

        Public ReadOnly Property UpdateOtherCasePartyAddresses As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("UpdateOtherCasePartyAddresses"))
            End Get
        End Property

        Public ReadOnly Property UpperCaseMarriageLicenseFields As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("UpperCaseMarriageLicenseFields"))
            End Get
        End Property

        Public ReadOnly Property UseAttorneyCodeInNewCase As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("UseAttorneyCodeInNewCase"))
            End Get
        End Property

        ''' <summary>
        ''' UseBenchmarkEmail and UseOutlookEMail are separate flags, and this class does not stop
        ''' both from being true.
        ''' </summary>
        Public ReadOnly Property UseBenchmarkEmail As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("UseBenchmarkEmail"))
            End Get
        End Property

        Public ReadOnly Property UseDocketTextAsAttachmentName As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("UseDocketTextAsAttachmentName"))
            End Get
        End Property

        Public ReadOnly Property UseOutlookEMail As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("UseOutlookEMail"))
            End Get
        End Property

        Public ReadOnly Property UseParentCaseStyle As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("UseParentCaseStyle"))
            End Get
        End Property

        Public ReadOnly Property UsePaymentPlans As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("UsePaymentPlans"))
            End Get
        End Property

        ''' <summary>
        ''' This is a single Boolean. Whether redacted images exist is not checked when it is read.
        ''' </summary>
        Public ReadOnly Property UseRedactedImages As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("UseRedactedImages"))
            End Get
        End Property

        Public ReadOnly Property VisibleERecord As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("VisibleERecord"))
            End Get
        End Property

        ''' <summary>
        ''' This is the last lookup in the class. Like the others it is re-read through
        ''' GetSettingValue on each access and returned through CBoolFromObj.
        ''' </summary>
        Public ReadOnly Property WarrantManualSaveControl As Boolean
            Get
                Return CBoolFromObj(GetSettingValue("WarrantManualSaveControl"))
            End Get
        End Property

    End Class

End Namespace
