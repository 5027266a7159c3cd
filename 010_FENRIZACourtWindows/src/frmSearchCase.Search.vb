' Builds and starts a case search from the form's current inputs. It picks a search kind, either
' from an automatic request or from the selected tab, loads the stored "CaseSearch" query for that
' kind, and appends a WHERE clause made from that kind's controls. Most kinds also limit results
' to the court and case types the user has rights to. Every built statement is then limited to the
' allowed case security codes and to cases not marked deleted, with an optional party security
' limit. Queries that return RowNumber and TotalRowCount are wrapped so only the pager's current
' page is fetched, and the finished command goes to BackgroundGetResults on a new thread.
Imports System.Text
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports System.Threading
Imports System.Data.Common
Imports System.Data.SqlClient
Imports CITS = Court.InCourt.cCitation
Imports FENRIZA.Court.Business

Partial Public Class frmSearchCase
    Inherits FENRIZA.DradaNo.FENRIZAForm

    ''' <summary>
    ''' Runs on the UI thread and ends in one of three ways: an early return, the DefaultSearch
    ''' path, or a command handed to a background thread. Only the early returns restore the Search
    ''' button here.
    ''' </summary>
    Protected Sub Search()
        ' Validation runs before the button changes, so a failed check leaves the form untouched.
        ' It also skips saving the party type filter at the end of the method.
        If Not ValidateInput() Then
            Exit Sub
        End If

        ' Refresh repaints the button at once. The query building below keeps the UI thread busy,
        ' so without it the "Searching..." text might not show until the method returns.
        btnSearch.Enabled = False
        btnSearch.Text = "Searching..."
        btnSearch.Refresh()

        Dim sSelect As String = ""
        Dim sSelectOnly As String = ""
        Dim sFromClause As String = ""

        ' An automatic request maps its CaseSearchType to a search key. The flag is cleared after
        ' one use, so the next click falls back to the selected tab.
        If AutoSearch Then
            'Auto Select Type
            Select Case AutoSearchType
                Case frmSearchCase.CaseSearchType.Number
                    AssignSearchType("searchcasenumber")
                Case frmSearchCase.CaseSearchType.PaymentPlan
                    AssignSearchType("searchpaymentplan")
                Case frmSearchCase.CaseSearchType.Address
                    AssignSearchType("searchproperty")
                Case Else
                    ' Any other requested type is treated as a party search only when PartyPIN is
                    ' positive. Otherwise the button is restored and AutoSearch cleared before
                    ' returning, so the form is not left in the searching state.
                    If PartyPIN > 0 Then
                        AssignSearchType("searchparty")
                    Else
                        'Problems with incoming data
                        btnSearch.Enabled = True
                        btnSearch.Text = "Search"
                        btnSearch.Refresh()
                        AutoSearch = False
                        Exit Sub
                    End If
            End Select
            AutoSearch = False
        Else
            ' A manual search uses the key of the tab the user has selected. The query lookup and
            ' the dispatch below read _searchSubType and _searchType.
            AssignSearchType(utcSearchCase.SelectedTab.Key)
        End If

        ' The sub type's stored query is tried first, then the broader _searchType. A sub type
        ' without its own stored text therefore shares its parent's query.
        Dim Query As cQuery = Globals.Queries.GetByQueryKeyQueryType(_searchSubType, "CaseSearch")
        If Query Is Nothing Then
            Query = Globals.Queries.GetByQueryKeyQueryType(_searchType, "CaseSearch")
        End If

        If Query IsNot Nothing Then
            sSelect = Query.QueryText
            ' The text is split at the first upper-case "FROM": sSelectOnly keeps the column list
            ' and sFromClause keeps the rest. The property search uses both halves to splice in
            ' extra columns and a join, so the stored text must contain "FROM" in upper case.
            sSelectOnly = sSelect.Substring(0, sSelect.IndexOf("FROM"))
            sFromClause = sSelect.Substring(sSelect.IndexOf("FROM"))
        End If

        ' When no stored query was found, control passes to DefaultSearch. Nothing below then runs
        ' except saving the party type filter.
        If (sSelect = "") Then
            DefaultSearch()
        Else

            Dim cmd As DbCommand = Nothing
            Dim sWhere As String = " WHERE "
            Dim sOperator As String = ""

            Dim sbCourtTypes As New System.Text.StringBuilder
            ' Seeding the list with "0" keeps the IN list valid even when the user can open no
            ' court type. For example, rights to court types 2 and 5 give "0,2,5", and no rights
            ' give "0".
            sbCourtTypes.Append("0")
            For Each ct As cCourtType In Globals.CourtTypes
                If CourtGlobal.Database.CurrentUser.Rights.CanAccess(ct.GetRightName) Then
                    sbCourtTypes.Append("," & ct.CourtTypeID.ToString)
                End If
            Next

            Dim sbCaseTypes As New System.Text.StringBuilder
            sbCaseTypes.Append("0")
            For Each ct As cCaseType In Globals.CaseTypes
                ' Case types are filtered the same way, using each case type's own right name.
                If CourtGlobal.Database.CurrentUser.Rights.CanAccess(ct.GetRightName) Then
                    sbCaseTypes.Append("," & ct.CaseTypeID.ToString)
                End If
            Next

            ' u first receives the parsed year and then the parsed sequence number; each value is
            ' used as soon as it is parsed.
            Dim u As UInteger = 0

            ' Dispatches on the lower-cased sub type. Each branch leaves cmd holding the full
            ' SELECT plus its filter. A sub type not listed leaves cmd as Nothing, which leads to
            ' the "No support" message further down.
            Select Case _searchSubType.ToLower
                Case "casenumber"
                    Try
                        ' Reading CountyCode probes Settings. If the read throws, for instance
                        ' because Settings has not been assigned, Settings is loaded from
                        ' CourtGlobal.Settings before it is used.
                        Dim sCountyCheck = Settings.CountyCode
                    Catch ex As Exception
                        Settings = CourtGlobal.Settings
                    End Try
                    Dim sCountyCode = Settings.CountyCode
                    ' In single-entry mode one formatted case number is matched by prefix.
                    ' Otherwise court type, case type, year and sequence each add a condition only
                    ' when filled in.
                    If Settings.CaseSearchSingleCaseNumberEntry Then
                        sWhere = sWhere & " tblCase.CaseNumber LIKE @CaseNumber"
                        sOperator = " AND "
                    Else
                        If cboCourtType.Text.Trim <> String.Empty AndAlso cboCourtType.SelectedValue IsNot Nothing Then
                            ' sOperator starts empty, so the first condition follows " WHERE "
                            ' directly and each later one is joined with " AND ".
                            sWhere = sWhere & " tblCase.CourtTypeID=" & cboCourtType.SelectedValue.ToString
                            sOperator = " AND "
                        End If
                        If cboCaseType.Text.Trim <> String.Empty Then
                            ' When text was typed but nothing is selected, FindString selects the
                            ' first item whose text starts with the typed text. If no item
                            ' matches, the index becomes -1, SelectedValue stays Nothing and no
                            ' case type condition is added.
                            If cboCaseType.SelectedValue Is Nothing Then
                                cboCaseType.SelectedIndex = cboCaseType.FindString(cboCaseType.Text)
                            End If
                            If cboCaseType.SelectedValue IsNot Nothing Then
                            ' sWhere always has length because it starts as " WHERE ", so
                            ' sOperator is always appended here. It is still empty when this is
                            ' the first condition.
                            If sWhere.Length > 0 Then
                                sWhere &= sOperator
                            End If
                            sWhere = sWhere & " tblCase.CaseTypeID=" & cboCaseType.SelectedValue.ToString
                            sOperator = " AND "
                            End If
                        End If
                        ' The year is used only when it is non-empty, not "0" and parses as an
                        ' unsigned integer. For example "2021" adds CaseOpenYear=2021, while "abc"
                        ' or "-3" fail the parse, so the box is cleared and no condition is added.
                        If txtYear.Text.Trim <> String.Empty AndAlso txtYear.Text.Trim <> "0" AndAlso UInteger.TryParse(txtYear.Text.Trim, u) Then
                            sWhere = sWhere & sOperator & " tblCase.CaseOpenYear=" & u
                            sOperator = " AND "
                        Else
                            txtYear.Text = String.Empty
                        End If
                        ' The sequence follows the same rule, except that "0" is accepted.
                        ' "000123" parses to 123, giving CaseSequenceNumber=123.
                        If txtSequence.Text.Trim <> String.Empty AndAlso UInteger.TryParse(txtSequence.Text.Trim, u) Then
                            sWhere = sWhere & sOperator & " tblCase.CaseSequenceNumber=" & u
                            sOperator = " AND "
                        Else
                            txtSequence.Text = String.Empty
                        End If
                    End If
                    ' The rights filters are always added in this branch. When no earlier
                    ' condition was written, sOperator is still empty, so this one follows WHERE
                    ' directly.
                    sWhere = sWhere & sOperator & " tblCase.CourtTypeID IN (" & sbCourtTypes.ToString & ")"
                    sOperator = " AND "


                    sWhere = sWhere & sOperator & " tblCase.CaseTypeID IN (" & sbCaseTypes.ToString & ")"
                    ' The text returned by GetOffenseDateClause and GetCaseOpenDateClause is
                    ' appended after an AND exactly as returned.
                    sWhere = sWhere & sOperator & GetOffenseDateClause()

                    sWhere = sWhere & sOperator & GetCaseOpenDateClause()

                    cmd = Database.GetCommand(sSelect & sWhere)
                    ' The CaseNumber parameter is added only in single-entry mode, the only mode
                    ' whose clause refers to @CaseNumber. The trailing "%" makes LIKE match every
                    ' case number that begins with the formatted text.
                    If Settings.CaseSearchSingleCaseNumberEntry Then
                        cmd.Parameters.Add(Database.Param("CaseNumber", CourtGlobal.DataLayer.Globals.FormatCaseNumber(CaseNumberSingleTextBox.Text, False, True, False, False) & "%"))
                    End If

                Case "citationnumber"

                    ' The match-mode combo decides the wildcards. With input x, "contains" gives
                    ' "%x%", "starts with" gives "x%" and "ends with" gives "%x", while "exact
                    ' match" switches to "=" with no wildcards. Any other combo text gives LIKE
                    ' without wildcards. The later branches repeat this pattern for their own
                    ' combos.
                    Dim sPrefix As String = IIf(cboCitationNumber.Text.ToLower = "ends with", "%", IIf(cboCitationNumber.Text.ToLower = "contains", "%", "")).ToString
                    Dim sPostfix As String = IIf(cboCitationNumber.Text.ToLower = "starts with", "%", IIf(cboCitationNumber.Text.ToLower = "contains", "%", "")).ToString
                    Dim sEqual As String = IIf(cboCitationNumber.Text.ToLower = "exact match", "=", " LIKE ").ToString

                    ' The wildcards travel in the parameter value, not the SQL text, so only the
                    ' comparison operator differs between modes.
                    sWhere = sWhere & " tblCitation.CitationNumber " & sEqual & " @CitationNumber"

                    sWhere = sWhere & " AND tblCase.CourtTypeID IN (" & sbCourtTypes.ToString & ")"
                    sWhere = sWhere & " AND tblCase.CaseTypeID IN (" & sbCaseTypes.ToString & ")"
                    sWhere = sWhere & " AND " & GetOffenseDateClause()
                    sWhere = sWhere & " AND " & GetCaseOpenDateClause()

                    cmd = Database.GetCommand(sSelect & sWhere)
                    cmd.Parameters.Add(Database.Param("CitationNumber", sPrefix & txtCitationNumber.Text.Trim & sPostfix))

                Case "citationvehicletagnumber"

                    Dim sPrefix As String = Convert.ToString(If(cboCitationVehicleTagNumber.Text.ToLower = "ends with", "%", IIf(cboCitationVehicleTagNumber.Text.ToLower = "contains", "%", "")))
                    Dim sPostfix As String = Convert.ToString(If(cboCitationVehicleTagNumber.Text.ToLower = "starts with", "%", IIf(cboCitationVehicleTagNumber.Text.ToLower = "contains", "%", "")))
                    Dim sEqual As String = Convert.ToString(If(cboCitationVehicleTagNumber.Text.ToLower = "exact match", "=", " LIKE "))

                    ' The IN subquery keeps only cases that have a citation with a matching tag,
                    ' without adding citation rows to the outer query.
                    sWhere = sWhere & String.Format(" tblCase.CaseID IN (SELECT CaseID FROM tblCitation WHERE VehicleTagNumber {0} @VehicleTagNumber)  ", sEqual)
                    sWhere = sWhere & " AND tblCase.CourtTypeID IN (" & sbCourtTypes.ToString & ")"
                    sWhere = sWhere & " AND tblCase.CaseTypeID IN (" & sbCaseTypes.ToString & ")"
                    sWhere = sWhere & " AND " & GetOffenseDateClause()
                    sWhere = sWhere & " AND " & GetCaseOpenDateClause()

                    cmd = Database.GetCommand(sSelect & sWhere)
                    cmd.Parameters.Add(Database.Param("VehicleTagNumber", sPrefix & txtCitationVehicleTagNumber.Text.Trim & sPostfix))

                Case "bondnumber"
                    Dim sPrefix As String = Convert.ToString(If(cboBondNumber.Text.ToLower = "ends with", "%", IIf(cboBondNumber.Text.ToLower = "contains", "%", "")))
                    Dim sPostfix As String = Convert.ToString(If(cboBondNumber.Text.ToLower = "starts with", "%", IIf(cboBondNumber.Text.ToLower = "contains", "%", "")))
                    Dim sEqual As String = Convert.ToString(If(cboBondNumber.Text.ToLower = "exact match", "=", " LIKE "))

                    ' Bond numbers use the same subquery form against tblCaseBond, so a case with
                    ' several bonds still counts as one candidate.
                    sWhere = sWhere & String.Format(" tblCase.CaseID IN (SELECT CaseID FROM tblCaseBond WHERE BondNumber {0} @BondNumber)  ", sEqual)
                    sWhere = sWhere & " AND tblCase.CourtTypeID IN (" & sbCourtTypes.ToString & ")"
                    sWhere = sWhere & " AND tblCase.CaseTypeID IN (" & sbCaseTypes.ToString & ")"
                    sWhere = sWhere & " AND " & GetOffenseDateClause()
                    sWhere = sWhere & " AND " & GetCaseOpenDateClause()

                    cmd = Database.GetCommand(sSelect & sWhere)
                    cmd.Parameters.Add(Database.Param("BondNumber", sPrefix & txtBondNumber.Text.Trim & sPostfix))

                Case "saocasenumber"

                    Dim sPrefix As String = (IIf(cboSAOCaseNumber.Text.ToLower = "ends with", "%", IIf(cboSAOCaseNumber.Text.ToLower = "contains", "%", ""))).ToString
                    Dim sPostfix As String = (IIf(cboSAOCaseNumber.Text.ToLower = "starts with", "%", IIf(cboSAOCaseNumber.Text.ToLower = "contains", "%", ""))).ToString
                    Dim sEqual As String = (IIf(cboSAOCaseNumber.Text.ToLower = "exact match", "=", " LIKE ")).ToString

                    ' tblCaseCharge is not joined here, so the stored query's FROM clause must
                    ' already include it for this condition to resolve.
                    sWhere = sWhere & " tblCaseCharge.SAOCaseNumber " & sEqual & " @SAOCaseNumber"

                    sWhere = sWhere & " AND tblCase.CourtTypeID IN (" & sbCourtTypes.ToString & ")"
                    sWhere = sWhere & " AND tblCase.CaseTypeID IN (" & sbCaseTypes.ToString & ")"
                    sWhere = sWhere & " AND " & GetOffenseDateClause()
                    sWhere = sWhere & " AND " & GetCaseOpenDateClause()

                    cmd = Database.GetCommand(sSelect & sWhere)
                    cmd.Parameters.Add(Database.Param("SAOCaseNumber", sPrefix & txtSAOCaseNumber.Text.Trim & sPostfix))

                Case "arrestingcasenumber"
                    'determine if we need to join to CaseHistory
                    'if we need to join, do it before the sWhere is attached...
                    sWhere = String.Format("{0}LEFT OUTER JOIN tblCaseRearrest cre WITH (NOLOCK) ON tblCase.CaseID = cre.CaseID {1} ", vbCrLf, vbCrLf) & sWhere

                    Dim sPrefix As String = (IIf(cboArrestingCaseNumber.Text.ToLower = "ends with", "%", IIf(cboArrestingCaseNumber.Text.ToLower = "contains", "%", ""))).ToString
                    Dim sPostfix As String = (IIf(cboArrestingCaseNumber.Text.ToLower = "starts with", "%", IIf(cboArrestingCaseNumber.Text.ToLower = "contains", "%", ""))).ToString
                    Dim sEqual As String = (IIf(cboArrestingCaseNumber.Text.ToLower = "exact match", "=", " LIKE ")).ToString

                    ' One parameter is compared against both the charge's arresting number and the
                    ' rearrest number, so either can produce a match. The parentheses keep the OR
                    ' apart from the AND conditions that follow.
                    sWhere = sWhere & " (tblCaseCharge.ArrestingCaseNumber " & sEqual & " @ArrestingCaseNumber" _
                        & " OR cre.RearrestCaseNumber " & sEqual & " @ArrestingCaseNumber" _
                        & ") "

                    sWhere = sWhere & " AND tblCase.CourtTypeID IN (" & sbCourtTypes.ToString & ")"
                    sWhere = sWhere & " AND tblCase.CaseTypeID IN (" & sbCaseTypes.ToString & ")"
                    sWhere = sWhere & " AND " & GetOffenseDateClause()
                    sWhere = sWhere & " AND " & GetCaseOpenDateClause()
                    cmd = Database.GetCommand(sSelect & sWhere)
                    cmd.Parameters.Add(Database.Param("ArrestingCaseNumber", sPrefix & txtArrestingCaseNumber.Text.Trim & sPostfix))

                ' The party search builds the whole statement in sParty instead of sWhere. cmd is
                ' created first because GetWhereFor receives both the builder and the command, and
                ' the checkbox picks the "vpo." or "vp." prefix for every column.
                Case "casepartysimple"

                    Dim sParty As New StringBuilder
                    cmd = Database.GetCommand

                    ' Each call passes the prefixed column, a name, the builder, the command and a
                    ' parameter name. The DOB call passes "DOB2" as its second argument, while the
                    ' other calls repeat the bare column name there.
                    GetWhereFor(If(chkSearchSealedExpunged.Checked, "vpo.", "vp.") & "LastOrBusinessName", "LastOrBusinessName", sParty, cmd, "LastOrBusinessName")
                    GetWhereFor(If(chkSearchSealedExpunged.Checked, "vpo.", "vp.") & "FirstName", "FirstName", sParty, cmd, "FirstName")
                    GetWhereFor(If(chkSearchSealedExpunged.Checked, "vpo.", "vp.") & "MiddleName", "MiddleName", sParty, cmd, "MiddleName")
                    GetWhereFor(If(chkSearchSealedExpunged.Checked, "vpo.", "vp.") & "DOB", "DOB2", sParty, cmd, "DOB")
                    GetWhereFor(If(chkSearchSealedExpunged.Checked, "vpo.", "vp.") & "DriversLicenseNumber", "DriversLicenseNumber", sParty, cmd, "DriversLicenseNumber")
                    GetWhereFor(If(chkSearchSealedExpunged.Checked, "vpo.", "vp.") & "SSN", "SSN", sParty, cmd, "SSN")
                    GetWhereFor(If(chkSearchSealedExpunged.Checked, "vpo.", "vp.") & "InmateID", "InmateID", sParty, cmd, "InmateID")
                    GetWhereFor(If(chkSearchSealedExpunged.Checked, "vpo.", "vp.") & "DOCNumber", "DOCNumber", sParty, cmd, "DOCNumber")
                    GetWhereFor(If(chkSearchSealedExpunged.Checked, "vpo.", "vp.") & "FamilyCode", "FamilyCode", sParty, cmd, "FamilyCode")

                    ' Any placeholder that still carries the view prefix is cut back to a plain
                    ' @name, so "@vp.FirstName" becomes "@FirstName".
                    sParty = sParty.Replace("@vp.", "@").Replace("@vpo.", "@") 'Clean up any Party Over views 

                    ' Each optional filter below starts with " WHERE " while sParty is still empty
                    ' and with " AND " after that, so the first condition present opens the
                    ' clause.
                    If cboCasePartyType.SelectedIndex >= 0 AndAlso cboCasePartyType.SelectedValue.ToString <> "" Then
                        If sParty.Length > 0 Then
                            sParty.Append(" AND ")
                        Else
                            sParty.Append(" WHERE ")
                        End If
                        sParty.Append("cp.CasePartyType = @CasePartyType")
                        cmd.Parameters.Add(Database.Param("CasePartyType", cboCasePartyType.SelectedValue))
                    End If

                    ' A court type counts only when its value converts to a positive integer, so a
                    ' blank or zero value leaves every permitted court type in the results.
                    If cboCourtType2.SelectedIndex >= 0 AndAlso FENRIZALib.Conversion.CIntFromString(cboCourtType2.SelectedValue.ToString) > 0 Then
                        If sParty.Length > 0 Then
                            sParty.Append(" AND ")
                        Else
                            sParty.Append(" WHERE ")
                        End If
                        sParty.Append("c.CourtTypeID = @CourtTypeID")
                        cmd.Parameters.Add(Database.Param("CourtTypeID", cboCourtType2.SelectedValue.ToString))
                    End If
                    ' As with cboCaseType, typed text is resolved with FindString before the
                    ' selected value is checked.
                    If cboCaseType2.Text <> String.Empty Then
                        If cboCaseType2.SelectedValue Is Nothing Then
                            cboCaseType2.SelectedIndex = cboCaseType2.FindString(cboCaseType2.Text)
                        End If
                        If cboCaseType2.SelectedIndex >= 0 AndAlso FENRIZALib.Conversion.CIntFromString(cboCaseType2.SelectedValue.ToString) > 0 Then
                            If sParty.Length > 0 Then
                                sParty.Append(" AND ")
                            Else
                                sParty.Append(" WHERE ")
                            End If
                            sParty.Append("c.CaseTypeID = @CaseTypeID")
                            cmd.Parameters.Add(Database.Param("CaseTypeID", cboCaseType2.SelectedValue.ToString))
                        End If
                    End If

                    ' The stored SELECT is put in front only after the filters are built, because
                    ' the emptiness checks above must see the party conditions alone.
                    sParty.Insert(0, sSelect)

                    ' This branch uses the alias c for the case table, and the rights filters are
                    ' appended with a leading AND.
                    sParty.Append(" AND c.CourtTypeID IN (" & sbCourtTypes.ToString & ")")
                    sParty.Append(" AND c.CaseTypeID IN (" & sbCaseTypes.ToString & ")")
                    cmd.CommandText = sParty.ToString

                Case "casepartybypartyprimarykey"
                    ' PartyPIN is written into the text as a number. For example, with the
                    ' checkbox cleared and a PIN of 4711 this gives " WHERE vp.PartyID = 4711".
                    sWhere = sWhere & (If(chkSearchSealedExpunged.Checked, "vpo.", "vp.")) & "PartyID = " & (PartyPIN)
                    sWhere = sWhere & " AND c.CourtTypeID IN (" & sbCourtTypes.ToString & ")"
                    sWhere = sWhere & " AND c.CaseTypeID IN (" & sbCaseTypes.ToString & ")"
                    cmd = Database.GetCommand(sSelect & sWhere)

                ' The payment plan, schedule, booking, OBTS, warrant, attorney file and complaint
                ' branches add only the rights filters, not the offense or case-open date clauses.
                Case "paymentplan"
                    Dim sPrefix As String = (IIf(cboPaymentPlanID.Text.ToLower = "ends with", "%", IIf(cboPaymentPlanID.Text.ToLower = "contains", "%", ""))).ToString
                    Dim sPostfix As String = (IIf(cboPaymentPlanID.Text.ToLower = "starts with", "%", IIf(cboPaymentPlanID.Text.ToLower = "contains", "%", ""))).ToString
                    Dim sEqual As String = (IIf(cboPaymentPlanID.Text.ToLower = "exact match", "=", " LIKE ")).ToString

                    sWhere = sWhere & " tblPaymentPlan.PaymentPlanID " & sEqual & " @PaymentPlanID"
                    sWhere = sWhere & " AND tblCase.CourtTypeID IN (" & sbCourtTypes.ToString & ")"
                    sWhere = sWhere & " AND tblCase.CaseTypeID IN (" & sbCaseTypes.ToString & ")"
                    cmd = Database.GetCommand(sSelect & sWhere)
                    cmd.Parameters.Add(Database.Param("PaymentPlanID", sPrefix & txtPaymentPlanID.Text.Trim & sPostfix))

                Case "paymentplanschedule"
                    Dim sPrefix As String = (IIf(cboPaymentScheduleID.Text.ToLower = "ends with", "%", IIf(cboPaymentScheduleID.Text.ToLower = "contains", "%", ""))).ToString
                    Dim sPostfix As String = (IIf(cboPaymentScheduleID.Text.ToLower = "starts with", "%", IIf(cboPaymentScheduleID.Text.ToLower = "contains", "%", ""))).ToString
                    Dim sEqual As String = (IIf(cboPaymentScheduleID.Text.ToLower = "exact match", "=", " LIKE ")).ToString

                    sWhere = sWhere & " tblPaymentPlanSchedule.PaymentPlanScheduleID " & sEqual & " @PaymentScheduleID"
                    sWhere = sWhere & " AND tblCase.CourtTypeID IN (" & sbCourtTypes.ToString & ")"
                    sWhere = sWhere & " AND tblCase.CaseTypeID IN (" & sbCaseTypes.ToString & ")"
                    cmd = Database.GetCommand(sSelect & sWhere)
                    cmd.Parameters.Add(Database.Param("PaymentScheduleID", sPrefix & txtPaymentScheduleID.Text.Trim & sPostfix))

                Case "bookingnumbersearch"

                    ' As in the arresting-number search, the rearrest join is put ahead of the
                    ' conditions so that the OR below can test the rearrest booking number.
                    sWhere = String.Format("{0}LEFT OUTER JOIN tblCaseRearrest cre WITH (NOLOCK) ON tblCase.CaseID = cre.CaseID {1} ", vbCrLf, vbCrLf) & sWhere

                    Dim sPrefix As String = (IIf(cboBookingNumber.Text.ToLower = "ends with", "%", IIf(cboBookingNumber.Text.ToLower = "contains", "%", ""))).ToString
                    Dim sPostfix As String = (IIf(cboBookingNumber.Text.ToLower = "starts with", "%", IIf(cboBookingNumber.Text.ToLower = "contains", "%", ""))).ToString
                    Dim sEqual As String = (IIf(cboBookingNumber.Text.ToLower = "exact match", "=", " LIKE ")).ToString

                    sWhere &= "( tblCase.BookingNumber " & sEqual & " @BookingNumber " _
                        & " OR cre.RearrestBookingNumber " & sEqual & " @BookingNumber )"

                    sWhere = sWhere & " AND tblCase.CourtTypeID IN (" & sbCourtTypes.ToString & ")"
                    sWhere = sWhere & " AND tblCase.CaseTypeID IN (" & sbCaseTypes.ToString & ")"
                    cmd = Database.GetCommand(sSelect & sWhere)
                    cmd.Parameters.Add(Database.Param("BookingNumber", sPrefix & txtBookingNumber.Text.Trim & sPostfix))

                Case "obtsnumbersearch"

                    ' The same join lets the OBTS number match either a charge or a rearrest.
                    sWhere = String.Format("{0}LEFT OUTER JOIN tblCaseRearrest cre WITH (NOLOCK) ON tblCase.CaseID = cre.CaseID {1} ", vbCrLf, vbCrLf) & sWhere

                    Dim sPrefix As String = (IIf(cboObtsNumber.Text.ToLower = "ends with", "%", IIf(cboObtsNumber.Text.ToLower = "contains", "%", ""))).ToString
                    Dim sPostfix As String = (IIf(cboObtsNumber.Text.ToLower = "starts with", "%", IIf(cboObtsNumber.Text.ToLower = "contains", "%", ""))).ToString
                    Dim sEqual As String = (IIf(cboObtsNumber.Text.ToLower = "exact match", "=", " LIKE ")).ToString

                    sWhere = sWhere & " (tblCaseCharge.OBTSNumber " & sEqual & " @ObtsNumber" _
                        & " OR cre.RearrestOBTSNumber " & sEqual & " @ObtsNumber " _
                        & ")"

                    sWhere = sWhere & " AND tblCase.CourtTypeID IN (" & sbCourtTypes.ToString & ")"
                    sWhere = sWhere & " AND tblCase.CaseTypeID IN (" & sbCaseTypes.ToString & ")"
                    cmd = Database.GetCommand(sSelect & sWhere)
                    cmd.Parameters.Add(Database.Param("ObtsNumber", sPrefix & txtObtsNumber.Text.Trim & sPostfix))

                Case "warrantnumbersearch"
                    Dim sPrefix As String = (IIf(cboWarrantNumber.Text.ToLower = "ends with", "%", IIf(cboWarrantNumber.Text.ToLower = "contains", "%", ""))).ToString
                    Dim sPostfix As String = (IIf(cboWarrantNumber.Text.ToLower = "starts with", "%", IIf(cboWarrantNumber.Text.ToLower = "contains", "%", ""))).ToString
                    Dim sEqual As String = (IIf(cboWarrantNumber.Text.ToLower = "exact match", "=", " LIKE ")).ToString

                    sWhere = sWhere & " tblCaseProcessAction.WarrantNumber " & sEqual & " @WarrantNumber"
                    sWhere = sWhere & " AND tblCase.CourtTypeID IN (" & sbCourtTypes.ToString & ")"
                    sWhere = sWhere & " AND tblCase.CaseTypeID IN (" & sbCaseTypes.ToString & ")"
                    cmd = Database.GetCommand(sSelect & sWhere)
                    cmd.Parameters.Add(Database.Param("WarrantNumber", sPrefix & txtWarrantNumber.Text.Trim & sPostfix))

                Case "propertysearch"
                    'txtStreetAddress,txtCity,txtZipCode, cboSubdivision, cboStreetAddress

                    Dim sStreetBeginsWith As String = String.Empty
                    ' Each address part adds a condition only when its box has text. The
                    ' EndsWith(" WHERE ") test decides whether an AND is needed, so filling only
                    ' the city gives " WHERE  tblCaseParcel.PropertyCity LIKE @PropertyCity".
                    Dim sStreetEndsWith As String = String.Empty
                    Dim sStreetEqualsBeginsWith As String = String.Empty

                    If txtStreetAddress.Text.Trim <> "" Then
                        sStreetBeginsWith = (IIf(cboStreetAddress.Text.ToLower = "ends with", "%", IIf(cboStreetAddress.Text.ToLower = "contains", "%", ""))).ToString
                        sStreetEndsWith = (IIf(cboStreetAddress.Text.ToLower = "starts with", "%", IIf(cboStreetAddress.Text.ToLower = "contains", "%", ""))).ToString
                        sStreetEqualsBeginsWith = (IIf(cboStreetAddress.Text.ToLower = "exact match", "=", " LIKE ")).ToString

                        sWhere = sWhere & " tblCaseParcel.PropertyAddress1 " & sStreetEqualsBeginsWith & " @PropertyAddress1"
                    End If

                    Dim sCityBeginsWith As String = String.Empty
                    Dim sCityEndsWith As String = String.Empty

                    If txtCity.Text.Trim <> "" Then
                        sCityBeginsWith = (IIf(cboCity.Text.ToLower = "ends with", "%", IIf(cboCity.Text.ToLower = "contains", "%", ""))).ToString
                        sCityEndsWith = (IIf(cboCity.Text.ToLower = "starts with", "%", IIf(cboCity.Text.ToLower = "contains", "%", ""))).ToString
                        ' City and zip reuse sStreetEqualsBeginsWith for their operator. It is set
                        ' again from each part's own combo just before that clause is written, so
                        ' each clause gets its own mode.
                        sStreetEqualsBeginsWith = (IIf(cboCity.Text.ToLower = "exact match", "=", " LIKE ")).ToString

                        sWhere = sWhere & IIf(sWhere.EndsWith(" WHERE "), "", " AND ").ToString & " tblCaseParcel.PropertyCity " & sStreetEqualsBeginsWith & " @PropertyCity"
                    End If

                    Dim sZipBeginsWith As String = String.Empty
                    Dim sZipEndsWith As String = String.Empty

                    If txtZipCode.Text.Trim <> "" Then
                        sZipBeginsWith = (IIf(cboZipCode.Text.ToLower = "ends with", "%", IIf(cboZipCode.Text.ToLower = "contains", "%", ""))).ToString
                        sZipEndsWith = (IIf(cboZipCode.Text.ToLower = "starts with", "%", IIf(cboZipCode.Text.ToLower = "contains", "%", ""))).ToString
                        sStreetEqualsBeginsWith = (IIf(cboZipCode.Text.ToLower = "exact match", "=", " LIKE ")).ToString

                        sWhere = sWhere & IIf(sWhere.EndsWith(" WHERE "), "", " AND ").ToString & " tblCaseParcel.PropertyZip " & sStreetEqualsBeginsWith & " @PropertyZip"
                    End If

                    If cboSubdivision.Text.Trim <> "" Then
                        sWhere = sWhere & IIf(sWhere.EndsWith(" WHERE "), "", " AND ").ToString & " tblCaseParcel.Subdivision = @Subdivision"
                    End If
                    ' The recording columns and the join are added only when a recording filter is
                    ' filled in. The columns go between sSelectOnly and sFromClause, and the join
                    ' goes after the stored FROM clause.
                    If cboRecordDocumentType.Text.Trim <> "" OrElse txtElectionDemandDate1.Text.Trim <> "" OrElse txtElectionDemandDate2.Text.Trim <> "" Then
                        sSelect = sSelectOnly & " ,tblCaseRecording.RecordingDate AS [Recording Date]" _
                            & " ,tblCaseRecording.InstrumentNumber AS [Instrument Number]" _
                            & " ,tblCaseRecording.RecordDocumentType AS [Record Document Type]" _
                            & " ,tblCaseRecording.ReRecorded AS ReRecorded" _
                            & " " & sFromClause _
                            & " LEFT OUTER JOIN tblCaseRecording WITH (NOLOCK) ON tblCase.CaseID = tblCaseRecording.CaseID "
                    End If

                    If cboRecordDocumentType.Text.Trim <> "" Then
                        sWhere = sWhere & IIf(sWhere.EndsWith(" WHERE "), "", " AND ").ToString & " tblCaseRecording.RecordDocumentType = @RecordDocumentType"
                    End If

                    ' Recording dates: both boxes give an inclusive range, only the first gives
                    ' equality with the first, and only the second gives equality with the second.
                    If txtElectionDemandDate1.Text.Trim <> "" Then
                        sWhere = sWhere & IIf(sWhere.EndsWith(" WHERE "), "", " AND ").ToString
                        If txtElectionDemandDate2.Text.Trim <> "" Then
                            sWhere = sWhere & " tblCaseRecording.RecordingDate >= @ElectionDemandDate1 AND tblCaseRecording.RecordingDate <= @ElectionDemandDate2"
                        Else
                            sWhere = sWhere & " tblCaseRecording.RecordingDate = @ElectionDemandDate1"
                        End If
                    Else
                        If txtElectionDemandDate2.Text.Trim <> "" Then
                            sWhere = sWhere & IIf(sWhere.EndsWith(" WHERE "), "", " AND ").ToString & " tblCaseRecording.RecordingDate = @ElectionDemandDate2"
                        End If
                    End If


                    'Added 9/11/2014
                    If cboLawFirm.Text.Trim <> "" Then
                        ' The law firm filter refers to tblPartyName and the alias lf, so the
                        ' stored query text must define both. It also fixes the party type to
                        ' 'LF'.
                        sWhere = sWhere & IIf(sWhere.EndsWith(" WHERE "), "", " AND ").ToString & " tblPartyName.LastOrBusinessName = @LastOrBusinessName"
                        sWhere &= " AND  lf.PrimaryPartyType = 'LF'"

                    End If

                    'Added 9/11/2014
                    If txtUnpaidPrincipalBalance1.Text.Trim <> "" Then
                        ' Balances: a lower value alone means equality, both values mean an
                        ' inclusive range, and an upper value alone adds nothing.
                        sWhere = sWhere & IIf(sWhere.EndsWith(" WHERE "), "", " AND ").ToString
                        If txtUnpaidPrincipalBalance2.Text.Trim <> "" Then
                            sWhere = sWhere & " tblCaseForeclosure.UnpaidPrincipalBalance >= @UnpaidPrincipalBalance1 AND tblCaseForeclosure.UnpaidPrincipalBalance <= @UnpaidPrincipalBalance2"
                        Else
                            sWhere = sWhere & " tblCaseForeclosure.UnpaidPrincipalBalance = @UnpaidPrincipalBalance1"
                        End If
                    End If

                    Dim sSubditivision As String = String.Empty
                    ' The subdivision's description is mapped to its lookup code. An unknown
                    ' description sends an empty string as the parameter.
                    If Not Globals.Lookups.GetByDescription(cboSubdivision.Text.Trim(), "Subdivision") Is Nothing Then
                        sSubditivision = Globals.Lookups.GetByDescription(cboSubdivision.Text.Trim(), "Subdivision").Code.Trim()
                    Else
                        sSubditivision = ""
                    End If

                    ' Every property parameter is added whether or not its clause was written, so
                    ' unused ones carry their trimmed box text, often empty. Dates and balances
                    ' are passed as text.
                    cmd = Database.GetCommand(sSelect & sWhere)
                    cmd.Parameters.Add(Database.Param("PropertyAddress1", sStreetBeginsWith & txtStreetAddress.Text.Trim & sStreetEndsWith))
                    cmd.Parameters.Add(Database.Param("PropertyCity", sCityBeginsWith & txtCity.Text.Trim & sCityEndsWith))
                    cmd.Parameters.Add(Database.Param("PropertyZip", sZipBeginsWith & txtZipCode.Text.Trim & sZipEndsWith))

                    cmd.Parameters.Add(Database.Param("Subdivision", sSubditivision))
                    cmd.Parameters.Add(Database.Param("RecordDocumentType", cboRecordDocumentType.Text.Trim))
                    cmd.Parameters.Add(Database.Param("ElectionDemandDate1", txtElectionDemandDate1.Text.Trim))
                    cmd.Parameters.Add(Database.Param("ElectionDemandDate2", txtElectionDemandDate2.Text.Trim))
                    cmd.Parameters.Add(Database.Param("LastOrBusinessName", cboLawFirm.Text.Trim))
                    cmd.Parameters.Add(Database.Param("UnpaidPrincipalBalance1", txtUnpaidPrincipalBalance1.Text.Trim))
                    cmd.Parameters.Add(Database.Param("UnpaidPrincipalBalance2", txtUnpaidPrincipalBalance2.Text.Trim))

                ' Statute search repeats the case-number conditions before adding its own
                ' parameter.
                Case "statutenumbersearch"
                    Try
                        Dim sCountyCheck = Settings.CountyCode
                    Catch ex As Exception
                        Settings = CourtGlobal.Settings
                    End Try
                    Dim sCountyCode = Settings.CountyCode
                    If Settings.CaseSearchSingleCaseNumberEntry Then
                        sWhere = sWhere & " tblCase.CaseNumber LIKE @CaseNumber"
                        sOperator = " AND "
                    Else
                        If cboCourtType.Text.Trim <> String.Empty AndAlso cboCourtType.SelectedValue IsNot Nothing Then
                            sWhere = sWhere & " tblCase.CourtTypeID=" & cboCourtType.SelectedValue.ToString
                            sOperator = " AND "
                        End If
                        If cboCaseType.Text.Trim <> String.Empty Then
                            If cboCaseType.SelectedValue Is Nothing Then
                                cboCaseType.SelectedIndex = cboCaseType.FindString(cboCaseType.Text)
                            End If
                            If cboCaseType.SelectedValue IsNot Nothing Then
                            If sWhere.Length > 0 Then
                                sWhere &= sOperator
                            End If
                            sWhere = sWhere & " tblCase.CaseTypeID=" & cboCaseType.SelectedValue.ToString
                            sOperator = " AND "
                            End If
                        End If
                        If txtYear.Text.Trim <> String.Empty AndAlso txtYear.Text.Trim <> "0" AndAlso UInteger.TryParse(txtYear.Text.Trim, u) Then
                            sWhere = sWhere & sOperator & " tblCase.CaseOpenYear=" & u
                            sOperator = " AND "
                        Else
                            txtYear.Text = String.Empty
                        End If
                        If txtSequence.Text.Trim <> String.Empty AndAlso UInteger.TryParse(txtSequence.Text.Trim, u) Then
                            sWhere = sWhere & sOperator & " tblCase.CaseSequenceNumber=" & u
                            sOperator = " AND "
                        Else
                            txtSequence.Text = String.Empty
                        End If
                    End If
                    Dim sPrefix As String = (IIf(cboStatuteNumber.Text.ToLower = "ends with", "%", IIf(cboStatuteNumber.Text.ToLower = "contains", "%", ""))).ToString
                    Dim sPostfix As String = (IIf(cboStatuteNumber.Text.ToLower = "starts with", "%", IIf(cboStatuteNumber.Text.ToLower = "contains", "%", ""))).ToString
                    Dim sEqual As String = (IIf(cboStatuteNumber.Text.ToLower = "exact match", "=", " LIKE ")).ToString


                    ' As in the case-number branch, sOperator may still be empty here when no
                    ' earlier condition was written.
                    sWhere = sWhere & sOperator & " tblCase.CourtTypeID IN (" & sbCourtTypes.ToString & ")"
                    sWhere = sWhere & " AND tblCase.CaseTypeID IN (" & sbCaseTypes.ToString & ")"
                    sWhere = sWhere & " AND " & GetOffenseDateClause()
                    sWhere = sWhere & " AND " & GetCaseOpenDateClause()

                    cmd = Database.GetCommand(sSelect & sWhere)
                    If Settings.CaseSearchSingleCaseNumberEntry Then
                        cmd.Parameters.Add(Database.Param("CaseNumber", CourtGlobal.DataLayer.Globals.FormatCaseNumber(CaseNumberSingleTextBox.Text, False, True, False, False) & "%"))
                    End If
                    ' The wildcard-wrapped statute text is passed as @StatuteNumber, built with
                    ' the same match-mode rules.
                    cmd.Parameters.Add(Database.Param("StatuteNumber", sPrefix & txtStatuteNumber.Text.Trim & sPostfix))
                Case "attorneyfilenumber"
                    ' The attorney file number is matched exactly against the untrimmed box text,
                    ' with no match-mode combo.
                    sWhere &= "tblCaseForeclosure.AttorneyFileNumber = @AttorneyFileNumber"
                    sWhere = sWhere & " AND tblCase.CourtTypeID IN (" & sbCourtTypes.ToString & ")"
                    sWhere = sWhere & " AND tblCase.CaseTypeID IN (" & sbCaseTypes.ToString & ")"
                    cmd = Database.GetCommand(sSelect & sWhere)
                    cmd.Parameters.Add(Database.Param("AttorneyFileNumber", txtAttorneyFileNumber.Text))

                Case "complaintnumber"
                    Dim sPrefix As String = (IIf(cboComplaintNumber.Text.ToLower = "ends with", "%", IIf(cboComplaintNumber.Text.ToLower = "contains", "%", ""))).ToString
                    Dim sPostfix As String = (IIf(cboComplaintNumber.Text.ToLower = "starts with", "%", IIf(cboComplaintNumber.Text.ToLower = "contains", "%", ""))).ToString
                    Dim sEqual As String = (IIf(cboComplaintNumber.Text.ToLower = "exact match", "=", " LIKE ")).ToString

                    ' The complaint number follows the usual match-mode pattern against the charge
                    ' table.
                    sWhere &= String.Format(" tblCaseCharge.ComplaintNumber {0} @ComplaintNumber", sEqual)
                    sWhere = sWhere & " AND tblCase.CourtTypeID IN (" & sbCourtTypes.ToString & ")"
                    sWhere = sWhere & " AND tblCase.CaseTypeID IN (" & sbCaseTypes.ToString & ")"
                    cmd = Database.GetCommand(sSelect & sWhere)
                    cmd.Parameters.Add(Database.Param("ComplaintNumber", sPrefix & txtComplaintNumber.Text.Trim & sPostfix))

            End Select

            ' Every built command gets @ViewerPartyID from the current user, whether or not its
            ' text refers to it.
            If cmd IsNot Nothing Then cmd.Parameters.Add(Database.Param("ViewerPartyID", CourtGlobal.CurrentUser.PartyID))
            'Don't add other user parameters, we already have the current user party ID.

            Dim AllowViewExpunged As Boolean = CourtGlobal.Rights.CanAccess("AllowViewExpungedCase")
            ' Codes 0, 3 and 5 are always allowed, and each held right adds one code: sealed adds
            ' 1, expunged 2 and confidential 4. For example, sealed plus confidential rights give
            ' "0,3,5,1,4".
            Dim AllowViewSealed As Boolean = CourtGlobal.Rights.CanAccess("AllowViewSealedCase")
            Dim AllowViewConfidential As Boolean = CourtGlobal.Rights.CanAccess("AllowViewConfidentialCase")
            Dim AllowedSecurity As String = "0,3,5"
            Dim AllowedGroupSecurity As String = "0,3,5"
            If AllowViewSealed Then
                AllowedSecurity &= ",1"
            End If
            If AllowViewExpunged Then
                AllowedSecurity &= ",2"
            End If
            If AllowViewConfidential Then
                AllowedSecurity &= ",4"
            End If

            ' IndexOf("WHERE") finds the word anywhere in the upper-cased text, including the
            ' stored query or a subquery. Text ending in " WHERE ", such as a property search with
            ' no fields filled, takes the security condition without an AND, and deleted cases are
            ' excluded on both paths.
            If cmd IsNot Nothing AndAlso cmd.CommandText.ToUpper.IndexOf("WHERE") > 0 Then
                cmd.CommandText &= (If(cmd.CommandText.EndsWith(" WHERE "), "", " AND ")) & " ISNULL(CaseSecurity,0) IN (" & AllowedSecurity & ") "
                cmd.CommandText &= " AND ISNULL(CaseStatus,'') <> 'DELETED'"
            ElseIf cmd IsNot Nothing Then
                cmd.CommandText &= " WHERE ISNULL(CaseSecurity,0) IN (" & AllowedSecurity & ") "
                cmd.CommandText &= " AND ISNULL(CaseStatus,'') <> 'DELETED'"
            End If


            'Modify party here
            Dim AllowedPartySecurity As String = ""
            ' The party security filter applies only to the simple party search with the
            ' sealed/expunged box checked, and it uses the party-level rights.
            If _searchSubType.ToLower = "casepartysimple" Then
                If chkSearchSealedExpunged.Checked Then
                    'Party
                    AllowViewExpunged = CourtGlobal.Rights.CanAccess("AllowViewExpungedParty")
                    AllowViewSealed = CourtGlobal.Rights.CanAccess("AllowViewSealedParty")
                    AllowViewConfidential = CourtGlobal.Rights.CanAccess("AllowViewConfidentialParty")
                    If AllowViewSealed Then
                        AllowedPartySecurity = "1"
                    End If
                    If AllowViewExpunged Then
                        ' The comma is added only when a code is already present. Sealed and
                        ' expunged rights give "1,2", which the group codes then extend to
                        ' "1,2,0,3,5".
                        AllowedPartySecurity &= String.Format("{0}2", If(AllowedPartySecurity.Length > 0, ",", ""))
                    End If
                    If AllowViewConfidential Then
                        AllowedPartySecurity &= String.Format("{0}4", If(AllowedPartySecurity.Length > 0, ",", ""))
                    End If

                    ' When none of the three party rights is held, no party security condition is
                    ' added.
                    If Not String.IsNullOrEmpty(AllowedPartySecurity) Then
                        AllowedPartySecurity &= "," & AllowedGroupSecurity
                        If cmd.CommandText.ToUpper.IndexOf("WHERE") > 0 Then
                            cmd.CommandText &= " AND ISNULL(cp.PartySecurity,0) IN (" & AllowedPartySecurity & ") "
                        Else
                            cmd.CommandText &= " WHERE ISNULL(cp.PartySecurity,0) IN (" & AllowedPartySecurity & ") "
                        End If
                    End If
                End If
            End If

            If cmd IsNot Nothing Then
                ' Paging applies only when the query selects both a RowNumber and a TotalRowCount
                ' column. Other queries run unwrapped and the pager is hidden.
                If cmd.CommandText.Contains(" AS RowNumber") AndAlso cmd.CommandText.Contains(" AS TotalRowCount") Then


                    ' Trimming lets the prefix tests see "select" at the start. The TOP limit is
                    ' removed so that the page window decides the rows, and text matching none of
                    ' the four forms is left unchanged.
                    cmd.CommandText = cmd.CommandText.Trim()
                    Dim sIdentifier As String = cmd.CommandText.ToLower()
                    Dim iStart As Integer = 0
                    If sIdentifier.StartsWith("select top(") OrElse sIdentifier.StartsWith("select top (") Then
                        'This includes the ending ")"
                        iStart = cmd.CommandText.IndexOf(")"c) + 1
                        ' For "SELECT TOP (500) CaseID", the cut starts after the first ")",
                        ' leaving "SELECT  CaseID".
                        cmd.CommandText = "SELECT " & cmd.CommandText.Substring(iStart, cmd.CommandText.Length - iStart)
                    ElseIf sIdentifier.StartsWith("select distinct top(") OrElse sIdentifier.StartsWith("select distinct top (") Then
                        'This includes the ending ")"
                        iStart = cmd.CommandText.IndexOf(")"c) + 1
                        cmd.CommandText = "SELECT DISTINCT " & cmd.CommandText.Substring(iStart, cmd.CommandText.Length - iStart)
                    ElseIf sIdentifier.StartsWith("select top ") Then
                        'This is SELECT [TOP space <#> space]
                        iStart = cmd.CommandText.IndexOf(" "c, 11) + 1
                        cmd.CommandText = "SELECT " & cmd.CommandText.Substring(iStart, cmd.CommandText.Length - iStart)
                    ElseIf sIdentifier.StartsWith("select distinct top ") Then
                        'This is SELECT DISTINCT [TOP space <#> space]
                        iStart = cmd.CommandText.IndexOf(" "c, 20) + 1
                        cmd.CommandText = "SELECT DISTINCT " & cmd.CommandText.Substring(iStart, cmd.CommandText.Length - iStart)
                    End If

                    'this is likely eSearch

                    'insert the line dynamically 
                    '   Page 1 : 
                    '       MaxItemsPerPage=25 
                    '       CurrentPage=1
                    '       ==>     RowNumber >= 1 AND RowNumber <= 25
                    '   
                    '   Page 2 :
                    '       MaxItemsPerPage=25 
                    '       CurrentPage=2
                    '       ==>     RowNumber >= 26 AND RowNumber <= 50   
                    cmd.CommandText = String.Format("SET NOCOUNT ON; SELECT * FROM ({0}) AS Search WHERE RowNumber >= {1} AND RowNumber <= {2}",
                                                    cmd.CommandText,
                                                    (Me.GridPagingTrackerControl1.MaxItemsPerPage * (Me.GridPagingTrackerControl1.CurrentPage - 1)) + 1,
                                                    (Me.GridPagingTrackerControl1.MaxItemsPerPage * Me.GridPagingTrackerControl1.CurrentPage))
                    ' For page 3 at 50 items per page, the outer filter keeps RowNumber 101
                    ' through 150. The pager is disabled while this search runs.
                    _usesPaging = True
                    Me.GridPagingTrackerControl1.Enabled = False
                Else
                    ' Searches without row numbering hide the pager completely.
                    GridPagingTrackerControl1.Visible = False
                End If

                ' The hint is appended after the paging wrapper, so it applies to the whole
                ' statement, including the outer SELECT.
                If CType(CourtGlobal.Settings, cBaseSettings).AddSingleProcessorQueryHint Then
                    cmd.CommandText &= Environment.NewLine & "OPTION (MAXDOP 1)"  'prevents parallelism
                End If

                ' The stopwatch starts before the thread does. _LastSQL keeps the final text, the
                ' parameter list and _TopMax together for later inspection.
                _SearchStopwatch.Start()
                _LastSQL = cmd.CommandText & vbCrLf & " --- PARAMS --- " & vbCrLf & Database.GetParamList(cmd) & vbCrLf & "TopMax: " & _TopMax.ToString
                ' Earlier results are disposed before the new thread starts. _Results is also set
                ' to Nothing, while _Results2 is disposed but keeps its reference.
                If _Results IsNot Nothing Then
                    _Results.Dispose()
                    _Results = Nothing
                End If
                If _Results2 IsNot Nothing Then
                    _Results2.Dispose()
                End If
                ToolStripProgressBar1.Visible = True
                ToolStripProgressBar1.MarqueeAnimationSpeed = 25 '25=normal, 100=fast, 5=slower
                ' The command is passed as the thread's start argument to BackgroundGetResults. On
                ' this path the Search button stays disabled, since nothing in this method
                ' re-enables it.
                _RetrieveThread = New Thread(AddressOf BackgroundGetResults)
                _RetrieveThread.Name = "Background Case Search"
                _RetrieveThread.Start(cmd)
                'The background thread works with its own reference to the command,
                'so release ours here.
                cmd = Nothing

            Else
                ' This is reached when no branch built a command. The message names _searchType
                ' rather than the sub type, and the button is restored so the user can try again.
                MessageBox.Show("No support for case search type of: " & _searchType, "Cannot Search")
                btnSearch.Enabled = True
                btnSearch.Text = "Search"
                btnSearch.Refresh()
            End If
        End If

        ' The party type choice is saved on every call that gets past validation and the
        ' automatic-request check, including the DefaultSearch path. CStr turns a missing
        ' selection into an empty string.
        My.Settings.SearchPartyTypeFilter = CStr(Me.cboCasePartyType.SelectedValue)
        My.Settings.Save()
    End Sub
End Class
