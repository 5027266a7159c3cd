''' <summary>
''' Edits the highlight templates of the template attached to a citation. The citation given to the
''' constructor selects the template, the toolbar combo lists that template's highlights, and the
''' grid lists the template's fields. Choosing a highlight fills the key and description boxes and
''' reloads the grid. Moving between grid rows loads or creates the per-field highlight record and
''' draws its rectangle in the embedded image viewer. Rectangles moved in the viewer are saved back
''' to the current record when the row changes or the form closes, and OK saves the key and
''' description to the selected highlight.
''' </summary>
Public Class frmEditTemplate
    Private _template As Court.Business.cTemplate = Nothing
    ''' <summary>
    ''' Highlight chosen in the toolbar combo, set by utmMain_ToolValueChanged and read by the grid,
    ''' OK and Delete handlers. It is Nothing until the combo value matches a highlight.
    ''' </summary>
    Private _selectedHighlight As Court.Business.cTemplateHighlight = Nothing
    Private WithEvents _viewer As ImageViewer
    ''' <summary>
    ''' True while LoadTemplateFields refills the grid, so RowColChange events raised by adding rows
    ''' are ignored.
    ''' </summary>
    Private _loading As Boolean = False
    Private _citation As Court.Business.cCitation = Nothing
    ''' <summary>
    ''' Per-field highlight record for the grid row last visited. Its rectangle is the one the
    ''' viewer shows, and it is saved back whenever HighlightChanged is set.
    ''' </summary>
    Private _currentTHTO As Court.Business.cTemplateHighlightTemplateObject = Nothing
    Sub New(ByVal pcitation As Court.Business.cCitation)
        ' INITIALIZE COMPONENTS, MUST BE DONE FIRST.
        InitializeComponent()
        ' Assigning through the property setter also looks up _template from the citation's
        ' TemplateID. A Nothing citation leaves _template unset.
        Citation = pcitation
    End Sub
    Private Property Citation() As Court.Business.cCitation
        Get
            Return _citation
        End Get
        Set(ByVal value As Court.Business.cCitation)
            _citation = value
            If _citation IsNot Nothing Then
                _template = CourtGlobals.Globals.Templates.GetByTemplateID(_citation.TemplateID)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Unless the dialog is being cancelled, a moved rectangle is saved first, and then an empty
    ''' key or description stops the close through e.Cancel. Because the rectangle save comes before
    ''' validation, it persists even when the close is stopped.
    ''' </summary>
    Private Sub frmEditTemplate_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.DialogResult <> Windows.Forms.DialogResult.Cancel Then
            If _currentTHTO IsNot Nothing AndAlso _viewer.HighlightChanged Then
                With _currentTHTO
                    .FieldLocationX = _viewer.HighlightX
                    .FieldLocationY = _viewer.HighlightY
                    .FieldLocationH = _viewer.HighlightH
                    .FieldLocationW = _viewer.HighlightW
                    .Save()
                End With
                _viewer.HighlightChanged = False
            End If
            If txtKey.Text = String.Empty Then
                MessageBox.Show("Please enter a key for the template.", "Enter Key", MessageBoxButtons.OK, MessageBoxIcon.Information)
                e.Cancel = True
                Exit Sub
            End If
            If txtDescription.Text = String.Empty Then
                MessageBox.Show("Please enter a description for the template.", "Enter Description", MessageBoxButtons.OK, MessageBoxIcon.Information)
                e.Cancel = True
                Exit Sub
            End If
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
    ''' <summary>
    ''' Chooses the image in this order: the citation's in-memory Document, then a document loaded
    ''' by DocumentID when that is positive, then the first item of the first document list on the
    ''' citation's case docket. With a parent case but no usable docket image, a message is shown.
    ''' Without a parent case, the viewer stays empty and no message appears.
    ''' </summary>
    Private Sub frmEditTemplate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' RefreshTemplates runs before the viewer is created, so any ToolValueChanged it triggers
        ' must not rely on _viewer.
        RefreshTemplates()
        _viewer = New ImageViewer
        With _viewer
            .Dock = DockStyle.Fill
            .EditTemplateMode = True
        End With
        pnlViewer.Controls.Add(_viewer)
        _viewer.RedactingVisible = False
        If Citation.Document IsNot Nothing Then
            _viewer.CurrentDocument = _citation.Document
        Else
            If Citation.DocumentID > 0 Then
                Dim currentdocument As New Court.Business.cDocument(CourtGlobals.Globals.Database, CourtGlobals.Globals)
                currentdocument.Load(Citation.DocumentID)
                _viewer.CurrentDocument = currentdocument
            Else
                If Citation.ParentCitations IsNot Nothing AndAlso Citation.ParentCitations.ParentCase IsNot Nothing Then
                    For Each ccChargeStatute As Court.Business.cCaseCharge In Citation.ParentCitations.ParentCase.CaseCharges
                    Next
                    If Citation.ParentCitations.ParentCase.CaseDockets.Contains(Citation.CaseDocketID) AndAlso Citation.ParentCitations.ParentCase.CaseDockets.GetByID(Citation.CaseDocketID).Documents(0).Count > 0 Then
                        _viewer.CurrentDocument = Citation.ParentCitations.ParentCase.CaseDockets.GetByID(Citation.CaseDocketID).Documents(0).Items(0)
                    Else
                        MessageBox.Show("This citation does not have an image to use to edit the highlight templates.", "Cannot Edit Highlight Template", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the combo from the template returned by Templates.Item(TemplateID). Each item is
    ''' keyed by TemplateHighlightID, shows the description, and the list is sorted ascending.
    ''' Selecting the first entry, or -1 when there are no highlights, leaves the combo in a defined
    ''' state after New or Delete.
    ''' </summary>
    Private Sub RefreshTemplates()
        Dim list As New Infragistics.Win.ValueList
        If _citation Is Nothing Then
            MessageBox.Show("Citation is not set.  Cannot edit template.", "Cannot Edit Template", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        For Each ctCitationType As Court.Business.cTemplateHighlight In CourtGlobals.Globals.Templates.Item(_citation.TemplateID).TemplateHighlights
            list.ValueListItems.Add(ctCitationType.TemplateHighlightID, ctCitationType.HighlightDescription)
        Next
        list.SortStyle = Infragistics.Win.ValueListSortStyle.Ascending
        cboCitationType.ValueList = list
        If list.ValueListItems.Count > 0 Then
            cboCitationType.SelectedIndex = 0
        Else
            cboCitationType.SelectedIndex = -1
        End If
    End Sub
    Private ReadOnly Property cboCitationType() As Infragistics.Win.UltraWinToolbars.ComboBoxTool
        Get
            Return CType(utmMain.Tools("citationtype"), Infragistics.Win.UltraWinToolbars.ComboBoxTool)
        End Get
    End Property
    ''' <summary>
    ''' Each row shows a field question and keeps its cTemplateObject in UserData, which
    ''' fgTemplate_RowColChange reads to find the per-field highlight. Setting Rows.Count to 0 first
    ''' stops rows from piling up on reload.
    ''' </summary>
    Private Sub LoadTemplateFields()
        _loading = True
        With fgTemplate
            .Rows.Count = 0
            For Each cto As Court.Business.cTemplateObject In _template.TemplateObjects
                With .Rows.Add
                    .Item(0) = cto.FieldQuestion
                    .UserData = cto
                End With
            Next
        End With
        _loading = False
    End Sub
    ''' <summary>
    ''' New creates and initializes a highlight on _template and rebuilds the list. Delete asks for
    ''' confirmation, removes the selected highlight, and the rebuilt list returns to its first
    ''' entry.
    ''' </summary>
    Private Sub utmMain_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick
        Select Case e.Tool.Key
            Case "New"
                Dim th As Court.Business.cTemplateHighlight
                th = _template.TemplateHighlights.CreateNew
                th.Initialize(_template)
                RefreshTemplates()
                ' The new highlight is selected by its data value, wherever it sorts in the
                ' ascending list.
                cboCitationType.SelectedIndex = cboCitationType.ValueList.ValueListItems.IndexOf(cboCitationType.ValueList.FindByDataValue(th.TemplateHighlightID))
                LoadTemplateFields()
            Case "Delete"
                If _selectedHighlight IsNot Nothing AndAlso MessageBox.Show(String.Format("Are you sure you want to delete template {0}?", _selectedHighlight.HighlightDescription), "Delete Template", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    _selectedHighlight.Delete(True)
                    RefreshTemplates()
                End If
        End Select
    End Sub
    Private Sub utmMain_ToolValueChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolEventArgs) Handles utmMain.ToolValueChanged
        ' The combo's data value is the TemplateHighlightID stored by RefreshTemplates. When it
        ' matches no highlight, _selectedHighlight becomes Nothing and the boxes and grid keep
        ' their previous contents.
        _selectedHighlight = _template.TemplateHighlights.Item(Convert.ToInt32(Me.cboCitationType.Value))
        If _selectedHighlight Is Nothing Then Exit Sub
        txtKey.Text = _selectedHighlight.HighlightCode
        txtDescription.Text = _selectedHighlight.HighlightDescription
        LoadTemplateFields()
    End Sub
    ''' <summary>
    ''' Before switching rows, a moved rectangle is saved to the previous row's record. The record
    ''' for the new row's template object is then fetched, or created, saved and fetched again, and
    ''' finally drawn in the viewer.
    ''' </summary>
    Private Sub fgTemplate_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgTemplate.RowColChange
        If _loading OrElse _selectedHighlight Is Nothing Then Exit Sub
        If _currentTHTO IsNot Nothing AndAlso _viewer.HighlightChanged Then
            With _currentTHTO
                .FieldLocationX = _viewer.HighlightX
                .FieldLocationY = _viewer.HighlightY
                .FieldLocationH = _viewer.HighlightH
                .FieldLocationW = _viewer.HighlightW
                .Save()
            End With
            _viewer.HighlightChanged = False
        End If
        _currentTHTO = _selectedHighlight.TemplateHighlightTemplateObjects.GetByTemplateObjectID(DirectCast(fgTemplate.Rows(fgTemplate.Row).UserData, Court.Business.cTemplateObject).TemplateObjectID)
        ' A field with no highlight record yet gets one with only its two IDs set, so its location
        ' values are whatever CreateNew supplies.
        If _currentTHTO Is Nothing Then
            Dim thtoNewHighlight As Court.Business.cTemplateHighlightTemplateObject
            thtoNewHighlight = _selectedHighlight.TemplateHighlightTemplateObjects.CreateNew
            With thtoNewHighlight
                .TemplateHighlightID = _selectedHighlight.TemplateHighlightID
                .TemplateObjectID = DirectCast(fgTemplate.Rows(fgTemplate.Row).UserData, Court.Business.cTemplateObject).TemplateObjectID
                .Save()
            End With
            _currentTHTO = _selectedHighlight.TemplateHighlightTemplateObjects.GetByTemplateObjectID(DirectCast(fgTemplate.Rows(fgTemplate.Row).UserData, Court.Business.cTemplateObject).TemplateObjectID)
        End If
        ' Height is passed before width, the same pairing used when FieldLocationH and
        ' FieldLocationW are written back from HighlightH and HighlightW.
        _viewer.HighlightField(New Point(_currentTHTO.FieldLocationX, _currentTHTO.FieldLocationY), _currentTHTO.FieldLocationH, _currentTHTO.FieldLocationW)
    End Sub
    ''' <summary>
    ''' Runs the same checks as FormClosing. When they pass, the key and description are saved to
    ''' the selected highlight. Setting DialogResult to OK then closes a modal dialog, which runs
    ''' FormClosing again with its checks and rectangle save.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If txtKey.Text = String.Empty Then
            MessageBox.Show("Please enter a key for the template.", "Enter Key", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If txtDescription.Text = String.Empty Then
            MessageBox.Show("Please enter a description for the template.", "Enter Description", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If _selectedHighlight IsNot Nothing Then
            With _selectedHighlight
                .HighlightCode = txtKey.Text
                .HighlightDescription = txtDescription.Text
                .Save()
            End With
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    ''' <summary>
    ''' Setting Cancel before Close makes FormClosing skip both the rectangle save and the
    ''' validation, so unsaved viewer edits are dropped.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
