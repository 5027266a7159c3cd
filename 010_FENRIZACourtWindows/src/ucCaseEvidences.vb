' Shows a case's evidence exhibits in a grid alongside a detail editor and a document image
' viewer, and drives scanning and importing pages into the selected exhibit's document. Each grid
' row holds its business object in UserData. Changing rows sets CurrentCaseEvidence, which saves
' the outgoing record, binds the detail control and reloads the viewer. Cell edits are written
' back to the object in AfterEdit, and object PropertyChanged events repaint the matching row.
' Toolbar clicks check CRUD rights and then add, copy or delete exhibits or change document pages.
' The viewer and the scan functions always share the same document.
Imports FENRIZA.Court.CivilTraffic
Imports FENRIZA.Court.Components
Imports FENRIZA.FENRIZALib
Imports System.Text
Imports CourtConstants
<System.ComponentModel.ToolboxItem(False)>  _
Partial Public Class ucCaseEvidences
    Inherits DradaNo.FENRIZABaseCollectionUC

#Region " Constructors "
    ''' <summary>
    ''' Builds the control from a case's evidence collection. The order matters: the base
    ''' constructor stores the collection as ClassObject, InitializeGrid reads its ParentItem to
    ''' build the party and event lists, and SetupDisplay loads rows only after the columns have
    ''' been moved into place.
    ''' </summary>
    Public Sub New(pcase As Business.cCase)
        MyBase.New(pcase.CaseEvidences)
        InitializeComponent()
        Me.InitializeGrid()
        Me.SetupDisplay()
    End Sub

    ''' <summary>
    ''' Same setup as the case constructor, for when only the collection is at hand. The party and
    ''' event combo lists are filled only if the collection's ParentItem is a case.
    ''' </summary>
    Public Sub New(pCaseEvidences As Business.cCaseEvidences)
        MyBase.New(pCaseEvidences)
        InitializeComponent()
        Me.InitializeGrid()
        Me.SetupDisplay()
    End Sub

#End Region

#Region " Private Properties "
    ''' <summary>
    ''' Raises ChildAdded, which reloads the grid and selects the new evidence.
    ''' </summary>
    Private WithEvents _case As Business.cCase = Nothing
    ''' <summary>
    ''' The record bound to the selected grid row. Its PropertyChanged events repaint that row.
    ''' </summary>
    Private WithEvents _currentCaseEvidence As Business.cCaseEvidence = Nothing
    ''' <summary>
    ''' Detail editor for the selected record. It is created lazily through CaseEvidenceControl, so
    ''' code that must not create it reads this field directly.
    ''' </summary>
    Private WithEvents _caseEvidenceControl As ucCaseEvidence = Nothing
    Private WithEvents _viewer As ImageViewer = Nothing
    ''' <summary>
    ''' Scanner wrapper, created lazily by ScanObject. Its ScanFunctions.Documents is kept bound to
    ''' the viewer's document by LoadViewer.
    ''' </summary>
    Private WithEvents _scanObject As Scan = Nothing
    Private _loading As Boolean = False
    ''' <summary>
    ''' True while a scan should show the scanner's own dialog. The btnScanWithUI menu item toggles
    ''' it, and every scan session resets it to False when it ends.
    ''' </summary>
    Private _scanWithUI As Boolean = False
#End Region

