' Shows a case's parties in a flex grid grouped under one header row per case party type, and lets
' the user add, edit, remove, seal, expunge or mark confidential parties and change their
' attorney, witness type or judge. BindData rebuilds the grid from the bound collection, taking
' party types from the case type first and then any court-type types not yet shown.
' RefreshPartiesNow wraps that rebuild and restores the row position, and most edits end by
' calling it. Selecting a party row sets CurrentCaseParty, feeds an embedded detail panel and
' raises CasePartySelected. Keyboard, mouse, toolbar and context-menu actions all lead to the same
' AddParty, AddAttorney, EditCaseParty and RemoveCaseParty methods, and the shared _loading flag
' mutes selection and toolbar handling while rows or data are being changed.
Imports System.ComponentModel
Imports FENRIZA.Court.Business
Imports FENRIZA.InCourt
Imports FENRIZA.DradaNo
Imports FENRIZA.DradaNo.Events
Imports FENRIZA.Court.CourtControls
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.WelcomeNode
Imports FENRIZA.SharedRemoting
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinToolbars
Imports FENRIZALib
Imports FENRIZALib.Conversion
Imports FENRIZALib.StringUtils

Partial Public Class myCaseParties
    Inherits FENRIZABaseCollectionUC

#Region "Declarations"
    ''' <summary>
    ''' Column indexes compared against e.Col and fg.Col in fg_StartEdit, fg_AfterEdit and
    ''' fg_KeyDown to tell which cell is being edited or looked up, so they must match the grid's
    ''' column order.
    ''' </summary>
    Public Enum GridColumns
        PartyDetail = 0
        PartyType = 1
    End Enum


    Private WithEvents _caseParties As cCaseParties
    ''' <summary>
    ''' Detail panel for the selected party. fg_SelChange creates it on the first selection and
    ''' docks it in pnlDetails. Its AttorneyChanged event rebuilds this grid, and the ReadOnly
    ''' setter toggles editing on its grid.
    ''' </summary>
    Private WithEvents _detail As myCasePartyDetail
    ''' <summary>
    ''' Arguments of the most recent context-menu request. SetContextMenu reads its ParentObject,
    ''' and HandleMenuClick later acts on its RequestObject and ParentObject, so a menu click works
    ''' on the object the menu was opened for rather than on whatever row is current when the click
    ''' arrives.
    ''' </summary>
    Private _LastContextMenuEventArgs As ContextMenuRequestedEventArgs
    ''' <summary>
    ''' True while the grid is rebuilt or a party is added or removed; fg_SelChange and
    ''' utmMain_ToolClick do nothing while it is set. It starts True so that grid events raised
    ''' during construction are ignored until the CaseParties setter finishes binding.
    ''' </summary>
    Private _loading As Boolean = True
    ''' <summary>
    ''' Created once in CreateStyles: the header style for category rows and two alternating styles
    ''' for party rows. AddCategoryRow and AddPartyRow assign them, so CreateStyles must run before
    ''' any rows are added.
    ''' </summary>
    Private _headerStyle As CellStyle
    Private _itemStyleA As CellStyle
    Private _itemStyleB As CellStyle
    ''' <summary>
    ''' Row the grid cursor last settled on in fg_RowColChange. Comparing it with the new row tells
    ''' that handler whether the user moved down (search downward for a party row) or up (search
    ''' upward). Starting at -1 makes the first move search downward.
    ''' </summary>
    Private _priorRow As Integer = -1
    ''' <summary>
    ''' Case party of the selected row. fg_SelChange sets it from the row's UserData, and
    ''' fg_AfterEdit may replace it with the collection's own instance after a party swap.
    ''' </summary>
    Private _currentCaseParty As cCaseParty
    ''' <summary>
    ''' One text box serves as the grid's custom cell editor for both judge and attorney cells.
    ''' InitializeAttorneyEditor reconfigures it before every edit, and its Tag ("JDG" or "ATT")
    ''' tells the lookup handler which party search to open.
    ''' </summary>
    Private WithEvents ttbCourtAttorneyAndJudgeEditor As New FENRIZAIndTranslatedTextBox()

#End Region


