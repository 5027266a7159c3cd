' Paints the column header strip above the check list and builds and runs the check searches for
' this form. The header can be painted from configurable field defaults, where hidden columns take
' no space, or from a fixed layout; both set the scrollable width of sc1.Panel1 to match. SQL
' builds the query for unprinted checks on one account or on all active accounts and also sets the
' window title. A typed search goes GetSearchInfo, then ValidateSearchValues, then CreateSql, then
' FilterResults. Both of the last two steps read and rewrite the shared pipe-delimited strings in
' ListOfSearchFields.
Imports System.Text
Imports System.Globalization
Imports FENRIZA.Court.Business
Imports System.Collections.Generic
Imports CourtGlobal
Imports FENRIZALib
Imports FENRIZA.Court.Data
Imports FENRIZA.Shared

Partial Public Class frmChecks
    Inherits FENRIZA.DradaNo.FENRIZAForm

	''' <summary>
	''' Lays out headers left to right in a fixed column order, looking up each field's default
	''' under the "frmChecks" table name. A column is drawn only if its default exists and
	''' FieldVisible is true, and only then does offsetX grow, so a hidden column lets every later
	''' caption shift left into its place.
	''' </summary>
	Private Sub pnlHeader_Paint_WithFieldDefaults(ByVal fds As cFieldDefaults, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim tableName As String = "frmChecks"

        Dim fdString As cFieldDefault
        Dim gradientBackStart As Color = Color.FromArgb(255, 239, 156, 33)
        Dim gradientBackEnd As Color = Color.FromArgb(255, 250, 226, 142)
        Dim rectangle As New Rectangle(Me.pnlHeader.Location, Me.pnlHeader.Size)
        Dim offsetX As Integer = 0
        ' Left margin before the first caption. It is added to every caption's x position and once
        ' more to the final scroll width.
        Dim gap As Integer = 40
        Dim createdWidth As Integer = 65
        Dim reconciledWidth As Integer = 85
        Dim printedWidth As Integer = 90
        Dim checkNbrWidth As Integer = 100
        Dim statusWidth As Integer = 120
        Dim reissueIDWidth As Integer = 76
        Dim recipientWidth As Integer = 220
        Dim addressWidth As Integer = 280
        Dim amountWidth As Integer = 58
        Dim reasonWidth As Integer = 280
        Dim lawFirmWidth As Integer = 220
        Dim transTypeWidth As Integer = 100
        Dim rect As Rectangle
        Dim pnt As Point

        Dim font As New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point)
        Dim strFmt As New StringFormat()
        strFmt.FormatFlags = StringFormatFlags.NoWrap
        strFmt.Trimming = StringTrimming.EllipsisWord
        strFmt.Alignment = StringAlignment.Near
        strFmt.LineAlignment = StringAlignment.Center
        ' Amount captions are right-aligned and sit on the bottom of their box, so they line up
        ' with right-aligned money values rather than with the left-aligned text columns.
        Dim strFmtAmount As New StringFormat()
        strFmtAmount.FormatFlags = StringFormatFlags.NoWrap
        strFmtAmount.Trimming = StringTrimming.EllipsisWord
        strFmtAmount.Alignment = StringAlignment.Far
        strFmtAmount.LineAlignment = StringAlignment.Far
        Dim graphics As Graphics = e.Graphics
            ' The gradient runs from the panel's bottom edge (start colour) up to its top edge
            ' (end colour) and fills the whole header before any text is drawn.
            Dim shadingBrush As New System.Drawing.Drawing2D.LinearGradientBrush(New Point(0, Me.pnlHeader.Height), New Point(0, 0), gradientBackStart, gradientBackEnd)
            graphics.FillRectangle(shadingBrush, rectangle)

            ' Each block below follows the same pattern. It draws GridColumnName in a
            ' 13-pixel-high box at x = offsetX + gap, then advances offsetX by that column's
            ' width. If CreateDate is hidden, ReconcileDate is drawn at x = 40 instead of 105.
            fdString = fds.GetByTableNameFieldName(tableName, "CreateDate")
            If fdString IsNot Nothing Then
                If fdString.FieldVisible Then
                    pnt = New Point(offsetX + gap, 4)
                    rect = New Rectangle(pnt, New Size(createdWidth, 13))
                    graphics.DrawString(fdString.GridColumnName, font, Brushes.Black, rect, strFmt)
                    fdString = Nothing
                    offsetX += createdWidth
                End If
            End If

            fdString = fds.GetByTableNameFieldName(tableName, "ReconcileDate")
            If fdString IsNot Nothing Then
                If fdString.FieldVisible Then
                    pnt = New Point(offsetX + gap, 4)
                    rect = New Rectangle(pnt, New Size(reconciledWidth, 13))
                    graphics.DrawString(fdString.GridColumnName, font, Brushes.Black, rect, strFmt)
                    fdString = Nothing
                    offsetX += reconciledWidth
                End If
            End If

            fdString = fds.GetByTableNameFieldName(tableName, "PrintDate")
            If fdString IsNot Nothing Then
                If fdString.FieldVisible Then
                    pnt = New Point(offsetX + gap, 4)
                    rect = New Rectangle(pnt, New Size(printedWidth, 13))
                    graphics.DrawString(fdString.GridColumnName, font, Brushes.Black, rect, strFmt)
                    fdString = Nothing
                    offsetX += printedWidth
                End If
            End If

            fdString = fds.GetByTableNameFieldName(tableName, "CheckNumber")
            If fdString IsNot Nothing Then
                If fdString.FieldVisible Then
                    pnt = New Point(offsetX + gap, 4)
                    rect = New Rectangle(pnt, New Size(checkNbrWidth, 13))
                    graphics.DrawString(fdString.GridColumnName, font, Brushes.Black, rect, strFmt)
                    fdString = Nothing
                    offsetX += checkNbrWidth
                End If
            End If

            fdString = fds.GetByTableNameFieldName(tableName, "Status")
            If fdString IsNot Nothing Then
                If fdString.FieldVisible Then
                    pnt = New Point(offsetX + gap, 4)
                    rect = New Rectangle(pnt, New Size(statusWidth, 13))
                    graphics.DrawString(fdString.GridColumnName, font, Brushes.Black, rect, strFmt)
                    fdString = Nothing
                    offsetX += statusWidth
                End If
            End If

            fdString = fds.GetByTableNameFieldName(tableName, "ReIssueID")
            If fdString IsNot Nothing Then
                If fdString.FieldVisible Then
                    pnt = New Point(offsetX + gap, 4)
                    rect = New Rectangle(pnt, New Size(reissueIDWidth, 13))
                    graphics.DrawString(fdString.GridColumnName, font, Brushes.Black, rect, strFmt)
                    fdString = Nothing
                    offsetX += reissueIDWidth
                End If
            End If

            fdString = fds.GetByTableNameFieldName(tableName, "Recipient")
            If fdString IsNot Nothing Then
                If fdString.FieldVisible Then
                    pnt = New Point(offsetX + gap, 4)
                    rect = New Rectangle(pnt, New Size(recipientWidth, 13))
                    graphics.DrawString(fdString.GridColumnName, font, Brushes.Black, rect, strFmt)
                    fdString = Nothing
                    offsetX += recipientWidth
                End If
            End If

            fdString = fds.GetByTableNameFieldName(tableName, "Address")
            If fdString IsNot Nothing Then
                If fdString.FieldVisible Then
                    pnt = New Point(offsetX + gap, 4)
                    rect = New Rectangle(pnt, New Size(addressWidth, 13))
                    graphics.DrawString(fdString.GridColumnName, font, Brushes.Black, rect, strFmt)
                    fdString = Nothing
                    offsetX += addressWidth
                End If
            End If

            fdString = fds.GetByTableNameFieldName(tableName, "Amount")
            If fdString IsNot Nothing Then
                If fdString.FieldVisible Then
                    pnt = New Point(offsetX + gap, 4)
                    rect = New Rectangle(pnt, New Size(amountWidth, 13))
                    graphics.DrawString(fdString.GridColumnName, font, Brushes.Black, rect, strFmtAmount)
                    fdString = Nothing
                    offsetX += amountWidth
                End If
            End If

            fdString = fds.GetByTableNameFieldName(tableName, "Reason")
            If fdString IsNot Nothing Then
                If fdString.FieldVisible Then
                    pnt = New Point(offsetX + gap, 4)
                    rect = New Rectangle(pnt, New Size(reasonWidth, 13))
                    ' The Reason column draws an empty caption but still reserves its 280-pixel
                    ' width, so later columns stay aligned with the grid below.
                    graphics.DrawString("", font, Brushes.Black, rect, strFmt)
                    fdString = Nothing
                    offsetX += reasonWidth
                End If
            End If

            fdString = fds.GetByTableNameFieldName(tableName, "LawFirm")
            If fdString IsNot Nothing Then
                If fdString.FieldVisible Then
                    pnt = New Point(offsetX + gap, 4)
                    rect = New Rectangle(pnt, New Size(lawFirmWidth, 13))
                    graphics.DrawString(fdString.GridColumnName, font, Brushes.Black, rect, strFmt)
                    fdString = Nothing
                    offsetX += lawFirmWidth
                End If
            End If

            fdString = fds.GetByTableNameFieldName(tableName, "TransCode")
            If fdString IsNot Nothing Then
                If fdString.FieldVisible Then
                    pnt = New Point(offsetX + gap, 4)
                    rect = New Rectangle(pnt, New Size(transTypeWidth, 13))
                    graphics.DrawString(fdString.GridColumnName, font, Brushes.Black, rect, strFmt)
                    fdString = Nothing
                    offsetX += transTypeWidth
                End If
            End If

        ' Sets the horizontal scroll extent to the painted header width. With all twelve columns
        ' visible, offsetX is 1694 and the minimum width is 1734; each hidden column reduces it by
        ' that column's width.
        Me.sc1.Panel1.AutoScrollMinSize = New Size(offsetX + gap, 0)
    End Sub

	''' <summary>
	''' Paints a fixed set of nine hard-coded captions without consulting field defaults, using the
	''' same gradient and text formats as the configurable painter.
	''' </summary>
	Private Sub pnlHeader_Paint_Classic(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim gradientBackStart As Color = Color.FromArgb(255, 239, 156, 33)
        Dim gradientBackEnd As Color = Color.FromArgb(255, 250, 226, 142)
        Dim rectangle As New Rectangle(Me.pnlHeader.Location, Me.pnlHeader.Size)

        Dim font As New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point)
        Dim smallFont As Font = New Font("Microsoft Sans Serif", 7, FontStyle.Regular, GraphicsUnit.Point)
        Dim strFmt As New StringFormat()
        strFmt.FormatFlags = StringFormatFlags.NoWrap
        strFmt.Trimming = StringTrimming.EllipsisWord
        strFmt.Alignment = StringAlignment.Near
        strFmt.LineAlignment = StringAlignment.Center
        Dim strFmtAmount As New StringFormat()
        strFmtAmount.FormatFlags = StringFormatFlags.NoWrap
        strFmtAmount.Trimming = StringTrimming.EllipsisWord
        strFmtAmount.Alignment = StringAlignment.Far
        strFmtAmount.LineAlignment = StringAlignment.Far

        ' Positions are absolute pixel x values. Most columns start where the previous one ends,
        ' e.g. Created at 40 + 65 = 105 for Reconciled, and Printed at 190 + 90 = 280 for the
        ' check number.
        Dim pntCreated As New Point(40, 4)
        Dim rectCreated As New Rectangle(pntCreated, New Size(65, 13))

        Dim pntReconciled As New Point(105, 4)
        Dim rectReconciled As New Rectangle(pntReconciled, New Size(85, 13))

        Dim pntPrinted As New Point(190, 4)
        Dim rectPrinted As New Rectangle(pntPrinted, New Size(90, 13))

        Dim pntCheckNbr As New Point(280, 4)
        Dim rectCheckNbr As New Rectangle(pntCheckNbr, New Size(100, 13))

        Dim pntStatus As New Point(365, 4)
        Dim rectStatus As New Rectangle(pntStatus, New Size(120, 13))

        Dim pntReissueID As New Point(475, 4)
        Dim rectReissueID As New Rectangle(pntReissueID, New Size(76, 13))

        Dim pntRecipient As New Point(551, 4)
        Dim rectRecipient As New Rectangle(pntRecipient, New Size(220, 13))

        Dim pntAddress As New Point(771, 4)
        Dim rectAddress As New Rectangle(pntAddress, New Size(280, 13))

        Dim pntAmount As New Point(1051, 4)
        Dim rectAmount As New Rectangle(pntAmount, New Size(58, 13))

        Dim graphics As Graphics = e.Graphics
            Dim shadingBrush As New System.Drawing.Drawing2D.LinearGradientBrush(New Point(0, Me.pnlHeader.Height), New Point(0, 0), gradientBackStart, gradientBackEnd)
            graphics.FillRectangle(shadingBrush, rectangle)
            graphics.DrawString("CREATED", font, Brushes.Black, rectCreated, strFmt)
            graphics.DrawString("RECONCILED", font, Brushes.Black, rectReconciled, strFmt)
            graphics.DrawString("PRINTED", font, Brushes.Black, rectPrinted, strFmt)
            graphics.DrawString("CHK#", font, Brushes.Black, rectCheckNbr, strFmt)
            graphics.DrawString("STATUS", font, Brushes.Black, rectStatus, strFmt)
            graphics.DrawString("REISSUEID", font, Brushes.Black, rectReissueID, strFmt)
            graphics.DrawString("RECIPIENT", font, Brushes.Black, rectRecipient, strFmt)
            graphics.DrawString("ADDRESS", font, Brushes.Black, rectAddress, strFmt)
            graphics.DrawString("AMOUNT", font, Brushes.Black, rectAmount, strFmtAmount)
        ' 1109 is the right edge of the Amount caption (1051 + 58). Unlike the configurable
        ' painter, no trailing gap is added.
        Me.sc1.Panel1.AutoScrollMinSize = New Size(1109, 0)
    End Sub

	''' <summary>
	''' The image is assigned only when the form's tab has none, so repeated activations leave an
	''' existing image alone.
	''' </summary>
	Private Sub frmChecks_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
		Dim tab As Infragistics.Win.UltraWinTabbedMdi.MdiTab
		' Requires the MDI parent to be frmMain. TabFromForm can return Nothing for a form without
		' a tab, which the next line checks.
		tab = CType(MdiParent, frmMain).utMDI.TabFromForm(Me)
		If tab IsNot Nothing Then
			If tab.Settings.TabAppearance.Image Is Nothing Then
				tab.Settings.TabAppearance.Image = My.Resources.Checkbook_32
			End If
		End If
	End Sub

	''' <summary>
	''' Returns a query for checks whose CheckNumber is 0 and that have at least one detail row on
	''' the selected account or accounts, optionally narrowed by approval level and status. As a
	''' side effect it sets the form title to the account name (if any) followed by "(UNPRINTED)".
	''' </summary>
	Private Function SQL() As String
		'  Determine if the query is for all accounts.
		Dim selectAll As Boolean = _CheckAccountID = 0

		Dim sbTitle As New StringBuilder()
		Dim sb As New StringBuilder()
		sb.AppendLine("SELECT ")
		sb.AppendLine("  * ")
		sb.AppendLine("FROM tblCheck WITH (NOLOCK) ")
		sb.AppendLine("WHERE ")
		sb.AppendLine(" CheckID IN ")
		sb.AppendLine("  ( ")
		sb.AppendLine("    SELECT DISTINCT cd.CheckID FROM tblCheckDetail cd WITH (NOLOCK) INNER JOIN tblCheck c ON cd.CheckID = c.CheckID WHERE ")
		' All active accounts are used only when the global setting allows it and _CheckAccountID
		' is 0. Otherwise the single ID is compared directly, even when it is 0.
		If Globals.Settings.EnableSelectAllCheckAccounts AndAlso selectAll Then
			Dim listOfCheckAccounts As New List(Of Integer)
			For i As Integer = 0 To Globals.CheckAccounts.Count - 1
				If Globals.CheckAccounts.Items(i).Active Then
					listOfCheckAccounts.Add(Globals.CheckAccounts.Items(i).CheckAccountID)
				End If
			Next
			' For active accounts 3, 7 and 9 this produces "c.CheckAccountID in (3, 7, 9)". A
			' comma follows each ID and the closing parenthesis follows the one equal to the
			' list's last value.
			Dim caPred As String = "    c.CheckAccountID in ("
			For Each cai As Integer In listOfCheckAccounts
				caPred &= cai.ToString
				If cai <> listOfCheckAccounts.Last Then
					caPred &= ", "
				Else
					caPred &= ")"
				End If
			Next
			sb.AppendLine(caPred)
		Else
			sb.AppendLine("      c.CheckAccountID = " & _CheckAccountID)
		End If
        ' A positive approval level keeps only checks whose next approval level, as computed by
        ' the database function, equals it. Zero or less adds no filter.
        If _CheckAccountApprovalLevelID > 0 Then
            sb.AppendLine(" AND [dbo].[fnGetCheckNextApprovalLevel](c.CheckID) = " & _CheckAccountApprovalLevelID)
        End If
        ' Matching is case-insensitive by substring and the first match wins. For example,
        ' "Rejected" becomes "rejected" and selects the REJECT predicate; a status containing none
        ' of the three words adds nothing.
        If Not String.IsNullOrEmpty(_CheckAccountApprovalStatus) Then
            Dim appStatus As String = _CheckAccountApprovalStatus.ToLower

            If appStatus.Contains("approved") Then
                sb.AppendLine(" AND c.PrintApproval = 'True'")
            ElseIf appStatus.Contains("rejected") Then
                sb.AppendLine(" AND [dbo].[fnGetCheckLastApprovalStatus](c.CheckID) = 'REJECT'")
            ElseIf appStatus.Contains("hold") Then
                sb.AppendLine(" AND [dbo].[fnGetCheckLastApprovalStatus](c.CheckID) = 'HOLD'")
            End If
        End If

        ' Only a positive account ID adds the account name to the title, looked up in the global
        ' account collection by that ID.
        If _CheckAccountID > 0 Then
            Dim ca As cCheckAccount = Globals.CheckAccounts(_CheckAccountID)
            sbTitle.Append(ca.AccountName & " -- ")
        End If
        sb.AppendLine("  ) ")
        ' This condition sits outside the subquery, so it applies to tblCheck itself and restricts
        ' results to checks that have no check number yet.
        sb.AppendLine(" AND CheckNumber = 0 ")

        sbTitle.Append(String.Format("({0}) ", "UNPRINTED"))

        Me.Text = sbTitle.ToString
        Return sb.ToString
	End Function

	''' <summary>
	''' Runs a search either from the on-screen criteria (no argument) or from ready-made SQL in
	''' pSQL. The ready-made path skips criteria gathering and validation. Every failure shows a
	''' message and returns without calling FilterResults.
	''' </summary>
	Private Sub Search(Optional ByVal pSQL As String = "")
        Dim querySql As String = String.Empty

		' An empty pSQL means the criteria must be read from the search controls before anything
		' can be built.
		If pSQL.Length = 0 Then
			Call GetSearchInfo()
            ' A lone CheckAccountID, BondID or RestitutionDetailID entry counts as no criteria, so
            ' at least one other field must be filled in. Each entry's field name is the text
            ' before its first "|".
            If Me.ListOfSearchFields.Count = 0 OrElse
             (Me.ListOfSearchFields.Count = 1 AndAlso
              (ListOfSearchFields(0).Split("|"c)(0) = "CheckAccountID" OrElse
               ListOfSearchFields(0).Split("|"c)(0) = "BondID" OrElse
               ListOfSearchFields(0).Split("|"c)(0) = "RestitutionDetailID")) Then

                MessageBox.Show("No values to search on.", "Cannot Perform Search", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
			End If

			' Validation must run before CreateSql because it also rewrites date values in
			' ListOfSearchFields to their normalized short-date form.
			Dim sb As StringBuilder = Me.ValidateSearchValues()
			If sb.Length > 0 Then
                Dim sbMsg As New StringBuilder
                sbMsg.AppendLine("Some values are not correct:")
                sbMsg.AppendLine(sb.ToString)
                sbMsg.AppendLine("Please correct these problems.")

                MessageBox.Show(sbMsg.ToString, "Cannot Perform Search", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Return
			End If
			' CreateSql returns an empty string when there is no predicate or no stored query,
			' which the length check below treats as failure.
			querySql = CreateSql()
		Else
			querySql = pSQL
		End If

        If querySql.Length = 0 Then
            MessageBox.Show("Could not create SQL query.", "Could Not Perform Search", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        Call FilterResults(querySql)
	End Sub

	Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
		Call Me.Search()
	End Sub

	''' <summary>
	''' Resets only the direct child controls of the criteria group. Every combo box goes to index 2
	''' whatever its items are, and the check-account radio button is reselected.
	''' </summary>
	Private Sub ClearSearchCriteria()
		For Each c As Control In Me.ugbSearchCriteria.Controls
			If TypeOf c Is DateTimePicker Then
				CType(c, DateTimePicker).Text = String.Empty
			ElseIf TypeOf c Is TextBox Then
				CType(c, TextBox).Text = String.Empty
			ElseIf TypeOf c Is ComboBox Then
				CType(c, ComboBox).SelectedIndex = 2
			End If
		Next c
		radCheckAccountID.Checked = True
	End Sub

	Private Function CreateSql() As String
		Dim Query As cQuery
		Dim mySQL As String
		Dim SearchFieldCount As Integer = 0
		Dim sb As New StringBuilder
		Dim field() As String
		Dim join As String = String.Empty
		Dim currentSearchType As SearchType = SearchType.None

		For Each searchField As String In Me.ListOfSearchFields
			SearchFieldCount += 1

			field = searchField.Split(Char.Parse("|"))

			currentSearchType = CType(CIntFromString(field(5)), SearchType)

			Dim dataType As String = field(4)

			' sb holds only the current field's clause, so its placeholders can be filled before
			' it is joined to the earlier clauses.
			sb.Length = 0

			With sb
				If SearchFieldCount = 1 Then
					.AppendLine("WHERE ")
				Else
					.AppendLine("  AND")
				End If

				' The first clause opens with WHERE and later ones with AND, so the template's
				' @Predicate must take a complete WHERE clause.
				.Append("  " & field(3) & "@SearchField ")

				Select Case currentSearchType
					Case SearchType.Contains
						.AppendLine(" LIKE '%@SearchValue%' ")
					Case SearchType.StartsWith
						.AppendLine(" LIKE '@SearchValue%' ")
					Case SearchType.EndsWith
						.AppendLine(" LIKE '%@SearchValue' ")
					Case SearchType.EqualString
						.AppendLine(" = '@SearchValue' ")
					Case SearchType.Equal
						.AppendLine(" = @SearchValue ")
					' Greater-or-equal is honoured only for the "integer" data type (compared
					' case-insensitively). Every other type falls back to equality.
					Case SearchType.GreaterThanEqual
						If String.Compare(dataType, "integer", True) = 0 Then
							.AppendLine(" >= @SearchValue ")
						Else
							.AppendLine(" = @SearchValue ")
						End If
					Case SearchType.BetweenValues
						.AppendLine(" >= @SearchValue  AND " & field(3) & "@SearchField <= @SearchToValue ")
					' Date range with the upper bound moved one day later so times on the final
					' day match. For 1/5/2024 to 1/6/2024 the column must be at most midnight of
					' 1/7/2024.
					Case SearchType.Between
						.AppendLine(" >= '@SearchValue'  AND  " & field(3) & "@SearchField <= DATEADD(day,1,'@SearchToValue')")

				End Select
			End With
			Dim searchValue As String
			Dim searchToValue As String
			' Numeric-style comparisons get values from UnquotedSqlValue, which may return a bare
			' number. Text and date comparisons already wrap the placeholder in quotes, so they
			' only double embedded single quotes.
			Select Case currentSearchType
				Case SearchType.Equal, SearchType.GreaterThanEqual, SearchType.BetweenValues
					searchValue = UnquotedSqlValue(field(1), dataType)
					searchToValue = UnquotedSqlValue(field(2), dataType)
				Case Else
					searchValue = field(1).Replace("'", "''")
					searchToValue = field(2).Replace("'", "''")
			End Select

			join &= sb.ToString()
			' Earlier clauses have no placeholders left after their own pass, so these
			' replacements affect only the newest clause. For "CheckNumber|100|200|c.|integer|"
			' with BetweenValues, the result is "c.CheckNumber >= 100  AND c.CheckNumber <= 200".
			join = join.Replace("@SearchField", field(0))
			join = join.Replace("@SearchValue", searchValue)
			join = join.Replace("@SearchToValue", searchToValue)
		Next

		If join.Length > 0 Then
            ' The stored query is looked up by key and type. If it is missing, the user is told
            ' here and an empty string is returned.
            Query = Globals.Queries.GetByQueryKeyQueryType("CheckSearch", "Checks")
            If Query Is Nothing Then
                MessageBox.Show("The query 'CheckSearch' has not been set up in the database.", "Cannot Perform Search", MessageBoxButtons.OK, MessageBoxIcon.Information)
                mySQL = String.Empty
            Else
                mySQL = Query.QueryText.Replace("@Predicate", join)
            End If
		Else
			mySQL = String.Empty
		End If
		Return mySQL

	End Function

	''' <summary>
	''' Renders a value for an unquoted SQL slot. Parsed integers and decimals are written in
	''' invariant culture, so "12,5" read in a comma-decimal culture becomes 12.5. Parsed booleans
	''' become 1 or 0.
	''' </summary>
	Private Shared Function UnquotedSqlValue(ByVal value As String, ByVal dataType As String) As String
		Select Case If(dataType, String.Empty).ToLowerInvariant()
			Case "integer"
				Dim n As Integer
				If Integer.TryParse(value, n) Then Return n.ToString(CultureInfo.InvariantCulture)
			Case "decimal"
				Dim d As Decimal
				If Decimal.TryParse(value, d) Then Return d.ToString(CultureInfo.InvariantCulture)
			Case "boolean"
				Dim b As Boolean
				If Boolean.TryParse(value, b) Then Return If(b, "1", "0")
		End Select
		' Reached when the type is unknown or parsing failed. For example, "O'Brien" typed as
		' integer becomes 'O''Brien'; a Nothing value becomes ''.
		Return "'" & If(value, String.Empty).Replace("'", "''") & "'"
	End Function

	''' <summary>
	''' Collects one message line per bad value; an empty builder means every entry passed. As it
	''' goes, it writes each entry back into ListOfSearchFields with parsed dates in short-date
	''' form. The data type match here is case-sensitive.
	''' </summary>
	Private Function ValidateSearchValues() As StringBuilder
		Dim searchInfo As String = String.Empty
		Dim sb As New StringBuilder

		For i As Integer = 0 To Me.ListOfSearchFields.Count - 1

			searchInfo = Me.ListOfSearchFields.Item(i)
			' arySearchInfo is a form-level field, so after this loop it still holds the parts of
			' the last entry.
			arySearchInfo = searchInfo.Split(Char.Parse("|"))

			Dim fieldSearchType As SearchType = CType(CIntFromString(arySearchInfo(5)), SearchType)
			Dim dataType As String = arySearchInfo(4)

			Select Case dataType
				Case "integer"
					Dim n As Integer = 0
					If Not Integer.TryParse(Me.arySearchInfo(1), n) Then
						sb.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " (" & arySearchInfo(1) & ")" & " requires an integer.")
					End If
					If fieldSearchType = SearchType.BetweenValues Then
						If Not Integer.TryParse(Me.arySearchInfo(2), n) Then
							sb.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " TO value (" & arySearchInfo(2) & ")" & " requires an integer.")
						End If
					End If
				Case "decimal"
					Dim n As Decimal = 0
					If Not Decimal.TryParse(Me.arySearchInfo(1), n) Then
						sb.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " (" & arySearchInfo(1) & ")" & " requires a decimal.")
					End If
					If fieldSearchType = SearchType.BetweenValues Then
						If Not Decimal.TryParse(Me.arySearchInfo(2), n) Then
							sb.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " TO value (" & arySearchInfo(2) & ")" & " requires a decimal.")
						End If
					End If
				Case "string"
				' "string" entries need no check. For dates, the from-value must parse, while the
				' to-value is checked only when it is not empty.
				Case "date"
					Dim tempDate As Date
					tempDate = Date.MinValue
					If Not Date.TryParse(Me.arySearchInfo(1).Trim(), tempDate) Then
						sb.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " (" & arySearchInfo(1) & ")" & " requires a valid date format... eg(1/2/2008)")
					Else
						' Storing the parsed date in the current culture's short format means
						' CreateSql inserts a consistent date string instead of the user's raw
						' text.
						Me.arySearchInfo(1) = tempDate.ToShortDateString()
					End If
					If Me.arySearchInfo(2).Length > 0 Then
						tempDate = Date.MinValue
						If Not Date.TryParse(Me.arySearchInfo(2).Trim(), tempDate) Then
							sb.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " TO value (" & arySearchInfo(2) & ")" & " requires a valid date format... eg(1/2/2008)")
						Else
							Me.arySearchInfo(2) = tempDate.ToShortDateString()
						End If
					End If
				Case "boolean"
					Dim n As Boolean
					If Not Boolean.TryParse(Me.arySearchInfo(1), n) Then
						sb.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " (" & arySearchInfo(1) & ")" & " requires True or False.")
					End If
			End Select

			' The entry is rejoined and written back even when a value failed, so the list keeps
			' the same count and order as before.
			searchInfo = Join(arySearchInfo, "|")
			Me.ListOfSearchFields(i) = searchInfo

		Next

		Return sb

	End Function


End Class
