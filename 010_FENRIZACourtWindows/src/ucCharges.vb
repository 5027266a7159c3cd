' Shows a grid of a case's charges, a details panel and an optional notes panel for the charge
' picked in the grid, and routes toolbar, menu and key commands to charge operations. BindData
' rebuilds the grid rows from the charge collection, with each row keeping its charge in UserData,
' and RefreshRow fills one row's cells from that charge. Selection changes then flow through
' CurrentCharge, which saves the outgoing charge and rebinds the side panels. Two shared flags
' coordinate this: _loading quiets save-on-switch and selection handling during rebuilds, and
' _PreventRebind blocks BindData while add, delete, duplicate and resequence change the
' collection, after which each rebinds once. Change events from the collection, the control's base
' and the selected charge keep single rows current, and edits to the current charge are copied to
' the other selected rows.
Imports FENRIZA.SharedRemoting
Imports FENRIZA.GalsaLix
Imports FENRIZA.DradaNo
Imports FENRIZALib.Conversion

'''<summary>
'''Manages data related to Charges
'''</summary>
'''<remarks></remarks>
<System.ComponentModel.ToolboxItem(False)> _
Public Class ucCharges
    Inherits FENRIZABaseCollectionUC
    ''' <summary>
    ''' Builds the control over an existing charge collection. Setup errors are shown to the user
    ''' rather than rethrown, so the control is still created, and the Finally clears _loading
    ''' either way. Only this overload creates the toolbar click handler delegate.
    ''' </summary>
    Sub New(ByRef charges As FENRIZA.Court.Business.cCaseCharges)
        MyBase.New(charges.ToIPTGBaseCollection)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Try
            ' Add any initialization after the InitializeComponent() call.
            _loading = True

            ' Resize redraw, double buffering and painting only in WM_PAINT together cut flicker
            ' when the grid and panels resize.
            SetStyle(ControlStyles.ResizeRedraw, True)
            SetStyle(ControlStyles.DoubleBuffer, True)
            SetStyle(ControlStyles.AllPaintingInWmPaint, True)

            CourtGlobal.SetGridColors(fgCharges, "")
            SetTCATSLabelText()
            ' When charges exist, BindData fills the grid and moves the selection onto row 1.
            ' Through the selection handler, that sets CurrentCharge and builds the details panel
            ' on first use.
            BindData()
            _loading = False
            _toolstripHandler = New ToolStripItemClickedEventHandler(AddressOf utmMain_ToolClick)

        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        Finally
            _loading = False
        End Try
    End Sub
    ''' <summary>
    ''' Does the same setup as the other constructor, but takes the case and binds to its
    ''' CaseCharges collection. It does not create the toolbar click handler delegate.
    ''' </summary>
    Sub New(ByRef pCase As FENRIZA.Court.Business.cCase)
        MyBase.New(pCase.CaseCharges.ToIPTGBaseCollection)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Try
            _loading = True

            SetStyle(ControlStyles.ResizeRedraw, True)
            SetStyle(ControlStyles.DoubleBuffer, True)
            SetStyle(ControlStyles.AllPaintingInWmPaint, True)

            CourtGlobal.SetGridColors(fgCharges, "")
            SetTCATSLabelText()
            BindData()
            _loading = False
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        Finally
            _loading = False
        End Try
    End Sub
    ''' <summary>
    ''' Set the text for the TCATS flag related menu items based on the configuration setting
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetTCATSLabelText()
        ' Set tool tip text on the TCATS related menu items based on the configuration setting
        If Not String.IsNullOrEmpty(CourtGlobal.Globals.Settings.LabelTextTCATS) Then
            ' Each text is rebuilt from the configured label. For example, a setting of ABC gives
            ' the menu text "Send To ABC" and the tooltip "ABC Citation Add". An empty setting
            ' leaves every designer text as it is.
            SendToTCATS.Text = String.Format("Send To {0}", CourtGlobal.Globals.Settings.LabelTextTCATS)
            ChangeTCATSFlag.Text = String.Format("Change {0} Flag", CourtGlobal.Globals.Settings.LabelTextTCATS)
            ApproveToSendToTCATS.Text = String.Format("Approve To Send To {0}", CourtGlobal.Globals.Settings.LabelTextTCATS)
            ApproveToSendToTCATS.ToolTipText = String.Format("Approve To Send To {0}", CourtGlobal.Globals.Settings.LabelTextTCATS)
            TCATSCitationAdd.ToolTipText = String.Format("{0} Citation Add", CourtGlobal.Globals.Settings.LabelTextTCATS)
            TCATSCitationUpdate.ToolTipText = String.Format("{0} Citation Update", CourtGlobal.Globals.Settings.LabelTextTCATS)
            TCATSCitationNoAction.ToolTipText = String.Format("{0} Citation No Action", CourtGlobal.Globals.Settings.LabelTextTCATS)
            TCATSDispositionAdd.ToolTipText = String.Format("{0} Disposition Add", CourtGlobal.Globals.Settings.LabelTextTCATS)
            TCATSDispositionUpdate.ToolTipText = String.Format("{0} Disposition Update", CourtGlobal.Globals.Settings.LabelTextTCATS)
            TCATSDispositionNoAction.ToolTipText = String.Format("{0} Disposition No Action", CourtGlobal.Globals.Settings.LabelTextTCATS)
        End If
    End Sub


    ''' <summary>
    ''' Is attached to the bound collection's BaseItemChanged through the ClassObject setter, so it
    ''' sees changes on every charge, not only the selected one. For any listed field that feeds a
    ''' grid cell, it finds the row by CaseChargeID and repaints only that row. A charge with no row
    ''' gives -1 from GetRowIndex, which RefreshRow ignores because it acts only on rows above 0.
    ''' </summary>
    Private Sub HandleChildChanged(ByVal sender As Object, ByVal e As BaseItemChangedEventArgs)
        If TypeOf e.Item Is FENRIZA.Court.Business.cCaseCharge Then
            Select Case e.PropertyName
                Case "ChargeCount", _
                        "ProsecutorSequenceNumber", _
                        "InitialSequenceNumber", _
                        "ChargePhase", _
                        "InitialChargeStatus", _
                        "ProsecutorChargeStatus", _
                        "CourtChargeStatus", _
                        "CourtFinalPlea", _
                        "ProsecutorFinalAction", _
                        "InitialStatuteID", _
                        "ProsecutorStatuteID", _
                        "CourtStatuteID", _
                        "ReopenCount", _
                        "InitialStatuteDescription", _
                        "InitialChargeLevel", _
                        "InitialChargeDegree", _
                        "ProsecutorStatuteDescription", _
                        "ProsecutorChargeLevel", _
                        "ProsecutorChargeDegree", _
                        "CourtStatuteDescription", _
                        "CourtChargeLevel", _
                        "CourtChargeDegree", _
                        "CourtActionTaken"
                    RefreshRow(GetRowIndex(DirectCast(e.Item, FENRIZA.Court.Business.cCaseCharge)))
            End Select
        End If
    End Sub

#Region "Fields"
    ''' <summary>
    ''' Holds the charge shown in the side panels. It is declared WithEvents so its PropertyChanged
    ''' and ValidationError events reach the handlers below. It is assigned only through
    ''' CurrentCharge and on disposal.
    ''' </summary>
    Private WithEvents _selectedCharge As FENRIZA.Court.Business.cCaseCharge
    Private _selectedCharges As New List(Of FENRIZA.Court.Business.cCaseCharge)
    ''' <summary>
    ''' Is True while the grid is being rebuilt or the collection swapped. While set, selection
    ''' changes leave CurrentCharge alone, CurrentCharge does not save the outgoing charge, and
    ''' UpdateSelections does nothing.
    ''' </summary>
    Private _loading As Boolean
    ''' <summary>
    ''' When True, both BindData overloads return at once. Add, delete, duplicate and resequence set
    ''' it while they change the collection, so item-added, item-removed and sequence events do not
    ''' rebuild the grid halfway; each then rebinds once at the end.
    ''' </summary>
    Private _PreventRebind As Boolean = False
    ''' <summary>
    ''' Is created on first use by the Details property and hosted in Panel2. Its TabChanged event
    ''' drives the prosecutor-recommendation template menu items. It is reset to Nothing when the
    ''' last charge is deleted, so the next access builds a new one.
    ''' </summary>
    Private WithEvents _details As IChargeDetails
    ''' <summary>
    ''' Is created on first use by the Notes property and hosted in Panel3. It stays Nothing when
    ''' the service supplies no notes control.
    ''' </summary>
    Private WithEvents _notes As IChargeDetails

    ''' <summary>
    ''' Give the fixed column positions of the cells RefreshRow writes; column 0 is never written.
    ''' MouseMove tests column 1 literally for the count tooltip, and BeforeEdit allows editing only
    ''' on colChargePoints, so moving a column means updating those places as well.
    ''' </summary>
    Private colCount As Integer = 1
    Private colPhase As Integer = 2
    Private colStatus As Integer = 3
    Private colPlea As Integer = 4
    Private colProsFinalAction As Integer = 5
    Private colStatute As Integer = 6
    Private colDegree As Integer = 7
    Private colLevel As Integer = 8
    Private colReopenCount As Integer = 9
    Private colDescription As Integer = 10
    Private colCourtAppearanceRequired As Integer = 11
    Private colCourtActionTaken As Integer = 12
    Private colChargePoints As Integer = 13
    ''' <summary>
    ''' Holds the last validation message shown, as CaseChargeID|message, so the same warning is not
    ''' repeated back to back. It is cleared when the grid selection or the details tab changes.
    ''' </summary>
    Private _lasterrormessagekey As String = String.Empty
#End Region

