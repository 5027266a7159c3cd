' The court's globals: the database, the lists every screen looks codes up in (loaded once,
' on first use, and cleared by ClearGlobals), the signed-in party, and the cases and parties
' that are open in the program, shared by all screens and counted by reference.
Namespace FENRIZA.Court.Business

    Partial Public Class cGlobal

        ''' <summary>
        ''' Pairs a shared case with the number of screens that hold it. OpenGlobalCase raises
        ''' ReferenceCount, CloseGlobalCase lowers it, and the entry leaves OpenCases when the count
        ''' reaches zero or a close is forced.
        ''' </summary>
        Public Class OpenCaseInfo
            Public Property CaseObject As cCase
            Public Property ReferenceCount As Integer
        End Class

        ''' <summary>
        ''' Raised whenever a case enters or leaves OpenCases. Changes to a reference count alone do
        ''' not raise it, so a listener that shows counts has to reread GetOpenCasesTable at those
        ''' moments.
        ''' </summary>
        Public Event OpenCasesChanged(ByVal sender As Object, ByVal e As EventArgs)
        ''' <summary>
        ''' Raised when OpenGlobalParty adds a party or CloseGlobalParty actually removes one.
        ''' Reopening a party that is already open, or closing one that is not, raises nothing.
        ''' </summary>
        Public Event OpenPartiesChanged(ByVal sender As Object, ByVal e As EventArgs)

        Private ReadOnly _DataLayer As CourtDataLayer
        ''' <summary>
        ''' Cache of the loaded lists, keyed by the collection's own type. Lists filled by
        ''' GetGlobalCollection, Settings and UserPreferences all live here, so one ClearGlobals
        ''' call empties them alike.
        ''' </summary>
        Private ReadOnly _Lists As New Dictionary(Of Type, IPTGBaseClassCollection)
        ''' <summary>
        ''' Open cases keyed by case ID. Each value is an OpenCaseInfo holding the shared object and
        ''' its reference count.
        ''' </summary>
        Private ReadOnly _OpenCases As New OpenCaseDictionary
        ''' <summary>
        ''' Open parties keyed by party ID. Unlike the cases, they carry no count: one
        ''' CloseGlobalParty removes a party no matter how many screens opened it.
        ''' </summary>
        Private ReadOnly _OpenParties As New Dictionary(Of Integer, cParty)
        ''' <summary>
        ''' Filled lazily by LoggedInParty. It is reset by RefreshLoggedInParty, and by ClearGlobals
        ''' for "" or "tblParty", so the next read loads it again.
        ''' </summary>
        Private _LoggedInParty As cParty

        ''' <summary>Keeps entered values in the new-case and search screens between uses.</summary>
        Public Property PreserveUserEnteredValues As Boolean

        Public Sub New(ByVal pDataLayer As CourtDataLayer)
            _DataLayer = pDataLayer
            ' Registers this instance in a shared field that the item classes read. When more than
            ' one cGlobal is constructed, the most recent one is what they see.
            FENRIZABaseClassItem.GlobalClass = Me
        End Sub

        Public ReadOnly Property DataLayer As CourtDataLayer
            Get
                Return _DataLayer
            End Get
        End Property

        Public ReadOnly Property Database As FENRIZADataBase
            Get
                Return _DataLayer.DataBase
            End Get
        End Property

        Public ReadOnly Property CurrentUser As FENRIZALib.FENRIZAUser
            Get
                Return _DataLayer.CurrentUser
            End Get
        End Property

        Public Function GetCurrentDateTime() As Date
            ' Asks the database for its clock instead of using the workstation's, so every screen
            ' stamps times from one source.
            Return Database.GetCurrentDateTime
        End Function

#Region "Lists"
        ''' <summary>The global list of that collection class, loaded with all rows of its table on first use.</summary>
        Public Function GetGlobalCollection(Of T As {IPTGBaseClassCollection, New})() As T
            ' Holds whatever TryGetValue finds. It stays Nothing until the list is either found or
            ' built.
            Dim lList As IPTGBaseClassCollection = Nothing
            ' The in-court window's screens load in the background too: one list is loaded at a time.
            SyncLock _Lists
                ' A miss builds the list inside the lock. Two threads asking for the same type at
                ' once therefore load it once, and the second thread gets the first thread's
                ' instance.
                If Not _Lists.TryGetValue(GetType(T), lList) Then
                    ' Typed as Object so the next two calls are late-bound. T must expose a
                    ' settable _DB and a LoadAll at run time; a type without them fails when the
                    ' call runs, not when the code compiles.
                    Dim lNew As Object = New T
                    lNew._DB = Database
                    ' Reads every row of the collection's table before the list is cached. A
                    ' failure here leaves nothing in _Lists, so the next call tries again.
                    lNew.LoadAll()
                    lList = CType(lNew, IPTGBaseClassCollection)
                    _Lists(GetType(T)) = lList
                End If
            End SyncLock
            Return CType(lList, T)
        End Function

        ''' <summary>The global list whose items are stored in the table, loaded by its property here when it isn't yet; Nothing if there is none.</summary>
        Public Function GetGlobalFromTableName(ByVal pTableName As String) As IPTGBaseClassCollection
            ' Checks the lists already loaded first. The table names are compared ignoring case,
            ' so "TBLLOOKUP" finds the list of tblLookup.
            Dim lList As IPTGBaseClassCollection = _Lists.Values.FirstOrDefault(Function(l) String.Equals(l.GetTableName, pTableName, StringComparison.OrdinalIgnoreCase))
            If lList IsNot Nothing Then Return lList
            ' Otherwise scans cGlobal's parameterless properties whose type is a collection with a
            ' parameterless constructor. A throwaway instance of each type reports its table name.
            ' Reading the matching property loads the list through its getter, which for most
            ' lists caches it.
            For Each lProperty As Reflection.PropertyInfo In GetType(cGlobal).GetProperties().Where(Function(p) p.GetIndexParameters.Length = 0 AndAlso GetType(IPTGBaseClassCollection).IsAssignableFrom(p.PropertyType) AndAlso p.PropertyType.GetConstructor(Type.EmptyTypes) IsNot Nothing)
                ' When several properties share a table, as the party lists do with tblParty, the
                ' first match wins. Which one that is depends on the order in which reflection
                ' reports the properties.
                If String.Equals(CType(Activator.CreateInstance(lProperty.PropertyType), IPTGBaseClassCollection).GetTableName, pTableName, StringComparison.OrdinalIgnoreCase) Then Return CType(lProperty.GetValue(Me), IPTGBaseClassCollection)
            Next
            Return Nothing
        End Function

        ''' <summary>Forgets the loaded lists, all of them or those of one table, so they load anew.</summary>
        Public Sub ClearGlobals(ByVal pTableName As String)
            SyncLock _Lists
                ' Iterates over a copy of the keys, because removing entries while enumerating the
                ' live Keys collection would throw.
                For Each lType As Type In _Lists.Keys.ToList
                    ' An empty table name removes every cached list, Settings and UserPreferences
                    ' included. Otherwise it removes each list whose table matches, ignoring case,
                    ' so every party list built on tblParty goes together.
                    If pTableName = "" OrElse String.Equals(_Lists(lType).GetTableName, pTableName, StringComparison.OrdinalIgnoreCase) Then _Lists.Remove(lType)
                Next
            End SyncLock
            ' Party data may have changed, so the signed-in party is dropped as well.
            ' LoggedInParty reloads it on its next read.
            If pTableName = "" OrElse String.Equals(pTableName, "tblParty", StringComparison.OrdinalIgnoreCase) Then _LoggedInParty = Nothing
        End Sub

        Public Sub ReloadGlobals(Optional ByVal pTableName As String = "")
            ' Reloading is lazy: this only clears the lists, and each one loads again when a
            ' property next asks for it.
            ClearGlobals(pTableName)
        End Sub

        ''' <summary>The settings of the data layer's settings group.</summary>
        Public Property Settings As cSettings
            Get
                Dim lList As IPTGBaseClassCollection = Nothing
                ' Built here, not through GetGlobalCollection, because cSettings is constructed
                ' with the database and this instance instead of a parameterless New. This path
                ' takes no lock on _Lists.
                If Not _Lists.TryGetValue(GetType(cSettings), lList) Then
                    Dim lSettings As New cSettings(Database, Me)
                    lSettings.LoadAll()
                    lList = lSettings
                    _Lists(GetType(cSettings)) = lList
                End If
                Return CType(lList, cSettings)
            End Get
            Set(ByVal value As cSettings)
                ' Replaces the cached settings outright. Later reads of Settings return this
                ' object until ClearGlobals removes it.
                _Lists(GetType(cSettings)) = value
            End Set
        End Property

        Public ReadOnly Property Lookups As cLookups
            Get
                ' Like the list properties around it, this just names the collection type.
                ' GetGlobalCollection does the loading and caching.
                Return GetGlobalCollection(Of cLookups)()
            End Get
        End Property

        Public ReadOnly Property Queries As cQueries
            Get
                Return GetGlobalCollection(Of cQueries)()
            End Get
        End Property

        Public ReadOnly Property SequenceNumbers As cSequenceNumbers
            Get
                Return GetGlobalCollection(Of cSequenceNumbers)()
            End Get
        End Property

        Public ReadOnly Property CourtTypes As cCourtTypes
            Get
                Return GetGlobalCollection(Of cCourtTypes)()
            End Get
        End Property

        Public ReadOnly Property DocketCodes As cDocketCodes
            Get
                Return GetGlobalCollection(Of cDocketCodes)()
            End Get
        End Property

        Public ReadOnly Property Templates As cTemplates
            Get
                Return GetGlobalCollection(Of cTemplates)()
            End Get
        End Property

        Public ReadOnly Property ScanBatchTypes As cScanBatchTypes
            Get
                Return GetGlobalCollection(Of cScanBatchTypes)()
            End Get
        End Property

        Public ReadOnly Property Fees As cFees
            Get
                Return GetGlobalCollection(Of cFees)()
            End Get
        End Property

        Public ReadOnly Property FeeGroups As cFeeGroups
            Get
                Return GetGlobalCollection(Of cFeeGroups)()
            End Get
        End Property

        Public ReadOnly Property Statutes As cStatutes
            Get
                Return GetGlobalCollection(Of cStatutes)()
            End Get
        End Property

        Public ReadOnly Property PartyUsers As cPartyUsers
            Get
                Return GetGlobalCollection(Of cPartyUsers)()
            End Get
        End Property

        Public ReadOnly Property PartyJudges As cPartyJudges
            Get
                Return GetGlobalCollection(Of cPartyJudges)()
            End Get
        End Property

        Public ReadOnly Property PartyAgencies As cPartyAgencies
            Get
                Return GetGlobalCollection(Of cPartyAgencies)()
            End Get
        End Property

        Public ReadOnly Property PartyOfficers As cPartyOfficers
            Get
                Return GetGlobalCollection(Of cPartyOfficers)()
            End Get
        End Property

        Public ReadOnly Property PartyAttorneys As cPartyAttorneys
            Get
                Return GetGlobalCollection(Of cPartyAttorneys)()
            End Get
        End Property

        Public ReadOnly Property PartyJudges_Active As cPartyJudges
            Get
                ' A fresh subset of the cached judges on every read, filtered by the list's
                ' ActiveParties. The full judge list itself is loaded once.
                Return PartyJudges.Subset(Of cPartyJudges)(PartyJudges.ActiveParties)
            End Get
        End Property

        ''' <summary>The active officers, as a list that the citation entry's officer boxes translate through.</summary>
        Public ReadOnly Property PartyOfficers_Active As cPartyOfficers
            Get
                ' Not cached: each read runs the query below and returns a new list. It therefore
                ' sees officers activated since the last read, but costs a round trip every time.
                Dim lActive As New cPartyOfficers With {._DB = DataLayer.DataBase}
                ' Selects party rows of primary type OFF that are flagged active, sorted by
                ' PartyCode so the officer boxes list them in code order.
                lActive.LoadBySQL("SELECT * FROM tblParty WHERE PrimaryPartyType = 'OFF' AND Active = 1 ORDER BY PartyCode")
                Return lActive
            End Get
        End Property

        Public ReadOnly Property Roles As cRoles
            Get
                Return GetGlobalCollection(Of cRoles)()
            End Get
        End Property

        Public ReadOnly Property Rights As cRights
            Get
                Return GetGlobalCollection(Of cRights)()
            End Get
        End Property

        Public ReadOnly Property CaseTypes As cCaseTypes
            Get
                Return GetGlobalCollection(Of cCaseTypes)()
            End Get
        End Property

        Public ReadOnly Property CasePartyTypes As cCasePartyTypes
            Get
                Return GetGlobalCollection(Of cCasePartyTypes)()
            End Get
        End Property

        Public ReadOnly Property EventTypes As cEventTypes
            Get
                Return GetGlobalCollection(Of cEventTypes)()
            End Get
        End Property

        Public ReadOnly Property ProcessActionTypes As cProcessActionTypes
            Get
                Return GetGlobalCollection(Of cProcessActionTypes)()
            End Get
        End Property

        Public ReadOnly Property CourtTypeProcessActionTypes As cCourtTypeProcessActionTypes
            Get
                Return GetGlobalCollection(Of cCourtTypeProcessActionTypes)()
            End Get
        End Property

        Public ReadOnly Property CourtTypeFees As cCourtTypeFees
            Get
                Return GetGlobalCollection(Of cCourtTypeFees)()
            End Get
        End Property

        Public ReadOnly Property CourtTypePresentations As cCourtTypePresentations
            Get
                Return GetGlobalCollection(Of cCourtTypePresentations)()
            End Get
        End Property

        Public ReadOnly Property BondActions As cBondActions
            Get
                Return GetGlobalCollection(Of cBondActions)()
            End Get
        End Property

        Public ReadOnly Property BondTypes As cBondTypes
            Get
                Return GetGlobalCollection(Of cBondTypes)()
            End Get
        End Property

        Public ReadOnly Property BondStatuses As cBondStatuses
            Get
                Return GetGlobalCollection(Of cBondStatuses)()
            End Get
        End Property

        Public ReadOnly Property PaymentTypes As cPaymentTypes
            Get
                Return GetGlobalCollection(Of cPaymentTypes)()
            End Get
        End Property

        Public ReadOnly Property PaymentPlanTypes As cPaymentPlanTypes
            Get
                Return GetGlobalCollection(Of cPaymentPlanTypes)()
            End Get
        End Property

        Public ReadOnly Property PaymentPlanActions As cPaymentPlanActions
            Get
                Return GetGlobalCollection(Of cPaymentPlanActions)()
            End Get
        End Property

        Public ReadOnly Property WaiveReasons As cWaiveReasons
            Get
                Return GetGlobalCollection(Of cWaiveReasons)()
            End Get
        End Property

        Public ReadOnly Property InterestTypes As cInterestTypes
            Get
                Return GetGlobalCollection(Of cInterestTypes)()
            End Get
        End Property

        Public ReadOnly Property ComplianceTypes As cComplianceTypes
            Get
                Return GetGlobalCollection(Of cComplianceTypes)()
            End Get
        End Property

        Public ReadOnly Property ProsecutorFinalActions As cProsecutorFinalActions
            Get
                Return GetGlobalCollection(Of cProsecutorFinalActions)()
            End Get
        End Property

        Public ReadOnly Property CountyBranches As cCountyBranches
            Get
                Return GetGlobalCollection(Of cCountyBranches)()
            End Get
        End Property

        Public ReadOnly Property Counties As cCounties
            Get
                Return GetGlobalCollection(Of cCounties)()
            End Get
        End Property

        Public ReadOnly Property Abbreviations As cAbbreviations
            Get
                Return GetGlobalCollection(Of cAbbreviations)()
            End Get
        End Property

        ''' <summary>The county the court is in: the county whose OBTS code or name is the CountyCode setting, else the first.</summary>
        Public ReadOnly Property County As cCounty
            Get
                ' An empty CountyCode makes the condition below false for every county, which
                ' falls through to the first county. With no counties at all, the result is
                ' Nothing.
                Dim lCode As String = Settings.CountyCode
                ' A county matches when either its OBTS code or its name equals the setting,
                ' ignoring case. So a setting holding a name works as well as one holding a code.
                Return If(Counties.FirstOrDefault(Function(c) lCode <> "" AndAlso (String.Equals(c.OBTSCode, lCode, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(c.CountyName, lCode, StringComparison.OrdinalIgnoreCase))), Counties.FirstOrDefault)
            End Get
        End Property

        Public ReadOnly Property CheckAccounts As cCheckAccounts
            Get
                Return GetGlobalCollection(Of cCheckAccounts)()
            End Get
        End Property

        Public ReadOnly Property EscrowAccounts As cEscrowAccounts
            Get
                Return GetGlobalCollection(Of cEscrowAccounts)()
            End Get
        End Property

        Public ReadOnly Property CommandMaps As cCommandMaps
            Get
                Return GetGlobalCollection(Of cCommandMaps)()
            End Get
        End Property

        Public ReadOnly Property TaskTypes As cTaskTypes
            Get
                Return GetGlobalCollection(Of cTaskTypes)()
            End Get
        End Property

        Public ReadOnly Property StorageLocations As cStorageLocations
            Get
                Return GetGlobalCollection(Of cStorageLocations)()
            End Get
        End Property

        Public ReadOnly Property StorageItemTypes As cStorageItemTypes
            Get
                Return GetGlobalCollection(Of cStorageItemTypes)()
            End Get
        End Property

        Public ReadOnly Property ScanBatchQueueTypes As cScanBatchQueueTypes
            Get
                Return GetGlobalCollection(Of cScanBatchQueueTypes)()
            End Get
        End Property

        Public ReadOnly Property SentenceTemplates As cSentenceTemplates
            Get
                Return GetGlobalCollection(Of cSentenceTemplates)()
            End Get
        End Property

        Public ReadOnly Property FeeStatuteChangeSchedules As cFeeStatuteChangeSchedules
            Get
                Return GetGlobalCollection(Of cFeeStatuteChangeSchedules)()
            End Get
        End Property

        Public ReadOnly Property EvidenceTypes As cEvidenceTypes
            Get
                Return GetGlobalCollection(Of cEvidenceTypes)()
            End Get
        End Property

        Public ReadOnly Property CaseFileLocations As cCaseFileLocations
            Get
                Return GetGlobalCollection(Of cCaseFileLocations)()
            End Get
        End Property

        Public ReadOnly Property MotionResults As cMotionResults
            Get
                Return GetGlobalCollection(Of cMotionResults)()
            End Get
        End Property

        Public ReadOnly Property JudgeDocketHighlights As cJudgeDocketHighlights
            Get
                Return GetGlobalCollection(Of cJudgeDocketHighlights)()
            End Get
        End Property

        Public ReadOnly Property FieldDefaults As cFieldDefaults
            Get
                Return GetGlobalCollection(Of cFieldDefaults)()
            End Get
        End Property

        ''' <summary>The signed-in user's preferences (tblUserPreference rows of that user).</summary>
        Public ReadOnly Property UserPreferences As cUserPreferences
            Get
                Dim lList As IPTGBaseClassCollection = Nothing
                ' Cached like the other lists. A different user signing in keeps the earlier
                ' user's preferences until ClearGlobals removes this entry.
                If Not _Lists.TryGetValue(GetType(cUserPreferences), lList) Then
                    Dim lPrefs As New cUserPreferences(Database, Me)
                    ' Filters on UserID equal to the current user's PartyID. Without a current
                    ' user it loads the rows stored under 0.
                    lPrefs.LoadByFieldValue("UserID", If(CurrentUser Is Nothing, 0, CurrentUser.PartyID))
                    lList = lPrefs
                    _Lists(GetType(cUserPreferences)) = lList
                End If
                Return CType(lList, cUserPreferences)
            End Get
        End Property

        Public Function FieldDefaults_GetByFieldNameFieldTableName(ByVal pFieldName As String, ByVal pFieldTableName As String) As cFieldDefault
            ' Both names are compared ignoring case. The result is the first match, or Nothing
            ' when the table has no default for that field.
            Return FieldDefaults.FirstOrDefault(Function(f) String.Equals(f.FieldName, pFieldName, StringComparison.OrdinalIgnoreCase) AndAlso String.Equals(f.FieldTableName, pFieldTableName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Function FieldDefaults_GetByTableNameFieldName(ByVal pFieldTableName As String, ByVal pFieldName As String) As cFieldDefault
            ' Same lookup with the arguments in table-then-field order. Both overloads give
            ' identical results.
            Return FieldDefaults_GetByFieldNameFieldTableName(pFieldName, pFieldTableName)
        End Function

        Public Function FieldDefaults_GetByTablename(ByVal pFieldTableName As String) As cFieldDefaults
            ' The table's defaults as a new subset, sorted by DisplayOrder, so callers can lay
            ' fields out in that order.
            Return FieldDefaults.Subset(Of cFieldDefaults)(FieldDefaults.Where(Function(f) String.Equals(f.FieldTableName, pFieldTableName, StringComparison.OrdinalIgnoreCase)).OrderBy(Function(f) f.DisplayOrder))
        End Function
#End Region

#Region "Delegates the program sets"
        ''' <summary>
        ''' Signature the program's logger must match. pShownToUser says whether the message was
        ''' also displayed, so the log can record that.
        ''' </summary>
        Public Delegate Sub LogMessageDelegate(ByVal psMessage As String, ByVal pEx As Exception, ByVal pErrorType As Diagnostics.TraceEventType, ByVal pShownToUser As Boolean)
        Public Delegate Function SelectTemplateDelegate(ByVal pCourtTypeID As Integer, ByVal pStatuteID As Integer) As cSentenceTemplate
        Public Delegate Function SelectPartyAttorneyHandler() As Integer
        Public Delegate Function OverrideDelegate(ByVal pItem As FENRIZABaseClassItem, ByVal pOverrideType As String, ByVal pRight As String) As Boolean

        ''' <summary>Where the business layer logs (the program's log).</summary>
        Public Shared delegateLogMessage As LogMessageDelegate
        ''' <summary>Lets the user choose a sentence template of a court type and statute.</summary>
        Public delSelectTemplate As SelectTemplateDelegate
        ''' <summary>Lets the user choose an attorney; 0 when none is chosen.</summary>
        Public delSelectPartyAttorney As SelectPartyAttorneyHandler

        ''' <summary>The attorney the user chooses through the program's dialog; 0 when none.</summary>
        Public Function SelectPartyAttorneyDelegate() As Integer
            ' Returns 0 without calling anything when the program has set no dialog, the same
            ' value as a dialog closed without a choice.
            Return If(delSelectPartyAttorney Is Nothing, 0, delSelectPartyAttorney())
        End Function
        ''' <summary>
        ''' Set through SetOverrideDelegate. While it is Nothing, CheckOverride grants every
        ''' override.
        ''' </summary>
        Private _OverrideDelegate As OverrideDelegate

        Public Sub SetOverrideDelegate(ByVal pDelegate As OverrideDelegate)
            _OverrideDelegate = pDelegate
        End Sub

        ''' <summary>Whether the user may (or a supervisor allows him to) make the change that needs the right; True when no check is set.</summary>
        Public Function CheckOverride(ByVal pItem As FENRIZABaseClassItem, ByVal pOverrideType As String, ByVal pRight As String) As Boolean
            ' OrElse short-circuits, so the delegate is never invoked when it is unset. Otherwise
            ' its answer is returned as is.
            Return _OverrideDelegate Is Nothing OrElse _OverrideDelegate(pItem, pOverrideType, pRight)
        End Function

        ''' <summary>Asks for the override (a supervisor's login) that a change needing the right requires; True when granted or no check is set.</summary>
        Public Function ShowOverrideForm(ByVal pItem As FENRIZABaseClassItem, ByVal pOverrideType As String, ByVal pRight As String) As Boolean
            ' Both names lead to the same check. Any dialog comes from the delegate the program
            ' set, not from this class.
            Return CheckOverride(pItem, pOverrideType, pRight)
        End Function

        ''' <summary>Set while the in-court screens print, so that printing is not started twice.</summary>
        Public Property InCourtPrinting As Boolean

        Public Shared Sub LogMessage(ByVal pMessage As String, ByVal pEx As Exception, ByVal pErrorType As Diagnostics.TraceEventType, Optional ByVal pShownToUser As Boolean = False)
            ' Messages are silently dropped until the program sets delegateLogMessage.
            If delegateLogMessage IsNot Nothing Then delegateLogMessage(pMessage, pEx, pErrorType, pShownToUser)
        End Sub

        ''' <summary>
        ''' Whether a lookup group has court-type variants (the group's name followed by a court
        ''' type's code, e.g. CourtFinalPleaTR).
        ''' </summary>
        Public Shared Function IsCourtTypeLookupGroup(ByVal pLookupGroup As String) As Boolean
            ' Reads the shared instance because this function is Shared. It returns False while
            ' none is set, and for an empty group name.
            Dim lGlobals As cGlobal = CourtDataLayer.GlobalsShared
            If lGlobals Is Nothing OrElse String.IsNullOrEmpty(pLookupGroup) Then Return False
            ' Court types with an empty code are skipped. Otherwise the group name with nothing
            ' appended would count as its own variant.
            Dim lCodes As List(Of String) = lGlobals.CourtTypes.Select(Function(c) c.CourtTypeCode).Where(Function(c) Not String.IsNullOrEmpty(c)).ToList
            ' For example, with court type codes "AB" and "CD" and group "Plea", the result is
            ' True when lookup group "PleaAB" or "PleaCD" exists.
            Return lCodes.Any(Function(c) lGlobals.Lookups.LookupGroupExists(pLookupGroup & c))
        End Function

        ''' <summary>
        ''' The global list of a table for the lookup screens: a lookup group's lookups (the court
        ''' type's variant of the group when it has one), the parties of a primary party type, else
        ''' the table's global list.
        ''' </summary>
        Public Function GetGlobalFromTableNameForDelegate(ByVal pTableName As String, ByVal pSubType As String, ByVal pLookupGroup As String, ByVal pCourtTypeCode As String) As IPTGBaseClassCollection
            If String.Equals(pTableName, "tblLookup", StringComparison.OrdinalIgnoreCase) AndAlso Not String.IsNullOrEmpty(pLookupGroup) Then
                ' Uses the court type's variant when it exists and falls back to the plain group
                ' otherwise. Group "Plea" with code "AB" reads "PleaAB" if present, else "Plea".
                Dim lGroup As String = If(Not String.IsNullOrEmpty(pCourtTypeCode) AndAlso Lookups.LookupGroupExists(pLookupGroup & pCourtTypeCode), pLookupGroup & pCourtTypeCode, pLookupGroup)
                Return Lookups.GetLookups(lGroup)
            End If
            If String.Equals(pTableName, "tblParty", StringComparison.OrdinalIgnoreCase) Then
                ' A Nothing sub-type becomes "" and, like any unknown code, lands in Case Else,
                ' which returns the user parties. The codes are compared in upper case, so "jdg"
                ' selects the judges.
                Select Case If(pSubType, "").ToUpper
                    Case "JDG" : Return PartyJudges
                    Case "ATT" : Return PartyAttorneys
                    Case "OFF" : Return PartyOfficers
                    Case "AGCY" : Return PartyAgencies
                    Case Else : Return PartyUsers
                End Select
            End If
            ' If neither lookup path applies, it tries the loaded lists and the property scan of
            ' GetGlobalFromTableName, then LoadGlobalOfTable's scan, which matches on the item
            ' type's table info.
            Return If(GetGlobalFromTableName(pTableName), LoadGlobalOfTable(pTableName))
        End Function

        ''' <summary>Loads the global list of the table when cGlobal has one.</summary>
        Private Function LoadGlobalOfTable(ByVal pTableName As String) As IPTGBaseClassCollection
            For Each lProp As Reflection.PropertyInfo In Me.GetType.GetProperties
                ' Skips indexed properties and any property whose type is not a collection.
                If lProp.GetIndexParameters.Length > 0 OrElse Not GetType(IPTGBaseClassCollection).IsAssignableFrom(lProp.PropertyType) Then Continue For
                ' Only collection types that declare some LoadAll method are considered. This
                ' passes over types filled by other means.
                If Not lProp.PropertyType.GetMethods.Any(Function(m) m.Name = "LoadAll") Then Continue For
                ' A throwaway instance names its item type. The table name is then taken from that
                ' item type's table info, not from the collection.
                Dim lItem As Type = CType(Activator.CreateInstance(lProp.PropertyType), IPTGBaseClassCollection).GetSingleItemType
                Dim lInfo = FENRIZABaseClassItem.GetTableInfo(lItem)
                ' Reading the property loads the list through its getter when it is not cached
                ' yet.
                If lInfo IsNot Nothing AndAlso String.Equals(lInfo.TableName, pTableName, StringComparison.OrdinalIgnoreCase) Then Return CType(lProp.GetValue(Me, Nothing), IPTGBaseClassCollection)
            Next
            Return Nothing
        End Function
#End Region

#Region "Helpers"
        ''' <summary>Whether scanning runs through the 32-bit scanning helper (set from the workstation's settings).</summary>
        Public Shared Property Force32BitScanning As Boolean

        ''' <summary>Shows a business-layer exception through CourtException's display, if the program set one.</summary>
        Public Sub ShowCourtException(ByVal pTitle As String, ByVal pMessageType As CourtException.MessageType, ByVal pException As CourtException)
            ' A Nothing exception shows nothing. Otherwise the exception displays itself with the
            ' given title and message type.
            If pException IsNot Nothing Then pException.Display(pTitle, pMessageType)
        End Sub

        ''' <summary>The type of that full name in any loaded assembly; Nothing if there is none.</summary>
        Public Shared Function GetTypeByFullName(ByVal pFullName As String) As Type
            If String.IsNullOrEmpty(pFullName) Then Return Nothing
            ' Searches every assembly loaded in the domain, in the order they are returned. The
            ' name is matched ignoring case, and no exception is thrown when it is absent, so a
            ' missing type simply gives Nothing.
            Return AppDomain.CurrentDomain.GetAssemblies.Select(Function(a) a.GetType(pFullName, False, True)).FirstOrDefault(Function(t) t IsNot Nothing)
        End Function

        ''' <summary>A new object of the type, made with the arguments; Nothing for no type.</summary>
        Public Shared Function CreateInstance(ByVal pType As Type, ByVal pArgs() As Object) As Object
            ' Activator chooses the constructor whose parameters fit pArgs. If none fits, the call
            ' throws.
            Return If(pType Is Nothing, Nothing, Activator.CreateInstance(pType, pArgs))
        End Function

        ''' <summary>Makes the folder and the folders above it when they are missing.</summary>
        Public Shared Sub MakeDirectories(ByVal pPath As String)
            ' Creates the directory part of the path, so a file path makes its folder. For
            ' example, "C:\a\b\f.txt" creates C:\a\b, while "C:\a\b" without a trailing separator
            ' creates only C:\a. Backslashes are turned into the platform's separator first.
            If Not String.IsNullOrEmpty(pPath) Then IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(pPath.Replace("\"c, IO.Path.DirectorySeparatorChar)))
        End Sub

        ''' <summary>"case number - first defendant" of a case; "" for none.</summary>
        Public Shared Function GetCaseString(ByVal pCase As cCase) As String
            If pCase Is Nothing Then Return ""
            Dim lName As String = pCase.FirstDefendantName
            ' Only the case number is trimmed. For example, number "0042 " with defendant "A"
            ' gives "0042 - A", and with no defendant name just "0042".
            Return pCase.CaseNumber.Trim & If(lName = "", "", " - " & lName)
        End Function

        ''' <summary>
        ''' Draws a curly bracket of pHeight downward from pLocation, pWidth wide, its point
        ''' to the right when pPointRight, else to the left.
        ''' </summary>
        Public Shared Sub CurlyBracket(ByVal pGraphics As Drawing.Graphics, ByVal pLocation As Drawing.PointF, ByVal pWidth As Single, ByVal pHeight As Single, ByVal pPointRight As Boolean)
            Dim x0 As Single = pLocation.X, y0 As Single = pLocation.Y
            ' The bracket is drawn as four Bezier curves, each a quarter of the height tall.
            Dim half As Single = pWidth / 2, quarter As Single = pHeight / 4
            ' xOut is the side the arms start from and xTip the side of the point. For example,
            ' location (10,20), width 8 and pPointRight give xOut 10, xMid 14 and xTip 18.
            Dim xOut As Single = If(pPointRight, x0, x0 + pWidth), xMid As Single = x0 + half, xTip As Single = If(pPointRight, x0 + pWidth, x0)
            Using lPen As New Drawing.Pen(Drawing.Color.Black)
                ' Upper arm: from (xOut,y0) curving into the middle line one quarter down. With
                ' the sample numbers, from (10,20) to (14,30).
                pGraphics.DrawBezier(lPen, xOut, y0, xMid, y0, xMid, y0 + quarter, xMid, y0 + quarter)
                ' Into the point at half height: (14,30) to (18,40) in the sample.
                pGraphics.DrawBezier(lPen, xMid, y0 + quarter, xMid, y0 + 2 * quarter, xTip, y0 + 2 * quarter, xTip, y0 + 2 * quarter)
                ' Back from the point to the middle line at three quarters: (18,40) to (14,50).
                pGraphics.DrawBezier(lPen, xTip, y0 + 2 * quarter, xMid, y0 + 2 * quarter, xMid, y0 + 3 * quarter, xMid, y0 + 3 * quarter)
                ' Lower arm out to (xOut, y0+pHeight): (14,50) to (10,60). The bracket then spans
                ' the full height of 40.
                pGraphics.DrawBezier(lPen, xMid, y0 + 3 * quarter, xMid, y0 + pHeight, xOut, y0 + pHeight, xOut, y0 + pHeight)
            End Using
        End Sub
#End Region

#Region "Signed-in party"
        ''' <summary>The party of the signed-in user; Nothing before a login.</summary>
        Public ReadOnly Property LoggedInParty As cParty
            Get
                ' Loads lazily, and only for a user with a positive PartyID. Without such a user
                ' it stays Nothing and every read tries again.
                If _LoggedInParty Is Nothing AndAlso CurrentUser IsNot Nothing AndAlso CurrentUser.PartyID > 0 Then RefreshLoggedInParty()
                Return _LoggedInParty
            End Get
        End Property

        Public Sub RefreshLoggedInParty()
            ' No user, or no party linked to the user, clears the cached party instead of loading
            ' one.
            If CurrentUser Is Nothing OrElse CurrentUser.PartyID <= 0 Then
                _LoggedInParty = Nothing
                Exit Sub
            End If
            Dim lParty As New cPartyUser(Database, Me)
            ' A nonzero Load result counts as success and keeps the party. A zero result leaves
            ' Nothing, so a user whose party row is missing has no logged-in party.
            _LoggedInParty = If(lParty.Load(CurrentUser.PartyID), lParty, Nothing)
        End Sub
#End Region

#Region "Open cases and parties"
        Public ReadOnly Property OpenCases As OpenCaseDictionary
            Get
                Return _OpenCases
            End Get
        End Property

        ''' <summary>
        ''' The case as all screens share it: loaded on the first open, counted on each further
        ''' one. Nothing when there is no such case.
        ''' </summary>
        Public Function OpenGlobalCase(ByVal pCaseID As Integer) As cCase
            Dim lInfo As OpenCaseInfo = Nothing
            ' A case that is already open is handed out as the same object, so edits in one screen
            ' are visible in every other.
            If _OpenCases.TryGetValue(pCaseID, lInfo) Then
                lInfo.ReferenceCount += 1
                Return lInfo.CaseObject
            End If
            Dim lCase As New cCase(Database, Me)
            ' A zero load result means no such case. Nothing is then added to OpenCases and no
            ' event is raised.
            If lCase.Load(pCaseID) = 0 Then Return Nothing
            ' The first opener holds the first reference. For example, three opens of case 7 give
            ' ReferenceCount 3 and one shared object.
            _OpenCases(pCaseID) = New OpenCaseInfo With {.CaseObject = lCase, .ReferenceCount = 1}
            RaiseEvent OpenCasesChanged(Me, EventArgs.Empty)
            Return lCase
        End Function

        ''' <summary>The shared case if it is open; Nothing otherwise.</summary>
        Public Function GetGlobalCase(ByVal pCaseID As Integer) As cCase
            Dim lInfo As OpenCaseInfo = Nothing
            ' Reads without touching the count, so callers of this function must not close the
            ' case for it.
            Return If(_OpenCases.TryGetValue(pCaseID, lInfo), lInfo.CaseObject, Nothing)
        End Function

        Public Function GlobalCaseRefenceCount(ByVal pCaseID As Integer) As Integer
            Dim lInfo As OpenCaseInfo = Nothing
            ' Gives 0 for a case that is not open, the same as a case whose count has been set to
            ' 0.
            Return If(_OpenCases.TryGetValue(pCaseID, lInfo), lInfo.ReferenceCount, 0)
        End Function

        Public Sub SetGlobalCaseRefernceCount(ByVal pCaseID As Integer, ByVal pCount As Integer)
            Dim lInfo As OpenCaseInfo = Nothing
            ' Ignored for cases that are not open. A count set to 0 or below makes the next
            ' CloseGlobalCase remove the case, since the count will then not be above 0.
            If _OpenCases.TryGetValue(pCaseID, lInfo) Then lInfo.ReferenceCount = pCount
        End Sub

        ''' <summary>Releases one use of the case; the last release (or pForce) drops it from the open cases.</summary>
        Public Sub CloseGlobalCase(ByVal pCase As cCase, Optional ByVal pForce As Boolean = False)
            ' A Nothing case is ignored. Otherwise the case is closed by its ID.
            If pCase IsNot Nothing Then CloseGlobalCase(pCase.CaseID, pForce)
        End Sub

        Public Sub CloseGlobalCase(ByVal pCaseID As Integer, Optional ByVal pForce As Boolean = False)
            Dim lInfo As OpenCaseInfo = Nothing
            If Not _OpenCases.TryGetValue(pCaseID, lInfo) Then Exit Sub
            ' For example, case 7 opened three times needs three closes. After the first two, the
            ' count is 1 and the case stays open.
            lInfo.ReferenceCount -= 1
            ' pForce removes the case whatever the count, so every screen still holding it keeps
            ' an object no longer in OpenCases.
            If lInfo.ReferenceCount > 0 AndAlso Not pForce Then Exit Sub
            _OpenCases.Remove(pCaseID)
            RaiseEvent OpenCasesChanged(Me, EventArgs.Empty)
        End Sub

        Public Sub CloseAllOpenCases()
            ' Drops every case whatever its count. Later CloseGlobalCase calls for those cases
            ' then find nothing and return.
            _OpenCases.Clear()
            RaiseEvent OpenCasesChanged(Me, EventArgs.Empty)
        End Sub

        Public Function CaseIsReferenced(ByVal pCaseID As Integer) As Boolean
            ' True for any open case, whatever its count. It does not check that the count is
            ' above zero.
            Return _OpenCases.ContainsKey(pCaseID)
        End Function

        Public Function GetOpenCasesTable() As DataTable
            ' A snapshot for display. Rows added or edited here do not change OpenCases, and later
            ' opens or closes do not change the table.
            Dim lTable As New DataTable("OpenCases")
            lTable.Columns.Add("CaseID", GetType(Integer))
            lTable.Columns.Add("CaseNumber", GetType(String))
            lTable.Columns.Add("ReferenceCount", GetType(Integer))
            For Each lInfo As OpenCaseInfo In _OpenCases.Values
                ' One row per open case, in the dictionary's enumeration order.
                lTable.Rows.Add(lInfo.CaseObject.CaseID, lInfo.CaseObject.CaseNumber, lInfo.ReferenceCount)
            Next
            Return lTable
        End Function

        Public Function OpenGlobalParty(ByVal pPartyID As Integer) As cParty
            Dim lParty As cParty = Nothing
            If Not _OpenParties.TryGetValue(pPartyID, lParty) Then
                lParty = New cParty(Database, Me)
                ' A zero load result means no such party. It returns Nothing and caches nothing.
                If lParty.Load(pPartyID) = 0 Then Return Nothing
                _OpenParties(pPartyID) = lParty
                RaiseEvent OpenPartiesChanged(Me, EventArgs.Empty)
            End If
            Return lParty
        End Function

        Public Sub CloseGlobalParty(ByVal pParty As cParty)
            ' Dictionary.Remove returns False for a party that is not open, so the event fires
            ' only when one was actually removed.
            If pParty IsNot Nothing AndAlso _OpenParties.Remove(pParty.PartyID) Then RaiseEvent OpenPartiesChanged(Me, EventArgs.Empty)
        End Sub
#End Region

    End Class

End Namespace
