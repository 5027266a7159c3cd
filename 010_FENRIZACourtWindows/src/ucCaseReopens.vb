''' <summary>
''' User interface to help manage and creater Re-open log
''' </summary>
<System.ComponentModel.ToolboxItem(False)> _
Public Class ucCaseReopens
    Inherits DradaNo.FENRIZABaseCollectionUC

#Region " Windows Form Designer generated code "
#Region " Flex Grid Column Constants "
    ''' <summary>
    ''' Column keys for the reopen grid; each value must match the Name of a grid column, because
    ''' the code uses these strings both to look columns up and to compare with Cols(e.Col).Name in
    ''' the edit handlers. The Reason, ReopenDate and ReopenClosed values are also compared with
    ''' e.PropertyName in the ChildChanged handler, so renaming one changes which property changes
    ''' refresh that cell.
    ''' </summary>
    Private Class eCol
        Public Shared ReadOnly Reason As String = "ReopenReason"
        Public Shared ReadOnly ReopenDate As String = "ReopenDate"
        Public Shared ReadOnly ReopenClosed As String = "ReopenClosedDate"
        Public Shared ReadOnly Rearrest As String = "Rearrest"
        Public Shared ReadOnly Charges As String = "Charges"
        Public Shared ReadOnly Parties As String = "Parties"
        Public Shared ReadOnly DispositionJudge As String = "DispitionsJudgeID"
        Public Shared ReadOnly Disposition As String = "DispositionCode"
        Public Shared ReadOnly DispositionDate As String = "DispositionDate"
        Public Shared ReadOnly Comments As String = "Comments"
        Public Shared ReadOnly SRSCategory As String = "SRSCategory"
    End Class
#End Region
#End Region
#Region " Events "
    ''' <summary>
    ''' Raised with the selected reopen as sender just before the charge or party selection dialog
    ''' opens, so a host can react before the user chooses; the event is raised even when the dialog
    ''' is then cancelled.
    ''' </summary>
    Public Event EditCaseReopenCharges(ByVal sender As Business.cCaseReopen, e As System.EventArgs)
    Public Event EditCaseReopenParties(ByVal sender As Business.cCaseReopen, e As System.EventArgs)
#End Region
#Region " Declarations "
    ''' <summary>
    ''' Declared WithEvents so the Handles clauses for ChildChanged, NewChildSaved and ChildRemoved
    ''' follow whatever case is assigned; assigning a new case through ParentCase moves those
    ''' handlers to it.
    ''' </summary>
    Private WithEvents _parentCase As Business.cCase = Nothing
    ''' <summary>
    ''' Set to True only while SetupDisplay rebuilds the grid, and reset in its Finally block so an
    ''' exception during loading cannot leave it stuck at True.
    ''' </summary>
    Dim _loading As Boolean = False
    ''' <summary>
    ''' Reason lookups, built once on first use by ReasonLookups and then reused on every later
    ''' read.
    ''' </summary>
    Dim _lookups As Business.cLookups = Nothing
    ''' <summary>
    ''' A single date editor shared by the ReopenDate, ReopenClosed and DispositionDate columns;
    ''' StartEdit loads it with the stored value before each edit and AfterEdit reads
    ''' DispositionDate back from it.
    ''' </summary>
    Dim _dateEditor As DradaNo.FENRIZADateBox = Nothing
    ''' <summary>
    ''' Nothing means the disposition lookup group has not been worked out yet;
    ''' DispositionLookupGroup fills it on first read and returns the cached name after that.
    ''' </summary>
    Dim _dispositionLookupGroup As String = Nothing
    ''' <summary>
    ''' One text box instance serves as the editor for every Disposition cell through the "PITT"
    ''' style; SetupDispositionTranslation rebinds it to the selected reopen on each row change, and
    ''' AfterEdit reads the chosen code from it rather than from the cell.
    ''' </summary>
    Dim _dispositionTTB As CourtControls.FENRIZAIndTranslatedTextBox = Nothing
#End Region

