' Builds the report entries of a form's Print menu from the report query definitions, in three
' overloads: one for an Infragistics toolbar and two for WinForms ToolStrips. Each overload makes
' two passes over the reports tied to a program control: the first creates one category submenu
' per distinct QueryGroup, and the second adds a report item under its category, or at menu root
' when the group is blank. The second pass depends on the first: each report lookup by category
' key expects that submenu to exist already. Afterwards, categories left empty are hidden. The
' rest of the module holds helpers for access-denied messages, clipboard export of a DataTable,
' flattening grid rows under group-by rows, choosing default signature images, and checking rights
' with an override dialog.
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports System.Text
Imports System.IO
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Linq

Partial Public Module CourtGlobal
    ''' <summary>
    ''' Infragistics overload. A tool must be registered in toolBarManager.Tools before a menu can
    ''' reference it by key through AddTool, so every new tool is added to the manager first. Both
    ''' tools and category entries are guarded with Exists, so calling this again on the same
    ''' manager skips anything already added instead of failing on a duplicate key.
    ''' </summary>
    Public Sub PopulateFormsOnToolbar(ByRef toolBarManager As UltraToolbarsManager, ByVal parentControlName As String, ByVal popupMenu As Infragistics.Win.UltraWinToolbars.PopupMenuTool, Optional courtTypeID As Integer = 0)
        ' Does nothing unless the manager holds a "Print" tool and that tool is a PopupMenuTool,
        ' even when the caller passes its own popupMenu.
        If toolBarManager.Tools.IndexOf("Print") >= 0 AndAlso TypeOf toolBarManager.Tools("Print") Is PopupMenuTool Then
            Dim printMenu As PopupMenuTool
            If popupMenu Is Nothing Then
                If toolBarManager.Tools.IndexOf("Print") < 0 Then
                    Return
                End If
                printMenu = DirectCast(toolBarManager.Tools("Print"), PopupMenuTool)
            Else
                printMenu = popupMenu
            End If
            Dim catTool As PopupMenuTool = Nothing
            Dim oTable As DataTable
            ' The first pass runs over the rows sorted by QueryGroup. It adds a category only the
            ' first time its key "ReportCategory_<group>" is missing from the menu, so ten reports
            ' in group "Civil" yield one "ReportCategory_Civil" submenu.
            oTable = Globals.Queries.GetDataViewSorted("QueryGroup", "QueryType='Report' AND (ProgramControl='" & parentControlName & "')", False).ToTable
            Dim lURLValid As Boolean = True
            Dim btnTool As ButtonTool = Nothing

            For Each orow As DataRow In oTable.Rows
                If orow("QueryGroup").ToString.Trim <> String.Empty Then
                    If printMenu.Tools.IndexOf("ReportCategory_" & orow("QueryGroup").ToString) < 0 Then
                        catTool = New PopupMenuTool("ReportCategory_" & orow("QueryGroup").ToString)
                        catTool.SharedProps.Caption = orow("QueryGroup").ToString
                        If Not toolBarManager.Tools.Exists(catTool.Key) Then
                            toolBarManager.Tools.Add(catTool)
                        End If
                        If Not printMenu.Tools.Exists("ReportCategory_" & orow("QueryGroup").ToString) Then printMenu.Tools.AddTool("ReportCategory_" & orow("QueryGroup").ToString)

                    End If
                End If
            Next
            oTable.Dispose()

            ' The second pass runs over the same reports, this time sorted by Description, so
            ' items within each category appear in alphabetical order of their caption. Rows with
            ' a blank Description are skipped.
            oTable = Globals.Queries.GetDataViewSorted("Description", "QueryType='Report' AND (ProgramControl='" & parentControlName & "')", False).ToTable
            For Each oRow As DataRow In oTable.Rows
                If oRow("Description").ToString.Trim <> String.Empty Then
                    ' Visibility starts as allowed. The user's right can deny it only when a right
                    ' with the lowercased AccessRightName exists in the user's rights collection.
                    ' A report whose right is absent from that collection is shown.
                    lURLValid = True
                    If DataLayer.CurrentUser.Rights.Exists(oRow("AccessRightName").ToString.ToLower) Then
                        lURLValid = DataLayer.CurrentUser.Rights.Item(oRow("AccessRightName").ToString.ToLower).CanAccess
                    End If

                    ' A report is limited to certain court types only when courtTypeID is positive
                    ' and the query lists any court types. For example, a query linked to court
                    ' types 2 and 5 is hidden when courtTypeID is 3. A query with no links is
                    ' shown for every court type.
                    If courtTypeID > 0 AndAlso Globals.Queries(CInt(oRow("QueryID"))).CourtTypeQueries.Count > 0 Then
                        If Globals.Queries(CInt(oRow("QueryID"))).CourtTypeQueries.GetByCourtTypeID(courtTypeID) Is Nothing Then lURLValid = False
                    End If
                    If lURLValid Then
                        If oRow("QueryGroup").ToString.Trim = String.Empty Then
                            catTool = Nothing
                        Else
                            ' The category is looked up by the same key the first pass built from
                            ' this QueryGroup value.
                            catTool = DirectCast(printMenu.Tools.Item("ReportCategory_" & oRow("QueryGroup").ToString), PopupMenuTool)

                        End If

                        ' The key combines QueryKey and QueryID, for example "Report_Fines_42".
                        ' Tag carries the QueryID as a string.
                        btnTool = New ButtonTool("Report_" & oRow("QueryKey").ToString & "_" & oRow("QueryID").ToString)

                        With btnTool
                            .SharedProps.Caption = oRow("Description").ToString
                            .Tag = oRow("QueryID").ToString()
                            .SharedProps.DisplayStyle = ToolDisplayStyle.TextOnlyAlways
                            .SharedProps.Category = "Report"
                            Dim tip As String = oRow("LongDescription").ToString.Trim
                            If tip.Length > 0 Then
                                .SharedProps.DescriptionOnMenu = " - " + tip

                            End If
                        End With
                        If Not toolBarManager.Tools.Exists(btnTool.Key) Then
                            toolBarManager.Tools.Add(btnTool)
                        End If

                        If catTool Is Nothing Then

                            printMenu.Tools.AddTool(btnTool.Key)
                        Else
                            catTool.Tools.AddTool(btnTool.Key)
                        End If
                    End If
                End If
            Next
            ' Category submenus that received no visible report are hidden rather than removed.
            ' This happens when every report in the group was filtered out by rights or court
            ' type.
            For Each oTool As ToolBase In printMenu.Tools
                If TypeOf oTool Is PopupMenuTool AndAlso (DirectCast(oTool, PopupMenuTool)).Tools.Count = 0 Then
                    DirectCast(oTool, PopupMenuTool).SharedProps.Visible = False
                End If
            Next 'tool

            oTable.Dispose()
        End If


    End Sub
    ''' <summary>
    ''' ToolStrip overload for a ToolStripDropDownButton. Every new category gets both the
    ''' item-clicked handler and the dropdown-opened handler supplied by the caller. Report items
    ''' get no handler of their own, so clicks on items are seen through their category's
    ''' DropDownItemClicked.
    ''' </summary>
    Public Sub PopulateFormsOnToolbar(ByRef toolBarManager As System.Windows.Forms.ToolStrip, ByVal parentControlName As String, popupMenu As System.Windows.Forms.ToolStripDropDownButton, ByVal handler As System.Windows.Forms.ToolStripItemClickedEventHandler, ByVal dropdownhandler As EventHandler, Optional courtTypeID As Integer = 0)
        ' Falls back to the strip's "Print" item when no menu is passed. The TypeOf test on the
        ' next line reads Items("Print") only when popupMenu is Nothing, because OrElse
        ' short-circuits.
        If popupMenu Is Nothing AndAlso Not toolBarManager.Items.ContainsKey("Print") Then Return

        If TypeOf popupMenu Is ToolStripDropDownButton OrElse TypeOf (toolBarManager.Items("Print")) Is ToolStripDropDownButton Then
            Dim printMenu As ToolStripDropDownButton
            If popupMenu Is Nothing Then
                If Not toolBarManager.Items.ContainsKey("Print") Then
                    Return
                End If
                printMenu = DirectCast(toolBarManager.Items("Print"), ToolStripDropDownButton)
            Else
                printMenu = popupMenu
            End If
            Dim catTool As System.Windows.Forms.ToolStripMenuItem = Nothing
            Dim oTable As DataTable
            oTable = Globals.Queries.GetDataViewSorted("QueryGroup", "QueryType='Report' AND (ProgramControl='" & parentControlName & "')", False).ToTable
            Dim lURLValid As Boolean = True
            Dim btnTool As System.Windows.Forms.ToolStripMenuItem = Nothing

            For Each orow As DataRow In oTable.Rows
                If orow("QueryGroup").ToString.Trim <> String.Empty Then
                    ' Category names and captions replace CR/LF, CR, LF and tab with spaces. A
                    ' group stored as "Traffic" & vbCrLf & "Reports" therefore becomes the key
                    ' "ReportCategory_Traffic Reports" and a one-line caption.
                    If Not printMenu.DropDownItems.ContainsKey("ReportCategory_" & orow("QueryGroup").ToString.Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ").Replace(vbTab, " ")) Then


                        catTool = New System.Windows.Forms.ToolStripMenuItem
                        catTool.Text = orow("QueryGroup").ToString.Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ").Replace(vbTab, " ")
                        catTool.Name = "ReportCategory_" & orow("QueryGroup").ToString.Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ").Replace(vbTab, " ")
                        ' Categories and report items are given the same fixed foreground color.
                        catTool.ForeColor = System.Drawing.Color.FromArgb(21, 66, 139)
                        AddHandler catTool.DropDownItemClicked, handler
                        AddHandler catTool.DropDownOpened, dropdownhandler
                        If Not printMenu.DropDownItems.ContainsKey("ReportCategory_" & orow("QueryGroup").ToString) Then
                            printMenu.DropDownItems.Add(catTool)

                        End If
                    End If
                End If
            Next
            oTable.Dispose()
            Dim reportTooltip As String = String.Empty
            oTable = Globals.Queries.GetDataViewSorted("Description", "QueryType='Report' AND (ProgramControl='" & parentControlName & "')", False).ToTable
            For Each oRow As DataRow In oTable.Rows
                If oRow("Description").ToString.Trim <> String.Empty Then
                    lURLValid = True
                    If DataLayer.CurrentUser.Rights.Exists(oRow("AccessRightName").ToString.ToLower) Then
                        lURLValid = DataLayer.CurrentUser.Rights.Item(oRow("AccessRightName").ToString.ToLower).CanAccess
                    End If
                    If courtTypeID > 0 AndAlso Globals.Queries(CInt(oRow("QueryID"))).CourtTypeQueries.Count > 0 Then
                        If Globals.Queries(CInt(oRow("QueryID"))).CourtTypeQueries.GetByCourtTypeID(courtTypeID) Is Nothing Then lURLValid = False
                    End If
                    If lURLValid Then
                        If oRow("QueryGroup").ToString.Replace(vbCrLf, " ").Trim = String.Empty Then
                            catTool = Nothing
                        Else
                            ' The lookup key is normalized the same way as in the first pass, so
                            ' it finds the category that pass created.
                            catTool = DirectCast(printMenu.DropDownItems.Item("ReportCategory_" & oRow("QueryGroup").ToString.Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ").Replace(vbTab, " ")), System.Windows.Forms.ToolStripMenuItem)

                        End If

                        btnTool = New System.Windows.Forms.ToolStripMenuItem
                        With btnTool
                            .Name = "Report_" & oRow("QueryKey").ToString.Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ").Replace(vbTab, " ") & "_" & oRow("QueryID").ToString.Replace(vbCrLf, " ")
                            .Tag = oRow("QueryID").ToString()
                            .Text = oRow("Description").ToString.Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ").Replace(vbTab, " ")
                            .AccessibleName = "Report"
                            .ForeColor = System.Drawing.Color.FromArgb(21, 66, 139)

                            .Visible = True
                            reportTooltip = oRow("LongDescription").ToString.Trim
                            If reportTooltip.Length > 0 Then
                                ' Any "&" in the long description becomes " and " in the tooltip;
                                ' for example "Fines & Fees" becomes "Fines  and  Fees".
                                .ToolTipText = reportTooltip.Replace("&", " and ")
                            End If

                        End With
                        If catTool Is Nothing Then
                            printMenu.DropDownItems.Add(btnTool)
                        Else
                            catTool.DropDownItems.Add(btnTool)
                        End If
                    End If

                End If
            Next


            ' A placeholder item named "removemeplease" is added to a collection and then removed
            ' by key. Each collection ends with the same items it had before.
            btnTool = New System.Windows.Forms.ToolStripMenuItem("removemeplease")
            btnTool.Name = "removemeplease"

            For Each oTool As ToolStripItem In printMenu.DropDownItems
                ' Picks out categories by their name splitting into exactly two parts on "_".
                ' "ReportCategory_Civil" gives 2 parts and is checked; "Report_Fines_42" gives 3
                ' and is skipped. A category whose group itself contains "_" also splits into 3 or
                ' more parts and is skipped.
                If TypeOf oTool Is ToolStripMenuItem AndAlso Split(oTool.Name, "_").Length = 2 Then
                    catTool = DirectCast(oTool, ToolStripMenuItem)
                    ' A category with no report items is hidden. A category holding one item
                    ' briefly receives the placeholder, with that item's text copied onto it.
                    If catTool.DropDownItems.Count = 0 Then
                        oTool.Visible = False
                    ElseIf catTool.DropDownItems.Count = 1 OrElse catTool.Name = "Print" Then
                        btnTool.Text = catTool.DropDownItems(0).Text()
                        catTool.DropDownItems.Add(btnTool)
                        catTool.DropDownItems.RemoveByKey("removemeplease")
                    End If

                End If
            Next 'tool
            ' The placeholder finishes on the top-level menu and is then removed from it and
            ' disposed, leaving no trace in either collection.
            printMenu.DropDownItems.Add(btnTool)
            printMenu.DropDownItems.RemoveByKey("removemeplease")
            btnTool.Dispose()
            btnTool = Nothing
            oTable.Dispose()
        End If


    End Sub
    ''' <summary>
    ''' ToolStrip overload for a ToolStripMenuItem. It follows the dropdown-button version, except
    ''' that it attaches only the item-clicked handler to categories.
    ''' </summary>
    Public Sub PopulateFormsOnToolbar(ByRef toolBarManager As System.Windows.Forms.ToolStrip, ByVal parentControlName As String, ByVal popupMenu As System.Windows.Forms.ToolStripMenuItem, ByVal handler As System.Windows.Forms.ToolStripItemClickedEventHandler, Optional courtTypeID As Integer = 0)

        If popupMenu Is Nothing AndAlso Not toolBarManager.Items.ContainsKey("Print") Then Return

        Dim printMenu As System.Windows.Forms.ToolStripMenuItem
        If popupMenu Is Nothing Then
            If Not toolBarManager.Items.ContainsKey("Print") Then
                Return
            End If
            ' The strip's "Print" item must be a ToolStripMenuItem here; any other item type makes
            ' this DirectCast throw.
            printMenu = DirectCast(toolBarManager.Items("Print"), System.Windows.Forms.ToolStripMenuItem)
        Else
            printMenu = popupMenu
        End If
        If printMenu Is Nothing Then
            Return
        End If
        Dim catTool As System.Windows.Forms.ToolStripMenuItem = Nothing
        Dim oTable As DataTable
        oTable = Globals.Queries.GetDataViewSorted("QueryGroup", "QueryType='Report' AND (ProgramControl='" & parentControlName & "')", False).ToTable
        Dim lURLValid As Boolean = True
        Dim btnTool As System.Windows.Forms.ToolStripMenuItem = Nothing

        For Each orow As DataRow In oTable.Rows
            If orow("QueryGroup").ToString.Trim <> String.Empty Then

                ' In this overload, the category key replaces only CR/LF pairs, while the caption
                ' also replaces lone CR, LF and tabs. The lookup in the second pass uses the same
                ' CR/LF-only key.
                If Not printMenu.DropDownItems.ContainsKey("ReportCategory_" & orow("QueryGroup").ToString.Replace(vbCrLf, " ")) Then

                    catTool = New System.Windows.Forms.ToolStripMenuItem
                    catTool.Text = orow("QueryGroup").ToString.Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ").Replace(vbTab, " ")
                    catTool.Name = "ReportCategory_" & orow("QueryGroup").ToString.Replace(vbCrLf, " ")
                    catTool.ForeColor = System.Drawing.Color.FromArgb(21, 66, 139)
                    AddHandler catTool.DropDownItemClicked, handler
                    If Not printMenu.DropDownItems.ContainsKey("ReportCategory_" & orow("QueryGroup").ToString) Then
                        printMenu.DropDownItems.Add(catTool)

                    End If
                End If
            End If
        Next
        oTable.Dispose()
        Dim reportTooltip As String = String.Empty
        ' As in the other overloads, reports are added in Description order and filtered by the
        ' user's rights and by court type.
        oTable = Globals.Queries.GetDataViewSorted("Description", "QueryType='Report' AND (ProgramControl='" & parentControlName & "')", False).ToTable
        For Each oRow As DataRow In oTable.Rows
            If oRow("Description").ToString.Trim <> String.Empty Then
                lURLValid = True
                If DataLayer.CurrentUser.Rights.Exists(oRow("AccessRightName").ToString.ToLower) Then
                    lURLValid = DataLayer.CurrentUser.Rights.Item(oRow("AccessRightName").ToString.ToLower).CanAccess
                End If
                If courtTypeID > 0 AndAlso Globals.Queries(CInt(oRow("QueryID"))).CourtTypeQueries.Count > 0 Then
                    If Globals.Queries(CInt(oRow("QueryID"))).CourtTypeQueries.GetByCourtTypeID(courtTypeID) Is Nothing Then lURLValid = False
                End If
                If lURLValid Then
                    If oRow("QueryGroup").ToString.Trim = String.Empty Then
                        catTool = Nothing
                    Else
                        catTool = DirectCast(printMenu.DropDownItems.Item("ReportCategory_" & oRow("QueryGroup").ToString.Replace(vbCrLf, " ")), System.Windows.Forms.ToolStripMenuItem)

                    End If

                    btnTool = New System.Windows.Forms.ToolStripMenuItem
                    With btnTool
                        ' The item name here is built from QueryKey and QueryID unchanged, unlike
                        ' the dropdown-button overload, which replaces line breaks.
                        .Name = "Report_" & oRow("QueryKey").ToString & "_" & oRow("QueryID").ToString
                        .Tag = oRow("QueryID").ToString()
                        .Text = oRow("Description").ToString.Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ").Replace(vbTab, " ")
                        .AccessibleName = "Report"
                        .ForeColor = System.Drawing.Color.FromArgb(21, 66, 139)

                        .Visible = True
                        reportTooltip = oRow("LongDescription").ToString.Trim
                        If reportTooltip.Length > 0 Then
                            .ToolTipText = reportTooltip.Replace("&", " and ")
                        End If

                    End With
                    If catTool Is Nothing Then
                        printMenu.DropDownItems.Add(btnTool)
                    Else
                        catTool.DropDownItems.Add(btnTool)
                    End If
                End If

            End If
        Next


        btnTool = New System.Windows.Forms.ToolStripMenuItem("removemeplease")
        btnTool.Name = "removemeplease"

        ' The same cleanup as the dropdown-button overload: categories that end up empty are
        ' hidden, and the placeholder passes through the collections and is removed again.
        For Each oTool As ToolStripItem In printMenu.DropDownItems
            If TypeOf oTool Is ToolStripMenuItem AndAlso Split(oTool.Name, "_").Length = 2 Then
                catTool = DirectCast(oTool, ToolStripMenuItem)
                If catTool.DropDownItems.Count = 0 Then
                    oTool.Visible = False
                ElseIf catTool.DropDownItems.Count = 1 OrElse catTool.Name = "Print" Then
                    btnTool.Text = catTool.DropDownItems(0).Text()
                    catTool.DropDownItems.Add(btnTool)
                    catTool.DropDownItems.RemoveByKey("removemeplease")
                End If

            End If
        Next 'tool
        printMenu.DropDownItems.Add(btnTool)
        printMenu.DropDownItems.RemoveByKey("removemeplease")
        btnTool.Dispose()
        btnTool = Nothing

        oTable.Dispose()

    End Sub

    ''' <summary>
    ''' The message names the current user's role, found in Globals.Roles by the user's RoleID, and
    ''' shows psAdditionalText on the line below.
    ''' </summary>
    Public Sub ShowAccessDeniedBox(ByVal psAdditionalText As String)
        MessageBox.Show("Your role (" & Globals.Roles(CurrentUser.RoleID).RoleName & ") does not allow access:" & vbCrLf & psAdditionalText, "Action Not Allowed", MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
    End Sub

    ''' <summary>
    ''' Puts one DataObject on the clipboard that carries the table as plain CSV text, as a
    ''' CommaSeparatedValue stream, and as HTML, so a pasting program can take whichever format it
    ''' reads.
    ''' </summary>
    Public Sub CopyDatatabletoClipboard(ByVal pDTClip As DataTable)
        'copy to clipboard for paste function in external program
        'set datatable to comma delimited text string

        Dim sText As String = FENRIZADataBase.DataTableToCSV(pDTClip)


        ' The stream holds the same CSV text encoded with Encoding.Default and is rewound to
        ' position 0, so whoever reads it starts at the first byte.
        Dim sourceStream As MemoryStream = New MemoryStream(Encoding.Default.GetBytes(sText))
        Dim retrievedData As New DataObject()
        retrievedData.SetText(sText)
        sourceStream.Seek(0, SeekOrigin.Begin)
        retrievedData.SetData(DataFormats.CommaSeparatedValue, True, sourceStream)


        ' SetText with TextDataFormat.Html adds the HTML format beside the plain text already set
        ' and leaves it in place.
        retrievedData.SetText(FENRIZADataBase.DataTableToClipboardHTML(pDTClip), TextDataFormat.Html)
        Clipboard.SetDataObject(retrievedData)


    End Sub
    ''' <summary>
    ''' Walks the top-level rows of band 0 and collects the leaf rows under each one through
    ''' GetChildlessRows, preserving display order. If an exception occurs, the error is shown and
    ''' the rows gathered so far are returned.
    ''' </summary>
    Public Function GetRows(ByRef pUG As UltraGrid) As Microsoft.VisualBasic.Collection
        'returns the rows without children, descending into group-by rows
        Dim cResults As New Microsoft.VisualBasic.Collection

        Try
            Dim lRows As Infragistics.Win.UltraWinGrid.RowsCollection = pUG.DisplayLayout.Bands(0).Layout.Rows
            Dim oRow As UltraGridRow
            Dim lColl As Collection
            For x As Integer = 0 To lRows.Count - 1
                oRow = lRows(x)
                lColl = GetChildlessRows(oRow)
                ' Microsoft.VisualBasic.Collection is 1-based, so inner loops run from 1 to Count.
                For y As Integer = 1 To lColl.Count
                    cResults.Add(lColl(y))
                Next
            Next

        Catch ex As Exception
            ShowError(ex, "")
        End Try
        Return cResults
    End Function
    ''' <summary>
    ''' Recurses through nested group-by levels. For example, rows grouped by court and then by
    ''' status come back as the data rows under each status group, in order.
    ''' </summary>
    Private Function GetChildlessRows(ByRef pRow As Infragistics.Win.UltraWinGrid.UltraGridRow) As Microsoft.VisualBasic.Collection
        Dim cResults As New Microsoft.VisualBasic.Collection

        Try
            ' Only a group-by row with children is descended into. Any other row, even a data row
            ' with child rows, is added as it is.
            If pRow.HasChild AndAlso TypeOf pRow Is UltraGridGroupByRow Then
                Dim lRows As Infragistics.Win.UltraWinGrid.RowsCollection = DirectCast(pRow, UltraGridGroupByRow).Rows
                Dim oRow As UltraGridRow
                Dim lColl As Collection
                For x As Integer = 0 To lRows.Count - 1
                    oRow = lRows(x)
                    lColl = GetChildlessRows(oRow)
                    For y As Integer = 1 To lColl.Count
                        cResults.Add(lColl(y))
                    Next
                Next

            Else
                cResults.Add(pRow)
            End If

        Catch ex As Exception
            ShowError(ex, "")
        End Try
        Return cResults
    End Function
    ''' <summary>
    ''' Loads the signature image from project resources under the name chosen by party type. When
    ''' no resource has that name, GetObject returns Nothing and so does this function.
    ''' </summary>
    Public Function GetDefaultSignature(pPartyType As String) As Image
        Return DirectCast(My.Resources.ResourceManager.GetObject(GetSignatureTypeByPartyType(pPartyType)), Image)

    End Function
    ''' <summary>
    ''' Maps a party type code to a resource name. Only "DEF", "JDG", "DEFATT" and "PLTFATT" get
    ''' their own names; for example "DEFATT" gives "Defendant_Attorney_Signature". Every other
    ''' listed code, and any unknown code, gives "your_signature_here".
    ''' </summary>
    Public Function GetSignatureTypeByPartyType(pPartyType As String) As String
        Select Case pPartyType
            Case "DEF"
                Return "Defendant_Signature"
            Case "PLTF"
                Return "your_signature_here"
            Case "JDG"
                Return "Judge_Signature"
            Case "CLK"
                Return "your_signature_here"
            Case "ATT"
                Return "your_signature_here"
            Case "BD"
                Return "your_signature_here"
            Case "BI"
                Return "your_signature_here"
            Case "DEFATT"
                Return "Defendant_Attorney_Signature"
            Case "PLTFATT"
                Return "Plaintiff_Attorney_Signature"
            Case "PG"
                Return "your_signature_here"
            Case Else
                Return "your_signature_here"
        End Select
    End Function


    ''' <summary>
    ''' Returns True right away when the user holds psRight. Otherwise it shows the override dialog
    ''' for the item and right, and only a DialogResult.OK keeps the result True.
    ''' </summary>
    Public Function CheckRights(pcBaseClassItem As FENRIZABaseClassItem, psOverrideType As String, psRight As String) As Boolean
        'if false then end process/do nothing
        CheckRights = True

        If Database.CurrentUser.Rights.CanAccess(psRight) = False Then
            Dim oFrmOverrideRights As New frmOverrideRights(pcBaseClassItem, psOverrideType, psRight)

            If oFrmOverrideRights.ShowDialog() <> DialogResult.OK Then
                oFrmOverrideRights.Dispose()
                CheckRights = False
            End If
            oFrmOverrideRights.Dispose()

        End If
        ' On every return path, whether the right was held, overridden or refused, the
        ' application-wide wait cursor is switched off.
        System.Windows.Forms.Application.UseWaitCursor = False

    End Function


End Module
