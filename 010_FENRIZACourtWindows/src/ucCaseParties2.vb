' Shows a case's parties as a vertical stack of ucCasePartiesGroup grids, one per party-type code,
' with an optional ucCasePartiesDetail pane for the selected party and a toolbar for adding,
' editing, removing and importing parties. Assigning CaseParties or CaseObject drives everything.
' The setter resolves the parent case, rebuilds the Add menu from the case type's party types (or
' the court type's when the case type has none) and calls RefreshParties. RefreshParties loads the
' type list, reuses or creates one group per type and docks the groups in presentation order.
' Groups report selection, column resizes and type changes back here, so this control keeps a
' single selection across groups and equal column widths. The _loading flag is raised during
' rebuilds and party actions, and toolbar clicks are ignored while it is set.
Option Explicit On
Option Strict On

Imports FENRIZA.Court.Business
Imports CourtConstants
Imports FENRIZA.SharedRemoting
Imports FENRIZALib.StringUtils
Imports FENRIZALib.Conversion
Imports System.IO
Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' Inherits the collection base control, whose ClassObject holds the cCaseParties collection shown
''' here. It implements IPartiesView so a host can set the case, refresh the view and listen for
''' ShowPartiesTab.
''' </summary>
Public Class ucCaseParties2

  Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC
  Implements IPartiesView

  ''' <summary>
  ''' Builds the view from the case's own CaseParties collection through the collection constructor.
  ''' </summary>
  Public Sub New(pCase As Court.Business.cCase, Optional pincludeDetail As Boolean = True)

    Me.New(pCase.CaseParties, pincludeDetail:=False)
  End Sub


  ''' <summary>
  ''' Hands the collection to the base control first, builds the designer controls, then runs the
  ''' CaseParties setter, which performs the full first load. IncludeDetail is set last. When it is
  ''' False, the detail pane and splitter that the load may already have filled are removed
  ''' afterwards, and the grids' columns are set again with the detail flag off.
  ''' </summary>
  Public Sub New(pcCaseParties As Court.Business.cCaseParties, Optional pincludeDetail As Boolean = True)

    MyBase.New(pcCaseParties)

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    Me.CaseParties = pcCaseParties
    Me.IncludeDetail = pincludeDetail
  End Sub

  Private WithEvents _caseParties As Business.cCaseParties = Nothing
  ''' <summary>
  ''' Created the first time a party is selected while IncludeDetail is True, then reused by
  ''' rebinding its CaseParty. Its AttorneyChanged event is handled in HandleDetailAttorneyChanged.
  ''' </summary>
  Private WithEvents _detail As ucCasePartiesDetail = Nothing
  ''' <summary>
  ''' The case whose parties are shown. SetCase takes it from the collection's ParentCase whenever
  ''' CaseParties is assigned.
  ''' </summary>
  Private WithEvents _case As Business.cCase = Nothing
  Private _LastContextMenuEventArgs As FENRIZA.DradaNo.Events.ContextMenuRequestedEventArgs
  ''' <summary>
  ''' True while the view is being rebuilt or a party action is running; utmMain_toolClick ignores
  ''' clicks while it is set.
  ''' </summary>
  Private _loading As Boolean
  Private _priorRow As Integer = -1
  Private _currentCaseParty As Business.cCaseParty
  Private WithEvents ttbCourtAttorneyAndJudgeEditor As New CourtControls.FENRIZAIndTranslatedTextBox
  Public Event CasePartySelected As EventHandler

  ''' <summary>
  ''' Cache of group controls keyed by uppercase party-type code. Each group is created once, gets
  ''' its handlers in InitializeGroupControl and is reused by every later RefreshParties. Groups are
  ''' disposed only when this control is.
  ''' </summary>
  Private PartyTypeControls As New SortedList(Of String, ucCasePartiesGroup)
  ''' <summary>
  ''' The groups on screen now, a subset of PartyTypeControls that is rebuilt on each
  ''' RefreshParties. SortedList orders its keys alphabetically, so the on-screen order comes from
  ''' Displayorder instead.
  ''' </summary>
  Private SortedPartyTypeControls As New SortedList(Of String, ucCasePartiesGroup)
  ''' <summary>
  ''' Maps each uppercase party-type code to its cCasePartyType. LoadPartyTypeCounts clears and
  ''' refills it from the case type, or from the court type when the case type has no party types.
  ''' </summary>
  Private PartyTypeCounts As New SortedList(Of String, Business.cCasePartyType)
  Private _includeDetail As Boolean = True
  ''' <summary>
  ''' Uppercase party-type codes in PresentationOrder. Codes are only appended, never twice, so
  ''' codes from an earlier load stay in the list and are skipped whenever no group is displayed for
  ''' them.
  ''' </summary>
  Private Displayorder As New List(Of String)

  ''' <summary>
  ''' Turns on the DOB, DOD and gender columns when any party type of the court type or the case
  ''' type asks for them, then pushes the flags to each displayed group. Groups created later get
  ''' the same flags through InitializeGroupControl.
  ''' </summary>
  Private Sub SetGridColumns()

    If CaseObject IsNot Nothing Then
      If CaseObject.CourtType IsNot Nothing Then
        SetGridColumnsCasePartyTypes(CaseObject.CourtType.CasePartyTypes)
      End If
      If CaseObject.CaseType IsNot Nothing Then
        SetGridColumnsCasePartyTypes(CaseObject.CaseType.CasePartyTypes)
      End If
    End If

    For Each key As String In SortedPartyTypeControls.Keys
      SortedPartyTypeControls(key).SetGridColumns(ShowDOB, ShowDOD, ShowGender, ShowFamilyID, IncludeDetail)
    Next

  End Sub

  ''' <summary>
  ''' The three flags are only switched on here, never off, so they stay on across both type lists
  ''' and across later calls. ShowFamilyID follows the global cParty setting.
  ''' </summary>
  Private Sub SetGridColumnsCasePartyTypes(items As cCasePartyTypes)

    For Each it As Business.cCasePartyType In items
      If it.ShowDOB_General Then ShowDOB = True
      If it.ShowDOD_General Then ShowDOD = True
      If it.ShowGender_General Then ShowGender = True
    Next

    ShowFamilyID = Business.cParty.FamilyIDActive

  End Sub

  ''' <summary>
  ''' Column flags shared by all groups; SetGridColumnsCasePartyTypes decides them.
  ''' </summary>
  Private Property ShowDOB As Boolean = False
  Private Property ShowDOD As Boolean = False
  Private Property ShowGender As Boolean = False
  Private Property ShowFamilyID As Boolean = False

  ''' <summary>
  ''' Only the False assignment does any work. It removes and disposes the detail panel and the
  ''' splitter, lets the party-type panel fill the control, resets the grid columns and hides the
  ''' toolbar. After that pnlDetails and splMain are Nothing, which is why every later use of
  ''' pnlDetails sits behind an IncludeDetail check.
  ''' </summary>
  Private Property IncludeDetail() As Boolean
    Get
      Return _includeDetail
    End Get
    Set(value As Boolean)

      _includeDetail = value

      If value = False Then

        pnlMain.Controls.Remove(pnlDetails)
        pnlDetails.Dispose()
        pnlMain.Controls.Remove(splMain)
        splMain.Dispose()
        pnlDetails = Nothing
        splMain = Nothing
        pnlCasePartyType.Dock = DockStyle.Fill

        SetGridColumns()

        utmMain.Visible = False

      End If
    End Set

  End Property

  ''' <summary>
  ''' The getter reads the base control's ClassObject. The setter is the full reload: it stores the
  ''' collection, resolves the case, rebuilds the Add menu and refreshes the groups. It also shows
  ''' the import button only for court types whose presentation has ForeclosureParcel set. Assigning
  ''' the current value to itself, as HandlePartyTypeChanged and ImportMailingList do, is how the
  ''' whole view is rebuilt.
  ''' </summary>
  Public Property CaseParties() As Business.cCaseParties
    Get
      Return CType(ClassObject, Business.cCaseParties)
    End Get
    Set(value As Business.cCaseParties)

      ClassObject = value

      _loading = True

      ' Hidden, with layout suspended, so the groups being cleared and re-added do not repaint one
      ' by one.
      Me.Visible = False
      Me.SuspendLayout()

      ' Must run first, because PopulateAddPartyTypesMenu and RefreshParties both read CaseObject.
      SetCase()

      PopulateAddPartyTypesMenu()

      RefreshParties()

      If (CaseObject IsNot Nothing) AndAlso (CaseObject.CourtType IsNot Nothing) AndAlso (CaseObject.CourtType.CourtTypePresentation IsNot Nothing) Then
        Me.btnImportMailList.Visible = (CaseObject.CourtType.CourtTypePresentation.ForeclosureParcel)
      Else
        Me.btnImportMailList.Visible = False
      End If

      Me.ResumeLayout()
      Me.Visible = True

      _loading = False

    End Set
  End Property

  ''' <summary>
  ''' Takes the case from the collection, so the collection's ParentCase replaces any case that was
  ''' set before it.
  ''' </summary>
  Private Sub SetCase()

    If CaseParties IsNot Nothing Then
      Me._case = CaseParties.ParentCase
    Else
      Me._case = Nothing
    End If

  End Sub
  ''' <summary>
  ''' A different case swaps in its CaseParties, which is a full reload, and recomputes the grid
  ''' columns. Assigning the same case only refreshes the groups. Because the CaseParties setter
  ''' calls SetCase, _case ends up as the collection's ParentCase.
  ''' </summary>
  Public Property CaseObject() As Business.cCase Implements IPartiesView.CaseObject
    Get
      Return Me._case
    End Get
    Set(value As Business.cCase)

      If Not value Is Me._case Then
        Me._case = value
        If Me._case Is Nothing Then
          Me.CaseParties = Nothing
        Else
          Me.CaseParties = Me.CaseObject.CaseParties
        End If
        Me.SetGridColumns()
      Else
        Me.RefreshParties()
      End If

    End Set
  End Property

  ''' <summary>
  ''' Setting a different party creates the detail pane on first use or rebinds it, and updates the
  ''' Add Attorney item. The AdditionalAttributes button is recomputed on every set, including a
  ''' repeat of the same party. Setting Nothing and then the same party again, as AddParty2 does,
  ''' forces the detail pane to reload.
  ''' </summary>
  Public Property CurrentCaseParty() As Business.cCaseParty
    Get
      Return _currentCaseParty
    End Get
    Set(value As Business.cCaseParty)

      ' Compared by reference before storing, since the old value is overwritten on the next line.
      Dim isChanged As Boolean = False
      If Not _currentCaseParty Is value Then
        isChanged = True
      End If

      _currentCaseParty = value

      If isChanged AndAlso IncludeDetail Then
        If (_detail Is Nothing) AndAlso (_currentCaseParty IsNot Nothing) Then
          _detail = New ucCasePartiesDetail(_currentCaseParty)
          Me.pnlDetails.Controls.Add(_detail)
          _detail.Dock = DockStyle.Fill
        End If

        If _detail IsNot Nothing Then
          _detail.CaseParty = _currentCaseParty
        End If
      End If

      ' Shown only when the party's type has ShowCasePartyAttributes set; a party with no type
      ' class hides it.
      If (CurrentCaseParty IsNot Nothing) AndAlso (Not CurrentCaseParty.CasePartyTypeClass Is Nothing) AndAlso
        CurrentCaseParty.CasePartyTypeClass.ShowCasePartyAttributes Then
        AdditionalAttributes.Visible = True
      Else
        AdditionalAttributes.Visible = False
      End If

      If isChanged Then
        EnableDisableAttorneyButton()
      End If

    End Set
  End Property

  ''' <summary>
  ''' Gets the currently selected case party type.  If the case party type can not be found for an existing case party, returns Nothing.
  ''' </summary>
  Public ReadOnly Property CasePartyType() As Business.cCasePartyType
    Get
      ' Looks in the case type's party types first and falls back to the court type's when none
      ' matches. It reads CurrentCaseParty.CasePartyType, so a party must be selected.
      Dim cpt As Business.cCasePartyType = Nothing
      If Me.CaseObject IsNot Nothing Then
        If (Me.CaseObject.CaseType IsNot Nothing) AndAlso (CaseObject.CaseType.CasePartyTypes.Count > 0) Then
          cpt = Me.CaseObject.CaseType.CasePartyTypes.GetByCasePartyType(CurrentCaseParty.CasePartyType)
        End If
        If (cpt Is Nothing) AndAlso (Me.CaseObject.CourtType IsNot Nothing) AndAlso (Me.CaseObject.CourtType.CasePartyTypes.Count > 0) Then
          cpt = Me.CaseObject.CourtType.CasePartyTypes.GetByCasePartyType(CurrentCaseParty.CasePartyType)
        End If
      End If
      Return cpt
    End Get
  End Property

  ''' <summary>
  ''' Raised whenever any group raises its own ShowPartiesTab; HandleShowPartiesTab passes the
  ''' original sender through.
  ''' </summary>
  Public Event ShowPartiesTab As IPartiesView.ShowPartiesTabEventHandler Implements IPartiesView.ShowPartiesTab

  ''' <summary>
  ''' Keeps the splitter collapsed when the detail pane is off.
  ''' </summary>
  Private Sub splMain_LocationChanged(sender As Object, e As System.EventArgs) Handles splMain.LocationChanged
    If Not IncludeDetail Then
      Me.splMain.SplitPosition = 0
    End If

  End Sub

  ''' <summary>
  ''' Keeps one selection across all groups: the clicked party becomes current and every other
  ''' displayed group clears its selection.
  ''' </summary>
  Private Sub HandleCasePartySelected(group As ucCasePartiesGroup, e As CasePartySelectedEventArgs)

    CurrentCaseParty = e.CaseParty

    Dim g As ucCasePartiesGroup
    For Each key As String In SortedPartyTypeControls.Keys
      g = SortedPartyTypeControls(key)
      If Not g Is group Then
        g.ClearAllSelected()
      End If
    Next

  End Sub

  ''' <summary>
  ''' The sender is the changed case party. It is looked up again by CasePartyID, so the row
  ''' refreshed belongs to the collection's own instance, in the group keyed by its party-type code.
  ''' Parties that are not in this collection are ignored.
  ''' </summary>
  Private Sub HandleDetailAttorneyChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _detail.AttorneyChanged

    ' Details object said a party type attribute was changed that might have an effect
    ' on other parties of the same party type.

    Dim cp As Business.cCaseParty = TryCast(sender, Business.cCaseParty)
    If (Not cp Is Nothing) AndAlso (Not CaseParties Is Nothing) AndAlso (CaseParties.Contains(cp.CasePartyID)) Then

      cp = CaseParties(cp.CasePartyID)

      Dim partyType As String = cp.CasePartyType
      If SortedPartyTypeControls.ContainsKey(partyType) Then
        SortedPartyTypeControls(partyType).RefreshRow(cp)
      End If
    End If
  End Sub

  ''' <summary>
  ''' Pushes the base control's ReadOnly to each group on the panel and to the detail pane. Groups
  ''' that are not on the panel get it when RefreshParties adds them.
  ''' </summary>
  Private Sub ucCaseParties2_ReadOnlyChanged(sender As Object, e As System.EventArgs) Handles MyBase.ReadOnlyChanged
    For Each control As Control In pnlCasePartyType.Controls
      If TypeOf (control) Is ucCasePartiesGroup Then
        CType(control, ucCasePartiesGroup).ReadOnly = Me.ReadOnly
      End If
    Next
    If Not _detail Is Nothing Then
      _detail.ReadOnly = Me.ReadOnly
    End If
  End Sub

  ''' <summary>
  ''' Rebuilds the displayed groups without recreating the cached ones. Party types come from
  ''' LoadPartyTypeCounts. For each type, the matching parties are gathered, and a group is created
  ''' and cached the first time the type has parties. Every cached type is then added to the
  ''' displayed set, rebound to the case's parties and given the type's description. Finally the
  ''' groups are docked in Displayorder and the first party of the first group is selected, which
  ''' sets CurrentCaseParty. The Finally block restores layout and clears _loading even on error.
  ''' Does nothing without a case.
  ''' </summary>
  Public Sub RefreshParties() Implements IPartiesView.RefreshParties

    Try
      If CaseObject Is Nothing Then Exit Sub

      _loading = True

      Me.pnlCasePartyType.SuspendLayout()
      ' Only removes the groups from the panel; the group objects stay in PartyTypeControls for
      ' reuse.
      Me.pnlCasePartyType.Controls.Clear()
      Me.SortedPartyTypeControls.Clear()

      Me.LoadPartyTypeCounts()

      Dim partytype As String = String.Empty
      Dim lcps As List(Of Business.cCaseParty)

      ' Case-type party types take precedence; the court type's are used only when the case type
      ' has none.
      If (CaseObject.CaseType IsNot Nothing) AndAlso (CaseObject.CaseType.CasePartyTypes.Count > 0) Then
        CaseObject.CaseType.CasePartyTypes.Sort("PresentationOrder")

        For i = 0 To Me.PartyTypeCounts.Keys.Count - 1
          partytype = Me.PartyTypeCounts.Keys(i)
          lcps = Nothing

          ' Attorneys are matched only at the top level (ParentCasePartyID = 0), since attorneys
          ' added through AddAttorney carry their parent party's ID. With no such attorney the
          ' type is skipped, even if a cached attorney group exists.
          If partytype.ToUpper = "ATT" Then
            lcps = (From xcp In CaseParties
                    Where xcp.CasePartyType.ToUpper = partytype.ToUpper AndAlso xcp.ParentCasePartyID = 0).ToList
            If lcps.Count = 0 Then Continue For
          Else
            ' Other types match on the code without regard to case.
            lcps = (From xcp In CaseParties
                    Where xcp.CasePartyType.ToUpper = partytype.ToUpper).ToList
          End If

          ' A group is created only once a type has at least one party. Once cached, it is shown
          ' on every later refresh, even with no parties left.
          If (lcps.Count > 0) AndAlso (Not Me.PartyTypeControls.ContainsKey(partytype)) Then
            Me.PartyTypeControls.Add(partytype, New ucCasePartiesGroup(CaseParties, Me.PartyTypeCounts(partytype), Me))
            InitializeGroupControl(Me.PartyTypeControls(partytype))
          End If

          If Me.PartyTypeControls.ContainsKey(partytype) Then
            Me.SortedPartyTypeControls.Add(partytype, Me.PartyTypeControls(partytype))
            Me.PartyTypeControls(partytype).CaseParties = Me.CaseObject.CaseParties
            ' The description comes from the first case-type party type whose code matches.
            Me.PartyTypeControls(partytype).UpdateDescription((From x As Business.cCasePartyType In Me.CaseObject.CaseType.CasePartyTypes Where x.CasePartyType.ToUpper = partytype.ToUpper).FirstOrDefault.Description)
          End If
        Next
      ElseIf (CaseObject.CourtType IsNot Nothing) Then

        ' The court-type fallback considers only types with CaseTypeID = 0, the same filter that
        ' LoadPartyTypeCounts uses.
        Dim partyTypeList = (From x As Business.cCasePartyType In CaseObject.CourtType.CasePartyTypes Where x.CaseTypeID = 0).OrderBy(Function(x) x.PresentationOrder).ToList
        If partyTypeList.Count > 0 Then

          CaseObject.CourtType.CasePartyTypes.Sort("PresentationOrder")

          For i = 0 To Me.PartyTypeCounts.Keys.Count - 1
            partytype = Me.PartyTypeCounts.Keys(i)
            lcps = Nothing

            If partytype.ToUpper = "ATT" Then
              lcps = (From xcp In CaseParties
                        Where xcp.CasePartyType.ToUpper = partytype.ToUpper AndAlso xcp.ParentCasePartyID = 0).ToList
              If lcps.Count = 0 Then Continue For
            Else
              lcps = (From xcp In CaseParties
                      Where xcp.CasePartyType.ToUpper = partytype.ToUpper).ToList
            End If

            If (lcps.Count > 0) AndAlso (Not Me.PartyTypeControls.ContainsKey(partytype)) Then
              Me.PartyTypeControls.Add(partytype, New ucCasePartiesGroup(CaseParties, Me.PartyTypeCounts(partytype), Me))
              InitializeGroupControl(Me.PartyTypeControls(partytype))
            End If

            If Me.PartyTypeControls.ContainsKey(partytype) Then
              Me.SortedPartyTypeControls.Add(partytype, Me.PartyTypeControls(partytype))
              Me.PartyTypeControls(partytype).CaseParties = Me.CaseObject.CaseParties
              Me.PartyTypeControls(partytype).UpdateDescription((From x As Business.cCasePartyType In Me.CaseObject.CourtType.CasePartyTypes Where x.CasePartyType.ToUpper = partytype.ToUpper).FirstOrDefault.Description)
            End If
          Next


        End If
      End If

      Dim index As Integer = 0
      Dim firstPartyType As String = String.Empty
      Dim first As ucCasePartiesGroup = Nothing
      ' Each group is docked Top and brought to the front in turn. WinForms docks controls from
      ' the back of the z-order first, so the last group brought to the front docks last and sits
      ' lowest. The groups therefore stack top to bottom in Displayorder, and Index records each
      ' position.
      For i = 0 To Me.Displayorder.Count - 1
        partytype = Me.Displayorder(i)
        If Me.SortedPartyTypeControls.ContainsKey(partytype) Then
          first = Me.SortedPartyTypeControls(partytype)
          first.Index = index
          If index = 0 Then
            firstPartyType = partytype
          End If
          index += 1

          Me.pnlCasePartyType.Controls.Add(first)
          first.Dock = DockStyle.Top
          first.BringToFront()
          first.ReadOnly = Me.ReadOnly
          ' Removing before adding keeps a reused group from getting the handler twice.
          RemoveHandler first.CasePartySelected, AddressOf HandleCasePartySelected
          AddHandler first.CasePartySelected, AddressOf HandleCasePartySelected
        End If
      Next
      ' firstPartyType stays empty when no group is shown, so the lookup fails and nothing is
      ' selected.
      If Me.SortedPartyTypeControls.ContainsKey(firstPartyType) Then
        Me.SortedPartyTypeControls(firstPartyType).SelectFirstParty()
      End If

      ' Creates the detail pane when a party is current but no pane exists yet. This happens, for
      ' example, when SelectFirstParty picked the party that was already current, which the
      ' CurrentCaseParty setter treats as no change.
      If (IncludeDetail) AndAlso (_detail Is Nothing AndAlso CurrentCaseParty IsNot Nothing) Then
        Me._detail = New ucCasePartiesDetail(CurrentCaseParty)
        Me.pnlDetails.Controls.Add(Me._detail)
        Me._detail.Dock = DockStyle.Fill
      End If

      SetAutoScrollMinHeight()

    Finally

      Me.pnlCasePartyType.ResumeLayout()
      Me.pnlCasePartyType.Update()

      _loading = False
    End Try

  End Sub

  ''' <summary>
  ''' Reserves the combined height of the displayed groups plus 50 pixels, so the control scrolls
  ''' instead of clipping them. Example: groups of 120 and 200 give a minimum height of 370.
  ''' </summary>
  Private Sub SetAutoScrollMinHeight()
    'Set the min scrollbar height for this UC

    Dim minHeight As Integer = 50
    For Each key As String In SortedPartyTypeControls.Keys()
      minHeight = minHeight + SortedPartyTypeControls(key).Height

    Next
    Me.AutoScrollMinSize = New System.Drawing.Size(0, minHeight)
  End Sub

  ''' <summary>
  ''' Wires a newly created group's column, tab and type-change events to this control and gives it
  ''' the current column flags. Called once per cached group; the Disposed handler removes these
  ''' handlers.
  ''' </summary>
  Private Sub InitializeGroupControl(ByVal group As ucCasePartiesGroup)
    AddHandler group.ColumnResized, AddressOf HandleColumnResized
    AddHandler group.ShowPartiesTab, AddressOf HandleShowPartiesTab
    AddHandler group.PartyTypeChanged, AddressOf HandlePartyTypeChanged
    group.SetGridColumns(ShowDOB, ShowDOD, ShowGender, ShowFamilyID, IncludeDetail)
  End Sub

  ''' <summary>
  ''' Applies one group's column resize to the same column in every displayed group, so the grids
  ''' stay aligned.
  ''' </summary>
  Private Sub HandleColumnResized(ByVal width As Integer, ByVal col As Integer)
    For Each key As String In Me.SortedPartyTypeControls.Keys
      Me.SortedPartyTypeControls(key).fg.Cols(col).WidthDisplay = width
    Next
  End Sub

  Private Sub HandleShowPartiesTab(ByVal sender As Object, ByVal e As System.EventArgs)
    RaiseEvent ShowPartiesTab(sender, e)
  End Sub

  ''' <summary>
  ''' Reassigning the collection to itself runs the CaseParties setter, which rebuilds the menu and
  ''' the groups after a party's type changed.
  ''' </summary>
  Private Sub HandlePartyTypeChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Me.CaseParties = Me.CaseParties
  End Sub

  ''' <summary>
  ''' Rebuilds PartyTypeCounts and appends new codes to Displayorder, both keyed by uppercase code.
  ''' When the case type has party types, those are used in PresentationOrder and the method returns
  ''' there. Otherwise the court type's types with CaseTypeID = 0 are used in PresentationOrder.
  ''' When a code repeats, the first type in that order wins. Assumes CaseObject is set, which
  ''' RefreshParties checks before calling.
  ''' </summary>
  Private Sub LoadPartyTypeCounts()
    Me.PartyTypeCounts.Clear()

    If Me.PartyTypeCounts.Count = 0 Then
      Dim pc As Business.cCasePartyType = Nothing

      If (CaseObject.CaseType IsNot Nothing) AndAlso (CaseObject.CaseType.CasePartyTypes.Count > 0) Then
        CaseObject.CaseType.CasePartyTypes.Sort("PresentationOrder")

        For i = 0 To CaseObject.CaseType.CasePartyTypes.Count - 1
          pc = CaseObject.CaseType.CasePartyTypes.Items(i)

          If Not Me.PartyTypeCounts.ContainsKey(pc.CasePartyType.ToUpper) Then
            Me.PartyTypeCounts.Add(pc.CasePartyType.ToUpper, pc)
          End If
          If Not Me.Displayorder.Contains(pc.CasePartyType.ToUpper) Then
            Me.Displayorder.Add(pc.CasePartyType.ToUpper)
          End If
        Next
        Exit Sub
      End If

      If (CaseObject.CourtType IsNot Nothing) Then

        Dim partyTypeList = (From x As Business.cCasePartyType In CaseObject.CourtType.CasePartyTypes Where x.CaseTypeID = 0).OrderBy(Function(x) x.PresentationOrder).ToList
        If partyTypeList.Count > 0 Then

          For i = 0 To partyTypeList.Count - 1
            pc = partyTypeList.ElementAt(i)

            If Not Me.PartyTypeCounts.ContainsKey(pc.CasePartyType.ToUpper) Then
              Me.PartyTypeCounts.Add(pc.CasePartyType.ToUpper, pc)
            End If
            If Not Me.Displayorder.Contains(pc.CasePartyType.ToUpper) Then
              Me.Displayorder.Add(pc.CasePartyType.ToUpper)
            End If
          Next
        End If
      End If

    End If
  End Sub

  ''' <summary>
  ''' Handles both the toolbar and the Add Party drop-down. Item names are lowercased: addparty_JDG
  ''' becomes addparty_jdg, its part after the underscore is jdg, and that is uppercased back to JDG
  ''' for AddParty2. Prefixed commands match no Select Case branch, so only one action runs per
  ''' click.
  ''' </summary>
  Private Sub utmMain_toolClick(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles utmMain.ItemClicked, AddParty.DropDownItemClicked
    If Not Me._loading Then

      Dim cmd As String = e.ClickedItem.Name.ToLower

      ' In read-only mode only the judge history can be opened.
      If Me.ReadOnly AndAlso cmd <> "judgehistory" Then Exit Sub

      If cmd.IndexOf("addparty_") >= 0 Then
        Dim cpt As String = cmd.Split("_".ToCharArray)(1)
        Me.AddParty2(cpt.ToUpper)
      ElseIf cmd.IndexOf("autoassign_") >= 0 Then
        Dim cpt As String = cmd.Split("_".ToCharArray)(1)
        Me.AutoAssignParty(cpt.ToUpper)
      End If

      Select Case cmd
        Case "editparty"
          If Not CurrentCaseParty Is Nothing Then
            EditCaseParty(Me.CurrentCaseParty, Me.CurrentCaseParty.ToBaseItem)
          End If
        Case "managepartyalert"
          If Not Me.CurrentCaseParty Is Nothing Then
            Using f As New frmManageCasePartyAlerts2(Me.CurrentCaseParty)
              ' A successful alert edit raises PartyEdited on the case.
              If f.ShowDialog = DialogResult.OK Then
                Me.CaseObject.RaiseThePropertyChangedEvent(Me.CaseObject, New System.ComponentModel.PropertyChangedEventArgs("PartyEdited"))
              End If
            End Using
          Else
            MessageBox.Show("Please select a case party!", "Case Parties", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
          End If
        Case "deleteparty"
          If Not Me.CurrentCaseParty Is Nothing Then
            RemoveCaseParty(Me.CurrentCaseParty)
          End If
        Case "judgehistory"
          ' Only for a saved case, one with CaseID above 0.
          If Not CaseObject Is Nothing AndAlso CaseObject.CaseID > 0 Then
            Using f As New frmCaseJudgeHistoryDialog(Me.CaseObject)
              f.ShowDialog(Me)
            End Using
          End If
        Case "additionalattributes"
          Dim frm As New frmAdditionalFields(Me._case, Me.CurrentCaseParty)
          frm.ShowDialog()
          frm.Dispose()
        ' Select Case accepts a non-constant expression here, which is matched against the import
        ' button's lowercased name.
        Case Me.btnImportMailList.Name.ToLower
          ImportMailingList()
      End Select

    End If

  End Sub

  ''' <summary>
  ''' Disposes the old menu items back to front, then adds one item per active party type in
  ''' PresentationOrder. Each item is named addparty_CODE so utmMain_toolClick can route it. The
  ''' judge item reads Change instead of Add and is preceded by an autoassign_JDG item. The attorney
  ''' item starts disabled; EnableDisableAttorneyButton enables it for a selected party whose type
  ''' allows attorneys. Leaves the menu empty when the case has neither a case type nor a court
  ''' type.
  ''' </summary>
  Private Sub PopulateAddPartyTypesMenu()

    Dim tsm As System.Windows.Forms.ToolStripMenuItem = Nothing
    Dim tsm2 As System.Windows.Forms.ToolStripMenuItem = Nothing
    With Me.AddParty
      If Me.AddParty IsNot Nothing AndAlso (Not CaseObject Is Nothing) Then

        For i = (CInt(.DropDownItems.Count) - 1) To 0 Step -1
          .DropDownItems.Item(i).Dispose()
        Next
        .DropDownItems.Clear()

        Dim lcpt As List(Of Business.cCasePartyType) = Nothing
        If (CaseObject.CaseType IsNot Nothing) AndAlso (CaseObject.CaseType.CasePartyTypes.Count > 0) Then
          lcpt = (From xcpt As Business.cCasePartyType In CaseObject.CaseType.CasePartyTypes Where xcpt.Active).ToList
        ElseIf CaseObject.CourtType IsNot Nothing Then
          lcpt = (From xcpt As Business.cCasePartyType In CaseObject.CourtType.CasePartyTypes Where xcpt.Active).ToList
        Else
          Exit Sub
        End If

        lcpt = (From xcpt As Business.cCasePartyType In lcpt Order By xcpt.PresentationOrder).ToList

        Dim pt As Business.cCasePartyType

        For i = 0 To lcpt.Count - 1
          pt = lcpt.ElementAt(i)
          ' Example: the code att gives the name addparty_ATT, which EnableDisableAttorneyButton
          ' looks up.
          Dim cmdKey As String = String.Format("{0}_{1}", "addparty", pt.CasePartyType.ToUpper)
          tsm = New System.Windows.Forms.ToolStripMenuItem(pt.CasePartyType.ToUpper)
          tsm.Name = cmdKey
          With tsm
            If pt.CasePartyType.ToUpper = "JDG" Then
              .Text = String.Format("Change &{0}", pt.Description)
            Else
              .Text = String.Format("Add &{0}", pt.Description)
            End If
            If pt.CasePartyType.ToUpper = "ATT" Then .Enabled = False
          End With
          tsm.ForeColor = Color.FromArgb(21, 66, 139)

          If pt.CasePartyType.ToUpper = "JDG" Then
            tsm2 = New System.Windows.Forms.ToolStripMenuItem(pt.CasePartyType.ToUpper)
            tsm2.Name = String.Format("{0}_{1}", "autoassign", pt.CasePartyType.ToUpper)
            tsm2.Text = String.Format("Auto-Assign &{0}", pt.Description)
            tsm2.ForeColor = Color.FromArgb(21, 66, 139)
            .DropDownItems.Add(tsm2)
          End If
          .DropDownItems.Add(tsm)
        Next

      End If

    End With
    tsm = Nothing

  End Sub

  ''' <summary>
  ''' Enables the Add Attorney item only when a party is selected, the item exists and that party's
  ''' type has AllowAttorney set. The type is looked up in the case type's party types, or, when the
  ''' case type has none, in the court type's types with CaseTypeID = 0. Every other case leaves the
  ''' item disabled.
  ''' </summary>
  Private Sub EnableDisableAttorneyButton()
    Dim enabled As Boolean = False

    If (Not Me.CurrentCaseParty Is Nothing) AndAlso (Me.AddParty.DropDownItems.ContainsKey("addparty_ATT")) AndAlso (Not Me.CaseObject Is Nothing) Then
      If (Me.CaseObject.CaseType IsNot Nothing) AndAlso (Me.CaseObject.CaseType.CasePartyTypes.Count > 0) Then
        Dim cpt As Business.cCasePartyType = (From x As Business.cCasePartyType In Me.CaseObject.CaseType.CasePartyTypes Where x.CasePartyType = Me.CurrentCaseParty.CasePartyType).FirstOrDefault
        If Not cpt Is Nothing Then
          enabled = cpt.AllowAttorney
        End If
      ElseIf Me.CaseObject.CourtType IsNot Nothing Then
        Dim cpt As Business.cCasePartyType = (From x As Business.cCasePartyType In Me.CaseObject.CourtType.CasePartyTypes Where x.CaseTypeID = 0 AndAlso x.CasePartyType = Me.CurrentCaseParty.CasePartyType).FirstOrDefault
        If Not cpt Is Nothing Then
          enabled = cpt.AllowAttorney
        End If
      End If
    End If

    If Me.AddParty.DropDownItems.ContainsKey("addparty_ATT") Then
      Me.AddParty.DropDownItems.Item("addparty_ATT").Enabled = enabled
    End If

  End Sub

  ''' <summary>
  ''' Puts a new group for the code into the displayed set when the type is known and not yet shown.
  ''' The group is not cached in PartyTypeControls or wired by InitializeGroupControl. The next
  ''' RefreshParties rebuilds the displayed set from the cache, which drops this group and creates a
  ''' cached one if the type has parties.
  ''' </summary>
  Private Sub AddGroup(ByVal pCasepartyType As String)
    Dim cpt As String = pCasepartyType
    If Not SortedPartyTypeControls.ContainsKey(cpt) AndAlso _
      Me.PartyTypeCounts.ContainsKey(pCasepartyType) Then
      Me.SortedPartyTypeControls.Add(cpt, New ucCasePartiesGroup(CaseParties, PartyTypeCounts(cpt), Me))
    End If
  End Sub

  ''' <summary>
  ''' Hands a newly added party to its type's group. Does nothing for Nothing, as after a judge
  ''' change, or when that group is not displayed.
  ''' </summary>
  Private Sub AddToPaging(cp As cCaseParty)
    If cp IsNot Nothing Then
      If SortedPartyTypeControls.ContainsKey(cp.CasePartyType) Then
        SortedPartyTypeControls(cp.CasePartyType).PlaceIntoPaging(cp)
      End If
    End If
  End Sub

  ''' <summary>
  ''' Counterpart to AddToPaging for a party that has been removed.
  ''' </summary>
  Private Sub RemoveFromPaging(cp As cCaseParty)
    If cp IsNot Nothing Then
      If SortedPartyTypeControls.ContainsKey(cp.CasePartyType) Then
        SortedPartyTypeControls(cp.CasePartyType).RemoveFromPaging(cp)
      End If
    End If
  End Sub

  ''' <summary>
  ''' Re-docks the groups already in SortedPartyTypeControls in Displayorder without reloading types
  ''' or parties, so a group added by AddGroup appears. Unlike RefreshParties, it does not select a
  ''' party or set ReadOnly and the scroll size.
  ''' </summary>
  Private Sub EnsureAllGroupsDisplayed()
    Try

      If Me.CaseObject Is Nothing Then Exit Sub

      Me._loading = True

      Me.pnlCasePartyType.SuspendLayout()
      Me.pnlCasePartyType.Controls.Clear()

      Dim index As Integer = 0
      Dim firstPartyType As String = String.Empty
      Dim partytype As String = String.Empty
      Dim first As ucCasePartiesGroup = Nothing
      For i = 0 To Me.Displayorder.Count - 1
        partytype = Me.Displayorder(i)
        If Me.SortedPartyTypeControls.ContainsKey(partytype) Then
          first = Me.SortedPartyTypeControls(partytype)
          first.Index = index
          index += 1

          Me.pnlCasePartyType.Controls.Add(first)
          first.Dock = DockStyle.Top
          first.BringToFront()
          RemoveHandler first.CasePartySelected, AddressOf HandleCasePartySelected
          AddHandler first.CasePartySelected, AddressOf HandleCasePartySelected
        End If
      Next

    Finally
      Me.pnlCasePartyType.ResumeLayout()

      Me._loading = False
    End Try
  End Sub

  ''' <summary>
  ''' Routes ATT to AddAttorney for the selected party. For other codes it checks the court type's
  ''' per-type limit and opens the party search. It then either changes the judge or creates and
  ''' saves a new case party, and re-docks the groups. _loading is held for the whole action, and
  ''' the Finally block clears it even after an early Exit Sub. Errors are shown, not thrown.
  ''' </summary>
  Private Sub AddParty2(ByVal psCasePartyTypeCode As String)
    Me._loading = True

    Try

      If psCasePartyTypeCode = "ATT" Then
        Me.AddAttorney(Me.CurrentCaseParty)
        Exit Sub
      End If

      Me.AddGroup(psCasePartyTypeCode)

      psCasePartyTypeCode = psCasePartyTypeCode.ToUpper

      ' A limit of 0 means no limit, and the judge type is exempt. Example: a limit of 2, with 2
      ' parties of that type already on the case, blocks the add.
      If (Me.CaseObject.CourtType.MaxForCasePartyType(psCasePartyTypeCode) > 0 AndAlso _
          Me.CaseObject.CaseParties.CountByPartyType(psCasePartyTypeCode) >= Me.CaseObject.CourtType.MaxForCasePartyType(psCasePartyTypeCode)) AndAlso (psCasePartyTypeCode <> "JDG") Then
        MessageBox.Show("You cannot add any more " & CType(Me.CaseObject.CourtType.CasePartyTypes.GetByCasePartyType(psCasePartyTypeCode), CourtConstants.ICasePartyType).Description & "s to this case.  Limit for the court type is: " & CStr(Me.CaseObject.CourtType.MaxForCasePartyType(psCasePartyTypeCode)), "Cannot Add Party", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Exit Sub
      End If

      Using f As New frmSearchParty("", psCasePartyTypeCode)
        Dim pt As Business.cCasePartyType = Me.GetCasePartyTypeByCasePartyTypeCode(psCasePartyTypeCode)

        f.AllowPartyCodeSelection = False
        ' The title reads Change when the case already has a judge.
        If psCasePartyTypeCode = "JDG" AndAlso Me.CaseObject.JudgeID <> 0 Then
          f.Text = "Change " & If(Not pt Is Nothing, pt.Description, "")
        Else
          f.Text = "Add New " & If(Not pt Is Nothing, pt.Description, "")
        End If

        Dim cp As Business.cCaseParty = Nothing

        If f.ShowDialog() = DialogResult.OK Then

          If psCasePartyTypeCode = "JDG" Then
            'Judge Selected

            If Me.CaseObject.CanAssignJudge(f.Party.PartyID) Then
              ' The case is saved twice: first with JudgeID 0 after the counter check for that
              ' value, then with the chosen judge after the check for it. AutoAssignParty uses the
              ' same sequence.
              Me.CaseObject.JudgeID = 0
              Me.CaseObject.CheckToIncrementAssignmentCounterForManuallyAssignedAssignMethod6Case(Me.CaseObject.JudgeID)
              Me.CaseObject.Save()

              Me.CaseObject.JudgeID = f.Party.PartyID
              Me.CaseObject.CheckToIncrementAssignmentCounterForManuallyAssignedAssignMethod6Case(Me.CaseObject.JudgeID)

              Me.CaseObject.Save()

              ' A newly assigned judge prompts for a division when the case has none.
              If Me.CaseObject.DivisionID = 0 Then
                SelectDivision()
              End If
            Else
              MessageBox.Show(Me.CaseObject.JudgeRecusalReason, "Cannot Select Judge", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            ' CloseGlobalParty is called for the searched party whether or not the judge could be
            ' assigned.
            CourtGlobal.Globals.CloseGlobalParty(f.Party)
          Else
            ' An empty string means the party may be added; any other text is shown as the reason
            ' and stops the add.
            Dim err As String = CourtGlobal.Globals.CanAddPartyToCase(Me.CaseObject, f.Party, psCasePartyTypeCode)

            If err.Length > 0 Then
              MessageBox.Show(err, "Cannot Add Party", MessageBoxButtons.OK, MessageBoxIcon.Information)
              Exit Sub
            End If

            cp = Me.CaseObject.CaseParties.CreateNew(psCasePartyTypeCode)
            cp.Party = f.Party
            cp.PartyID = f.Party.PartyID
            cp.MemoryDisplayName = cp.DisplayName

            ' A party created in the search dialog is saved before the case party that refers to
            ' it.
            If cp.Party.PartyID = 0 Then
              cp.Party.Save()
            End If

            cp.CasePartyType = psCasePartyTypeCode
            cp.MemoryDisplayName = cp.DisplayName

            cp.Save()
            cp.RaiseThePropertyChangedEvent(cp, New System.ComponentModel.PropertyChangedEventArgs("AddedParty"))

            If psCasePartyTypeCode = "JDG" Then
              Me.CaseObject.JudgeID = cp.PartyID
              Me.CaseObject.Save()
            End If

          End If

          ' Re-dock so that a group created by AddGroup for this type appears, then hand the new
          ' party to its group. cp is Nothing after a judge change.
          Me.EnsureAllGroupsDisplayed()
          Me.AddToPaging(cp)
        End If

      End Using

      ' Re-setting the current party forces the detail pane to rebind and show the change.
      If Not Me.CurrentCaseParty Is Nothing AndAlso Not Me._detail Is Nothing Then
        Dim cp As Business.cCaseParty = Me.CurrentCaseParty
        Me.CurrentCaseParty = Nothing
        Me.CurrentCaseParty = cp
      End If

    Catch ex As Exception
      CourtGlobal.ShowError(New ApplicationException("Error Trying to Add Case Party Type """ & GetString(psCasePartyTypeCode, "") & " to the case " & GetObjectName(Me.CaseObject) & ": " & ex.Message, ex), "")
    Finally
      Me._loading = False
    End Try
  End Sub

  ''' <summary>
  ''' Picks a judge at random from the case's division, weighted by each division judge's
  ''' CaseLoadPercent. Only JDG is handled; other codes just re-dock the groups. When the case has
  ''' no division, the user is asked to choose one first.
  ''' </summary>
  Private Sub AutoAssignParty(ByVal psCasePartyTypeCode As String)
    Me._loading = True

    Try

      If psCasePartyTypeCode = "JDG" Then

        If CaseObject.DivisionID = 0 Then
          SelectDivision()
        End If

        ' Each judge is added CaseLoadPercent × 10000 times, so a judge's chance of being drawn
        ' equals their share of the total. Example: shares 0.25 and 0.75 give 2500 and 7500
        ' entries, a one-in-four and a three-in-four chance.
        Dim knightsOfTheRoundTable As New List(Of Business.cDivisionJudge)
        Dim divisionJudges As Business.cDivisionJudges = Me.CaseObject.Division.DivisionJudges
        If divisionJudges IsNot Nothing Then
          Dim numberOfLances As Integer
          For Each knight As Business.cDivisionJudge In divisionJudges
            numberOfLances = Convert.ToInt32(knight.CaseLoadPercent * 10000D)
            For lance As Integer = 1 To numberOfLances
              knightsOfTheRoundTable.Add(knight)

            Next
          Next
          ' Seeds Rnd from the system timer, so draws differ between runs.
          Randomize()

          Dim chosenOne As Business.cDivisionJudge
          Dim tryTheCrucialLiftCount As Integer = 0

          Do
            ' Rnd returns a value in [0, 1), so Int(Count × Rnd) is an index from 0 to Count − 1.
            ' Example: Count 10000 and Rnd 0.37 give index 3700.
            chosenOne = knightsOfTheRoundTable.ElementAt(CInt(Int(knightsOfTheRoundTable.Count * Rnd())))
            ' A draw counts only if the judge passes CanAssignJudge and differs from the current
            ' judge; otherwise another draw is made.
            If (CaseObject.CanAssignJudge(chosenOne.JudgeID)) AndAlso (CaseObject.JudgeID <> chosenOne.JudgeID) Then
              Me.CaseObject.JudgeID = 0
              Me.CaseObject.CheckToIncrementAssignmentCounterForManuallyAssignedAssignMethod6Case(Me.CaseObject.JudgeID)
              Me.CaseObject.Save()

              Me.CaseObject.JudgeID = chosenOne.JudgeID
              Me.CaseObject.CheckToIncrementAssignmentCounterForManuallyAssignedAssignMethod6Case(Me.CaseObject.JudgeID)
              Me.CaseObject.Save()

              Exit Do

            End If

            ' The counter is checked before it is incremented, so up to 10001 draws are made
            ' before the loop gives up with a message.
            If tryTheCrucialLiftCount = 10000 Then
              MessageBox.Show("Failed to randomly assign a judge to this case.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
              Exit Do
            End If

            tryTheCrucialLiftCount += 1
          Loop
        End If

      End If

      Me.EnsureAllGroupsDisplayed()

    Catch ex As Exception
      CourtGlobal.ShowError(New ApplicationException("Error Trying to Add Case Party Type """ & GetString(psCasePartyTypeCode, "") & " to the case " & GetObjectName(Me.CaseObject) & ": " & ex.Message, ex), "")
    Finally
      Me._loading = False
    End Try
  End Sub

  ''' <summary>
  ''' Opens the party editor for a case party, optionally positioned on a sub-item. Parties with an
  ''' admin primary type, and the court type's default plaintiff, are refused with a message.
  ''' Changes are saved only on OK in an editable view. A judge edit also saves the case's JudgeID,
  ''' and PartyEdited is raised on the case.
  ''' </summary>
  Public Sub EditCaseParty(ByVal pcCaseParty As Business.cCaseParty, ByVal pSubItem As FENRIZABaseClassItem)
    Try

      If Not pcCaseParty.Party Is Nothing Then

        If pcCaseParty.Party.PrimaryPartyType <> String.Empty Then
          MessageBox.Show("Edits for admin party types must be performed through the party admin screen." & Environment.NewLine &
                          "Please contact a system administrator to perform the edits required for this party.", "Cannot Edit Party", MessageBoxButtons.OK, MessageBoxIcon.Error)
          Exit Sub
        ElseIf pcCaseParty.PartyID = CaseObject.CourtType.DefaultPlaintiffPartyID Then
          MessageBox.Show("Edits for default plaintiff  " & pcCaseParty.Party.DisplayName & " must be performed through the party admin screen." & Environment.NewLine &
                         "Please contact a system administrator to perform the edits required for this party.", "Cannot Edit Party", MessageBoxButtons.OK, MessageBoxIcon.Error)
          Exit Sub
        End If
      End If

      ' The wait cursor covers only the editor's loading and is cleared before the dialog is
      ' shown.
      Application.UseWaitCursor = True

      Using f As New frmEditParty(pcCaseParty.Party, Me.CaseObject)
        f.ReadOnly = Me.ReadOnly
        f.IsCaseParty = True
        f.CasePartyID = pcCaseParty.CasePartyID
        f.PartyTypeCode = pcCaseParty.CasePartyType
        f.LoadPartyInformation()

        Application.UseWaitCursor = False

        ' pSubItem selects the matching row in the editor by its table name and ID.
        If Not pSubItem Is Nothing Then
          f.SelectByTableNameIDField(pSubItem.GetTableName, pSubItem.ID, "")
        End If

        If f.ShowDialog = DialogResult.OK AndAlso Not Me.ReadOnly Then
          pcCaseParty.Party = f.Party
          pcCaseParty.Party.Save()

          If pcCaseParty.CasePartyType = "JDG" Then
            Me.CaseObject.JudgeID = pcCaseParty.PartyID
            Me.CaseObject.Save()
          End If

          Me.CaseObject.RaiseThePropertyChangedEvent(Me.CaseObject, New System.ComponentModel.PropertyChangedEventArgs("PartyEdited"))
        End If

      End Using

    Catch ex As Exception
      CourtGlobal.ShowError(New ApplicationException("Error Trying to Edit Case Party: " & GetObjectName(pcCaseParty) & " with subitem " & GetObjectName(pSubItem) & " in the case " & GetObjectName(Me.CaseObject) & ": " & ex.Message, ex), "")
    End Try
  End Sub

  ''' <summary>
  ''' Asks for confirmation, with No as the default button, then deletes the party together with its
  ''' attorneys and saves the collection. Removing the case's first defendant or first plaintiff
  ''' needs an override dialog when the court type allows only one of that role. Does nothing in
  ''' read-only mode.
  ''' </summary>
  Private Sub RemoveCaseParty(ByVal pcCaseParty As Business.cCaseParty)
    If Me.ReadOnly Then Exit Sub
    Try
      Me._loading = True

      ' Used only for the dialog title; an unknown type gives an empty description.
      Dim lpt As Business.cCasePartyType = GetCasePartyTypeByCasePartyTypeCode(pcCaseParty.CasePartyType)

      If MessageBox.Show("Are you sure you want to remove the party """ & pcCaseParty.DisplayName & """ from this case?", "Confirm Removal of " & If(Not lpt Is Nothing, lpt.Description, String.Empty), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
        Exit Sub
      End If
      Dim pid As Integer = pcCaseParty.CasePartyID
      Dim allowRemoval As Boolean = True
      If pcCaseParty.PartyID = Me.CaseObject.FirstDefendantID Then
        If CaseObject.CourtType.MaxDefendantCount = 1 Then
          Using f As New frmOverride(Me.CaseObject.ToBaseItem, "Remove defendant from case")
            If f.ShowDialog <> DialogResult.OK Then
              allowRemoval = False
            End If
          End Using
        End If
      ElseIf pcCaseParty.PartyID = CaseObject.FirstPlaintiffID Then
        If Me.CaseObject.CourtType.MaxPlaintiffCount = 1 Then
          Using f As New frmOverride(Me.CaseObject.ToBaseItem, "Remove plaintiff from case")
            If f.ShowDialog <> DialogResult.OK Then
              allowRemoval = False
            End If
          End Using
        End If
      End If

      If allowRemoval Then
        CaseObject.CaseParties.DeleteCasePartyAndAttorneys(pcCaseParty)
        RemoveFromPaging(pcCaseParty)
        CaseObject.CaseParties.Save()
      End If

      ' Only repaints; the group was already updated through RemoveFromPaging.
      Me.Refresh()
    Catch ex As Exception
      CourtGlobal.ShowError(New ApplicationException("Error Trying to Remove the Case Party: " & GetObjectName(pcCaseParty) & " in the case " & GetObjectName(Me.CaseObject) & ": " & ex.Message, ex), "")
    Finally
      _loading = False
    End Try
  End Sub

  ''' <summary>
  ''' Searches for an attorney and attaches it to the given parent party as a saved ATT case party.
  ''' A party already on the case as ATT is refused. When the selected party has exactly one active
  ''' attorney and the setting is on, the user is offered to deactivate it and make the new attorney
  ''' primary. Finally the case's first plaintiff or defendant, and that side's attorney, are filled
  ''' in while still 0.
  ''' </summary>
  Public Sub AddAttorney(ByVal pcParentCaseParty As Business.cCaseParty)
    Using f As New frmSearchParty("", "ATT")
      f.Text = "Add Attorney for " & pcParentCaseParty.ToString
      If f.ShowDialog = DialogResult.OK Then

        If CaseObject.CaseParties.ContainsPartyIDCasePartyType(f.Party.PartyID, "ATT") Then
          MessageBox.Show(String.Format("{0} has already been added as a {1} on this case.", CaseObject.CaseParties.GetByPartyID(f.Party.PartyID).DisplayName, "ATT"), String.Format("Cannot Add Duplicate {0}", "ATT"), MessageBoxButtons.OK, MessageBoxIcon.Information)
          Exit Sub
        End If

        ' Counts the selected party's attorneys that have no deactivation date, that is,
        ' Date.MinValue.
        Dim QtyActiveAttrysDeactivated As Integer = (From xcp In Me.CurrentCaseParty.Attorneys Where xcp.DeactivateDate = Date.MinValue).Count
        Dim AttryToDeactivate As String = String.Empty
        Dim ActiveAttry As Business.cCaseParty = Nothing
        If QtyActiveAttrysDeactivated = 1 Then '--- show prompt
          ActiveAttry = (From xcp In Me.CurrentCaseParty.Attorneys Where xcp.DeactivateDate = Date.MinValue).First
          AttryToDeactivate = ActiveAttry.DisplayName
        End If

        Dim cp As Business.cCaseParty = CaseObject.CaseParties.CreateNew()
        With cp
          ' The new sequence follows all existing attorneys, active or not. Example: two attorneys
          ' on the party give sequence 3.
          .PartySequence = Me.CurrentCaseParty.Attorneys.Count + 1
          .CasePartyType = "ATT"
          .ParentCasePartyID = pcParentCaseParty.CasePartyID
          .Party = f.Party
          .CaseID = Me.CaseObject.CaseID
          ' The sub-type is copied only when it is a known CasePartySubType lookup code.
          If f.Party.PrimaryPartySubType.Trim.Length > 0 AndAlso Not CourtGlobal.Globals.Lookups.GetByCodeLookupGroup(f.Party.PrimaryPartySubType, "CasePartySubType") Is Nothing Then
            .CasePartySubType = f.Party.PrimaryPartySubType
          End If
        End With

        ' These two assignments replace the values set in the With block: the type comes from the
        ' search dialog's PartyTypeCode and the parent from pcParentCaseParty.ID.
        cp.CasePartyType = f.PartyTypeCode
        cp.ParentCasePartyID = pcParentCaseParty.ID
        cp.Save()

        ' The attorney is saved first and then added to the case's collection.
        Me.CaseObject.CaseParties.Add(cp)

        If QtyActiveAttrysDeactivated = 1 AndAlso CourtGlobal.Globals.Settings.PromptForDeactivateOnSecondAttorney Then
          '--- prompt to deactivate attny
          Dim body As New System.Text.StringBuilder
          body.AppendLine($"Do you wish to deactivate {AttryToDeactivate}?")

          Dim actionTaken As DialogResult = MessageBox.Show(body.ToString, "Deactivate " & AttryToDeactivate & "?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
          If actionTaken = DialogResult.Yes Then
            Me.CurrentCaseParty.DeactivateAttorney(ActiveAttry)
            Me.CurrentCaseParty.MakeAttorneyPrimaryAttorney(cp)
          End If
        End If

        ' When the case has no first defendant or plaintiff yet, the attorney's parent fills that
        ' role. The next check then also records this attorney for that side if none is recorded.
        If pcParentCaseParty.CasePartyType = "DEF" AndAlso Me.CaseObject.FirstDefendantID = 0 Then
          Me.CaseObject.FirstDefendantID = pcParentCaseParty.PartyID
        ElseIf pcParentCaseParty.CasePartyType = "PLTF" AndAlso Me.CaseObject.FirstPlaintiffID = 0 Then
          Me.CaseObject.FirstPlaintiffID = pcParentCaseParty.PartyID
        End If

        If pcParentCaseParty.CasePartyType = "DEF" AndAlso Me.CaseObject.FirstDefendantID = pcParentCaseParty.PartyID AndAlso Me.CaseObject.DefendantAttorneyID = 0 Then
          Me.CaseObject.DefendantAttorneyID = cp.PartyID
        ElseIf pcParentCaseParty.CasePartyType = "PLTF" AndAlso Me.CaseObject.FirstPlaintiffID = pcParentCaseParty.PartyID AndAlso Me.CaseObject.PlaintiffAttorneyID = 0 Then
          Me.CaseObject.PlaintiffAttorneyID = cp.PartyID
        End If

        ' reset the detail cp
        If Not (Me._detail Is Nothing) Then
          Me._detail.CaseParty = Nothing
          Me._detail.CaseParty = Me.CurrentCaseParty
        End If

      End If
    End Using
  End Sub

  ''' <summary>
  ''' Uses the same lookup order as the CasePartyType property, but for any code: the case type
  ''' first when it has party types, then the court type. Returns Nothing when neither has the code.
  ''' </summary>
  Private Function GetCasePartyTypeByCasePartyTypeCode(casePartyTypeCode As String) As cCasePartyType
    'First, try to locate the case party type by the case type if the case has a case type, and it
    'has individual party types tied to it.

    Dim cpt As cCasePartyType = Nothing
    If (Me.CaseObject.CaseType IsNot Nothing) AndAlso (CaseObject.CaseType.CasePartyTypes.Count > 0) Then
      cpt = Me.CaseObject.CaseType.CasePartyTypes.GetByCasePartyType(casePartyTypeCode)
    End If

    If (cpt Is Nothing) AndAlso (Me.CaseObject.CourtType IsNot Nothing) AndAlso (Me.CaseObject.CourtType.CasePartyTypes.Count > 0) Then
      cpt = Me.CaseObject.CourtType.CasePartyTypes.GetByCasePartyType(casePartyTypeCode)
    End If

    Return cpt
  End Function

  ''' <summary>
  ''' Lets the user pick a division for the case. The list is the assigned judge's divisions when
  ''' there are any, otherwise the court type's, otherwise the case type's; with none, no dialog is
  ''' shown. It only sets DivisionID on the case and does not save it.
  ''' </summary>
  Private Sub SelectDivision()

    Using f As New DradaNo.frmLookup("", Nothing)
      Dim ld As Business.cDivisions = Nothing
      If Me.CaseObject.JudgeID > 0 AndAlso ((Not Me.CaseObject.Judge Is Nothing) AndAlso (CType(CaseObject.Judge, Business.cPartyJudge).Divisions.Count > 0)) Then
        ld = CType(Me.CaseObject.Judge, Business.cPartyJudge).Divisions
      ElseIf Me.CaseObject.CourtType.Divisions.Count > 0 Then
        ld = Me.CaseObject.CourtType.Divisions
      ElseIf (Not Me.CaseObject.CaseType Is Nothing) AndAlso (Me.CaseObject.CaseType.Divisions.Count > 0) Then
        ld = Me.CaseObject.CaseType.Divisions
      End If
      If Not ld Is Nothing Then
        f.DataSource = ld
        ' DivisionName is the visible column and DivisionID a hidden value column, so
        ' SelectedValue returns the ID.
        Dim colInfo As New DradaNo.FENRIZAColumnInfo("DivisionName")
        colInfo.Caption = "Division"
        colInfo.ShowOnSearch = False
        Dim colinfo2 As New DradaNo.FENRIZAColumnInfo("DivisionID")
        colinfo2.ShowOnSearch = False
        colinfo2.Hidden = True
        f.LookupControl.GridColumns.Add(colInfo)
        f.LookupControl.GridColumns.Add(colinfo2)
        f.LookupControl.ValueFieldName = "DivisionID"
        f.LookupControl.ShowSearch = True


        If f.ShowDialog() = DialogResult.OK Then
          Me.CaseObject.DivisionID = CIntFromObj(f.SelectedValue)
        End If
      End If
    End Using

  End Sub

  ''' <summary>
  ''' Imports mailing-list rows from a spreadsheet. Each chosen file is opened in a hidden Excel
  ''' instance and saved as CSV to a temporary path, then the CSV is parsed line by line into
  ''' MailImport objects. Rows with a name and a first address line are processed, then the
  ''' collection is reloaded and the view rebuilt. Does nothing when the file dialog is cancelled.
  ''' </summary>
  Private Sub ImportMailingList()
    Dim listToImport As List(Of String) = Nothing

    Using dlg As New OpenFileDialog
      dlg.Filter = "Supported Document Files (xls,xlsx)|*.xls;*.xlsx|Excel Documents (*.xls;*.xlsx)|*.xls;*.xlsx|All files (*.*)|*.*"
      dlg.Title = "Please navigate to the mailing list."
      If (dlg.ShowDialog() = DialogResult.OK) Then
        listToImport = dlg.FileNames.ToList()
      End If
    End Using

    If (listToImport Is Nothing) Then Exit Sub

    Dim fileToImport As String = String.Empty
    ' GetTempFileName creates an empty file; it is deleted so that Excel can save the CSV to that
    ' path.
    Dim tempfile As String = System.IO.Path.GetTempFileName
    Try
      System.IO.File.Delete(tempfile)
    Catch

    End Try

    Dim xlApp As Excel.Application = Nothing
    Dim xlBooks As Excel.Workbooks = Nothing
    Dim xlBook As Excel.Workbook = Nothing
    Dim mailImports As New List(Of MailImport)
    Dim mailImport As MailImport = Nothing

    For Each fileToImport In listToImport
      Dim excelPid As Integer = 0
      Try

        xlApp = New Excel.Application()
        xlApp.Visible = False
        ' Records the process ID behind Excel's main window, so the cleanup below ends only this
        ' instance.
        If xlApp.Hwnd <> 0 Then NativeMethods.GetWindowThreadProcessId(New IntPtr(xlApp.Hwnd), excelPid)
        xlBooks = xlApp.Workbooks
        ' Opens the workbook read-only.
        xlBook = xlBooks.Open(fileToImport, 0, True, 5, "", "", True, Excel.XlPlatform.xlWindows, vbTab, False, False, 0, False, 1, 0)
        ' Saving as xlCSV writes only the active sheet.
        xlBook.SaveAs(tempfile, Excel.XlFileFormat.xlCSV)
        xlBook.Close(False)
        xlBooks.Close()
        xlApp.Quit()

      Finally
        ' The COM references are released before looking for the process. The recorded Excel
        ' process is then killed if it is still running without a window title. Errors in this
        ' cleanup are ignored.
        ReleaseObject(xlBook)
        ReleaseObject(xlBooks)
        ReleaseObject(xlApp)
        Dim prcs() As System.Diagnostics.Process
        Dim PrcItm As System.Diagnostics.Process
        Try
          prcs = System.Diagnostics.Process.GetProcessesByName("EXCEL")
          For Each PrcItm In prcs
            If excelPid > 0 AndAlso PrcItm.Id = excelPid AndAlso PrcItm.MainWindowTitle.Length = 0 Then
              PrcItm.Kill()
            End If
          Next
        Catch : End Try
      End Try

      Dim line As String = String.Empty
      Dim linenum As Integer = 0
      Dim fields() As String = Nothing
      Dim quoteIndexes As New List(Of Integer)
      Dim quotesOpen As Boolean
      Dim riding As String = String.Empty
      Dim c As String
      Dim idx As Integer
      ' Parses the CSV. The first non-blank line is skipped as a header, commas inside quotes are
      ' protected before splitting, and each row of at least 8 fields becomes one MailImport.
      Using fin As New StreamReader(tempfile)
        line = String.Empty
        linenum = 0
        fields = Nothing
        quoteIndexes = New List(Of Integer)

        While Not fin.EndOfStream
          line = fin.ReadLine()
          If line Is Nothing Then Exit While
          ' Blank rows are skipped: a row counts as empty when two characters or fewer remain
          ' after removing commas. Example: the row "",, becomes "", which is two characters long.
          If line.Replace(",", "").Trim().Length <= 2 Then Continue While

          ' The first non-blank line is treated as the header.
          If linenum = 0 Then
            linenum += 1
            Continue While
          End If

          riding = String.Empty
          quotesOpen = False
          ' Toggles quotesOpen on each double quote and records the position of every comma met
          ' while it is open.
          For idx = 0 To line.Length - 1
            c = line.Substring(idx, 1)
            If c = """" Then
              quotesOpen = Not quotesOpen
            End If
            If c = "," Then
              If quotesOpen Then
                quoteIndexes.Add(idx)
              End If
            End If
          Next


          'Step 2 -  check for quoted fields.  if the field starts 
          'with a quote

          For i = quoteIndexes.Count - 1 To 0 Step -1
            ' Replaces the recorded commas with ~|~ from the last position back, so inserting
            ' three characters does not shift positions still to be replaced. Example: in
            ' a,"b,c",d the comma at index 4 becomes ~|~, giving a,"b~|~c",d.
            line = line.Substring(0, quoteIndexes(i)) & "~|~" & line.Substring(quoteIndexes(i) + 1, line.Length - (quoteIndexes(i) + 1))
          Next
          ' Cleared so that the next row starts with no recorded positions.
          quoteIndexes.Clear()

          fields = line.Split(",".ToCharArray, StringSplitOptions.None)
          ' Rows with fewer than 8 fields are skipped.
          If fields.Length < 8 Then
            Continue While
          End If
          For idx = 0 To fields.Length - 1
            ' Puts the protected commas back, drops apostrophes, and strips the first and last
            ' character when the field starts with a double quote.
            fields(idx) = fields(idx).Replace("~|~", ",")
            'Detect split fields, which are fields
            'which contain commas by being surrounded
            'by quotes
            fields(idx) = fields(idx).Replace("'", "")

            If fields(idx).StartsWith("""") AndAlso fields(idx).Length >= 2 Then
              fields(idx) = fields(idx).Substring(1, fields(idx).Length - 2)
            End If
          Next
          ' Rows of exactly 8 fields are passed as they are; longer rows are cut to their first 9
          ' fields. Example: a row of 11 fields passes 9 to ImportValues.
          Dim cnt As Integer = 9
          If fields.Length = 8 Then cnt = 8

          ' Each row gets its own MailImport tied to the current case.
          mailImport = New MailImport(Me.CaseObject.CaseID)
          Array.Resize(fields, cnt)
          mailImport.ImportValues(fields)
          mailImports.Add(mailImport)
        End While
        If fields IsNot Nothing Then
          Array.Resize(fields, 0)
        End If
      End Using
    Next
    ' The temporary CSV is removed after all files are read; a failed delete is ignored.
    Try
      System.IO.File.Delete(tempfile)
    Catch
    End Try

    If mailImports.Count > 0 Then
      For Each mi As MailImport In mailImports
        ' Rows without a name or a first address line are not processed.
        If Not mi Is Nothing AndAlso mi.Name.Trim.Length > 0 AndAlso mi.Address1.Trim.Length > 0 Then
          mi.Process()
        End If
      Next
      ' Reloads the collection, then reassigns it so the menu and groups are rebuilt.
      Me.CaseParties.Refresh()
      Me.CaseParties = Me.CaseParties
    End If
    mailImports.Clear()
    mailImports = Nothing
  End Sub

  ''' <summary>
  ''' Releases a COM reference, then forces a garbage collection whether or not the release
  ''' succeeded; a failed release is swallowed.
  ''' </summary>
  Private Shared Sub ReleaseObject(ByVal obj As Object)
    If Not obj Is Nothing Then
      Try
        System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
        obj = Nothing
      Catch
        obj = Nothing
      Finally
        GC.Collect()
      End Try
    End If
  End Sub


  ''' <summary>
  ''' Unhooks and disposes every cached group, including groups not currently shown, then clears the
  ''' lists and disposes the detail pane and the editor text box.
  ''' </summary>
  Private Sub ucCaseParties2_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
    If Not PartyTypeControls Is Nothing Then
      Dim p As ucCasePartiesGroup
      Dim pt As String = String.Empty
      For i = 0 To Me.PartyTypeControls.Keys.Count - 1
        pt = Me.PartyTypeControls.Keys(i)
        p = Me.PartyTypeControls(pt)
        RemoveHandler p.ColumnResized, AddressOf HandleColumnResized
        RemoveHandler p.ShowPartiesTab, AddressOf HandleShowPartiesTab
        RemoveHandler p.PartyTypeChanged, AddressOf HandlePartyTypeChanged
        p.Dispose()
      Next
      Me.PartyTypeControls.Clear()
    End If
    Me.PartyTypeControls = Nothing

    If Not Me.PartyTypeCounts Is Nothing Then
      Me.PartyTypeCounts.Clear()
    End If
    Me.PartyTypeCounts = Nothing

    If Not Me.Displayorder Is Nothing Then
      Me.Displayorder.Clear()
    End If
    Me.Displayorder = Nothing

    If Not Me._detail Is Nothing Then
      Me._detail.Dispose()
    End If
    Me._detail = Nothing

    If Not Me.ttbCourtAttorneyAndJudgeEditor Is Nothing Then
      Me.ttbCourtAttorneyAndJudgeEditor.Dispose()
    End If
    Me.ttbCourtAttorneyAndJudgeEditor = Nothing
    Me._caseParties = Nothing
    Me._case = Nothing
    Me._currentCaseParty = Nothing
  End Sub

End Class