#Region " Public Interface "
    ''' <summary>
    '''     Standard constructor
    ''' </summary>
    ''' <param name="pcase">Active case the re-opens are being managed for</param>
    Public Sub New(ByVal pcase As Business.cCase)
        ' The base collection control receives the case's reopen collection before
        ' InitializeComponent runs, since VB requires the base constructor call to come first.
        MyBase.new(pcase.CaseReopens)
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        'InitializeComponent calls all have to be first
        ParentCase = pcase

        ' Charges are hidden when either the global setting or the court type presentation turns
        ' them off. The Reason column takes the freed space by doubling its width (a width of 100
        ' becomes 200), and the toolbar button is hidden so EditCharges cannot be reached from the
        ' toolbar.
        If CourtGlobal.Globals.Settings.SelectChargesOnCaseReopen = False OrElse Me.ParentCase.CourtTypePresentation.Charges = False Then
            Me.fgReopens.Cols(eCol.Charges).Visible = False
            With Me.fgReopens.Cols(eCol.Reason)
                .Width = .Width * 2
            End With
            Me.utmMain.Tools("btnEditCharges").SharedProps.Visible = False
        End If
        ' Same rule for parties, driven by its own setting and presentation flag; the Reason
        ' column width is not changed here.
        If CourtGlobal.Globals.Settings.SelectPartiesOnCaseReopen = False OrElse Me.ParentCase.CourtTypePresentation.Parties = False Then
            Me.fgReopens.Cols(eCol.Parties).Visible = False
            Me.utmMain.Tools("btnEditParties").SharedProps.Visible = False
        End If
        ' Created after ParentCase is set, so the grid has already been loaded once; StartEdit
        ' needs this editor before any date cell can be edited.
        Me._dateEditor = New GalsaLix.CourtDateBox()

        ' A named style carrying the disposition text box as its editor is assigned to the whole
        ' Disposition column, so editing any disposition cell opens that box instead of a plain
        ' text editor.
        Dim ipitt As C1.Win.C1FlexGrid.CellStyle = Me.fgReopens.Styles.Add("PITT")
        ' SetupDispositionTranslation holds the same guard, so whichever runs first creates the
        ' box and both then work on the same instance.
        If Me._dispositionTTB Is Nothing Then
            Me._dispositionTTB = New CourtControls.FENRIZAIndTranslatedTextBox
        End If
        ipitt.Editor = Me._dispositionTTB
        Me.fgReopens.Cols(eCol.Disposition).Style = ipitt
        ' The SRSCategory style uses a DataMap built from the "SRSCategory" code table keyed on
        ' Code, so a cell stores the code while the grid shows the matching Description.
        Dim srsCategoryStyle As C1.Win.C1FlexGrid.CellStyle = Me.fgReopens.Styles.Add("SRSCategory")
        srsCategoryStyle.DataMap = New C1.Win.C1FlexGrid.MultiColumnDictionary(CourtGlobal.Globals.Lookups.GetCodeDescriptionTable("SRSCategory"), "Code", New String() {"Description"}, 0)
        ' Rows loaded by the ParentCase setter were refreshed before this style existed, so it is
        ' applied here to every data row from row 1 to the last; later calls to RefreshRow apply
        ' it row by row.
        If Me.fgReopens.Rows.Count > 1 Then
            Dim rng As C1.Win.C1FlexGrid.CellRange = Me.fgReopens.GetCellRange(1, Me.fgReopens.Cols(eCol.SRSCategory).Index, Me.fgReopens.Rows.Count - 1, Me.fgReopens.Cols(eCol.SRSCategory).Index)
            rng.Style = srsCategoryStyle
        End If
    End Sub

    ''' <summary>
    ''' Points the shared disposition editor at the current reopen's DispositionCode and limits its
    ''' lookup to DispositionLookupGroup. AfterRowColChange calls it on every row change, so a
    ''' disposition edit always lands on the reopen of the selected row.
    ''' </summary>
    Public Sub SetupDispositionTranslation()
        If Me._dispositionTTB Is Nothing Then
            Me._dispositionTTB = New CourtControls.FENRIZAIndTranslatedTextBox
        End If
        With Me._dispositionTTB
            .FENRIZAShowLookupButton = True
            .FENRIZATabAfterLookup = True
            .FENRIZASelectedObject = Me.CurrentReopen
            .FENRIZAValueFieldName = "DispositionCode"
            .FENRIZAFilter.Value = DispositionLookupGroup
            .SetTranslationFromFieldDefaults()
            .Init()
        End With

    End Sub

    ''' <summary>
    ''' Keeps single cells in step with changes made to a reopen, or to one of its charges or
    ''' parties, elsewhere in the case, without reloading the whole grid. Each of the three type
    ''' tests locates the affected row with the matching FindRow overload and does nothing when no
    ''' row holds that object.
    ''' </summary>
    Private Sub HandleParentCaseChildChanged(ByVal sender As Object, ByVal e As SharedRemoting.BaseItemChangedEventArgs) Handles _parentCase.ChildChanged
        ' The case outlives the grid and keeps raising events until the Disposed handler removes
        ' this handler, so changes arriving while the grid is disposed or disposing are ignored.
        If Me.fgReopens.IsDisposed = False AndAlso Me.fgReopens.Disposing = False Then
            If TypeOf e.Item Is Business.cCaseReopen Then
                Dim ichange As Business.cCaseReopen = TryCast(e.Item, Business.cCaseReopen)
                If ichange Is Nothing = False Then
                    Dim idx As Integer = Me.FindRow(ichange)
                    If idx >= 0 Then
                        ' Only these three property names update a cell here; any other property
                        ' change on a reopen stays invisible until the row is refreshed or the
                        ' grid is reloaded.
                        Select Case e.PropertyName
                            Case eCol.ReopenDate
                                ' An unset Date equals Nothing (DateTime.MinValue), so an unset
                                ' reopen date is shown as an empty cell rather than as the minimum
                                ' date.
                                If ichange.ReopenDate <> Nothing Then
                                    Me.fgReopens.Rows(idx).Item(eCol.ReopenDate) = ichange.ReopenDate.ToShortDateString
                                Else
                                    Me.fgReopens.Rows(idx).Item(eCol.ReopenDate) = String.Empty
                                End If
                                Me.fgReopens.Invalidate(idx, Me.fgReopens.Cols(eCol.ReopenDate).Index)
                            Case eCol.ReopenClosed
                                If ichange.ReopenCloseDate > Nothing Then
                                    Me.fgReopens.Rows(idx).Item(eCol.ReopenClosed) = ichange.ReopenCloseDate.ToShortDateString
                                Else
                                    Me.fgReopens.Rows(idx).Item(eCol.ReopenClosed) = String.Empty
                                End If
                                Me.fgReopens.Invalidate(idx, Me.fgReopens.Cols(eCol.ReopenClosed).Index)
                            Case eCol.Reason
                                ' Shows the lookup description when the reason code is found in
                                ' the current reason group, and falls back to the raw code, so a
                                ' code missing from the group is still visible.
                                If IsNothing(ReasonLookups) = False AndAlso ReasonLookups.GetByCode(ichange.ReopenReason, LookupGroup) Is Nothing = False Then
                                    Me.fgReopens.Rows(idx).Item(eCol.Reason) = ReasonLookups.GetByCode(ichange.ReopenReason, LookupGroup).Description
                                Else
                                    Me.fgReopens.Rows(idx).Item(eCol.Reason) = ichange.ReopenReason
                                End If
                                Me.fgReopens.Invalidate(idx, Me.fgReopens.Cols(eCol.Reason).Index)
                        End Select
                        ' Update repaints the invalidated cell at once instead of waiting for the
                        ' next paint cycle.
                        Me.fgReopens.Update()
                    End If
                    ichange = Nothing
                End If
            End If
            ' A charge belongs to a reopen, so FindRow searches every loaded reopen's charge list
            ' for it; the cell shows the owning reopen's ChargeText, which covers all of its
            ' charges, not just the changed one.
            If TypeOf e.Item Is Business.cCaseReopenCaseCharge Then
                Dim icharge As Business.cCaseReopenCaseCharge = TryCast(e.Item, Business.cCaseReopenCaseCharge)
                If icharge Is Nothing = False Then
                    Dim idx As Integer = Me.FindRow(icharge)
                    If idx >= 0 Then
                        Select Case e.PropertyName
                            Case "CaseChargeID"
                                Me.fgReopens.Rows(idx).Item(eCol.Charges) = icharge.ParentCaseReopenCaseCharges.ParentCaseReopen.ChargeText
                                Me.fgReopens.Invalidate(idx, Me.fgReopens.Cols(eCol.Charges).Index)
                        End Select
                        Me.fgReopens.Update()
                    End If
                End If
            End If

            ' Parties follow the same path as charges: find the owning row through the party
            ' lists, then redraw the owning reopen's PartyText.
            If TypeOf e.Item Is Business.cCaseReopenCaseParty Then
                Dim iparty As Business.cCaseReopenCaseParty = TryCast(e.Item, Business.cCaseReopenCaseParty)
                If iparty Is Nothing = False Then
                    Dim idx As Integer = Me.FindRow(iparty)
                    If idx >= 0 Then
                        Select Case e.PropertyName
                            Case "CasePartyID"
                                Me.fgReopens.Rows(idx).Item(eCol.Parties) = iparty.ParentCaseReopenCasePartys.ParentCaseReopen.PartyText
                                Me.fgReopens.Invalidate(idx, Me.fgReopens.Cols(eCol.Parties).Index)
                        End Select
                        Me.fgReopens.Update()
                    End If
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' A newly saved reopen needs a new row in sorted position, so the whole grid is reloaded; a
    ''' newly saved charge or party only changes the text of its owning reopen's row, so just that
    ''' cell is redrawn.
    ''' </summary>
    Private Sub HandleNewChildSaved(ByVal sender As Object, ByVal e As SharedRemoting.ItemAddedEventArgs) Handles _parentCase.NewChildSaved
        If TypeOf e.ItemAdded Is Business.cCaseReopen Then
            If TypeOf e.ItemAdded Is Business.cCaseReopen Then
                Call SetupDisplay()
            End If
        End If
        If TypeOf e.ItemAdded Is Business.cCaseReopenCaseCharge Then
            Dim icharge As Business.cCaseReopenCaseCharge = TryCast(e.ItemAdded, Business.cCaseReopenCaseCharge)
            If icharge Is Nothing = False Then
                Dim idx As Integer = Me.FindRow(icharge)
                ' FindRow returns -1 when the new charge is not in any loaded reopen, in which
                ' case nothing is drawn.
                If idx > -1 Then
                    Me.fgReopens.Rows(idx).Item(eCol.Charges) = icharge.ParentCaseReopenCaseCharges.ParentCaseReopen.ChargeText
                    Me.fgReopens.Invalidate(idx, Me.fgReopens.Cols(eCol.Charges).Index)
                    Me.fgReopens.Update()
                End If
            End If
        End If
        If TypeOf e.ItemAdded Is Business.cCaseReopenCaseParty Then
            Dim iparty As Business.cCaseReopenCaseParty = TryCast(e.ItemAdded, Business.cCaseReopenCaseParty)
            If iparty Is Nothing = False Then
                Dim idx As Integer = Me.FindRow(iparty)
                If idx > -1 Then
                    Me.fgReopens.Rows(idx).Item(eCol.Parties) = iparty.ParentCaseReopenCasePartys.ParentCaseReopen.PartyText
                    Me.fgReopens.Invalidate(idx, Me.fgReopens.Cols(eCol.Parties).Index)
                    Me.fgReopens.Update()
                End If
            End If
        End If


    End Sub
    ''' <summary>
    ''' A removed reopen triggers a full reload. A removed charge or party is already gone from its
    ''' reopen's list, so FindRow by charge or party would not find it; the owning reopen is looked
    ''' up by CaseReopenID instead and its row is found by reference.
    ''' </summary>
    Private Sub HandleParentCase_ChildRemoved(ByVal sender As Object, ByVal e As SharedRemoting.ItemRemovedEventArgs) Handles _parentCase.ChildRemoved
        If TypeOf e.ItemRemoved Is Business.cCaseReopen Then
            SetupDisplay()
        End If
        If TypeOf e.ItemRemoved Is Business.cCaseReopenCaseCharge Then
            Dim icharge As Business.cCaseReopenCaseCharge = TryCast(e.ItemRemoved, Business.cCaseReopenCaseCharge)
            Dim ireopen As Business.cCaseReopen = Me.ParentCase.CaseReopens.GetByID(icharge.CaseReopenID)
            If ireopen Is Nothing = False Then
                Dim idx As Integer = Me.FindRow(ireopen)
                ' Only indexes above 0 are redrawn; with the single header row this covers every
                ' data row.
                If idx > 0 Then
                    ' The text is re-read from the reopen in the row's UserData, which is the same
                    ' object GetByID returned, now without the removed charge.
                    Me.fgReopens.Rows(idx).Item(eCol.Charges) = DirectCast(Me.fgReopens.Rows(idx).UserData, Business.cCaseReopen).ChargeText
                    Me.fgReopens.Invalidate(idx, Me.fgReopens.Cols(eCol.Charges).Index)
                    Me.fgReopens.Update()
                End If
            End If
        End If
        If TypeOf e.ItemRemoved Is Business.cCaseReopenCaseParty Then
            Dim imodel As Business.cCaseReopenCaseParty = TryCast(e.ItemRemoved, Business.cCaseReopenCaseParty)
            Dim ireopen As Business.cCaseReopen = Me.ParentCase.CaseReopens.GetByID(imodel.CaseReopenID)
            If ireopen Is Nothing = False Then
                Dim idx As Integer = Me.FindRow(ireopen)
                If idx > 0 Then
                    Me.fgReopens.Rows(idx).Item(eCol.Parties) = DirectCast(Me.fgReopens.Rows(idx).UserData, Business.cCaseReopen).PartyText
                    Me.fgReopens.Invalidate(idx, Me.fgReopens.Cols(eCol.Parties).Index)
                    Me.fgReopens.Update()
                End If
            End If
        End If

    End Sub
    ''' <summary>
    '''     The case the re-opens are/will be managed for
    ''' </summary>
    Public Property ParentCase() As Business.cCase
        Get
            Return Me._parentCase
        End Get
        Set(ByVal Value As Business.cCase)
            ' Only a different instance triggers work; assigning the same case again does nothing.
            ' The outgoing case's reopens are saved before the switch, then the reason combo list
            ' and the grid are rebuilt for the new case.
            If _parentCase Is Value = False Then
                If _parentCase Is Nothing = False Then
                    'Call this so the data gets saved 
                    Me._parentCase.CaseReopens.Save()
                End If
                Me._parentCase = Value
                Call Me.SetupLookups()
                Call Me.SetupDisplay()
            End If
        End Set
    End Property

    ''' <summary>
    '''     The <c>cCasaReopen</c> that has focus on the grid
    ''' </summary>
    ''' <remarks>
    '''     Created from base class definintion
    ''' </remarks>
    Public ReadOnly Property CurrentReopen() As Business.cCaseReopen
        Get
            ' The base class holds the selection as a general object; anything that is not a
            ' reopen, including no selection at all, yields Nothing, so callers must test for
            ' Nothing.
            If TypeOf MyBase.CurrentClassObject Is Business.cCaseReopen Then
                Return CType(MyBase.CurrentClassObject, Business.cCaseReopen)
            Else
                Return Nothing
            End If
        End Get
    End Property

    ''' <summary>
    '''     The group of lookup values that can be chosen when a re-open occurs for the parent's <c>cCourtType</c>
    ''' </summary>
    ''' <remarks>
    '''     If null the lookups object will attempt to load them
    ''' </remarks>
    Private ReadOnly Property ReasonLookups() As Business.cLookups
        Get
            ' Loaded lazily and only when a group name exists, that is once ParentCase is set;
            ' before that the property returns Nothing, which is why callers test it with
            ' IsNothing before use.
            If Me._lookups Is Nothing AndAlso Me.LookupGroup.Length > 0 Then
                Me._lookups = New Business.cLookups(CourtGlobal.Database, CourtGlobal.Globals)
                Me._lookups.LoadByLookupGroup(Me.LookupGroup)
            End If
            Return Me._lookups
        End Get
    End Property
    ''' <summary>
    '''     The group of lookup values that can be chosen when a re-open occurs for the parent's <c>cCourtType</c>
    ''' </summary>
    ''' <remarks>
    '''     If null this returns the un-filtered cCourtType lookup group name
    ''' </remarks>
    Private ReadOnly Property LookupGroup() As String
        Get
            ' A court-type-specific group wins when it exists: for court type code "XY" the group
            ' "ReopenReasonXY" is used if defined, otherwise the shared "ReopenReason". The name
            ' is worked out again on every read, so it follows the current ParentCase.
            If Me.ParentCase Is Nothing Then
                Return String.Empty
            Else
                'Check for a specific lookup list by court type, otherwise use the generic reopen reason.
                If CourtGlobal.Globals.Lookups.LookupGroupExists("ReopenReason" & Me.ParentCase.CourtTypeCode) Then
                    Return "ReopenReason" & Me.ParentCase.CourtTypeCode
                Else
                    Return "ReopenReason"
                End If
            End If
        End Get
    End Property

    ''' <summary>
    ''' Picks the disposition lookup group in this order: "CourtActionTaken" plus the court type
    ''' code when that group exists, else "CourtActionTakenCivil" for a court type whose Category is
    ''' "civil" in any letter case, else "CourtActionTaken". The answer is cached in
    ''' _dispositionLookupGroup on first read and is not recomputed afterwards.
    ''' </summary>
    Private ReadOnly Property DispositionLookupGroup() As String
        Get
            If Me._dispositionLookupGroup Is Nothing Then
                If Me.ParentCase Is Nothing = False AndAlso Me.ParentCase.CourtType Is Nothing = False AndAlso Me.ParentCase.CourtTypeCode.Trim.Length > 0 AndAlso
                        CourtGlobal.Globals.Lookups.LookupGroupExists("CourtActionTaken" & Me.ParentCase.CourtTypeCode) Then
                    Me._dispositionLookupGroup = "CourtActionTaken" & Me.ParentCase.CourtTypeCode
                Else
                    If Me.ParentCase Is Nothing = False AndAlso Me.ParentCase.CourtType Is Nothing = False AndAlso String.Equals(Me.ParentCase.CourtType.Category, "civil", StringComparison.CurrentCultureIgnoreCase) Then
                        Me._dispositionLookupGroup = "CourtActionTakenCivil"
                    Else
                        Me._dispositionLookupGroup = "CourtActionTaken"
                    End If
                End If
            End If
            Return Me._dispositionLookupGroup
        End Get
    End Property