#Region " Event Handlers "

    ''' <summary>
    ''' Repaints the grid cell for the property that changed. Properties with no mapping leave col
    ''' at -1, but the whole row is still rewritten by RefreshRow before the invalidate.
    ''' </summary>
    Private Sub _currentCaseEvidence_PropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles _currentCaseEvidence.PropertyChanged
        If BugOff() Then Exit Sub
        Dim col As Integer = -1
        Dim rowIndex As Integer
        Select Case e.PropertyName
            Case "Exhibit"
                col = Me.fgCol.Exhibit
            Case "ExhibitID"
                col = Me.fgCol.ExhibitID
            Case "Description", "Evidence.Description"
                col = Me.fgCol.Description
            Case "ExhibitDate"
                col = Me.fgCol.ExhibitDate
            Case "Evidence.EvidenceType"
                col = Me.fgCol.EvidenceType
            Case "ExhibitIDDate"
                col = Me.fgCol.ExhibitIDDate
            Case "Comment", "Evidence.Comment"
                col = Me.fgCol.Comment
            Case "SubmitByCasePartyID"
                col = Me.fgCol.SubmitByCasePartyID
            Case "SumbitFor"
                col = Me.fgCol.SubmitFor
            Case "CaseEventID"
                col = Me.fgCol.CaseEventID
        End Select
        ' RefreshRow finds the row by object reference and returns -1 when the record is not in
        ' the grid, so no repaint is attempted then.
        rowIndex = RefreshRow(CType(sender, Business.cCaseEvidence))
        If rowIndex > -1 Then
            Me.fg.Invalidate(rowIndex, col)
            Me.fg.Update()
        End If
    End Sub

    ''' <summary>
    ''' The detail control's evidence changed, so the viewer and imaging buttons are rebuilt for the
    ''' new document.
    ''' </summary>
    Private Sub HandleEvidenceChanged(sender As Object, e As EventArgs) Handles _caseEvidenceControl.EvidenceChanged
        LoadViewer()
    End Sub

    Private Sub _caseEvidenceControl_EvidenceTypeChanged(sender As Object, e As EventArgs) Handles _caseEvidenceControl.EvidenceTypeChanged
        If TypeOf sender Is Business.cCaseEvidence Then
            RefreshRow(CType(sender, Business.cCaseEvidence))
        End If
    End Sub

    ''' <summary>
    ''' Ctrl+A anywhere in the parent adds a light copy of the selected exhibit (dates, event, party
    ''' and submit-for only).
    ''' </summary>
    Private Sub ucCaseEvidences_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.ParentKeyDown
        Select Case e.KeyData
            Case Keys.Control Or Keys.A
                CopyCaseEvidenceLight()
        End Select
    End Sub

    ''' <summary>
    ''' Reloads the whole grid so the new exhibit is placed by the usual sort, then selects its row
    ''' by reference.
    ''' </summary>
    Public Sub HandleChildAdded(sender As Object, e As SharedRemoting.ItemAddedEventArgs) Handles _case.ChildAdded
        If TypeOf e.ItemAdded Is Business.cCaseEvidence Then
            LoadFG(True)
            SelectRow(e.ItemAdded)
        End If
    End Sub

#End Region

#Region " Public Properties "

    Private _fgcol As EvidenceColumnOrder
    ''' <summary>
    ''' Lazily created map from logical column to its current grid index. SetGridPerFieldDefaults
    ''' updates it when columns are moved, so every fgCol lookup follows the moved layout.
    ''' </summary>
    Private ReadOnly Property fgCol() As EvidenceColumnOrder
        Get
            If _fgcol Is Nothing Then _fgcol = New EvidenceColumnOrder
            Return _fgcol
        End Get
    End Property

    ''' <summary>
    ''' Proxies the scan mode of ScanObject, which creates the scanner on first use.
    ''' </summary>
    Private Property ScanMode() As cScanFunctions.enumScanMode
        Get
            Return Me.ScanObject.ScanFunctions.ScanMode
        End Get
        Set(value As cScanFunctions.enumScanMode)
            Me.ScanObject.ScanFunctions.ScanMode = value
        End Set
    End Property
    ''' <summary>
    ''' Typed view of the base ClassObject. TryCast yields Nothing if ClassObject holds another
    ''' type, and LoadFG then shows an empty grid.
    ''' </summary>
    Public Property CaseEvidences() As Business.cCaseEvidences
        Get
            Return TryCast(Me.ClassObject, Business.cCaseEvidences)
        End Get
        Set(value As Business.cCaseEvidences)
            Me.ClassObject = value
        End Set
    End Property

    ''' <summary>
    ''' Switching the selected exhibit saves the outgoing record and its detail-control evidence
    ''' first, even if the same object is assigned again. Only a different object rebinds the detail
    ''' control and reloads the viewer. The Copy button is shown only while an exhibit is selected.
    ''' </summary>
    Private Property CurrentCaseEvidence() As Business.cCaseEvidence
        Get
            Return Me._currentCaseEvidence
        End Get
        Set(value As Business.cCaseEvidence)
            If Me._currentCaseEvidence IsNot Nothing Then
                If Me.CaseEvidenceControl.Evidence IsNot Nothing Then
                    Me.CaseEvidenceControl.Evidence.Save()
                End If
                Me._currentCaseEvidence.Save()
            End If
           
            If Not Object.ReferenceEquals(Me._currentCaseEvidence, value) Then
                Me._currentCaseEvidence = value
                Me.CaseEvidenceControl.CaseEvidence = Me._currentCaseEvidence
                LoadViewer()
            End If

            If Me._currentCaseEvidence Is Nothing Then
                Me.btnCopy.Visible = False
            Else
                Me.btnCopy.Visible = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' First access creates the detail editor and docks it to fill the lower panel, in front of
    ''' other controls there.
    ''' </summary>
    Private ReadOnly Property CaseEvidenceControl() As ucCaseEvidence
        Get
            If Me._caseEvidenceControl Is Nothing Then
                Me._caseEvidenceControl = New ucCaseEvidence
                Me._caseEvidenceControl.Dock = DockStyle.Fill
                Me.pnlscMainHorizontalPanel2Base.Controls.Add(Me._caseEvidenceControl)
                Me._caseEvidenceControl.BringToFront()
            End If
            Return Me._caseEvidenceControl
        End Get
    End Property

    ''' <summary>
    ''' First access creates the image viewer and docks it in the right-hand panel of the main
    ''' split.
    ''' </summary>
    Public ReadOnly Property Viewer() As ImageViewer
        Get
            If Me._viewer Is Nothing Then
                Me._viewer = New ImageViewer(AddressOf CourtGlobal.GetOverridePrompt)
                Me.scMainVerticalPanel2Base.Controls.Add(Me._viewer)
                Me._viewer.Dock = DockStyle.Fill
            End If
            Return Me._viewer
        End Get
    End Property

    Public ReadOnly Property ScanObject() As Scan
        Get
            If Me._scanObject Is Nothing Then
                Me._scanObject = New Scan
                Me._scanObject.UseScanFunctions = True
            End If
            Return Me._scanObject
        End Get
    End Property
#End Region

#Region " Setup Display "

    ''' <summary>
    ''' Clears and reloads the rows, then selects the first data row if there is one. Setting Row to
    ''' -1 first makes that assignment a real change, so AfterRowColChange binds the record.
    ''' </summary>
    Private Sub SetupDisplay()
        ClearFG()
        LoadFG()
        Me.fg.Row = -1
        If Me.fg.Rows.Count > Me.fg.Rows.Fixed Then
            Me.fg.Row = Me.fg.Rows.Fixed
        End If

        Me.ScanObject.UseScanFunctions = True
        EnableImagingButtonsOnToolBar()
    End Sub

    ''' <summary>
    ''' Applies grid colours and field-default column layout, then builds the pipe-separated
    ''' drop-down lists for the editable lookup columns. For example, evidence type codes A and B
    ''' give the list "A|B", because the pipe is added only before the second and later items.
    ''' </summary>
    Private Sub InitializeGrid()
        CourtGlobal.SetGridColors(Me.fg, "")
        SetGridPerFieldDefaults()

        'Setup the combolist
        Dim sbEvcls As New StringBuilder
        CourtGlobal.Globals.EvidenceTypes.Sort("Code ASC")
        For Each gt As Business.cEvidenceType In CourtGlobal.Globals.EvidenceTypes
            sbEvcls.AppendFormat("{0}{1}", IIf(sbEvcls.Length > 0, "|", ""), gt.Code)
        Next

        Me.fg.Cols(Me.fgCol.EvidenceType).ComboList = sbEvcls.ToString()

        ' The Admitted column is shown only when the global setting asks for it.
        Me.fg.Cols("Admitted").Visible = CourtGlobal.Globals.Settings.ShowAdmittedInCaseEvidence

        ' Submit For shows lookup descriptions sorted by code. AfterEdit maps the chosen
        ' description back to its code.
        Dim sbSubmitFor As New StringBuilder
        Dim sbSubmitForList = (From x In CourtGlobal.Globals.Lookups
                               Where x.LookupGroup = "EvidenceSubmitFor").OrderBy(Function(y) y.Code).ToList
        Dim sbLookup As Business.cLookup
        For Each sbLookup In sbSubmitForList
            sbSubmitFor.AppendFormat("{0}{1}", IIf(sbSubmitFor.Length > 0, "|", ""), sbLookup.Description)
        Next
        Me.fg.Cols(Me.fgCol.SubmitFor).ComboList = sbSubmitFor.ToString()

        ' Lists display names of every case party whose type is not JDG, compared without case.
        ' AfterEdit maps a chosen name back to the first party with that name.
        Dim sbSubmitByParty As New StringBuilder
        Dim csSubmitByParty As Business.cCase
        If Me.ClassObject IsNot Nothing AndAlso TypeOf Me.ClassObject.ParentItem Is Business.cCase Then
            csSubmitByParty = TryCast(Me.ClassObject.ParentItem, Business.cCase)
            For Each prt As Business.cCaseParty In csSubmitByParty.CaseParties
                If prt.CasePartyType.ToUpper <> "JDG" Then
                    sbSubmitByParty.AppendFormat("{0}{1}", IIf(sbSubmitByParty.Length > 0, "|", ""), prt.DisplayName)
                End If
            Next
        End If
        Me.fg.Cols(Me.fgCol.SubmitByCasePartyID).ComboList = sbSubmitByParty.ToString()

        ' Events are listed by ToString, and AfterEdit matches the chosen text against ToString to
        ' find the CaseEventID.
        Dim sbCaseEventID As New StringBuilder
        Dim csCaseEventID As Business.cCase
        If Me.ClassObject IsNot Nothing AndAlso TypeOf Me.ClassObject.ParentItem Is Business.cCase Then
            csCaseEventID = TryCast(Me.ClassObject.ParentItem, Business.cCase)
            For Each evnt As Business.cCaseEvent In csCaseEventID.CaseEvents
                sbCaseEventID.AppendFormat("{0}{1}", IIf(sbCaseEventID.Length > 0, "|", ""), evnt.ToString)
            Next
        End If
        Me.fg.Cols(Me.fgCol.CaseEventID).ComboList = sbCaseEventID.ToString()
    End Sub

    ''' <summary>
    ''' Orders, captions and shows or hides columns from the field-default table. The
    ''' tblCaseEvidence defaults that EvidenceColumnOrder accepts are joined by the EvidenceType
    ''' default from tblEvidence. They are sorted by DisplayOrder, then table and field name, and
    ''' the nth one goes to grid column n+1, so the first sorted field lands in column 1 and column
    ''' 0 is left alone.
    ''' </summary>
    Private Sub SetGridPerFieldDefaults()
        Dim ListCaseEvidence = (From x In CourtGlobal.Globals.FieldDefaults_GetByTablename("tblCaseEvidence")
                                Where fgCol.IncludeField(x.FieldTableName, x.FieldName)).ToList
        Dim fdef As Business.cFieldDefault = CourtGlobal.Globals.FieldDefaults_GetByTableNameFieldName("tblEvidence", "EvidenceType")
        ListCaseEvidence.Add(fdef)

        Dim sortedList = (From s In ListCaseEvidence
                              Order By s.DisplayOrder, s.FieldTableName, s.FieldName).ToList

        Dim ndx As Integer
        For ndx = 0 To ListCaseEvidence.Count - 1
            fdef = sortedList(ndx)
            Me.fgCol.SetColumnOrder(fdef.FieldName, ndx + 1)
            Me.fg.Cols(fdef.FieldName).Move(ndx + 1)
            Me.fg.Cols(fdef.FieldName).Caption = fdef.FieldQuestion
            Me.fg.Cols(fdef.FieldName).Visible = fdef.FieldVisible
        Next

    End Sub

    ''' <summary>
    ''' True while the grid is disposed or disposing. Handlers check it first so late events do
    ''' nothing.
    ''' </summary>
    Private Function BugOff() As Boolean
        Return Me.fg.IsDisposed OrElse Me.fg.Disposing
    End Function

    ''' <summary>
    ''' True when the index is not a data row. With one fixed row and five rows in all, only indexes
    ''' 1 through 4 count as in range.
    ''' </summary>
    Private Function IndexOutOfRange(ByVal index As Integer) As Boolean
        Return index < Me.fg.Rows.Fixed OrElse index > Me.fg.Rows.Count - 1
    End Function

    ''' <summary>
    ''' Writes an edited cell back to the selected record, choosing the column through fgCol. Lookup
    ''' columns turn the displayed text back into an ID or code.
    ''' </summary>
    Private Sub fg_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.AfterEdit
        If BugOff() OrElse CurrentCaseEvidence Is Nothing Then Exit Sub
        Select Case e.Col
            Case Me.fgCol.Exhibit
                Me.CurrentCaseEvidence.Exhibit = StringFromObject(Me.fg.Rows(e.Row).Item(e.Col))
            Case Me.fgCol.ExhibitID
                Me.CurrentCaseEvidence.ExhibitID = StringFromObject(Me.fg.Rows(e.Row).Item(e.Col))
            ' Description is written to the linked evidence when one exists and always to the case
            ' evidence, so both copies stay in step.
            Case Me.fgCol.Description
                If Me.CurrentCaseEvidence.Evidence IsNot Nothing Then
                    Me.CurrentCaseEvidence.Evidence.Description = StringFromObject(Me.fg.Rows(e.Row).Item(e.Col))
                End If
                Me.CurrentCaseEvidence.Description = StringFromObject(Me.fg.Rows(e.Row).Item(e.Col))
            ' With no evidence record in the detail control the edit is cancelled. Otherwise the
            ' chosen code sets the evidence type ID and the detail control's combo box. A blank
            ' cell sets both to 0.
            Case Me.fgCol.EvidenceType
                If Me.CurrentCaseEvidence Is Nothing OrElse Me._caseEvidenceControl Is Nothing OrElse Me._caseEvidenceControl.Evidence Is Nothing Then
                    MessageBox.Show("There is no evidence record to edit!", "Cannot Edit Evidence", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    e.Cancel = True
                Else
                    Dim et As Business.cEvidenceType = Nothing
                    If StringFromObject(Me.fg.Rows(e.Row).Item(e.Col)).Trim.Length > 0 Then
                        et = CourtGlobal.Globals.EvidenceTypes.GetByCode(StringFromObject(Me.fg.Rows(e.Row).Item(e.Col)))
                        Me.CaseEvidenceControl.Evidence.EvidenceTypeID = CInt16FromObj(CourtGlobal.Globals.EvidenceTypes.GetByCode(StringFromObject(Me.fg.Rows(e.Row).Item(e.Col))).ID)
                        Me.CaseEvidenceControl.cboEvidenceTypeID.SelectedValue = Me.CaseEvidenceControl.Evidence.EvidenceTypeID
                    Else
                        Me.CaseEvidenceControl.Evidence.EvidenceTypeID = 0
                        Me.CaseEvidenceControl.cboEvidenceTypeID.SelectedValue = 0
                    End If
                    ' Shows any evidence-type validation message after a valid code is chosen. The
                    ' edit itself is kept, and BeforeRowColChange shows the message again if the
                    ' user leaves the row.
                    If et IsNot Nothing AndAlso Me.CurrentCaseEvidence IsNot Nothing AndAlso Me.CurrentCaseEvidence.Evidence IsNot Nothing Then
                        Dim error_message = Me.CurrentCaseEvidence.Evidence.Validate(Nothing, "", False, Nothing).Message("EVIDENCETYPE")
                        If error_message.Length > 0 Then
                            MessageBox.Show(error_message, "Evidence Type Validation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                    End If
                End If
            Case Me.fgCol.ExhibitDate
                CurrentCaseEvidence.ExhibitDate = CDateFromObj(Me.fg.Rows(e.Row).Item(e.Col))
            Case Me.fgCol.ExhibitIDDate
                CurrentCaseEvidence.ExhibitIDDate = CDateFromObj(Me.fg.Rows(e.Row).Item(e.Col))
            Case Me.fgCol.Admitted
                CurrentCaseEvidence.Admitted = CBoolFromObj(Me.fg.Rows(e.Row).Item(e.Col))
            Case Me.fgCol.Comment
                If Me.CurrentCaseEvidence.Evidence IsNot Nothing Then
                    Me.CurrentCaseEvidence.Evidence.Comment = StringFromObject(Me.fg.Rows(e.Row).Item(e.Col))
                End If
                Me.CurrentCaseEvidence.Comment = StringFromObject(Me.fg.Rows(e.Row).Item(e.Col))
            Case Me.fgCol.CaseEventID
                ' Matches the chosen text against each event's ToString. If nothing matches, or
                ' the case is missing, CaseEventID is left as it was.
                Dim compareEventMatch As String = Me.fg.Rows(e.Row).Item(e.Col).ToString()
                If Me.CurrentCaseEvidence.ParentCaseEvidences.ParentCase IsNot Nothing Then
                    For Each evnt As Business.cCaseEvent In CurrentCaseEvidence.ParentCaseEvidences.ParentCase.CaseEvents
                        If evnt.ToString = compareEventMatch Then
                            Me.CurrentCaseEvidence.CaseEventID = evnt.CaseEventID
                            Exit For
                        End If
                    Next
                End If
            Case Me.fgCol.SubmitByCasePartyID
                Dim compareMatch As String = Me.fg.Rows(e.Row).Item(e.Col).ToString()
                If Me.CurrentCaseEvidence.ParentCaseEvidences.ParentCase IsNot Nothing Then
                    For Each prt As Business.cCaseParty In Me.CurrentCaseEvidence.ParentCaseEvidences.ParentCase.CaseParties
                        If prt.DisplayName = compareMatch Then
                            Me.CurrentCaseEvidence.SubmitByCasePartyID = prt.CasePartyID
                            Exit For
                        End If
                    Next
                End If
            ' Maps the chosen description back to its lookup code. The first lookup in the group
            ' with that description wins.
            Case Me.fgCol.SubmitFor
                Dim compareMatch As String = Me.fg.Rows(e.Row).Item(e.Col).ToString()
                For Each lc As Business.cLookup In (From x In CourtGlobal.Globals.Lookups
                                                    Where x.LookupGroup.ToLower = "evidencesubmitfor").ToList
                    If lc.Description = compareMatch Then
                        Me.CurrentCaseEvidence.SubmitFor = lc.Code
                        Exit For
                    End If
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Blocks moving to another row while the current evidence has an evidence-type validation
    ''' message. Column-only moves within the same row are not checked.
    ''' </summary>
    Private Sub fg_BeforeRowColChange(sender As Object, e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fg.BeforeRowColChange
        If BugOff() Then Exit Sub
        If e.OldRange.r1 <> e.NewRange.r1 AndAlso Me.CurrentCaseEvidence IsNot Nothing AndAlso
            Me.CurrentCaseEvidence.Evidence IsNot Nothing Then
            Dim error_message = Me.CurrentCaseEvidence.Evidence.Validate(Nothing, "", False, Nothing).Message("EVIDENCETYPE")
            If error_message.Length > 0 Then
                MessageBox.Show(error_message, "Evidence Type Validation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Binds the record of the newly selected row. The CurrentCaseEvidence setter saves the
    ''' previous record. Moves to header or out-of-range rows leave the current record in place.
    ''' </summary>
    Private Sub fg_AfterRowColChange(sender As Object, e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fg.AfterRowColChange
        If BugOff() Then Exit Sub
        If Not IndexOutOfRange(e.NewRange.r1) Then CurrentCaseEvidence = TryCast(Me.fg.Rows(e.NewRange.r1).UserData, Business.cCaseEvidence)
    End Sub

    ''' <summary>
    ''' Cancels editing when the user cannot view this record or lacks Update rights on Evidence.
    ''' The evidence type cell can be edited only while the detail control holds an evidence record.
    ''' </summary>
    Private Sub fg_BeforeEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.BeforeEdit
        If BugOff() OrElse CurrentCaseEvidence Is Nothing Then Exit Sub
        If Not CurrentCaseEvidence.CurrentUserCanView() Then
            e.Cancel = True
            Exit Sub
        End If

        If Not CourtGlobal.CurrentUser.Rights.CanUpdate("Evidence") Then
            e.Cancel = True
            Exit Sub
        End If
        If e.Col = Me.fgCol.EvidenceType Then
            If Me.CurrentCaseEvidence Is Nothing OrElse Me._caseEvidenceControl Is Nothing OrElse Me._caseEvidenceControl.Evidence Is Nothing Then e.Cancel = True : Exit Sub
        End If
    End Sub
#End Region

#Region " Document Toolbar Methods "
    ''' <summary>
    ''' Drops every row's business-object reference, then cuts the grid back to its fixed rows.
    ''' </summary>
    Private Sub ClearFG()
        Dim ndx As Integer
        For ndx = 0 To Me.fg.Rows.Count - 1
            Me.fg.Rows(ndx).UserData = Nothing
        Next
        Me.fg.Rows.Count = Me.fg.Rows.Fixed
    End Sub

    ''' <summary>
    ''' Fills one row per exhibit, newest exhibit date first and ties by ascending ID. Each row
    ''' keeps the object in UserData, and RefreshRow writes its cells from it. The Finally block
    ''' clears _loading even on the early exits.
    ''' </summary>
    Private Sub LoadFG(Optional ByVal pClearFG As Boolean = True)
        Try
            Me._loading = True
            If BugOff() Then Exit Sub
            If pClearFG Then ClearFG()
            If Me.CaseEvidences Is Nothing Then ClearFG() : Exit Sub
            Me.CaseEvidences.Sort("ExhibitDate DESC, CaseEvidenceID ASC")
            Dim rw As C1.Win.C1FlexGrid.Row = Nothing
            Dim caseevidence As Business.cCaseEvidence
            For Each caseevidence In Me.CaseEvidences
                rw = Me.fg.Rows.Add
                rw.UserData = caseevidence
                Me.RefreshRow(rw.Index)
            Next
        Finally
            Me._loading = False
        End Try
    End Sub

    ''' <summary>
    ''' Selects the row whose UserData is this exact object. Rows are compared by reference, not by
    ''' equality.
    ''' </summary>
    Private Sub SelectRow(ByVal pbaseItem As SharedRemoting.FENRIZABaseClassItem)
        If Not BugOff() Then
            For Each rw As C1.Win.C1FlexGrid.Row In Me.fg.Rows
                If rw.UserData Is pbaseItem Then
                    Me.fg.Row = rw.Index
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Linear search by reference. It refreshes the matching row and returns its index, or returns
    ''' -1 when the grid is disposing or the record is not shown.
    ''' </summary>
    Private Function RefreshRow(ByVal pCaseEvidence As Business.cCaseEvidence) As Integer
        If BugOff() Then Return -1
        For Each rw As C1.Win.C1FlexGrid.Row In Me.fg.Rows
            If rw.UserData Is pCaseEvidence Then
                RefreshRow(rw.Index)
                Return rw.Index
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Writes all visible cells for one row from its record. An unset date (the default Date value
    ''' that #12:00:00 AM# denotes) shows as an empty cell.
    ''' </summary>
    Private Sub RefreshRow(ByVal index As Integer)
        If BugOff() Then Exit Sub
        If Me.IndexOutOfRange(index) Then Exit Sub
        Dim rw As C1.Win.C1FlexGrid.Row = Me.fg.Rows(index)
        If rw IsNot Nothing Then
            Dim ev As Business.cCaseEvidence = TryCast(rw.UserData, Business.cCaseEvidence)
            If ev IsNot Nothing Then
                If ev.CurrentUserCanView Then
                    With ev
                        rw.Item(Me.fgCol.Exhibit) = .Exhibit
                        rw.Item(Me.fgCol.ExhibitID) = .ExhibitID
                        'Description Field is held in both here and evidence table
                        'Description is used for Evidence Type when rights to description is not allowed for user
                        If Not ev.Evidence Is Nothing Then
                            rw.Item(Me.fgCol.Description) = ev.Evidence.Description
                            rw.Item(Me.fgCol.EvidenceType) = ev.Evidence.EvidenceType_Code
                        Else
                            rw.Item(Me.fgCol.Description) = .Description
                            rw.Item(Me.fgCol.EvidenceType) = ""
                        End If
                        rw.Item(Me.fgCol.Admitted) = .Admitted
                        If .ExhibitDate <> #12:00:00 AM# Then
                            rw.Item(Me.fgCol.ExhibitDate) = .ExhibitDate
                        Else
                            rw.Item(Me.fgCol.ExhibitDate) = Nothing
                        End If
                        If .ExhibitIDDate <> #12:00:00 AM# Then
                            rw.Item(Me.fgCol.ExhibitIDDate) = .ExhibitIDDate
                        Else
                            rw.Item(Me.fgCol.ExhibitIDDate) = Nothing
                        End If

                        ' Event and presenter cells stay blank unless their ID is positive and
                        ' resolves to an object.
                        If .CaseEventID > 0 AndAlso ev.GetCaseEvent IsNot Nothing Then
                            rw.Item(Me.fgCol.CaseEventID) = ev.GetCaseEvent.ToString
                        Else
                            rw.Item(Me.fgCol.CaseEventID) = ""
                        End If

                        If .SubmitByCasePartyID > 0 AndAlso ev.GetPresenter IsNot Nothing Then
                            rw.Item(Me.fgCol.SubmitByCasePartyID) = ev.GetPresenter.DisplayName
                        Else
                            rw.Item(Me.fgCol.SubmitByCasePartyID) = ""
                        End If
                        Dim lc As Business.cLookup = CourtGlobal.Globals.Lookups.GetByCodeLookupGroup(.SubmitFor, "EvidenceSubmitFor")
                        If lc IsNot Nothing Then
                            rw.Item(Me.fgCol.SubmitFor) = lc.Description
                        Else
                            rw.Item(Me.fgCol.SubmitFor) = ""
                        End If
                        rw.Item(Me.fgCol.Comment) = .Comment

                    End With
                Else
                    rw.Item(Me.fgCol.Exhibit) = ""
                    rw.Item(Me.fgCol.ExhibitID) = ""
                    Dim evidenceRight As Business.cRight = CourtGlobal.Globals.Rights.FirstOrDefault(Function(x) String.Compare(x.RightName, "evidencesecurity_" & ev.Evidence.EvidenceSecurity.ToString) = 0)
                    If evidenceRight IsNot Nothing Then
                        rw.Item(Me.fgCol.Description) = evidenceRight.RightDescription
                    Else
                        rw.Item(Me.fgCol.Description) = "SECURED"
                    End If
                    rw.Item(Me.fgCol.EvidenceType) = ""
                    rw.Item(Me.fgCol.ExhibitDate) = Nothing
                    rw.Item(Me.fgCol.ExhibitIDDate) = Nothing
                    rw.Item(Me.fgCol.CaseEventID) = ""
                    rw.Item(Me.fgCol.SubmitByCasePartyID) = ""
                    rw.Item(Me.fgCol.SubmitFor) = ""
                    rw.Item(Me.fgCol.Comment) = ""
                End If
            End If
            ev = Nothing
        End If
        rw = Nothing
    End Sub

    ''' <summary>
    ''' Pushes the selected record and the detail control to their objects before the base save
    ''' runs.
    ''' </summary>
    Public Overrides Function Save() As Integer
        SaveControl()
        Return MyBase.Save()
    End Function

    ''' <summary>
    ''' Reads the detail-control field, not the property, so saving never creates an editor that was
    ''' never shown.
    ''' </summary>
    Protected Overrides Function SaveControl() As Integer
        If Me.CurrentCaseEvidence IsNot Nothing Then
            Me.CurrentCaseEvidence.Save()
        End If
        If Me._caseEvidenceControl IsNot Nothing Then
            Me.CaseEvidenceControl.Save()
        End If
        Return MyBase.SaveControl()
    End Function

    ''' <summary>
    ''' Routes toolbar and Tools-menu clicks. The toolbar is disabled while an action runs and
    ''' re-enabled in Finally, which also runs on the early Exit Subs for missing rights.
    ''' </summary>
    Private Sub utmCaseEvidence_ToolClick(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnuTools.DropDownItemClicked, utmCaseEvidence.ItemClicked
        If Me.ReadOnly Then Exit Sub
        If (e.ClickedItem.Name <> "mnuTools") Then
            Me.mnuTools.HideDropDown()
        End If
        Try
            Me.utmCaseEvidence.Enabled = False

            ' Items whose AccessibleName is "Scan" (any case) start a scan session, and the item
            ' name picks the mode. Dropping the three-character btn prefix turns, for example,
            ' btnAppend into Append, which is parsed as an enumScanMode. btnScanWithUI maps to
            ' Scan with the scanner dialog turned on.
            If String.Compare(CStrFromObj(e.ClickedItem.AccessibleName), "Scan", True) = 0 Then
                If Not CourtGlobal.CheckRightsCRUD(Me.CaseEvidences.ParentItem.ToBaseItem, "Edit Evidence", "Evidence", FENRIZARight.PermissionEnum.Update) Then
                    Exit Sub
                End If

                If Me.CurrentCaseEvidence Is Nothing Then
                    MessageBox.Show("An evidence record must be created before scanning a file.")
                    Exit Sub
                End If
                Dim sKey As String = e.ClickedItem.Name
                Try
                    If sKey = "btnScanWithUI" Then
                        sKey = "btnScan"
                        Me._scanWithUI = True
                    End If
                    Me.ScanMode = [Enum].Parse(GetType(cScanFunctions.enumScanMode), sKey.Substring(3))
                    StartScanSession()
                Finally
                    Me._scanWithUI = False
                End Try
            Else
                Select Case e.ClickedItem.Name
                    Case btnAddExhibit.Name
                        If Not CourtGlobal.CheckRightsCRUD(Me.CaseEvidences.ParentItem.ToBaseItem, "Add Evidence", "Evidence", FENRIZARight.PermissionEnum.Create) Then
                            Exit Sub
                        End If
                        Me.AddExhibitRow()
                    Case btnDeleteExhibit.Name
                        If Not CourtGlobal.CheckRightsCRUD(Me.CaseEvidences.ParentItem.ToBaseItem, "Delete Evidence", "Evidence", FENRIZARight.PermissionEnum.Delete) Then
                            Exit Sub
                        End If
                        DeleteExhibitRow()
                    ' Toggles the scanner-dialog flag and shows a check image while it is on.
                    Case btnScanWithUI.Name
                        Me._scanWithUI = Not Me._scanWithUI
                        If Me._scanWithUI Then
                            btnScanWithUI.Image = My.Resources.Check_16
                        Else
                            btnScanWithUI.Image = Nothing
                        End If
                    Case btnDeletePage.Name
                        If Not CourtGlobal.CheckRightsCRUD(Me.CaseEvidences.ParentItem.ToBaseItem, "Delete Evidence", "Evidence", FENRIZARight.PermissionEnum.Delete) Then
                            Exit Sub
                        End If
                        DeletePage()
                    Case btnDeleteAll.Name
                        If Not CourtGlobal.CheckRightsCRUD(Me.CaseEvidences.ParentItem.ToBaseItem, "Delete Evidence", "Evidence", FENRIZARight.PermissionEnum.Delete) Then
                            Exit Sub
                        End If
                        DeleteAll()
                    Case btnImport.Name
                        If Not CourtGlobal.CheckRightsCRUD(Me.CaseEvidences.ParentItem.ToBaseItem, "Add Evidence", "Evidence", FENRIZARight.PermissionEnum.Create) Then
                            Exit Sub
                        End If
                        ' Import needs a saved evidence link (EvidenceID above 0). It always
                        ' appends to the current document and then reloads the viewer.
                        If Me.CurrentCaseEvidence IsNot Nothing AndAlso Me.CurrentCaseEvidence.EvidenceID > 0 Then
                            Me.ScanObject.ScanFunctions.ScanMode = cScanFunctions.enumScanMode.Append
                            Me.ScanObject.ScanFunctions.ImportFile()
                            Me.LoadViewer()
                        Else
                            MessageBox.Show("An evidence record must be created before importing a file.")
                        End If
                    Case btnCopy.Name
                        If Not CourtGlobal.CheckRightsCRUD(Me.CaseEvidences.ParentItem.ToBaseItem, "Add Evidence", "Evidence", FENRIZARight.PermissionEnum.Create) Then
                            Exit Sub
                        End If
                        CopyCaseEvidence()
                End Select
            End If

        Finally
            Me.utmCaseEvidence.Enabled = True
        End Try
    End Sub


    ''' <summary>
    ''' Deletes the page the viewer is showing from the evidence's first document, then reloads the
    ''' viewer.
    ''' </summary>
    Private Sub DeletePage()
        Dim currentPage As Integer = Me.Viewer.PageNumber
        If Me.CurrentCaseEvidence IsNot Nothing AndAlso Me.CurrentCaseEvidence.Evidence IsNot Nothing Then
            Me.CurrentCaseEvidence.Evidence.Documents(0).DeletePage(1, currentPage)
            Me.LoadViewer()
        End If
    End Sub

    Private Sub DeleteAll()
        If Me.CurrentCaseEvidence IsNot Nothing AndAlso Me.CurrentCaseEvidence.Evidence IsNot Nothing Then
            Me.CurrentCaseEvidence.Evidence.Documents(0).DeleteAll()
            Me.LoadViewer()
        End If
    End Sub

    ''' <summary>
    ''' Scans into the current document starting at the viewer's page. After saving the document,
    ''' LoadViewer resets the viewer to page 1, so the page number held by the scan functions is
    ''' read first and restored afterwards.
    ''' </summary>
    Private Sub StartScanSession()
        Me.ScanObject.ShowUI = Me._scanWithUI
        Me.ScanObject.ScanFunctions.SetPageNumber = Me.Viewer.PageNumber
        Me.ScanObject.ScanDocument(True, False, False)
        If Me.CurrentCaseEvidence IsNot Nothing AndAlso Me.CurrentCaseEvidence.Evidence IsNot Nothing Then
            Me.CurrentCaseEvidence.Evidence.Documents(0).Save()
            Dim pg As Integer = Me.ScanObject.ScanFunctions.SetPageNumber
            Me.LoadViewer()
            Me.Viewer.PageNumber = pg
        End If
    End Sub
#End Region

#Region " Case Evidence Toolbar Methods "
    ''' <summary>
    ''' Creates a new exhibit in the collection and adds a grid row for it. When an exhibit is
    ''' selected and the logged-in party's rights return true for
    ''' OnlyCanAccess("CopyEvidenceFromPrevious"), the new record takes the case, dates, event,
    ''' party and submit-for of the selected one and is saved. Returns the row, or Nothing when the
    ''' grid is disposing or no collection is bound.
    ''' </summary>
    Private Function AddExhibitRow(Optional pselectrow As Boolean = True) As C1.Win.C1FlexGrid.Row
        If BugOff() Then Return Nothing
        Dim ev As Business.cCaseEvidence = Nothing
        Dim rw As C1.Win.C1FlexGrid.Row = Nothing
        If Me.CaseEvidences IsNot Nothing Then
            ev = Me.CaseEvidences.CreateNew
            rw = Me.fg.Rows.Add
            rw.UserData = ev
            If Me._currentCaseEvidence IsNot Nothing AndAlso
                CourtGlobal.Globals.LoggedInParty.Rights.OnlyCanAccess("CopyEvidenceFromPrevious") Then
                'Pre-pop the evidence with the first options selected
                With ev
                    .CaseID = Me._currentCaseEvidence.CaseID
                    .ExhibitDate = Me._currentCaseEvidence.ExhibitDate
                    .ExhibitIDDate = Me._currentCaseEvidence.ExhibitIDDate
                    .CaseEventID = Me._currentCaseEvidence.CaseEventID
                    .SubmitByCasePartyID = Me._currentCaseEvidence.SubmitByCasePartyID
                    .SubmitFor = Me._currentCaseEvidence.SubmitFor
                    .Save()
                End With
            End If
            RefreshRow(rw.Index)
            ' Selecting the last row fires the row-change handlers, which bind the new record.
            If pselectrow Then
                Me.fg.Row = -1
                Me.fg.Row = Me.fg.Rows.Count - 1
                Me.fg.Col = 0
            End If
        End If
        ev = Nothing
        Return rw
    End Function

    ''' <summary>
    ''' Adds a row without selecting it and copies every descriptive field of the selected exhibit,
    ''' including exhibit text, IDs, description and comment. It then saves the copy and selects its
    ''' row.
    ''' </summary>
    Private Sub CopyCaseEvidence()
        If BugOff() Then Exit Sub
        If Me._currentCaseEvidence Is Nothing Then
            MessageBox.Show("Please select a row to copy.", "Cannot Perform Action", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim rw As C1.Win.C1FlexGrid.Row = Me.AddExhibitRow(pselectrow:=False)
        If rw IsNot Nothing Then
            Dim ev As Business.cCaseEvidence = TryCast(rw.UserData, Business.cCaseEvidence)
            If ev IsNot Nothing Then
                'Pre-pop the evidence with the first options selected
                With ev
                    .CaseID = Me._currentCaseEvidence.CaseID
                    .Exhibit = Me._currentCaseEvidence.Exhibit
                    .ExhibitDate = Me._currentCaseEvidence.ExhibitDate
                    .ExhibitID = Me._currentCaseEvidence.ExhibitID
                    .ExhibitIDDate = Me._currentCaseEvidence.ExhibitIDDate
                    .Description = Me._currentCaseEvidence.Description
                    .CaseEventID = Me._currentCaseEvidence.CaseEventID
                    .SubmitByCasePartyID = Me._currentCaseEvidence.SubmitByCasePartyID
                    .SubmitFor = Me._currentCaseEvidence.SubmitFor
                    .Comment = Me._currentCaseEvidence.Comment
                    .Save()

                End With

            End If
            RefreshRow(rw.Index)
            ev = Nothing

            Me.fg.Row = -1
            Me.fg.Row = rw.Index
        End If
    End Sub

    ''' <summary>
    ''' Like CopyCaseEvidence, but copies only the case, dates, event, party and submit-for. Exhibit
    ''' text, IDs, description and comment stay empty.
    ''' </summary>
    Private Sub CopyCaseEvidenceLight()
        If BugOff() Then Exit Sub
        If Me._currentCaseEvidence Is Nothing Then
            MessageBox.Show("Please select a row to copy.", "Cannot Perform Action", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim rw As C1.Win.C1FlexGrid.Row = Me.AddExhibitRow(pselectrow:=False)
        If rw IsNot Nothing Then
            Dim ev As Business.cCaseEvidence = TryCast(rw.UserData, Business.cCaseEvidence)
            If ev IsNot Nothing Then
                'Pre-pop the evidence with the first options selected
                With ev
                    .CaseID = Me._currentCaseEvidence.CaseID
                    .ExhibitDate = Me._currentCaseEvidence.ExhibitDate
                    .ExhibitIDDate = Me._currentCaseEvidence.ExhibitIDDate
                    .CaseEventID = Me._currentCaseEvidence.CaseEventID
                    .SubmitByCasePartyID = Me._currentCaseEvidence.SubmitByCasePartyID
                    .SubmitFor = Me._currentCaseEvidence.SubmitFor
                    .Save()

                End With

            End If
            RefreshRow(rw.Index)
            ev = Nothing

            Me.fg.Row = -1
            Me.fg.Row = rw.Index
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected exhibit after confirmation. With the
    ''' DeleteEvidenceWhenCaseEvidenceDeleted setting on, it also deletes the linked evidence and
    ''' its storage items, but only when this exhibit is that evidence's only link.
    ''' </summary>
    Private Sub DeleteExhibitRow()
        If BugOff() Then Exit Sub
        If Me.CurrentCaseEvidence Is Nothing Then
            MessageBox.Show("Please select an exhibit row!", "No Row Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If IndexOutOfRange(Me.fg.Row) Then Exit Sub
        Dim rw As C1.Win.C1FlexGrid.Row = Me.fg.Rows(Me.fg.Row)
        Dim rwIndex As Integer = rw.Index
        Me.fg.Row = -1
        If rw IsNot Nothing Then
            Dim ev As Business.cCaseEvidence = TryCast(rw.UserData, Business.cCaseEvidence)
            If ev IsNot Nothing Then
                If MessageBox.Show("Are you sure you wish to delete this exhibit row?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    ev = Nothing
                    rw = Nothing
                    Exit Sub
                End If
                Dim ee As Business.cEvidence = Nothing
                If CourtGlobal.Globals.Settings.DeleteEvidenceWhenCaseEvidenceDeleted AndAlso
                        ev.Evidence IsNot Nothing AndAlso ev.Evidence.CaseEvidences.Count = 1 Then
                    ee = ev.Evidence
                End If
                ' Clears the evidence link before deleting the exhibit. The linked evidence, if
                ' marked, is deleted separately below.
                ev.EvidenceID = 0
                ev.Delete(True)
                Me.fg.Rows.Remove(rw.Index)
                rw = Nothing
                If Not ev.IsDisposed Then ev.Dispose()
                ev = Nothing
                If ee IsNot Nothing Then
                    ' Storage items are deleted from the last one back, so indexes stay valid if
                    ' each delete removes its item from the collection.
                    For i = ee.StorageItems.Count - 1 To 0 Step -1
                        ee.StorageItems.Items(i).Delete(True)
                    Next
                    ee.Delete(True)
                    ee.Dispose()
                    ee = Nothing
                End If

                ' Reselects the row that moved into the deleted index or, failing that, walks back
                ' to the nearest remaining data row. With one fixed row and index 3 deleted from
                ' four rows, three rows remain, so index 2 is selected.
                If Me.fg.Rows.Count > rwIndex Then
                    Me.fg.Row = rwIndex
                Else
                    rwIndex -= 1
                    Do While rwIndex >= Me.fg.Rows.Fixed
                        If Me.fg.Rows.Count > rwIndex Then
                            Me.fg.Row = rwIndex
                            Exit Do
                        End If
                        rwIndex -= 1
                    Loop
                End If

                ' Only the header row is left, so the selection is cleared, which also empties the
                ' viewer.
                If Me.fg.Rows.Count = 1 Then
                    CurrentCaseEvidence = Nothing
                End If
            End If
        End If
    End Sub

    Private Sub ucCaseEvidences_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        UnloadControl()
    End Sub

    Private Sub UnloadControl()

    End Sub

#End Region

#Region " Viewer Methods "

    ''' <summary>
    ''' Binds the selected evidence's first document to both the viewer and the scan functions, so
    ''' scans and imports act on the document being shown. Setting the page to -1 before 1 makes
    ''' showing page 1 a real change. No record, no view right or no evidence unbinds both.
    ''' </summary>
    Private Sub LoadViewer()
        If Me.CurrentCaseEvidence IsNot Nothing Then
            If Not Me.CurrentCaseEvidence.CurrentUserCanView Then
                Me.Viewer.Documents = Nothing
                Me.ScanObject.ScanFunctions.Documents = Nothing
            ElseIf Me.CurrentCaseEvidence.Evidence IsNot Nothing Then
                Me.Viewer.Documents = Me.CurrentCaseEvidence.Evidence.Documents(0)
                Me.ScanObject.ScanFunctions.Documents = Me.CurrentCaseEvidence.Evidence.Documents(0)
                Me.Viewer.PageNumber = -1
                Me.Viewer.PageNumber = 1
            Else
                Me.Viewer.Documents = Nothing
                Me.ScanObject.ScanFunctions.Documents = Nothing
            End If
        Else
            Me.Viewer.Documents = Nothing
            Me.ScanObject.ScanFunctions.Documents = Nothing
        End If

        EnableImagingButtonsOnToolBar()
    End Sub

    ''' <summary>
    ''' Three states: with no record or no evidence every imaging button is off; with an empty
    ''' document only scan, scan with dialog, import and append are on; once pages exist every
    ''' button is on.
    ''' </summary>
    Private Sub EnableImagingButtonsOnToolBar()
        Dim disableAll As Boolean = False
        If Me.CurrentCaseEvidence IsNot Nothing Then
            If Me.CurrentCaseEvidence.Evidence IsNot Nothing Then
                If Me.CurrentCaseEvidence.Evidence.Documents(0).Count = 0 Then
                    Me.btnInsertPageBefore.Enabled = False
                    Me.btnInsertPageAfter.Enabled = False
                    Me.btnRescanPage.Enabled = False
                    Me.btnRescanAll.Enabled = False
                    Me.btnDeletePage.Enabled = False
                    Me.btnDeleteAll.Enabled = False
                    Me.btnScan.Enabled = True
                    Me.btnScanWithUI.Enabled = True
                    Me.btnImport.Enabled = True
                    Me.btnAppend.Enabled = True
                Else
                    Me.btnInsertPageBefore.Enabled = True
                    Me.btnInsertPageAfter.Enabled = True
                    Me.btnRescanPage.Enabled = True
                    Me.btnRescanAll.Enabled = True
                    Me.btnDeletePage.Enabled = True
                    Me.btnDeleteAll.Enabled = True
                    Me.btnScan.Enabled = True
                    Me.btnScanWithUI.Enabled = True
                    Me.btnImport.Enabled = True
                    Me.btnAppend.Enabled = True
                End If
            Else
                disableAll = True
            End If
        Else
            disableAll = True
        End If
        If disableAll Then
            Me.btnInsertPageBefore.Enabled = False
            Me.btnInsertPageAfter.Enabled = False
            Me.btnRescanPage.Enabled = False
            Me.btnRescanAll.Enabled = False
            Me.btnDeletePage.Enabled = False
            Me.btnDeleteAll.Enabled = False
            Me.btnScan.Enabled = False
            Me.btnScanWithUI.Enabled = False
            Me.btnImport.Enabled = False
            Me.btnAppend.Enabled = False
        End If
    End Sub
#End Region

#Region " Refresh Control "

    ''' <summary>
    ''' Rebinds to another case's evidence collection. InitializeGrid runs again because the party
    ''' and event lists depend on the new case, and SetupDisplay then reloads the rows and selects
    ''' the first one.
    ''' </summary>
    Public Overrides Sub RefreshControl(pcase As SharedRemoting.FENRIZABaseClassItem)
        If TypeOf pcase Is Business.cCase Then
            Me.Refresh()
            Me.CaseEvidences = CType(pcase, Business.cCase).CaseEvidences
            Me.InitializeGrid()
            Me.SetupDisplay()
        End If
    End Sub
#End Region

End Class
