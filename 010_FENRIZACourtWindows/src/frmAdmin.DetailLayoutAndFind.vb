' Drives the admin form's detail dialogs, per-user column layouts, cell styles, text search and
' keyboard clipboard commands for the parent grid fg and the child grid fgChildren. Table names
' are expected to carry a three-character prefix. Dropping it and appending ID gives the key
' column, which ShowDetail and ShowNotificationType make the DataTable primary key so Rows.Find
' can locate the selected record before a modal editor opens. After the editor closes, ShowDetail
' reloads data for new records through GetData and BindGrid and reselects rows by ID. SaveLayout
' and LoadLayout share one per-user file format, and DoFindNext keeps its last hit in _FindRowCol.
Imports FENRIZA.Core
Imports C1.Win.C1FlexGrid
Imports FENRIZA.SharedRemoting

Partial Public Class frmAdmin
	Inherits FENRIZA.DradaNo.FENRIZAForm
    Implements ICourtWinForm

    ''' <summary>
    ''' Treats the current cell of FlexGrid as editable unless the cell has no style of its own or
    ''' its style paints text gray; gray fore color is the only lock marker checked here.
    ''' </summary>
    Private Function CellEditable() As Boolean
        If FlexGrid Is Nothing Then Return False

        Dim cr As CellRange
		Dim cs As CellStyle

		cr = FlexGrid.GetCellRange(FlexGrid.Row, FlexGrid.Col)
		cs = cr.Style
		If cs Is Nothing Then
			Return False
		ElseIf cs.ForeColor = Color.Gray Then
			Return False
		Else
			Return True
		End If
	End Function

	''' <summary>
	''' Looks up the field default for the focused grid's table, keyed on the table name minus its
	''' first three characters plus ID (tblCourt gives CourtID). Without a stored default, the
	''' parent or child helper decides. Table names shorter than three characters make Substring
	''' throw.
	''' </summary>
	Private Function GetSelectedTableIDFieldName() As String
		Dim sTable As String = _sTable
		If fgChildren.Focused = True Then
			sTable = _sChildTable
		End If

		Dim cFieldDefault As Business.cFieldDefault
        cFieldDefault = CourtGlobal.Globals.FieldDefaults_GetByTableNameFieldName(sTable, sTable.Substring(3) & "ID")

		If cFieldDefault IsNot Nothing Then Return cFieldDefault.FieldName

		If fgChildren.Focused = True Then
			Return GetChildTableIDFieldName()
		Else
			Return GetParentTableIDFieldName()
		End If

	End Function

	''' <summary>
	''' Uses the same lookup as GetSelectedTableIDFieldName but returns the prompt text. It falls
	''' back to the derived column name itself, e.g. CourtID for tblCourt.
	''' </summary>
	Private Function GetTableIDFieldQuestion() As String
		Dim sTable As String = _sTable
		If fgChildren.Focused = True Then
			sTable = _sChildTable
		End If

		Dim cFieldDefault As Business.cFieldDefault
        cFieldDefault = CourtGlobal.Globals.FieldDefaults_GetByTableNameFieldName(sTable, sTable.Substring(3) & "ID")

		If cFieldDefault IsNot Nothing Then Return cFieldDefault.FieldQuestion

		Return sTable.Substring(3) & "ID"
	End Function

	''' <summary>
	''' Returns True only when the detail dialog closes with OK. When no row is found it shows a
	''' message and returns False without opening a dialog.
	''' </summary>
	Private Function ShowDetail(Optional pbChild As Boolean = False, Optional pbNewRecord As Boolean = False) As Boolean

		Dim dsUse As DataSet = dsAdmin
		Dim dr As DataRow = Nothing
		Dim iID As Integer = 0
		Dim sTable As String = _sTable
		Dim iCurID As Integer = 0


		If pbChild = True Then
			dsUse = dsChildren
			sTable = _sChildTable
		End If

		If pbNewRecord = True Then
			' A new row is built from a clone of the dataset, so it carries the schema but is not
			' part of the bound table.
			dr = dsUse.Clone.Tables(0).NewRow
			If pbChild = True Then
				iID = GetCurrentChildID()
				' The new child row is pre-filled with the parent's ID in the column named after
				' the parent table, linking it to the selected parent record.
				dr(_sTable.Substring(3) & "ID") = GetCurrentID()
			End If
		Else
			iID = GetCurrentID()
			If pbChild = True Then
				iID = GetCurrentChildID()
			End If
			' Rows.Find needs a primary key on the table (the data layer's tables carry none): the ID
			' column is made the key. A missing ID gives Nothing and the message below.
			If dsUse.Tables(0).PrimaryKey.Length = 0 Then dsUse.Tables(0).PrimaryKey = {dsUse.Tables(0).Columns(sTable.Substring(3) & "ID")}
			dr = dsUse.Tables(0).Rows.Find(iID)
		End If

        If dr Is Nothing Then
            MessageBox.Show("Please select a row before viewing detail.", "Cannot View Detail", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Else

            Dim frm As New frmAdminDetail(sTable, iID, dr, pbNewRecord)

            Dim diagRes As DialogResult = frm.ShowDialog

            ' The parent ID is read before any reload so the parent row can be selected again
            ' afterwards.
            iCurID = GetCurrentID()

            Dim Row As Integer = 0

            ' Only new records trigger a full reload and rebind; dialogs on an existing row cause
            ' no reload here.
            If diagRes = System.Windows.Forms.DialogResult.OK Then
                If pbNewRecord = True Then
                    GetData()
                    BindGrid()
                End If
            End If

            ' For the judge docket highlight table, the HighlightArgb cell of the current parent
            ' row is repainted from the global highlight list after every dialog close, whatever
            ' the result.
            If _sTable.ToLower = "tbljudgedockethighlight" Then
                Dim Col As Integer

                Row = fg.Row
                Col = fg.Cols("HighlightArgb").Index
                SetCellColor(Row, Col, Globals.JudgeDocketHighlights(GetCurrentID))
            End If

			' An ID above zero means there is a record to select. FindRow searches column 1 from
			' row 1 for a case-insensitive whole-text match with wrap-around and returns -1 when
			' absent, hence the Row > 0 tests.
			If frm.ID > 0 Then

                If pbChild = True Then
					' The parent row is reselected first, then the child row is searched in
					' fgChildren.
					Row = fg.FindRow(iCurID.ToString, 1, 1, False, True, True)
                    If Row > 0 Then fg.Select(Row, 1, True)

                    Row = fgChildren.FindRow(frm.ID.ToString, 1, 1, False, True, True)
                    If Row > 0 Then fgChildren.Select(Row, 1, True)
                Else
                    Row = fg.FindRow(frm.ID.ToString, 1, 1, False, True, True)
					If Row > 0 Then fg.Select(Row, 1, True)
                End If
            End If

			ShowDetail = IIf(diagRes = System.Windows.Forms.DialogResult.OK, True, False)
			frm.Dispose()
			frm = Nothing
        End If
    End Function

    ''' <summary>
    ''' Always edits a row of the parent dataset in frmEditNotificationType. When no row matches the
    ''' current ID, dr stays Nothing and the dialog receives Nothing.
    ''' </summary>
    Private Sub ShowNotificationType(Optional pbChild As Boolean = False, Optional pbNewRecord As Boolean = False)

        Dim dsUse As DataSet = dsAdmin
        Dim dr As DataRow = Nothing
        Dim iID As Integer = 0
        Dim sTable As String = _sTable
        Dim iCurID As Integer = 0

        iID = GetCurrentID()
        ' Uses the same primary-key setup as ShowDetail so Rows.Find can look up the current ID.
        If dsUse.Tables(0).PrimaryKey.Length = 0 Then dsUse.Tables(0).PrimaryKey = {dsUse.Tables(0).Columns(sTable.Substring(3) & "ID")}
        dr = dsUse.Tables(0).Rows.Find(iID)

        Dim frm As New frmEditNotificationType(sTable, iID, dr, pbNewRecord)

        Dim diagRes As DialogResult = frm.ShowDialog
        frm.Dispose()
        ' A new type is stored with no row of the grid behind it, so the list is read again.
        If diagRes = System.Windows.Forms.DialogResult.OK AndAlso dr Is Nothing Then
            GetData()
            BindGrid()
        End If

    End Sub

    ''' <summary>
    ''' Restores the widths, visibility and order of one grid's columns from the per-user file
    ''' SaveLayout writes. Each line is name|width|index, with -100 as the width meaning hidden. A
    ''' read or parse error goes to ShowError, and the rest of the file is skipped.
    ''' </summary>
    Private Sub LoadLayout(Optional ByVal bChildTable As Boolean = False)
		Dim fg As C1FlexGrid
        Dim sFGName As String = String.Empty

        If bChildTable = False Then
			fg = Me.fg
            sFGName = _sTable
        Else
			fg = Me.fgChildren
            sFGName = _sChildTable
        End If

        If fg Is Nothing Or sFGName = "" Then Exit Sub

        Dim sDataFolder As String = Globals.AppDataFolder & "UserData\"

		If IO.File.Exists(sDataFolder & CurrentUser.UserLogin & "_FrmAdmin_" & sFGName & ".xml") Then
            Dim sr As IO.StreamReader = Nothing
            Try
				sr = New IO.StreamReader(sDataFolder & CurrentUser.UserLogin & "_FrmAdmin_" & sFGName & ".xml")
                Dim strRead As String = sr.ReadLine
                Dim colLayout As New Collection
                Dim colNewOrder As Collection
                ' ReadLine gives Nothing at end of file, which VB compares equal to "", so the
                ' loop also stops at the first blank line.
                Do While strRead <> ""
                    Dim args() As String
                    args = Split(strRead, "|")
					Dim iIndex As Integer
					Dim sAdd As String = String.Empty
                    For Each col As Column In fg.Cols
                        If col.Name = args(0) Then
                            ' Lines naming no current column are ignored. iIndex takes the width
                            ' text by implicit conversion.
                            iIndex = args(1)
                            If iIndex = -100 Then
                                col.Visible = False
                            Else
                                col.Width = iIndex
                            End If
                            ' A column already at its saved position is not queued. Other columns
                            ' are queued as name|savedIndex for reordering.
                            If col.Index = CInt(args(2)) Then
                                Exit For
                            End If
                            sAdd = col.Name & "|" & args(2)
                            Exit For
                        End If
                    Next
                    If sAdd <> "" Then
                        colLayout.Add(sAdd)
                    End If
                    strRead = sr.ReadLine
                Loop
                Dim iIndex1 As Integer

                colNewOrder = New Collection

                If colLayout.Count >= 1 Then
                    ' This is a selection sort: each pass takes the entry with the largest saved
                    ' index, so colNewOrder ends in descending index order. For example, queued
                    ' A|2, B|5, C|3 come out as B|5, C|3, A|2.
                    Do Until colLayout.Count = 1
                        Dim sSmall As String = colLayout.Item(1).ToString
                        Dim iSmall As Integer = 1
                        For iIndex1 = 1 To colLayout.Count
                            Dim argsTemp() As String = Split(colLayout.Item(iIndex1).ToString, "|")
                            Dim argsSmall() As String = Split(sSmall, "|")
                            If CInt(argsTemp.GetValue(1)) > CInt(argsSmall.GetValue(1)) Then
                                sSmall = colLayout.Item(iIndex1).ToString
                                iSmall = iIndex1
                            End If
                        Next
                        colNewOrder.Add(sSmall)
                        colLayout.Remove(iSmall)
                    Loop
                    colNewOrder.Add(colLayout.Item(1))

                    Dim iIndex2 As Integer
                    For iIndex2 = 1 To colNewOrder.Count
                        Dim args() As String = Split(colNewOrder.Item(iIndex2).ToString, "|")
                        Try
                            ' Each queued column is moved to its saved index. A failing move, such
                            ' as an index past the column count, is swallowed so the remaining
                            ' moves still run.
                            fg.Cols.Move(fg.Cols.IndexOf(args.GetValue(0).ToString), CInt(args.GetValue(1)))
                        Catch
                        End Try
                    Next
                End If

                colLayout = Nothing
                colNewOrder = Nothing
			Catch ex As Exception
				ShowError(ex, "")
			Finally
				If sr IsNot Nothing Then
					sr.Close()
					sr.Dispose()
					sr = Nothing
				End If
			End Try
        End If
    End Sub


	''' <summary>
	''' Writes every column of the chosen grid, fixed ones included, as name|width|index lines
	''' separated by line feeds. Hidden columns store -100 instead of a width so LoadLayout can hide
	''' them. Nothing is written when _bSaveLayout is off or no data layer or user is present.
	''' Despite the .xml name, the content is plain text.
	''' </summary>
	Private Sub SaveLayout(Optional ByVal bChildTable As Boolean = False)
		Dim fg As C1FlexGrid
		Dim sFGName As String = String.Empty
		Dim sb As Text.StringBuilder

		If _bSaveLayout = False OrElse DataLayer Is Nothing OrElse CurrentUser Is Nothing Then
			Exit Sub
		End If

		If bChildTable = False Then
			fg = Me.fg
			sFGName = _sTable
		Else
			fg = Me.fgChildren
			sFGName = _sChildTable
		End If

		sb = New Text.StringBuilder

		For Each col As C1.Win.C1FlexGrid.Column In fg.Cols
			Dim sbLine As New Text.StringBuilder
			sbLine.Append(col.Name)
			sbLine.Append("|")
			If col.Visible = False Then
				sbLine.Append("-100")
			Else
				sbLine.Append(col.Width)
			End If
			sbLine.Append("|")
			sbLine.Append(col.Index.ToString)
			sbLine.Append(ControlChars.Lf)
			sb.Append(sbLine.ToString)
		Next
		' Written where LoadLayout reads it.
		IO.Directory.CreateDirectory(Globals.AppDataFolder & "UserData\")
		IO.File.WriteAllText(Globals.AppDataFolder & "UserData\" & CurrentUser.UserLogin & "_FrmAdmin_" & sFGName & ".xml", sb.ToString)

	End Sub

    ''' <summary>
    ''' Builds named cell styles for the settings grid and assigns one to each SettingValue cell,
    ''' looked up by the lowercased SettingDataType text. Types with no matching style leave the
    ''' cell unchanged.
    ''' </summary>
    Private Sub ApplytblSettingsStyles()
        Dim c1s As CellStyle
        Dim cr As CellRange
    
        'One time only styles

        c1s = fg.Styles.Add("Boolean")
        c1s.DataType = Type.GetType("System.Boolean")
        c1s.TextAlign = TextAlignEnum.LeftTop

        c1s = fg.Styles.Add("Int32")
        c1s.DataType = Type.GetType("System.Int32")
        c1s.TextAlign = TextAlignEnum.LeftTop

        c1s = fg.Styles.Add("Integer")
        c1s.DataType = Type.GetType("System.Int32")
        c1s.TextAlign = TextAlignEnum.LeftTop

        c1s = fg.Styles.Add("Decimal")
        c1s.DataType = Type.GetType("System.Decimal")
        c1s.TextAlign = TextAlignEnum.LeftTop

        c1s = fg.Styles.Add("String")
        c1s.DataType = Type.GetType("System.String")
        c1s.TextAlign = TextAlignEnum.LeftTop

        c1s = fg.Styles.Add("Date")
        c1s.Format = "MM/dd/yyyy"
        c1s.DataType = Type.GetType("System.DateTime")

        c1s = fg.Styles.Add("DateTime")
        c1s.Format = "MM/dd/yyyy h:mm:ss tt"
        c1s.DataType = Type.GetType("System.DateTime")

        ' The password style derives from Normal and edits through _passwordEditor, which masks
        ' input with asterisks.
        _passwordEditor.PasswordChar = "*"c
        If fg.Styles.Contains("password") = False Then
            c1s = fg.Styles.Add("password", "Normal")
            c1s.Editor = _passwordEditor
            c1s.DataType = Type.GetType("System.String")
        End If

        cr = Nothing
        For Each rw As Row In fg.Rows
            ' Row 0 is the header and holds no setting.
            If rw.Index <> 0 Then
                c1s = fg.Styles(rw("SettingDataType").ToString.ToLower)
                If c1s IsNot Nothing Then
                    cr = fg.GetCellRange(rw.Index, fg.Cols("SettingValue").Index)
                    cr.Style = c1s
                End If
                ' The SMTP password row gets the masking style after the type-based style, so
                ' masking wins whatever its data type.
                If FENRIZALib.Conversion.CStrFromObj(rw("SettingKey")).ToLower = "smtppassword" Then
                    fg.SetCellStyle(rw.Index, fg.Cols.IndexOf("SettingValue"), fg.Styles("password"))
                End If
            End If
        Next
	End Sub

	''' <summary>
	''' The read-only marker goes on a second line of the form text.
	''' </summary>
	Public Sub UpdateTopTab()
		Me.Text = "Admin > " + _ActiveQuery.Description
		If [ReadOnly] = True Then
			Me.Text &= vbNewLine & "(Read Only)"
		End If
	End Sub

	''' <summary>
	''' A zero ARGB resets the cell to Normal. Otherwise a style named after the row number is
	''' created or reused (row 4 uses style "4"), so each row keeps its own background color.
	''' </summary>
	Private Sub SetCellColor(piRow As Integer, piCol As Integer, ByRef pcJudgeDocketHighlight As Business.cJudgeDocketHighlight)
        If pcJudgeDocketHighlight.HighlightArgb = 0 Then
            fg.SetCellStyle(piRow, piCol, "Normal")
        Else
            Dim cs As CellStyle

            cs = fg.Styles(piRow.ToString)

            If cs Is Nothing Then
                cs = fg.Styles.Add(piRow.ToString)
            End If

            cs.BackColor = Color.FromArgb(pcJudgeDocketHighlight.HighlightArgb)

            fg.SetCellStyle(piRow, piCol, cs)
        End If
	End Sub


    ''' <summary>
    ''' Copies the selected parent row and at once pastes it through ClipboardPasteFGRow.
    ''' </summary>
    Private Sub btnCopy_Click(sender As System.Object, e As System.EventArgs) Handles btnCopy.Click
        ClipboardCopyFGRow()
        ClipboardPasteFGRow()
    End Sub

    ''' <summary>
    ''' Copies from fgChildren, then pastes through the same ClipboardPasteFGRow the parent button
    ''' uses.
    ''' </summary>
    Private Sub btnCopyChild_Click(sender As System.Object, e As System.EventArgs) Handles btnCopyChild.Click
		ClipboardCopyFGChildrenRow()
        ClipboardPasteFGRow()
    End Sub

    Private Sub btnFind_Click(sender As System.Object, e As System.EventArgs) Handles btnFind.Click
        DoFindNext()
    End Sub

    ''' <summary>
    ''' Searches fg for the next cell whose displayed text contains txtFind, ignoring case and
    ''' skipping any column named sort. The search starts just right of the current cell and wraps
    ''' around once. On a hit, the cell becomes current, is stored in _FindRowCol and the grid gets
    ''' focus; otherwise a message is shown. Returns False for empty search text.
    ''' </summary>
    Public Function DoFindNext() As Boolean

        If txtFind.Text = "" Then
            Return False
        End If

        Application.UseWaitCursor = True

        Dim blnFound As Boolean = False

        _FindRowCol.X = Me.fg.Col
        _FindRowCol.Y = Me.fg.Row
        ' Take a current cell at row 3, column 5 of 6 columns: iScanCol becomes 6, past the end,
        ' so the scan starts at the first non-fixed column of row 4. Past the last row, it wraps
        ' to the first data row.
        Dim iScanCol As Integer = _FindRowCol.X + 1
        Dim iScanRow As Integer = _FindRowCol.Y
        If iScanCol >= Me.fg.Cols.Count Then
            iScanCol = Me.fg.Cols.Fixed
            iScanRow += 1
        End If
        If iScanRow >= Me.fg.Rows.Count Then
            iScanRow = Me.fg.Rows.Fixed
        End If
        If iScanRow < Me.fg.Rows.Fixed Then iScanRow = Me.fg.Rows.Fixed
        If iScanCol < Me.fg.Cols.Fixed Then iScanCol = Me.fg.Cols.Fixed

        For iRow As Integer = iScanRow To Me.fg.Rows.Count - 1
            For iCol As Integer = iScanCol To Me.fg.Cols.Count - 1
                If Me.fg.Cols(iCol).Name.ToLower <> "sort" AndAlso FENRIZALib.StringUtils.GetString(Me.fg.GetDataDisplay(iRow, iCol), "").ToLower.Contains(txtFind.Text.ToLower) Then
                    Me.fg.Row = iRow
                    Me.fg.Col = iCol
                    _FindRowCol.X = iCol
                    _FindRowCol.Y = iRow
                    blnFound = True
                    Exit For
                End If
            Next
            If blnFound = True Then
                Exit For
            End If
            ' Every row after the starting one is scanned from its first non-fixed column.
            iScanCol = Me.fg.Cols.Fixed
        Next

        If Not blnFound Then
            ' This wrap-around pass runs from the first data row through the start row across all
            ' columns, so cells before the start position, the current cell included, are checked
            ' last.
            For iRow As Integer = Me.fg.Rows.Fixed To iScanRow
                For iCol As Integer = Me.fg.Cols.Fixed To Me.fg.Cols.Count - 1
                    If Me.fg.Cols(iCol).Name.ToLower <> "sort" AndAlso FENRIZALib.StringUtils.GetString(Me.fg.GetDataDisplay(iRow, iCol), "").ToLower.Contains(txtFind.Text.ToLower) Then
                        Me.fg.Row = iRow
                        Me.fg.Col = iCol
                        _FindRowCol.X = iCol
                        _FindRowCol.Y = iRow
                        blnFound = True
                        Exit For
                    End If
                Next
                If blnFound = True Then
                    Exit For
                End If
            Next
        End If


		If blnFound = True Then
			fg.Focus()
		Else
            ' The wait cursor is cleared before the message box so it is not shown while the
            ' message is open.
            Application.UseWaitCursor = False
			MessageBox.Show("Search text """ + txtFind.Text + """ not found.", "Search Text Not Found", MessageBoxButtons.OK, MessageBoxIcon.Information)
		End If
		Application.UseWaitCursor = False

        Return blnFound

    End Function

	''' <summary>
	''' In read-only mode every key is swallowed, copy shortcuts and F7 included. KeyData must equal
	''' the combination exactly: Ctrl+Alt+C copies the row, Ctrl+Alt+Shift+C the whole parent table,
	''' and Ctrl+V pastes. F7 opens the audit view and leaves the key unhandled.
	''' </summary>
	Private Sub fg_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles fg.KeyDown
		If [ReadOnly] Then
			e.Handled = True
			Exit Sub
		End If

		Select Case e.KeyData
			Case Keys.C Or Keys.Control Or Keys.Alt
				ClipboardCopyFGRow()
				e.Handled = True
			Case Keys.C Or Keys.Control Or Keys.Alt Or Keys.Shift
				ClipboardCopyAllParent()
				e.Handled = True
			Case Keys.V Or Keys.Control
				ClipboardPasteFGRow()
				e.Handled = True
			Case Keys.F7
				ViewAudit(True)
			Case Else
		End Select
	End Sub

	Private Sub txtFind_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtFind.KeyDown
		Select Case e.KeyData
			' Enter repeats the search. Each search starts right of the current cell, so pressing
			' Enter again steps to the next match.
			Case Keys.Enter
				DoFindNext()
				e.Handled = True
		End Select
	End Sub

	''' <summary>
	''' Copies the whole first table of the DataSet behind bsAdmin rather than grid cells. The cast
	''' throws if the binding source holds anything other than a DataSet.
	''' </summary>
	Public Sub ClipboardCopyAllParent()
        Dim dt As DataTable
        dt = CType(bsAdmin.DataSource, DataSet).Tables(0)
		CopyDatatabletoClipboard(dt)
	End Sub
End Class