#Region "Properties"
    ''' <summary>
    ''' Set or get the charges collection associated with this control
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Charges() As FENRIZA.Court.Business.cCaseCharges
        Get
            ' The base stores the bound collection as the general collection type, so it is cast
            ' back here. The result is Nothing when no collection is set.
            Return DirectCast(ClassObject, FENRIZA.Court.Business.cCaseCharges)
        End Get
        Set(ByVal value As FENRIZA.Court.Business.cCaseCharges)
            ' Assigning through ClassObject moves the change handler to the new collection. The
            ' rebuild runs under _loading with layout suspended, so the grid is repainted once.
            ClassObject = value
            _loading = True
            SuspendLayout()
            BindData()
            ResumeLayout()
            _loading = False
        End Set
    End Property

    ''' <summary>
    ''' Returns the charge details control associated with this control
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Details() As IChargeDetails
        Get
            ' Builds the details control once and then caches it. The format string chooses which
            ' details control ControlService returns. It comes from the court type presentation
            ' for the selected charge's case, and stays empty when that presentation is Nothing.
            ' The control is created only when a selected charge with a parent case and court type
            ' exists; otherwise Nothing is returned and creation is retried on the next access.
            If _details Is Nothing Then
                Dim chargeFormat As String
                chargeFormat = String.Empty
                If Not _selectedCharge Is Nothing AndAlso _
                        Not _selectedCharge.ParentCase Is Nothing AndAlso _
                        Not _selectedCharge.ParentCase.CourtType Is Nothing Then
                    If Not _selectedCharge.ParentCase.CourtType.Presentation(_selectedCharge.ParentCase) Is Nothing Then
                        chargeFormat = _selectedCharge.ParentCase.CourtType.Presentation(_selectedCharge.ParentCase).ChargeDetailsFormat
                    End If
                    _details = ControlService.GetChargeDetailsControl(chargeFormat, _selectedCharge)
                    _details.Name = "ucChargeDetails"
                    _details.Dock = DockStyle.Fill
                    Panel2.Controls.Add(DirectCast(_details, Control))
                End If
            End If
            Return _details
        End Get
    End Property

    ''' <summary>
    ''' Returns the owner notes control associated with this control
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Notes() As IChargeDetails
        Get
            ' Unlike Details, the notes control is requested even without a selected charge or
            ' presentation, using an empty format. When the service returns Nothing, the second
            ' panel of sc2 is collapsed. Because _notes then stays Nothing, every later access
            ' asks the service again.
            If _notes Is Nothing Then
                Dim chargeFormat As String
                chargeFormat = String.Empty
                If Not _selectedCharge Is Nothing AndAlso Not _selectedCharge.ParentCase Is Nothing AndAlso _
                        Not _selectedCharge.ParentCase.CourtType Is Nothing AndAlso _
                        Not _selectedCharge.ParentCase.CourtType.Presentation(_selectedCharge.ParentCase) Is Nothing Then
                    chargeFormat = _selectedCharge.ParentCase.CourtType.Presentation(_selectedCharge.ParentCase).ChargeDetailsFormat
                End If
                _notes = ControlService.GetSentencingNotesControl(chargeFormat, _selectedCharge)
                If Not _notes Is Nothing Then
                    _notes.Name = "ucSentencingNotes"
                    Panel3.Controls.Add(DirectCast(_notes, Control))
                    Panel3.Controls(0).Dock = DockStyle.Fill
                    Panel3.Controls(0).TabStop = False
                Else
                    sc2.Panel2Collapsed = True
                End If

            End If
            Return _notes
        End Get
    End Property

    ''' <summary>
    ''' Returns the current charge selected in the charge grid
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CurrentCharge() As FENRIZA.Court.Business.cCaseCharge
        Get
            Return _selectedCharge
        End Get
        Set(ByVal value As FENRIZA.Court.Business.cCaseCharge)
            ' Reading CurrentCharge here still gives the outgoing charge. A switch therefore saves
            ' the details control and the whole collection before the new charge is shown; during
            ' loading nothing is saved. Assigning Nothing leaves the panels as they are, but still
            ' updates both toolbar buttons, which hide when there is no charge.
            If Not _loading Then
                If CurrentCharge IsNot Nothing Then Save()
            End If

            _selectedCharge = value
            If Not _selectedCharge Is Nothing Then
                ShowDetails()
            End If
            SetVisibilityOfViewSentencingButton()
            SetVisibilityOfAcceptRecommendationButton()
        End Set
    End Property

    ''' <summary>
    ''' Return list of the selected charges in the charges grid
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property SelectedCharges() As List(Of FENRIZA.Court.Business.cCaseCharge)
        Get
            ' Is rebuilt from the grid on every read, in row order. A row counts when it is
            ' selected and its UserData holds a charge, which leaves out the fixed header rows.
            ' When the grid has only fixed rows, the list is empty.
            Dim lstCharges As New List(Of FENRIZA.Court.Business.cCaseCharge)
            If Not fgCharges.Rows Is Nothing AndAlso fgCharges.Rows.Count > fgCharges.Rows.Fixed Then
                lstCharges = fgCharges.Rows.Cast(Of C1.Win.C1FlexGrid.Row).Where(Function(x) x.Selected _
                                AndAlso TypeOf (CType(x, C1.Win.C1FlexGrid.RowCol).UserData) Is FENRIZA.Court.Business.cCaseCharge).Select(Function(x) DirectCast(CType(x, C1.Win.C1FlexGrid.RowCol).UserData, FENRIZA.Court.Business.cCaseCharge)).ToList
            End If
            Return lstCharges
        End Get
    End Property

#End Region

#Region "Public Methods"
    'Rebinds the control
    Public Overrides Sub RefreshControl(ByVal pCase As FENRIZABaseClassItem)
        'Check if the parent case has changed
        If TypeOf pCase Is FENRIZA.Court.Business.cCase Then
            'Update the parent case

            _loading = True
            ' Only a case argument rebinds. The charges collection is taken from the case again,
            ' which re-attaches HandleChildChanged to it, and then the grid is rebuilt. Any other
            ' item type is ignored, and then the base refresh is skipped too.
            ClassObject = DirectCast(pCase, FENRIZA.Court.Business.cCase).CaseCharges.ToIPTGBaseCollection
            BindData()
            _loading = False
            MyBase.RefreshControl(pCase)

        End If
    End Sub

    ''' <summary>
    ''' Save current data
    ''' </summary>
    ''' <remarks>Saves only the current component, not the data on the form
    ''' Does not call the save method used by the form (Form_Update_Data)</remarks>
    Private Overloads Sub Save(ByVal index As Integer)
        ' Saves only the selected charge, skipping a temporary one, and repaints the given row. A
        ' failure is logged as a warning; it is not shown or rethrown.
        Try
            If Not _selectedCharge Is Nothing Then
                If Not _selectedCharge.Temporary Then
                    _selectedCharge.Save()
                    RefreshRow(index)
                End If
            End If
        Catch ex As Exception
            CourtGlobal.LogMessage("Saving of FGCharges index " & index.ToString & " - " & ex.Message, ex, TraceEventType.Warning, False)
        End Try
    End Sub
    ''' <summary>
    ''' Saves the standard details control first, when that is the type in use, then saves the whole
    ''' collection. The collection's result is returned, or 0 when anything throws, after a warning
    ''' is logged. CurrentCharge calls this on every selection switch.
    ''' </summary>
    Public Overrides Function Save() As Integer
        Dim result As Integer = 0
        Try
            If Not _details Is Nothing Then
                If TypeOf (_details) Is ucChargeDetails Then
                    DirectCast(_details, ucChargeDetails).Save()
                End If
            End If
            result = Charges.Save
        Catch ex As Exception
            CourtGlobal.LogMessage("Error during Saving of FGCharges" & ex.Message, ex, TraceEventType.Warning, False)
        End Try
        Return result
    End Function
    'Rebinds the charges control
    Public Overrides Sub Refresh()
        ' Repaints through the base, then rebuilds every row from the collection.
        MyBase.Refresh()
        BindData()
    End Sub
    'Returns the charge for the specified row from the grid
    Public Function GetChargeAtRow(ByVal piRowID As Integer) As FENRIZA.Court.Business.cCaseCharge
        Dim pCC As FENRIZA.Court.Business.cCaseCharge = Nothing
        ' Returns Nothing for an index outside the grid or a row without a charge, such as a fixed
        ' header row.
        If piRowID >= 0 AndAlso piRowID < fgCharges.Rows.Count AndAlso TypeOf (CType(fgCharges.Rows(piRowID), C1.Win.C1FlexGrid.RowCol).UserData) Is FENRIZA.Court.Business.cCaseCharge Then
            pCC = DirectCast(CType(fgCharges.Rows(piRowID), C1.Win.C1FlexGrid.RowCol).UserData, FENRIZA.Court.Business.cCaseCharge)
        End If
        Return pCC
    End Function

#End Region

#Region "Private - Data Methods"
    'Binds the data to the charges control
    Private Sub BindData()

        Try
            ' Returns before touching the grid while an operation has set _PreventRebind. That
            ' operation calls BindData itself when it finishes.
            If _PreventRebind Then Exit Sub

            Dim iChargeCount As Integer

            _loading = True

            ' Shows the court-appearance column only when the case's court type presentation asks
            ' for it. A missing collection, case or presentation hides it.
            If Not Charges Is Nothing AndAlso _
                    Not Charges.ParentCase Is Nothing AndAlso _
                    Not Charges.ParentCase.CourtTypePresentation Is Nothing AndAlso _
                    Charges.ParentCase.CourtTypePresentation.CourtAppearanceOnChargeGrid Then
                fgCharges.Cols(colCourtAppearanceRequired).Visible = True
            Else
                fgCharges.Cols(colCourtAppearanceRequired).Visible = False
            End If

            ClearfgCharges()
            ' Sorting by ChargeCount first makes grid order follow count order; for example,
            ' charges with counts 3, 1 and 2 appear below the fixed rows as 1, 2, 3. Charges
            ' marked DoNotDisplay get no row and are not counted.
            Charges.Sort("ChargeCount")
            iChargeCount = 0
            For Each charge As FENRIZA.Court.Business.cCaseCharge In Charges
                If Not charge.DoNotDisplay Then
                    AddChargeRow(charge)
                    iChargeCount += 1
                End If
            Next

            ' _loading is cleared before the selection moves so the selection handler runs and
            ' sets CurrentCharge. That also saves the previously shown charge.
            _loading = False
            ' Setting -1 first clears the cursor; it then goes to the first data row when any
            ' exist.
            fgCharges.Row = -1
            If (fgCharges.Rows.Count > fgCharges.Rows.Fixed) Then
                fgCharges.Row = fgCharges.Rows.Fixed
            End If
            ' Moving to row 0 and back to row 1 forces a selection change onto row 1 even when
            ' that row was already current. After a rebuild, the details panel is therefore always
            ' rebound to the first listed charge.
            If iChargeCount > 0 Then
                fgCharges.Row = 0
                fgCharges.RowSel = 0
                fgCharges.Row = 1
                fgCharges.RowSel = 1
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        Finally
            _loading = False
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the grid like BindData, but the row argument acts only as a guard: 0 or less leaves
    ''' the grid unchanged. Afterwards row 1 is selected, not iRow.
    ''' </summary>
    Private Sub BindData(ByVal iRow As Integer)

        Try
            If _PreventRebind Then Exit Sub
            If iRow <= 0 Then Exit Sub

            _loading = True

            ClearfgCharges()
            Charges.Sort("ChargeCount")
            For Each charge As FENRIZA.Court.Business.cCaseCharge In Charges
                AddChargeRow(charge)
            Next

            _loading = False
            If Charges.Count > 0 Then
                fgCharges.Row = 0
                fgCharges.RowSel = 0
                fgCharges.Row = 1
                fgCharges.RowSel = 1
            End If

        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        Finally
            _loading = False
        End Try

    End Sub

    'Clears the charges grid
    Private Sub ClearfgCharges()
        ' Clears UserData on every row, fixed rows included, before the row count is cut back to
        ' the fixed rows, so no removed row keeps a charge reference. A grid that is disposed or
        ' disposing is left alone.
        If Not fgCharges.IsDisposed AndAlso Not fgCharges.Disposing Then
            For i As Integer = 0 To fgCharges.Rows.Count - 1
                CType(fgCharges.Rows(i), C1.Win.C1FlexGrid.RowCol).UserData = Nothing
            Next
            fgCharges.Rows.Count = fgCharges.Rows.Fixed
        End If
    End Sub

