' Grid event handlers for the admin form's table editor and the category filter tree beside it.
' Nearly every handler branches on the lower-cased table name in _sTable, so one grid can behave
' differently for each admin table. StartEdit swaps inline editing of special columns for a
' dialog, writes the dialog's result into the row, and usually cancels the inline edit.
' OwnerDrawCell masks or reformats what those columns show without changing their stored values.
' _bLoading suppresses the tooltip and button updates while the form loads, and the fgChildren
' handlers record the current and last edited cell in form fields.
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo
Imports FENRIZALib

Partial Public Class frmAdmin
    Inherits FENRIZA.DradaNo.FENRIZAForm
    Implements ICourtWinForm

    ''' <summary>
    ''' Clears _SizingColumn once a column resize on either grid finishes, so code that reads the
    ''' flag sees the resize as over.
    ''' </summary>
    Private Sub fg_AfterResizeColumn(sender As Object, e As RowColEventArgs) Handles fgChildren.AfterResizeColumn,
                                                                                     fg.AfterResizeColumn
        _SizingColumn = False
    End Sub

    ''' <summary>
    ''' Colours and styles are applied per cell by row index, so after a sort they must be reapplied
    ''' to follow the reordered rows.
    ''' </summary>
    Private Sub fg_AfterSort(sender As Object, e As SortColEventArgs) Handles fg.AfterSort
        Select Case _sTable.ToLower
            Case "tblsetting"
                ApplytblSettingsStyles()
            Case "tbljudgedockethighlight"
                'apply judge highlights
                Dim iColHighlight As Integer = fg.Cols("HighlightArgb").Index
                ' Starts at row 1, treating row 0 as the header row.
                For iRow As Integer = 1 To fg.Rows.Count - 1
                    ' The row's JudgeDocketHighlightID keys into the global highlight collection,
                    ' and that entry supplies the colour painted into the HighlightArgb cell.
                    SetCellColor(iRow, iColHighlight, CourtGlobal.Globals.JudgeDocketHighlights(CInt(fg.Rows(iRow)("JudgeDocketHighlightID"))))
                Next
        End Select
        ' Resets _Sorted now that the post-sort styling has been handled.
        _Sorted = False
    End Sub

    ''' <summary>
    ''' Shows the hovered fgChildren cell's full text as a tooltip, so long values cut off by narrow
    ''' columns can still be read.
    ''' </summary>
    Private Sub fg_MouseMove(sender As Object, e As MouseEventArgs) Handles fgChildren.MouseMove
        If Not _bLoading Then
            Dim f As C1FlexGrid = CType(sender, C1FlexGrid)

            Dim sText As String = String.Empty
            Try
                Try
                    ' On tblUser the password column always gets an empty tooltip, so a stored
                    ' password is never revealed by hovering.
                    If _sTable.ToLower = "tbluser" AndAlso
                                f.Cols(f.MouseCol).Name.ToLower = "password" Then
                        ToolTip1.SetToolTip(f, sText)
                        Exit Sub
                    End If
                    ' Row 0 and column 0 are excluded, so hovering a header leaves sText empty and
                    ' the tooltip is cleared.
                    If f.MouseRow > 0 AndAlso
                                f.MouseCol > 0 Then
                        ' An empty cell holds Nothing, and ToString on it throws; the Catch below
                        ' then clears the tooltip.
                        sText = f(f.MouseRow, f.MouseCol).ToString
                    End If
                    'ToolTip1 error on printing off tblsetting and CR pages
                    If sText <> ToolTip1.GetToolTip(f) Then
                        ' Updating only when the text differs avoids resetting the same tooltip on
                        ' every mouse movement.
                        ToolTip1.SetToolTip(f, sText)
                        ToolTip1.BackColor = Infragistics.Win.Office2007ColorTable.Colors.ToolTipGradientDark
                        ToolTip1.ForeColor = Infragistics.Win.Office2007ColorTable.Colors.ToolTipForecolor
                    End If
                Catch ex As Exception
                    ToolTip1.SetToolTip(f, "")
                End Try
            Catch ex As Exception
                ToolTip1.SetToolTip(f, "")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Tables with child links get btnChildLinks captioned for their link type, and every other
    ''' table hides it.
    ''' </summary>
    Private Sub fg_RowColChange(sender As Object, e As EventArgs) Handles fg.RowColChange
        'this can be called before the form is loaded.
        If Not _bLoading Then
            Select Case _sTable.ToLower
                Case "tblquery"
                    btnChildLinks.Text = "Set Court Types"
                    btnChildLinks.Visible = True
                Case "tblfee"
                    btnChildLinks.Text = "Set Court Types"
                    btnChildLinks.Visible = True
                Case "tblmasterfund"
                    btnChildLinks.Text = "Select Account Numbers"
                    btnChildLinks.Visible = True
                Case Else
                    btnChildLinks.Visible = False
            End Select
        End If
    End Sub

    Private Sub fg_Scroll(sender As Object, e As RangeEventArgs) Handles fg.AfterScroll
    End Sub

    ''' <summary>
    ''' Records the last edited fgChildren cell from the selection rather than from the event
    ''' arguments.
    ''' </summary>
    Private Sub fgChildren_AfterEdit(sender As Object, e As RowColEventArgs) Handles fgChildren.AfterEdit
        _UpdatedRow = fgChildren.RowSel
        _UpdatedCol = fgChildren.ColSel
    End Sub

    ''' <summary>
    ''' Keeps _CurrentRow and _Currentcol in step with fgChildren's selected cell.
    ''' </summary>
    Private Sub fgChildren_AfterRowColChange(sender As Object, e As C1.Win.C1FlexGrid.RangeEventArgs) _
        Handles fgChildren.AfterRowColChange
        _CurrentRow = fgChildren.RowSel
        _Currentcol = fgChildren.ColSel
    End Sub

    ''' <summary>
    ''' Handles edit start for both grids: gray text marks a locked row, and several table and
    ''' column pairs open a dialog instead of the inline editor. Setting e.Cancel after such a
    ''' dialog keeps the grid's own editor from opening over the value the dialog just wrote.
    ''' </summary>
    Private Sub FlexGrid_StartEdit(sender As Object, e As RowColEventArgs) Handles fgChildren.StartEdit, fg.StartEdit
        ' This local fg is whichever grid raised the event, while Me.fg below always means the
        ' form's main grid.
        Dim fg As C1FlexGrid = CType(sender, C1FlexGrid)
        ' GetCellStyle gives Nothing for a cell with no custom style, hence the check before
        ' reading ForeColor.
        Dim fgStyle As CellStyle = fg.GetCellStyle(fg.Row, fg.Col)
        If Not fgStyle Is Nothing Then
            If fgStyle.ForeColor = Color.Gray Then
                'user cannot edit this row.
                e.Cancel = True
                Exit Sub
            End If
        End If

        Select Case _sTable.ToLower
            Case "tbluser"
                Select Case fg.Cols(e.Col).Name.ToLower
                    Case "password", "userguid"
                        Dim frm As New frmResetPassword
                        frm.PartyID = GetCurrentID()
                        If frm.ShowDialog = DialogResult.OK Then
                            Dim sNewPass As String = frm.NewPassword
                            ' iUserGUID is passed to EncryptPassword; if encryption is skipped, 0
                            ' is written to the row's UserGUID.
                            Dim iUserGUID As Integer = 0
                            ' Allow encrypting password.  The user may not need to be encrypted
                            If frm.EncryptPassword Then
                                sNewPass = cPartyUser.EncryptPassword(frm.NewPassword, iUserGUID)
                            End If
                            ' The party's current password is moved into its history and stamped
                            ' with the database server's time before the new value goes into the
                            ' grid row.
                            Dim party As New cParty(CourtGlobal.Database, CourtGlobal.Globals)
                            party.Load(frm.PartyID)
                            If Not party Is Nothing Then
                                party.PushCurrentPasswordToOld()
                                party.PasswordLastModified = CourtGlobal.Database.GetCurrentDateTime
                                party.Save()
                            End If
                            fg.Rows(e.Row).Item("UserGUID") = iUserGUID
                            fg.Rows(e.Row).Item("Password") = sNewPass
                        End If
                        frm.Dispose()
                        ' Cancelled whatever the dialog result, so these columns can never be
                        ' typed into directly.
                        e.Cancel = True
                End Select
            Case "tblfielddefault"
                ' Some field-default rows are locked: required tblUser fields and
                ' tblFieldDefault's own control fields show an error and refuse the edit.
                Select Case Me.fg.Rows(e.Row).Item("FieldTableName").ToString.ToLower
                    Case "tbluser"
                        Select Case Me.fg.Rows(e.Row).Item("FieldName").ToString.ToLower
                            Case "roleid", "usercode", "usertype", "username"
                                MessageBox.Show(Me.fg.Rows(e.Row).Item("FieldName").ToString &
                                                    " is required on tblUser and cannot be changed.",
                                                Me.fg.Rows(e.Row).Item("FieldName").ToString & " Required",
                                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                                e.Cancel = True
                        End Select
                    Case "tblfielddefault"
                        Select Case Me.fg.Rows(e.Row).Item("FieldName").ToString.ToLower
                            Case "fieldreadonly", "fieldvisible", "isrequired"
                                MessageBox.Show(Me.fg.Rows(e.Row).Item("FieldName").ToString &
                                                " cannot be changed on tblFieldDefault.",
                                                Me.fg.Rows(e.Row).Item("FieldName").ToString & " Cannot Be Changed",
                                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                                e.Cancel = True
                        End Select
                End Select
                Select Case fg.Cols(e.Col).Name.ToLower
                    Case "lookupcolumns"
                        Dim frm As New frmColumnChooser
                        Dim cols As New FENRIZA.DradaNo.FENRIZAColumnCollection
                        Dim s As String = StringUtils.GetString(Me.fg.Rows(e.Row).Item("LookupColumns"))
                        ' A blank LookupColumns value keeps the new empty collection instead of
                        ' deserializing.
                        If s.Trim <> "" Then
                            cols = CType(FENRIZALib.[Shared].DeserializeXMLToObject(s, GetType(FENRIZAColumnCollection)),
                                FENRIZA.DradaNo.FENRIZAColumnCollection)
                        End If
                        cols.FormCaption = StringUtils.GetString(Me.fg.Rows(e.Row).Item("LookupCaption"))
                        Dim sSortOrder As String = StringUtils.GetString(Me.fg.Rows(e.Row).Item("LookupSortOrder"), "").Trim
                        ' Splits a trailing DESC from the sort field: "CaseNumber desc" drops its
                        ' last five characters and becomes field "CaseNumber" with a descending
                        ' direction.
                        If sSortOrder.EndsWith(" DESC", StringComparison.OrdinalIgnoreCase) Then
                            cols.DefaultSortField = sSortOrder.Substring(0, sSortOrder.Length - 5).Trim
                            cols.SortDirection = ComponentModel.ListSortDirection.Descending
                        Else
                            ' Without the suffix the whole string is the field and the direction
                            ' keeps the collection's default.
                            cols.DefaultSortField = sSortOrder
                        End If
                        frm.ColumnsCollection = cols
                        Dim sourceTable As String = StringUtils.GetString(Me.fg.Rows(e.Row).Item("LookupTable"))
                        If sourceTable <> "" Then
                            ' Left unset when LookupTable is blank.
                            frm.SourceType = CourtGlobal.DataLayer.GetClassTypeByTableName(sourceTable)
                        End If
                        frm.LookupGroupHint = StringUtils.GetString(fg.Rows(e.Row).Item("LookupGroup"))
                        If frm.ShowDialog = DialogResult.OK Then
                            fg.Rows(e.Row).Item("LookupCaption") = frm.ColumnsCollection.FormCaption
                            ' Rebuilds the sort text in the same "Field DESC" form parsed above,
                            ' so values round-trip through the dialog.
                            fg.Rows(e.Row).Item("LookupSortOrder") = frm.ColumnsCollection.DefaultSortField &
                                IIf(frm.ColumnsCollection.SortDirection = ComponentModel.ListSortDirection.Descending,
                                    " DESC", "").ToString
                            ' Stored back as XML, the same form OwnerDrawCell deserializes to show
                            ' the column list.
                            fg.Rows(e.Row).Item("LookupColumns") = FENRIZALib.[Shared].SerializeObjectToXML(
                                frm.ColumnsCollection, GetType(FENRIZAColumnCollection))
                        End If
                        ' Cancelled on both OK and Cancel, so the raw XML is never edited inline.
                        e.Cancel = True
                End Select
            ' The HTML editor replaces inline editing of Message; only a dismissed editor cancels
            ' the edit.
            Case "tblmessage", "tblnotificationtype"
                Select Case fg.Cols(e.Col).Name.ToLower
                    Case "message"
                        Dim sData As String = StringUtils.GetString(Me.fg.Rows(e.Row).Item("Message"))
                        Dim mfHTMLEditor As New frmHTMLEditor(sData)
                        If mfHTMLEditor.ShowDialog <> DialogResult.OK Then
                            e.Cancel = True
                        Else
                            Me.fg.Rows(e.Row).Item("Message") = mfHTMLEditor.msHTML
                        End If
                        mfHTMLEditor.Dispose()
                        mfHTMLEditor = Nothing
                End Select
            Case "tbldocketcode"
                Select Case fg.Cols(e.Col).Name.ToLower
                    Case "dockettext", "docketdatedefault"
                        'allow text parrsing on these fields
                        If FENRIZALib.Conversion.CBoolFromObj(fg.Cols("AutoDocket")(e.Row)) Then
                            Dim frm As New frmGeneric
                            frm.Name = "frmDocketParseText_Admin"
                            Dim ctrl As New ucDocketParseTest
                            ' The test control opens on this row's docket code, and with saving
                            ' hidden its results return only through the grid.
                            ctrl.StartDocketCodeID = FENRIZALib.Conversion.CIntFromObj(fg.Cols("DocketCodeID")(e.Row))
                            ctrl.ShowSave = False
                            frm.MainContainer.Controls.Add(ctrl)
                            If frm.ShowDialog = DialogResult.OK Then
                                ' On OK both columns are overwritten from the control, whichever
                                ' of the two was clicked.
                                fg.Cols("DocketText")(e.Row) = ctrl.txtEvaluate.Text
                                fg.Cols("DocketDateDefault")(e.Row) = ctrl.txtDocketdateDefault.Text
                            End If
                            frm.Dispose()
                        End If
                End Select
            Case "tbljudgedockethighlight"
                Select Case fg.Cols(e.Col).Name.ToLower
                    Case "highlightargb"
                        ' Only an ID already in the global highlight collection opens the colour
                        ' picker; the edit is cancelled either way.
                        If CourtGlobal.Globals.JudgeDocketHighlights.Contains(GetCurrentID) Then
                            Dim cd As New ColorDialog
                            If cd.ShowDialog = DialogResult.OK Then
                                Dim judgeDocketHighlight As cJudgeDocketHighlight = CourtGlobal.Globals.JudgeDocketHighlights(GetCurrentID)
                                judgeDocketHighlight.HighlightArgb = cd.Color.ToArgb
                                ' The colour is saved on the highlight object right away, apart
                                ' from any save of the grid.
                                judgeDocketHighlight.Save()

                                'new value set highlight color
                                fg.Rows(e.Row).Item(e.Col) = judgeDocketHighlight.HighlightArgb
                                ' Repaints the cell in the chosen colour; OwnerDrawCell shows its
                                ' value as hex.
                                SetCellColor(e.Row, e.Col, judgeDocketHighlight)
                            End If
                        End If
                        e.Cancel = True
                End Select
            Case "tblautodocketfield", "tblautotaskfield", "tblautocompliancefield", "tblautoalertfield", "tblautofeefield", "tblautoemailfield"
                Select Case fg.Cols(e.Col).Name.ToLower
                    Case "fieldname"
                        Dim sTableName As String = fg.Rows(e.Row).Item("FieldTableName").ToString
                        ' Field selection needs the row's FieldTableName; without it a message is
                        ' shown and the edit is not cancelled, so the inline editor still opens.
                        If sTableName.Length > 0 Then
                            Using frm As New frmSelectFields(sTableName, fg.Rows(e.Row).Item(e.Col).ToString)
                                frm.SelectionMode = SelectionModeEnum.ListBox
                                If frm.ShowDialog = DialogResult.OK Then
                                    fg.Rows(e.Row).Item(e.Col) = frm.FieldString
                                End If
                            End Using
                            e.Cancel = True
                        Else
                            MessageBox.Show("Please input FieldTableName.")
                        End If
                End Select
            Case "tblcourttype"
                Select Case fg.Cols(e.Col).Name.ToLower
                    Case "defaultstoragecontainerid"
                        Dim iContainerID As Integer = 0
                        Using frm As New frmSelectContainer
                            If frm.ShowDialog = DialogResult.OK Then
                                iContainerID = frm.SelectedContainer.StorageContainerID
                                ' The chosen container's ID is written as text; cancelling the
                                ' dialog leaves the old value.
                                fg.Rows(e.Row).Item(e.Col) = iContainerID.ToString
                            End If
                        End Using
                        e.Cancel = True
                    ' Shows a notice only; the edit itself goes ahead.
                    Case "allowdispsonnullpros"
                        MessageBox.Show(
                            "This field has been depricated.  Please use Prosecutor Final Actions and Lookup.CourtActionTaken for this functionality.",
                            "Depricated Field", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Select
            Case "tblstatute"
                ' Maps the clicked column to a lookup collection; any other column leaves the name
                ' empty and is edited inline.
                Dim sCollectionName As String = String.Empty
                Select Case fg.Cols(e.Col).Name.ToLower
                    Case "allowedoffenseactivity"
                        sCollectionName = "OffenseActivity"
                    Case "alloweddrugtype"
                        sCollectionName = "DrugType"
                End Select
                If sCollectionName.Length > 0 Then
                    Using frm As New frmSelectLookups(sCollectionName)
                        ' The row's current codes are preselected in the dialog, and the result
                        ' replaces them on OK.
                        frm.SelectedCodes = FENRIZALib.Conversion.StringFromObject(fg.Rows(e.Row).Item(e.Col))
                        If frm.ShowDialog = DialogResult.OK Then
                            fg.Rows(e.Row).Item(e.Col) = frm.SelectedCodes
                        End If
                    End Using
                    e.Cancel = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Changes only the text drawn for a cell; the underlying values stay untouched.
    ''' CourtGlobal.SuppressBGUIUpdates is raised for the length of the handler.
    ''' </summary>
    Private Sub fg_OwnerDrawCell(sender As Object, e As OwnerDrawCellEventArgs) Handles fg.OwnerDrawCell
        CourtGlobal.SuppressBGUIUpdates = True
        If String.Compare(_sTable, "tbluser", True) = 0 Then
            Dim c As Column = fg.Cols(e.Col)
            ' Checking against Rows.Fixed keeps the header caption unmasked.
            If e.Row >= fg.Rows.Fixed AndAlso (String.Compare(c.Name, "password", True) = 0) Then
                ' Always eight asterisks, so the stored password's length is hidden too.
                e.Text = New String("*"c, 8)
            End If
        ElseIf String.Compare(_sTable, "tblfielddefault", True) = 0 Then
            Dim c As Column = fg.Cols(e.Col)
            If e.Row >= fg.Rows.Fixed AndAlso String.Compare(c.Name, "lookupcolumns", True) = 0 Then
                Dim s As String = StringUtils.GetString(fg.Cols(e.Col)(e.Row))
                If s.Trim = "" Then
                    e.Text = "(None)"
                Else
                    Try
                        Dim cols As FENRIZAColumnCollection = CType(FENRIZALib.[Shared].DeserializeXMLToObject(s, GetType(FENRIZAColumnCollection)),
                                                                FENRIZA.DradaNo.FENRIZAColumnCollection)
                        ' Shows the collection's ToString form rather than its XML.
                        e.Text = Convert.ToString(cols)
                    Catch ex As Exception
                        ' Unreadable XML is shown as an error inside the cell instead of throwing
                        ' during painting.
                        e.Text = ("(Err: " & ex.Message) & ")"
                    End Try
                End If
            End If
        ElseIf String.Compare(_sTable, "tbljudgedockethighlight", True) = 0 Then
            Dim c As Column = fg.Cols(e.Col)
            If e.Row >= fg.Rows.Fixed AndAlso String.Compare(c.Name, "highlightargb", True) = 0 Then
                ' Masks off the alpha byte and shows six hex digits: an ARGB of -16776961
                ' (FF0000FF) is drawn as "0000FF".
                e.Text = $"{FENRIZALib.Conversion.CIntFromObj(e.Text) And &HFFFFFF:X6}"
            End If
        ElseIf String.Compare(_sTable, "tblsetting", True) = 0 AndAlso e.Col = fg.Cols.IndexOf("SettingValue") AndAlso
            FENRIZALib.Conversion.CStrFromObj(fg.Rows(e.Row)("SettingKey")).ToLower = "smtppassword" Then
            ' The SMTP password setting is drawn as five asterisks whatever its length.
            e.Text = "*****"
        End If
        CourtGlobal.SuppressBGUIUpdates = False
    End Sub

    ''' <summary>
    ''' For tblUser the shared text editor masks input in the password column and unmasks it
    ''' elsewhere.
    ''' </summary>
    Private Sub fg_SetupEditor(sender As Object, e As RowColEventArgs) Handles fg.SetupEditor
        If String.Compare(_sTable, "tbluser", True) = 0 AndAlso TypeOf fg.Editor Is TextBox Then
            Dim tb As TextBox = CType(fg.Editor, TextBox)
            If tb IsNot Nothing Then
                If String.Compare(fg.Cols(e.Col).Name, "password", True) = 0 Then
                    ' A WinForms TextBox ignores PasswordChar when multiline, so Multiline is
                    ' turned off first.
                    tb.Multiline = False
                    tb.PasswordChar = "*"c
                Else
                    ' Resetting the mask keeps it from carrying over to other columns that use the
                    ' same editor.
                    tb.PasswordChar = ControlChars.NullChar
                End If
            End If
        End If
    End Sub

#Region "category filter tree"

    ''' <summary>
    ''' The getter reads only the splitter, while the setter shows or hides the splitter and the
    ''' filter panel together.
    ''' </summary>
    Public Property FilterVisible() As Boolean
        Get
            Return splCategorySplitter.Visible
        End Get
        Set(value As Boolean)
            splCategorySplitter.Visible = value
            pnlCategoryFilter.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds the category tree from the distinct values of the _sActiveFilter field in _sTable
    ''' and returns False if loading fails. SuspendLayout and BeginUpdate are balanced by EndUpdate
    ''' and ResumeLayout on both the failure and the success path.
    ''' </summary>
    Protected Function FillFilterTree() As Boolean
        tvCategoryFilter.SuspendLayout()
        tvCategoryFilter.Tree.BeginUpdate()
        tvCategoryFilter.Clear()

        ' The root caption comes from the active query's AllText control value, falling back to
        ' "(All)" when blank.
        Dim s As String = _ActiveQuery.GetProgramControlValue("AllText")
        If s.Trim = "" Then
            s = "(All)"
        End If
        tvCategoryFilter.RootName = s
        Try
            tvCategoryFilter.AddCategory(CourtGlobal.DataLayer.GetDistinctListOfFieldInTable(_sActiveFilter, _sTable))
        Catch ex As Exception
            ' A load failure is logged as a warning and reported through the False return instead
            ' of being raised.
            CourtGlobal.LogMessage("Could Not Load Filter Tree: " & ex.Message, ex, TraceEventType.Warning, False)
            tvCategoryFilter.Tree.EndUpdate()
            tvCategoryFilter.ResumeLayout(True)
            Return False
        End Try
        tvCategoryFilter.Tree.EndUpdate()
        tvCategoryFilter.ResumeLayout(True)
        Return True
    End Function

#End Region

End Class
