' Builds the main window's case, import and query-driven menu features on the MDI container form.
' ImportList reads a file through a configured query, may move it to a processed folder, and may
' chain into OpenList. OpenSingleCase and the Show* methods open child forms, reusing an existing
' tab found by case ID or caption instead of opening a duplicate. AddItemsToMenu rebuilds a
' drop-down from Globals.Queries in two passes: it creates group sub-menus first, then places each
' visible query under its group or at the root. ClearToolsFromDropDownItem and
' HandleToolstripMenuItemDisposed detach the handlers that AddItemsToMenu attaches.
Imports FENRIZA.Court.Business
Imports System.IO
Imports FENRIZA.Court.Utility
Imports BMDTOs
Imports FENRIZA.Court.Data

Partial Public Class frmMain
    Inherits FENRIZA.DradaNo.FENRIZAForm

    ''' <summary>
    ''' Looks the query up by ID and stops with an error box if it is not configured, so pQuery is
    ''' never Nothing past this point.
    ''' </summary>
    Public Sub ImportList(ByVal QueryID As Integer)
        Dim pQuery As FENRIZA.Court.Business.cQuery = Nothing
        If Globals.Queries.Contains(QueryID) Then
            pQuery = Globals.Queries(QueryID)
        End If
        If pQuery Is Nothing Then
            Dim sMsg As String = ("Could not import table")
            MessageBox.Show(sMsg, "Import Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim sFilePath As String = ""
        Using od As New OpenFileDialog
            With od
                ' A blank DefaultExtension or DefaultFilter falls back to Excel defaults, so
                ' queries only need to set these when they import other formats.
                If pQuery.DefaultExtension.Trim.Length = 0 Then
                    .DefaultExt = "xls"
                Else
                    .DefaultExt = pQuery.DefaultExtension
                End If
                If pQuery.DefaultFilter.Trim.Length = 0 Then
                    .Filter = "Excel files (*.xls, *.xlsx)|*.xls*|txt files (*.txt)|*.txt|All files (*.*)|*.*"
                Else
                    .Filter = pQuery.DefaultFilter
                End If
                .RestoreDirectory = True
                .SupportMultiDottedExtensions = True
                .ValidateNames = True
                If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    sFilePath = .FileName
                Else
                    ' A cancelled dialog ends the import before any file is read.
                    Exit Sub
                End If
            End With
        End Using
        Dim I As cImportFile = New cImportFile(pQuery, sFilePath)
        ' iCount is the record count returned by the importer and is shown to the user only in the
        ' completion message below.
        Dim iCount As Integer = I.ImportFile()

        ' The processed path is built by plain concatenation, so DefaultProcessedDirectory must
        ' already end in a backslash. For example, "C:\in\a.xls" yields sFileName "a.xls", which
        ' is appended to that directory.
        If pQuery.DefaultProcessedDirectory.Trim.Length > 0 Then
            ' move file to default processed directory
            Dim sFileName As String = String.Empty
            If sFilePath.Contains("\") Then
                sFileName = sFilePath.Substring(sFilePath.LastIndexOf("\") + 1)
            End If
            Globals.MoveFile(sFilePath, pQuery.DefaultProcessedDirectory & sFileName, 0, False)
        End If

        ' Chains into OpenList only when RunCaseListID refers to a loaded query whose QueryType is
        ' "CaseList", compared case-insensitively. In that case the record-count message is not
        ' shown.
        If pQuery.RunCaseListID > 0 AndAlso Globals.Queries.Contains(pQuery.RunCaseListID) AndAlso (String.Compare(Globals.Queries(pQuery.RunCaseListID).QueryType, "CaseList", True) = 0) Then
            OpenList(pQuery.RunCaseListID, False)
        Else
            Dim sMsg As String = ("Imported " & iCount.ToString & " records")
            MessageBox.Show(sMsg, "Import Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Discards the Boolean result of OpenSingleCase so the call has a Sub shape.
    ''' </summary>
    Private Sub OpenSingleCaseAsSubSoItCanBeAddressOfInHandlingStatement(ByVal pcaseID As Integer, ByVal ptabName As String)
        OpenSingleCase(pcaseID, ptabName)
    End Sub
    Public Function OpenSingleCase(ByVal piCaseID As Integer) As Boolean
        Return OpenSingleCase(piCaseID, "")
    End Function
    ''' <summary>
    ''' Returns True on every path, so callers cannot use the result to tell whether a case was
    ''' actually shown.
    ''' </summary>
    Public Function OpenSingleCase(ByVal piCaseID As Integer, ByVal psTabNameToSelect As String) As Boolean
        Application.UseWaitCursor = True
        ' An existing tab for the case is reused, and psTabNameToSelect then only switches its
        ' inner tab. IDs below 1 skip the lookup and always build a new form.
        If (piCaseID >= 1) AndAlso DoesCaseTabExist(piCaseID, True) Then
            Dim mdiTab As Infragistics.Win.UltraWinTabbedMdi.MdiTab = GetCaseTabByCaseID(piCaseID)

            If psTabNameToSelect.Trim.Length > 0 Then
                ' mdiTab.Form is assigned to frmCaseInformation without a check, which relies on
                ' case tabs holding only that form type.
                Dim caseForm As frmCaseInformation = mdiTab.Form
                caseForm.utcCase.Tabs(psTabNameToSelect).Selected = True
            End If
            mdiTab = Nothing
        Else
            Dim tempCase As New frmCaseInformation(frmCaseInformation.eOpenMode.SingleCase)
            tempCase.WindowState = FormWindowState.Maximized

            ' Children can only be attached to an MDI container, so the form is promoted on demand
            ' before MdiParent is set.
            If Not Me.IsMdiContainer Then
                Me.IsMdiContainer = True
            End If
            tempCase.MdiParent = Me

            ' Copy, paste, attachment and email requests from each case form are routed back to
            ' this form, which lets these actions work across separate case windows.
            AddHandler tempCase.CopyFromThisCaseDocket, AddressOf Me.HoldImagesToCopy
            AddHandler tempCase.PasteToThisCaseDocket, AddressOf Me.PasteImages
            AddHandler tempCase.PasteToThisCaseNote, AddressOf Me.PasteImagesToNote
            AddHandler tempCase.AddAttachment, AddressOf Me.AddAttachment
            AddHandler tempCase.ClearAttachments, Sub() Me.ClearAttachments(False)
            AddHandler tempCase.SendEmail, Sub() Me.SendEmail(Nothing, Nothing)

            tempCase.EnablePasteImages = Me.EnablePasteImages
            tempCase.AllowClearAttachments = Me.AllowClearAttachments

            ' OpenCase runs before the form is shown. CaseID is checked afterwards, so a case that
            ' did not load leaves the form created but never shown.
            tempCase.OpenCase(piCaseID)

            If psTabNameToSelect.Trim.Length > 0 Then
                tempCase.utcCase.Tabs(psTabNameToSelect).Selected = True
            End If

            If tempCase.CaseID > 0 Then
                Try
                    tempCase.Show()
                    ' The tab colour is applied after Show, because UpdateTabColor looks up the
                    ' MDI tab by case ID and that tab exists only once the form is shown.
                    UpdateTabColor(tempCase)
                Catch ex As Exception
                    LogMessage("Unable to Show Case Information Form: " & ex.Message, ex, TraceEventType.Warning, False)
                End Try
            End If
        End If
        Application.UseWaitCursor = False
        Return True
    End Function

    Public Sub UpdateTabColor(ByVal tform As frmCaseInformation)
        ' Colouring applies only in a muni system and needs a loaded case with a positive ID.
        ' Otherwise the tab appearance is left untouched.
        If Globals IsNot Nothing AndAlso
           Globals.Settings IsNot Nothing AndAlso
           Globals.Settings.MuniSystem AndAlso
           tform IsNot Nothing AndAlso
           tform.CaseObject IsNot Nothing AndAlso
           tform.CaseID > 0 Then

            Dim mdiTab As Infragistics.Win.UltraWinTabbedMdi.MdiTab = GetCaseTabByCaseID(tform.CaseID)

            If mdiTab Is Nothing Then Exit Sub

            Dim c As cCase = tform.CaseObject
            If c IsNot Nothing Then
                ' An active process takes precedence over probation. A case with both flags set is
                ' coloured red, a case with only probation is coloured green, and all three
                ' appearances are reset to defaults otherwise.
                If c.ActiveProcess Then
                    mdiTab.Settings.TabAppearance.BackColor = Color.Red
                    mdiTab.Settings.ActiveTabAppearance.BackColor = Color.Red
                    mdiTab.Settings.SelectedTabAppearance.BackColor = Color.Red
                ElseIf c.ActiveProbation Then
                    mdiTab.Settings.TabAppearance.BackColor = Color.Green
                    mdiTab.Settings.ActiveTabAppearance.BackColor = Color.Green
                    mdiTab.Settings.SelectedTabAppearance.BackColor = Color.Green
                Else
                    mdiTab.Settings.TabAppearance.Reset()
                    mdiTab.Settings.ActiveTabAppearance.Reset()
                    mdiTab.Settings.SelectedTabAppearance.Reset()
                End If
            Else
                mdiTab.Settings.TabAppearance.Reset()
                mdiTab.Settings.ActiveTabAppearance.Reset()
                mdiTab.Settings.SelectedTabAppearance.Reset()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Behaviour depends on Settings.NewCaseStyle. Any style other than the two classic styles
    ''' opens nothing.
    ''' </summary>
    Public Sub AddNewCase(ByVal piCodefendantBaseID As Integer, Optional ByVal CreatePendingCase As Boolean = False, Optional ByVal CourtTypeID As Integer = 0)
        Select Case Globals.Settings.NewCaseStyle
            Case cBaseSettings.NewCaseStyles.ClassicLarge
                ' The large style always creates a new form, even if a new-case window is already
                ' open.
                Dim NewCaseForm As New frmNewCase(CreatePendingCase)
                NewCaseForm.CodefendentBaseCaseID = piCodefendantBaseID
                NewCaseForm.WindowState = FormWindowState.Maximized
                NewCaseForm.MdiParent = Me
                NewCaseForm.Show()
            Case cBaseSettings.NewCaseStyles.ClassicSmall
                Dim sTabName As String = String.Empty
                ' The caption also serves as the lookup key for an existing tab. CourtTypeID 0
                ' gives "New Case", and any other ID gives "New " followed by that court type's
                ' description.
                If CourtTypeID = 0 Then
                    sTabName = "New Case"
                Else
                    sTabName = "New " & Globals.CourtTypes(CourtTypeID).CourtTypeDescription
                End If
                Dim NewCaseForm As frmNewCaseSimple = Nothing
                ' A simple new-case tab with the same caption is reused, so each court type has at
                ' most one open new-case window in this style.
                If DoesTabExist(sTabName, True) Then
                    NewCaseForm = GetTabByCaption(sTabName).Form
                Else
                    NewCaseForm = New frmNewCaseSimple(CreatePendingCase, CourtTypeID)
                    NewCaseForm.WindowState = FormWindowState.Maximized
                    NewCaseForm.MdiParent = Me
                End If
                ' The caption is overwritten only for a specific court type. For ID 0 the form
                ' keeps whatever Text its constructor set.
                If CourtTypeID > 0 Then
                    NewCaseForm.Text = sTabName
                End If
                NewCaseForm.Show()
        End Select
    End Sub

    ''' <summary>
    ''' Passing 0 as the base case ID means the new case is not tied to a codefendant base case.
    ''' </summary>
    Public Sub AddNewCase(Optional ByVal CreatePendingCase As Boolean = False, Optional ByVal CourtTypeID As Integer = 0)
        AddNewCase(0, CreatePendingCase, CourtTypeID)
    End Sub

    Public Sub ShowChecksForm()
        ' The Checks form is single-instance, identified by its tab caption. If the tab already
        ' exists, nothing is done here.
        If Not DoesTabExist("Checks", True) Then
            Application.UseWaitCursor = True

            Dim CV As New frmChecks
            CV.MdiParent = Me
            CV.Show()
            Application.UseWaitCursor = False
        End If
    End Sub

    Public Shared Sub ShowAboutWindow()
        Using tfrmAbout As New frmAbout
            tfrmAbout.ShowDialog()
        End Using
    End Sub

    Public Sub ShowCashierForm(Optional ByVal pcCase As cCase = Nothing)
        ' When the Cashier tab already exists, the call does nothing and pcCase is ignored, so the
        ' existing cashier is not switched to the given case.
        If Not DoesTabExist("Cashier", True) Then
            Application.UseWaitCursor = True

            Dim CV As frmCashier2 = Nothing
            If pcCase IsNot Nothing Then
                CV = New frmCashier2(pcCase, False, False, 0, "", "", 0, "")
            Else
                CV = New frmCashier2
            End If
            CV.MdiParent = Me
            CV.Show()
            Application.UseWaitCursor = False
        End If
    End Sub

    Private Shared Sub ShowDocumentsQueue()
        ' The pending-documents query is found by its key. Without it, the user is told it is not
        ' configured and nothing else runs.
        Dim pq As FENRIZA.Court.Business.cQuery = Globals.Queries.GetQueryByKey("MyPendingDocuments")
        If pq Is Nothing Then
            Dim sMsg As String = ("Pending Documents query is not configured." & vbCrLf &
                                  "Please contact Northwind Systems.")
            MessageBox.Show(sMsg, "Cannot View Pending Documents", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim CurrentParty As New cParty(Database, Globals)
        CurrentParty.Load(Database.CurrentUser.PartyID)

        ' Query fields are filled from the current user's party before the query text is
        ' evaluated, so the query selects that user's pending documents.
        pq.LoadQueryFieldsFromItem(CurrentParty.ToBaseItem)

        Dim qsh As New cQuerySaveHeaders(Database, Globals)
        qsh.Load(pq.GetQueryTextWithEvaluatedQueryFields)
        ' Field values are cleared after evaluation so this query object is not left holding this
        ' user's values.
        pq.ClearQueryFieldValues()

        If qsh.Count > 0 Then
            ' The headers are copied into a plain list so the loaded collection can be cleared and
            ' disposed before the report opens.
            Dim lstqsh As New List(Of cQuerySaveHeader)
            For Each q In qsh
                lstqsh.Add(q)
            Next
            qsh.Clear()
            qsh.Dispose()
            qsh = Nothing

            'opens cases
            Dim C As cCase = Nothing
            Dim lstcases As New List(Of Integer)
            ' Several documents can belong to one case, so case IDs are de-duplicated before cases
            ' are opened. For example, headers for cases 5, 5 and 9 open two cases.
            For Each h As cQuerySaveHeader In lstqsh
                If Not lstcases.Contains(h.CaseID) Then
                    lstcases.Add(h.CaseID)
                End If
            Next
            Dim CS As New cCases(Database, Globals)
            For Each CaseID As Integer In lstcases
                C = Globals.OpenGlobalCase(CaseID)
                CS.Add(C)
            Next
            ' The report is modal, and it receives both the header array and the opened cases.
            Using t As frmReport = New frmReport(lstqsh.ToArray, CS)
                t.ShowDialog()
            End Using
        Else
            qsh.Dispose()
            Dim sMsg As String = ("You have no pending documents.")
            MessageBox.Show(sMsg, "No Documents", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        pq = Nothing

    End Sub

    Private Sub ShowMyCourt()
        ' My Court is single-instance by tab caption, in the same way as Checks and Cashier.
        If Not DoesTabExist("My Court", True) Then
            Application.UseWaitCursor = True

            Dim TV As New frmMyCourt
            TV.MdiParent = Me
            TV.Show()

            Application.UseWaitCursor = False
        End If
    End Sub

    ''' <summary>
    ''' Unlike the single-instance forms, each call opens a new bond entry form. Errors are reported
    ''' through CourtGlobal.ShowError.
    ''' </summary>
    Public Sub ShowBondManagement()
        Try
            Application.UseWaitCursor = True
            Dim BM As New frmNewBondEntry
            BM.MdiParent = Me
            BM.WindowState = FormWindowState.Maximized
            BM.Show()
            Application.UseWaitCursor = False
            Me.Refresh()

        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Public Shared Sub ChangeCurrentUserPassword()
        Dim frm As New frmResetPassword
        frm.PartyID = CurrentUser.PartyID
        frm.Text = "Change Your Password"

        ' Nothing is saved unless the dialog returns OK. The form is disposed on every path.
        If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Dim NewPassword As String = frm.NewPassword
            Dim GUID As Integer = 0
            ' GUID stays 0 when the password is stored unencrypted. When it is encrypted, the
            ' value of GUID after EncryptPassword is saved alongside the password.
            If frm.EncryptPassword Then
                NewPassword = FENRIZA.Court.Business.cPartyUser.EncryptPassword(frm.NewPassword, GUID)
            End If
            Dim P As cParty = Globals.OpenGlobalParty(CurrentUser.PartyID)
            ' The current password is pushed to the old slot before being overwritten, which keeps
            ' a record of the previous password.
            P.PushCurrentPasswordToOld()
            P.PasswordLastModified = Database.GetCurrentDateTime
            P.UserGUID = GUID
            P.UserPassword = NewPassword
            P.Save()
            ' The globally opened party is closed after saving, pairing the OpenGlobalParty call
            ' above.
            Globals.CloseGlobalParty(P)
        End If
        frm.Dispose()
    End Sub

    Public Shared Sub ShowExportForm()
        Try
            Application.UseWaitCursor = True
            Using frm As New frmExport()
                ' The wait cursor is cleared before the modal dialog opens, because ShowDialog
                ' blocks until the user closes it.
                Application.UseWaitCursor = False
                frm.ShowDialog()
            End Using
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub
    Private Sub ShowPrintersInMenuItems()
        ' Only the check and label printer items stay visible. Their captions show the printer
        ' currently chosen for each.
        btnSetReportsPrinter.Visible = False
        btnSetFormsPrinter.Visible = False
        btnSetCheckPrinter.Text = $"Checks ({Printing.GetPrinterNameForDisplay(Printing.Printers.Check)})"
        btnSetLabelPrinter.Text = $"Label ({Printing.GetPrinterNameForDisplay(Printing.Printers.Label)})"
    End Sub
    Private Sub ClearToolsFromDropDownItem(menuItem As ToolStripDropDownItem, itemsToKeep As List(Of String))
        'goes through and removes all tools from the menu
        'and disposes of the objects
        If menuItem.DropDownItems.Count = 0 Then Exit Sub
        ' When itemsToKeep is Nothing or empty, every item is removed. Otherwise only items whose
        ' Name is in the list survive.
        Dim keepItem As Boolean = itemsToKeep IsNot Nothing AndAlso itemsToKeep.Count > 0
        With menuItem.DropDownItems
            Dim tb As ToolStripItem = Nothing
            ' The loop walks backwards so RemoveAt(i) does not shift the indices of items not yet
            ' visited.
            For i As Integer = .Count - 1 To 0 Step -1
                tb = .Item(i)
                If Not keepItem OrElse Not itemsToKeep.Contains(tb.Name) Then
                    'check if child items
                    If TypeOf (tb) Is ToolStripDropDownItem Then
                        ' Children are cleared with an empty keep list, so nested menus are
                        ' emptied completely before their parent is removed and disposed.
                        ClearToolsFromDropDownItem(tb, New List(Of String))
                    ElseIf TypeOf (tb) Is ToolStripMenuItem Then
                        With CType(tb, ToolStripMenuItem)
                            RemoveHandler .DropDownOpened, AddressOf HandleToolStripMenuItemDropDownOpened
                        End With
                    End If
                    menuItem.DropDownItems.RemoveAt(i)
                    ' Disposing a group menu raises Disposed, which lets
                    ' HandleToolstripMenuItemDisposed detach the handlers added in AddItemsToMenu.
                    tb.Dispose()
                End If
            Next
        End With
    End Sub
    ''' <summary>
    ''' Detaches the three handlers that AddItemsToMenu attaches to each group menu, so the disposed
    ''' item keeps no references back to this form.
    ''' </summary>
    Private Sub HandleToolstripMenuItemDisposed(sender As Object, e As EventArgs)
        Dim mnuItem = TryCast(sender, ToolStripMenuItem)
        If mnuItem IsNot Nothing Then
            RemoveHandler mnuItem.DropDownItemClicked, AddressOf utmMain_ToolClick
            RemoveHandler mnuItem.Disposed, AddressOf HandleToolstripMenuItemDisposed
            RemoveHandler mnuItem.DropDownOpened, AddressOf HandleToolStripMenuItemDropDownOpened
        End If
    End Sub
    ''' <summary>
    ''' AddHandler and RemoveHandler in this file still refer to this handler, so it must stay even
    ''' though its body is empty.
    ''' </summary>
    Public Shared Sub HandleToolStripMenuItemDropDownOpened(sender As Object, e As EventArgs) Handles mnuByListPopup.DropDownOpened
        'no longer needed
        'keep the shell incase we need it in the future
        'an issue was occurring where the menu drop down
        'was flashing then not showing up
    End Sub

    Private Sub AddItemsToMenu(mnu As ToolStripDropDownItem, queryType As String, groupPrefix As String, itemsToKeep As List(Of String))
        'creates menus based on user rights and if
        'the item should be shown on the menu
        If mnu Is Nothing Then Exit Sub

        ' The menu is cleared first, so repeated calls rebuild it rather than append duplicates.
        ' Items named in itemsToKeep survive each rebuild.
        ClearToolsFromDropDownItem(mnu, itemsToKeep)

        Dim mnuGrp As ToolStripMenuItem = Nothing
        ' A queryType of "all" matches every query. Other values are compared with QueryType
        ' ignoring case.
        Dim queries As List(Of cQuery) = Globals.Queries.Where(Function(x) queryType.ToLower = "all" OrElse x.QueryType.ToLower = queryType.ToLower).OrderBy(Function(x) x.QueryGroup).ToList

        'create list of all groups so they can be put at the top
        Dim groupNames As New Dictionary(Of String, ToolStripItem)
        For Each groupQuery As cQuery In queries.Where(Function(x) x.QueryGroup.Trim.Length > 0)
            ' Group menu names follow the pattern groupPrefix & "Category_" & group, for example
            ' "ReportCategory_Fines". The ContainsKey check creates each group only once.
            If Not groupNames.ContainsKey(groupPrefix & "Category_" & groupQuery.QueryGroup) Then
                mnuGrp = New ToolStripMenuItem
                With mnuGrp
                    .Name = groupPrefix & "Category_" & groupQuery.QueryGroup
                    .Text = groupQuery.QueryGroup
                    .ForeColor = Color.FromArgb(21, 66, 139)
                    AddHandler .DropDownItemClicked, AddressOf utmMain_ToolClick
                    AddHandler .Disposed, AddressOf HandleToolstripMenuItemDisposed
                    AddHandler .DropDownOpened, AddressOf HandleToolStripMenuItemDropDownOpened
                End With
                groupNames.Add(mnuGrp.Name, mnuGrp)
            End If
        Next
        queries.Clear()

        ' The second pass reorders by Description, so items inside a group appear alphabetically
        ' while the groups themselves were added first.
        queries = Globals.Queries.Where(Function(x) queryType.ToLower = "all" OrElse x.QueryType.ToLower = queryType.ToLower).OrderBy(Function(x) x.Description).ToList

        Dim sToolTip As String
        Dim mnuItem As ToolStripMenuItem = Nothing
        For Each q As cQuery In queries
            ' The admin prefix shows every query, including hidden ones and ones with blank
            ' descriptions. Other menus skip both.
            If groupPrefix.ToLower = "admin" OrElse (q.Description.Trim <> String.Empty AndAlso Not q.HideOnMainMenu) Then
                ' A query is hidden only when its access right exists and CanAccess is false. A
                ' query whose right name is not in Rights is still listed.
                If Not (CourtGlobal.DataLayer.CurrentUser.Rights.Exists(q.AccessRightName.ToLower) AndAlso Not CourtGlobal.DataLayer.CurrentUser.Rights(q.AccessRightName.ToLower).CanAccess) Then
                    If q.QueryGroup.Trim = String.Empty Then
                        mnuGrp = Nothing
                    Else
                        ' This lookup succeeds because the first pass created a group for every
                        ' non-blank QueryGroup.
                        mnuGrp = groupNames(groupPrefix & "Category_" & q.QueryGroup)
                    End If

                    Try
                        mnuItem = New ToolStripMenuItem
                        With mnuItem
                            ' Item names are prefix_key_id, for example "Report_FEES_12". They
                            ' therefore contain at least two underscores, which keeps them out of
                            ' the root-group check below.
                            .Name = String.Format("{0}_{1}_{2}", groupPrefix, q.QueryKey, q.QueryID)
                            .Text = q.Description
                            ' Tag carries the query ID for normal menus and the literal "admin"
                            ' for admin items. The click handler receives this value.
                            .Tag = If(groupPrefix.ToLower = "admin", "admin", q.QueryID.ToString)
                            .AccessibleName = groupPrefix
                            .Enabled = CurrentUser.Rights.CanAccess(q.AccessRightName)

                            .Visible = True
                            .ForeColor = Color.FromArgb(21, 66, 139)

                            sToolTip = q.LongDescription
                            If sToolTip.Trim.Length > 0 Then
                                ' Ampersands in tooltips are replaced with " and ".
                                .ToolTipText = sToolTip.Replace("&", " and ")
                            End If
                        End With

                        If mnuGrp Is Nothing Then
                            ' Ungrouped items go straight into groupNames and become root entries
                            ' next to the group menus.
                            groupNames.Add(mnuItem.Name, mnuItem)
                        Else
                            mnuGrp.DropDownItems.Add(mnuItem)
                        End If

                        ' mnuGrp is reset so the next query cannot reuse this group by accident.
                        mnuGrp = Nothing
                    Catch ex As Exception
                        LogMessage("Unable to initialize " & groupPrefix & " menu " & ex.Message, ex, TraceEventType.Warning, False)
                    End Try
                End If
            End If
        Next

        'always put at the top so all mnuitems will stay to the left of the menu
        mnuItem = New ToolStripMenuItem
        With mnuItem
            .Name = "removeme"
            .Text = "sometexttoforceresize"
        End With
        Dim tb As ToolStripDropDownItem = Nothing
        For Each t As ToolStripItem In groupNames.Values
            'only root items
            If TypeOf (t) Is ToolStripDropDownItem AndAlso CountOfUnderscore(t.Name) = 1 Then
                tb = TryCast(t, ToolStripDropDownItem)
                If tb IsNot Nothing Then
                    ' Empty groups are hidden. Groups with one or two items briefly receive the
                    ' shared placeholder, which is then removed by its "removeme" key to force the
                    ' drop-down to resize.
                    Select Case tb.DropDownItems.Count
                        Case 0
                            tb.Visible = False
                        Case 1
                            tb.Visible = True
                            tb.DropDownItems.Add(mnuItem)
                            tb.DropDownItems.RemoveByKey("removeme")
                        Case 2
                            tb.Visible = True
                            tb.DropDownItems.Add(mnuItem)
                            tb.DropDownItems.RemoveByKey("removeme")
                        Case Else
                            tb.Visible = True
                    End Select
                End If
            End If
        Next
        ' The placeholder has already been removed from every group, so disposing it leaves
        ' nothing attached.
        mnuItem.Dispose()

        mnu.DropDownItems.AddRange(groupNames.Values.ToArray)
        ' The parent menu is visible only if it ended up with at least one item, counting any kept
        ' items.
        mnu.Visible = mnu.DropDownItems.Count > 0
    End Sub

    ''' <summary>
    ''' Counts underscore characters one at a time. Names with no underscores return 0.
    ''' </summary>
    Private Function CountOfUnderscore(name As String) As Integer
        CountOfUnderscore = 0
        For i As Integer = 0 To name.Length - 1
            If name.Substring(i, 1) = "_" Then
                CountOfUnderscore += 1
            End If
        Next
    End Function

    Private Sub AddAdminMenuItems()
        Dim keepItems As New List(Of String)
        ' The calendar and dashboard entries are fixed parts of the admin menu, so they are kept
        ' when the query items are rebuilt.
        keepItems.Add("mnuCalendar")
        keepItems.Add("btnDashboard")

        AddItemsToMenu(mnuAdmin, "Admin", "Admin", keepItems)

        ' These calendar buttons depend on specific rights and a setting, not on the query list.
        btnPartyCalendar.Visible = CurrentUser.Rights.OnlyCanAccess("AllowEditPartyCalendars")
        btnPartyEditPartyCalendarLinks.Visible = CurrentUser.Rights.OnlyCanAccess("AllowLinkEditPartyCalendars")
        btnOfficerCalendar.Visible = Globals.Settings.EnableOfficerFilteringInSelectEvent

    End Sub
    Private Sub AddReportMenuItems()
        ' An empty keep list means the whole Reports menu is rebuilt from the queries on each
        ' call.
        AddItemsToMenu(mnuReports, "Report", "Report", New List(Of String))
    End Sub
End Class