#End Region


    ''' <summary>
    ''' Fills the Reason column's drop-down with descriptions, not codes; AfterEdit maps the chosen
    ''' description back to a code with GetByDescription. Starting from " |" and appending "|" plus
    ''' each description, two lookups A and B produce " ||A|B".
    ''' </summary>
    Private Sub SetupLookups()
        'fill the combo box
        Dim liString As New System.Text.StringBuilder(" |")
        For Each li As Business.cLookup In CourtGlobal.Globals.Lookups.GetLookups(LookupGroup)
            liString.AppendFormat("|{0}", li.Description)
        Next
        Me.fgReopens.Cols(eCol.Reason).ComboList = liString.ToString
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the parent case: column visibility from the court type flags, then a
    ''' full reload, then selection of the first data row.
    ''' </summary>
    Private Sub SetupDisplay()
        Try
            If Me.Bugoff = False Then
                _loading = True
                If Me.ParentCase Is Nothing = False AndAlso Me.ParentCase.CourtType Is Nothing = False Then
                    ' Disposition and disposition date columns appear together under one court
                    ' type flag, and SRSCategory under another; with no case or no court type the
                    ' visibility is left as it was.
                    Me.fgReopens.Cols(eCol.Disposition).Visible = Me.ParentCase.CourtType.AllowDispsOnCaseReOpenClose
                    Me.fgReopens.Cols(eCol.DispositionDate).Visible = Me.ParentCase.CourtType.AllowDispsOnCaseReOpenClose
                    Me.fgReopens.Cols(eCol.SRSCategory).Visible = Me.ParentCase.CourtType.AllowSRSCategoryOnCaseReopen
                End If
                Call LoadFG()

                ' Setting Row to -1 first makes the next assignment a real change, so
                ' AfterRowColChange runs and rebinds the current reopen even when the same row
                ' index is selected again; with no data rows the row stays -1 and the selection is
                ' cleared.
                Me.fgReopens.Row = -1
                If Me.fgReopens.Rows.Count > Me.fgReopens.Rows.Fixed Then
                    Me.fgReopens.Row = Me.fgReopens.Rows.Fixed
                End If

            End If
        Finally
            _loading = False
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the base class's current object in step with the grid selection, then rebinds the
    ''' disposition editor and the rearrest buttons to it. A header row, -1 or an index past the end
    ''' counts as out of range and clears the current object, unless the grid is being disposed.
    ''' </summary>
    Private Sub fgReopens_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgReopens.AfterRowColChange
        If Me.IndexOutOfRange(e.NewRange.r1) = False Then
            MyBase.CurrentClassObject = TryCast(Me.fgReopens.Rows(e.NewRange.r1).UserData, Business.cCaseReopen)
            Call Me.SetupDispositionTranslation()
            Call Me.SetRearrestButtons()

        ElseIf Me.Bugoff() = False Then
            MyBase.CurrentClassObject = Nothing
            Call Me.SetRearrestButtons()
        End If
    End Sub

    ''' <summary>
    ''' With a reopen selected exactly one of the two rearrest buttons shows: View when the reopen
    ''' already has a rearrest, Add when it has none. With nothing selected both are hidden.
    ''' </summary>
    Private Sub SetRearrestButtons()
        If Not Me.CurrentClassObject Is Nothing Then
            If Not Me.CurrentReopen.Rearrest Is Nothing Then
                Me.utmMain.Tools("btnViewRearrest").SharedProps.Visible = True
                Me.utmMain.Tools("btnAddRearrest").SharedProps.Visible = False
            Else
                Me.utmMain.Tools("btnViewRearrest").SharedProps.Visible = False
                Me.utmMain.Tools("btnAddRearrest").SharedProps.Visible = True
            End If
        Else
            Me.utmMain.Tools("btnViewRearrest").SharedProps.Visible = False
            Me.utmMain.Tools("btnAddRearrest").SharedProps.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Chooses the editor per column before inline editing starts. Date columns get the shared date
    ''' editor preloaded with the stored value; the disposition column already has its editor
    ''' through its style, so it needs nothing here.
    ''' </summary>
    Private Sub fgReopens_StartEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgReopens.StartEdit
        If Me.fgReopens.IsDisposed = False AndAlso Me.fgReopens.Disposing = False Then
            Dim ireopen As Business.cCaseReopen = TryCast(Me.fgReopens.Rows(e.Row).UserData, Business.cCaseReopen)
            If ireopen Is Nothing = False Then
                Select Case Me.fgReopens.Cols(e.Col).Name
                    Case eCol.ReopenDate
                        _dateEditor.Value = ireopen.ReopenDate
                        Me.fgReopens.Editor = _dateEditor
                    Case eCol.ReopenClosed
                        _dateEditor.Value = ireopen.ReopenCloseDate
                        Me.fgReopens.Editor = _dateEditor
                    ' The judge cannot be typed in; the inline edit is cancelled and the judge
                    ' search runs through fgReopens_KeyUp, which accepts a call with both
                    ' arguments Nothing as well as the F12 key.
                    Case eCol.DispositionJudge
                        e.Cancel = True
                        fgReopens_KeyUp(Nothing, Nothing)
                    Case eCol.Disposition
                    Case eCol.DispositionDate
                        _dateEditor.Value = ireopen.DispositionDate
                        Me.fgReopens.Editor = _dateEditor
                    Case Else
                        'Dont need to do anything
                End Select
            End If
            ireopen = Nothing
        End If
    End Sub
    Private Sub fgReopens_LeaveEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgReopens.LeaveEdit

    End Sub

    ''' <summary>
    ''' Writes the edited cell back to its reopen and saves it, choosing the property by column
    ''' name. Blank text in Reason, Comments or SRSCategory is ignored, so the stored value stays as
    ''' it was.
    ''' </summary>
    Private Sub fgReopens_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgReopens.AfterEdit
        If Me.fgReopens.IsDisposed = False AndAlso Me.fgReopens.Disposing = False Then
            Dim ireopen As Business.cCaseReopen = TryCast(Me.fgReopens.Rows(e.Row).UserData, Business.cCaseReopen)
            If ireopen Is Nothing = False Then
                Select Case Me.fgReopens.Cols(e.Col).Name
                    Case eCol.Reason
                        Dim ival As String = FENRIZALib.Conversion.StringFromObject(Me.fgReopens.Rows(e.Row).Item(e.Col)).Trim
                        If ival.Length > 0 Then
                            ' The grid holds a description, so it is turned back into a code by
                            ' looking it up within the current reason group.
                            ireopen.ReopenReason = CourtGlobal.Globals.Lookups.GetByDescription(ival, Me.LookupGroup).Code
                            ireopen.Save()
                        End If
                    Case eCol.ReopenDate, eCol.ReopenClosed
                        ' ValidDate stores and saves the parsed date or cancels; the row is then
                        ' redrawn from the object, so a refused entry is replaced by what is
                        ' actually stored.
                        Me.ValidDate(ireopen, e)
                        Call Me.RefreshRow(e.Row)
                    Case eCol.Disposition
                        ' The code comes from the shared text box, not from the cell; the cell is
                        ' then overwritten with the lookup's Summary, or blanked when the code is
                        ' not found in the disposition group.
                        ireopen.DispositionCode = FENRIZALib.Conversion.CStrFromObj(Me._dispositionTTB.Value)
                        Dim ilu As Business.cLookup = CourtGlobal.Globals.Lookups.GetByCodeLookupGroup(ireopen.DispositionCode, Me.DispositionLookupGroup)
                        If ilu Is Nothing = False Then
                            Me.fgReopens.Rows(e.Row).Item(e.Col) = ilu.Summary
                        Else
                            Me.fgReopens.Rows(e.Row).Item(e.Col) = ""
                        End If
                        ireopen.Save()
                    Case eCol.DispositionDate
                        ' The date is read from the shared date editor, not from the cell text.
                        ireopen.DispositionDate = Me._dateEditor.Value
                        ireopen.Save()
                    Case eCol.Comments
                        Dim ival As String = FENRIZALib.Conversion.StringFromObject(Me.fgReopens.Rows(e.Row).Item(e.Col)).Trim
                        If ival.Length > 0 Then
                            ' Comments are stored upper case, matching the upper-case display in
                            ' RefreshRow.
                            ireopen.ReopenComment = ival.ToUpper
                            ireopen.Save()
                        End If
                    Case eCol.SRSCategory
                        Dim ival As String = FENRIZALib.Conversion.StringFromObject(Me.fgReopens.Rows(e.Row).Item(e.Col)).Trim
                        If ival.Length > 0 Then
                            ' Through the column's DataMap the cell value is the category code, so
                            ' the code is what gets stored.
                            ireopen.SRSCategory = ival
                            ireopen.Save()
                        End If
                    Case Else
                        'Don't have to do anything
                End Select
            End If
            ireopen = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Parses the edited cell and applies it to ReopenDate or ReopenCloseDate. Dates are checked
    ''' against the database's current date rather than the local clock, so a date one day past the
    ''' database date is refused even if the local clock already shows it. Text that does not parse,
    ''' including an empty cell, shows a message, blanks the cell, moves the cursor back to it and
    ''' cancels.
    ''' </summary>
    Private Sub ValidDate(ByVal reopen As Business.cCaseReopen, ByRef e As C1.Win.C1FlexGrid.RowColEventArgs)
        Dim idate As Date = Nothing
        If Date.TryParse(FENRIZALib.Conversion.StringFromObject(Me.fgReopens.Rows(e.Row).Item(e.Col)), idate) Then
            If idate.Date > CourtGlobal.Database.GetCurrentDateTime.Date Then
                If idate.Date > CourtGlobal.Database.GetCurrentDateTime.Date Then
                    MessageBox.Show("Cannot set this date to a future date", "Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    e.Cancel = True
                    Exit Sub
                End If
            End If
            If Me.fgReopens.Cols(e.Col).Name = eCol.ReopenDate Then
                ' A parsed value equal to the unset date is refused for ReopenDate only, and the
                ' cell is put back from the stored reopen date; a closed date may hold that value.
                If idate = Nothing Then
                    MessageBox.Show("Cannot remove this date.  Please delete the reopen record instead.", "Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    e.Cancel = True
                    Me.fgReopens.Rows(Me.fgReopens.Row).Item(eCol.ReopenDate) = reopen.ReopenDate.Date
                    Exit Sub
                Else
                    reopen.ReopenDate = idate
                End If
            ElseIf Me.fgReopens.Cols(e.Col).Name = eCol.ReopenClosed Then
                reopen.ReopenCloseDate = idate
            End If
            ' Reached only after the value has been applied; every refused case leaves with Exit
            ' Sub or through the Else branch.
            reopen.Save()
        Else
            MessageBox.Show("That is not a valid date", "Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.fgReopens.Rows(e.Row).Item(e.Col) = String.Empty
            Me.fgReopens.Row = e.Row
            Me.fgReopens.Col = e.Col
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' True once the grid is disposed or disposing; used by SetupDisplay, AfterRowColChange and
    ''' IndexOutOfRange to stop work on a dead grid.
    ''' </summary>
    Private Function Bugoff() As Boolean
        Return Me.fgReopens.IsDisposed OrElse Me.fgReopens.Disposing
    End Function
    ''' <summary>
    ''' Treats header rows, negative indexes and indexes past the end as out of range; with one
    ''' fixed row and a row count of 4 only 1, 2 and 3 are valid.
    ''' </summary>
    Private Function IndexOutOfRange(ByVal index As Integer) As Boolean
        Return Bugoff() OrElse index < Me.fgReopens.Rows.Fixed OrElse index > Me.fgReopens.Rows.Count - 1
    End Function

    ''' <summary>
    ''' Charges and Parties cells are never edited in place; they change only through the selection
    ''' dialogs opened by double-click or the toolbar.
    ''' </summary>
    Private Sub fgReopens_BeforeEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgReopens.BeforeEdit
        If Me.fgReopens.IsDisposed = False AndAlso Me.fgReopens.Disposing = False Then
            Select Case Me.fgReopens.Cols(e.Col).Name
                Case eCol.Charges
                    e.Cancel = True
                Case eCol.Parties
                    e.Cancel = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' A double-click on the Charges or Parties column opens the matching selection dialog for the
    ''' selected row.
    ''' </summary>
    Private Sub fgReopens_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles fgReopens.MouseDoubleClick
        If Me.fgReopens.Cols(Me.fgReopens.Col).Name = eCol.Charges Then
            Me.EditCharges()
        End If
        If Me.fgReopens.Cols(Me.fgReopens.Col).Name = eCol.Parties Then
            Me.EditParties()
        End If
    End Sub
    ''' <summary>
    ''' Drops each row's reference to its reopen, fixed rows included, then cuts the grid back to
    ''' its fixed rows, so no stale reopen stays reachable from a removed row.
    ''' </summary>
    Private Sub ClearFG()
        If Me.fgReopens.IsDisposed = False AndAlso Me.fgReopens.Disposing = False Then
            Dim i As Integer
            For i = 0 To Me.fgReopens.Rows.Count - 1
                DirectCast(Me.fgReopens.Rows(i), C1.Win.C1FlexGrid.Row).UserData = Nothing
            Next
            Me.fgReopens.Rows.Count = Me.fgReopens.Rows.Fixed
        End If
    End Sub
    ''' <summary>
    ''' Sorts the case's reopen collection by ReopenDate descending and then CaseReopenID
    ''' descending, and adds one row per reopen in that order, with the reopen object as the row's
    ''' UserData. Two reopens on the same date with IDs 7 and 9 show 9 first. FindRow and RefreshRow
    ''' rely on this UserData link.
    ''' </summary>
    Private Sub LoadFG()
        Call Me.ClearFG()
        If Me.fgReopens.IsDisposed = False AndAlso Me.fgReopens.Disposing = False AndAlso Me.ParentCase Is Nothing = False Then
            Me.ParentCase.CaseReopens.Sort("ReopenDate DESC,CaseReopenID DESC")
            Dim irow As C1.Win.C1FlexGrid.Row = Nothing
            For Each ireopen As Business.cCaseReopen In Me.ParentCase.CaseReopens
                irow = Me.fgReopens.Rows.Add
                irow.UserData = ireopen
                Call RefreshRow(irow)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Redraws every column of one row from the reopen in its UserData. A row whose UserData is not
    ''' a reopen, such as a header row, is left untouched.
    ''' </summary>
    Private Sub RefreshRow(ByVal prow As C1.Win.C1FlexGrid.Row)
        If Me.fgReopens.IsDisposed = False AndAlso Me.fgReopens.Disposing = False Then
            Dim ireopen As Business.cCaseReopen = Nothing
            If prow Is Nothing = False AndAlso TypeOf prow.UserData Is Business.cCaseReopen Then
                ireopen = prow.UserData
                With ireopen
                    ' An empty reason code shows "NONE SELECTED"; a code outside the reason group
                    ' shows the raw code.
                    If .ReopenReason.Length > 0 Then
                        If IsNothing(ReasonLookups) = False AndAlso ReasonLookups.GetByCode(.ReopenReason, LookupGroup) Is Nothing = False Then
                            prow(eCol.Reason) = ReasonLookups.GetByCode(.ReopenReason, LookupGroup).Description
                        Else
                            prow(eCol.Reason) = .ReopenReason

                        End If
                    Else
                        prow(eCol.Reason) = "NONE SELECTED"
                    End If
                    If .ReopenDate <> Nothing Then
                        prow(eCol.ReopenDate) = .ReopenDate.ToShortDateString
                    Else
                        prow(eCol.ReopenDate) = String.Empty
                    End If
                    ' Any close date after the unset value is shown; the unset value gives an
                    ' empty cell.
                    If .ReopenCloseDate > Nothing Then
                        prow(eCol.ReopenClosed) = .ReopenCloseDate.ToShortDateString
                    Else
                        prow(eCol.ReopenClosed) = String.Empty
                    End If
                    ' The Rearrest cell holds a Boolean, True when the reopen has a rearrest
                    ' record.
                    prow(eCol.Rearrest) = (Not .Rearrest Is Nothing)
                    prow(eCol.Charges) = .ChargeText
                    prow(eCol.Parties) = .PartyText
                    ' The judge party is loaded from the database on every refresh and stored in
                    ' the cell as the party object; when the ID is 0 or no party loads, the cell
                    ' keeps whatever it held before.
                    If .DispositionJudgeID > 0 Then
                        Dim iparty As Business.cParty = New Business.cParty(CourtGlobal.DataLayer.DataBase, CourtGlobal.DataLayer.Globals)
                        iparty.Load(.DispositionJudgeID)
                        If iparty.PartyID > 0 Then
                            prow(eCol.DispositionJudge) = iparty
                        End If
                    End If
                    If .DispositionDate <> Nothing Then
                        prow(eCol.DispositionDate) = .DispositionDate.ToShortDateString
                    Else
                        prow(eCol.DispositionDate) = String.Empty
                    End If
                    Dim iLookup As Business.cLookup = Nothing
                    ' When the code is set but not found in the disposition group the cell keeps
                    ' its previous text; only an empty code clears it.
                    If ireopen.DispositionCode.Trim.Length > 0 Then
                        iLookup = CourtGlobal.Globals.Lookups.GetByCodeLookupGroup(ireopen.DispositionCode, Me.DispositionLookupGroup)
                        If iLookup Is Nothing = False Then
                            prow(eCol.Disposition) = iLookup.Summary
                        End If
                    Else
                        prow(eCol.Disposition) = String.Empty
                    End If
                    prow(eCol.Comments) = .ReopenComment.ToUpper
                    ' The SRSCategory style is reapplied to this row's cell so that rows added
                    ' after construction also show descriptions through the DataMap.
                    Dim style As C1.Win.C1FlexGrid.CellStyle = Me.fgReopens.Styles("SRSCategory")
                    Dim rng As C1.Win.C1FlexGrid.CellRange = Me.fgReopens.GetCellRange(prow.Index, Me.fgReopens.Cols(eCol.SRSCategory).Index, prow.Index, Me.fgReopens.Cols(eCol.SRSCategory).Index)
                    rng.Style = style
                    ' The cell gets the code, not the description, and only when it exists in the
                    ' "SRSCategory" lookups; otherwise an unknown code leaves the cell as it was.
                    If ireopen.SRSCategory.Trim.Length > 0 Then
                        iLookup = CourtGlobal.Globals.Lookups.GetByCodeLookupGroup(ireopen.SRSCategory, "SRSCategory")
                        If iLookup Is Nothing = False Then
                            prow(eCol.SRSCategory) = iLookup.Code
                        End If
                    Else
                        prow(eCol.SRSCategory) = String.Empty
                    End If

                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Index overload: out-of-range indexes are ignored, and header rows pass the check but hold no
    ''' reopen, so the inner call does nothing for them.
    ''' </summary>
    Private Sub RefreshRow(ByVal pindex As Integer)
        If Me.fgReopens.IsDisposed = False AndAlso Me.fgReopens.Disposing = False AndAlso pindex >= 0 AndAlso pindex <= Me.fgReopens.Rows.Count - 1 Then
            Call Me.RefreshRow(Me.fgReopens.Rows(pindex))
        End If
    End Sub
    ''' <summary>
    ''' Reopen overload: redraws the first row whose UserData is this very object, compared by
    ''' reference, and does nothing when no row holds it.
    ''' </summary>
    Private Sub RefreshRow(ByVal preopen As Business.cCaseReopen)
        If Me.fgReopens.IsDisposed = False AndAlso Me.fgReopens.Disposing = False AndAlso Me.fgReopens.Rows.Count > Me.fgReopens.Rows.Fixed Then
            For i As Integer = Me.fgReopens.Rows.Fixed To Me.fgReopens.Rows.Count - 1
                If TryCast(Me.fgReopens.Rows(i).UserData, Business.cCaseReopen) Is preopen Then
                    Call Me.RefreshRow(Me.fgReopens.Rows(i))
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns the first data row whose UserData is the given reopen by reference, or -1 when the
    ''' grid is disposed, empty or does not hold it; an equal but separate copy of a reopen is not
    ''' found.
    ''' </summary>
    Private Function FindRow(ByVal preopen As Business.cCaseReopen) As Integer
        If Me.fgReopens.IsDisposed OrElse Me.fgReopens.Disposing Then Return -1
        If Me.fgReopens.Rows.Count > Me.fgReopens.Rows.Fixed Then
            For i As Integer = Me.fgReopens.Rows.Fixed To Me.fgReopens.Rows.Count - 1
                If TryCast(Me.fgReopens.Rows(i).UserData, Business.cCaseReopen) Is preopen Then
                    Return i
                End If
            Next
        End If
        Return -1
    End Function
    ''' <summary>
    ''' Scans every loaded reopen's charge list for this exact charge object, so the cost grows with
    ''' rows times charges; returns the owning reopen's row or -1.
    ''' </summary>
    Private Function FindRow(ByVal preopenCharge As Business.cCaseReopenCaseCharge) As Integer
        If Me.fgReopens.IsDisposed OrElse Me.fgReopens.Disposing Then Return -1
        Dim ireopen As Business.cCaseReopen = Nothing
        If Me.fgReopens.Rows.Count > Me.fgReopens.Rows.Fixed Then
            For i As Integer = Me.fgReopens.Rows.Fixed To Me.fgReopens.Rows.Count - 1
                ireopen = TryCast(Me.fgReopens.Rows(i).UserData, Business.cCaseReopen)
                If ireopen Is Nothing = False Then
                    For Each tcharge As Business.cCaseReopenCaseCharge In ireopen.CaseReopenCaseCharges
                        If tcharge Is preopenCharge Then
                            Return i
                        End If
                    Next
                End If
            Next
        End If
        Return -1
    End Function
    ''' <summary>
    ''' Same nested scan as the charge overload, over each reopen's party list.
    ''' </summary>
    Private Function FindRow(ByVal preopenParty As Business.cCaseReopenCaseParty) As Integer
        If Me.fgReopens.IsDisposed OrElse Me.fgReopens.Disposing Then Return -1
        Dim ireopen As Business.cCaseReopen = Nothing
        If Me.fgReopens.Rows.Count > Me.fgReopens.Rows.Fixed Then
            For i As Integer = Me.fgReopens.Rows.Fixed To Me.fgReopens.Rows.Count - 1
                ireopen = TryCast(Me.fgReopens.Rows(i).UserData, Business.cCaseReopen)
                If ireopen Is Nothing = False Then
                    For Each tparty As Business.cCaseReopenCaseParty In ireopen.CaseReopenCasePartys
                        If tparty Is preopenParty Then
                            Return i
                        End If
                    Next
                End If
            Next
        End If
        Return -1
    End Function

    ''' <summary>
    ''' Opens the judge search for the disposition judge cell on F12, or when StartEdit calls it
    ''' with both arguments Nothing. The check reads the closed-date text shown in the grid, not the
    ''' reopen object, and a blank closed date shows a message instead.
    ''' </summary>
    Private Sub fgReopens_KeyUp(sender As Object, e As KeyEventArgs) Handles fgReopens.KeyUp
        If (sender Is Nothing AndAlso e Is Nothing) OrElse e.KeyCode = Keys.F12 Then
            If Me.fgReopens.Cols(Me.fgReopens.Col).Name = eCol.DispositionJudge Then
                If String.IsNullOrEmpty(Convert.ToString(Me.fgReopens.Rows(Me.fgReopens.Row)(eCol.ReopenClosed))) = False Then
                    Using ifrm As frmSearchParty = New frmSearchParty(String.Empty, "JDG")
                        ifrm.AllowPartyCodeSelection = False
                        ifrm.Text = "Change Judge"
                        If ifrm.ShowDialog() = DialogResult.OK Then
                            ' The chosen party object is put in the cell, matching what RefreshRow
                            ' stores; the reopen is saved only when the party ID actually differs
                            ' from the stored one.
                            Me.fgReopens.Rows(Me.fgReopens.Row)(eCol.DispositionJudge) = ifrm.Party
                            Dim ireopen As Business.cCaseReopen = TryCast(Me.fgReopens.Rows(Me.fgReopens.Row).UserData, Business.cCaseReopen)
                            If ireopen Is Nothing = False Then
                                If ireopen.DispositionJudgeID <> ifrm.Party.PartyID Then
                                    ireopen.DispositionJudgeID = ifrm.Party.PartyID
                                    ireopen.Save()
                                End If
                            End If
                        End If
                    End Using
                Else
                    MessageBox.Show("The case reopen must be closed before you are allowed to change the reopen disposition judge.", "Case Reopen", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Dispatches toolbar buttons by their tool key.
    ''' </summary>
    Private Sub utmMain_ToolClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick
        Select Case e.Tool.Key
            Case "btnAdd"
                Call PreAddReopen()
            Case "btnDelete"
                Call DeleteReopen()
            Case "btnEditCharges"
                Call EditCharges()
            Case "btnEditParties"
                Call EditParties()
            Case "btnViewRearrest"
                Call Me.ShowRearrest()
            Case "btnAddRearrest"
                Call Me.AddRearrest()
            Case "CloseOpenReopens"
                ' Closes every open reopen of the case on one chosen date. The dialog is seeded
                ' with the case's court type and judge; on OK the date is stored on the case and
                ' passed to CloseAllReopens, then each reopen closed on that date has its
                ' disposition and comment filled in, is saved and its row redrawn.
                Using ifrm As frmCloseOpenReopens = New frmCloseOpenReopens(_parentcase.CourtType, _parentcase.JudgeID)
                    Dim nChargeResult As DialogResult = ifrm.ShowDialog()
                    If nChargeResult = DialogResult.OK Then
                        Me._parentcase.TempReopenCloseDate = ifrm.ReopenCloseDate
                        _parentcase.CaseReopens.CloseAllReopens(ifrm.ReopenCloseDate)

                        For Each ireopen As Business.cCaseReopen In _parentcase.CaseReopens
                            ' Compares by day only, so a reopen already closed earlier on the same
                            ' day is also given the dialog's disposition and comment.
                            If ireopen.ReopenCloseDate.Date = ifrm.ReopenCloseDate.Date Then
                                ' Without the overwrite option only blank fields are filled: an
                                ' empty code, an unset date or a judge ID of 0; with it all three
                                ' are replaced.
                                If ifrm.OverWriteDispositionInfo = False Then
                                    If ireopen.DispositionCode.Length = 0 Then
                                        ireopen.DispositionCode = ifrm.DispositionCode
                                    End If
                                    If ireopen.DispositionDate = Nothing Then
                                        ireopen.DispositionDate = ifrm.DispositionDate
                                    End If
                                    If ireopen.DispositionJudgeID = 0 Then
                                        ireopen.DispositionJudgeID = ifrm.JudgeID
                                    End If
                                Else
                                    ireopen.DispositionCode = ifrm.DispositionCode
                                    ireopen.DispositionDate = ifrm.DispositionDate
                                    ireopen.DispositionJudgeID = ifrm.JudgeID
                                End If
                                ' The comment follows the same blank-only or overwrite rule under
                                ' its own option, and is stored upper case.
                                If ifrm.OverWriteComment = False Then
                                    If ireopen.ReopenComment.Length = 0 Then
                                        ireopen.ReopenComment = ifrm.Comments.ToUpper
                                    End If
                                Else
                                    ireopen.ReopenComment = ifrm.Comments.ToUpper
                                End If
                                ireopen.Save()
                                RefreshRow(ireopen)
                            End If
                        Next
                    End If

                End Using
        End Select
    End Sub

    ''' <summary>
    ''' Returns True only when AddReopen reports that the add dialog ended with OK; every refusal,
    ''' cancel or message path returns False.
    ''' </summary>
    Public Function PreAddReopen() As Boolean
        Dim reopenAdded As Boolean = False
        If IsNothing(_parentcase) = False Then
            ' A case that keeps its judge on reopening (AutoCaseReopenJudgeAssignment) is reopened
            ' at once. Otherwise the user is asked for an active judge first, as on the General tab.
                If _parentcase.AutoCaseReopenJudgeAssignment = True AndAlso _parentcase.Judge IsNot Nothing AndAlso _parentcase.Judge.Active Then
                    reopenAdded = Me.AddReopen
                Else
                    'show message box and allow user to change judge
                    If MessageBox.Show("It is required when re-opening a case to assign an active judge with a correct division, either select a new judge or activate the current judge. Would you like to perform this action now?", "Re-Open Case", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then

                        ' The search is limited to judges and does not allow choosing a party
                        ' code.
                        Using ifrm As frmSearchParty = New frmSearchParty(String.Empty, "JDG")
                            ifrm.AllowPartyCodeSelection = False
                            ifrm.Text = "Change Judge"
                            If ifrm.ShowDialog() = DialogResult.OK Then
                                If _parentcase.CanAssignJudge(ifrm.Party.PartyID) Then 'CanAssignJudge checks for amumber of cases and interval rules assignment

                                    ' The old judge and division are kept so they can be put back
                                    ' if no reopen is finally added.
                                    Dim oldJudgeID As Integer = _parentcase.JudgeID
                                    Dim newJudgeID As Integer = ifrm.Party.PartyID
                                    Dim oldDivisionID As Integer = _parentcase.DivisionID
                                    ' workaround - split executioin into 2 parts so that AssignMethod = 6 and assignment counter functions throw the same code
                                    'part 1:  force JudgeID to become 0
                                    _parentcase.JudgeID = 0
                                    _parentcase.CheckToIncrementAssignmentCounterForManuallyAssignedAssignMethod6Case(0)
                                    ' Each part is saved on its own, so the case is stored with
                                    ' JudgeID 0 before the new judge is applied and saved.
                                    _parentcase.Save()
                                    'part 2:  proceed as usual
                                    _parentcase.JudgeID = ifrm.Party.PartyID
                                    _parentcase.CheckToIncrementAssignmentCounterForManuallyAssignedAssignMethod6Case(ifrm.Party.PartyID)
                                    _parentcase.Save()

                                    'Before adding reopen we need to check if the case has a division
                                    'select the division if missing
                                    If (_parentcase.DivisionID = 0) Then
                                        ' SelectDivision may leave DivisionID at 0 when it finds
                                        ' no division list or the user cancels.
                                        Call SelectDivision()
                                    End If

                                    ' The active check runs after the new judge has been assigned
                                    ' and saved; when the judge is inactive only the message is
                                    ' shown and the new judge stays on the case.
                                    If ifrm.Party.Active Then
                                        reopenAdded = Me.AddReopen
                                        ' Restores and saves the previous judge and division, so the
                                        ' stored case matches the case object again.
                                        If reopenAdded = False Then
                                            'if a reopen was not added then set the judgeID back so to not jeopardize 
                                            _parentcase.JudgeID = oldJudgeID
                                            _parentcase.DivisionID = oldDivisionID
                                            _parentcase.Save()
                                        End If
                                    Else
                                        MessageBox.Show("You selected a judge that is not active!", "Re-Open Case", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    End If
                                Else
                                    ' When CanAssignJudge refuses the judge, the reason it set on
                                    ' the case is shown instead.
                                    MessageBox.Show(_parentcase.JudgeRecusalReason, "Cannot Select Judge", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End If
                            End If
                            ' Runs after every outcome of the search dialog, before the form is
                            ' disposed.
                            CourtGlobal.Globals.CloseGlobalParty(ifrm.Party)
                        End Using
                    End If
                End If
        End If
        Return reopenAdded
    End Function
    ''' <summary>
    ''' Lets the user pick a division for the case. The list comes from the first non-empty source
    ''' in this order: the judge's divisions, the court type's, then the case type's; with none, no
    ''' dialog is shown. On OK only DivisionID on the case object is set; this method does not save
    ''' it.
    ''' </summary>
    Private Sub SelectDivision()
        Using ifrm As New DradaNo.frmLookup(String.Empty, Nothing)
            Dim iDivisions As Business.cDivisions = Nothing
            If _parentcase.JudgeID > 0 AndAlso _parentcase.Judge IsNot Nothing AndAlso DirectCast(_parentcase.Judge, Business.cPartyJudge).Divisions.Count > 0 Then
                iDivisions = DirectCast(_parentcase.Judge, Business.cPartyJudge).Divisions
            ElseIf _parentcase.CourtType.Divisions.Count > 0 Then
                iDivisions = _parentcase.CourtType.Divisions
            ElseIf _parentcase.CaseType IsNot Nothing AndAlso _parentcase.CaseType.Divisions.Count > 0 Then
                iDivisions = _parentcase.CaseType.Divisions
            End If
            If iDivisions Is Nothing = False Then
                ifrm.DataSource = iDivisions
                ' The name column is the only visible one, while the hidden DivisionID column is
                ' the value the lookup returns as SelectedValue.
                Dim iColumInfo As New DradaNo.FENRIZAColumnInfo("DivisionName")
                iColumInfo.Caption = "Division"
                iColumInfo.ShowOnSearch = False
                Dim iColumInfo2 As New DradaNo.FENRIZAColumnInfo("DivisionID")
                iColumInfo2.ShowOnSearch = False
                iColumInfo2.Hidden = True
                ifrm.LookupControl.GridColumns.Add(iColumInfo)
                ifrm.LookupControl.GridColumns.Add(iColumInfo2)
                ifrm.LookupControl.ValueFieldName = "DivisionID"
                ifrm.LookupControl.ShowSearch = True
                Dim nResult As DialogResult = ifrm.ShowDialog()
                If nResult = DialogResult.OK Then
                    _parentcase.DivisionID = FENRIZALib.Conversion.CIntFromObj(ifrm.SelectedValue)
                End If
            End If
        End Using
    End Sub
    ''' <summary>
    ''' Shows the add dialog for the case; new rows arrive through NewChildSaved, which reloads the
    ''' grid. On OK the first data row, where the descending sort puts the latest reopen date, is
    ''' selected and redrawn and the rearrest buttons are updated; the result tells PreAddReopen
    ''' whether to undo the judge change.
    ''' </summary>
    Public Function AddReopen() As Boolean
        Using ifrm As New frmAddReopen(Me.ParentCase)
            If ifrm.ShowDialog = DialogResult.OK Then
                If Me.fgReopens.Rows.Count > Me.fgReopens.Rows.Fixed Then
                    Me.fgReopens.Row = Me.fgReopens.Rows.Fixed
                    Me.RefreshRow(Me.fgReopens.Row)
                    Me.SetRearrestButtons()
                Else
                    Me.fgReopens.Row = -1
                End If
                Return True
            Else
                Return False
            End If
        End Using
    End Function
    ''' <summary>
    ''' Deletes the selected reopen after confirmation; any answer other than No goes ahead. The
    ''' case's ReOpenDate is then taken from the remaining reopens and the case is saved, and the
    ''' grid is rebuilt.
    ''' </summary>
    Private Sub DeleteReopen()
        If Me.fgReopens.Row < Me.fgReopens.Rows.Fixed Then
            MessageBox.Show("Please select the reopen you wish to delete.", "No Item Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Dim iresult As DialogResult = MessageBox.Show("Are you sure you want to delete this reopen?", "Confirm Action", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If iresult <> DialogResult.No Then
                Dim ireopen As Business.cCaseReopen = TryCast(Me.fgReopens.Rows(Me.fgReopens.Row).UserData, Business.cCaseReopen)
                If ireopen Is Nothing = False Then
                    ireopen.Delete(True)
                    If Me.ParentCase Is Nothing = False AndAlso Me.ParentCase.CaseReopens Is Nothing = False Then
                        Me.ParentCase.ReOpenDate = Me.ParentCase.CaseReopens.ReopenDate
                        Me.ParentCase.Save()
                    End If
                End If
                ireopen = Nothing
                Call Me.SetupDisplay()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lets the user choose which of the case's charges the selected reopen covers. It requires the
    ''' global setting as well as a reopen row; the dialog is preloaded with the charges already
    ''' linked that still exist on the case, and on OK the whole selection is passed to
    ''' EditCaseCharges.
    ''' </summary>
    Private Sub EditCharges()

        If Me.fgReopens.Row < Me.fgReopens.Rows.Fixed Then
            MessageBox.Show("Please select the reopen for which you wish to edit charges.", "No Item Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Dim ireopen As Business.cCaseReopen = Nothing
            ireopen = DirectCast(Me.fgReopens.Rows(Me.fgReopens.Row).UserData, Business.cCaseReopen)
            If ireopen Is Nothing = False AndAlso CourtGlobal.Globals.Settings.SelectChargesOnCaseReopen Then
                RaiseEvent EditCaseReopenCharges(ireopen, EventArgs.Empty)
                Using ifrm As New frmSearchCaseCharges(ParentCase)
                    ifrm.ShowBondAmount = False
                    ifrm.SelectionMode = frmSearchCaseCharges.eSelectionMode.Multiple
                    ifrm.AllowSearchCase = False
                    ifrm.Text = "Please choose the charges for which this reopen is applicable."
                    For Each reopenCharge As Business.cCaseReopenCaseCharge In ireopen.CaseReopenCaseCharges
                        If Me.ParentCase.CaseCharges.Contains(reopenCharge.CaseChargeID) Then
                            ifrm.SelectedCharges.Add(ParentCase.CaseCharges(reopenCharge.CaseChargeID))
                        End If
                    Next
                    If ifrm.ShowDialog() = DialogResult.OK Then
                        ireopen.EditCaseCharges(ifrm.SelectedCharges)
                    End If
                End Using
            End If
            ireopen = Nothing
        End If

    End Sub
    ''' <summary>
    ''' Same flow as EditCharges for parties, but without a settings check, so it runs whenever a
    ''' reopen row is selected.
    ''' </summary>
    Private Sub EditParties()
        If Me.fgReopens.Row < Me.fgReopens.Rows.Fixed Then
            MessageBox.Show("Please select the reopen for which you wish to edit parties.", "No Item Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Dim ireopen As Business.cCaseReopen = Nothing
            ireopen = DirectCast(Me.fgReopens.Rows(Me.fgReopens.Row).UserData, Business.cCaseReopen)
            If ireopen Is Nothing = False Then
                RaiseEvent EditCaseReopenParties(ireopen, EventArgs.Empty)
                Using ifrm As New frmSearchCaseParties(ParentCase)
                    ifrm.SelectionMode = frmSearchCaseParties.eSelectionMode.Multiple
                    ifrm.Text = "Please choose the parties for which this reopen is applicable."
                    For Each reopenParty As Business.cCaseReopenCaseParty In ireopen.CaseReopenCasePartys
                        If Me.ParentCase.CaseParties.Contains(reopenParty.CasePartyID) Then
                            ifrm.SelectedParties.Add(ParentCase.CaseParties(reopenParty.CasePartyID))
                        End If
                    Next
                    If ifrm.ShowDialog() = DialogResult.OK Then
                        ireopen.EditCaseParties(ifrm.SelectedParties)
                    End If
                End Using
            End If
            ireopen = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Opens the selected reopen's rearrest in a modal form, then redraws the row and rearrest
    ''' buttons whatever the form's result, since the rearrest may have changed.
    ''' </summary>
    Private Sub ShowRearrest()
        If Not Me.CurrentClassObject Is Nothing Then
            Using ifrmRearrest As New frmManageRearrest(Me.CurrentReopen.Rearrest)
                ifrmRearrest.ShowDialog()
                Me.RefreshRow(Me.fgReopens.Row)
                SetRearrestButtons()
            End Using
        End If
    End Sub
    ''' <summary>
    ''' Creates a rearrest linked to the selected reopen and the case, dated on the reopen date,
    ''' saves it, redraws the row and buttons so the View button replaces Add, and then opens it for
    ''' editing.
    ''' </summary>
    Private Sub AddRearrest()
        If Not Me.CurrentClassObject Is Nothing Then
            Dim tcaserearrest As Business.cCaseRearrest = Me.ParentCase.CaseRearrests.CreateNew
            tcaserearrest.CaseReopenID = Me.CurrentReopen.ID
            tcaserearrest.CaseID = Me.ParentCase.ID
            tcaserearrest.RearrestDate = Me.CurrentReopen.ReopenDate
            tcaserearrest.Save()
            Me.RefreshRow(Me.fgReopens.Row)
            SetRearrestButtons()

            Call ShowRearrest()
        End If
    End Sub

    ''' <summary>
    ''' The case can outlive this control; removing the handlers stops it calling into a disposed
    ''' control and stops it keeping the control reachable. Grid handlers are detached too when the
    ''' grid is still alive.
    ''' </summary>
    Private Sub ucCaseReopens_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If Me._parentCase Is Nothing = False AndAlso Me._parentCase.IsDisposed = False Then
            RemoveHandler Me._parentCase.ChildChanged, AddressOf Me.HandleParentCaseChildChanged
            RemoveHandler Me._parentCase.NewChildSaved, AddressOf Me.HandleNewChildSaved
            RemoveHandler Me._parentCase.ChildRemoved, AddressOf Me.HandleParentCase_ChildRemoved
        End If
        If Me.fgReopens Is Nothing = False AndAlso Me.fgReopens.IsDisposed = False Then
            RemoveHandler Me.fgReopens.BeforeEdit, AddressOf Me.fgReopens_BeforeEdit
            RemoveHandler Me.fgReopens.MouseDoubleClick, AddressOf Me.fgReopens_MouseDoubleClick
            RemoveHandler Me.fgReopens.AfterRowColChange, AddressOf Me.fgReopens_AfterRowColChange
            RemoveHandler Me.fgReopens.AfterEdit, AddressOf Me.fgReopens_AfterEdit
            RemoveHandler Me.fgReopens.KeyUp, AddressOf Me.fgReopens_KeyUp
            RemoveHandler Me.fgReopens.StartEdit, AddressOf Me.fgReopens_StartEdit


        End If
    End Sub
    ''' <summary>
    ''' The Delete key clears the field under the current column of the selected reopen, saves it
    ''' and blanks the cell. Reason, ReopenDate, Charges, Parties and Rearrest are not cleared this
    ''' way; nothing happens when no reopen is selected.
    ''' </summary>
    Private Sub fgReopens_KeyDown(sender As Object, e As KeyEventArgs) Handles fgReopens.KeyDown
        If Me.CurrentReopen Is Nothing Then Exit Sub
        Select Case e.KeyCode
            Case Keys.Delete
                Select Case Me.fgReopens.Col
                    ' Each case compares the current column index with the index of a named
                    ' column, looked up again on every key press, so reordering columns does not
                    ' break the mapping.
                    Case Me.fgReopens.Cols(eCol.SRSCategory).Index
                        CurrentReopen.SRSCategory = String.Empty
                        CurrentReopen.Save()
                        Me.fgReopens(Me.fgReopens.Row, Me.fgReopens.Col) = String.Empty
                    Case Me.fgReopens.Cols(eCol.ReopenClosed).Index
                        Me.CurrentReopen.ReopenCloseDate = Nothing
                        CurrentReopen.Save()
                        Me.fgReopens(Me.fgReopens.Row, Me.fgReopens.Col) = String.Empty
                    Case Me.fgReopens.Cols(eCol.Disposition).Index
                        CurrentReopen.DispositionCode = String.Empty

                        CurrentReopen.Save()
                        Me.fgReopens(Me.fgReopens.Row, Me.fgReopens.Col) = String.Empty
                    Case Me.fgReopens.Cols(eCol.DispositionDate).Index
                        CurrentReopen.DispositionDate = Nothing
                        CurrentReopen.Save()
                        Me.fgReopens(Me.fgReopens.Row, Me.fgReopens.Col) = String.Empty
                    ' Clearing the judge stores ID 0, which RefreshRow treats as no judge.
                    Case Me.fgReopens.Cols(eCol.DispositionJudge).Index
                        CurrentReopen.DispositionJudgeID = 0
                        CurrentReopen.Save()
                        Me.fgReopens(Me.fgReopens.Row, Me.fgReopens.Col) = String.Empty
                    Case Me.fgReopens.Cols(eCol.Comments).Index
                        CurrentReopen.ReopenComment = String.Empty
                        CurrentReopen.Save()
                        Me.fgReopens(Me.fgReopens.Row, Me.fgReopens.Col) = String.Empty
                End Select
        End Select
    End Sub
End Class
