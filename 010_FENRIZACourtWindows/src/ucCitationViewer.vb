' Shows one citation for editing in the left panel of the split container and its docket image in
' the right panel. The statute's template decides which editor is used: a standard citation grid
' or a template-driven QA grid. SetCitationControl picks and configures the editor. The
' CurrentCitation setter calls it, then rebuilds the image collection and refreshes copy
' availability. Events from whichever editor is active are passed on as CitationChanged, moved
' onto the image as a highlight rectangle, or used to copy fields from a previous citation. Two
' flags stop handlers from running while the control or the highlight combo is being filled.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CivilTraffic
Imports FENRIZA.Court
Imports FENRIZA.Court.Windows.CourtGlobal

<System.ComponentModel.ToolboxItem(False)>
Partial Public Class ucCitationViewer
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

#Region "Declarations"

    ''' <summary>
    ''' Holds the active editor. Because it is declared WithEvents with the interface type, the
    ''' Handles clauses below follow whichever grid is currently assigned. The CurrentCitation
    ''' getter reads through it, so an editor must be chosen before that getter is used.
    ''' </summary>
    Private WithEvents _citationControl As ICitationControl = Nothing
    ''' <summary>
    ''' Both editors are created lazily and kept. Switching templates hides one and shows the other;
    ''' neither is recreated.
    ''' </summary>
    Private _citationGrid As ucCitationGrid = Nothing
    Private _citationQAGrid As ucCitationQAGrid = Nothing
    Private _imageViewer As ucImage = Nothing
    ''' <summary>
    ''' Copy source for HandleCopy. The PreviousCitation setter ignores Nothing, so this is cleared
    ''' only when ParentCase changes to a different case.
    ''' </summary>
    Private _previousCitation As cCitation = Nothing
    ''' <summary>
    ''' True while LoadTemplateHighlightComboBox fills the combo, so SelectedValueChanged does not
    ''' overwrite TemplateHighlightID during the fill.
    ''' </summary>
    Private _loadingcombo As Boolean = False
    ''' <summary>
    ''' Selects which highlight set of the template positions the image rubber band; 0 turns
    ''' highlighting off.
    ''' </summary>
    Private _templateHighlightID As Integer = 0
    ''' <summary>
    ''' Template that HandleHighlightField uses when no citation is loaded.
    ''' </summary>
    Private _templateID As Integer = 0
    ''' <summary>
    ''' True during construction, so HighlightField events raised while the editor is built do not
    ''' move the rubber band.
    ''' </summary>
    Private _loadingControl As Boolean = False
    Private _charge As cCaseCharge = Nothing
    Private _parentcase As cCase = Nothing
    Public Event CitationChanged(ByVal NewCitation As cCitation, ByVal e As EventArgs)
    Private _allowCopyPrevious As Boolean = False
    Private _ReadOnly As Boolean = False
#End Region