#End Region

#Region "Public - UI Methods"

    'Rebinds the detail and notes controls
    Private Sub ShowDetails()
        ' Points the details control, built on first use, and the notes control when there is one
        ' at the current charge. It then enables the Citation menu only when that charge has a
        ' citation.
        Details.CaseCharge = CurrentCharge
        If Notes IsNot Nothing Then
            Notes.CaseCharge = CurrentCharge
        End If
        EnableCitationMenu()
    End Sub

    Private Sub EnableCitationMenu()
        If CurrentCharge Is Nothing OrElse CurrentCharge.Citation Is Nothing Then
            Citation.Enabled = False
        Else
            Citation.Enabled = True
        End If
    End Sub

    'Selects a row based on the CaseChargeID
    Public Sub SelectChargeRowByCaseChargeID(ByVal pCaseChargeID As Integer)
        ' Moves the grid cursor to the first row whose charge has the given ID. When no row
        ' matches, the cursor stays where it was.
        For Each pRow As C1.Win.C1FlexGrid.Row In fgCharges.Rows
            If TypeOf (CType(pRow, C1.Win.C1FlexGrid.RowCol).UserData) Is FENRIZA.Court.Business.cCaseCharge AndAlso DirectCast(CType(pRow, C1.Win.C1FlexGrid.RowCol).UserData, FENRIZA.Court.Business.cCaseCharge).ID = pCaseChargeID Then
                fgCharges.Row = pRow.Index
                Exit For
            End If
        Next
    End Sub

#End Region

#Region "Private - Charges Grid Methods"
    'Adds a charge to the charges grid
    Private Sub AddChargeRow(ByRef charge As FENRIZA.Court.Business.cCaseCharge)
        ' Appends one row and stores the charge in its UserData, so every later lookup by row gets
        ' the charge back. RefreshRow then fills the row's cells.
        Dim piRow As C1.Win.C1FlexGrid.Row

        'Add a row to the grid
        piRow = fgCharges.Rows.Add

        'Set UserData to the charge
        CType(piRow, C1.Win.C1FlexGrid.RowCol).UserData = charge

        'Refresh the row with the data
        RefreshRow(piRow.Index)

    End Sub
    'Refreshes the charge row
    Private Sub RefreshRow(ByVal piRow As Integer)
        ' Rewrites every cell of one data row from its charge. Row 0 and negative indexes are
        ' ignored, which also absorbs the -1 that GetRowIndex returns for a charge with no row.
        ' When the row has no charge attached, a new one is created from the collection and
        ' attached before the cells are filled.
        If piRow > 0 Then
            Dim fgRow As C1.Win.C1FlexGrid.Row
            fgRow = fgCharges.Rows(piRow)
            Dim pCC As FENRIZA.Court.Business.cCaseCharge = Nothing
            If CType(fgRow, C1.Win.C1FlexGrid.RowCol).UserData Is Nothing Then
                pCC = Charges.CreateNew
                CType(fgRow, C1.Win.C1FlexGrid.RowCol).UserData = pCC
            Else
                pCC = DirectCast(CType(fgRow, C1.Win.C1FlexGrid.RowCol).UserData, FENRIZA.Court.Business.cCaseCharge)
            End If
            With pCC

                fgRow.Item(colCount) = .ChargeCount.ToString
                fgRow.Item(colPhase) = .ChargePhase

                ' Shows the prosecutor final action by its description; a code with no match
                ' leaves the cell blank.
                Dim pFinalAction As FENRIZA.Court.Business.cProsecutorFinalAction = CourtGlobal.Globals.ProsecutorFinalActions.GetByProsecutorCode(pCC.ProsecutorFinalAction)

                If pFinalAction IsNot Nothing Then
                    fgRow.Item(colProsFinalAction) = pFinalAction.Description
                Else
                    fgRow.Item(colProsFinalAction) = ""
                End If

                pFinalAction = Nothing

                ' With no charge phase, the status cell stays blank; otherwise the status comes
                ' from the current phase's ChargeStatus field.
                If .ChargePhase.Trim().Length = 0 Then
                    fgRow.Item(colStatus) = ""
                Else
                    fgRow.Item(colStatus) = .CurrentPhaseFieldByName("ChargeStatus")
                End If
                ' Shows the plea as the description for its code in the CourtFinalPlea lookup
                ' group, or blank when no plea is set.
                fgRow.Item(colPlea) = IIf(.CourtFinalPlea.Trim().Length = 0, "", CourtGlobal.Globals.Lookups.GetDescriptionForCode(.CourtFinalPlea.ToString(), "CourtFinalPlea"))

                ' Degree, level and description each prefer the current phase's own field and fall
                ' back to the statute's value when that field is blank. For example, a blank
                ' ChargeDegree with a statute degree of F2 shows F2. When the current phase has no
                ' statute, statute, degree, level and description are all blank.
                If Not .CurrentPhaseStatute Is Nothing Then
                    fgRow.Item(colStatute) = .CurrentPhaseStatute.StatuteNumber
                    If Not .CurrentPhaseFieldByName("ChargeDegree").ToString().Trim().Length = 0 Then
                        fgRow.Item(colDegree) = .CurrentPhaseFieldByName("ChargeDegree").ToString()
                    Else
                        fgRow.Item(colDegree) = .CurrentPhaseStatute.ChargeDegree
                    End If
                    If Not .CurrentPhaseFieldByName("ChargeLevel").ToString().Trim().Length = 0 Then
                        fgRow.Item(colLevel) = .CurrentPhaseFieldByName("ChargeLevel").ToString()
                    Else
                        fgRow.Item(colLevel) = .CurrentPhaseStatute.ChargeLevel
                    End If
                    If Not .CurrentPhaseFieldByName("StatuteDescription").ToString.Trim.Length = 0 Then
                        fgRow.Item(colDescription) = .CurrentPhaseFieldByName("StatuteDescription").ToString
                    Else
                        fgRow.Item(colDescription) = .CurrentPhaseStatute.StatuteShortDescription
                    End If

                Else
                    fgRow.Item(colStatute) = ""
                    fgRow.Item(colDegree) = ""
                    fgRow.Item(colLevel) = ""
                    fgRow.Item(colDescription) = ""

                End If

                If Not .ParentCase Is Nothing Then
                    ' Counts the case's reopen records for this charge's ID, or shows 0 when there
                    ' is no parent case.
                    fgRow.Item(colReopenCount) = .ParentCase.CaseReopens.CaseChargeCount(.ID)
                Else
                    fgRow.Item(colReopenCount) = 0
                End If

                'Set the court appearance required column
                If Not .CurrentPhaseStatute Is Nothing Then
                    If .CurrentPhaseStatute.CaseEventRequired > 0 Then
                        If Not .ParentCase Is Nothing AndAlso .ParentCase.CaseEvents.Count > 0 Then
                            fgRow.Item(colCourtAppearanceRequired) = "Mandatory (Scheduled)"
                        Else
                            fgRow.Item(colCourtAppearanceRequired) = "Mandatory (Not Scheduled)"
                        End If
                    Else
                        If Not .ParentCase Is Nothing AndAlso .ParentCase.CaseEvents.Count > 0 Then
                            fgRow.Item(colCourtAppearanceRequired) = "Hearing Elected"
                        Else
                            fgRow.Item(colCourtAppearanceRequired) = "Not Required"
                        End If
                    End If
                Else
                    fgRow.Item(colCourtAppearanceRequired) = ""
                End If
                ' Uses a court-type lookup group, named CourtActionTaken followed by the case's
                ' court type code, when that group exists; otherwise it uses the general
                ' CourtActionTaken group. A code with no match in the chosen group is shown as the
                ' raw code.
                If .ParentCase IsNot Nothing AndAlso CourtGlobal.Globals.Lookups.LookupGroupExists("CourtActionTaken" & .ParentCase.CourtTypeCode) Then
                    If CourtGlobal.Globals.Lookups.GetByCode(.CourtActionTaken, "CourtActionTaken" & .ParentCase.CourtTypeCode) IsNot Nothing Then
                        fgRow.Item(colCourtActionTaken) = CourtGlobal.Globals.Lookups.GetByCode(.CourtActionTaken, "CourtActionTaken" & .ParentCase.CourtTypeCode).Description
                    Else
                        fgRow.Item(colCourtActionTaken) = .CourtActionTaken
                    End If
                Else
                    If CourtGlobal.Globals.Lookups.GetByCode(.CourtActionTaken, "CourtActionTaken") IsNot Nothing Then
                        fgRow.Item(colCourtActionTaken) = CourtGlobal.Globals.Lookups.GetByCode(.CourtActionTaken, "CourtActionTaken").Description
                    Else
                        fgRow.Item(colCourtActionTaken) = .CourtActionTaken
                    End If

                End If

                ' Reads ChargePoints through the base charge type. This is the one column the user
                ' can edit, handled in AfterEdit.
                fgRow.Item(colChargePoints) = CType(pCC, FENRIZA.Court.Business.cBaseCaseCharge).ChargePoints

            End With
            pCC = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Matches on CaseChargeID rather than object identity, so another instance of the same charge
    ''' still finds its row. Returns -1 when no row matches or the grid is disposed.
    ''' </summary>
    Private Function GetRowIndex(ByVal pCC As FENRIZA.Court.Business.cCaseCharge) As Integer
        Dim result As Integer = -1
        If Not fgCharges Is Nothing AndAlso Not fgCharges.IsDisposed Then
            For Each row As C1.Win.C1FlexGrid.Row In fgCharges.Rows
                Dim chg As FENRIZA.Court.Business.cCaseCharge = TryCast(CType(row, C1.Win.C1FlexGrid.RowCol).UserData, FENRIZA.Court.Business.cCaseCharge)
                If Not chg Is Nothing AndAlso chg.CaseChargeID = pCC.CaseChargeID Then
                    result = row.Index
                    Exit For
                End If
            Next
        End If
        Return result
    End Function

#End Region

