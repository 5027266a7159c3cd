''' <summary>
''' Shared types for the in-court screens: enums for a party's role and for which charges a list
''' includes, an interface through which a tab answers IsModified for a given case, event and day,
''' and named delegate types, one per method signature, so that methods of those shapes can be
''' passed around and invoked as delegate values. The enum members carry explicit values 0, 1 and 2,
''' so stored or compared integers stay stable if members are reordered.
''' </summary>
Public Enum ePartyType
  Defendant = 0
  Depositor = 1
End Enum

Public Enum ChargeFilterEnum
  ALL = 0
  ALLSAVE_DROPPED_ABANDONED = 1
  NONDISPOSED = 2
End Enum

Public Interface IICPTab
  Function IsModified(ByVal firstCase As Business.cCase,
                       ByVal firstEvent As Business.cEvent,
                       ByVal today As DateTime) As Boolean
End Interface

Public Delegate Sub UpdateHeaderAsync(ByVal text As String)

Public Delegate Sub CheckIfTabsUpdatedAsync()

Public Delegate Sub ShowPrintFormsAsync()

Public Delegate Sub LoadSummaryForChargesAsync()

Public Delegate Sub LoadCaseFeesAsync()

Public Delegate Sub PopulateStateAsync()

Public Delegate Sub DisplayButtonsPerIcpPresentationAsync(ByVal pcase As Business.cCase)

Public Delegate Sub SelectionChangedAsync(ByVal sender As frmMain, ByVal caseids As IEnumerable(Of Integer))

Public Delegate Sub SetupDisplayAsync()

Public Delegate Sub SetTabText(ByVal tab As Windows.Forms.Control, ByVal text As String)

Public Delegate Sub PopulateChargesListAsync(ByVal cases As List(Of Business.cCase), ByVal forceReload As Boolean)

Public Delegate Sub PopulateAvailableFormsAsync(ByRef toolBarManager As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager,
                                                ByVal parentControlName As String,
                                                ByVal popupMenu As Infragistics.Win.UltraWinToolbars.PopupMenuTool,
                                                ByVal courtTypeID As Integer, ByVal queries As List(Of Business.cQuery))

Public Delegate Sub UpdateDefendantMenuAsync()

Public Delegate Sub SetMergeCellsDelegate()