#Region "Methods"

    ''' <summary>
    ''' Reachable only by chaining from the public constructor, so the designer components (sc, the
    ''' combo, the labels) exist before anything touches them.
    ''' </summary>
    Private Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub New(ByVal citation As cCitation, ByVal pparentCase As cCase, ByVal pparentcharge As cCaseCharge)
        Me.New()

        ' The viewer is built before the editor is chosen because the CurrentCitation setter later
        ' replaces its collection.
        _imageViewer = New ucImage(GetImageCollection(citation))

        _imageViewer.Dock = DockStyle.Fill

        'set a load flare here to avoid setting changed
        Try
            _loadingControl = True
            ' ParentCase and CaseCharge must be set before SetCitationControl. It reads CaseCharge
            ' to find the statute when the citation has no charge, and reads ParentCase for the QA
            ' grid's source objects.
            Me.ParentCase = pparentCase
            Me.CaseCharge = pparentcharge
            SetCitationControl(citation)
            ' A charge whose statute or template is not found leaves no control chosen; the
            ' standard grid shows the citation then.
            If _citationControl Is Nothing Then
                _citationGrid = New ucCitationGrid(citation)
                _citationGrid.CaseCharge = CaseCharge
                _citationGrid.Dock = DockStyle.Fill
                sc.Panel1.Controls.Add(_citationGrid)
                _citationControl = _citationGrid
            End If

            ' The fallback grid created above is never given the case, so it is assigned here.
            If _citationControl IsNot Nothing Then
                _citationControl.ParentCase = pparentCase
            End If

            ' The image goes in Panel2; every editor lives in Panel1.
            Me.sc.Panel2.Controls.Add(_imageViewer)
            Me._citationControl.BringToFront()

            ' Cleared before CurrentCitation is assigned so events from then on are handled
            ' normally. The Finally clears it again if any step throws.
            _loadingControl = False

            ' This calls SetCitationControl a second time with the same citation. That call reuses
            ' the editor already created and reloads the image collection.
            Me.CurrentCitation = citation
            If CurrentCitation IsNot Nothing Then
                _imageViewer.SelectImage("tblCaseDocket", CurrentCitation.CaseDocketID.ToString, 1, 1, False, 0)
            Else
                _imageViewer.LoadNothing()
            End If

        Finally
            _loadingControl = False
        End Try

    End Sub
#End Region

#Region "Events"

    ''' <summary>
    ''' The change is passed outward before it is adopted. Setting CurrentCitation re-runs
    ''' SetCitationControl, so the new citation's statute can swap the editor type.
    ''' </summary>
    Public Sub citationgrid_CitationChanged(ByVal NewCitation As cCitation, ByVal e As EventArgs) Handles _citationControl.CitationChanged
        RaiseEvent CitationChanged(NewCitation, e)
        CurrentCitation = NewCitation
    End Sub

    ''' <summary>
    ''' A newly added citation takes the highlight selected in the combo. Any exception from reading
    ''' the selection is caught, so the event is still passed outward.
    ''' </summary>
    Public Sub citationgrid_CitationAdded(ByVal NewCitation As cCitation, ByVal e As EventArgs) Handles _citationControl.CitationAdded
        Try
            If cboTemplateHighlight.Items.Count > 0 Then
                NewCitation.TemplateHighlightID = CType(cboTemplateHighlight.SelectedItem, cTemplateHighlight).TemplateHighlightID
            End If
        Catch ex As Exception

        End Try
        RaiseEvent CitationChanged(NewCitation, e)
        CurrentCitation = NewCitation
    End Sub

    ''' <summary>
    ''' Asks for confirmation only when both a previous and a current citation exist. Nothing is
    ''' lost by declining.
    ''' </summary>
    Private Sub lblCopy_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        If PreviousCitation IsNot Nothing AndAlso CurrentCitation IsNot Nothing Then
            If MessageBox.Show("Are you sure you wish to copy the previous citation to this one?", "Confirm Copy", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                HandleCopy(CurrentCitation, EventArgs.Empty)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Copies every field of the previous citation onto sender except the listed ones: docket,
    ''' number, checkout, TCATS, FHP, status, statute and document fields. Populate then redraws the
    ''' editor, even when there was nothing to copy.
    ''' </summary>
    Public Sub HandleCopy(ByVal sender As cCitation, Optional ByVal e As EventArgs = Nothing) Handles _citationControl.CopyFromPrevious
        If _previousCitation IsNot Nothing Then
            Dim exceptions() As String _
                = {"CaseDocketID", "CitationNumber", "CheckOutDate", _
                    "CheckOutByUserID", "TCATSLastID", "TCATSErrors", _
                    "TCATSHasErrors", "TCATSFlag", "TCATSDisposition", _
                    "SendToTCATS", "FHPID", "Status", "StatuteID", "DocumentID"}
            _previousCitation.CopyTo(sender, exceptions)
            Array.Clear(exceptions, 0, exceptions.Length)
            Array.Resize(exceptions, 0)
            exceptions = Nothing
        End If
        CitationControl.Populate()
    End Sub

#End Region

#Region "Properties"

    Public Property PreviousCitation() As cCitation
        Get
            Return _previousCitation
        End Get
        Set(ByVal Value As cCitation)
            ' Assigning Nothing keeps the old copy source. Copy availability is refreshed either
            ' way.
            If Value IsNot Nothing Then
                _previousCitation = Value
            End If
            SetCopyAvailable()
        End Set
    End Property
    Public Property AllowCopyPrevious() As Boolean
        Get
            Return _allowCopyPrevious
        End Get
        Set(ByVal value As Boolean)
            _allowCopyPrevious = value
        End Set
    End Property

    ''' <summary>
    ''' The charge is pushed to both editors when they exist, so the hidden one stays in step for a
    ''' later switch.
    ''' </summary>
    Public Property CaseCharge() As cCaseCharge
        Get
            Return _charge
        End Get
        Set(ByVal value As cCaseCharge)
            _charge = value
            If _citationGrid IsNot Nothing Then
                _citationGrid.CaseCharge = _charge
            End If
            If _citationQAGrid IsNot Nothing Then
                _citationQAGrid.CaseCharge = _charge
            End If
        End Set
    End Property

    ''' <summary>
    ''' Also stamps the value on the current citation, so a combo choice is kept with the record.
    ''' </summary>
    Public Property TemplateHighlightID() As Integer
        Get
            Return _templateHighlightID
        End Get
        Set(ByVal Value As Integer)
            _templateHighlightID = Value
            If CurrentCitation IsNot Nothing Then
                CurrentCitation.TemplateHighlightID = _templateHighlightID
            End If
        End Set
    End Property

    Public Property CurrentCitation() As cCitation
        Get
            ' Reads from the active editor rather than a field, so this always matches what the
            ' editor shows.
            Return _citationControl.Citation
        End Get
        Set(ByVal Value As cCitation)
            ' Order matters here. First the editor is chosen for the value's statute, then the
            ' citation is assigned, then the case is attached or detached. After that the image
            ' collection is rebuilt from the citation's auto docket and copy availability is
            ' refreshed. For example, Nothing with no CaseCharge shows the standard grid, clears
            ' its case, and the viewer loads nothing.
            SetCitationControl(Value)
            CitationControl.Citation = Value
            If CitationControl.Citation IsNot Nothing Then
                CitationControl.ParentCase = ParentCase
            Else
                CitationControl.ParentCase = Nothing
            End If

            _imageViewer.TheImageCollection = GetImageCollection(Value)
            If CurrentCitation IsNot Nothing Then
                _imageViewer.SelectImage("tblCaseDocket", CurrentCitation.CaseDocketID.ToString(), 1, 1, False, 0)
            Else
                _imageViewer.LoadNothing()
            End If
            SetCopyAvailable()
        End Set
    End Property

    ''' <summary>
    ''' Copy is offered only when both a previous and a current citation exist.
    ''' </summary>
    Private Sub SetCopyAvailable()
        If CitationControl IsNot Nothing Then
            CitationControl.CopyAvailable = (_previousCitation IsNot Nothing AndAlso CurrentCitation IsNot Nothing)
        End If
    End Sub

    Public Property ParentCase() As cCase
        Get
            Return _parentcase
        End Get
        Set(ByVal Value As cCase)
            _parentcase = Value
            If Me.CitationControl IsNot Nothing Then
                ' This is a reference comparison. Moving to a different case object drops the
                ' previous citation, so a copy source from another case is not kept.
                If Value IsNot Me.CitationControl.ParentCase Then
                    _previousCitation = Nothing
                End If
                CitationControl.ParentCase = Value
            End If

        End Set
    End Property

    Public ReadOnly Property CitationControl() As ICitationControl
        Get
            Return _citationControl
        End Get
    End Property

    Public ReadOnly Property CitationGrid() As ucCitationGrid
        Get
            ' Returns Nothing while the QA grid is the active editor.
            If TypeOf Me.CitationControl Is ucCitationGrid Then
                Return TryCast(Me.CitationControl, ucCitationGrid)
            End If
            Return Nothing
        End Get
    End Property

#End Region

#Region "Template Control"

    Private Sub cboTemplateHighlight_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTemplateHighlight.SelectedValueChanged
        ' Ignored while the combo is being filled. A selection that is not a highlight, or no
        ' selection at all, gives 0, which turns highlighting off.
        If Not _loadingcombo Then
            If TypeOf cboTemplateHighlight.SelectedItem Is cTemplateHighlight Then
                TemplateHighlightID = CType(cboTemplateHighlight.SelectedItem, cTemplateHighlight).TemplateHighlightID
            Else
                TemplateHighlightID = 0
            End If
        End If
    End Sub

    Private Sub ucCitationViewer_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus, Me.Leave
        ' Saves when focus leaves, but only while visible and a citation is loaded. Both Leave and
        ' LostFocus are handled, so the save can run twice.
        If CurrentCitation IsNot Nothing AndAlso Me.Visible Then
            CitationControl.SaveCitation()
        End If

    End Sub

    ''' <summary>
    ''' The editor reports a focused field as "table.field". The field's stored rectangle is looked
    ''' up in the current highlight set of the citation's template, or of _templateID when no
    ''' citation is loaded. The image is then rubber-banded to that rectangle. A field with no
    ''' stored rectangle gives a zero-size band at the origin. Nothing happens while loading, when
    ''' TemplateHighlightID is 0, or when the citation has template 0.
    ''' </summary>
    Private Sub HandleHighlightField(ByVal fieldTableNameDOTfieldName As String, ByVal e As System.EventArgs) Handles _citationControl.HighlightField
        If Not _loadingControl Then
            If TemplateHighlightID <> 0 Then
                If (CurrentCitation Is Nothing OrElse CurrentCitation.TemplateID <> 0) Then
                    Dim thl As cTemplateHighlight = Nothing

                    If CurrentCitation IsNot Nothing Then
                        thl = Globals.Templates.GetByID(CurrentCitation.TemplateID).TemplateHighlights.GetByID(TemplateHighlightID)
                    Else
                        thl = Globals.Templates.GetByID(_templateID).TemplateHighlights.GetByID(TemplateHighlightID)
                    End If

                    Dim thlto As cTemplateHighlightTemplateObject = Nothing
                    If thl IsNot Nothing Then
                        thlto = thl.TemplateHighlightTemplateObjects.GetByTableNameFieldName(fieldTableNameDOTfieldName)
                        If thlto Is Nothing Then
                            _imageViewer.RubberBand(New Point(0, 0), 0, 0)
                        Else
                            _imageViewer.RubberBand(New Point(thlto.FieldLocationX, thlto.FieldLocationY), thlto.FieldLocationH, thlto.FieldLocationW)
                        End If
                    End If
                End If
            End If
        End If

    End Sub

    Public Sub SetCitationControl(ByVal pcitation As cCitation)
        ' The statute comes from the citation's own charge first and from the viewer's CaseCharge
        ' second. With neither, the Else branch shows the plain grid.
        If (pcitation IsNot Nothing AndAlso pcitation.ParentCaseCharge IsNot Nothing) OrElse CaseCharge IsNot Nothing Then
            'instantite a new citation grid
            Dim stat As cStatute = Nothing
            If pcitation IsNot Nothing AndAlso pcitation.ParentCaseCharge IsNot Nothing Then
                stat = CourtGlobal.Globals.Statutes.GetByStatuteID(pcitation.ParentCaseCharge.CurrentPhaseStatuteID)
            ElseIf CaseCharge IsNot Nothing Then
                stat = CourtGlobal.Globals.Statutes.GetByStatuteID(CaseCharge.CurrentPhaseStatuteID)
            End If
            If stat IsNot Nothing Then
                'check to see if template is on statute
                Dim tempID As Integer = stat.TemplateID
                ' Template fallback runs in three steps. The statute's template comes first. If
                ' that is 0, the citation's own template is used if it exists globally. Otherwise
                ' the "UTC" template is used. For example, statute 0 and citation 7 gives 7 when
                ' template 7 exists, and otherwise the UTC template's ID.
                If tempID = 0 AndAlso pcitation IsNot Nothing AndAlso pcitation.TemplateID > 0 Then
                    If CourtGlobal.Globals.Templates.Where(Function(x) x.TemplateID = pcitation.TemplateID).FirstOrDefault() IsNot Nothing Then
                        tempID = pcitation.TemplateID
                    End If
                End If
                If tempID = 0 AndAlso CourtGlobal.Globals.Templates.GetByTemplateKey("UTC") IsNot Nothing Then
                    tempID = CourtGlobal.Globals.Templates.GetByTemplateKey("UTC").TemplateID
                End If
                If tempID > 0 Then
                    ' A citation with no template is stamped with the chosen one, so it keeps the
                    ' same template next time.
                    If pcitation IsNot Nothing AndAlso pcitation.TemplateID = 0 Then
                        pcitation.TemplateID = tempID
                    End If
                    Dim template As cTemplate = CourtGlobal.Globals.Templates(tempID)

                    If template IsNot Nothing Then
                        _templateID = template.TemplateID

                        ' With a citation, its own highlight is used. Without one, the template's
                        ' first highlight is used. With neither, the previous value stays.
                        If pcitation IsNot Nothing Then
                            _templateHighlightID = pcitation.TemplateHighlightID
                        ElseIf template.TemplateHighlights.Count > 0 Then
                            _templateHighlightID = template.TemplateHighlights.Items(0).TemplateHighlightID
                        End If

                        ' The control name is compared case-insensitively; any other name selects
                        ' the QA grid.
                        If String.Compare(template.ControlName, "ucCitationGrid", True) = 0 Then
                            If _citationGrid Is Nothing Then
                                _citationGrid = New ucCitationGrid(pcitation)
                                _citationGrid.CaseCharge = CaseCharge
                                _citationGrid.ParentCase = ParentCase
                                _citationGrid.Dock = DockStyle.Fill
                                sc.Panel1.Controls.Add(_citationGrid)
                            Else
                                _citationGrid.Citation = pcitation
                                _citationGrid.SetRequiredFields()
                            End If
                            _citationGrid = _citationGrid
                            _citationGrid.CaseCharge = CaseCharge
                            _citationGrid.ParentCase = ParentCase


                            ' Both editors stay in Panel1; only visibility decides which one
                            ' shows.
                            If _citationQAGrid IsNot Nothing Then
                                _citationQAGrid.Visible = False
                            End If


                            _citationGrid.Visible = True
                            _citationControl = _citationGrid
                        Else

                            ' On first creation, the QA grid gets the template, the citation, and
                            ' its list of source objects. That list holds the citation, the first
                            ' defendant's party, name, address and phone, and the charge.
                            If _citationQAGrid Is Nothing Then
                                _citationQAGrid = New ucCitationQAGrid
                                _citationQAGrid.Dock = DockStyle.Fill
                                sc.Panel1.Controls.Add(_citationQAGrid)
                                _citationQAGrid.CaseCharge = CaseCharge
                                _citationQAGrid.ParentCase = ParentCase
                                _citationQAGrid = _citationQAGrid
                                _citationQAGrid.TemplateID = template.TemplateID
                                _citationQAGrid.Citation = pcitation
                                _citationQAGrid.SourceObjects.Add(pcitation)
                                ' The defendant's objects are added only when a first defendant
                                ' with a party exists. ParentCase itself must already be set.
                                If ParentCase.FirstDefendant IsNot Nothing AndAlso ParentCase.FirstDefendant.Party IsNot Nothing Then
                                    _citationQAGrid.SourceObjects.Add(ParentCase.FirstDefendant.Party)
                                    _citationQAGrid.SourceObjects.Add(ParentCase.FirstDefendant.PrimaryPartyName)
                                    _citationQAGrid.SourceObjects.Add(ParentCase.FirstDefendant.CurrentAddress)
                                    _citationQAGrid.SourceObjects.Add(ParentCase.FirstDefendant.Party.PrimaryPhone)

                                End If
                                If CaseCharge IsNot Nothing Then
                                    _citationQAGrid.SourceObjects.Add(CaseCharge)
                                End If
                            Else
                                _citationControl = _citationQAGrid
                                _citationQAGrid.Citation = pcitation
                                ' The setter keeps the source objects when the citation is the same,
                                ' so they are rebuilt here for this charge and case.
                                _citationQAGrid.SourceObjects.Clear()
                                _citationQAGrid.SourceObjects.Add(pcitation)
                                _citationQAGrid.CaseCharge = CaseCharge
                                _citationQAGrid.ParentCase = ParentCase
                                If ParentCase.FirstDefendant IsNot Nothing AndAlso ParentCase.FirstDefendant.Party IsNot Nothing Then
                                    _citationQAGrid.SourceObjects.Add(ParentCase.FirstDefendant.Party)
                                    _citationQAGrid.SourceObjects.Add(ParentCase.FirstDefendant.PrimaryPartyName)
                                    _citationQAGrid.SourceObjects.Add(ParentCase.FirstDefendant.CurrentAddress)
                                    _citationQAGrid.SourceObjects.Add(ParentCase.FirstDefendant.Party.PrimaryPhone)
                                End If
                                If CaseCharge IsNot Nothing Then
                                    _citationQAGrid.SourceObjects.Add(CaseCharge)
                                End If
                            End If
                            ' Rebuilt after the source objects are in place, for both a new and a
                            ' reused QA grid.
                            _citationQAGrid.RebuildQA()

                            If _citationGrid IsNot Nothing Then
                                _citationGrid.Visible = False
                            End If


                            _citationQAGrid.Visible = True
                            _citationControl = _citationQAGrid
                        End If
                        ' When a charge is set, the editor's case comes from the charge and
                        ' replaces the ParentCase assigned above.
                        If CaseCharge IsNot Nothing Then
                            _citationControl.ParentCase = CaseCharge.ParentCase
                        End If
                        _citationControl.BringToFront()
                    Else
                        ' The ID was found but no template matched, so the editor is not switched.
                        ' The combo is still loaded with Nothing and shows the not-selected text.
                        MessageBox.Show("This template assigned to this statute is missing", "Cannot Display Citation", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    LoadTemplateHighlightComboBox(template)
                Else
                    ' All three template fallbacks gave 0.
                    MessageBox.Show("This statute does not yet have a template assigned", "Cannot Display Citation", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                ' The editor is left as it was. During construction, the fallback grid is used
                ' instead.
                MessageBox.Show("This citation does not yet have a statue assigned", "Cannot Display Citation", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Else
            ' With neither a citation charge nor a viewer charge, the plain grid is used without a
            ' template, and the highlight combo is not reloaded.
            If _citationGrid Is Nothing Then
                _citationGrid = New ucCitationGrid(pcitation)
                _citationGrid.Dock = DockStyle.Fill
                sc.Panel1.Controls.Add(_citationGrid)
            End If
            _citationControl = _citationGrid
            If _citationQAGrid IsNot Nothing Then
                _citationQAGrid.Visible = False
            End If
            _citationGrid.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Highlights are sorted by description, then the combo is filled. The selection is the
    ''' citation's highlight if it belongs to the template and the combo. Otherwise the first item
    ''' is selected, or nothing when the combo is empty.
    ''' </summary>
    Private Sub LoadTemplateHighlightComboBox(ByVal template As cTemplate)
        Try

            _loadingcombo = True
            cboTemplateHighlight.Items.Clear()
            If template IsNot Nothing Then
                lblCitationTemplate.Text = template.TemplateDescription
                template.TemplateHighlights.Sort("HighlightDescription")
                For Each thl As cTemplateHighlight In template.TemplateHighlights
                    cboTemplateHighlight.Items.Add(thl)
                Next
            Else
                lblCitationTemplate.Text = "Template not selected on statute"
            End If
            Dim setNothing As Boolean = False
            ' Cleared before the selections below so SelectedValueChanged runs. That handler sets
            ' TemplateHighlightID and stamps it on the citation. For example, a citation highlight
            ' missing from the template is replaced by the first sorted highlight's ID.
            _loadingcombo = False

            If (CurrentCitation IsNot Nothing AndAlso CurrentCitation.TemplateHighlightID > 0) Then
                If (template IsNot Nothing AndAlso template.TemplateHighlights.Contains(CurrentCitation.TemplateHighlightID)) Then
                    If cboTemplateHighlight.Items.Contains(template.TemplateHighlights.GetByID(CurrentCitation.TemplateHighlightID)) Then
                        cboTemplateHighlight.SelectedItem = template.TemplateHighlights.GetByID(CurrentCitation.TemplateHighlightID)
                    Else
                        setNothing = True
                    End If
                Else
                    setNothing = True
                End If
            Else
                setNothing = True
            End If

            If setNothing Then
                If cboTemplateHighlight.Items.Count > 0 Then
                    cboTemplateHighlight.SelectedItem = Nothing
                    cboTemplateHighlight.SelectedItem = cboTemplateHighlight.Items.Item(0)
                Else
                    cboTemplateHighlight.SelectedItem = Nothing
                End If
            End If

        Finally
            _loadingcombo = False
        End Try
    End Sub

    Public Sub FocusCitationField(ByVal fieldName As String)

        ' Passed straight to whichever editor is active.
        Me._citationControl.FocusField(fieldName)

    End Sub

#End Region

#Region "Image Utilities"

    Private Function GetImageCollection(ByVal cit As cCitation) As Collections.Specialized.ListDictionary
        ' Keyed as "tableName|docketID" and holding the citation's auto docket. The collection is
        ' empty when there is no citation or no docket.
        Dim returnColl As New Collections.Specialized.ListDictionary
        If cit IsNot Nothing Then
            Using cs As New cCase(Nothing, Nothing)
                Dim doc As cCaseDocket = cit.CitationAutoDocket()
                If doc IsNot Nothing Then
                    returnColl.Add(doc.GetTableName & "|" & doc.CaseDocketID.ToString, doc)
                End If
            End Using
        End If
        Return returnColl
    End Function

    Public Property [ReadOnly]() As Boolean
        Get
            Return _ReadOnly
        End Get
        Set(ByVal Value As Boolean)
            _ReadOnly = Value
            ' Only a non-QA editor is disabled; the QA grid's enabled state is left as is, while
            ' the image viewer always follows the flag.
            If Not TypeOf _citationControl Is ucCitationQAGrid Then
                CitationControl.Enabled = Not Value
            End If
            _imageViewer.ReadOnly = _ReadOnly
        End Set
    End Property


#End Region
    ''' <summary>
    ''' Because there are events being handled on unmanagerd citation grid 
    ''' in frmCaseEntry, we have to dispose of this controls and any 
    ''' events associated with the citation grid.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DisposeControl()

        ' The guard stops a second call from disposing the editor and viewer again.
        If Not IsDisposed AndAlso Not Disposing Then
            'dispose of citaiton grid
            Me.CitationControl.Dispose()
            _imageViewer.Dispose()
            MyBase.Dispose()

        End If

    End Sub

    Private Sub lblEditTemplates_Click(sender As Object, e As EventArgs) Handles lblEditTemplates.Click
        Dim frm As frmEditTemplate

        If CurrentCitation Is Nothing Then
            MessageBox.Show("Citation is not set.  Cannot edit template.", "Cannot Edit Template", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' After the dialog returns OK, the combo is reloaded from the global template, so edited
        ' highlights appear at once.
        frm = New frmEditTemplate(CurrentCitation)
        If frm.ShowDialog = DialogResult.OK Then
            LoadTemplateHighlightComboBox(Globals.Templates(CurrentCitation.TemplateID))
        End If

    End Sub
End Class