#Region "Public - Data Methods"
    ''' <summary>
    ''' Makes the new charge current and saves it while rebinding is blocked, so the item-added
    ''' event does not rebuild the grid midway. Assigning CurrentCharge also saves the previously
    ''' selected charge. The single rebuild afterwards selects row 1, and the cursor is then moved
    ''' to the last row.
    ''' </summary>
    Public Sub AddNewCharge()
        _PreventRebind = True
        CurrentCharge = Charges.AddCharge(Nothing)
        _selectedCharge.Save()
        _PreventRebind = False

        BindData()
        'Select the new charge
        fgCharges.Row = fgCharges.Rows.Count - 1
        ' Both panels go back to their first tab for the newly added charge.
        Details.SetSelectedTab(0)
        If Notes IsNot Nothing Then
            Notes.SetSelectedTab(0)
        End If

    End Sub

    'Deletes a charge
    Private Sub DeleteCharge1()

        ' Without RequireOverride, or for a case whose status is PEND or EFILEP, the user is only
        ' asked to confirm. Otherwise CheckRightsIfExists must pass. Then, if Rights.OnlyCanAccess
        ' returns True for DeleteCaseCharge, the user is asked to confirm; if not, deletion goes
        ' ahead with no prompt.
        Dim OkToDelete As Boolean = True
        Dim AdminOverriden As Boolean = False
        Dim pCC As FENRIZA.Court.Business.cCaseCharge = Nothing
        If SelectedCharges IsNot Nothing AndAlso SelectedCharges.Count > 0 Then
            If CourtGlobal.Settings.RequireOverride Then
                Select Case CurrentCharge.ParentCase.CaseStatus
                    Case "PEND", "EFILEP"
                        AdminOverriden = True
                    Case Else
                        If Not CourtGlobal.CheckRightsIfExists(CurrentCharge.ToBaseItem, "Delete Case Charge", "DeleteCaseCharge") Then
                            OkToDelete = False
                            AdminOverriden = False
                        Else
                            If CourtGlobal.Rights.OnlyCanAccess("DeleteCaseCharge") Then
                                AdminOverriden = True
                            Else
                                OkToDelete = True
                            End If
                        End If
                End Select
            Else
                AdminOverriden = True
            End If
            If AdminOverriden Then
                Dim msg As String = String.Format("Are you sure you want to delete the selected charges?")
                If SelectedCharges.Count = 1 Then
                    ' Names a single charge in the prompt; several charges are listed by count,
                    ' for example "Charge Counts: 2, 4".
                    msg = String.Format("Are you sure you want to delete this charge? {0}Charge: {1}", Environment.NewLine, SelectedCharges.FirstOrDefault.ToString)
                Else
                    msg = String.Format("Are you sure you want to delete the selected charges? {0}Charge Counts: {1}", Environment.NewLine, String.Join(", ", SelectedCharges.Select(Function(x) x.ChargeCount)))
                End If
                If MessageBox.Show(msg, "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then OkToDelete = False
            End If

            If OkToDelete Then

                ' Rebinding is blocked and the details layout suspended while charges are removed.
                ' Clearing CurrentCharge first saves the shown charge and stops its events
                ' reaching this control during the deletes.
                _PreventRebind = True
                _details.SuspendLayoutCall()
                CurrentCharge = Nothing
                'Loop through each charge and delete
                For Each id As Integer In SelectedCharges.Select(Function(x) x.CaseChargeID).ToList

                    ' The IDs are copied to a list before any delete, because SelectedCharges is
                    ' recomputed from the grid on each read. Each ID is looked up again in the
                    ' collection, and one no longer found is skipped.
                    pCC = Charges.GetByID(id)
                    If pCC IsNot Nothing Then
                        pCC.Delete(True)
                        pCC = Nothing
                    End If
                Next
                ' Renumbers the remaining charges after all deletes, then rebuilds the grid once
                ' and resumes the details layout.
                Charges.ResequenceCharges()
                _PreventRebind = False

                BindData()
                _details.ResumeLayoutCall(True)

            End If

        End If

        ' When no charges remain, the details control is removed and disposed, so the next Details
        ' access builds a new one for whatever charge is added next.
        If Charges.Count = 0 AndAlso Not _details Is Nothing Then
            Panel2.Controls.Clear()
            If TypeOf _details Is ucChargeDetails Then
                DirectCast(_details, ucChargeDetails).Dispose()
            ElseIf TypeOf _details Is ucMuniChargeDetails Then
                DirectCast(_details, ucMuniChargeDetails).Dispose()
            End If
            _details = Nothing
        End If


    End Sub

    'Duplicate a charge
    Private Sub DuplicateCharge()

        ' Asks how many copies to make; an empty answer does nothing, and a non-numeric one shows
        ' a message. Each copy is created in the same collection, filled from the current charge
        ' with CopyTo, and given copies of the citation, sentence provisions, special sentence
        ' provisions and probation conditions, then saved. All of this runs with rebinding blocked
        ' and the wait cursor shown.
        If CurrentCharge IsNot Nothing Then
            Dim NewCharges As Integer
            Dim chg As String

            chg = InputBox("How many times would you like to copy this charge?", "Duplicate " & CurrentCharge.ToString())
            If chg.Length > 0 Then
                Try
                    _loading = True
                    _PreventRebind = True
                    If IsNumeric(chg.Trim) Then

                        Dim pCC As FENRIZA.Court.Business.cCaseCharge
                        Dim pCit As FENRIZA.Court.Business.cCitation = Nothing
                        Dim ocSentenceProv As FENRIZA.Court.Business.cCaseChargeSentenceProvision
                        Dim ocSpecialSentenceProv As FENRIZA.Court.Business.cCaseChargeSpecialSentenceProvision
                        Dim ocProbCond As FENRIZA.Court.Business.cCaseChargeProbationCondition
                        System.Windows.Forms.Application.UseWaitCursor = True
                        _loading = True
                        NewCharges = Convert.ToInt32(chg)
                        'Create charges
                        For iCount As Integer = 1 To NewCharges

                            pCC = CurrentCharge.ParentCaseCharges.CreateNew
                            Dim copyCitationID As Integer = 0
                            Dim copyCitationCaseDocketID As Integer = 0
                            If Not CurrentCharge.Citation Is Nothing Then
                                pCC.InitialStatuteID = CurrentCharge.InitialStatuteID
                                copyCitationID = pCC.CitationID
                                If Not pCC.Citation Is Nothing Then copyCitationCaseDocketID = pCC.Citation.CaseDocketID
                            End If

                            CurrentCharge.CopyTo(pCC, Nothing)

                            pCC.CitationID = copyCitationID
                            ' Each copy's sequence number and count start as the collection's
                            ' current count; the ResequenceCharges call after the loop renumbers
                            ' the whole collection.
                            pCC.InitialSequenceNumber = CurrentCharge.ParentCaseCharges.Count()
                            pCC.ChargeCount = pCC.InitialSequenceNumber
                            If Not pCC.Citation Is Nothing Then
                                pCit = pCC.Citation
                                CurrentCharge.Citation.CopyTo(pCit, Nothing)
                                pCit.CaseDocketID = copyCitationCaseDocketID
                                pCit.Save()
                            End If

                            'copy the charges sentence provisions to the dup charge
                            Dim ocCCSP As FENRIZA.Court.Business.cCaseChargeSentenceProvision = Nothing
                            ' Copies each provision into a new child created on the copy's own
                            ' collection; the whole child collection is then saved once per copy.
                            For i As Integer = 0 To CurrentCharge.CaseChargeSentenceProvisions.Count - 1
                                ocCCSP = CType(CurrentCharge.CaseChargeSentenceProvisions.ElementAt(i), FENRIZA.Court.Business.cCaseChargeSentenceProvision)

                                ocSentenceProv = pCC.CaseChargeSentenceProvisions.CreateNew
                                ocCCSP.CopyTo(ocSentenceProv, Nothing)
                            Next
                            pCC.CaseChargeSentenceProvisions.Save()

                            ocCCSP = Nothing

                            Dim ocCCSSP As FENRIZA.Court.Business.cCaseChargeSpecialSentenceProvision = Nothing
                            For i As Integer = 0 To CurrentCharge.CaseChargeSpecialSentenceProvisions.Count - 1
                                ocCCSSP = CType(CurrentCharge.CaseChargeSpecialSentenceProvisions.ElementAt(i), FENRIZA.Court.Business.cCaseChargeSpecialSentenceProvision)
                                ocSpecialSentenceProv = pCC.CaseChargeSpecialSentenceProvisions.CreateNew
                                ocCCSSP.CopyTo(ocSpecialSentenceProv, Nothing)
                            Next
                            pCC.CaseChargeSpecialSentenceProvisions.Save()

                            'copy the charges probation conditions to the dup charge
                            Dim ocCCPC As FENRIZA.Court.Business.cCaseChargeProbationCondition = Nothing
                            For i As Integer = 0 To CurrentCharge.CaseChargeProbationConditions.Count - 1
                                ocCCPC = CType(CurrentCharge.CaseChargeProbationConditions.ElementAt(i), FENRIZA.Court.Business.cCaseChargeProbationCondition)
                                ocProbCond = pCC.CaseChargeProbationConditions.CreateNew
                                ocCCPC.CopyTo(ocProbCond, Nothing)
                            Next
                            pCC.CaseChargeProbationConditions.Save()


                            pCC.Save()
                        Next
                        _loading = True
                        ' Renumbering and the grid rebuild happen once, after all copies are made,
                        ' not once per copy.
                        CurrentCharge.ParentCaseCharges.ResequenceCharges()
                        _PreventRebind = False
                        BindData()
                        System.Windows.Forms.Application.UseWaitCursor = False
                    Else
                        MessageBox.Show("Value Must Be Numeric", "Invalid Value", MessageBoxButtons.OK)
                    End If
                Finally
                    ' A count that fails to convert or a copy that fails partway still leaves the
                    ' grid free to rebind, and the cursor normal.
                    _loading = False
                    _PreventRebind = False
                    System.Windows.Forms.Application.UseWaitCursor = False
                End Try
            End If

        End If

    End Sub


    Private Sub DecreaseCountCharge()
        ' Needs the AllowChargeResequence right. The business call runs with rebinding blocked, so
        ' events raised while counts swap do not rebuild the grid midway. Only when it reports
        ' success is the grid rebuilt, once, with redraw off.
        If Not CourtGlobal.Rights.CanAccess("AllowChargeResequence") Then
            CourtGlobal.ShowAccessDeniedBox("You are not allowed to resequence charge counts")
            Exit Sub
        End If
        Dim pCC As FENRIZA.Court.Business.cCaseCharge
        Dim Lret As Boolean
        pCC = CurrentCharge

        If pCC IsNot Nothing Then
            _PreventRebind = True
            Lret = pCC.DecreaseChargeCount
            _PreventRebind = False
            If Lret Then
                fgCharges.Redraw = False
                BindData()
                ' Takes the row to select from TempChargeCount, which relies on rows being in
                ' count order after the sorted rebuild, so the moved charge stays selected.
                fgCharges.Row = pCC.TempChargeCount
                fgCharges.Redraw = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Mirrors DecreaseCountCharge but calls IncreaseChargeCount. It needs the same right, and the
    ''' same single rebuild follows a successful move.
    ''' </summary>
    Private Sub IncreaseCountCharge()
        If Not CourtGlobal.Rights.CanAccess("AllowChargeResequence") Then
            CourtGlobal.ShowAccessDeniedBox("You are not allowed to resequence charge counts")
            Exit Sub
        End If
        Dim pCC As FENRIZA.Court.Business.cCaseCharge
        Dim Lret As Boolean
        pCC = CurrentCharge
        If pCC IsNot Nothing Then
            _PreventRebind = True
            Lret = pCC.IncreaseChargeCount
            _PreventRebind = False
            If Lret Then
                fgCharges.Redraw = False
                BindData()
                fgCharges.Row = pCC.TempChargeCount
                fgCharges.Redraw = True
            End If
        End If
    End Sub
#End Region

    'Refreshes the grid
    Public Sub RefreshGrid(ByVal iRow As Integer)
        ' Shows the wait cursor during the rebuild. An iRow of 0 or less makes BindData return
        ' with no change.
        System.Windows.Forms.Application.UseWaitCursor = True

        BindData(iRow)
        System.Windows.Forms.Application.UseWaitCursor = False
    End Sub

#Region "Event Handlers"
    'App change handler
    Private Sub _selectedCharge_PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles _selectedCharge.PropertyChanged
        ' Only the selected charge raises this. For fields that change grid cells, including
        ' ChargePoints after an edit in the grid, the loop checks every row rather than stopping
        ' at the first match, and repaints each row whose charge has the same ID.
        If Not fgCharges.IsDisposed AndAlso Not fgCharges.Disposing Then
            If _selectedCharge Is Nothing Then Exit Sub
            'If App Changed, Determine if it is this one
            Select Case e.PropertyName
                Case "ChargeCount", _
                        "ChargePhase", _
                        "ProsecutorFinalAction", _
                        "CourtActionTaken", _
                        "CourtFinalPlea", _
                        "InitialStatuteID", _
                        "ProsecutorStatuteID", _
                        "CourtStatuteID", _
                        "ChargePoints"
                    For iRow As Integer = 0 To fgCharges.Rows.Count - 1
                        Dim pCC As FENRIZA.Court.Business.cCaseCharge = TryCast(CType(fgCharges.Rows(iRow), C1.Win.C1FlexGrid.RowCol).UserData, FENRIZA.Court.Business.cCaseCharge)
                        If Not pCC Is Nothing AndAlso pCC.ID = _selectedCharge.ID Then
                            RefreshRow(iRow)
                        End If
                    Next
            End Select
        End If
    End Sub

    Private Sub fgCharges_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCharges.AfterEdit
        If Not fgCharges.IsDisposed AndAlso Not fgCharges.Disposing Then
            ' Only the charge points column reaches this point. The cell text is parsed as an
            ' integer: 0 or more is written to the charge, and a negative value puts the charge's
            ' own value back in the cell. Text that does not parse becomes 0, since TryParse
            ' leaves 0 in i. For example, 5 sets 5, and -3 reverts.
            If e.Col = colChargePoints Then
                If e.Row >= fgCharges.Rows.Fixed AndAlso e.Row < fgCharges.Rows.Count Then
                    Dim pCC As FENRIZA.Court.Business.cCaseCharge = TryCast(CType(fgCharges.Rows(e.Row), C1.Win.C1FlexGrid.RowCol).UserData, FENRIZA.Court.Business.cCaseCharge)
                    If Not pCC Is Nothing Then
                        Dim i As Integer = 0
                        Integer.TryParse(CStrFromObj(fgCharges.Rows(e.Row).Item(colChargePoints)), i)
                        If i >= 0 Then
                            pCC.ChargePoints = i
                        Else
                            fgCharges.Rows(e.Row).Item(colChargePoints) = pCC.ChargePoints
                        End If
                    End If
                    pCC = Nothing
                End If
            End If
        End If
    End Sub

    Private Sub fgCharges_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCharges.BeforeEdit
        ' Cancels edits when the control is read-only, and on every column except charge points.
        If Not fgCharges.IsDisposed AndAlso Not fgCharges.Disposing Then
            If [ReadOnly] Then
                e.Cancel = True
            End If
            If Not e.Col = colChargePoints Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub fgCharges_BeforeSelChange(sender As Object, e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgCharges.BeforeSelChange
        ' Clearing the key lets the same validation message be shown again once the user picks
        ' another row.
        _lasterrormessagekey = String.Empty
    End Sub

    Private Sub fgCharges_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fgCharges.MouseMove
        ' Over column 1, the count column, on a data row, the tooltip shows the charge's initial
        ' sequence number, for example "Initial Sequence Number: 4". It is reset only when the
        ' text differs, so moving within the cell does not restart it. Anywhere else the tooltip
        ' is hidden.
        If fgCharges.MouseCol = 1 AndAlso fgCharges.MouseRow > 0 Then
            Dim pcc As FENRIZA.Court.Business.cCaseCharge = TryCast(CType(fgCharges.Rows(fgCharges.MouseRow), C1.Win.C1FlexGrid.RowCol).UserData, FENRIZA.Court.Business.cCaseCharge)
            If Not pcc Is Nothing Then
                Dim cts As String
                cts = "Initial Sequence Number: " & pcc.InitialSequenceNumber.ToString
                If Not countToolTip.GetToolTip(fgCharges) = cts Then
                    countToolTip.SetToolTip(fgCharges, cts)
                End If
            End If
        Else
            countToolTip.Hide(fgCharges)
        End If
    End Sub

    'New row selected in charges grid, rebind details/notes
    Private Sub fgCharges_AfterSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgCharges.AfterSelChange
        ' Is ignored while loading and when the cursor is on a fixed row. Otherwise the top row of
        ' the new range supplies the charge, and the CurrentCharge setter saves the old charge and
        ' shows the new one.
        If Not _loading AndAlso fgCharges.Row >= fgCharges.Rows.Fixed Then
            CurrentCharge = DirectCast(CType(fgCharges.Rows(e.NewRange.r1), C1.Win.C1FlexGrid.RowCol).UserData, FENRIZA.Court.Business.cCaseCharge)
        End If
    End Sub


#End Region

    Private Sub fgCharges_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgCharges.KeyDown
        ' Add, delete and duplicate use the configured CourtKeys and are blocked when read-only.
        ' Ctrl+Shift+Up and Ctrl+Shift+Down lower or raise the current charge's count; they also
        ' need AllowChargeResequence, which the called methods check again.
        Select Case e.KeyData
            Case CourtGlobal.CourtKeys.AddRow
                If Not [ReadOnly] Then
                    AddNewCharge()
                End If
            Case CourtGlobal.CourtKeys.DeleteRow
                If Not [ReadOnly] Then
                    DeleteCharge1()
                End If
            Case CourtGlobal.CourtKeys.DuplicateRow
                If Not [ReadOnly] Then
                    DuplicateCharge()
                End If

            Case Keys.Control Or Keys.Shift Or Keys.Up
                If Not [ReadOnly] AndAlso CourtGlobal.Rights.CanAccess("AllowChargeResequence") Then
                    DecreaseCountCharge()
                End If

            Case Keys.Control Or Keys.Shift Or Keys.Down
                If Not [ReadOnly] AndAlso CourtGlobal.Rights.CanAccess("AllowChargeResequence") Then
                    IncreaseCountCharge()
                End If
        End Select
    End Sub
    Private Sub utmMain_ToolClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles utmMain.ItemClicked, Citation.DropDownItemClicked, Print.DropDownItemClicked, Templates.DropDownItemClicked, SendToTCATS.DropDownItemClicked, ChangeTCATSFlagCitation.DropDownItemClicked, ChangeTCATSFlagDisposition.DropDownItemClicked, pmtDispositionTemplate.DropDownItemClicked
        Try
            ' Report items are recognised by AccessibleName rather than by Name. The item name is
            ' split on underscores, and its third part is the query ID; for example, a name of
            ' rpt_CaseCharges_42 prints query 42.
            Select Case CStrFromObj(e.ClickedItem.AccessibleName).ToLower
                Case "report"
                    If [ReadOnly] Then Exit Sub
                    Dim reportParams() As String = e.ClickedItem.Name.Split("_"c)

                    Printing.ClearPrintVariables()
                    PrintReport(CInt(reportParams(2)))
                    Exit Sub
            End Select

            ' Matches every other command on the lower-cased item name, so the mixed-case
            ' constants are lower-cased before comparing. Most commands stop at once when the
            ' control is read-only.
            Select Case e.ClickedItem.Name.ToLower
                Case "SaveSentencingAsNewTemplate".ToLower()
                    If [ReadOnly] Then Exit Sub
                    SaveSentencingAsTemplate()
                Case "SaveProsecutorRecommendationasNewTemplate".ToLower()
                    If [ReadOnly] Then Exit Sub
                    SaveProsecutorRecommendationAsTemplate()
                Case "ApplyTemplatetoSentencing".ToLower()
                    If [ReadOnly] Then Exit Sub
                    ApplyTemplateToSentence()
                Case "ApplyTemplatetoProsecutorRecommendation".ToLower()
                    If [ReadOnly] Then Exit Sub
                    ApplyTemplateToProsecutorRecommendation2()
                Case "addcharge"
                    If [ReadOnly] Then Exit Sub
                    AddNewCharge()
                Case "deletecharge"
                    If [ReadOnly] Then Exit Sub
                    DeleteCharge1()
                Case "copycharge"
                    If [ReadOnly] Then Exit Sub
                    DuplicateCharge()
                Case "moveup"
                    If [ReadOnly] Then Exit Sub
                    DecreaseCountCharge()
                Case "movedown"
                    If [ReadOnly] Then Exit Sub
                    IncreaseCountCharge()
                Case "resequencecharges"
                    If [ReadOnly] Then Exit Sub
                    ' Gives the resequence dialog the whole charges collection; the dialog is
                    ' disposed when it closes.
                    Using frm As New frmResequenceCharges(Charges)
                        frm.ShowDialog()
                    End Using
                Case "clearsentencing"
                    If [ReadOnly] Then Exit Sub
                    ShowClearSentencing()
                Case "show error"
                    If [ReadOnly] Then Exit Sub
                    If Not CurrentCharge.Citation Is Nothing Then
                        ShowCitationError(CurrentCharge.Citation)
                    End If
                Case "validatecitation"
                    If [ReadOnly] Then Exit Sub
                    If Not CurrentCharge.Citation Is Nothing Then
                        With CurrentCharge.Citation
                            ' Validates the citation and saves it, then shows the resulting error
                            ' list, or a no-errors message.
                            .ValidateTCATS(False)
                            .Save()
                            ShowCitationError(CurrentCharge.Citation)
                        End With
                    End If
                Case "citationanddisposition"
                    If [ReadOnly] Then Exit Sub
                    If Not CurrentCharge.Citation Is Nothing Then
                        With CurrentCharge.Citation
                            ' Marks both the citation and the charge for validation, saves each,
                            ' and tells the case its flag state changed.
                            .ValidateCitationForTCATS = True
                            .Save()
                        End With
                        CurrentCharge.ValidateChargeForTCATS = True
                        CurrentCharge.Save()
                        CurrentCharge.ParentCase.TCATSFlagChanged()
                    End If
                Case "sendcitation"
                    If [ReadOnly] Then Exit Sub
                    ' Marks only the citation for validation; this command does nothing when the
                    ' charge has no citation.
                    If Not CurrentCharge.Citation Is Nothing Then
                        With CurrentCharge.Citation
                            .ValidateCitationForTCATS = True
                            .Save()
                        End With
                        CurrentCharge.ParentCase.TCATSFlagChanged()
                    End If
                Case "senddisposition"
                    If [ReadOnly] Then Exit Sub
                    ' Marks only the charge for validation, so unlike the citation commands it
                    ' needs no citation.
                    CurrentCharge.ValidateChargeForTCATS = True
                    CurrentCharge.Save()
                    CurrentCharge.ParentCase.TCATSFlagChanged()
                Case "tcatscitationadd"
                    If [ReadOnly] Then Exit Sub
                    If Not CurrentCharge.Citation Is Nothing Then
                        With CurrentCharge.Citation
                            ' Add clears TCATSLastID and sets TCATSFlag to 1. When TCATSLastID is
                            ' already nonzero, the user must confirm first.
                            If .TCATSLastID = 0 OrElse (.TCATSLastID <> 0 AndAlso MessageBox.Show("It appears this citation has previously been sent to TCATS.  Are you sure you want to change this to an Add New?", "Change TCATS Flag", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then
                                .TCATSLastID = 0
                                .TCATSFlag = 1
                                .Save()
                                CurrentCharge.ParentCase.TCATSFlagChanged()
                            End If
                        End With
                    End If
                Case "tcatscitationupdate"
                    If [ReadOnly] Then Exit Sub
                    If Not CurrentCharge.Citation Is Nothing Then
                        With CurrentCharge.Citation
                            ' Update sets TCATSFlag to 2. A citation with TCATSLastID 0 needs
                            ' confirmation and then gets -1, so it no longer reads as 0, and a
                            ' later Add will ask before clearing it.
                            If .TCATSLastID <> 0 OrElse (.TCATSLastID = 0 AndAlso MessageBox.Show("It appears this citation has not previously been sent to TCATS.  Are you sure you want to change this to an Update?", "Change TCATS Flag", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then
                                If .TCATSLastID = 0 Then
                                    .TCATSLastID = -1
                                End If
                                .TCATSFlag = 2
                                .Save()
                                CurrentCharge.ParentCase.TCATSFlagChanged()
                            End If
                        End With
                    End If
                Case "tcatscitationnoaction"
                    If [ReadOnly] Then Exit Sub
                    If Not CurrentCharge.Citation Is Nothing Then
                        With CurrentCharge.Citation
                            ' No Action sets TCATSFlag to 0 without asking.
                            .TCATSFlag = 0
                            .Save()
                            CurrentCharge.ParentCase.TCATSFlagChanged()
                        End With
                    End If
                Case "tcatsdispositionadd"
                    If [ReadOnly] Then Exit Sub
                    If Not CurrentCharge.Citation Is Nothing Then
                        With CurrentCharge.Citation
                            ' Add sets the disposition value to 1: without asking from 0, and
                            ' after confirmation when the value is above 0. A value that is
                            ' already 1 is left alone.
                            If .TCATSDisposition = 1 Then
                                'Already set to add, don't need to ask if want to change
                                Exit Sub
                            ElseIf .TCATSDisposition = 0 OrElse (.TCATSDisposition > 0 AndAlso MessageBox.Show("It appears this disposition has previously been sent to TCATS.  Are you sure you want to change this to an Add?", "Change Disposition Flag", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then
                                .TCATSDisposition = 1
                                .Save()
                                CurrentCharge.ParentCase.TCATSFlagChanged()
                            End If
                        End With
                    End If
                Case "tcatsdispositionupdate"
                    If [ReadOnly] Then Exit Sub
                    If Not CurrentCharge.Citation Is Nothing Then
                        With CurrentCharge.Citation
                            If .TCATSDisposition = 3 Then
                                'Already set to update, don't need to ask if want to change
                                Exit Sub
                            ' Update sets the value to 3: from 2 without asking, and from 0 or 1
                            ' after confirmation. A value that is already 3 is left alone.
                            ElseIf .TCATSDisposition = 2 OrElse (.TCATSDisposition <= 1 AndAlso MessageBox.Show("It appears this disposition has not previously been sent to TCATS.  Are you sure you want to change this to an Update?", "Change Disposition Flag", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then
                                .TCATSDisposition = 3
                                .Save()
                                CurrentCharge.ParentCase.TCATSFlagChanged()
                            End If
                        End With
                    End If
                Case "tcatsdispositionnoaction"
                    If [ReadOnly] Then Exit Sub
                    If Not CurrentCharge.Citation Is Nothing Then
                        With CurrentCharge.Citation
                            ' No Action maps 3 to 2 and 1 to 0 and leaves 0 and 2 alone without
                            ' saving. Any other value is saved unchanged.
                            If .TCATSDisposition = 0 OrElse .TCATSDisposition = 2 Then
                                'Already set to no action, don't need to ask if want to change
                                Exit Sub
                            Else
                                If .TCATSDisposition = 3 Then
                                    .TCATSDisposition = 2
                                ElseIf .TCATSDisposition = 1 Then
                                    .TCATSDisposition = 0
                                End If
                                .Save()
                                CurrentCharge.ParentCase.TCATSFlagChanged()
                            End If
                        End With
                    End If
                Case "approvetosendtotcats"
                    If [ReadOnly] Then Exit Sub
                    If Not CurrentCharge.Citation Is Nothing Then
                        ' Saves the approval flag on the citation directly; unlike the flag
                        ' commands, the approval commands do not call TCATSFlagChanged on the
                        ' case.
                        CurrentCharge.Citation.SendToTCATS = True
                        CurrentCharge.Citation.Save()
                    End If
                Case "unapprovetosendtotcats"
                    If [ReadOnly] Then Exit Sub
                    If Not CurrentCharge.Citation Is Nothing Then
                        CurrentCharge.Citation.SendToTCATS = False
                        CurrentCharge.Citation.Save()
                    End If
                Case "removecitation"
                    If [ReadOnly] Then Exit Sub
                    ' Removal needs the override dialog to return OK. The citation is then
                    ' removed, both panels are rebound to the charge and reset to their first tab,
                    ' and the Citation menu state is recomputed.
                    Using frm As New frmOverride(CurrentCharge.ToBaseItem, "Remove Previously Attached Citation From Charge")
                        If frm.ShowDialog() = DialogResult.OK Then
                            CurrentCharge.SafeDeleteCitation(True)
                            Details.CaseCharge = CurrentCharge
                            Details.SelectATab(0)
                            If Notes IsNot Nothing Then
                                Notes.SelectATab(0)
                            End If
                            EnableCitationMenu()
                        End If
                    End Using

                Case "viewsentencing"
                    ShowSentencing()
                ' Matches the accept button by its own designer name rather than a fixed string.
                Case btnAcceptRecommended.Name.ToLower
                    AcceptRecommendation()
                Case Else
                    If [ReadOnly] Then
                        Exit Sub
                    End If

                    ' Any other item counts only when its parent menu is pmtDispositionTemplate,
                    ' which holds the auto-disposition entries added in Load. It needs the
                    ' selected charge's case, found only when CaseID is above 0, and a court type
                    ' ID above 0. All selected charges are then disposed together.
                    Dim parentMenu As ToolStripMenuItem = Nothing
                    If Not e.ClickedItem.OwnerItem Is Nothing AndAlso e.ClickedItem.OwnerItem.[GetType]() Is GetType(ToolStripMenuItem) Then
                        parentMenu = TryCast(e.ClickedItem.OwnerItem, ToolStripMenuItem)
                    End If

                    If Not parentMenu Is Nothing AndAlso String.Compare(parentMenu.Name, "pmtDispositionTemplate", True) = 0 Then
                        Dim pCase As FENRIZA.Court.Business.cCase = Nothing
                        Dim iCourtTypeID As Integer = 0
                        If DirectCast(_selectedCharge, FENRIZA.Court.Business.cBaseCaseCharge).CaseID > 0 Then
                            pCase = _selectedCharge.ParentCase
                        End If
                        If Not pCase Is Nothing Then
                            iCourtTypeID = pCase.CourtTypeID
                        End If
                        If iCourtTypeID > 0 Then

                            Dim chargeids As List(Of Integer) = New List(Of Integer)
                            For Each r As C1.Win.C1FlexGrid.Row In fgCharges.Rows
                                If r.Selected AndAlso TypeOf (CType(r, C1.Win.C1FlexGrid.RowCol).UserData) Is FENRIZA.Court.Business.cCaseCharge Then
                                    chargeids.Add(DirectCast(CType(r, C1.Win.C1FlexGrid.RowCol).UserData, FENRIZA.Court.Business.cCaseCharge).ID)
                                End If
                            Next

                            Dim tempChargeString As String = "this charge"
                            Dim tempChargeTitle As String = "Charge"
                            If chargeids.Count > 1 Then
                                tempChargeString = "these charges"
                                tempChargeTitle = "Charges"
                            End If

                            ' When the waived-reason lookup returns text, the prompt also mentions
                            ' waiving fees. Both prompts run the same AutoDisposeCase call with
                            ' the item's name and the selected charge IDs. Whatever the answer,
                            ' the control is then rebound from the case.
                            If Not String.IsNullOrEmpty(CourtGlobal.CheckForWaivedReasonAutoDispositionTool(e.ClickedItem.Name.ToLower, iCourtTypeID)) Then
                                If MessageBox.Show(String.Concat("Are you sure you want to dispose ", tempChargeString, " and waive fees?"), String.Concat("Dispose ", tempChargeTitle, " and Waive Fees?"), MessageBoxButtons.YesNo) = DialogResult.Yes Then
                                    pCase.AutoDisposeCase(False, False, e.ClickedItem.Name, chargeids)
                                End If
                            ElseIf MessageBox.Show(String.Concat("Are you sure you want to dispose ", tempChargeString, "?"), String.Concat("Dispose ", tempChargeTitle, "?"), MessageBoxButtons.YesNo) = DialogResult.Yes Then
                                pCase.AutoDisposeCase(False, False, e.ClickedItem.Name, chargeids)
                            End If

                            RefreshControl(pCase)
                            pCase = Nothing
                        End If
                    End If
            End Select
        Catch ex As Exception
            ' Many commands read CurrentCharge directly, so a failure with no current charge is
            ' reported as a request to select one, and Exit Try skips the general error box.
            ' Otherwise the error is wrapped with the command name and the case and charge
            ' identity.
            Dim chargeMsg As String = "(None selected)"
            If CurrentCharge IsNot Nothing Then
                chargeMsg = CurrentCharge.ToString & " (ID: " & CurrentCharge.ID & ")"
            Else
                MessageBox.Show("Please select a charge to perform that action on.", "No Charge Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Try
            End If
            CourtGlobal.ShowError(New ApplicationException("On Case Charge Tab... Could not run " & e.ClickedItem.Name & " for Case# " & Charges.ParentCase.ToString & " (ID: " & Charges.ParentCase.ID & ") and selected charge " & chargeMsg & ": " & ex.Message, ex), "")
        End Try
    End Sub
    ''' <summary>
    ''' Shows the view sentencing button only when the current charge has more than one sentence.
    ''' </summary>
    Private Sub SetVisibilityOfViewSentencingButton()
        If CurrentCharge IsNot Nothing Then
            ViewSentencing.Visible = CurrentCharge.CaseChargeSentences.Count > 1
        Else
            ViewSentencing.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Shows the accept button when the current charge has at least one recommendation.
    ''' </summary>
    Private Sub SetVisibilityOfAcceptRecommendationButton()
        If CurrentCharge IsNot Nothing Then
            btnAcceptRecommended.Visible = CurrentCharge.CaseChargeRecommendations.Count > 0
        Else
            btnAcceptRecommended.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Synchronises sentencing on the charge before the view opens, passing the case's court type
    ''' and case type IDs.
    ''' </summary>
    Private Sub ShowSentencing()
        If CurrentCharge IsNot Nothing Then
            CurrentCharge.SynchronizeSentencing()
            Using frm As New frmViewSentencing(CurrentCharge, CurrentCharge.ParentCase.CourtTypeID, CurrentCharge.ParentCase.CaseTypeID)
                frm.ShowDialog()
            End Using
        End If
    End Sub
    ''' <summary>
    ''' Once the dialog is accepted, its three choices go to ClearSentencing, the details control is
    ''' told, and the panels are rebound. The view sentencing button is rechecked, since the number
    ''' of sentences may have changed. With no current charge, a warning is shown and nothing else
    ''' runs.
    ''' </summary>
    Private Sub ShowClearSentencing()
        If CurrentCharge IsNot Nothing Then
            Using frm As New frmClearSentencing
                If frm.ShowDialog = DialogResult.OK Then
                    CurrentCharge.ClearSentencing(frm.ClearSentencing, frm.DocketSentencingChangesOnly, frm.Action)
                    If Details IsNot Nothing Then
                        Details.SentencingCleared(CurrentCharge)
                    End If
                    ShowDetails()
                End If
            End Using
        Else
            MessageBox.Show("There are no charges selected on the case to clear sentencing against.", "No Charge Selected", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        SetVisibilityOfViewSentencingButton()
    End Sub
    ''' <summary>
    ''' Splits the error text into lines on carriage return and line feed; each line keeps only what
    ''' comes before its first ~. For example, "Bad plate~F12" is shown as "Bad plate". An empty
    ''' error string gives an information box instead.
    ''' </summary>
    Private Sub ShowCitationError(ByRef pcCitation As FENRIZA.Court.Business.cCitation)
        ' Display the TCATS message, tokenizing it if necessary
        If Not pcCitation Is Nothing Then
            If pcCitation.TCATSErrors = String.Empty Then
                MessageBox.Show("Citation# " & pcCitation.CitationNumber & " does not contain any errors.", "No Errors", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                Dim sbuilder As New Text.StringBuilder
                For Each s As String In pcCitation.TCATSErrors.Split(vbCrLf.ToCharArray)
                    If s.Contains("~") Then
                        sbuilder.Append(s.Substring(0, s.IndexOf("~")))
                    Else
                        sbuilder.Append(s)
                    End If
                    sbuilder.AppendLine()
                Next
                MessageBox.Show(sbuilder.ToString, "Citation# " & pcCitation.CitationNumber & " Errors", MessageBoxButtons.OK)
            End If
        End If
    End Sub

    ''' <summary>
    ''' For statute, status and phase changes, the first row whose charge ID matches the changed
    ''' item is repainted. A ProsecutorSequenceNumber change rebuilds the whole grid.
    ''' </summary>
    Private Sub ucCharges_BaseItemChanged(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.BaseItemChangedEventArgs) Handles Me.BaseItemChanged
        Select Case e.PropertyName
            Case "InitialStatuteID", _
                    "ProsecutorStatuteID", _
                    "CourtStatuteID", _
                    "InitialChargeStatus", _
                    "ProsecutorChargeStatus", _
                    "CourtChargeStatus", _
                    "ChargePhase"

                For Each row As C1.Win.C1FlexGrid.Row In fgCharges.Rows
                    If TypeOf (CType(row, C1.Win.C1FlexGrid.RowCol).UserData) Is FENRIZA.Court.Business.cCaseCharge Then
                        Dim charge As FENRIZA.Court.Business.cCaseCharge = DirectCast(CType(row, C1.Win.C1FlexGrid.RowCol).UserData, FENRIZA.Court.Business.cCaseCharge)
                        If charge.ID = e.Item.ID Then
                            RefreshRow(row.Index)
                            Exit For
                        End If
                    End If
                Next
            Case "ProsecutorSequenceNumber"
                BindData()

        End Select

        ' Passes changes on the current charge to UpdateSelections, so they spread to the other
        ' selected rows.
        If TypeOf e.Item Is FENRIZA.Court.Business.cCaseCharge AndAlso DirectCast(e.Item, FENRIZA.Court.Business.cCaseCharge).Equals(CurrentCharge) Then
            UpdateSelections(e.PropertyName)
        End If
    End Sub

    ''' <summary>
    ''' Drops the references to the details control and the selected charge. Clearing the WithEvents
    ''' field also unhooks its event handlers.
    ''' </summary>
    Private Sub ucCharges_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        'Clean things up
        _details = Nothing
        _selectedCharge = Nothing
    End Sub

    ''' <summary>
    ''' Collection add and remove events rebuild the grid, unless _PreventRebind is set.
    ''' </summary>
    Private Sub ucCharges_ItemAdded(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.ItemAddedEventArgs) Handles Me.ItemAdded
        BindData()
    End Sub

    Private Sub ucCharges_ItemRemoved(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.ItemRemovedEventArgs) Handles Me.ItemRemoved
        BindData()
    End Sub

    Private Sub ucCharges_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Adds the CaseCharges form items under Print, with utmMain_ToolClick as their click
        ' handler. Auto-disposition entries are added only when a selected charge whose case has a
        ' known court type exists at load time, and that menu hides when it ends up empty. The
        ' prosecutor-recommendation template items follow the MuniSystem setting until a details
        ' tab change overrides them.
        CourtGlobal.PopulateFormsOnToolbar(utmMain, "CaseCharges", Print, AddressOf utmMain_ToolClick, AddressOf frmMain.HandleToolStripMenuItemDropDownOpened, 0)
        Dim iCourtTypeID As Integer = 0
        If Not _selectedCharge Is Nothing AndAlso DirectCast(_selectedCharge, FENRIZA.Court.Business.cBaseCaseCharge).CaseID > 0 Then
            iCourtTypeID = _selectedCharge.ParentCase.CourtTypeID
        End If

        If iCourtTypeID > 0 Then
            CourtGlobal.PopulateAutoDispositionsInToolBar(utmMain, "CaseCharges", pmtDispositionTemplate, iCourtTypeID)
        End If

        If pmtDispositionTemplate.DropDownItems.Count = 0 Then
            pmtDispositionTemplate.Visible = False
        End If

        If CourtGlobal.Globals IsNot Nothing AndAlso CourtGlobal.Globals.Settings IsNot Nothing Then
            SaveProsecutorRecommendationAsNewTemplate.Visible = CourtGlobal.Globals.Settings.MuniSystem
            ApplyTemplateToProsecutorRecommendation.Visible = CourtGlobal.Globals.Settings.MuniSystem
        End If

        SetVisibilityOfViewSentencingButton()
    End Sub

    Private Sub ucCaseCharges_ReadOnlyChanged(sender As Object, e As System.EventArgs) Handles MyBase.ReadOnlyChanged
        ' Re-evaluates toolbar enablement whenever the read-only state changes.
        SetToolPermissions()
    End Sub
    ''' <summary>
    ''' Enables every top-level toolbar item only when the control is editable; Move Up and Move
    ''' Down also need AllowChargeResequence.
    ''' </summary>
    Protected Sub SetToolPermissions()
        For Each item As ToolStripItem In utmMain.Items
            item.Enabled = Not [ReadOnly]
        Next
        MoveUp.Enabled = Not [ReadOnly] And CourtGlobal.Rights.CanAccess("AllowChargeResequence")
        MoveDown.Enabled = Not [ReadOnly] And CourtGlobal.Rights.CanAccess("AllowChargeResequence")
    End Sub

    ''' <summary>
    ''' Spreads a field change made on the current charge to the other selected rows, so one edit
    ''' applies across a multi-row selection. Nothing happens while loading. A status change on a
    ''' charge with a nonblank ChargeStatus first starts a charge field update for the phase letter
    ''' I, P or C.
    ''' </summary>
    Private Sub UpdateSelections(ByVal PropertyName As String)
        If Not _loading Then
            If PropertyName = "InitialChargeStatus" OrElse PropertyName = "ProsecutorChargeStatus" OrElse PropertyName = "CourtChargeStatus" Then
                If CurrentCharge.ChargeStatus.Length > 0 Then
                    Select Case PropertyName
                        Case "InitialChargeStatus"
                            CurrentCharge.ChargeFields.Initialize("I")
                        Case "ProsecutorChargeStatus"
                            CurrentCharge.ChargeFields.Initialize("P")
                        Case "CourtChargeStatus"
                            CurrentCharge.ChargeFields.Initialize("C")
                    End Select
                End If
            End If

            ' While a charge field update runs, each tracked field is marked once. The first mark
            ' on a charge whose status is S stops here without copying. Once all fields are
            ' marked, the tracking resets.
            If CurrentCharge.ChargeFields.UpdatingChargeFields Then
                Dim lb_updatetoChargeList As Boolean = False

                If CurrentCharge.ChargeFields.IsChargeField(PropertyName) Then
                    If Not CurrentCharge.ChargeFields.FieldIsUpDated(PropertyName) Then
                        CurrentCharge.ChargeFields.MarkFieldUpdated(PropertyName)
                        lb_updatetoChargeList = True
                    End If
                End If

                If CurrentCharge.ChargeFields.AllFieldsAreUpdated Then
                    CurrentCharge.ChargeFields.Reset()
                End If
                If lb_updatetoChargeList AndAlso CurrentCharge.ChargeStatus = "S" Then
                    Exit Sub
                End If
            End If
            ' Every selected data row whose charge has this field gets a copy and is then
            ' repainted. The current charge is included when its own row is selected.
            Try
                Dim pCC As FENRIZA.Court.Business.cCaseCharge = Nothing
                For Each r As C1.Win.C1FlexGrid.Row In fgCharges.Rows
                    If r.Index >= fgCharges.Rows.Fixed AndAlso r.Selected Then
                        pCC = TryCast(CType(r, C1.Win.C1FlexGrid.RowCol).UserData, FENRIZA.Court.Business.cCaseCharge)
                        If Not pCC Is Nothing AndAlso pCC.FieldExists(PropertyName) Then
                            ' A prosecutor description is copied from the current charge only when
                            ' the row's charge has a prosecutor statute and a status other than S;
                            ' otherwise it takes that charge's own initial description. A court
                            ' description falls back to the charge's prosecutor description when
                            ' that is nonblank, then to its initial description. For example, a
                            ' row with CourtStatuteID 0 and prosecutor description Speeding gets
                            ' Speeding.
                            If PropertyName = "ProsecutorStatuteDescription" Then
                                If pCC.ProsecutorStatuteID = 0 OrElse pCC.ProsecutorChargeStatus = "S" Then
                                    pCC.FieldByName(PropertyName) = pCC.FieldByName(PropertyName.Replace("Prosecutor", "Initial"))
                                Else
                                    pCC.FieldByName(PropertyName) = CurrentCharge.FieldByName(PropertyName)
                                End If
                            ElseIf PropertyName = "CourtStatuteDescription" Then
                                If pCC.CourtStatuteID <> 0 AndAlso pCC.CourtChargeStatus <> "S" Then
                                    pCC.FieldByName(PropertyName) = CurrentCharge.FieldByName(PropertyName)
                                ElseIf pCC.ProsecutorStatuteDescription.Length > 0 Then
                                    pCC.FieldByName(PropertyName) = pCC.FieldByName(PropertyName.Replace("Court", "Prosecutor"))
                                Else
                                    pCC.FieldByName(PropertyName) = pCC.FieldByName(PropertyName.Replace("Court", "Initial"))
                                End If
                            Else
                                pCC.FieldByName(PropertyName) = CurrentCharge.FieldByName(PropertyName)
                            End If
                            ' Field names such as SentenceProvision3 or SpecialSentenceProvision2,
                            ' which end in a digit, also save that charge's provisions through the
                            ' sentencing control. The charge the control already shows is skipped.
                            If ((PropertyName.StartsWith("SentenceProvision") AndAlso IsNumeric(PropertyName(PropertyName.Length - 1))) OrElse (PropertyName.StartsWith("SpecialSentenceProvision") AndAlso IsNumeric(PropertyName(PropertyName.Length - 1)))) Then
                                If Not _details Is Nothing AndAlso TypeOf _details Is ucChargeDetails Then
                                    If Not pCC Is DirectCast(_details, ucChargeDetails).SentencingControl.CaseCharge Then
                                        DirectCast(_details, ucChargeDetails).SentencingControl.SaveCaseChargeProvisions(pCC)
                                    End If
                                End If
                            End If
                            RefreshRow(r.Index)
                        End If
                    End If
                Next
                pCC = Nothing
            Catch ex As NullReferenceException

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Prints the chosen query for the selected charge alone. The case is used only when the
    ''' charge's CaseID is above 0, and an auto docket matching the charge and the query key is
    ''' looked up for it. frmWordForm handles Word queries when it returns True; otherwise the
    ''' standard print runs, and the query's user-entered values are cleared afterwards.
    ''' </summary>
    Public Sub PrintReport(ByVal piQueryID As Integer)
        If _selectedCharge Is Nothing Then
            MessageBox.Show("Please select a charge before printing.", "No Charge Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim pQuery As FENRIZA.Court.Business.cQuery = CourtGlobal.Globals.Queries.Item(piQueryID)
        Dim ocArrEvents As New List(Of FENRIZA.SharedRemoting.FENRIZABaseClassItem)
        ocArrEvents.Add(_selectedCharge.ToBaseItem)
        Dim pCase As FENRIZA.Court.Business.cCase = Nothing
        If DirectCast(_selectedCharge, FENRIZA.Court.Business.cBaseCaseCharge).CaseID > 0 Then
            pCase = _selectedCharge.ParentCase
        End If
        Dim autoDocket As FENRIZA.Court.Business.cCaseDocket = Nothing
        If Not pCase Is Nothing Then
            autoDocket = pCase.CaseDockets.FindAutoDocket(_selectedCharge, pQuery.QueryKey)
        End If
        If Not frmWordForm.HandleWordQuery(pQuery, ocArrEvents.ToArray, pCase, Nothing) Then
            Printing.Print(pQuery, ocArrEvents.ToArray, pCase, Nothing, autoDocket, "", 1, True, False, False, Nothing)
            pCase = Nothing
            ocArrEvents.Clear()
            pQuery.PreserveUserEnteredValues = False
            pQuery.ClearQueryFieldValues(False)
            pQuery = Nothing
            autoDocket = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Shows a message from the selected charge once per key of charge ID and message, so repeated
    ''' validation of the same field does not keep raising the same box. A message from any other
    ''' charge unhooks this handler from that charge.
    ''' </summary>
    Private Sub _selectedCharge_ValidationError(ptitle As String, sender As Object, e As String) Handles _selectedCharge.ValidationError
        If TypeOf (sender) Is FENRIZA.Court.Business.cCaseCharge Then
            If _selectedCharge Is sender Then
                Dim msgkey As String = DirectCast(_selectedCharge, FENRIZA.Court.Business.cBaseCaseCharge).CaseChargeID.ToString & "|" & e
                If Not _lasterrormessagekey = msgkey Then
                    MessageBox.Show(e, ptitle & " Validation Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
                _lasterrormessagekey = msgkey
            Else
                RemoveHandler DirectCast(sender, FENRIZA.Court.Business.cCaseCharge).ValidationError, AddressOf _selectedCharge_ValidationError
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the prosecutor recommendation template items only on tabs named prosrec or procrec,
    ''' compared without regard to case.
    ''' </summary>
    Private Sub _details_TabChanged(sender As System.Object, e As System.EventArgs, ByVal tabname As String) Handles _details.TabChanged
        _lasterrormessagekey = String.Empty
        If String.Compare(tabname, "prosrec", True) = 0 OrElse String.Compare(tabname, "procrec", True) = 0 Then
            SaveProsecutorRecommendationAsNewTemplate.Visible = True
            ApplyTemplateToProsecutorRecommendation.Visible = True
        Else
            SaveProsecutorRecommendationAsNewTemplate.Visible = False
            ApplyTemplateToProsecutorRecommendation.Visible = False
        End If
    End Sub

#Region " SentencingTemplate "

    ''' <summary>
    ''' Shows the save dialog again whenever CreateSentenceTemplate returns False; Cancel or a
    ''' successful save ends the loop. Using disposes each dialog, including when Continue Do starts
    ''' a new pass.
    ''' </summary>
    Private Sub SaveSentencingAsTemplate()
        If _selectedCharge Is Nothing Then
            MessageBox.Show("Please select a charge", "Nothing Selected", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If

        Do
            Using frm As New frmSentenceTemplateSave()
                If frm.ShowDialog(Me) = DialogResult.OK Then
                    If Not _selectedCharge.CreateSentenceTemplate(frm.TemplateName, frm.JudgeId) Then
                        Continue Do
                    End If
                    MessageBox.Show("Template was saved", "Template Saved", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End If
                Exit Do
            End Using
        Loop
    End Sub

    Private Sub SaveProsecutorRecommendationAsTemplate()
        If _selectedCharge Is Nothing Then
            MessageBox.Show("Please select a charge", "Nothing Selected", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        ' Creates the template from the charge's current recommendation, and confirms only when
        ' that reports success.
        If _selectedCharge.CaseChargeRecommendations.GetCurrentRecommendation.CreateSentenceTemplate() = True Then
            MessageBox.Show("Template was saved", "Template Saved", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
    End Sub

    Private Sub ApplyTemplateToSentence()
        If _selectedCharge Is Nothing Then
            MessageBox.Show("Please select a charge", "Nothing Selected", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If

        Dim template As FENRIZA.Court.Business.cSentenceTemplate = GetSelectedTemplate(True)
        If Not template Is Nothing Then
            ' The user's Yes or No becomes the overwrite flag that the charge's ApplyTemplate
            ' receives.
            Dim overWrite As Boolean = (MessageBox.Show("Overwite all values?", "OverWrite", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes)

            _selectedCharge.ApplyTemplate(template, overWrite, False)
            MessageBox.Show("Template: " & template.TemplateName & " was applied", "Template Applied", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

        End If
    End Sub

    'Gets called when you apply a sentence template to a prosecutor's recommendation.
    Private Sub ApplyTemplateToProsecutorRecommendation2()
        If _selectedCharge Is Nothing Then
            MessageBox.Show("Please select a charge", "Nothing Selected", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If
        ' Passing False asks the chooser for a template for a recommendation rather than a
        ' sentence; the result is applied to the current recommendation.
        Dim template As FENRIZA.Court.Business.cSentenceTemplate = GetSelectedTemplate(False)
        If Not template Is Nothing Then
            _selectedCharge.CaseChargeRecommendations.GetCurrentRecommendation.ApplyTemplate(template)
            MessageBox.Show("Template: " & template.TemplateName & " was applied", "Template Applied", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
    End Sub

    ''' <summary>
    ''' Filters the chooser by the case's court type ID, which is 0 without a parent case, and by
    ''' the statute ID of the charge's current phase. Cancel returns Nothing.
    ''' </summary>
    Private Function GetSelectedTemplate(ByVal sentence As Boolean) As FENRIZA.Court.Business.cSentenceTemplate

        If _selectedCharge Is Nothing Then
            MessageBox.Show("Please select a charge", "Nothing Selected", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Return Nothing
        Else
            Dim iCourtTypeID As Integer = 0
            Dim iStatuteID As Integer = 0
            If Not _selectedCharge.ParentCase Is Nothing Then iCourtTypeID = _selectedCharge.ParentCase.CourtTypeID
            iStatuteID = _selectedCharge.CurrentPhaseStatuteID

            Dim frm As New frmSentenceTemplateChooser(iCourtTypeID, iStatuteID)

            If frm.ShowDialog = DialogResult.OK Then
                Dim temp As FENRIZA.Court.Business.cSentenceTemplate = frm.GetSelectedTemplate
                frm.Dispose()
                Return temp
            Else
                Return Nothing
            End If

        End If

    End Function

#End Region

    ''' <summary>
    ''' Copies the recommendation into the sentence and the charge fields, then saves. CurrentCharge
    ''' is then set to Nothing and back, so the panels and both buttons are rebuilt from the changed
    ''' charge; the Nothing step also runs the save-on-switch.
    ''' </summary>
    Private Sub AcceptRecommendation()
        If CurrentCharge Is Nothing Then
            MessageBox.Show("Please select a charge.", "No Charge Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If CurrentCharge.CaseChargeRecommendations.Count <= 0 Then
            MessageBox.Show("There is no recommendation to apply.", "No Recommendation", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            CurrentCharge.ApplyRecommendationToSentence()
            CurrentCharge.ApplyRecommendationToCaseCharge()
            CurrentCharge.Save()
            Dim charge As FENRIZA.Court.Business.cCaseCharge = CurrentCharge
            CurrentCharge = Nothing
            CurrentCharge = charge
        End If
    End Sub

    ''' <summary>
    ''' Moves HandleChildChanged from the old collection to the new one on each assignment. Change
    ''' events from a replaced collection then stop reaching this control, and reassigning the same
    ''' collection does not add a second handler.
    ''' </summary>
    Public Overrides Property ClassObject As FENRIZA.SharedRemoting.IPTGBaseClassCollection
        Get
            Return MyBase._ClassObject
        End Get
        Set(ByVal value As FENRIZA.SharedRemoting.IPTGBaseClassCollection)
            If Not MyBase._ClassObject Is Nothing Then RemoveHandler MyBase._ClassObject.BaseItemChanged, AddressOf HandleChildChanged
            MyBase.ClassObject = value
            If Not MyBase._ClassObject Is Nothing Then AddHandler MyBase._ClassObject.BaseItemChanged, AddressOf HandleChildChanged
        End Set
    End Property
End Class
