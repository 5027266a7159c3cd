' Runs the citation entry screen, where an operator keys party and charge data from a scanned
' citation shown beside a data entry wizard. In Queue mode the form asks bCitation for the next
' citation one at a time. In Batch mode it loads a checked-out batch into the fgCitations list and
' walks to the next citation that has no case yet. The chosen template and highlight (TemplateID
' and TemplateHighlightID) decide which field the image viewer highlights and how it is zoomed and
' scrolled, and every assignment to them is saved to the wizard's citation.
' DisplayNavigationWarning guards every path that leaves a citation with unsaved keyed data, and
' flags such as mbLoading and _refreshingtemplates stop event handlers from acting while lists are
' being rebuilt.
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business
Imports CourtGlobals
Imports C1.Win.C1FlexGrid
Imports FENRIZALib.Conversion

Public Class frmCitationEntry

    Public Sub New(ByVal pdelOpenCase As OpenThisCase)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SetOpenCaseDelegate(pdelOpenCase)
        ' SetupDisplay creates _wizard, _viewer and _searchResults. AddHandlers then subscribes to
        ' _wizard's events, so it must run second or it would meet a null _wizard.
        SetupDisplay()
        AddHandlers()
    End Sub

    Private WithEvents _searchResults As ucPartyLookup
    Private WithEvents _wizard As ucCitationWizard = Nothing
    Private WithEvents _viewer As ImageViewer = Nothing
    ''' <summary>
    ''' Last template and highlight picked in the type combo. RefreshTemplates gives them to a
    ''' citation that has no template of its own.
    ''' </summary>
    Private _templateID As Int32 = 0
    Private _templateHighlightID As Int32 = 0

    Private _currentBatch As cBatch = Nothing
    Private _Mode As eCitationMode = eCitationMode.Queue
    ''' <summary>
    ''' True while LoadBatch fills the grid, so fgCitations_AfterRowColChange does not open each
    ''' row's citation as rows are added.
    ''' </summary>
    Private mbLoading As Boolean = False
    ''' <summary>
    ''' Declared WithEvents so HandleCitationChanged sees this citation's PropertyChanged. Only the
    ''' CurrentCitation setter should assign it.
    ''' </summary>
    Private WithEvents _currentcitation As cCitation = Nothing
    Private _delOpenThisCase As OpenThisCase = Nothing
    ''' <summary>
    ''' Set while RefreshTemplates rebuilds the type combo, so utmMain_ToolValueChanged does not
    ''' copy a half-built selection into TemplateID.
    ''' </summary>
    Private _refreshingtemplates As Boolean = False
    ''' <summary>
    ''' When True, DisplayNavigationWarning answers Yes without asking. RemoveCitationFromBatch sets
    ''' it only around its reload after a delete.
    ''' </summary>
    Private _disableDisplayNavigationWarning As Boolean = False

    Public Enum eCitationMode
        Queue = 1
        Batch = 2
    End Enum
    ''' <summary>
    ''' Parsed by name, ignoring case, from the CitationEntryJuvenileAgeBaseDate setting in
    ''' IsJuvenile. A name that does not parse turns the juvenile check off.
    ''' </summary>
    Private Enum eJuvenileBaseAgeOn
        OffenseDate = 1     'Defendant age on offense date
        CaseOpenDate = 2    'Defendant age on case open date
        CurrentDate = 3     'Defendant current age
    End Enum

    ''' <summary>
    ''' Shared, so handlers subscribe on the class, not on a form instance. The handler gets the
    ''' party and sets dResult; EditMyParty treats OK as accepted.
    ''' </summary>
    Public Shared Event EditThisPartyPlease(ByVal pParty As cParty, ByRef dResult As System.Windows.Forms.DialogResult)

    ''' <summary>
    ''' Column indexes of fgCitations: the running item number and the citation number.
    ''' </summary>
    Public Enum eCols
        Number = 0
        CitationNumber = 1
    End Enum

    ''' <summary>
    ''' The citation type combo. Its values are "templateID.highlightID" strings built by
    ''' RefreshTemplates.
    ''' </summary>
    Private ReadOnly Property cboCitationType() As Infragistics.Win.UltraWinToolbars.ComboBoxTool
        Get
            Return CType(CitationType.UnderlyingTool, Infragistics.Win.UltraWinToolbars.ComboBoxTool)
        End Get
    End Property

    ''' <summary>
    ''' This accessor and those below find a toolbar tool by its key in utmMain. A key renamed in
    ''' the designer must also be renamed here, and utmMain_ToolClick compares against the same
    ''' keys.
    ''' </summary>
    Private ReadOnly Property CitationType() As Infragistics.Win.UltraWinToolbars.ToolBase
        Get
            Return utmMain.Tools("citationtype")
        End Get
    End Property

    Private ReadOnly Property CitationInfo() As Infragistics.Win.UltraWinToolbars.ToolBase
        Get
            Return utmMain.Tools("citationnumber")
        End Get
    End Property

    Private ReadOnly Property PartyInfo() As Infragistics.Win.UltraWinToolbars.ToolBase
        Get
            Return utmMain.Tools("party")
        End Get
    End Property

    Private ReadOnly Property CopyParty() As Infragistics.Win.UltraWinToolbars.ToolBase
        Get
            Return utmMain.Tools("copyparty")
        End Get
    End Property

    Private ReadOnly Property ClearParty() As Infragistics.Win.UltraWinToolbars.ToolBase
        Get
            Return utmMain.Tools("clearpartyinfo")
        End Get
    End Property

    Private ReadOnly Property EditParty() As Infragistics.Win.UltraWinToolbars.ToolBase
        Get
            Return utmMain.Tools("editparty")
        End Get
    End Property

    Private ReadOnly Property ChargeInfo() As Infragistics.Win.UltraWinToolbars.ToolBase
        Get
            Return utmMain.Tools("charge")
        End Get
    End Property

    Private ReadOnly Property QueueInfo() As Infragistics.Win.UltraWinToolbars.ToolBase
        Get
            Return utmMain.Tools("queueinfo")
        End Get
    End Property

    Private ReadOnly Property NextCitation() As Infragistics.Win.UltraWinToolbars.ToolBase
        Get
            Return utmMain.Tools("nextcitation")
        End Get
    End Property

    Private ReadOnly Property OpenBatch() As Infragistics.Win.UltraWinToolbars.ToolBase
        Get
            Return utmMain.Tools("openbatch")
        End Get
    End Property

    Private ReadOnly Property Agency() As Infragistics.Win.UltraWinToolbars.ToolBase
        Get
            Return utmMain.Tools("agency")
        End Get
    End Property

    Private ReadOnly Property RemoveCitation() As Infragistics.Win.UltraWinToolbars.ToolBase
        Get
            Return utmMain.Tools("removecitation")
        End Get
    End Property

    Private ReadOnly Property OpenCitation() As Infragistics.Win.UltraWinToolbars.ToolBase
        Get
            Return utmMain.Tools("opencitation")
        End Get
    End Property

    Private ReadOnly Property EditTemplate() As Infragistics.Win.UltraWinToolbars.ToolBase
        Get
            Return utmMain.Tools("edittemplate")
        End Get
    End Property

    Private ReadOnly Property SaveViewerSettings() As Infragistics.Win.UltraWinToolbars.ToolBase
        Get
            Return utmMain.Tools("saveviewersettings")
        End Get
    End Property

    ''' <summary>
    ''' Before switching, the outgoing citation's template and highlight are kept as the form's
    ''' defaults. The wizard is also given the outgoing citation, party and charge as "previous"
    ''' values for the copy-previous actions.
    ''' </summary>
    Private Property CurrentCitation() As cCitation
        Get
            Return _currentcitation
        End Get
        Set(ByVal value As cCitation)
            If _currentcitation IsNot value Then
                If _currentcitation IsNot Nothing Then
                    ' These assignments also write the values to the citation the wizard holds at
                    ' this moment and save it (see TemplateID).
                    Me.TemplateID = _currentcitation.TemplateID
                    Me.TemplateHighlightID = _currentcitation.TemplateHighlightID
                    _wizard.PreviousCitation = _currentcitation
                    _wizard.PreviousParty = _wizard.Party
                    If _wizard.ChargeGrid IsNot Nothing Then
                        ' A charge whose summary reads "(Charge Not Filed)" is not kept, so the
                        ' previous real charge stays available to copy.
                        If _wizard.ChargeGrid.CaseCharge Is Nothing OrElse _wizard.ChargeGrid.CaseCharge.SummaryText <> "(Charge Not Filed)" Then
                            _wizard.PreviousCaseCharge = _wizard.ChargeGrid.CaseCharge
                        End If
                    End If
                End If
                _currentcitation = value
                ' The wizard needs the batch's county branch before it opens the citation. In
                ' Queue mode there is no batch and the branch is left as it was.
                If Me.CurrentBatch IsNot Nothing Then
                    _wizard.CountyBranchID = Me.CurrentBatch.CountyBranchID
                End If
                _wizard.OpenCitation(_currentcitation)
                ' Focus goes to the wizard's entry grid when the wizard is usable, and to the
                ' citation list otherwise.
                If _wizard.Enabled Then
                    _wizard.FocusGrid()
                Else
                    fgCitations.Focus()
                End If
                ' Rebuilds the template combo for the new citation, which may also assign it a
                ' template and highlight.
                RefreshTemplates()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Queue mode collapses the batch list panel and offers Next Citation. Batch mode shows the
    ''' list and offers Open Batch instead.
    ''' </summary>
    Public Property Mode() As eCitationMode
        Get
            Return _Mode
        End Get
        Set(ByVal value As eCitationMode)
            _Mode = value
            Select Case _Mode
                Case eCitationMode.Queue
                    Me.OpenBatch.SharedProps.Visible = False
                    Me.NextCitation.SharedProps.Visible = True
                    Me.scVerticalMain.Panel1Collapsed = True
                Case eCitationMode.Batch
                    Me.scVerticalMain.Panel1Collapsed = False
                    Me.NextCitation.SharedProps.Visible = False
                    Me.OpenBatch.SharedProps.Visible = True
                    Me.scVerticalMain.Panel1Collapsed = False
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Each assignment is saved to the wizard's citation right away when one is loaded.
    ''' RefreshTemplates and the combo handler assign this often, so each of those calls writes to
    ''' the database.
    ''' </summary>
    Public Property TemplateID() As Int32
        Get
            Return _templateID
        End Get
        Set(ByVal value As Int32)
            _templateID = value
            If _wizard.Citation IsNot Nothing Then
                _wizard.Citation.TemplateID = value
                _wizard.Citation.Save()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Works like TemplateID: assigning it saves the wizard's citation at once.
    ''' </summary>
    Public Property TemplateHighlightID() As Int32
        Get
            Return _templateHighlightID
        End Get
        Set(ByVal value As Int32)
            _templateHighlightID = value
            If _wizard.Citation IsNot Nothing Then
                _wizard.Citation.TemplateHighlightID = value
                _wizard.Citation.Save()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Swapping batches checks the old one in and the new one out, and only when the reference
    ''' really changes.
    ''' </summary>
    Public Property CurrentBatch() As cBatch
        Get
            Return _currentBatch
        End Get
        Set(ByVal value As cBatch)
            If _currentBatch IsNot value Then
                If _currentBatch IsNot Nothing Then
                    _currentBatch.CheckIn()
                End If
                _currentBatch = value
                If _currentBatch IsNot Nothing Then
                    _currentBatch.CheckOut()
                End If
            End If
            ' Runs even when the same batch is assigned again, so reassigning reloads the list.
            ' Assigning Nothing clears the list and the wizard's batch citation.
            LoadBatch()
        End Set
    End Property

    ''' <summary>
    ''' Age is counted in whole years as Int(days / 365.25) between the party's DOB and a base date
    ''' picked by a setting. For example, 6000 days gives 6000 / 365.25 = 16.4, so 16; with a
    ''' juvenile age setting of 18, 16 &lt; 18 means juvenile. An age of 0 is never flagged. A
    ''' juvenile age setting of 0 or less never flags anyone.
    ''' </summary>
    Private ReadOnly Property IsJuvenile() As Boolean
        Get
            Dim bJuvenile As Boolean = False
            Dim baseAgeOn As eJuvenileBaseAgeOn
            Dim juvenileAge As Integer = Globals.Settings.CitationEntryConsiderJuvenileAge
            ' In VB, Nothing for a DateTime is DateTime.MinValue. If the chosen source has no
            ' date, baseDate stays at that value and the result is False.
            Dim baseDate As DateTime = Nothing
            If [Enum].TryParse(Of eJuvenileBaseAgeOn)(Globals.Settings.CitationEntryJuvenileAgeBaseDate, True, baseAgeOn) AndAlso _wizard.Party IsNot Nothing AndAlso _wizard.Party.DOB <> DateTime.MinValue Then
                ' The offense date source uses the citation's violation date.
                ' HandleCitationChanged re-runs the check when that date changes.
                If baseAgeOn = eJuvenileBaseAgeOn.OffenseDate AndAlso _wizard.Citation IsNot Nothing AndAlso _wizard.Citation.ViolationDate <> DateTime.MinValue Then
                    baseDate = _wizard.Citation.ViolationDate
                ElseIf baseAgeOn = eJuvenileBaseAgeOn.CaseOpenDate AndAlso _wizard.CaseObject IsNot Nothing AndAlso _wizard.CaseObject.CaseOpenDate <> DateTime.MinValue Then
                    baseDate = _wizard.CaseObject.CaseOpenDate
                ElseIf baseAgeOn = eJuvenileBaseAgeOn.CurrentDate Then
                    ' The current date comes from the database server, not the local clock.
                    baseDate = Globals.Database.GetCurrentDateTime()
                End If
                If baseDate > DateTime.MinValue AndAlso _wizard.Party IsNot Nothing AndAlso _wizard.Party.DOB > DateTime.MinValue _
                    AndAlso Int(DateDiff(DateInterval.Day, _wizard.Party.DOB, baseDate) / 365.25) > 0 _
                    AndAlso Int(DateDiff(DateInterval.Day, _wizard.Party.DOB, baseDate) / 365.25) < juvenileAge Then
                    bJuvenile = True
                End If
            End If
            Return bJuvenile
        End Get
    End Property

    ''' <summary>
    ''' A change to CaseID or CompleteDate recolors the selected list row between Complete and
    ''' Incomplete. A change to ViolationDate can change the juvenile result.
    ''' </summary>
    Private Sub HandleCitationChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles _currentcitation.PropertyChanged
        Select Case e.PropertyName
            Case "CaseID", "CompleteDate"
                ' Uses the selected row, on the basis that the selected row holds the current
                ' citation.
                RefreshRow(fgCitations.Row)
            Case "ViolationDate"
                DoJuvenileCheck()
        End Select
    End Sub

    ''' <summary>
    ''' Each subscription here is undone in frmCitationEntry_Disposed. Keep the two lists in step
    ''' when adding handlers.
    ''' </summary>
    Private Sub AddHandlers()
        AddHandler ucPartyGrid.FocusSearch, AddressOf FocusGrid
        AddHandler _wizard.Citation_Loaded, AddressOf CitationLoaded
        AddHandler _wizard.Party_Selected, AddressOf DisplayParty
        AddHandler _wizard.Statute_Selected, AddressOf DisplayCharge
        AddHandler _wizard.RefreshImage, AddressOf RefreshImage
        AddHandler ucPartyGrid.HighlightSection, AddressOf HighlightField
        AddHandler ucChargeGrid.HilightSection, AddressOf HighlightField
        AddHandler ucCitationGrid.GetTemplateID, AddressOf SetTemplateID
        AddHandler ucPartyGrid.PartyReadOnly, AddressOf ReadOnlyParty
        AddHandler ucPartyGrid.HideSearchResultsPanel, AddressOf HideSearchResultsPanel

    End Sub

    ''' <summary>
    ''' The wizard passes its cBatchCitation as sender; any other type makes CType throw. The
    ''' document list is reloaded and the viewer goes back to page 1.
    ''' </summary>
    Private Sub RefreshImage(ByVal sender As Object, ByVal e As System.EventArgs)
        'because we are actually importing the records onto the viewer...
        Dim citation As cBatchCitation = CType(sender, cBatchCitation)

        citation.Citation.Documents.Refresh()
        _viewer.Documents = citation.Citation.Documents
        _viewer.SetPageNumber(1)
    End Sub

    ''' <summary>
    ''' Edit Party and Clear Party show only while the party is read only. The marker is removed
    ''' before it is added again, so repeated calls leave exactly one " (READ ONLY) " in the
    ''' caption.
    ''' </summary>
    Private Sub ReadOnlyParty(ByVal pbReadOnly As Boolean)
        Me.EditParty.SharedProps.Visible = pbReadOnly
        Me.ClearParty.SharedProps.Visible = pbReadOnly
        If (pbReadOnly) Then
            Me.PartyInfo.SharedProps.Caption = Me.PartyInfo.SharedProps.Caption.Replace(" (READ ONLY) ", "") & " (READ ONLY) "
        Else
            Me.PartyInfo.SharedProps.Caption = Me.PartyInfo.SharedProps.Caption.Replace(" (READ ONLY) ", "")
        End If
    End Sub

    ''' <summary>
    ''' Re-reads the combo's current value as if the user had changed it. The event args are not
    ''' used by that handler, so Nothing is passed.
    ''' </summary>
    Private Sub SetTemplateID(ByVal sender As Object, ByVal e As System.EventArgs)
        utmMain_ToolValueChanged(sender, Nothing)
    End Sub

    ''' <summary>
    ''' sender is a table/field name raised by the party, charge or wizard grids. When no highlight
    ''' has been chosen yet, the current template's first highlight is used.
    ''' </summary>
    Private Sub HighlightField(ByVal sender As String, ByVal e As System.EventArgs)

        If Me.TemplateHighlightID = 0 AndAlso Me.TemplateID > 0 AndAlso Globals.Templates(Me.TemplateID).TemplateHighlights.Count() > 0 Then
            Me.TemplateHighlightID = Globals.Templates(Me.TemplateID).TemplateHighlights.Items(0).TemplateHighlightID
        End If

        If Me.TemplateHighlightID <> 0 AndAlso Not Me.CurrentCitation Is Nothing AndAlso Me.CurrentCitation.TemplateID > 0 Then

            ' The default above is taken from the form's TemplateID, while the lookup here uses
            ' the current citation's template.
            Dim th As cTemplateHighlight = Globals.Templates(Me.CurrentCitation.TemplateID).TemplateHighlights(Me.TemplateHighlightID)
            Dim thto As cTemplateHighlightTemplateObject = Nothing

            If Not th Is Nothing Then
                thto = th.TemplateHighlightTemplateObjects.GetByTableNameFieldName(sender)
            End If

            ' A field with no entry in the highlight gets a zero-size highlight at the origin,
            ' which takes the old highlight away from the image.
            If thto Is Nothing Then
                _viewer.HighlightField(New System.Drawing.Point(0, 0), 0, 0)
                Exit Sub
            End If

            _viewer.HighlightField(New Drawing.Point(thto.FieldLocationX, thto.FieldLocationY), _
                                    thto.FieldLocationH, thto.FieldLocationW)

        End If

    End Sub

    ''' <summary>
    ''' Passes the QA grid's template object straight to the viewer.
    ''' </summary>
    Private Sub HighlightFieldQAGrid(ByVal thto As cTemplateHighlightTemplateObject, e As System.EventArgs)
        _viewer.HighlightFieldQA(thto)
    End Sub

    ''' <summary>
    ''' Applies the zoom and scroll stored on the citation's highlight, as saved by the Save Viewer
    ''' Settings tool. It is looked up under the form's TemplateID and the citation's own highlight
    ''' ID.
    ''' </summary>
    Private Sub UpdateViewerSettings(ByVal sender As Object, ByVal e As System.EventArgs) Handles _wizard.UpdateViewerSettings

        'first, if the citation template points to a valid spot with a highlight, update
        'the page viewer to match the highlight default scroll settings
        If Me.TemplateID > 0 _
            AndAlso Globals.Templates.Contains(Me.TemplateID) _
            AndAlso Not _wizard.Citation Is Nothing _
            AndAlso Globals.Templates.GetByID(Me.TemplateID).TemplateHighlights.Contains(_wizard.Citation.TemplateHighlightID) _
            Then

            Dim th As cTemplateHighlight = Globals.Templates(Me.TemplateID).TemplateHighlights.GetByID(_wizard.Citation.TemplateHighlightID)
            If Not th Is Nothing Then
                Me._viewer.SetZoomFactor(th.DefaultZoomFactor)
                Me._viewer.SetScrollPosition(th.DefaultScrollX, th.DefaultScrollY)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Raised by the party grid to send keyboard focus into the search results list.
    ''' </summary>
    Private Sub FocusGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        _searchResults.Focus()
        _searchResults.FocusGrid()
    End Sub

    ''' <summary>
    ''' The wizard passes the selected party as sender; its ToString text becomes the header
    ''' caption. DisplayCharge does the same for the statute.
    ''' </summary>
    Private Sub DisplayParty(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.PartyInfo.SharedProps.Caption = sender.ToString
        Me.PartyInfo.SharedProps.Visible = True
    End Sub

    Private Sub DisplayCharge(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.ChargeInfo.SharedProps.Caption = sender.ToString
        Me.ChargeInfo.SharedProps.Visible = True
    End Sub

    ''' <summary>
    ''' Shows documents the wizard supplies directly and starts at page 1.
    ''' </summary>
    Private Sub DisplayDocuments(ByVal docs As cDocuments, ByVal e As System.EventArgs) Handles _wizard.DisplayDocuments
        _viewer.Documents = docs
        _viewer.SetPageNumber(1)
    End Sub
    ''' <summary>
    ''' Re-entry guard for CitationLoaded. If the wizard raises Citation_Loaded again while that
    ''' handler runs, for example from OpenCitation in the CurrentCitation setter, the nested call
    ''' returns at once.
    ''' </summary>
    Private _handlingCitationLoaded As Boolean = False
    Private Sub CitationLoaded(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not _handlingCitationLoaded Then
            Try
                _handlingCitationLoaded = True
                ' A Nothing sender means no citation is loaded. The viewer is cleared, the header
                ' captions are hidden, and the Finally still resets the guard.
                If sender Is Nothing Then
                    _viewer.ClearViewer()

                    Me.Agency.SharedProps.Visible = False
                    Me.CitationInfo.SharedProps.Visible = False
                    Me.QueueInfo.SharedProps.Visible = False
                    Exit Sub
                End If

                Dim citation As cBatchCitation = CType(sender, cBatchCitation)
                CurrentCitation = citation.Citation
                _viewer.Documents = citation.Citation.Documents
                _viewer.SetPageNumber(1)

                RefreshTemplates()

                ' Agency IDs of 0 or less mean no agency, so the caption is hidden.
                If citation.Citation.AgencyID > 0 Then
                    Me.Agency.SharedProps.Caption = "Agency: " & Globals.PartyAgencies.GetByID(citation.Citation.AgencyID).PartyCode
                    Me.Agency.SharedProps.Visible = True
                Else
                    Me.Agency.SharedProps.Visible = False
                End If

                Me.CitationInfo.SharedProps.Caption = citation.Citation.CitationNumber & " " & citation.Citation.CheckDigit
                Me.CitationInfo.SharedProps.Visible = True

                ' Batch captions read like "BatchID 42 (agency): 3 of 10", using the item number
                ' and total that LoadBatch stamps on each citation. Queue captions always show "1
                ' of" the count on the batch citation.
                If Me.CurrentBatch Is Nothing = False Then
                    Me.QueueInfo.SharedProps.Caption = String.Format("BatchID {3} ({2}):  {0} of {1}", citation.Citation.BatchItemNumber, citation.Citation.BatchTotalCount.ToString, Me.CurrentBatch.Agency, Me.CurrentBatch.BatchID)
                Else
                    Me.QueueInfo.SharedProps.Caption = String.Format("{0} of {1}", "1", citation.CitationCount.ToString)
                End If
                Me.QueueInfo.SharedProps.Visible = True
            Finally
                _handlingCitationLoaded = False
            End Try
        End If

    End Sub

    ''' <summary>
    ''' A Nothing party sends focus back to the wizard. A real party closes the results panel.
    ''' </summary>
    Private Sub PartySelected(ByVal sender As cParty, ByVal e As System.EventArgs) Handles _searchResults.PartySelected

        If sender Is Nothing Then
            Me._wizard.Focus()
            Me._wizard.FocusGrid()
        Else
            HideSearchResults(sender, e)
        End If

    End Sub

    Private Sub HideSearchResults(ByVal sender As Object, ByVal e As System.EventArgs) Handles _searchResults.HideResults
        ' A height of 0 hides the results panel without removing it. HideSearchResultsPanel does
        ' the same for the party grid's request.
        pnlSearchResults.Height = 0
    End Sub
    Private Sub HideSearchResultsPanel(ByVal sender As Object, ByVal e As System.EventArgs)
        pnlSearchResults.Height = 0
    End Sub

    Private Sub ShowSearchResults(ByVal sender As Object, ByVal e As System.EventArgs) Handles _searchResults.HaveResults
        ' The panel is only ever grown to 200, so a panel the user has made taller keeps its size.
        If Me.pnlSearchResults.Height < 200 Then
            Me.pnlSearchResults.Height = 200
        End If
    End Sub

    ''' <summary>
    ''' Runs for any toolbar value change, but always reads the type combo. A value such as "12.3"
    ''' sets TemplateID 12 and highlight 3. Anything that does not split into exactly two parts sets
    ''' both to 0. Each assignment saves the wizard's citation.
    ''' </summary>
    Private Sub utmMain_ToolValueChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolEventArgs) Handles utmMain.ToolValueChanged

        If Not Me._refreshingtemplates Then
            'hooked up for now to the template type combo..
            Dim ar() As String = Split(StringFromObject(Me.cboCitationType.Value), ".")
            If ar.Length = 2 Then
                Me.TemplateID = CIntFromObj(ar(0).Trim())
                Me.TemplateHighlightID = CIntFromObj(ar(1).Trim())
            Else
                Me.TemplateID = 0
                Me.TemplateHighlightID = 0
            End If
            System.Array.Clear(ar, 0, ar.Length)
            System.Array.Resize(ar, 0)
        End If
    End Sub

    ''' <summary>
    ''' Sends each toolbar click to its action by comparing tool keys.
    ''' </summary>
    Private Sub utmMain_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick

        Select Case e.Tool.Key
            Case Me.NextCitation.Key
                GetNextCitation()
            Case Me.CopyParty.Key
                _wizard.CopyPartyFromPrevious()
            Case Me.OpenBatch.Key
                SelectBatch()
            Case Me.RemoveCitation.Key
                RemoveCitationFromBatch()
            Case Me.OpenCitation.Key
                OpenCitationSearch()
            Case Me.ClearParty.Key
                _wizard.ClearPartyInfo()
            Case Me.EditParty.Key
                EditMyParty()
            Case Me.EditTemplate.Key
                ' A citation without a template first takes the form's TemplateID. The editor
                ' opens only for a template present in Globals.Templates, and the combo is rebuilt
                ' when the editor returns OK.
                If Not _wizard.Citation Is Nothing Then
                    If _wizard.Citation.TemplateID = 0 Then
                        _wizard.Citation.TemplateID = Me.TemplateID
                    End If
                    If _wizard.Citation.TemplateID > 0 AndAlso Globals.Templates.Contains(_wizard.Citation.TemplateID) Then
                        Using frm As New frmEditTemplate(_wizard.Citation)
                            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                RefreshTemplates()
                            End If
                        End Using
                    Else
                        MessageBox.Show("No template selected", "Can not Edit Template", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Else
                    MessageBox.Show("There is no active citation, please open a batch and select a citation.", "Can not Edit Template", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            ' Stores the viewer's current zoom and scroll as the defaults of the chosen highlight.
            ' UpdateViewerSettings applies them again the next time the wizard asks.
            Case Me.SaveViewerSettings.Key
                'Save location of template zoom/scroll settings.
                If Not _wizard.Citation Is Nothing AndAlso _templateHighlightID > 0 Then
                    _wizard.Citation.TemplateHighlightID = _templateHighlightID
                    _wizard.Citation.Save()
                    If _wizard.Citation.TemplateID = 0 Then
                        _wizard.Citation.TemplateID = Me.TemplateID
                    End If
                    If _wizard.Citation.TemplateID > 0 AndAlso Globals.Templates.Contains(_wizard.Citation.TemplateID) Then
                        Dim th As cTemplateHighlight = Globals.Templates(_wizard.Citation.TemplateID).TemplateHighlights(_templateHighlightID)
                        th.DefaultZoomFactor = _viewer.ZoomFactor
                        th.DefaultScrollX = _viewer.ScrollPosition.X
                        th.DefaultScrollY = _viewer.ScrollPosition.Y
                        th.Save()
                    End If
                End If

            ' Matched on a literal key, not on a tool accessor. CopyPrevious returns False when
            ' the wizard has nothing from a previous citation to copy.
            Case "btnCopyPrevious"


                Dim result As Boolean = Me._wizard.CopyPrevious
                If Not result Then
                    MessageBox.Show("There is no previous information to copy.", "No Previous Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Fires every 500 ms while the juvenile banner flashes. Once the label is hidden, or flashing
    ''' throws, FlashJuvenileActiveProcessCode returns False and the timer stops itself.
    ''' </summary>
    Private Sub FlashingActiveProcessCode(ByVal sender As Object, ByVal e As System.EventArgs) Handles FlashTimer.Tick
        Dim flashflag As Boolean = False
        flashflag = flashflag Or FlashJuvenileActiveProcessCode(False)
        If Not flashflag Then FlashTimer.Stop()
    End Sub

    ''' <summary>
    ''' The delegate is supplied by whoever creates the form and is what actually opens a case
    ''' screen.
    ''' </summary>
    Public Sub SetOpenCaseDelegate(ByVal pdelOpenCase As OpenThisCase)
        _delOpenThisCase = pdelOpenCase
    End Sub

    ''' <summary>
    ''' Needs the delegate and a positive case ID. Otherwise it only shows a message. pTab names the
    ''' tab to show in the opened case.
    ''' </summary>
    Public Sub OpenCase(pCaseID As Integer, pTab As String)
        If _delOpenThisCase Is Nothing Then
            MessageBox.Show("Open case delegate is not set", "Cannot Open Case", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            If pCaseID > 0 Then
                _delOpenThisCase.Invoke(pCaseID, pTab)
            Else
                MessageBox.Show("This citation has no case.", "Cannot Open Case", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds fgCitations from CurrentBatch and then moves to the next open citation. The Finally
    ''' clears mbLoading on every path, including the early exit.
    ''' </summary>
    Private Sub LoadBatch()

        Try
            mbLoading = True

            ' The setter can run while the form is being torn down. A disposed grid is left alone.
            If fgCitations.IsDisposed OrElse fgCitations.Disposing Then
                'do not try to load the batch if the grid has been disposed.
                'Just let the flow continue as it should be...
                Exit Sub
            Else
                ClearfgCitations()
                ' An empty or missing batch leaves the list with only its fixed rows and clears
                ' the wizard's batch citation.
                If Me.CurrentBatch Is Nothing OrElse Me.CurrentBatch.Citations.Count() = 0 Then
                    Me._wizard.BatchCitation = Nothing
                Else
                    Dim rowcurr As Row = Nothing
                    Dim citationcurr As cCitation = Nothing
                    Dim cs As String = String.Empty
                    Dim citationCount As Integer = Me.CurrentBatch.Citations.Count()
                    ' The sort setting is used only if the first citation has that field. The
                    ' field name is checked with " ASC"/" DESC" removed, so "ViolationDate DESC"
                    ' checks "ViolationDate" but sorts descending. Otherwise the list sorts by
                    ' citation number.
                    If citationCount > 0 AndAlso Globals.Settings.BatchCitationSortOrderField.Trim.Length > 0 AndAlso Me.CurrentBatch.Citations.ElementAt(0).FieldExists(Globals.Settings.BatchCitationSortOrderField.Replace(" ASC", "").Replace(" DESC", "").Trim) Then
                        Me.CurrentBatch.Citations.Sort(Globals.Settings.BatchCitationSortOrderField.Trim)
                    Else
                        Me.CurrentBatch.Citations.Sort("CitationNumber ASC")
                    End If
                    ' Each citation gets its 1-based position and the batch total, which
                    ' CitationLoaded shows in the queue caption. The row keeps the citation in
                    ' UserData, and its citation number cell is colored by status.
                    For i As Integer = 0 To Me.CurrentBatch.Citations.Count() - 1
                        citationcurr = Me.CurrentBatch.Citations.Items(i)
                        citationcurr.BatchItemNumber = i + 1
                        citationcurr.BatchTotalCount = citationCount
                        rowcurr = fgCitations.Rows.Add()
                        rowcurr(eCols.Number) = i + 1
                        rowcurr(eCols.CitationNumber) = citationcurr.CitationNumber
                        rowcurr.UserData = citationcurr
                        ' A citation counts as complete when it has a completion date or a case.
                        ' RefreshRow uses the same rule.
                        If citationcurr.CompleteDate <> System.DateTime.MinValue OrElse citationcurr.CaseID > 0 Then
                            cs = "Complete"
                        Else
                            cs = "Incomplete"
                        End If
                        fgCitations.SetCellStyle(rowcurr.Index, eCols.CitationNumber, cs)
                    Next

                    ' The fixed header row's Number cell shows the batch size.
                    fgCitations.Rows(0)(eCols.Number) = Me.CurrentBatch.Citations.Count()
                    ' Selecting the header row makes GetNextCitation search the whole list from
                    ' the top.
                    fgCitations.Row = 0

                    ' Cleared before GetNextCitation so the row it selects fires AfterRowColChange
                    ' and opens that citation.
                    mbLoading = False

                    GetNextCitation()
                End If
            End If
        Finally

            mbLoading = False

        End Try
    End Sub

    ''' <summary>
    ''' Re-reads the citation held in the row's UserData and repaints its number and color at once.
    ''' Out-of-range indexes and rows without a citation are ignored.
    ''' </summary>
    Private Sub RefreshRow(ByVal rowindex As Integer)
        If Not fgCitations.IsDisposed AndAlso Not fgCitations.Disposing AndAlso rowindex >= 0 AndAlso rowindex <= fgCitations.Rows.Count - 1 Then
            Dim citationcurr As cCitation = Nothing
            Dim cs As String = String.Empty
            Dim rowcurr As Row = fgCitations.Rows(rowindex)
            citationcurr = TryCast(rowcurr.UserData, cCitation)
            If Not citationcurr Is Nothing Then
                rowcurr(eCols.CitationNumber) = citationcurr.CitationNumber
                If citationcurr.CompleteDate <> System.DateTime.MinValue OrElse citationcurr.CaseID > 0 Then
                    cs = "Complete"
                Else
                    cs = "Incomplete"
                End If
                citationcurr = Nothing
                fgCitations.SetCellStyle(rowcurr.Index, eCols.CitationNumber, cs)
                fgCitations.Invalidate(rowindex, eCols.CitationNumber)
                fgCitations.Update()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Drops the citation references held in UserData, then cuts the grid back to its fixed header
    ''' rows.
    ''' </summary>
    Private Sub ClearfgCitations()
        If Not fgCitations.IsDisposed AndAlso Not fgCitations.Disposing Then
            For r As Integer = 0 To fgCitations.Rows.Count - 1
                fgCitations.Rows(r).UserData = Nothing
            Next
            fgCitations.Rows.Count = fgCitations.Rows.Fixed 'clears all the old data out
        End If
    End Sub

    ''' <summary>
    ''' The party is passed to EditThisPartyPlease handlers. On OK the same party object is assigned
    ''' back to the grid, so its setter runs again and shows the edited values.
    ''' </summary>
    Private Sub EditMyParty()
        If Not Me._wizard.PartyGrid Is Nothing Then
            If Not Me._wizard.PartyGrid.Party Is Nothing Then
                Dim dr As DialogResult = DialogResult.OK
                RaiseEvent EditThisPartyPlease(Me._wizard.PartyGrid.Party, dr)
                If dr = Windows.Forms.DialogResult.OK Then
                    Me._wizard.PartyGrid.Party = Me._wizard.PartyGrid.Party
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' A citation picked in the search dialog is handled in Queue mode: the wizard is enabled, the
    ''' batch list is collapsed, and the citation opens in the wizard.
    ''' </summary>
    Private Sub OpenCitationSearch()

        Using criteria As New frmCitationSearch
            If criteria.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                If Not _wizard.Enabled Then _wizard.Enabled = True
                Me.Mode = eCitationMode.Queue
                ' Queue mode has no batch: the open one is checked in and its list cleared.
                Me.CurrentBatch = Nothing
                _wizard.OpenCitation(criteria.Citation)
            End If

        End Using

    End Sub

    ''' <summary>
    ''' The current citation's checkout is cleared and saved before another batch is chosen. The
    ''' dialog is given the open batch.
    ''' </summary>
    Private Sub SelectBatch()

        If Not _wizard.Citation Is Nothing Then
            _wizard.Citation.CheckOutByUserID = 0
            _wizard.Citation.CheckOutDate = System.DateTime.MinValue
            _wizard.Citation.Save()
        End If

        Using argBatch As New frmBatch2(frmBatch2.eOpenMode.CitationEntry)
            argBatch.BatchOpenedInCitationEntry = Me.CurrentBatch
            If argBatch.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If Not argBatch.Batch Is Nothing Then
                    Dim newcurrentbatch As cBatch = argBatch.Batch
                    ' The CurrentBatch setter checks the old batch in, checks the new one out and
                    ' loads it into the list.
                    Me.CurrentBatch = argBatch.Batch
                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' After confirmation, this can print the current image, then detaches the current citation
    ''' from its batch and reloads the list. Deletion is offered only for a citation with no
    ''' completion date and no case.
    ''' </summary>
    Private Sub RemoveCitationFromBatch()

        If Not Me.CurrentCitation Is Nothing Then

            Select Case MessageBox.Show("Are you sure?", "Remove Citation from Batch?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                Case Windows.Forms.DialogResult.Yes
                    Select Case MessageBox.Show("Print Citation?", "Print", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        Case Windows.Forms.DialogResult.Yes
                            _viewer.PrintCurrentImage()
                    End Select


                    Dim bDeleteCitation As Boolean = False
                    ' Deleting needs the logged-in party to pass OnlyCanAccess for this right. A
                    ' refused user sees their role name, which is loaded by role ID.
                    Dim bAccessAllowed As Boolean = Globals.LoggedInParty.Rights.OnlyCanAccess("AllowCheckSendToCollections")

                    If Me.CurrentCitation.CompleteDate = System.DateTime.MinValue AndAlso Me.CurrentCitation.CaseID <= 0 Then
                        If MessageBox.Show("Would you like to delete this citation record?", "Delete Citation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            If Not bAccessAllowed Then
                                Dim r As New cRole(Nothing, Nothing)
                                r.Load("SELECT * FROM tblRole WHERE RoleID = " & Globals.LoggedInParty.UserRoleID)
                                Dim srolename As String = If(r Is Nothing, "UNKNOWN", r.RoleName)
                                Dim sAccess As String = "You are not allowed to delete citations."
                                MessageBox.Show("Your role (" & srolename & ") does not allow access:" & vbCrLf & sAccess, "Action Not Allowed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            End If
                            bDeleteCitation = bAccessAllowed
                        End If
                    End If

                    ' The citation leaves the batch both by clearing its BatchID and by removing
                    ' it, by CitationID, from the batch's collection in memory.
                    Me.CurrentCitation.BatchID = 0
                    If Me.CurrentBatch IsNot Nothing Then
                        Me.CurrentBatch.Citations.Remove(Me.CurrentCitation.CitationID)
                    End If
                    Me.CurrentCitation.BatchID = 0

                    If bDeleteCitation Then
                        Me.CurrentCitation.Delete(False)
                        ' Deleting a citation with keyed data must not trigger the data-loss
                        ' prompt during the reload that follows.
                        Me._disableDisplayNavigationWarning = True
                    End If

                    Me.CurrentCitation.Save()

                    ' LoadBatch does not call GetNextCitation when no citations remain. The call
                    ' below covers that case; with the flag still set, its empty-list branch
                    ' clears the viewer and header once nothing in the batch is incomplete.
                    Me.LoadBatch()
                    If fgCitations.Rows.Count <= fgCitations.Rows.Fixed Then
                        Me.GetNextCitation()
                    End If
                    Me._disableDisplayNavigationWarning = False
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Also runs when the wizard asks for the next citation. In Batch mode it selects a grid row,
    ''' and AfterRowColChange then loads that row's citation. In Queue mode the next citation comes
    ''' from bCitation.
    ''' </summary>
    Private Sub GetNextCitation() Handles _wizard.SupplyNextCitation

        ' Answering No to the data-loss prompt leaves the current citation in place.
        If Me.DisplayNavigationWarning(False) = System.Windows.Forms.DialogResult.No Then
            'You elected to not navigate away from the current citation, break out of this code block
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor

            If Me.Mode = eCitationMode.Batch Then
                Dim c As cCitation = Nothing
                Dim bFound As Boolean = False

                'Let's do a check to make sure that we still have something to work off of in this batch. It may have all been removed
                'or all added to cases. If this is the case, let's just display an completion dialogbox
                If fgCitations.Rows.Count() <= 1 Then

                    If Me._disableDisplayNavigationWarning Then
                        ' Boolean being used to prevent logic from running out on mass when we are closing forms.

                        If Me.CurrentBatch Is Nothing OrElse CurrentBatch.CitationCountNotComplete(0) = 0 Then
                            Me._viewer.ClearViewer()
                            Me.CitationInfo.SharedProps.Visible = False
                            Me.PartyInfo.SharedProps.Visible = False
                            Me.ChargeInfo.SharedProps.Visible = False
                            Me.QueueInfo.SharedProps.Visible = False
                            Me.Agency.SharedProps.Visible = False
                        End If
                    End If
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If

                'function is called when where are ready to go to the next citation...
                Dim ir As Integer = fgCitations.Row
                ' Looks forward from the current row for the first citation without a case (CaseID
                ' of 0 or less).
                For i As Integer = ir + 1 To fgCitations.Rows.Count - 1
                    c = TryCast(Me.fgCitations.Rows(i).UserData, cCitation)
                    If Not c Is Nothing Then
                        If c.CaseID <= 0 Then
                            fgCitations.Row = i
                            bFound = True
                            Exit For
                        End If
                    End If
                Next

                If Not bFound Then
                    ' If nothing is found, the search wraps from the first data row up to and
                    ' including the current row. For example, with 5 rows, row 3 current and rows
                    ' 4 and 5 already holding cases, rows 1 to 3 are checked next.
                    Dim iend As Integer = fgCitations.Row
                    If iend = 0 Then
                        'this would be true on very first load of the batch
                        iend = fgCitations.Rows.Count - 1
                    End If
                    For i As Integer = fgCitations.Rows.Fixed To iend
                        c = TryCast(Me.fgCitations.Rows(i).UserData, cCitation)
                        If Not c Is Nothing Then
                            If c.CaseID <= 0 Then
                                fgCitations.Row = i
                                bFound = True
                                Exit For
                            End If
                        End If
                    Next

                End If

                ' The batch is closed only when nothing is found and the batch reports no
                ' incomplete citations. It is stamped with the server time, saved, and released
                ' through CurrentBatch = Nothing, which checks it in and clears the list.
                If Not bFound AndAlso Me.CurrentBatch.CitationCountNotComplete(0) = 0 Then
                    Me.CurrentBatch.CompleteDate = Globals.Database.GetCurrentDateTime
                    Me.CurrentBatch.CreateByUserID = CourtGlobals.Globals.Database.CurrentUser.PartyID
                    Me.CurrentBatch.Save()
                    MessageBox.Show("This batch is complete.", "Finished", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.CurrentBatch = Nothing
                    Exit Sub
                End If

            Else
                ' In Queue mode the wizard gets whatever bCitation hands out next.
                _wizard.BatchCitation = bCitation.GetNextCitation()
            End If
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Builds the three child controls in code and hides the header captions until a citation
    ''' loads. The banner strip shows only when a juvenile age is configured.
    ''' </summary>
    Private Sub SetupDisplay()

        Me.CitationInfo.SharedProps.Visible = False
        Me.PartyInfo.SharedProps.Visible = False
        Me.ChargeInfo.SharedProps.Visible = False
        Me.QueueInfo.SharedProps.Visible = False
        Me.Agency.SharedProps.Visible = False

        If Globals.Settings.CitationEntryConsiderJuvenileAge > 0 Then
            utbFlasher.Visible = True
            lblFlasher.Visible = False
        Else
            utbFlasher.Visible = False
        End If
        ' A 500 ms tick makes the banner switch colors twice a second.
        FlashTimer.Interval = 500

        _searchResults = New ucPartyLookup
        _searchResults.Dock = DockStyle.Fill
        Me.pnlSearchResults.Controls.Add(_searchResults)

        _wizard = New ucCitationWizard

        AddHandler _wizard.HighlightField, AddressOf HighlightField
        AddHandler _wizard.HighlightFieldQAGrid, AddressOf HighlightFieldQAGrid
        ' The wizard starts disabled. OpenCitationSearch enables it.
        _wizard.Enabled = False
        _wizard.Dock = DockStyle.Fill
        Me.scVertical.Panel1.Controls.Add(_wizard)

        _viewer = New ImageViewer
        _viewer.Dock = DockStyle.Fill
        _viewer.NoResize = True
        Me.scVertical.Panel2.Controls.Add(_viewer)

        ' No citation is loaded yet, so this fills the combo with every citation-grid template.
        RefreshTemplates()

        'Set starting mode.
        Select Case Globals.Settings.CitationEntryMode.ToUpper.Trim
            Case "QUEUE"
                Me.Mode = eCitationMode.Queue
                Me.OpenBatch.SharedProps.Visible = False
                Me.NextCitation.SharedProps.Visible = True
                Me.scVerticalMain.Panel1Collapsed = True
            Case Else
                Me.Mode = eCitationMode.Batch
                Me.NextCitation.SharedProps.Visible = False
                Me.OpenBatch.SharedProps.Visible = True
                Me.scVerticalMain.Panel1Collapsed = False
        End Select

        ' LoadBatch and RefreshRow apply these style names by string, so the names must match.
        Me.fgCitations.Styles.Add("Complete", "Normal").ForeColor = Color.Green
        Me.fgCitations.Styles.Add("Incomplete", "Normal").ForeColor = Color.Red
    End Sub

    ''' <summary>
    ''' Works in three steps. It settles the current citation's template and highlight, rebuilds the
    ''' type combo, then selects an entry, which flows back into TemplateID through
    ''' utmMain_ToolValueChanged.
    ''' </summary>
    Private Sub RefreshTemplates()

        Try
            Me._refreshingtemplates = True

            Dim vl As New Infragistics.Win.ValueList
            Dim selectFirstItem As Boolean = False

            ' The citation's own template wins. If it has none, it takes the form's current
            ' template; failing that, it takes Globals.Templates.DefaultUTCTemplateID. A missing
            ' highlight becomes the template's first one. Assigning TemplateID here also saves the
            ' wizard's citation.
            If Not Me.CurrentCitation Is Nothing Then
                If Me.CurrentCitation.TemplateID > 0 Then
                    Me.TemplateID = Me.CurrentCitation.TemplateID
                    If Me.CurrentCitation.TemplateHighlightID > 0 Then
                        Me.TemplateHighlightID = Me.CurrentCitation.TemplateHighlightID
                    ElseIf Globals.Templates(Me.TemplateID).TemplateHighlights.Count() > 0 Then
                        'no hilighted field chosen, choose the first one
                        Me.TemplateHighlightID = Globals.Templates(Me.TemplateID).TemplateHighlights.Items(0).TemplateHighlightID
                        Me.CurrentCitation.TemplateHighlightID = Me.TemplateHighlightID
                    End If
                ElseIf Me.TemplateID > 0 Then
                    'no template is assigned. Assign the currently shown one or the default
                    Me.CurrentCitation.TemplateID = Me.TemplateID
                    If Me.TemplateHighlightID > 0 Then
                        Me.CurrentCitation.TemplateHighlightID = Me.TemplateHighlightID
                    ElseIf Globals.Templates(Me.TemplateID).TemplateHighlights.Count() > 0 Then
                        Me.TemplateHighlightID = Globals.Templates(Me.TemplateID).TemplateHighlights.Items(0).TemplateHighlightID
                        Me.CurrentCitation.TemplateHighlightID = Me.TemplateHighlightID
                    End If
                Else
                    Me.TemplateID = Globals.Templates.DefaultUTCTemplateID
                    Me.CurrentCitation.TemplateID = Me.TemplateID
                    If Globals.Templates(Me.TemplateID).TemplateHighlights.Count() > 0 Then
                        Me.TemplateHighlightID = Globals.Templates(Me.TemplateID).TemplateHighlights.Items(0).TemplateHighlightID
                        Me.CurrentCitation.TemplateHighlightID = Me.TemplateHighlightID
                    End If
                End If
            End If

            ' Kept so the earlier choice can be restored when the citation has no usable template.
            Dim sTemplateSelected As Object = Me.cboCitationType.Value

            ' Without a valid template on the citation, the combo offers every highlight of every
            ' template whose ControlName is "uccitationgrid", compared ignoring case. Otherwise it
            ' offers only the highlights of the citation's template. Values are
            ' "templateID.highlightID" and the text is "description--highlight".
            If Me.CurrentCitation Is Nothing _
                OrElse Me.CurrentCitation.TemplateID <= 0 _
                OrElse Globals.Templates.Contains(Me.CurrentCitation.TemplateID) = False Then

                'we did not have a template attached. Show them all
                For Each t As cTemplate In Globals.Templates
                    If String.Compare(t.ControlName, "uccitationgrid", True) = 0 Then
                        For Each th As cTemplateHighlight In t.TemplateHighlights
                            vl.ValueListItems.Add(String.Format("{0}.{1}", t.TemplateID, th.TemplateHighlightID), String.Format("{0}--{1}", t.TemplateDescription, th.HighlightDescription))
                        Next
                    End If
                Next
            Else
                'show the linked template
                For Each th As cTemplateHighlight In Globals.Templates.GetByID(Me.CurrentCitation.TemplateID).TemplateHighlights
                    vl.ValueListItems.Add(String.Format("{0}.{1}", Me.CurrentCitation.TemplateID, th.TemplateHighlightID), String.Format("{0}--{1}", Globals.Templates.GetByID(Me.CurrentCitation.TemplateID).TemplateDescription, th.HighlightDescription))
                Next
            End If
            vl.SortStyle = Infragistics.Win.ValueListSortStyle.Ascending
            Me.cboCitationType.ValueList = vl
            ' Cleared before the selection is set, so the value change below reaches
            ' utmMain_ToolValueChanged and updates TemplateID and TemplateHighlightID.
            Me._refreshingtemplates = False 'we can now consider processing the selectedindexchanged

            'Now to set the selected Citation Type
            selectFirstItem = False
            ' If the citation's template/highlight pair is not usable, the previous combo value is
            ' kept when it is still in the new list. Otherwise the first item is chosen.
            If Me.CurrentCitation Is Nothing OrElse _
                Me.CurrentCitation.TemplateID <= 0 OrElse _
                Me.CurrentCitation.TemplateHighlightID <= 0 OrElse _
                Globals.Templates.Contains(Me.CurrentCitation.TemplateID) = False OrElse _
                Globals.Templates(Me.CurrentCitation.TemplateID).TemplateHighlights.Contains(Me.CurrentCitation.TemplateHighlightID) = False Then

                If Not sTemplateSelected Is Nothing Then
                    If cboCitationType.ValueList.FindByDataValue(sTemplateSelected) IsNot Nothing Then
                        cboCitationType.Value = sTemplateSelected
                    Else
                        selectFirstItem = True
                    End If
                Else
                    selectFirstItem = True
                End If

            Else
                ' Built in the same "T.H" form as the list values, so the citation's pair can be
                ' matched as text.
                Dim sval As String = String.Format("{0}.{1}", CurrentCitation.TemplateID, CurrentCitation.TemplateHighlightID)
                Dim templateMatched As Boolean = False

                For i As Integer = 0 To cboCitationType.ValueList.ValueListItems.Count - 1
                    If DirectCast(cboCitationType.ValueList.ValueListItems.GetItem(i), Infragistics.Win.ValueListItem).DataValue.ToString() = sval Then
                        cboCitationType.Value = sval
                        templateMatched = True
                        Exit For
                    End If
                Next

                If Not templateMatched Then
                    selectFirstItem = True
                End If

            End If


            Me._refreshingtemplates = False 'we can now consider processing the selectedindexchanged

            'older versions of infragistics does not have -1 acceptable, newer versions show as an open field.
            'So... let's just set it to the first item if there are items in the collection.
            If selectFirstItem Then
                If vl.ValueListItems.Count > 0 Then
                    ' Going through -1 makes the assignment to 0 a real change even when 0 was
                    ' already selected.
                    cboCitationType.SelectedIndex = -1
                    cboCitationType.SelectedIndex = 0
                Else
                    cboCitationType.SelectedIndex = -1
                End If
            End If
        Finally
            Me._refreshingtemplates = False
        End Try

    End Sub

    ''' <summary>
    ''' Returns No only when the user declines the prompt. There is no prompt when suppressed, when
    ''' there is no citation, when the citation already has a case, or when the wizard reports no
    ''' keyed data. pclosingForm only changes the wording.
    ''' </summary>
    Private Function DisplayNavigationWarning(Optional ByVal pclosingForm As Boolean = False) As DialogResult

        If Me._disableDisplayNavigationWarning Then
            Return System.Windows.Forms.DialogResult.Yes
        End If
        If Not Me.CurrentCitation Is Nothing _
            AndAlso Me.CurrentCitation.CaseID <= 0 _
            AndAlso Me._wizard IsNot Nothing _
            AndAlso Me._wizard.HasDataKeyed Then

            Dim sprompt As New System.Text.StringBuilder
            sprompt.AppendLine("The current citation has data entered but the case has not been created.")

            If pclosingForm Then
                sprompt.AppendLine("Closing this form will result in the loss of ALL party and statute data.")
            Else
                sprompt.AppendLine("Navigating away from this citation will result in the loss of ALL party and statute data.")
            End If

            sprompt.AppendLine("Do you still wish to leave this citation?")
            Return MessageBox.Show(sprompt.ToString, "Potential Loss Of Data", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        Else
            Return Windows.Forms.DialogResult.Yes
        End If

    End Function

    ''' <summary>
    ''' Runs after every row change and after violation date changes. It starts or stops the banner.
    ''' </summary>
    Private Sub DoJuvenileCheck()
        If Me.IsJuvenile Then
            Me.StartFlasher("     JUVENILE DEFENDANT")
        Else
            Me.StopFlasher()
        End If
    End Sub
    ''' <summary>
    ''' Showing the label is what keeps FlashJuvenileActiveProcessCode returning True, so the timer
    ''' keeps flashing.
    ''' </summary>
    Public Sub StartFlasher(Optional ByVal flasherLabel As String = "")
        Me.lblFlasher.Text = flasherLabel
        Me.lblFlasher.Visible = True
        Me.FlashTimer.Start()
    End Sub

    ''' <summary>
    ''' Hides the label, stops the timer and puts the strip back to its resting color.
    ''' </summary>
    Public Sub StopFlasher()
        Me.lblFlasher.Text = ""
        Me.lblFlasher.Visible = False
        Me.FlashTimer.Stop()
        Me.utbFlasher.BackColor = Color.FromArgb(195, 222, 255)
    End Sub

    ''' <summary>
    ''' Each call swaps the label and strip between lime and black. It returns True only while the
    ''' label is visible. Any exception is swallowed and gives False, which stops the timer. freeze
    ''' wraps the change in Suspend/ResumeLayout; the timer passes False.
    ''' </summary>
    Private Function FlashJuvenileActiveProcessCode(Optional ByVal freeze As Boolean = True) As Boolean
        'This flashing code is for civil citation entry where the youth could be a juvenile.
        Try
            If lblFlasher.Visible Then
                If freeze Then
                    utbFlasher.SuspendLayout()
                End If
                With lblFlasher
                    If .ForeColor = Drawing.Color.Lime Then
                        .ForeColor = Drawing.Color.Black
                        .BackColor = Drawing.Color.Lime
                        utbFlasher.BackColor = Drawing.Color.Lime
                    Else
                        .ForeColor = Drawing.Color.Lime
                        .BackColor = Drawing.Color.Black
                        utbFlasher.BackColor = Drawing.Color.Black
                    End If
                End With
                If freeze Then
                    utbFlasher.ResumeLayout()
                End If
                Return True
            End If
        Catch
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Stops the flasher and removes every handler added in AddHandlers and SetupDisplay.
    ''' </summary>
    Private Sub frmCitationEntry_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        StopFlasher()
        RemoveHandler ucPartyGrid.FocusSearch, AddressOf FocusGrid
        RemoveHandler _wizard.Citation_Loaded, AddressOf CitationLoaded
        RemoveHandler _wizard.Party_Selected, AddressOf DisplayParty
        RemoveHandler _wizard.Statute_Selected, AddressOf DisplayCharge
        RemoveHandler _wizard.RefreshImage, AddressOf RefreshImage
        RemoveHandler ucPartyGrid.HighlightSection, AddressOf HighlightField
        RemoveHandler ucChargeGrid.HilightSection, AddressOf HighlightField
        RemoveHandler ucCitationGrid.GetTemplateID, AddressOf SetTemplateID
        RemoveHandler ucPartyGrid.PartyReadOnly, AddressOf ReadOnlyParty
        RemoveHandler ucPartyGrid.HideSearchResultsPanel, AddressOf HideSearchResultsPanel
        RemoveHandler _wizard.HighlightField, AddressOf HighlightField
        RemoveHandler _wizard.HighlightFieldQAGrid, AddressOf HighlightFieldQAGrid
    End Sub

    ''' <summary>
    ''' Close can be cancelled from the data-loss prompt. A batch still open and not disposed is
    ''' checked in. Without one, a wizard citation that carries a checkout date is checked in on its
    ''' own.
    ''' </summary>
    Private Sub frmCitationEntry_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        'enforce the ability to cancel the close if necessary.....
        If Me.DisplayNavigationWarning(True) = System.Windows.Forms.DialogResult.No Then
            'cancel the form close
            e.Cancel = True
            Exit Sub
        End If
        'Check in the batch.
        If Me.CurrentBatch Is Nothing = False AndAlso Me.CurrentBatch.IsDisposed = False Then
            Me.CurrentBatch.CheckIn()
        ElseIf Not Me._wizard.Citation Is Nothing AndAlso Me._wizard.Citation.CheckOutDate > System.DateTime.MinValue Then
            bCitation.CheckInCitation(Me._wizard.Citation, False)
        End If
    End Sub

    ''' <summary>
    ''' Asking before the row changes lets a No keep the user on the current citation.
    ''' </summary>
    Private Sub fgCitations_BeforeRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgCitations.BeforeRowColChange
        If Me.DisplayNavigationWarning() = System.Windows.Forms.DialogResult.No Then
            'You elected to not navigate away from the current citation, cancel
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Ignored while LoadBatch runs. The header row or an out-of-range row clears the current
    ''' citation. The juvenile banner is re-evaluated after every change.
    ''' </summary>
    Private Sub fgCitations_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgCitations.AfterRowColChange
        If Not fgCitations.IsDisposed AndAlso Not fgCitations.Disposing AndAlso Not mbLoading Then
            If e.NewRange.r1 >= fgCitations.Rows.Fixed AndAlso e.NewRange.r1 <= fgCitations.Rows.Count - 1 Then
                Me.CurrentCitation = TryCast(Me.fgCitations.Rows(e.NewRange.r1).UserData, cCitation)
            Else
                Me.CurrentCitation = Nothing
            End If
            DoJuvenileCheck()
        End If
    End Sub

    ''' <summary>
    ''' Opens the selected row's case on the charges tab. A citation without a case gets the "no
    ''' case" message from OpenCase.
    ''' </summary>
    Private Sub fgCitations_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles fgCitations.MouseDoubleClick
        If Not fgCitations.IsDisposed AndAlso Not fgCitations.Disposing Then
            Dim citationcurr As cCitation = TryCast(fgCitations.Rows(fgCitations.Row).UserData, cCitation)
            If Not citationcurr Is Nothing Then
                OpenCase(citationcurr.CaseID, "uccharges")
            End If
        End If
    End Sub

    ''' <summary>
    ''' F7 and F8 move the wizard one tab back or forward and mark the key as handled.
    ''' </summary>
    Private Sub frmCitationEntry_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Keys.F7
                If Me._wizard Is Nothing Then Exit Sub
                Me._wizard.PreviousTab()
                e.Handled = True
            Case Keys.F8
                If Me._wizard Is Nothing Then Exit Sub
                Me._wizard.NextTab()
                e.Handled = True
        End Select

    End Sub

End Class