#Region "Constructors"

    ''' <summary>
    ''' Order matters: InitializeComponent must create fg and utmMain before CreateStyles registers
    ''' grid styles and PopulateAddPartyTypesMenu adds toolbar buttons. PopulateAddPartyTypesMenu
    ''' reads CaseObject through ClassObject, so it relies on the base constructor having received
    ''' the collection. Assigning CaseParties last binds the rows only after the styles they use
    ''' exist.
    ''' </summary>
    Public Sub New(ByVal pcCaseParties As cCaseParties)

        MyBase.New(pcCaseParties)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        CreateStyles()
        PopulateAddPartyTypesMenu()
        Me.CaseParties = pcCaseParties
    End Sub

#End Region


#Region "Properties"

    ''' <summary>
    ''' The collection is stored in the base class's ClassObject. The setter detaches both change
    ''' handlers from the old collection before swapping, so a replaced collection no longer calls
    ''' HandleChildPartyChanged. It then rebinds with _loading set and attaches the handlers to the
    ''' new collection.
    ''' </summary>
    Public Property CaseParties() As cCaseParties
        Get
            Return ClassObject
        End Get
        Set(ByVal Value As cCaseParties)
            If Not CaseParties Is Nothing Then
                RemoveHandler CaseParties.ChildPartyChanged, AddressOf HandleChildPartyChanged
                RemoveHandler CaseParties.ChildOfChildPartyChanged, AddressOf HandleChildPartyChanged
            End If
            ClassObject = Value
            _loading = True
            BindData()
            If Not CaseParties Is Nothing Then
                ' Direct child changes and changes further down the party hierarchy both go to the
                ' same handler, which filters by item type itself.
                AddHandler CaseParties.ChildPartyChanged, AddressOf HandleChildPartyChanged
                AddHandler CaseParties.ChildOfChildPartyChanged, AddressOf HandleChildPartyChanged
            End If
            ' BindData already clears _loading before it selects the first party row, so that
            ' selection reaches the detail panel. This line also covers a collection with no
            ' parent case, where BindData does nothing.
            _loading = False
        End Set
    End Property


    ''' <summary>
    ''' Parent case of the bound collection, or Nothing when no collection is bound. Nearly every
    ''' method below reads case-level IDs (judge, first plaintiff and defendant, their attorneys)
    ''' from it.
    ''' </summary>
    Public ReadOnly Property CaseObject() As cCase
        Get
            If Not CaseParties Is Nothing Then
                Return CaseParties.ParentCase
            Else
                Return Nothing
            End If
        End Get
    End Property


    Public Property CurrentCaseParty() As cCaseParty
        Get
            Return _currentCaseParty
        End Get
        Set(ByVal Value As cCaseParty)
            _currentCaseParty = Value
        End Set
    End Property


    ''' <summary>
    ''' Resolves the type definition of CurrentCaseParty, preferring the case type's list and
    ''' falling back to the court type's list. An empty case-type list is skipped, so a court-level
    ''' definition is used instead. It returns Nothing when there is no case or neither list has the
    ''' code. It reads CurrentCaseParty.CasePartyType, so a party must be selected whenever a case
    ''' is bound.
    ''' </summary>
    Public ReadOnly Property CasePartyType() As cCasePartyType
        Get
            Dim lcCasePartyType As cCasePartyType = Nothing

            If Not CaseObject Is Nothing Then
                If Not CaseObject.CaseType Is Nothing AndAlso CaseObject.CaseType.CasePartyTypes.Count > 0 Then
                    lcCasePartyType = CaseObject.CaseType.CasePartyTypes.GetByCasePartyType(CurrentCaseParty.CasePartyType)
                End If
                If lcCasePartyType Is Nothing AndAlso Not CaseObject.CourtType Is Nothing AndAlso CaseObject.CourtType.CasePartyTypes.Count > 0 Then
                    lcCasePartyType = CaseObject.CourtType.CasePartyTypes.GetByCasePartyType(CurrentCaseParty.CasePartyType)
                End If
            End If
            Return lcCasePartyType
        End Get
    End Property

#End Region

#Region "Events"

    ''' <summary>
    ''' Raised by fg_SelChange after the detail panel has been given the newly selected party;
    ''' SelectParty in this class handles it to enable or disable the Add Attorney tool.
    ''' </summary>
    Public Event CasePartySelected As EventHandler

    ''' <summary>
    ''' The Attorney column shows the party's attorney, so an attorney change made in the detail
    ''' panel needs a full rebuild to appear here.
    ''' </summary>
    Private Sub HandleDetailAttorneyChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _detail.AttorneyChanged
        RefreshPartiesNow()
    End Sub

#End Region

#Region "Content Refresh Subs"

    ''' <summary>
    ''' Suspends and disables the grid during the rebuild and shows the wait cursor. The prior
    ''' position is restored by row index, not by party: if the grid had 10 rows and the user was on
    ''' row 5, row 5 is selected again even if a different party now sits there. If the rebuilt grid
    ''' is shorter than the old row index, the selection BindData made is left in place.
    ''' </summary>
    Private Sub RefreshPartiesNow()
        Application.UseWaitCursor = True
        fg.SuspendLayout()
        fg.Enabled = False
        Dim priorRow As Integer = fg.Row
        BindData()
        fg.ResumeLayout()
        fg.Enabled = True
        ' Selecting a row raises the grid's selection events, so fg_RowColChange can move off a
        ' header or spacer row and fg_SelChange reloads the detail panel.
        If priorRow < fg.Rows.Count Then fg.Select(priorRow, 0)
        Application.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Rebuilds every grid row and does nothing when no case is bound. It keeps the fixed row,
    ''' groups parties under a category row per party type, orders types by PresentationOrder and
    ''' parties by PartySequence, and bands the rows within each group. Case-type party types come
    ''' first; court-type types follow only when the case type did not already show them. Types with
    ''' no parties get no category row.
    ''' </summary>
    Private Sub BindData()
        If Not CaseObject Is Nothing Then
            ' Visibility of the party alert tool is recomputed from the current user's rights on
            ' every rebind.
            utmMain.Tools("ManagePartyAlert").SharedProps.Visible = CourtGlobal.CurrentUser.Rights.OnlyCanAccess("CasePartyAlertManagement")
            ' fg_SelChange ignores selection changes while rows are being removed and added.
            _loading = True                    'to avoid convert (grid binding) refreshing grid on property change
            ' Setting the row count to 1 drops every data row and keeps only the fixed header row.
            fg.Rows.Count = 1                  ' clear the rows & re-add header row

            ' Toggles between 0 and 1 for each party in a group to choose the banded style, and is
            ' reset to 0 after each group so every group starts the same way. A party whose Party
            ' is Nothing gets no row but still flips the toggle.
            Dim liRowCount As Integer = 0
            Dim liCasePartyTypeCounter As Integer = 0
            Dim liCasePartyCounter As Integer = 0
            Dim loCaseParties As List(Of cCaseParty) = Nothing

            Dim lcCasePartyType As cCasePartyType = Nothing
            Dim lcChildCaseParty As cCaseParty = Nothing

            ' Codes of the types shown from the case-type list; the court-type pass checks it so a
            ' type defined at both levels appears only once.
            Dim ShownCasePartyTypeList As New List(Of String)
            Dim DefaultSorter As New GenericSorter(Of cCaseParty)

            DefaultSorter.SortString = "PartySequence"

            ' Sorting the whole collection by primary party type and then sequence gives a stable
            ' base order before each type's parties are fetched and sorted again below.
            CaseParties.Sort("PrimaryPartyType, PartySequence")

            'First get case party types from the specific case type, if there is one
            If Not CaseObject.CaseType Is Nothing Then
                If CaseObject.CaseType.CasePartyTypes.Count > 0 Then
                    ' The case type's definitions are sorted in place by PresentationOrder, and
                    ' that order decides the order of the category groups in the grid.
                    CaseObject.CaseType.CasePartyTypes.Sort("PresentationOrder")
                    For liCasePartyTypeCounter = 0 To CaseObject.CaseType.CasePartyTypes.Count - 1
                        lcCasePartyType = CaseObject.CaseType.CasePartyTypes.Items(liCasePartyTypeCounter)
                        ' Attorneys are not a group of their own; each attorney's name appears in
                        ' the Attorney column of the party row it belongs to, as AddPartyRow
                        ' builds it.
                        If lcCasePartyType.CasePartyType <> "ATT" Then 'We do not want to display attorney as a top level case party type.
                            'Get all the parties of this case type
                            loCaseParties = CaseParties.GetPartiesByCasePartyType(lcCasePartyType.CasePartyType)

                            'Sort them just in case...
                            loCaseParties.Sort(DefaultSorter)

                            'Only add type if case parties of that type exist
                            If loCaseParties.Count > 0 Then
                                ShownCasePartyTypeList.Add(lcCasePartyType.CasePartyType)
                                AddCategoryRow(lcCasePartyType)
                                For liCasePartyCounter = 0 To loCaseParties.Count - 1
                                    lcChildCaseParty = loCaseParties(liCasePartyCounter)
                                    If lcChildCaseParty.ParentCaseParties Is Nothing AndAlso Not CaseParties.Contains(lcChildCaseParty) Then
                                        CaseParties.Add(lcChildCaseParty) 'keep the parent case parties collection linked to the case parties collection
                                    End If
                                    If Not lcChildCaseParty.Party Is Nothing Then
                                        lcChildCaseParty.Party.SortPartyNames()
                                        ' alt is True when the toggle is 0, and AddPartyRow gives
                                        ' alt rows _itemStyleB. A group of three parties is
                                        ' therefore styled B, A, B, and the next group starts with
                                        ' B again.
                                        Me.AddPartyRow(lcChildCaseParty, lcCasePartyType, liRowCount = 0)
                                    End If
                                    If liRowCount = 1 Then
                                        liRowCount = 0
                                    Else
                                        liRowCount = 1
                                    End If
                                Next
                                liRowCount = 0
                            End If
                        End If
                    Next liCasePartyTypeCounter
                End If
            End If

            'Now do the same for the generic court type
            'Next get case party types from the generic court type
            If Not CaseObject.CourtType Is Nothing Then
                If CaseObject.CourtType.CasePartyTypes.Count > 0 Then
                    ' Same PresentationOrder sort for the court type's list, so groups added in
                    ' this second pass follow the court's order after all case-type groups.
                    CaseObject.CourtType.CasePartyTypes.Sort("PresentationOrder")
                    For liCasePartyTypeCounter = 0 To CaseObject.CourtType.CasePartyTypes.Count - 1
                        lcCasePartyType = CaseObject.CourtType.CasePartyTypes.Items(liCasePartyTypeCounter)
                        ' Skips types already displayed from the case-type list; only court-level
                        ' types the case type does not define get their own group here.
                        If Not ShownCasePartyTypeList.Contains(lcCasePartyType.CasePartyType) Then
                            If lcCasePartyType.CasePartyType <> "ATT" Then 'We do not want to display attorney as a top level case party type.
                                'Get all the parties of this case type
                                loCaseParties = CaseParties.GetPartiesByCasePartyType(lcCasePartyType.CasePartyType)

                                'Sort them just in case...
                                loCaseParties.Sort(DefaultSorter)

                                'Only add type if case parties of that type exist
                                If loCaseParties.Count > 0 Then
                                    AddCategoryRow(lcCasePartyType)
                                    For liCasePartyCounter = 0 To loCaseParties.Count - 1
                                        lcChildCaseParty = loCaseParties(liCasePartyCounter)
                                        If lcChildCaseParty.ParentCaseParties Is Nothing AndAlso Not CaseParties.Contains(lcChildCaseParty) Then
                                            CaseParties.Add(lcChildCaseParty) 'keep the parent case parties collection linked to the case parties collection
                                        End If
                                        If Not lcChildCaseParty.Party Is Nothing Then
                                            lcChildCaseParty.Party.SortPartyNames()
                                            Me.AddPartyRow(lcChildCaseParty, lcCasePartyType, liRowCount = 0)
                                        End If
                                        If liRowCount = 1 Then
                                            liRowCount = 0
                                        Else
                                            liRowCount = 1
                                        End If
                                    Next
                                    liRowCount = 0
                                End If
                            End If
                        End If
                    Next liCasePartyTypeCounter
                End If
            End If

            ShownCasePartyTypeList.Clear()
            ShownCasePartyTypeList = Nothing

            _loading = False

            ' When the selection is on the fixed row or the first data row, it moves to the first
            ' row that holds a case party. For example, with row 0 fixed, row 1 the "Plaintiff"
            ' category and row 2 a plaintiff, row 2 is selected. This runs after _loading is
            ' cleared, so the detail panel is loaded.
            If fg.RowSel <= 1 Then
                For liCasePartyCounter = 1 To fg.Rows.Count - 1
                    If TypeOf fg.Rows(liCasePartyCounter).UserData Is cCaseParty Then
                        fg.Select(liCasePartyCounter, 0)
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub


    ''' <summary>
    ''' Adds a group's category row. Before every group except the first, a 12-pixel blank spacer
    ''' row is inserted; the count test is above 2 because the fixed row plus at least one category
    ''' row must already exist. The category row repeats the description in every column so merging
    ''' can span it across the grid. Neither row gets UserData, so selection handlers treat them as
    ''' non-party rows.
    ''' </summary>
    Private Sub AddCategoryRow(ByVal cpt As cCasePartyType)
        'add bottom border (2 row)
        If fg.Rows.Count > 2 Then
            Dim lrRow As Row
            lrRow = fg.Rows.Add
            lrRow.AllowMerging = True
            lrRow.Height = 12
            For c As Integer = 0 To fg.Cols.Count - 1
                lrRow.Item(c) = ""
            Next
        End If

        'add header row
        Dim Rw As C1.Win.C1FlexGrid.Row
        Rw = fg.Rows.Add()
        Dim lImage As Image

        Rw.AllowMerging = True
        Rw.Style = _headerStyle

        ' One icon is fetched per group and set on every cell of the merged row.
        lImage = GetCategoryImage(cpt.CasePartyType)

        For x As Integer = 0 To fg.Cols.Count - 1
            Rw(x) = cpt.Description

            fg.SetCellImage(Rw.Index, x, lImage)
        Next

    End Sub


    ''' <summary>
    ''' Adds one party row and does nothing when the case party has no Party. The case party is
    ''' stored in the row's UserData, which is how the selection handlers and fg_RowColChange
    ''' recognize party rows. The name cell is the display name followed by the PartyID in
    ''' parentheses, for example "X (42)". The Attorney column depends on the party type, and
    ''' witness rows use it for the witness type instead.
    ''' </summary>
    Private Sub AddPartyRow(ByVal caseParty As cCaseParty, ByVal cpt As cCasePartyType, ByVal alt As Boolean)

        If caseParty.Party Is Nothing Then
            Exit Sub
        End If

        Dim Rw As C1.Win.C1FlexGrid.Row
        Rw = fg.Rows.Add()

        If alt Then
            Rw.Style = _itemStyleB
        Else
            Rw.Style = _itemStyleA
        End If

        Rw.UserData = caseParty  'if exists

        Dim lcString As String = String.Empty

        ' If DisplayName throws a NullReferenceException the placeholder is used; the Finally
        ' block appends the PartyID in either case, giving "No Party Name (42)" for PartyID 42.
        Try
            lcString = caseParty.DisplayName
        Catch ex As NullReferenceException
            lcString = "No Party Name"
        Finally
            lcString = lcString & " (" & caseParty.PartyID.ToString & ")"
            Rw.Item("PartyName") = lcString
        End Try

        ' Only types that allow attorneys show one; for other types the Attorney column is
        ' blanked.
        If cpt.AllowAttorney Then
            Dim attorneys As List(Of cCaseParty) = caseParty.Attorneys

            If Not attorneys Is Nothing AndAlso attorneys.Count > 0 Then
                Dim lcAttorneyName As String = String.Empty
                ' Select Case True takes the first Case whose expression is True, so Case Else
                ' runs only when no case is bound.
                Select Case True
                    Case Not Me.CaseObject Is Nothing
                        ' The case's first defendant and first plaintiff show the attorney the
                        ' case itself names (DefendantAttorneyID or PlaintiffAttorneyID); every
                        ' other party shows its first active attorney.
                        If Me.CaseObject.FirstDefendantID = caseParty.PartyID Then
                            SetAttorneyByCaseAttorneyID(Rw, Me.CaseObject.DefendantAttorneyID, attorneys)
                        ElseIf Me.CaseObject.FirstPlaintiffID = caseParty.PartyID Then
                            SetAttorneyByCaseAttorneyID(Rw, Me.CaseObject.PlaintiffAttorneyID, attorneys)
                        Else
                            SetAttorneyByFirstNotDeactivated(Rw, attorneys)
                        End If
                    Case Else
                        SetAttorneyByFirstNotDeactivated(Rw, attorneys)
                End Select
            Else
                Rw.Item("Attorney") = String.Empty
            End If
        Else
            Rw.Item("Attorney") = String.Empty
        End If

        ' For witness rows the Attorney column is reused for the witness type: CasePartySubType is
        ' looked up as a code in the "WitnessType" group and its description overrides any
        ' attorney text set above.
        If cpt.CasePartyType = "WIT" Then
            Dim witTypeLookup As cLookup = CourtGlobal.Globals.Lookups.GetByCode(caseParty.CasePartySubType, "WitnessType")
            If Not witTypeLookup Is Nothing Then
                Rw.Item("Attorney") = witTypeLookup.Description
            Else
                Rw.Item("Attorney") = String.Empty
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the name of the first attorney whose DeactivateDate is Date.MinValue, the value this
    ''' file uses for "active". With attorneys [deactivated A, active B, active C] the cell shows B.
    ''' If every attorney is deactivated the cell stays empty. The Finally block writes the name
    ''' before Exit For takes effect, and a NullReferenceException from DisplayName gives "No Party
    ''' Name".
    ''' </summary>
    Private Sub SetAttorneyByFirstNotDeactivated(ByVal row As C1.Win.C1FlexGrid.Row, ByVal attorneys As List(Of cCaseParty))
        Dim lcAttorneyName As String = String.Empty
        row.Item("Attorney") = String.Empty

        For i As Integer = 0 To attorneys.Count - 1
            If attorneys(i).DeactivateDate = Date.MinValue Then
                Try
                    'the primary attorney remains first in the collection and should be selected before deactivated attorneys
                    lcAttorneyName = attorneys(i).DisplayName
                    Exit For
                Catch ex As NullReferenceException
                    lcAttorneyName = "No Party Name"
                    Exit For
                Finally
                    row.Item("Attorney") = lcAttorneyName
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' Looks for the attorney whose PartyID equals the case-level attorney ID. If that attorney is
    ''' missing or deactivated, the cell is blank; this method does not fall back to another
    ''' attorney.
    ''' </summary>
    Private Sub SetAttorneyByCaseAttorneyID(ByVal row As C1.Win.C1FlexGrid.Row, ByVal attorneyID As Integer, ByVal attorneys As List(Of cCaseParty))
        Dim selectedAttorney As cCaseParty = attorneys.FirstOrDefault(Function(attorney) attorney.PartyID = attorneyID)
        If Not selectedAttorney Is Nothing AndAlso selectedAttorney.DeactivateDate = Date.MinValue Then
            row.Item("Attorney") = selectedAttorney.DisplayName
        Else
            row.Item("Attorney") = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Maps a party type code to a 16x16 header icon. The first Case leaves the blank bitmap for
    ''' its six codes, so those headers show no icon. Codes not listed get the generic party icon.
    ''' </summary>
    Private Function GetCategoryImage(ByVal code As String) As Image
        Dim img As Image = New Bitmap(16, 16)
        Select Case code
            Case "AGCY", "BD", "BI", "CTY", "SCH", "SYS"
            Case "CLK", "CTYCLK" : img = My.Resources.UserHomeFemaleEdit_16
            Case "DEF" : img = My.Resources.party_other_16
            Case "EMP" : img = My.Resources.party_other_16
            Case "JDG" : img = My.Resources.party_judge_16
            Case "ATT", "LF" : img = My.Resources.party_attorney_16
            Case "OFF" : img = My.Resources.party_officer_16
            Case "PG" : img = My.Resources.party_other_16
            Case "PLTF" : img = My.Resources.party_other_16
            Case "WIT", "VICT" : img = My.Resources.party_other_16
            Case Else : img = My.Resources.party_other_16
        End Select
        Return img
    End Function


    ''' <summary>
    ''' Registers three named styles on the grid. The two item styles differ only in BackColor,
    ''' which produces the banding, and they share a dotted horizontal border between rows.
    ''' </summary>
    Private Sub CreateStyles()

        _headerStyle = fg.Styles.Add("HeaderStyle")
        _itemStyleA = fg.Styles.Add("ItemStyleA")
        _itemStyleB = fg.Styles.Add("ItemStyleB")

        With _headerStyle
            .Font = New Font("Tahoma", 8, FontStyle.Bold)
            .ForeColor = Color.FromArgb(21, 66, 139)
            .ImageAlign = ImageAlignEnum.LeftCenter
            .ImageSpacing = 5
            .BackgroundImage = My.Resources.gridPartiesHeader
            .BackgroundImageLayout = ImageAlignEnum.TileStretch
        End With

        With _itemStyleA
            .BackColor = Color.White
            .Border.Color = Color.FromArgb(127, 157, 185)
            .Border.Direction = BorderDirEnum.Horizontal
            .Border.Style = BorderStyleEnum.Dotted
            .Border.Width = 1
        End With

        With _itemStyleB
            .BackColor = Color.AliceBlue
            .Border.Color = Color.FromArgb(127, 157, 185)
            .Border.Direction = BorderDirEnum.Horizontal
            .Border.Style = BorderStyleEnum.Dotted
            .Border.Width = 1
        End With
    End Sub

