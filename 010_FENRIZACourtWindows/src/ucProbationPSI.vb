' Lists a case's cCasePsi records in the flex grid, one row per record with the record held in the
' row's UserData, and saves each in-cell edit of date, category, interviewer or consent at once.
' Each record also stores one path, a folder or a single document, picked by the global
' PSIDocumentMode setting, which decides which toolbar buttons show. CasePSI tracks the record of
' the selected row and drives which toolbar tools are enabled. The case must be set before the
' collection, because loading the grid resolves interviewer names through the interviewer combo
' that the case fills.
Imports FENRIZA.Court.Business
Imports FENRIZA.FENRIZALib
Imports FENRIZA.SharedRemoting
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Windows.CourtGlobal

Public Class ucProbationPSI
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC


#Region " Eunms "
    ''' <summary>
    ''' Grid column indexes; column 0 is the fixed header column and row 0 the fixed header row, so
    ''' data starts at row 1.
    ''' </summary>
    Private Enum ecol
        Fixed = 0
        InterviewDate = 1
        Category = 2
        InterviewerPartyID = 3
        Consent = 4
        PSIDocumentsFolder = 5
    End Enum
#End Region

#Region " Private Fields "
    ''' <summary>
    ''' In-cell editors; SetStyles attaches them to their columns, and the interviewer combo is also
    ''' used by GetInterviewer to turn a party ID into a name.
    ''' </summary>
    Private cboInterviewer As New ComboBox
    Private cboCategory As New ComboBox
    Private pdbDate As New GalsaLix.CourtDateBox
    ''' <summary>
    ''' True while LoadFG rebuilds the rows, so fg_AfterSelChange does not change CasePSI during the
    ''' reload.
    ''' </summary>
    Private _fgLoading As Boolean = False
    ''' <summary>
    ''' When True, PSIDocumentsFolder holds a single file path; when False it holds a folder path.
    ''' </summary>
    Private _documentMode As Boolean = False
    Private _psis As cCasePsis = Nothing
    Private _case As cCase = Nothing
    ''' <summary>
    ''' Record of the selected row; LoadFG sets it to the first record when it is Nothing.
    ''' </summary>
    Private _casePSI As cCasePsi = Nothing
#End Region

#Region " Public Fields "

#End Region

#Region " Constructors "
    ''' <summary>
    ''' Passes no collection to the base and sets no case, records or editors.
    ''' </summary>
    Public Sub New()
        MyBase.New(Nothing)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    Public Sub New(ByVal ppsis As FENRIZA.Court.Business.cCasePsis, ByVal pcase As FENRIZA.Court.Business.cCase)
        MyBase.New(ppsis.ToBaseCollection)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Setting the case first fills the interviewer combo before the PSIs setter loads the
        ' grid, and SetStyles attaches the editors and fills the category combo before that load.
        ProbationCase = pcase
        SetStyles()
        PSIs = ppsis
    End Sub
#End Region

#Region " Protected Properties "
    Public Property PSIs() As cCasePsis
        Get
            Return _psis
        End Get
        Set(ByVal Value As cCasePsis)
            ' The outgoing collection is saved before it is replaced; assigning the same instance
            ' again skips the save but still rebuilds the display.
            If _psis IsNot Nothing AndAlso _psis IsNot Value Then _psis.Save()
            ' The current record is cleared only when the collection changes, so LoadFG then picks
            ' the first record of the new collection.
            If _psis IsNot Value Then _casePSI = Nothing
            _psis = Value
            SetupDisplay()
        End Set
    End Property
    Public Property ProbationCase() As cCase
        Get
            Return _case
        End Get
        Set(ByVal Value As cCase)
            ' Saves the outgoing case before switching, then rebuilds the interviewer list from
            ' the new case's parties.
            If _case IsNot Nothing AndAlso _case IsNot Value Then _case.Save()
            _case = Value
            SetPartyDropDown()
        End Set
    End Property
    Private Property CasePSI() As cCasePsi
        Get
            Return _casePSI
        End Get
        Set(ByVal value As cCasePsi)
            _casePSI = value
            ' Each change of the current record updates which toolbar tools and folder cell are
            ' enabled.
            SetFolderFunctionalityForPSI()
        End Set
    End Property
#End Region

#Region " Property Methods "
    Private Sub SetupDisplay()
        SetupDocumentOrFolderMode()
        LoadFG()
        SetFolderFunctionalityForPSI()
    End Sub
    Private Sub SetupDocumentOrFolderMode()    'default to folder (document mode= false)
        ' The mode is read again on every SetupDisplay, so the toolbar follows the current setting
        ' each time the collection is assigned.
        _documentMode = Globals.Settings.PSIDocumentMode

        utmMain.Tools("btnOpenDocument").SharedProps.Visible = _documentMode
        utmMain.Tools("btnSetDocument").SharedProps.Visible = _documentMode
        utmMain.Tools("btnOpenFolder").SharedProps.Visible = (Not _documentMode)
        utmMain.Tools("btnSetFolder").SharedProps.Visible = (Not _documentMode)
    End Sub
    Private Sub SetStyles()
        pdbDate.BorderStyle = BorderStyle.None
        fg.Cols(ecol.InterviewDate).Editor = pdbDate
        fg.Cols(ecol.InterviewerPartyID).Editor = cboInterviewer
        fg.Cols(ecol.Category).Editor = cboCategory
        SetupCombos()
        fg.Cols(ecol.PSIDocumentsFolder).AllowEditing = True
        ' The "..." combo list gives the cell an ellipsis button that raises CellButtonClick
        ' instead of opening a text editor.
        fg.Cols(ecol.PSIDocumentsFolder).ComboList = "..."
        fg.CellButtonImage = My.Resources.Folder_Documents_16
    End Sub
    Private Sub SetPartyDropDown()
        If ProbationCase Is Nothing Then
            cboInterviewer.DataSource = Nothing
        Else
            Dim lItems As New List(Of cComboItem)
            Dim lcaseparties As List(Of cCaseParty) = Nothing
            With ProbationCase.CaseParties
                ' Parties are sorted by ProperName for display; each item's value is the PartyID,
                ' which fg_AfterEdit stores on the record.
                lcaseparties = .OrderBy(Function(x) x.ProperName).ToList
            End With
            For Each cp As cCaseParty In lcaseparties
                lItems.Add(New cComboItem(cp.ProperName, cp.PartyID))
            Next
            With cboInterviewer
                .DisplayMember = "Display"
                .ValueMember = "Value"
                .DataSource = lItems
            End With
        End If
    End Sub
    Private Sub SetupCombos()
        Dim lItems As New List(Of cComboItem)
        'Need code/item pair
        Dim lLookups As List(Of FENRIZA.Court.Business.cLookup) = (From x In Globals.Lookups
                                                               Where x.LookupGroup.Trim.ToLower = "psicategory" AndAlso x.Active).OrderBy(Function(x) x.Description).ToList
        ' The blank first item lets the user clear a category back to an empty code.
        lItems.Add(New cComboItem("", ""))
        For Each cat In lLookups
            lItems.Add(New cComboItem(cat.Description, cat.Code))
        Next
        With cboCategory
            .DisplayMember = "Display"
            .ValueMember = "Value"
            .DataSource = lItems
        End With
    End Sub
    Private Sub SetFolderFunctionalityForPSI()
        If _documentMode Then
            ' The documents tool is enabled whenever a record is selected; the open button only
            ' when that record has a path.
            utmMain.Tools("PSIDocuments").SharedProps.Enabled = CasePSI IsNot Nothing
            utmMain.Tools("btnOpenDocument").SharedProps.Enabled = CasePSI IsNot Nothing AndAlso Not String.IsNullOrEmpty(CasePSI.PSIDocumentsFolder)
            ' The path cell's editing, and so its button, follows the open button, so a record
            ' with no path shows no cell button.
            fg.Cols(ecol.PSIDocumentsFolder).AllowEditing = utmMain.Tools("btnOpenDocument").SharedProps.Enabled
        Else
            utmMain.Tools("PSIDocuments").SharedProps.Enabled = CasePSI IsNot Nothing
            utmMain.Tools("btnOpenFolder").SharedProps.Enabled = CasePSI IsNot Nothing AndAlso Not String.IsNullOrEmpty(CasePSI.PSIDocumentsFolder)
            fg.Cols(ecol.PSIDocumentsFolder).AllowEditing = utmMain.Tools("btnOpenFolder").SharedProps.Enabled
        End If
    End Sub
    Private Sub SetFolder()
        If CasePSI IsNot Nothing Then
            Using openFileDlg As New FolderBrowserDialog
                If openFileDlg.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    If Not String.IsNullOrEmpty(openFileDlg.SelectedPath) Then
                        CasePSI.PSIDocumentsFolder = openFileDlg.SelectedPath
                        ' The chosen path is saved at once rather than waiting for a later save of
                        ' the collection.
                        CasePSI.Save()
                        'refresh the table once folder set
                        Dim rIdx As Integer = GetRowIndexForCurrentItem()
                        ' GetRowIndexForCurrentItem returns 0 when no row holds the current
                        ' record, and 0 is the header row, so nothing is refreshed then.
                        If rIdx > 0 Then Me.RefreshRow(rIdx)
                    End If
                End If
            End Using
            ' OpenFolder runs whether or not a path was picked, so a cancelled dialog still opens
            ' the existing folder or shows the invalid-location message.
            OpenFolder()
            SetFolderFunctionalityForPSI()
        End If
    End Sub
    Private Sub OpenFolder()
        If CasePSI IsNot Nothing AndAlso
            (Not String.IsNullOrEmpty(CasePSI.PSIDocumentsFolder) AndAlso IO.Directory.Exists(CasePSI.PSIDocumentsFolder)) Then
            ' Process.Start on a directory path opens it in the shell's file browser.
            Process.Start(CasePSI.PSIDocumentsFolder)
        Else
            MessageBox.Show("Please check to make sure the folder location is valid.", "Unable to Open Documents Folder!", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    Private Sub SetDocument()
        If CasePSI IsNot Nothing Then
            Using openFileDlg As New OpenFileDialog()
                openFileDlg.Multiselect = False
                openFileDlg.Filter = "Supported Document Files (tif,pdf,doc,docx)|*.tif;*.pdf;*.tiff;*.doc;*.docx|Tiff files (*.tif)|*.tif" &
                                    ";*.tiff|Adobe PDF Files (*.pdf)|*.pdf|Word Documents (*.doc;*.docx)|*.doc;*.docx|All files (*.*)|*.*"
                If openFileDlg.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    If Not String.IsNullOrWhiteSpace(openFileDlg.FileName) Then
                        ' In document mode the file path is stored in the same PSIDocumentsFolder
                        ' property used for folders.
                        CasePSI.PSIDocumentsFolder = openFileDlg.FileName
                        CasePSI.Save()
                        'refresh the table once doc set
                        Dim rIdx As Integer = GetRowIndexForCurrentItem()
                        If rIdx > 0 Then Me.RefreshRow(rIdx)
                    End If
                End If
            End Using
        End If
    End Sub
    Private Sub OpenDocument()
        If CasePSI IsNot Nothing AndAlso
            (Not String.IsNullOrEmpty(CasePSI.PSIDocumentsFolder) AndAlso IO.File.Exists(CasePSI.PSIDocumentsFolder)) Then
            Process.Start(CasePSI.PSIDocumentsFolder)
        Else
            MessageBox.Show("Please check to make sure the document location is valid.", "Unable to Open Document!", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    ''' <summary>
    ''' Scans data rows from 1 for the row whose record has the current record's CasePsiID and
    ''' returns its index, or 0 when none matches; CasePSI must not be Nothing when this is called.
    ''' </summary>
    Private Function GetRowIndexForCurrentItem() As Integer
        Dim returnValue As Integer = 0

        For rIdx As Integer = 1 To fg.Rows.Count - 1
            Dim r As Row = fg.Rows(rIdx)
            If r IsNot Nothing Then
                If r.UserData IsNot Nothing Then
                    Dim pSi As cCasePsi = TryCast(r.UserData, cCasePsi)
                    If pSi IsNot Nothing AndAlso pSi.CasePsiID = Me.CasePSI.CasePsiID Then
                        returnValue = rIdx
                        Exit For
                    End If
                End If
            End If
        Next

        Return returnValue
    End Function
#End Region

#Region " FG Related "

    ''' <summary>
    ''' True once the grid is disposed or disposing; every grid routine checks it before touching
    ''' rows.
    ''' </summary>
    Private Function Bugoff() As Boolean
        Return (fg.IsDisposed OrElse fg.Disposing)
    End Function
    ''' <summary>
    ''' True for header rows, indexes past the last row, or a disposed grid; for example with one
    ''' header row and three rows, only 1 and 2 pass.
    ''' </summary>
    Private Function IndexOutOfRange(ByVal index As Integer) As Boolean
        Return Bugoff() OrElse
               index < fg.Rows.Fixed OrElse
               index >= fg.Rows.Count
    End Function
    Private Sub ClearFG()
        If Bugoff() Then Exit Sub

        Dim r As Row = Nothing
        'clear all user data
        For i As Integer = 0 To fg.Rows.Count - 1
            r = fg.Rows(i)
            r.UserData = Nothing
        Next
        fg.Rows.Count = fg.Rows.Fixed
    End Sub
    Private Sub LoadFG()
        Try
            ' The flag is set before the disposal check, and the Finally block resets it even on
            ' that early exit.
            _fgLoading = True
            If Bugoff() Then Exit Sub

            ClearFG()

            Dim r As Row = Nothing
            Dim pSi As cCasePsi = Nothing

            If PSIs IsNot Nothing Then
                For i As Integer = 0 To PSIs.Count - 1
                    pSi = PSIs.ElementAt(i)
                    ' Setting CasePSI through the property also refreshes the toolbar state, which
                    ' SetupDisplay repeats after the load.
                    If CasePSI Is Nothing Then
                        CasePSI = pSi
                    End If
                    r = fg.Rows.Add()
                    r.UserData = pSi
                    RefreshRow(r.Index)
                Next i
            End If

        Catch
            Throw
        Finally
            _fgLoading = False
        End Try
    End Sub
    Private Sub RefreshRow(ByVal index As Integer)
        If Not IndexOutOfRange(index) Then

            Dim r As Row = Nothing
            Dim pSi As cCasePsi = Nothing

            r = fg.Rows(index)

            pSi = TryCast(r.UserData, cCasePsi)

            If pSi Is Nothing Then Exit Sub

            With pSi
                ' Date.MinValue marks an unset interview date and is shown as an empty cell.
                If .InterviewDate > Date.MinValue Then
                    r(ecol.InterviewDate) = .InterviewDate
                Else
                    r(ecol.InterviewDate) = Nothing
                End If

                ' This lookup trims the group and ignores its case, as SetupCombos does; the code
                ' must match exactly.
                r(ecol.Category) = GetDescription(.PsiCategory, "PSICategory")
                ' GetInterviewer may query the database when the party is neither in the combo nor
                ' in the case's parties.
                r(ecol.InterviewerPartyID) = GetInterviewer(.InterviewerPartyID)

                r(ecol.Consent) = .Consent()
                r(ecol.PSIDocumentsFolder) = .PSIDocumentsFolder
            End With
        End If
    End Sub

    Private Function GetDescription(ByVal code As String, ByVal lookupgroup As String) As String
        Dim returnValue As String = String.Empty
        ' An empty code or blank group gives an empty description without searching the lookups.
        If code.Length = 0 OrElse _
           lookupgroup.Trim.Length = 0 Then Return returnValue
        ' The group match ignores case and surrounding spaces, the code must match exactly, and
        ' the first match wins.
        Dim l As cLookup = (From lp In Globals.Lookups Where lp.LookupGroup.Trim.ToLower = lookupgroup.Trim.ToLower And lp.Code = code).FirstOrDefault
        If l IsNot Nothing Then returnValue = l.Description
        Return returnValue
    End Function
    Private Function GetInterviewer(ByVal partyID As Integer) As String
        Dim returnValue As String = String.Empty
        ' IDs of zero or less are treated as no interviewer.
        If partyID <= 0 Then Return returnValue
        returnValue = String.Empty
        ' Selecting the ID in the combo and reading its Text resolves the name from the case's
        ' parties; this also changes the combo's selection as a side effect.
        Me.cboInterviewer.SelectedValue = partyID
        returnValue = Me.cboInterviewer.Text
        If returnValue.Trim.Length = 0 AndAlso
            ProbationCase IsNot Nothing Then
            Dim cp As cCaseParty = ProbationCase.CaseParties.GetByPartyID(partyID)
            If cp IsNot Nothing Then
                returnValue = cp.ProperName
            End If
        End If
        If returnValue.Trim.Length = 0 Then
            ' Last fallback loads the party by ID; an ID above 0 after the load means the party
            ' was found.
            Dim p As New cParty(CourtGlobal.Database, CourtGlobal.Globals)
            p.Load(partyID)
            If p.ID > 0 Then
                returnValue = p.ProperName
            End If
        End If
        Return returnValue
    End Function
#End Region

#Region " FG Events "
    Private Sub fg_AfterSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fg.AfterSelChange
        If _fgLoading Then Exit Sub
        Dim rIdx As Integer = fg.RowSel
        ' Reacts only when the selected top row changes to a data row, so moving between columns
        ' of the same row keeps the current record.
        If rIdx > 0 AndAlso rIdx < fg.Rows.Count AndAlso e.NewRange.r1 <> e.OldRange.r1 Then
            Dim r As Row = fg.Rows(rIdx)
            If r IsNot Nothing Then
                If r.UserData IsNot Nothing Then
                    CasePSI = TryCast(r.UserData, cCasePsi)
                End If
            End If
        End If
    End Sub
    Private Sub fg_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.BeforeEdit
        ' Preloads the editor with the record's stored value so the dropdown or date box opens on
        ' it rather than on the cell's display text.
        If Not IndexOutOfRange(e.Row) Then
            Dim r As Row = fg.Rows(fg.Row)
            If r IsNot Nothing Then
                Dim pSi As cCasePsi = TryCast(r.UserData, cCasePsi)
                If pSi IsNot Nothing Then
                    Select Case e.Col
                        Case ecol.InterviewerPartyID
                            Me.cboInterviewer.SelectedValue = pSi.InterviewerPartyID
                        Case ecol.Category
                            Me.cboCategory.SelectedValue = pSi.PsiCategory
                        Case ecol.InterviewDate
                            pdbDate.Value = pSi.InterviewDate
                        ' Other columns use the grid's own editing with no preload.
                        Case Else
                            Exit Sub
                    End Select
                End If
            End If
        End If
    End Sub
    Private Sub fg_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.AfterEdit
        If Not IndexOutOfRange(e.Row) Then
            Dim r As Row = fg.Rows(e.Row)
            If r IsNot Nothing Then
                Dim pSi As cCasePsi = TryCast(r.UserData, cCasePsi)
                If pSi IsNot Nothing Then
                    Select Case e.Col
                        Case ecol.Category
                            ' The combo's SelectedValue gives the code; the cell itself shows only
                            ' the description.
                            pSi.PsiCategory = CStrFromObj(Me.cboCategory.SelectedValue)
                        Case ecol.Consent
                            pSi.Consent = CBoolFromObj(r(ecol.Consent))
                        Case ecol.InterviewerPartyID
                            pSi.InterviewerPartyID = CIntFromObj(Me.cboInterviewer.SelectedValue)
                        Case ecol.InterviewDate
                            ' The date is read from the cell value that the date box editor wrote.
                            pSi.InterviewDate = CDateFromObj(r(ecol.InterviewDate))
                    End Select
                    ' The record is saved after any edit of a data row, including columns not
                    ' handled above.
                    pSi.Save()
                End If
                ' RefreshRow rewrites the edited cell with display text, replacing raw values such
                ' as a party ID with the interviewer's name.
                RefreshRow(r.Index)
            End If
        End If
    End Sub
    Private Sub fg_CellButtonClick(sender As Object, e As RowColEventArgs) Handles fg.CellButtonClick
        ' Clicks on the header row are ignored; the mode decides whether the stored path opens as
        ' a file or as a folder.
        If e.Row > 0 AndAlso e.Row < fg.Rows.Count Then
            If _documentMode Then
                OpenDocument()
            Else
                OpenFolder()
            End If
        End If
    End Sub

#End Region

#Region " utm Methods "

    Private Sub utmMain_ToolClick(sender As Object, e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick
        ' Tool keys are compared in lower case, so key casing in the toolbar does not matter.
        Select Case e.Tool.Key.ToLower
            Case "add" : AddPSI()
            Case "delete" : DeletePSI()
            Case "btnsetfolder" : SetFolder()
            Case "btnopenfolder" : OpenFolder()
            Case "btnsetdocument" : SetDocument()
            Case "btnopendocument" : OpenDocument()
        End Select
    End Sub
    Private Sub AddPSI()
        If PSIs Is Nothing OrElse
           Bugoff() Then Exit Sub
        Dim p As cCasePsi
        p = PSIs.CreateNew
        Dim r As Row = fg.Rows.Add
        r.UserData = p
        ' The collection is saved right after the new record is added, before its row is shown.
        PSIs.Save()
        RefreshRow(r.Index)
        ' Setting the row to -1 first forces a selection change, so fg_AfterSelChange makes the
        ' new record current.
        fg.Row = -1
        fg.Row = r.Index
    End Sub
    Private Sub DeletePSI()
        ' Exits with no grid, no valid selected row, or when the user answers No to the
        ' confirmation.
        If PSIs Is Nothing OrElse
           Bugoff() OrElse
           IndexOutOfRange(fg.Row) OrElse
           MessageBox.Show("Are you sure you want to delete this record?",
                           "Confirm Delete",
                           MessageBoxButtons.YesNo,
            MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Sub
        Dim rDelete As Row = fg.Rows(fg.Row)
        Dim pSi As cCasePsi = TryCast(rDelete.UserData, cCasePsi)
        If pSi Is Nothing Then Exit Sub
        pSi.Delete(True)
        ' Clearing the current record disables the open and documents tools until another row is
        ' selected.
        Me.CasePSI = Nothing
        fg.Rows.Remove(rDelete)
        PSIs.Save()
        ' When data rows remain, the last one is selected, again through -1 so the selection
        ' change makes its record current.
        If fg.Rows.Count > fg.Rows.Fixed Then
            fg.Row = -1
            fg.Row = fg.Rows.Count - 1
        End If
    End Sub

#End Region

End Class