#End Region


#Region "Event Handling"

    ''' <summary>
    ''' Handles changes reported by the bound collection for a case party or party. When the case
    ''' has citations not yet sent to TCATS, citations are revalidated, but only if the changed
    ''' party is a defendant and the changed property is one cParty.IsTcatsField accepts. PartyID is
    ''' read through FieldByName because e.Item can be either a cCaseParty or a cParty.
    ''' </summary>
    Private Sub HandleChildPartyChanged(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.BaseItemChangedEventArgs)
        If TypeOf e.Item Is cCaseParty OrElse TypeOf e.Item Is cParty Then
            If Not Me.CaseObject Is Nothing AndAlso CaseObject.Citations.Count > 0 AndAlso CaseObject.Citations.CountNotSentToTCATS > 0 Then
                Dim partyId As Integer = CIntFromObj(e.Item.FieldByName("PartyID"))
                If CaseObject.CaseParties.ContainsPartyID(partyId) Then
                    Dim party As cCaseParty = Me.CaseParties.GetByPartyID(partyId)
                    If Not party Is Nothing AndAlso party.CasePartyType = "DEF" AndAlso cParty.IsTcatsField(e.PropertyName) Then
                        CaseObject.Citations.ValidateForTCATS()
                    End If
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Keeps the grid cursor off category and spacer rows. When the new row has no case party, it
    ''' searches downward if the user moved down or stayed, and upward if they moved up. If the
    ''' first search finds nothing, _priorRow is pushed past the current row to reverse the
    ''' direction and the loop runs once more. loop_counter reaching 2 ends the loop, so at most two
    ''' passes run. The settled row is then stored for the next move.
    ''' </summary>
    Private Sub fg_RowColChange(sender As Object, e As EventArgs) Handles fg.RowColChange
        'Suppress spurrious selects caused by custom group rows merged with party rows
        'If you had 200 parties, this could take a long time if select the 1st party and you were at the end of the list!
        If fg.Row >= fg.Rows.Fixed Then
            If Not TypeOf fg.Rows(fg.Row).UserData Is cCaseParty Then
                'Find first party below current position
                Dim loop_counter As Integer = 1
                ' loop_counter is an Integer used as the loop condition, so the loop runs while it
                ' is nonzero; 0 means a party row was found.
                While loop_counter
                    If _priorRow <= fg.Row Then
                        ' Example: the cursor was on row 3 and moves to spacer row 4. Rows 5
                        ' (category) and 6 (party) are checked, and fg.Row becomes 6.
                        For i As Integer = fg.Row + 1 To fg.Rows.Count - 1
                            If TypeOf fg.Rows(i).UserData Is cCaseParty Then
                                fg.Row = i
                                loop_counter = 0
                            End If
                            If loop_counter = 0 Then Exit For
                        Next
                    Else
                        For i As Integer = fg.Row - 1 To 0 Step -1
                            If TypeOf fg.Rows(i).UserData Is cCaseParty Then
                                fg.Row = i
                                loop_counter = 0
                            End If
                            If loop_counter = 0 Then Exit For
                        Next
                    End If
                    'If nothing found below current position, look above (need to set loop_counter = 1 prior to execution)
                    If loop_counter > 0 Then
                        If loop_counter = 2 Then Exit While 'avoid endless loop
                        If _priorRow <= fg.Row Then
                            _priorRow = fg.Row + 1
                        Else
                            _priorRow = fg.Row - 1
                        End If

                        loop_counter += 1
                    End If
                End While
            End If
            _priorRow = fg.Row
        End If
    End Sub

    ''' <summary>
    ''' Ignored while _loading is set. For a row whose UserData is set (only party rows have it), it
    ''' makes that party current, creates the detail panel on first use, hands the party to the
    ''' panel and raises CasePartySelected. Both arguments are Nothing only when called from
    ''' Refresh; in that case the party's child collections are nullified before the detail panel
    ''' gets it.
    ''' </summary>
    Private Sub fg_SelChange(sender As Object, e As EventArgs) Handles fg.SelChange
        If Not _loading Then

            If fg.Row >= 0 AndAlso Not fg.Rows(fg.Row).UserData Is Nothing Then
                CurrentCaseParty = fg.Rows(fg.Row).UserData
                If _detail Is Nothing Then
                    _detail = New myCasePartyDetail(CurrentCaseParty)
                    _detail.Dock = DockStyle.Fill
                    ' The detail grid's editing follows this control's read-only state at
                    ' creation; the ReadOnly setter keeps it in sync afterwards.
                    _detail.fg.AllowEditing = Not Me.ReadOnly
                    pnlDetails.Controls.Add(_detail)
                End If
                If sender Is Nothing AndAlso e Is Nothing Then CurrentCaseParty.NullifyChildCollections()
                _detail.CaseParty = CurrentCaseParty
                RaiseEvent CasePartySelected(Me, EventArgs.Empty)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Chooses the editor, or cancels the edit, for the cell about to be edited. In the party
    ''' column, only judges and attorneys get the lookup editor; a party whose Party is Nothing is
    ''' treated as an attorney. In the type column, attorney rows get a combo of sub-types, witness
    ''' rows a combo of witness types, and other types that allow attorneys get the lookup editor
    ''' for picking their attorney. Every other column is read-only.
    ''' </summary>
    Private Sub fg_StartEdit(sender As Object, e As RowColEventArgs) Handles fg.StartEdit
        Select Case e.Col
            Case GridColumns.PartyDetail
                Dim lcs As String = ""

                If CurrentCaseParty.Party Is Nothing Then
                    lcs = "ATT"
                Else
                    lcs = CurrentCaseParty.Party.PrimaryPartyType
                End If

                If lcs = "ATT" OrElse lcs = "JDG" Then
                    InitializeAttorneyEditor()
                    fg.Editor = ttbCourtAttorneyAndJudgeEditor
                Else
                    e.Cancel = True
                End If

            Case GridColumns.PartyType
                If Not CasePartyType Is Nothing Then
                    If CasePartyType.CasePartyType = "ATT" Then
                        fg.Cols(GridColumns.PartyType).ComboList = GetComboList()
                    ElseIf CasePartyType.CasePartyType = "WIT" Then
                        fg.Cols(GridColumns.PartyType).ComboList = GetWitnessTypeComboList()
                    Else
                        If CasePartyType.AllowAttorney Then
                            InitializeAttorneyEditor()
                            fg.Editor = ttbCourtAttorneyAndJudgeEditor
                        Else
                            e.Cancel = True
                        End If
                    End If
                End If

            Case Else : e.Cancel = True
        End Select
    End Sub

    ''' <summary>
    ''' Applies a finished cell edit to the data and ends by rebuilding the grid. For witnesses the
    ''' chosen description is mapped back to a lookup code. For types that allow attorneys, the cell
    ''' text is the chosen attorney's PartyID, placed there by the lookup editor. In the party
    ''' column the text is the new PartyID for the row's party.
    ''' </summary>
    Private Sub fg_AfterEdit(sender As Object, e As RowColEventArgs) Handles fg.AfterEdit
        Dim text As String = Convert.ToString(fg.Rows(e.Row).Item(e.Col))
        Dim value As Integer

        Select Case e.Col
            Case GridColumns.PartyType
                ' The combo shows descriptions, so the selection is looked up by description in
                ' the "WitnessType" group to get the code stored in CasePartySubType. An unmatched
                ' text changes nothing.
                If CurrentCaseParty.CasePartyType = "WIT" Then
                    Dim lk As cLookup = Nothing
                    lk = CourtGlobal.Globals.Lookups.GetByDescription(text, "WitnessType")

                    If Not (lk Is Nothing) Then
                        CurrentCaseParty.CasePartySubType = lk.Code
                        CurrentCaseParty.Save()
                        RefreshPartiesNow()
                    End If
                ElseIf Me.CasePartyType.AllowAttorney Then
                    Dim AttorneyType As cCasePartyType = CourtGlobal.Globals.CasePartyTypes.GetByCasePartyType("ATT")
                    Dim AttorneyID As Integer = CIntFromObj(text)

                    ' A PartyID of 0 (nothing chosen) or the party's own ID is rejected, and the
                    ' rebuild restores the cell from data.
                    If AttorneyID = CurrentCaseParty.PartyID OrElse _
                            AttorneyID = 0 Then
                        e.Cancel = True
                        RefreshPartiesNow()
                        Exit Sub
                    End If

                    Dim caseAttorney As cCaseParty = Nothing
                    Dim existingAttorney As cCaseParty = Nothing
                    If CurrentCaseParty.Attorneys.Count > 0 Then
                        'Code is set to allow only 1 attorney per party, so deactivate the existing attorney
                        existingAttorney = CurrentCaseParty.Attorneys(0)
                        If existingAttorney.PartyID = AttorneyID Then
                            e.Cancel = True
                            RefreshPartiesNow()
                            Exit Sub
                        Else
                            ' Deactivation is stamped with the database's current time; rows
                            ' elsewhere treat Date.MinValue as active.
                            existingAttorney.DeactivateDate = CourtGlobal.Database.GetCurrentDateTime
                            existingAttorney.Save()

                            ' If this attorney was linked to the party before, their old
                            ' case-party record is reactivated by clearing DeactivateDate instead
                            ' of creating a duplicate record.
                            caseAttorney = CurrentCaseParty.GetAttorneyByPartyID(AttorneyID)

                            If caseAttorney Is Nothing Then
                                caseAttorney = CaseObject.CaseParties.CreateNew()
                                caseAttorney.ParentCasePartyID = existingAttorney.ParentCasePartyID
                                ' The new record is sequenced after the attorneys already on the
                                ' party: with one existing attorney it gets sequence 2.
                                caseAttorney.PartySequence = CurrentCaseParty.Attorneys.Count + 1
                                caseAttorney.PartyID = AttorneyID
                                caseAttorney.CasePartyType = existingAttorney.CasePartyType
                                caseAttorney.CasePartySubType = existingAttorney.CasePartySubType
                                caseAttorney.CaseID = CaseObject.CaseID
                                caseAttorney.Save()
                                ' After the new attorney is made primary, existingAttorney is
                                ' repointed to it, so the case-level update below uses the new
                                ' attorney's PartyID.
                                CurrentCaseParty.MakeAttorneyPrimaryAttorney(caseAttorney)
                                existingAttorney = caseAttorney
                            Else
                                caseAttorney.DeactivateDate = Date.MinValue
                                CurrentCaseParty.MakeAttorneyPrimaryAttorney(caseAttorney)
                                existingAttorney = caseAttorney
                            End If

                        End If
                    Else
                        'no attorney currently assigned as attorney
                        existingAttorney = CaseObject.CaseParties.CreateNew("ATT")
                        existingAttorney.PartyID = AttorneyID
                        existingAttorney.ParentCasePartyID = CurrentCaseParty.CasePartyID
                        existingAttorney.Save()
                    End If

                    ' The case keeps one attorney ID each for its first plaintiff and first
                    ' defendant. The case-level ID changes only when the edited party is the
                    ' filing or responding type and is the case's first party of that side.
                    If Me.CasePartyType.FilingParty Then
                        'If it is a filing party, update the attorney ID reference in cCase.
                        If CaseObject.FirstPlaintiffID = CurrentCaseParty.PartyID Then
                            CaseObject.PlaintiffAttorneyID = existingAttorney.PartyID
                        End If
                    ElseIf Me.CasePartyType.RespondingParty Then
                        'If it is a responding party, update the attorney ID reference in cCase.
                        If CaseObject.FirstDefendantID = CurrentCaseParty.PartyID Then
                            CaseObject.DefendantAttorneyID = existingAttorney.PartyID
                        End If
                    End If
                    existingAttorney.Save()
                    CaseObject.Save()
                End If

            ' The new PartyID replaces the row's party. The value is rejected if it is 0,
            ' unchanged, or already on the case with the same case party type. Otherwise the
            ' case-level ID that pointed at the old PartyID is moved to the new one, and the
            ' collection's record is updated and made current.
            Case GridColumns.PartyDetail
                'we're only saving the first party in a chain to the DB, so all
                'parents will be active until 1 is reduced to inactive.
                value = CIntFromObj(text)
                Dim prevJudgeID As Integer

                If value = CurrentCaseParty.PartyID OrElse _
                        value = 0 Then
                    e.Cancel = True
                    fg.Rows(e.Row).Item(e.Col) = CurrentCaseParty.DisplayName
                    Exit Sub
                End If

                ' Duplicate check: the same party may appear on the case under different types but
                ' only once per type.
                If value > 0 AndAlso CaseParties.ContainsPartyIDCasePartyType(value, CurrentCaseParty.CasePartyType) Then
                    Dim sMessage As String = String.Format("{0} has already been added as a {1} on this case.", CaseParties.GetByPartyID(value).DisplayName, CurrentCaseParty.CasePartyType)
                    Dim sCaption As String = String.Format("Cannot Add Duplicate {0}", CurrentCaseParty.CasePartyType)

                    Call MessageBox.Show(sMessage, sCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)

                    fg.Rows(fg.Row).Item(GridColumns.PartyDetail) = CurrentCaseParty.DisplayName
                    Exit Sub
                End If

                ' An attorney record that has no party yet only updates the case-level attorney ID
                ' for its parent's side; the parent's type decides whether the plaintiff or
                ' defendant attorney ID is set.
                If CurrentCaseParty.PartyID = 0 AndAlso CurrentCaseParty.CasePartyType = "ATT" Then
                    Select Case CaseParties.GetByCasePartyID(CurrentCaseParty.ParentCasePartyID).CasePartyType
                        Case "PLTF" : CaseObject.PlaintiffAttorneyID = value
                        Case "DEF" : CaseObject.DefendantAttorneyID = value
                    End Select
                Else
                    ' prevJudgeID holds the old PartyID of whatever type is being edited. The
                    ' Select Case below updates only the first case-level ID that matches it,
                    ' checked in the order judge, first defendant, first plaintiff, defendant
                    ' attorney, plaintiff attorney.
                    prevJudgeID = CurrentCaseParty.PartyID
                    Select Case prevJudgeID
                        Case CaseObject.JudgeID
                            ' Judge changes go through CanAssignJudge; when it refuses, the
                            ' recusal reason is shown and the old name is put back in the cell. A
                            ' case that has no division yet is then asked for one through
                            ' SelectDivision.
                            If CaseObject.CanAssignJudge(value) Then
                                CaseObject.JudgeID = value
                                CaseObject.Save()
                                If CaseObject.DivisionID = 0 Then SelectDivision()
                            Else
                                MessageBox.Show(CaseObject.JudgeRecusalReason, "Cannot Select Judge", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                fg.Rows(e.Row).Item(e.Col) = CurrentCaseParty.DisplayName
                                Exit Sub
                            End If
                        Case CaseObject.FirstDefendantID
                            CaseObject.FirstDefendantID = value
                            CaseObject.Save()
                        Case CaseObject.FirstPlaintiffID
                            CaseObject.FirstPlaintiffID = value
                            CaseObject.Save()
                        Case CaseObject.DefendantAttorneyID
                            CaseObject.DefendantAttorneyID = value
                            CaseObject.Save()
                        Case CaseObject.PlaintiffAttorneyID
                            CaseObject.PlaintiffAttorneyID = value
                            CaseObject.Save()
                    End Select
                    If CaseParties.Contains(CurrentCaseParty.CasePartyID) Then
                        CaseParties(CurrentCaseParty.CasePartyID).PartyID = value
                        CurrentCaseParty = CaseParties(CurrentCaseParty.CasePartyID)
                    End If
                    If CurrentCaseParty.ParentCaseParties Is Nothing AndAlso Not CaseParties.Contains(CurrentCaseParty.ID) Then
                        CaseParties.Add(CurrentCaseParty)
                    End If
                    ' The cell is repainted right away with the new name, ahead of the full
                    ' rebuild at the end of the method.
                    fg.Rows(e.Row).Item(e.Col) = CurrentCaseParty.DisplayName
                    fg.Invalidate(e.Row, e.Col)
                    fg.Update()

                    'check if parent is predefined attorney of defendant/plaintiff, then update that value
                    If CurrentCaseParty.CasePartyType = "ATT" Then
                        Dim parentCaseParty As cCaseParty = CaseParties.GetByCasePartyID(CurrentCaseParty.ParentCasePartyID)
                        If parentCaseParty.CasePartyType = "PLTF" Then
                            If CaseParties.GetByPartyID(CaseObject.PlaintiffAttorneyID) Is Nothing Then
                                CaseObject.PlaintiffAttorneyID = CurrentCaseParty.PartyID
                                CaseObject.Save()
                            End If
                        ElseIf parentCaseParty.CasePartyType = "DEF" Then
                            If CaseParties.GetByPartyID(CaseObject.DefendantAttorneyID) Is Nothing Then
                                CaseObject.DefendantAttorneyID = CurrentCaseParty.PartyID
                                CaseObject.Save()
                            End If
                        End If
                    End If
                End If
        End Select

        ' Every path that gets this far rebuilds the grid, so the cell shows the saved data rather
        ' than the typed text.
        RefreshPartiesNow()
    End Sub

    ''' <summary>
    ''' Keyboard shortcuts for the grid. Context-menu, edit and delete need a saved case party
    ''' (CasePartyID above 0). The lookup key opens the search only when no cell editor is active,
    ''' by starting the edit and then launching the editor's lookup. The add key opens the Add Party
    ''' dropdown.
    ''' </summary>
    Private Sub fg_KeyDown(sender As Object, e As KeyEventArgs) Handles fg.KeyDown
        Select Case e.KeyData
            Case Keys.Apps, Keys.Shift Or Keys.F10
                If Not CurrentCaseParty Is Nothing AndAlso CurrentCaseParty.CasePartyID > 0 Then
                    ' For keyboard-opened menus, the menu is placed at the top-left corner of the
                    ' current cell, since there is no mouse position.
                    Dim eventArgs As ContextMenuRequestedEventArgs = New ContextMenuRequestedEventArgs(CurrentCaseParty, New Point(fg.GetCellRect(fg.Row, fg.Col).X, fg.GetCellRect(fg.Row, fg.Col).Y))
                    ContextMenuRequested(sender, eventArgs)
                End If

            Case Keys.Return, CourtGlobal.CourtKeys.EditParty
                If Not CurrentCaseParty Is Nothing AndAlso CurrentCaseParty.CasePartyID > 0 Then
                    EditPartyRequested(CurrentCaseParty, EventArgs.Empty)
                End If

            Case CourtGlobal.CourtKeys.DoLookup
                If fg.Editor Is Nothing Then
                    Select Case fg.Col
                        Case GridColumns.PartyDetail
                            If Not CurrentCaseParty Is Nothing AndAlso CurrentCaseParty.CasePartyType = "JDG" Then
                                fg.StartEditing(fg.Row, GridColumns.PartyDetail)
                                ttbCourtAttorneyAndJudgeEditor.LaunchLookup()
                            End If
                        Case GridColumns.PartyType
                            If Not CurrentCaseParty Is Nothing AndAlso CasePartyType.AllowAttorney Then
                                fg.StartEditing(fg.Row, GridColumns.PartyType)
                                ttbCourtAttorneyAndJudgeEditor.LaunchLookup()
                            End If
                    End Select
                End If

            Case CourtGlobal.CourtKeys.DeleteRow, Keys.Delete
                If Not CurrentCaseParty Is Nothing AndAlso CurrentCaseParty.CasePartyID > 0 Then
                    DeleteCasePartyRequested(CurrentCaseParty, EventArgs.Empty)
                End If

            Case CourtGlobal.CourtKeys.AddRow, Keys.Insert
                If TypeOf CurrentCaseParty Is cCaseParty Then
                    AddCasePartyRequested(CurrentCaseParty, EventArgs.Empty)
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Double-click opens the party editor, except on unsaved records, in column index 1, or on a
    ''' read-only control. Parties with a primary party type are managed through party
    ''' administration, so they get a message instead. Only the left button opens the editor. Column
    ''' index 1 is GridColumns.PartyType, so those double-clicks are left to in-place editing.
    ''' </summary>
    Private Sub fg_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles fg.MouseDoubleClick
        If Not CurrentCaseParty Is Nothing AndAlso (CurrentCaseParty.CasePartyID <> 0 And fg.ColSel <> 1) Then
            If Me.ReadOnly Then
                'do nothing
            ElseIf Not CurrentCaseParty Is Nothing AndAlso Not CurrentCaseParty.Party Is Nothing Then
                If CurrentCaseParty.Party.PrimaryPartyType.Trim.Length > 0 Then
                    MessageBox.Show("Party has a Primary Party Type of " & CurrentCaseParty.Party.PrimaryPartyTypeDescription & ", please use party admin for editing this party.", "Cannot Edit Party", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                ElseIf e.Button = MouseButtons.Left AndAlso Not CurrentCaseParty Is Nothing Then
                    EditPartyRequested(CurrentCaseParty, e)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' On right-click the grid's current row is first moved to the clicked data row (never the
    ''' fixed row). The menu is then built from CurrentCaseParty and opened at the click point.
    ''' </summary>
    Private Sub fg_MouseDown(sender As Object, e As MouseEventArgs) Handles fg.MouseDown
        If e.Button = MouseButtons.Right Then
            Dim mouseHT As HitTestInfo = fg.HitTest(e.Location)
            If mouseHT.Row >= fg.Rows.Fixed Then fg.Row = mouseHT.Row
            If Not CurrentCaseParty Is Nothing AndAlso CurrentCaseParty.CasePartyID > 0 Then
                ContextMenuRequested(sender, New ContextMenuRequestedEventArgs(CurrentCaseParty, e.Location))
            End If
        End If
    End Sub


    ''' <summary>
    ''' Ignored while _loading is set. Tool keys are compared in lower case. Keys built by
    ''' PopulateAddPartyTypesMenu ("addparty_" plus a type code) are split at the underscore and the
    ''' code is upper-cased again, so "addparty_DEF" becomes "addparty_def" and then "DEF". The
    ''' Select Case below handles the fixed tools.
    ''' </summary>
    Private Sub utmMain_ToolClick(sender As Object, e As ToolClickEventArgs) Handles utmMain.ToolClick
        If Not _loading Then
            Dim sTool As String = e.Tool.Key.ToLower

            If sTool.IndexOf("addparty_") >= 0 Then
                Dim arr = sTool.Split("_".ToCharArray)
                Dim code As String = arr(1)
                Me.AddParty(code.ToUpper)
            End If

            Select Case sTool
                Case "editparty"
                    If Not CurrentCaseParty Is Nothing Then
                        EditCaseParty(CurrentCaseParty, CurrentCaseParty.ToBaseItem)
                    End If
                Case "managepartyalert"
                    If Not CurrentCaseParty Is Nothing Then
                        Using frm As New frmPartyAlertManagement(CurrentCaseParty)
                            If frm.ShowDialog() = DialogResult.OK Then
                                ' After a successful alert change, the case raises a "PartyEdited"
                                ' property change, the same notice EditCaseParty sends after a
                                ' party edit.
                                CaseObject.RaiseThePropertyChangedEvent(CaseObject, New PropertyChangedEventArgs("PartyEdited"))
                            End If
                        End Using
                    Else
                        MessageBox.Show("Please select a case party!", "Case Parties", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Case "deleteparty"
                    If Not CurrentCaseParty Is Nothing Then
                        RemoveCaseParty(CurrentCaseParty)
                    End If
                Case "judgehistory"
                    ' Judge history needs a saved case (CaseID above 0).
                    If Not CaseObject Is Nothing AndAlso CaseObject.CaseID > 0 Then
                        Using frm As New frmCaseJudgeHistoryDialog(CaseObject)
                            frm.ShowDialog(Me)
                        End Using
                    End If
            End Select
        End If
    End Sub

#End Region


#Region "Methods"

    ''' <summary>
    ''' Builds one Add button per party type into the AddParty popup. It uses the case type's list
    ''' when it has entries, otherwise the court type's list; unlike BindData it does not merge the
    ''' two lists. Bonding types are skipped. The judge button is captioned "Change", and the
    ''' "&amp;" before the description sets the keyboard mnemonic. The attorney button starts
    ''' disabled because an attorney needs a selected plaintiff or defendant; SelectParty enables it
    ''' later.
    ''' </summary>
    Private Sub PopulateAddPartyTypesMenu()
        Dim [ptmAddParty] As PopupMenuTool = DirectCast(Me.utmMain.Tools("AddParty"), PopupMenuTool)

        Dim types As cCasePartyTypes = Nothing
        If Not Me.CaseObject.CaseType Is Nothing AndAlso Me.CaseObject.CaseType.CasePartyTypes.Count > 0 Then
            types = Me.CaseObject.CaseType.CasePartyTypes
        Else
            types = Me.CaseObject.CourtType.CasePartyTypes
        End If
        types.Sort("PresentationOrder")
        Dim cpt As cCasePartyType

        For i As Integer = 0 To types.Count - 1
            cpt = types.Items(i)

            Select Case cpt.CasePartyType.ToUpper
                Case "BD", "BI" 'bonding company/depositor

                Case Else
                    ' The key format must match what utmMain_ToolClick parses and what SelectParty
                    ' looks up ("addparty_ATT").
                    Dim btToolKey As String = String.Format("addparty_{0}", cpt.CasePartyType.ToUpper)
                    Dim btAddPartyType As New ButtonTool(btToolKey)
                    With btAddPartyType
                        If cpt.CasePartyType.ToUpper = "JDG" Then
                            .SharedProps.Caption = String.Format("Change &{0}", cpt.Description)
                        Else
                            .SharedProps.Caption = String.Format("Add &{0}", cpt.Description)
                        End If
                    End With
                    If cpt.CasePartyType.ToUpper = "ATT" Then
                        btAddPartyType.SharedProps.Enabled = False
                    End If
                    Me.utmMain.Tools.Add(btAddPartyType)
                    Call [ptmAddParty].Tools.AddTool(btAddPartyType.Key)

            End Select
        Next
    End Sub


    ''' <summary>
    ''' Runs on each CasePartySelected. It enables the Add Attorney tool only while a plaintiff or
    ''' defendant is current. The tool exists only if the party type list included attorneys, and
    ''' any exception here is swallowed.
    ''' </summary>
    Private Sub SelectParty(ByVal sender As Object, ByVal e As EventArgs) Handles Me.CasePartySelected
        Try
            If Me.utmMain.Tools.Exists("addparty_ATT") Then
                Me.utmMain.Tools("addparty_ATT").SharedProps.Enabled = (Not (Me.CurrentCaseParty) Is Nothing) AndAlso ((Me.CurrentCaseParty.CasePartyType = "PLTF") OrElse (Me.CurrentCaseParty.CasePartyType = "DEF"))
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds an attorney under a plaintiff or defendant; other parent types get a warning. The
    ''' search form is limited to attorneys, and a party that is already an attorney on the case is
    ''' rejected. The new record is saved before being added to the collection so it has its own ID.
    ''' Case-level first-party and attorney IDs are filled only while they are still 0, so an
    ''' existing primary is never overwritten here.
    ''' </summary>
    Public Sub AddAttorney(ByVal pcParentCaseParty As cCaseParty)
        If pcParentCaseParty.CasePartyType <> "DEF" AndAlso pcParentCaseParty.CasePartyType <> "PLTF" Then
            MessageBox.Show("Cannot add an attorney to " & pcParentCaseParty.ToString & ".   Not a Plaintiff or Defendant.", "Cannot Add Attorney", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Using frm As New frmSearchParty("", "ATT")
            frm.Text = "Add Attorney for " & pcParentCaseParty.ToString
            If frm.ShowDialog() = DialogResult.OK Then
                If Me.CaseObject.CaseParties.ContainsPartyIDCasePartyType(frm.Party.PartyID, "ATT") Then
                    Dim sMessage As String = String.Format("{0} has already been added as a {1} on this case.", CaseObject.CaseParties.GetByPartyID(frm.Party.PartyID).DisplayName, "ATT")
                    Dim sCaption As String = String.Format("Cannot Add Duplicate {0}", "ATT")
                    Call MessageBox.Show(sMessage, sCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    Dim nCaseParty As New cCaseParty(CourtGlobal.Database, CourtGlobal.Globals)
                    With nCaseParty
                        .CasePartyType = "ATT"
                        .ParentCasePartyID = pcParentCaseParty.CasePartyID
                        .Party = frm.Party
                        .CaseID = Me.CaseObject.CaseID
                        ' These later assignments replace the ones made at the top of the block:
                        ' the type becomes the search form's chosen type code and the parent link
                        ' becomes the parent's ID.
                        .CasePartyType = frm.PartyTypeCode
                        .ParentCasePartyID = pcParentCaseParty.ID 'assign parent party
                        .Save() 'save and get ID, necessary because same party might be added at different levels
                        Me.CaseObject.CaseParties.Add(nCaseParty)
                        If pcParentCaseParty.CasePartyType = "DEF" AndAlso Me.CaseObject.FirstDefendantID = 0 Then
                            Me.CaseObject.FirstDefendantID = pcParentCaseParty.PartyID
                        ElseIf pcParentCaseParty.CasePartyType = "PLTF" AndAlso Me.CaseObject.FirstPlaintiffID = 0 Then
                            Me.CaseObject.FirstPlaintiffID = pcParentCaseParty.PartyID
                        End If
                        If pcParentCaseParty.CasePartyType = "DEF" AndAlso Me.CaseObject.DefendantAttorneyID = 0 Then
                            Me.CaseObject.DefendantAttorneyID = nCaseParty.PartyID
                        End If
                        If pcParentCaseParty.CasePartyType = "PLTF" AndAlso Me.CaseObject.PlaintiffAttorneyID = 0 Then
                            Me.CaseObject.PlaintiffAttorneyID = nCaseParty.PartyID
                        End If
                        RefreshPartiesNow()
                    End With
                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Same case-type-then-court-type lookup as the CasePartyType property, for any code. A bound
    ''' case is required.
    ''' </summary>
    Private Function GetCasePartyTypeByCasePartyTypeCode(ByVal casePartyTypeCode As String) As cCasePartyType
        Dim lcCasePartyType As cCasePartyType = Nothing

        If Not CaseObject.CaseType Is Nothing AndAlso CaseObject.CaseType.CasePartyTypes.Count > 0 Then
            lcCasePartyType = CaseObject.CaseType.CasePartyTypes.GetByCasePartyType(casePartyTypeCode)
        End If

        If lcCasePartyType Is Nothing AndAlso Not CaseObject.CourtType Is Nothing AndAlso CaseObject.CourtType.CasePartyTypes.Count > 0 Then
            lcCasePartyType = CaseObject.CourtType.CasePartyTypes.GetByCasePartyType(casePartyTypeCode)
        End If

        Return lcCasePartyType
    End Function


    ''' <summary>
    ''' Adds a party of the given type. Attorneys go to AddAttorney under the current party, and
    ''' only when it is a plaintiff or defendant; otherwise nothing happens. Other types are checked
    ''' against the court type's maximum, then picked in a party search. Judges are assigned to the
    ''' case rather than added as new records. _loading stays set throughout, and the Finally block
    ''' clears it on every exit, including the early Exit Sub.
    ''' </summary>
    Private Sub AddParty(ByVal psCasePartyTypeCode As String)
        _loading = True

        Try
            If psCasePartyTypeCode = "ATT" Then
                If Me.CurrentCaseParty.CasePartyType = "PLTF" OrElse Me.CurrentCaseParty.CasePartyType = "DEF" Then
                    Me.AddAttorney(Me.CurrentCaseParty)
                End If
            Else
                psCasePartyTypeCode = psCasePartyTypeCode.ToUpper

                ' A maximum of 0 means no limit, and judges are exempt because choosing one
                ' replaces the current judge. Example: a court maximum of 2 defendants with 2
                ' already on the case blocks a third.
                If CaseObject.CourtType.MaxForCasePartyType(psCasePartyTypeCode) > 0 AndAlso _
                        CaseObject.CaseParties.CountByPartyType(psCasePartyTypeCode) >= CaseObject.CourtType.MaxForCasePartyType(psCasePartyTypeCode) AndAlso _
                        psCasePartyTypeCode <> "JDG" Then
                    MessageBox.Show("You cannot add any more " & CType(Me.CaseObject.CourtType.CasePartyTypes.GetByCasePartyType(psCasePartyTypeCode), cCasePartyType).Description & "s to this case.  Limit for the court type is: " & Me.CaseObject.CourtType.MaxForCasePartyType(psCasePartyTypeCode), "Cannot Add Party", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If

                Using frm As New frmSearchParty("", psCasePartyTypeCode)
                    Dim partyTypeObject As cCasePartyType = GetCasePartyTypeByCasePartyTypeCode(psCasePartyTypeCode)
                    frm.AllowPartyCodeSelection = False

                    ' The dialog title says "Change" only when the case already has a judge.
                    If psCasePartyTypeCode = "JDG" AndAlso Not (CaseObject.JudgeID = 0) Then
                        frm.Text = "Change " & If(Not partyTypeObject Is Nothing, partyTypeObject.Description, String.Empty)
                    Else
                        frm.Text = "Add New " & If(Not partyTypeObject Is Nothing, partyTypeObject.Description, String.Empty)
                    End If

                    If frm.ShowDialog = DialogResult.OK Then
                        If psCasePartyTypeCode = "JDG" Then
                            ' The case's judge is first cleared and saved, then set to the chosen
                            ' judge and saved again. Each step calls the assignment-counter check
                            ' with the value just set. A case without a division is then asked for
                            ' one.
                            If CaseObject.CanAssignJudge(frm.Party.PartyID) Then
                                CaseObject.JudgeID = 0  'Save existing judge name for day type history
                                CaseObject.CheckToIncrementAssignmentCounterForManuallyAssignedAssignMethod6Case(CaseObject.JudgeID)
                                CaseObject.Save()

                                CaseObject.JudgeID = frm.Party.PartyID
                                CaseObject.CheckToIncrementAssignmentCounterForManuallyAssignedAssignMethod6Case(CaseObject.JudgeID)
                                CaseObject.Save()

                                If CaseObject.DivisionID = 0 Then SelectDivision()
                            Else
                                MessageBox.Show(CaseObject.JudgeRecusalReason, "Cannot Select Judge", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If
                            ' The selected party is passed to CloseGlobalParty whether or not the
                            ' judge could be assigned.
                            CourtGlobal.Globals.CloseGlobalParty(frm.Party)
                        Else
                            Dim newCaseParty As cCaseParty = CaseObject.CaseParties.CreateNew(psCasePartyTypeCode)

                            newCaseParty.Party = frm.Party
                            ' A party created in the search form has PartyID 0 until saved, so it
                            ' is saved first to give the case party a real PartyID.
                            If newCaseParty.Party.PartyID = 0 Then newCaseParty.Party.Save()
                            newCaseParty.CasePartyType = psCasePartyTypeCode
                            newCaseParty.Save()
                            If psCasePartyTypeCode = "JDG" Then
                                CaseObject.JudgeID = newCaseParty.PartyID
                                CaseObject.Save()
                            End If
                        End If

                        RefreshPartiesNow()
                    End If
                End Using
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(New ApplicationException("Error Trying to Add Case Party Type """ & GetString(psCasePartyTypeCode, "") & " to the case " & GetObjectName(CaseObject) & ": " & ex.Message, ex), "")

        Finally
            _loading = False
        End Try

    End Sub


    ''' <summary>
    ''' Opens the party editor for one case party. Parties with a primary party type and the court
    ''' type's default plaintiff are refused with a message, because those are edited in party
    ''' administration. pSubItem, when given, makes the form select that related record by table
    ''' name and ID. On OK, and only when not read-only, the returned party is stored and saved, a
    ''' judge's ID is copied to the case, the grid is rebuilt and a "PartyEdited" change is raised
    ''' on the case.
    ''' </summary>
    Public Sub EditCaseParty(ByVal pcCaseParty As cCaseParty, ByVal pSubItem As FENRIZABaseClassItem)
        Dim partyObject As cParty

        Try
            If Not pcCaseParty.Party Is Nothing Then
                If pcCaseParty.Party.PrimaryPartyType <> String.Empty Then
                    MessageBox.Show("Edits for admin party types must be performed through the party admin screen." & vbCrLf & "Please contact a system administrator to perform the edits required for this party.", "Cannot Edit Party", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                ElseIf pcCaseParty.PartyID = CaseObject.CourtType.DefaultPlaintiffPartyID Then
                    MessageBox.Show("Edits for default plaintiff  " & pcCaseParty.Party.DisplayName & " must be performed through the party admin screen." & vbCrLf & "Please contact a system administrator to perform the edits required for this party.", "Cannot Edit Party", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If


            Application.UseWaitCursor = True
            Using lf As New frmEditParty(pcCaseParty.Party, CaseObject)
                lf.ReadOnly = Me.ReadOnly

                lf.IsCaseParty = True
                lf.CasePartyID = pcCaseParty.CasePartyID
                lf.PartyTypeCode = pcCaseParty.CasePartyType

                lf.LoadPartyInformation()

                ' The wait cursor covers loading the party information and is cleared before the
                ' modal dialog appears.
                Application.UseWaitCursor = False
                If Not pSubItem Is Nothing Then
                    lf.SelectByTableNameIDField(pSubItem.GetTableName, pSubItem.ID, "")
                End If

                If lf.ShowDialog = DialogResult.OK AndAlso Not Me.ReadOnly Then
                    partyObject = lf.Party
                    pcCaseParty.Party = partyObject
                    pcCaseParty.Party.Save()
                    If pcCaseParty.CasePartyType = "JDG" Then
                        CaseObject.JudgeID = pcCaseParty.PartyID
                        CaseObject.Save()
                    End If
                    Me.RefreshPartiesNow()
                    CaseObject.RaiseThePropertyChangedEvent(CaseObject, New PropertyChangedEventArgs("PartyEdited"))
                End If
            End Using

        Catch ex As Exception
            CourtGlobal.ShowError((New ApplicationException("Error Trying to Edit Case Party: " & GetObjectName(pcCaseParty) & " with subitem " & GetObjectName(pSubItem) & " in the case " & GetObjectName(CaseObject) & ": " & ex.Message, ex)), "")
        End Try
    End Sub

    ''' <summary>
    ''' Removes a case party after a Yes/No prompt whose default button is No; nothing happens when
    ''' the control is read-only. Judges and attorneys first clear the case-level ID that names
    ''' them, then fall through to the delete at the bottom. The case's first defendant or plaintiff
    ''' takes its own path and exits early. Every other party is simply deleted. The Finally block
    ''' clears _loading on every exit.
    ''' </summary>
    Private Sub RemoveCaseParty(ByVal pcCaseParty As cCaseParty)
        If Not Me.ReadOnly Then
            Try
                _loading = True
                Dim cpt As cCasePartyType = GetCasePartyTypeByCasePartyTypeCode(pcCaseParty.CasePartyType)

                If MessageBox.Show("Are you sure you want to remove the party """ & pcCaseParty.DisplayName & """ from this case?", "Confirm Removal of " & If(Not cpt Is Nothing, cpt.Description, String.Empty), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                    Exit Sub
                End If

                If pcCaseParty.CasePartyType = "JDG" Then
                    CaseObject.JudgeID = 0
                    CaseObject.Save()
                ElseIf pcCaseParty.CasePartyType = "ATT" Then
                    If pcCaseParty.PartyID = CaseObject.DefendantAttorneyID Then
                        CaseObject.DefendantAttorneyID = 0
                        CaseObject.Save()
                    ElseIf pcCaseParty.PartyID = CaseObject.PlaintiffAttorneyID Then
                        CaseObject.PlaintiffAttorneyID = 0
                        CaseObject.Save()
                    End If
                ElseIf pcCaseParty.PartyID = CaseObject.FirstDefendantID Then
                    ' When the court allows only one defendant, removing it needs an approved
                    ' override dialog. Cancelling leaves the party in place.
                    If CaseObject.CourtType.MaxDefendantCount = 1 Then
                        Using frm As New frmOverride(CaseObject.ToBaseItem, "Remove defendant from case")
                            If frm.ShowDialog() = DialogResult.OK Then
                                pcCaseParty.Delete(True) 'PropagateToChildren As Boolean, Optional ByRef DBConn As cDatabase = Nothing
                                CaseObject.FirstDefendantID = 0
                                CaseObject.Save()
                                RefreshPartiesNow()
                                ' Refresh runs while _loading is still set, so its selection step
                                ' in fg_SelChange does nothing here.
                                Refresh()
                            End If
                        End Using
                        Exit Sub
                    Else
                        ' With other defendants left, one of them becomes the first defendant
                        ' after the delete. Example: with 3 defendants, the count is 3 before the
                        ' delete, so GetByCasePartyType supplies the replacement from the
                        ' remaining two.
                        If CaseObject.CaseParties.CountByPartyType("DEF") > 1 Then
                            pcCaseParty.Delete(True)
                            CaseObject.FirstDefendantID = CaseObject.CaseParties.GetByCasePartyType("DEF").PartyID
                            RefreshPartiesNow()
                            Refresh()
                        Else
                            pcCaseParty.Delete(True)
                            CaseObject.FirstDefendantID = 0
                            RefreshPartiesNow()
                            Refresh()
                        End If
                    End If
                    Exit Sub
                ElseIf pcCaseParty.PartyID = CaseObject.FirstPlaintiffID Then
                    If CaseObject.CourtType.MaxPlaintiffCount = 1 Then
                        Using frm As New frmOverride(CaseObject.ToBaseItem, "Remove plaintiff from case")
                            If frm.ShowDialog() = DialogResult.OK Then
                                pcCaseParty.Delete(True) 'PropagateToChildren As Boolean, Optional ByRef DBConn As cDatabase = Nothing
                                CaseObject.FirstPlaintiffID = 0
                                CaseObject.Save()
                                RefreshPartiesNow()
                                Refresh()
                            End If
                        End Using
                        Exit Sub
                    Else
                        If CaseObject.CaseParties.CountByPartyType("PLTF") > 1 Then
                            pcCaseParty.Delete(True)
                            CaseObject.FirstPlaintiffID = CaseObject.CaseParties.GetByCasePartyType("PLTF").PartyID
                            RefreshPartiesNow()
                            Refresh()
                        Else
                            pcCaseParty.Delete(True)
                            CaseObject.FirstPlaintiffID = 0
                            RefreshPartiesNow()
                            Refresh()
                        End If
                    End If
                    Exit Sub
                End If
                pcCaseParty.Delete(True) 'PropagateToChildren As Boolean, Optional ByRef DBConn As cDatabase = Nothing
                RefreshPartiesNow()
                Refresh()
            Catch ex As Exception
                CourtGlobal.ShowError((New ApplicationException("Error Trying to Remove the Case Party: " & GetObjectName(pcCaseParty) & " in the case " & GetObjectName(CaseObject) & ": " & ex.Message, ex)), "")
            Finally
                _loading = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns False, and shows a warning from the Finally block, when one more party of the type
    ''' would exceed the limit. Any existing judge blocks another. Plaintiff and defendant limits
    ''' come from the court type, where 0 means unlimited; with MaxDefendantCount 2 and 2
    ''' defendants, 2 + 1 &gt; 2 fails. Other codes always pass.
    ''' </summary>
    Private Function CasePartyTypeCountOk(ByVal psPartyTypeCode As String) As Boolean
        Dim lbOk As Boolean = True
        Dim message As String = "Unable to add because the number of @PartyType exceeds the maximum allowed for the case!"
        Try
            Select Case psPartyTypeCode
                Case "JDG"
                    If CaseObject.CaseParties.JudgeCount + 1 > 1 Then
                        message = message.Replace("@PartyType", "Judge(s)")
                        lbOk = False
                    End If
                Case "PLTF"
                    If CaseObject.CourtType.MaxPlaintiffCount <> 0 AndAlso CaseObject.CaseParties.PlaintiffCount + 1 > CaseObject.CourtType.MaxPlaintiffCount Then
                        message = message.Replace("@PartyType", "Plaintiff(s)")
                        lbOk = False
                    End If
                Case "DEF"
                    If CaseObject.CourtType.MaxDefendantCount <> 0 AndAlso CaseObject.CaseParties.DefendantCount + 1 > CaseObject.CourtType.MaxDefendantCount Then
                        message = message.Replace("@PartyType", "Defendant(s)")
                        lbOk = False
                    End If
                Case Else
            End Select
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        Finally
            If lbOk = False Then MessageBox.Show(message, "Court", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        Return lbOk
    End Function

    ''' <summary>
    ''' When the shared editor is disposed, the case party it was given as its selected object is
    ''' disposed too; the cast requires that object to implement IDisposable.
    ''' </summary>
    Private Sub ttbCourtAttorneyAndJudgeEditor_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles ttbCourtAttorneyAndJudgeEditor.Disposed
        If Not ttbCourtAttorneyAndJudgeEditor.FENRIZASelectedObject Is Nothing Then
            CType(ttbCourtAttorneyAndJudgeEditor.FENRIZASelectedObject, IDisposable).Dispose()
        End If
    End Sub

    Private Sub ttbCourtAttorneyAndJudgeEditor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ttbCourtAttorneyAndJudgeEditor.KeyDown
        ' Escape ends the grid edit with the cancel flag set, so fg_AfterEdit-driven changes are
        ' not applied from the typed text.
        If e.KeyData = Keys.Escape Then
            fg.FinishEditing(True)
        End If
    End Sub

    Private Sub ttbCourtAttorneyAndJudgeEditor_LookupRequested(ByVal sender As System.Object, ByVal e As FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox.IndLookupRequestedEventArgs) Handles ttbCourtAttorneyAndJudgeEditor.LookupRequested
        Dim caseParty As cCaseParty = CurrentCaseParty
    End Sub

    ''' <summary>
    ''' Replaces the editor's built-in lookup with the party search form for the type in Tag, which
    ''' InitializeAttorneyEditor must have set beforehand. On OK the chosen PartyID becomes the
    ''' editor's value and the edit is finished, so fg_AfterEdit reads that ID from the cell and
    ''' converts it with CIntFromObj.
    ''' </summary>
    Private Sub ttbCourtAttorneyAndJudgeEditor_LookupRequestedBeforeForm(ByVal sender As Object, _
                                                                         ByVal e As FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox.IndLookupRequestedEventArgs) _
                                                                         Handles ttbCourtAttorneyAndJudgeEditor.LookupRequestedBeforeForm
        e.ShowLookup = False
        Using frm As New frmSearchParty("", Me.ttbCourtAttorneyAndJudgeEditor.Tag.ToString)
            If Me.ttbCourtAttorneyAndJudgeEditor.Tag.ToString = "JDG" Then
                frm.Text = "Change Judge"
            Else
                frm.Text = "Change Attorney"
            End If
            If frm.ShowDialog = DialogResult.OK Then
                Dim lcCaseParty As cCaseParty = Me.ttbCourtAttorneyAndJudgeEditor.FENRIZASelectedObject

                Me.ttbCourtAttorneyAndJudgeEditor.Value = frm.Party.PartyID
                Me.fg.FinishEditing()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' ItemAdded event handler, called when an item is added.
    ''' </summary>
    Private Sub _ItemAdded(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.ItemAddedEventArgs) Handles Me.ItemAdded
        ' Any item added to the bound collection triggers a full grid rebuild.
        Me.RefreshPartiesNow()
    End Sub

    ''' <summary>
    ''' ItemRemoved event handler, called when an item is removed.
    ''' </summary>
    Private Sub _ItemRemoved(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.ItemRemovedEventArgs) Handles Me.ItemRemoved
        ' Any item removed from the bound collection triggers a full grid rebuild.
        Me.RefreshPartiesNow()
    End Sub

#End Region

#Region "Editors"

    ''' <summary>
    ''' Configures the shared editor before each edit: values are PartyID, the display is PartyCode,
    ''' and only rows with Active "True" are listed. A current judge lists judges and is preset to
    ''' the judge's PartyID. A type that allows attorneys lists attorneys and is preset to the first
    ''' attorney's PartyID. For any other type, Tag and the list keep whatever the previous call
    ''' set.
    ''' </summary>
    Private Sub InitializeAttorneyEditor()
        Dim caseParty As cCaseParty = Me.CurrentCaseParty

        Me.ttbCourtAttorneyAndJudgeEditor.Name = "ttbCourtAttorneyEditor"
        Me.ttbCourtAttorneyAndJudgeEditor.FENRIZAAllowF9Lookup = True
        Me.ttbCourtAttorneyAndJudgeEditor.FENRIZAValueFieldName = "PartyID"


        ' A bare case party, created without a database or globals, serves only to carry the
        ' preset PartyID as the editor's selected object; the Disposed handler disposes it.
        Dim attorneyParty As New cCaseParty(Nothing, Nothing) 'hack alert

        Me.ttbCourtAttorneyAndJudgeEditor.FENRIZALookupDisplayField = "PartyCode"
        Me.ttbCourtAttorneyAndJudgeEditor.FENRIZALookupValueField = "PartyID"
        Me.ttbCourtAttorneyAndJudgeEditor.FENRIZAFilter.Field = "Active"
        Me.ttbCourtAttorneyAndJudgeEditor.FENRIZAFilter.Value = "True"

        If Me.CurrentCaseParty.CasePartyType = "JDG" Then
            Me.ttbCourtAttorneyAndJudgeEditor.Tag = "JDG"
            Me.ttbCourtAttorneyAndJudgeEditor.FENRIZADisplayClassObject = CourtGlobal.Globals.PartyJudges
            attorneyParty.PartyID = Me.CurrentCaseParty.PartyID
        ElseIf Not Me.CasePartyType Is Nothing AndAlso Me.CasePartyType.AllowAttorney Then
            Me.ttbCourtAttorneyAndJudgeEditor.Tag = "ATT"
            Me.ttbCourtAttorneyAndJudgeEditor.FENRIZADisplayClassObject = CourtGlobal.Globals.PartyAttorneys
            If Me.CurrentCaseParty.Attorneys.Count > 0 Then
                attorneyParty.PartyID = Me.CurrentCaseParty.Attorneys(0).PartyID
            End If
        End If

        Me.ttbCourtAttorneyAndJudgeEditor.FENRIZASelectedObject = attorneyParty
        Me.ttbCourtAttorneyAndJudgeEditor.UseTextOnFlexGrid = False
        Me.ttbCourtAttorneyAndJudgeEditor.Init()
    End Sub

    ''' <summary>
    ''' Builds a grid ComboList: the upper-cased descriptions of the "CasePartySubType" lookup group
    ''' joined with "|", for example "LEAD|ASSOCIATE" for two entries. A pipe is added only once the
    ''' builder has text, so the list has no leading separator. On error the message is shown and
    ''' whatever was built so far is returned.
    ''' </summary>
    Public Shared Function GetComboList() As String
        Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder
        Try
            Using cls As New cLookups(CourtGlobal.Database, CourtGlobal.Globals)
                cls.LoadByLookupGroup("CasePartySubType")

                For Each lk As cLookup In cls
                    If sb.ToString.Length = 0 Then
                        sb.Append(lk.Description.ToUpper)
                    Else
                        sb.Append("|")
                        sb.Append(lk.Description.ToUpper)
                    End If
                Next
            End Using
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Same pipe-joined upper-case list, built from the "RelationshipType" lookup group.
    ''' </summary>
    Public Shared Function GetRelationshipTypeComboList() As String
        Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder
        Try
            Using cls As New cLookups(CourtGlobal.Database, CourtGlobal.Globals)
                cls.LoadByLookupGroup("RelationshipType")

                For Each lk As cLookup In cls
                    If sb.ToString.Length = 0 Then
                        sb.Append(lk.Description.ToUpper)
                    Else
                        sb.Append("|")
                        sb.Append(lk.Description.ToUpper)
                    End If
                Next
            End Using
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Same pipe-joined upper-case list from the "WitnessType" group; fg_StartEdit uses it for
    ''' witness rows, and fg_AfterEdit maps the chosen description back to its code.
    ''' </summary>
    Public Shared Function GetWitnessTypeComboList() As String
        Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder
        Try
            Using cls As New cLookups(CourtGlobal.Database, CourtGlobal.Globals)
                cls.LoadByLookupGroup("WitnessType")

                For Each lk As cLookup In cls
                    If sb.ToString.Length = 0 Then
                        sb.Append(lk.Description.ToUpper)
                    Else
                        sb.Append("|")
                        sb.Append(lk.Description.ToUpper)
                    End If
                Next
            End Using
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
        Return sb.ToString
    End Function

#End Region

#Region "PI-00043 Party Changes"
    ''' <summary>
    ''' Only base class items open a menu. The arguments are stored before the menu is built,
    ''' because SetContextMenu and the later click handler both read them. The menu opens at
    ''' DisplayPoint relative to the sender control.
    ''' </summary>
    Private Sub ContextMenuRequested(ByVal sender As System.Object, ByVal e As FENRIZA.DradaNo.Events.ContextMenuRequestedEventArgs)
        If TypeOf e.RequestObject Is FENRIZABaseClassItem Then
            _LastContextMenuEventArgs = e
            Me.SetContextMenu(e.RequestObject)
            Me.cmsMenu.Show(sender, e.DisplayPoint)
        End If
    End Sub

    Private Sub DeleteCasePartyRequested(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If TypeOf sender Is cCaseParty Then
            Me.RemoveCaseParty(sender)
        End If
    End Sub

    ''' <summary>
    ''' A case party sender is edited directly. Any other base item is treated as a sub-record of
    ''' the current party, which is opened with that item preselected. The event args are not used.
    ''' </summary>
    Private Sub EditPartyRequested(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If TypeOf sender Is cCaseParty Then
            Me.EditCaseParty(sender, Nothing)
        ElseIf Not sender Is Nothing Then
            Dim caseparty As cCaseParty = Me.CurrentCaseParty
            If Not caseparty Is Nothing AndAlso TypeOf sender Is FENRIZABaseClassItem Then
                Me.EditCaseParty(caseparty, sender)
            End If
        End If
    End Sub

    Private Sub AddCasePartyRequested(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Opens the AddParty popup on the first toolbar, the same list the toolbar button shows.
        DirectCast(Me.utmMain.Toolbars(0).Tools("AddParty"), Infragistics.Win.UltraWinToolbars.PopupToolBase).DropDown()
    End Sub

    ''' <summary>
    ''' Shapes the context menu for the clicked object. A case party gets all actions, but edit,
    ''' delete and add attorney are hidden for admin-typed parties and the court's default
    ''' plaintiff. A non-party object whose parent is a case party is treated as attorney level:
    ''' actions apply to the parent and add items are hidden. Failures are logged as warnings, and
    ''' the menu is made visible in every case.
    ''' </summary>
    Private Sub SetContextMenu(ByVal fenrizaObject As FENRIZABaseClassItem)
        Dim i As Integer = 0
        Dim isCasePartyLevel As Boolean = False
        Dim isAttorneyLevel As Boolean = False
        Dim caseParty_level As Integer = 0
        Dim casePartyTypeCode As String = String.Empty
        Dim caseParty As cCaseParty = Nothing
        Dim parentCaseParty As cCaseParty = Nothing
        Dim currentCasePartyType As cCasePartyType = Nothing
        Dim folderActionsArr() As String = New String() {"mnuEditParty", "mnuDeleteParty", "mnuAddAttorney"}

        Try
            If Not fenrizaObject Is Nothing Then
                If TypeOf _LastContextMenuEventArgs.ParentObject Is cCaseParty Then
                    parentCaseParty = _LastContextMenuEventArgs.ParentObject 'from tree view node, relevant if node is not of type cCaseParty, then its probably ATT.
                End If
                If TypeOf fenrizaObject Is cCaseParty Then
                    'highest level containing case party, all actions available
                    isCasePartyLevel = True
                    ' Both recognized paths set level 2. An object that is neither leaves level 0,
                    ' which shows every type-tagged add item except the attorney one.
                    caseParty_level = 2
                    caseParty = fenrizaObject
                    casePartyTypeCode = caseParty.CasePartyType

                    If Not caseParty.Party Is Nothing Then
                        If Not caseParty.Party.PrimaryPartyType = String.Empty Then
                            isCasePartyLevel = False
                        ElseIf caseParty.PartyID > 0 AndAlso caseParty.CasePartyType = "PLTF" AndAlso caseParty.PartyID = CaseObject.CourtType.DefaultPlaintiffPartyID Then
                            isCasePartyLevel = False
                        End If
                    End If

                ElseIf Not parentCaseParty Is Nothing Then
                    'attorney level, only remove or replace parent party applicable
                    caseParty = parentCaseParty
                    casePartyTypeCode = caseParty.CasePartyType
                    isCasePartyLevel = True
                    caseParty_level = 2
                    isAttorneyLevel = True
                End If

                Call Me.SetSealExpungeMenuVisibility(caseParty)

                Call Me.SetConfidentialMenuVisibility(caseParty)

                Dim distinctMenuItem As Boolean

                For Each menuItem As ToolStripItem In cmsMenu.Items
                    If TypeOf menuItem Is ToolStripMenuItem Then
                        Select Case caseParty_level
                            Case 0
                                'add case party type, except attorney
                                If Not menuItem.Tag Is Nothing AndAlso menuItem.Tag.ToString <> "ATT" Then
                                    menuItem.Visible = True
                                Else
                                    menuItem.Visible = False
                                End If

                            Case 1, 2
                                'handle Change Primary for DEF/PLTF/ATT case party
                                If menuItem.Name = "mnuMakePrimary" Then
                                    menuItem.Visible = False
                                    If casePartyTypeCode = "DEF" Then
                                        If caseParty.PartyID <> CaseObject.FirstDefendantID Then
                                            menuItem.Visible = True
                                        End If
                                    ElseIf casePartyTypeCode = "PLTF" Then
                                        If caseParty.PartyID <> CaseObject.FirstPlaintiffID Then
                                            menuItem.Visible = True
                                        End If
                                    ElseIf casePartyTypeCode = "ATT" AndAlso Not parentCaseParty Is Nothing Then
                                        If parentCaseParty.CasePartyType = "DEF" AndAlso parentCaseParty.PartyID = CaseObject.FirstDefendantID Then
                                            If caseParty.PartyID <> CaseObject.DefendantAttorneyID Then
                                                menuItem.Visible = True
                                            End If
                                        End If
                                        If parentCaseParty.CasePartyType = "PLTF" AndAlso parentCaseParty.PartyID = CaseObject.FirstPlaintiffID Then
                                            If caseParty.PartyID <> CaseObject.PlaintiffAttorneyID Then
                                                menuItem.Visible = True
                                            End If
                                        End If
                                    Else
                                        If Not caseParty Is Nothing Then
                                            menuItem.Visible = True
                                        End If
                                    End If
                                End If

                                If Not menuItem.Tag Is Nothing Then
                                    ' The restitution item is skipped for victims, so its
                                    ' visibility is left as it was. For example, with name
                                    ' "mnuEditRestitution" and type "VICT" the inner test is True,
                                    ' "= False" makes it False, and the block does not run.
                                    If (menuItem.Name = "mnuEditRestitution" AndAlso casePartyTypeCode = "VICT") = False Then
                                        ' Tagged items carry a party type code, and they stay
                                        ' visible only when the tag equals the clicked party's
                                        ' type; right-clicking a defendant leaves only the item
                                        ' tagged "DEF". The judge item's text switches between
                                        ' Change and Add depending on whether the case has a
                                        ' judge.
                                        If casePartyTypeCode = menuItem.Tag.ToString Then
                                            distinctMenuItem = True

                                            If casePartyTypeCode = "JDG" Then
                                                If menuItem.Name.Contains("AddJudge") Then
                                                    If CaseObject.JudgeID <> 0 Then
                                                        menuItem.Text = "Change &Judge"
                                                    Else
                                                        menuItem.Text = "Add &Judge"
                                                    End If
                                                End If
                                            End If

                                            If isAttorneyLevel AndAlso menuItem.Name.Contains("mnuAdd") Then distinctMenuItem = False

                                            menuItem.Visible = distinctMenuItem
                                        Else
                                            menuItem.Visible = False
                                        End If
                                    End If
                                End If
                        End Select
                    End If
                Next


                'handle edit, delete, add attorney
                For Each item As String In folderActionsArr
                    ' IndexOfKey returns -1 when the key is absent; the > 0 test also passes over
                    ' an item at index 0.
                    If cmsMenu.Items.IndexOfKey(item) > 0 Then
                        i = cmsMenu.Items.IndexOfKey(item)
                        cmsMenu.Items(i).Visible = isCasePartyLevel
                        If isCasePartyLevel Then
                            currentCasePartyType = GetCasePartyTypeByCasePartyTypeCode(casePartyTypeCode)
                            If cmsMenu.Items(i).Name = "mnuEditParty" Then
                                Dim lableText As String = "&Edit "
                                If Me.ReadOnly Then lableText = "Vi&ew "
                                ' The edit label reads "View" instead of "Edit" on a read-only
                                ' control and includes the type description. Judges never get the
                                ' edit item, because judges change through the judge lookup.
                                cmsMenu.Items(i).Text = lableText & If(Not currentCasePartyType Is Nothing, currentCasePartyType.Description, String.Empty) & " Party Information"
                                cmsMenu.Items(i).Visible = casePartyTypeCode <> "JDG"
                            ElseIf cmsMenu.Items(i).Name = "mnuDeleteParty" Then
                                cmsMenu.Items(i).Text = "&Remove " & If(Not currentCasePartyType Is Nothing, currentCasePartyType.Description, String.Empty) & " From Case"
                                cmsMenu.Items(i).Visible = Not isAttorneyLevel AndAlso casePartyTypeCode <> "JDG"
                            ElseIf cmsMenu.Items(i).Name = "mnuAddAttorney" Then
                                If Not casePartyTypeCode = "DEF" And Not casePartyTypeCode = "PLTF" Then
                                    'hide attorney menu item for other case party types
                                    cmsMenu.Items(i).Visible = False
                                Else
                                    cmsMenu.Items(i).Visible = Not isAttorneyLevel
                                End If

                            End If
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            CourtGlobal.LogMessage("Could not create Party Context Menu from " & GetObjectName(fenrizaObject) & ": " & ex.Message, ex, TraceEventType.Warning, False)
        End Try

        cmsMenu.Visible = True
    End Sub

    ''' <summary>
    ''' Seal and expunge items start hidden. The party's type definition comes from the case type,
    ''' then the court type, or from the global list when there is no case. An item is shown only if
    ''' that type allows the action and the user has the matching right. Seal is enabled when the
    ''' party is not expunged and is either sealed already (to unseal) or at normal security;
    ''' expunge mirrors this. Example: a sealed party shows "Un-Seal" enabled and Expunge disabled.
    ''' </summary>
    Private Sub SetSealExpungeMenuVisibility(ByVal cp As cCaseParty)
        Dim mnuSeal As System.Windows.Forms.ToolStripItem = Me.cmsMenu.Items.Item("mnuSealParty")
        Dim mnuExpunge As System.Windows.Forms.ToolStripItem = Me.cmsMenu.Items.Item("mnuExpungeParty")
        Dim cpt As cCasePartyType = Nothing

        If Not mnuSeal Is Nothing AndAlso Not mnuExpunge Is Nothing Then
            mnuSeal.Visible = False
            mnuExpunge.Visible = False

            If Not cp Is Nothing Then
                If Not Me.CaseObject Is Nothing Then
                    If Not CaseObject.CaseType Is Nothing AndAlso CaseObject.CaseType.CasePartyTypes.Count > 0 Then
                        cpt = CaseObject.CaseType.CasePartyTypes.GetByCasePartyType(cp.CasePartyType)
                    End If

                    If cpt Is Nothing Then cpt = Me.CaseObject.CourtType.CasePartyTypes.GetByCasePartyType(cp.CasePartyType)

                Else
                    cpt = CourtGlobal.Globals.CasePartyTypes.GetByCasePartyType(cp.CasePartyType)
                End If

                If Not cpt Is Nothing Then
                    mnuSeal.Visible = (cpt.AllowPartySeal AndAlso (CourtGlobal.CurrentUser.Rights.CanAccess("SealCase")))
                    mnuExpunge.Visible = (cpt.AllowPartyExpunge AndAlso CourtGlobal.CurrentUser.Rights.CanAccess("ExpungeCase"))

                    Dim bSeal As Boolean = cp.IsSealed
                    Dim bExpunge As Boolean = cp.IsExpunged
                    mnuSeal.Text = If(bSeal = True, "Un-Seal", "Seal")
                    mnuExpunge.Text = If(bExpunge = True, "Un-Expunge", "Expunge")
                    mnuSeal.Enabled = (bExpunge = False AndAlso (bSeal = True OrElse cp.PartySecurity = CourtConstants.CaseSecurity.Normal))
                    mnuExpunge.Enabled = (bSeal = False AndAlso (bExpunge = True OrElse cp.PartySecurity = CourtConstants.CaseSecurity.Normal))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same lookup for the confidential item. It is shown when the type allows confidentiality and
    ''' the user has the right. The text toggles between "Set Public" and "Set Confidential". It is
    ''' enabled when the party is already confidential or at normal security.
    ''' </summary>
    Private Sub SetConfidentialMenuVisibility(ByVal cp As cCaseParty)
        Dim mnuSeal As System.Windows.Forms.ToolStripItem = Me.cmsMenu.Items.Item("mnuConfidentialParty")
        Dim cpt As cCasePartyType = Nothing
        If Not mnuSeal Is Nothing Then
            mnuSeal.Visible = False

            If Not cp Is Nothing Then
                If Not Me.CaseObject Is Nothing Then
                    If Not CaseObject.CaseType Is Nothing AndAlso CaseObject.CaseType.CasePartyTypes.Count > 0 Then
                        cpt = CaseObject.CaseType.CasePartyTypes.GetByCasePartyType(cp.CasePartyType)
                    End If

                    If cpt Is Nothing Then cpt = Me.CaseObject.CourtType.CasePartyTypes.GetByCasePartyType(cp.CasePartyType)
                Else
                    cpt = CourtGlobal.Globals.CasePartyTypes.GetByCasePartyType(cp.CasePartyType)
                End If

                If Not cpt Is Nothing Then
                    mnuSeal.Visible = (cpt.AllowConfidentialParty AndAlso (CourtGlobal.CurrentUser.Rights.CanAccess("ConfidentialCase")))
                    Dim gerb As Boolean = cp.IsConfidential
                    mnuSeal.Text = If(gerb = True, "Set Public", "Set Confidential")
                    mnuSeal.Enabled = (gerb = True OrElse cp.PartySecurity = CourtConstants.CaseSecurity.Normal)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs the clicked context-menu command against the stored request, and does nothing if no
    ''' menu was opened yet. Seal, expunge and confidential ask for confirmation only when applying
    ''' the state; removing it happens at once. After the named commands, any item carrying a Tag is
    ''' treated as an add command for that type code.
    ''' </summary>
    Protected Sub HandleMenuClick(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAddJudge.Click, _
                                                                                        mnuAddPlaintiff.Click, _
                                                                                        mnuAddDefendant.Click, _
                                                                                        mnuAddVictim.Click, _
                                                                                        mnuAddBondDepositor.Click, _
                                                                                        mnuAddOfficer.Click, _
                                                                                        mnuAddBondInsurance.Click, _
                                                                                        mnuAddAttorney.Click, _
                                                                                        mnuEditParty.Click, _
                                                                                        mnuDeleteParty.Click, _
                                                                                        mnuEditRestitution.Click, _
                                                                                        mnuMakePrimary.Click, _
                                                                                        mnuExpungeParty.Click, _
                                                                                        mnuSealParty.Click, _
                                                                                        mnuConfidentialParty.Click

        If _LastContextMenuEventArgs IsNot Nothing Then
            Dim partyType As String = String.Empty
            Dim mnuClick As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)

            If mnuClick.Name = "mnuEditRestitution" Then
                Exit Sub
            ElseIf mnuClick.Name = "mnuMakePrimary" Then
                ' An attorney clicked under a plaintiff or defendant becomes that side's
                ' case-level attorney. A party clicked on its own gets sequence 1 and its type is
                ' resequenced; filing and responding types also become the case's first plaintiff
                ' or first defendant.
                If TypeOf _LastContextMenuEventArgs.RequestObject Is cCaseParty AndAlso _
                        TypeOf _LastContextMenuEventArgs.ParentObject Is cCaseParty Then
                    Dim nodeCaseParty As cCaseParty = _LastContextMenuEventArgs.RequestObject
                    Dim parentCaseParty As cCaseParty = _LastContextMenuEventArgs.ParentObject

                    If parentCaseParty.CasePartyType = "DEF" Then
                        Me.CaseObject.DefendantAttorneyID = nodeCaseParty.PartyID
                    ElseIf parentCaseParty.CasePartyType = "PLTF" Then
                        Me.CaseObject.PlaintiffAttorneyID = nodeCaseParty.PartyID
                    End If
                ElseIf TypeOf _LastContextMenuEventArgs.RequestObject Is cCaseParty Then
                    Dim caseParty As cCaseParty = _LastContextMenuEventArgs.RequestObject

                    If caseParty.CasePartyTypeClass.FilingParty Then
                        Me.CaseObject.FirstPlaintiffID = caseParty.PartyID
                        caseParty.PartySequence = 1
                        Me.CaseParties.ResequencePartiesByCasePartyType(caseParty, caseParty.CasePartyType)
                    ElseIf caseParty.CasePartyTypeClass.RespondingParty Then
                        Me.CaseObject.FirstDefendantID = caseParty.PartyID
                        caseParty.PartySequence = 1
                        Me.CaseParties.ResequencePartiesByCasePartyType(caseParty, caseParty.CasePartyType)
                    Else
                        caseParty.PartySequence = 1
                        Me.CaseParties.ResequencePartiesByCasePartyType(caseParty, caseParty.CasePartyType)
                    End If
                    Me.RefreshPartiesNow()
                End If

            ElseIf mnuClick.Name = "mnuAddAttorney" Then
                If TypeOf _LastContextMenuEventArgs.RequestObject Is cCaseParty Then
                    Dim nodeCaseParty As cCaseParty = _LastContextMenuEventArgs.RequestObject
                    ' Exit Sub keeps the Tag handling below from also running AddParty for this
                    ' item.
                    Me.AddAttorney(nodeCaseParty)
                    Exit Sub
                End If
            ElseIf mnuClick.Name = "mnuEditParty" Then
                If TypeOf _LastContextMenuEventArgs.RequestObject Is cCaseParty Then
                    Dim nodeCaseParty As cCaseParty = _LastContextMenuEventArgs.RequestObject
                    EditCaseParty(nodeCaseParty, _LastContextMenuEventArgs.RequestObject)
                ElseIf TypeOf _LastContextMenuEventArgs.ParentObject Is cCaseParty Then
                    Dim nodeParentCaseParty As cCaseParty = _LastContextMenuEventArgs.ParentObject
                    EditCaseParty(nodeParentCaseParty, _LastContextMenuEventArgs.RequestObject)
                End If
            ElseIf mnuClick.Name = "mnuDeleteParty" Then
                If TypeOf _LastContextMenuEventArgs.RequestObject Is cCaseParty Then
                    Dim nodeCaseParty As cCaseParty = _LastContextMenuEventArgs.RequestObject
                    Me.RemoveCaseParty(nodeCaseParty)
                End If
            ElseIf mnuClick.Name = "mnuSealParty" Then
                If TypeOf _LastContextMenuEventArgs.RequestObject Is cCaseParty Then
                    Dim caseParty As cCaseParty = _LastContextMenuEventArgs.RequestObject

                    If Not caseParty.IsSealed Then
                        If MessageBox.Show("Are you sure you want to SEAL " & caseParty.DisplayName & " ?", "Are you sure?", _
                            MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            caseParty.Seal(Nothing)
                            Me.RefreshPartiesNow()
                        End If
                    Else
                        caseParty.Unseal()
                        Me.RefreshPartiesNow()
                    End If
                End If
            ElseIf mnuClick.Name = "mnuExpungeParty" Then
                If TypeOf _LastContextMenuEventArgs.RequestObject Is cCaseParty Then
                    Dim caseParty As cCaseParty = _LastContextMenuEventArgs.RequestObject

                    If Not caseParty.IsExpunged Then

                        If MessageBox.Show("Are you sure you want to EXPUNGE Party " & caseParty.DisplayName & " ?", "Are you sure?", _
                            MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            caseParty.Expunge(Nothing)
                            Me.RefreshPartiesNow()
                        End If
                    Else
                        caseParty.Unexpunge()
                        Me.RefreshPartiesNow()
                    End If
                End If

            ElseIf mnuClick.Name = "mnuConfidentialParty" Then
                If TypeOf _LastContextMenuEventArgs.RequestObject Is cCaseParty Then
                    Dim caseParty As cCaseParty = _LastContextMenuEventArgs.RequestObject

                    If Not caseParty.IsConfidential Then
                        If MessageBox.Show("Are you sure you want to set Party " & caseParty.DisplayName & " as confidential?", _
                            "Are you sure?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            caseParty.SetConfidential(Nothing)
                            Me.RefreshPartiesNow()
                        End If
                    Else
                        caseParty.UnSetConfidential()
                        Me.RefreshPartiesNow()
                    End If

                End If
            End If

            ' The add items carry their party type code in Tag, and AddParty applies the court
            ' limits and the search flow for that code.
            If Not mnuClick.Tag Is Nothing Then
                Dim sCasePartyTypeCode As String = GetString(mnuClick.Tag, "")

                AddParty(sCasePartyTypeCode)
            End If
        End If
    End Sub

#End Region

#Region "ReadOnly"
    ''' <summary>
    ''' Setting read-only blocks grid editing and disables every toolbar tool except JudgeHistory,
    ''' and updates the detail grid if it exists. Setting it back enables every tool, including the
    ''' attorney tool PopulateAddPartyTypesMenu starts disabled, until the next selection runs
    ''' SelectParty again.
    ''' </summary>
    Public Overrides Property [ReadOnly]() As Boolean
        Get
            Return MyBase.ReadOnly
        End Get
        Set(ByVal Value As Boolean)
            Dim tool As ToolBase
            MyBase.ReadOnly = Value
            Me.fg.AllowEditing = Not (Value)
            For Each tool In utmMain.Tools
                tool.SharedProps.Enabled = (Not Value) OrElse tool.Key.Equals("JudgeHistory")
            Next

            If Not Me._detail Is Nothing Then
                Me._detail.fg.AllowEditing = Not Value
            End If
        End Set
    End Property
#End Region

#Region "Events"
    'Judge Change
    Private Sub SelectDivision()
        ' Asks for a division after a judge change. The choices come from the judge's divisions
        ' when the case has a judge with some, otherwise from the court type's, then from the case
        ' type's. If none has divisions, no dialog opens. The lookup shows DivisionName, keeps
        ' DivisionID hidden as the value, and on OK stores it on the case.
        Using frm As New DradaNo.frmLookup("", Nothing)
            Dim parts As cDivisions = Nothing
            If Me.CaseObject.JudgeID > 0 AndAlso Not Me.CaseObject.Judge Is Nothing AndAlso CType(Me.CaseObject.Judge, cPartyJudge).Divisions.Count > 0 Then
                parts = CType(Me.CaseObject.Judge, cPartyJudge).Divisions
            ElseIf Me.CaseObject.CourtType.Divisions.Count > 0 Then
                parts = Me.CaseObject.CourtType.Divisions
            ElseIf Not Me.CaseObject.CaseType Is Nothing AndAlso Me.CaseObject.CaseType.Divisions.Count > 0 Then
                parts = Me.CaseObject.CaseType.Divisions
            End If
            If Not parts Is Nothing Then
                frm.DataSource = parts
                Dim col As New FENRIZAColumnInfo("DivisionName")
                col.Caption = "Division"
                col.ShowOnSearch = False
                Dim col_ As New FENRIZAColumnInfo("DivisionID")
                col_.ShowOnSearch = False
                col_.Hidden = True
                frm.LookupControl.GridColumns.Add(col)
                frm.LookupControl.GridColumns.Add(col_)
                frm.LookupControl.ValueFieldName = "DivisionID"
                frm.LookupControl.ShowSearch = True
                If frm.ShowDialog() = DialogResult.OK Then
                    CaseObject.DivisionID = CIntFromObj(frm.SelectedValue)
                End If
            End If
        End Using
    End Sub
#End Region

#Region "Refresh"
    ''' <summary>
    ''' Passing Nothing for both arguments makes fg_SelChange, when not loading, nullify the current
    ''' party's child collections and hand it to the detail panel again before the control repaints.
    ''' </summary>
    Public Overrides Sub Refresh()
        Me.fg_SelChange(Nothing, Nothing)
        MyBase.Refresh()
    End Sub
#End Region

End Class
