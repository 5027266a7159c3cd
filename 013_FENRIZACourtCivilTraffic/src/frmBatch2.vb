' Lets the user filter batches using the text boxes and combo boxes on a search panel, then either
' lists the matches in a grid or closes and hands them back to the caller. Search drives the flow:
' GetSearchInfo turns each filled-in control into a pipe-delimited entry in ListOfSearchFields,
' ValidateSearchValues checks and normalizes those entries, and CreateSql turns them into a WHERE
' predicate that is substituted into a stored query. In CitationEntry mode the results go to
' fgBatches through LoadGrid. A double-click there selects a batch, and the check-out column can
' be unchecked to unlock a batch. The mbloading flag is raised while controls are populated so
' that edit and check-changed handlers ignore the events this raises.
Imports FENRIZA.DradaNo
Imports FENRIZALib.Conversion
Imports System.Text

Public Class frmBatch2

#Region "Declarations"
    ''' <summary>
    ''' Set only when a double-clicked row passes every check in fgBatches_MouseDoubleClick; callers
    ''' read it through Batch after DialogResult.OK.
    ''' </summary>
    Private _batch As Business.cBatch
    ''' <summary>
    ''' Replaced on every search, and the previous collection is disposed first. In CitationSearch
    ''' mode callers read the result through Batches.
    ''' </summary>
    Private _batches As Business.cBatchs
    ''' <summary>
    ''' Each entry has the form "FieldName|Value|ToValue|DbPrefix|DataType|SearchTypeNumber".
    ''' GetSearchInfo builds the entries, ValidateSearchValues may rewrite date entries in place,
    ''' and CreateSql consumes them.
    ''' </summary>
    Private ListOfSearchFields As New List(Of String)
    ''' <summary>
    ''' Scratch split of the entry currently being validated. For dates its parts are rewritten and
    ''' joined back into ListOfSearchFields.
    ''' </summary>
    Private arySearchInfo() As String = Nothing
    ''' <summary>
    ''' True while the form or grid is being populated. BeforeEdit cancels edits, and AfterEdit and
    ''' CheckedChanged return early, while it is set.
    ''' </summary>
    Private mbloading As Boolean = False
    ''' <summary>
    ''' Fixed by the constructor. Decides whether Search loads the grid or closes the form with the
    ''' results.
    ''' </summary>
    Private OpenMode As eOpenMode = eOpenMode.CitationEntry
    ''' <summary>
    ''' Supplied by the caller. BeforeEdit refuses to unlock a batch whose BatchID matches this one.
    ''' </summary>
    Private _batchOpenedInCitationEntry As Business.cBatch = Nothing
#End Region

#Region "Enums"
    ''' <summary>
    ''' The numeric value of each member is written as text into the sixth part of a search entry
    ''' and read back with CIntFromString. GetSearchInfo and CreateSql therefore rely on the same
    ''' ordinals, for example DateRange is 6 and None is 7.
    ''' </summary>
    Private Enum eSearchType
        Contains
        StartsWith
        EndsWith
        ExactMatch
        SingleValue
        Range
        DateRange
        None
    End Enum
    ''' <summary>
    ''' Grid column positions in fgBatches, starting at 1 so that BatchID is column 1. The order
    ''' must match the order of the columns bound in LoadGrid.
    ''' </summary>
    Private Enum eCols
        BatchID = 1
        Sequence
        Officer
        OfficerSworn
        MagistrateSworn
        ECitation
        Agency
        CountyBranch
        CreateDate
        UploadDate
        CompleteDate
        Count
        Remaining
        CheckedOut
        CheckOutBy
        CheckOutDate
    End Enum
    Public Enum eOpenMode
        CitationEntry
        CitationSearch
    End Enum
#End Region

#Region "Constructors"
    ''' <summary>
    ''' InitializeComponent must run before SetupDisplay because SetupDisplay assigns data sources
    ''' to the designer-created combo boxes.
    ''' </summary>
    Sub New(Optional ByVal pOpenMode As eOpenMode = eOpenMode.CitationEntry)
        MyBase.New()
        Me.InitializeComponent()
        OpenMode = pOpenMode
        SetupDisplay()
    End Sub
#End Region

#Region "Properties"
    Public Property BatchOpenedInCitationEntry() As Business.cBatch
        Get
            Return _batchOpenedInCitationEntry
        End Get
        Set(ByVal value As Business.cBatch)
            _batchOpenedInCitationEntry = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing until a batch is chosen by double-click.
    ''' </summary>
    Public ReadOnly Property Batch() As Business.cBatch
        Get
            Return _batch
        End Get
    End Property
    Public ReadOnly Property Batches() As Business.cBatchs
        Get
            Return _batches
        End Get
    End Property
#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Binds the agency and county-branch combos. The officer combo and the sworn-status group are
    ''' filled and shown only when MuniSystem is on, and CreateSql reads the sworn radio buttons
    ''' only in that case.
    ''' </summary>
    Private Sub SetupDisplay()
        Me.cboAgency.DropDownWidth = 25
        Me.cboAgency.DataSource = bCitation.GetAgencies
        Me.cboCountyBranchCode.DropDownWidth = 25
        Me.cboCountyBranchCode.DataSource = bCitation.GetCountyBranches
        If CourtGlobals.Globals.Settings.MuniSystem = True Then
            Me.cboOfficerID.DropDownWidth = 25
            Me.cboOfficerID.DataSource = bCitation.GetOfficers
            Me.grpSworn.Visible = True
        Else
            Me.lblOfficerLabel.Visible = False
            Me.cboOfficerID.Visible = False
            Me.grpSworn.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' A non-empty pSQL is run as given and skips gathering and validation. Otherwise the query is
    ''' built from the panel controls, and any validation error stops the search before the database
    ''' is queried.
    ''' </summary>
    Private Sub Search(Optional ByVal pSQL As String = "")
        Try
            fgBatches.SuspendLayout()
            Me.Cursor = Cursors.WaitCursor
            Dim strSQL As String = String.Empty

            If pSQL.Length = 0 Then
                'Populate the commaDelimitedSearchInfo List
                GetSearchInfo()
                ' No filled-in control means no entries, so no query is attempted.
                If Me.ListOfSearchFields.Count = 0 Then
                    MessageBox.Show("No values to search on.", "Cannot Perform Search", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                'Validate the values
                'warns users and adjusts invalid values
                Dim strErrors As System.Text.StringBuilder = ValidateSearchValues()
                If strErrors.Length > 0 Then
                    Dim strBuilder As New Text.StringBuilder
                    strBuilder.AppendLine("Some values are not correct:")
                    strBuilder.AppendLine(strErrors.ToString())
                    strBuilder.AppendLine("Please correct these problems.")
                    MessageBox.Show(strBuilder.ToString, "Cannot Perform Search", _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Information)
                    Exit Sub
                End If
                strSQL = CreateSql()
            Else
                strSQL = pSQL
            End If

            ' CreateSql returns an empty string when the stored SearchBatches query is missing, so
            ' this branch shows the no-results panel instead of querying.
            If strSQL.Length = 0 Then
                MessageBox.Show("Could not create SQL query.", "Could Not Perform Search", _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Information)

                With Me.pnlNoResults
                    .BringToFront()
                End With
                Exit Sub
            End If

            ' Disposes the previous result set before it is replaced, so only one collection is
            ' held at a time.
            If Me._batches IsNot Nothing Then
                Me._batches.Dispose()
                Me._batches = Nothing
            End If

            _batches = bCitation.GetBatchesForAgency(strSQL)

            ' In CitationEntry mode the results are shown for selection. In CitationSearch mode
            ' completed batches are removed unless they were asked for, and the form closes with
            ' OK so the caller can read Batches.
            If OpenMode = eOpenMode.CitationEntry Then
                'for citation entry
                Me.LoadGrid(Me.Batches)
            ElseIf OpenMode = eOpenMode.CitationSearch Then
                'for change citation
                If chkShowCompletedBatches.Checked = False Then
                    ' Iterates backwards so RemoveAt never shifts an index not yet visited. With
                    ' five items, removing index 3 leaves indices 0 to 2 unchanged for the
                    ' remaining passes.
                    For ndx As Integer = Me._batches.Count - 1 To 0 Step -1
                        Dim b As Business.cBatch = Me._batches.Items(ndx)
                        ' Date.MinValue marks a batch with no completion date, so any other value
                        ' means it is complete.
                        If b.CompleteDate <> Date.MinValue Then
                            Me._batches.RemoveAt(ndx)
                        End If
                    Next
                End If

                Me.DialogResult = DialogResult.OK
                Me.Close()
            End If

        Finally
            ' Runs even after the early Exit Sub paths, so the wait cursor and suspended layout
            ' are always restored.
            Me.Cursor = Cursors.Default
            Me.fgBatches.ResumeLayout()
        End Try
    End Sub
    ''' <summary>
    ''' Despite its name it does not remove rows; it only sets the officer, sworn and eCitation
    ''' columns visible when MuniSystem is on and hidden otherwise. It does nothing if the grid is
    ''' being or has been disposed.
    ''' </summary>
    Private Sub ClerfgBatches()
        If Me.fgBatches.IsDisposed Then Exit Sub
        If Me.fgBatches.Disposing Then Exit Sub

        If CourtGlobals.Globals.Settings.MuniSystem = True Then
            Me.fgBatches.Cols(eCols.Officer).Visible = True
            Me.fgBatches.Cols(eCols.OfficerSworn).Visible = True
            Me.fgBatches.Cols(eCols.MagistrateSworn).Visible = True
            Me.fgBatches.Cols(eCols.ECitation).Visible = True
        Else
            Me.fgBatches.Cols(eCols.Officer).Visible = False
            Me.fgBatches.Cols(eCols.OfficerSworn).Visible = False
            Me.fgBatches.Cols(eCols.MagistrateSworn).Visible = False
            Me.fgBatches.Cols(eCols.ECitation).Visible = False
        End If
    End Sub
    ''' <summary>
    ''' mbloading stays raised for the whole method, including the empty-result exit, because
    ''' Finally resets it. This stops binding-time events from starting edits.
    ''' </summary>
    Private Sub LoadGrid(ByVal pBatches As Business.cBatchs)
        Try
            mbloading = True
            ' With no batches the no-results panel is brought forward and the grid keeps whatever
            ' it showed before.
            If pBatches Is Nothing = True OrElse pBatches.Count = 0 Then
                Me.pnlNoResults.BringToFront()
                Me.Cursor = Cursors.Default
                MessageBox.Show("There were no batches found for the search criteria", "0 Batches Found.", _
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Me.ClerfgBatches()
            Dim BatchesList As New CitationSearchItems(pBatches, True, chkShowCompletedBatches.Checked)

            ' Binds the grid to the Value of each wrapped item, so grid rows follow the order of
            ' BatchesList.
            fgBatches.DataSource = (From x In BatchesList Select x.Value).ToList
            For Each row As C1.Win.C1FlexGrid.Row In fgBatches.Rows
                ' Row 0 is the header row and carries no batch.
                If row.Index <= 0 Then Continue For
                ' Looks up the wrapper by the BatchID shown in the row and copies its UserData to
                ' the row. The edit and double-click handlers later TryCast this UserData to
                ' cBatch.
                row.UserData = BatchesList.Item(Convert.ToInt32(row.Item(eCols.BatchID))).UserData
            Next
            Me.fgBatches.BringToFront()
        Finally
            mbloading = False
        End Try
    End Sub
    ''' <summary>
    ''' Scans only the direct children of pnlPanel1Base. Text boxes and combo boxes with a value
    ''' produce one entry each; their Tag must hold "DbPrefix|DataType", with an optional third part
    ''' on combos. Text boxes whose name contains "Range" are not read here; they are read as the
    ''' upper bound of their partner field.
    ''' </summary>
    Private Sub GetSearchInfo()
        ListOfSearchFields.Clear()
        Dim txt As System.Windows.Forms.TextBox = Nothing
        Dim rangeTextBox As System.Windows.Forms.TextBox = Nothing
        Dim cbo As System.Windows.Forms.ComboBox = Nothing

        Dim strFieldName As String = String.Empty
        Dim strSearchValue As String = String.Empty
        Dim searchTags() As String
        Dim strDataType As String = String.Empty
        Dim strDatabaseFieldName As String = String.Empty
        Dim strSearchValue_to As String = String.Empty
        Dim eSearchType As eSearchType = eSearchType.None
        Dim lSearchType As Integer = 0

        For Each ctl As Control In Me.pnlPanel1Base.Controls
            If TypeOf ctl Is TextBox Then
                txt = ctl
                If txt.Name.Contains("Range") = True Then
                    Continue For
                Else
                    If txt.Text.Length <= 0 Then
                        'if there is no text in the text box then don't search on it
                        Continue For
                    End If

                    ' Drops the three-character control prefix, so "txtCreateDate" becomes
                    ' "CreateDate". That name is then used to find "cboCreateDate" and
                    ' "txtCreateDateRange".
                    strFieldName = txt.Name.Substring(3)
                    strSearchValue = txt.Text
                    ' The Tag must split into at least two parts; the first part is placed in
                    ' front of the field name in SQL and the second part selects the data type
                    ' below.
                    searchTags = txt.Tag.ToString.Split("|".ToCharArray)
                    strDatabaseFieldName = searchTags(0)
                    strDataType = searchTags(1)
                End If
            ElseIf TypeOf ctl Is ComboBox Then
                cbo = ctl
                If String.Compare(cbo.SelectedText, "none", True) = 0 Then
                    Continue For
                Else
                    ' Boolean combos are searched as 1 or 0 rather than as the displayed word.
                    If String.Compare(cbo.SelectedText, "true", True) = 0 Then
                        strSearchValue = "1"
                    ElseIf String.Compare(cbo.SelectedText, "false", True) = 0 Then
                        strSearchValue = "0"
                    Else
                        If cbo.SelectedValue Is Nothing Then
                            Continue For
                        Else
                            If cbo.Tag Is Nothing Then '(sometimes cb values are useless to actually search on)
                                Continue For            'does not have any tags
                            End If
                            If cbo.Tag.ToString.Length <= 0 Then
                                Continue For            'the tag's length is 0
                            End If
                            strSearchValue = cbo.SelectedValue.ToString
                            ' Choosing "ALL" clears the value. With a three-part Tag the control
                            ' is skipped. Otherwise it still becomes an entry with an empty value,
                            ' which CreateSql ignores but ValidateSearchValues rejects for
                            ' integer, decimal, date or boolean types.
                            If strSearchValue = "ALL" Then
                                strSearchValue = ""     'it picked 'ALL' so search on not chosing an id, why bother
                                If cbo.Tag.ToString.Split("|".ToCharArray).Length = 3 Then
                                    'the tag has a third parameter to omit it
                                    Continue For
                                End If
                            End If
                            If strSearchValue = "-1" And cbo.Name = "cboOfficerID" Then
                                Continue For            'this is the not-assigned case, do not search on it
                            End If
                        End If
                    End If
                    strFieldName = cbo.Name.Substring(3)
                    searchTags = cbo.Tag.ToString.Split("|".ToCharArray)
                    strDatabaseFieldName = searchTags(0)
                    strDataType = searchTags(1)
                End If
            Else
                Continue For
            End If

            'if txt/cbo not skipped then it will have a Name and strSearchValue, 
            'else they will be blank strings.
            txt = Nothing
            cbo = Nothing
            ' The data type from the Tag selects how the value will be compared.
            Select Case strDataType
                Case "string"
                    ' String fields take their comparison from the companion combo named "cbo"
                    ' plus the field name, and an empty value falls back to Contains.
                    eSearchType = GetSearchTypeFromComboBox(Me.pnlPanel1Base.Controls("cbo" & strFieldName))
                    If strSearchValue.Length = 0 Then
                        eSearchType = eSearchType.Contains
                    End If
                Case "integer", "decimal"
                    ' Numbers become a Range only when the companion "Range" text box has text;
                    ' otherwise they are compared for equality.
                    rangeTextBox = TryCast(Me.pnlPanel1Base.Controls("txt" & strFieldName & "Range"), TextBox)
                    If rangeTextBox IsNot Nothing Then
                        If rangeTextBox.Text.Length > 0 Then
                            strSearchValue_to = rangeTextBox.Text
                            eSearchType = eSearchType.Range
                        Else
                            eSearchType = eSearchType.SingleValue
                        End If
                    Else
                        eSearchType = eSearchType.SingleValue
                    End If
                Case "date"
                    ' Dates are always searched as a range. With no upper bound the same date is
                    ' used for both ends, so a single day D becomes D to D, which CreateSql widens
                    ' to the end of that day.
                    rangeTextBox = TryCast(Me.pnlPanel1Base.Controls("txt" & strFieldName & "Range"), TextBox)
                    If rangeTextBox IsNot Nothing Then
                        If rangeTextBox.Text.Length > 0 Then
                            strSearchValue_to = rangeTextBox.Text
                            eSearchType = eSearchType.DateRange
                        Else
                            strSearchValue_to = strSearchValue
                            eSearchType = eSearchType.DateRange
                        End If
                    Else
                        eSearchType = eSearchType.DateRange
                        strSearchValue_to = strSearchValue
                    End If
                Case "boolean"
                    eSearchType = eSearchType.SingleValue
                Case Else
                    eSearchType = eSearchType.None
            End Select
            lSearchType = CIntFromObj(eSearchType)
            ' Data types not listed above give None and produce no entry.
            If eSearchType <> eSearchType.None Then
                ListOfSearchFields.Add(String.Format("{0}|{1}|{2}|{3}|{4}|{5}", _
                    strFieldName, strSearchValue, strSearchValue_to, strDatabaseFieldName, strDataType, lSearchType.ToString))
            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns one line per problem found, so an empty result means every entry passed. Valid dates
    ''' are rewritten in ListOfSearchFields as short date strings before CreateSql reads them.
    ''' </summary>
    Private Function ValidateSearchValues() As StringBuilder
        Dim strCriteriaErrors As New System.Text.StringBuilder
        For ndx As Integer = 0 To Me.ListOfSearchFields.Count - 1
            Dim strCriteria As String = Me.ListOfSearchFields(ndx)
            'this alters the string array 'arySearchInfo' which alters the 'ListOfSearchFields' List
            'string|1/1/1753 TO 1/1/2008|date
            Me.arySearchInfo = strCriteria.Split("|".ToCharArray)
            ' A value containing '|' splits into more than six parts. For example, typing "a|b"
            ' gives seven parts and is reported as an error.
            If arySearchInfo.Length <> 6 Then
                strCriteriaErrors.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " cannot contain the '|' character.")
                Continue For
            End If
            Dim eSearchType As eSearchType = CIntFromString(arySearchInfo(5))
            Dim strDataType As String = arySearchInfo(4)

            Select Case strDataType.ToString
                Case "integer"
                    Dim i As Integer
                    If Integer.TryParse(arySearchInfo(1), i) = False Then
                        'Not an integer
                        strCriteriaErrors.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " (" & arySearchInfo(1) & ") requires an integer.")
                    End If
                    ' The TO value is checked only when a range was requested, because otherwise
                    ' the sixth field says SingleValue.
                    If eSearchType = eSearchType.Range Then
                        If Integer.TryParse(arySearchInfo(2), i) = False Then
                            'Not an integer
                            strCriteriaErrors.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " TO value (" & arySearchInfo(2) & ") requires an integer.")
                        End If
                    End If
                Case "decimal"
                    Dim d As Decimal
                    If Decimal.TryParse(arySearchInfo(1), d) = False Then
                        'Not an decimal
                        strCriteriaErrors.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " (" & arySearchInfo(1) & ") requires a decimal.")
                    End If
                    If eSearchType = eSearchType.Range Then
                        If Decimal.TryParse(arySearchInfo(2), d) = False Then
                            'Not an decimal
                            strCriteriaErrors.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " TO value (" & arySearchInfo(2) & ") requires a decimal.")
                        End If
                    End If
                Case "string"
                    Continue For
                Case "date"
                    Dim dt As DateTime
                    ' Dates that fail to parse or fall before the year 1800 are both reported as
                    ' invalid.
                    If DateTime.TryParse(arySearchInfo(1), dt) = False OrElse dt.Year < 1800 Then
                        'Not a valid datetime
                        strCriteriaErrors.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " (" & arySearchInfo(1) & ") requires a valid date format... eg(1/2/2008)")
                    Else
                        'alter the date only if it is valid
                        arySearchInfo(1) = dt.ToShortDateString
                    End If
                    ' An empty TO part is left alone. For dates GetSearchInfo normally copies the
                    ' start date into it.
                    If arySearchInfo(2).Length > 0 Then
                        If DateTime.TryParse(arySearchInfo(2), dt) = False OrElse dt.Year < 1800 Then
                            'Not a valid datetime
                            strCriteriaErrors.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " TO value (" & arySearchInfo(2) & ") requires a valid date format... eg(1/2/2008)")
                        Else
                            'alter the date only if it is valid
                            arySearchInfo(2) = dt.ToShortDateString
                        End If
                    End If
                    ' Rejoins the six parts with '|' and writes the entry back, so CreateSql sees
                    ' the normalized date text.
                    Dim strSearchCrit As String = String.Empty
                    For ndx_a As Integer = 0 To Me.arySearchInfo.Length - 1 Step 1
                        strSearchCrit &= arySearchInfo(ndx_a)
                        If ndx_a < Me.arySearchInfo.Length - 1 Then strSearchCrit &= "|"
                    Next
                    Me.ListOfSearchFields(ndx) = strSearchCrit
                Case "boolean"
                    Dim bln As Boolean
                    ' The value must be text that Boolean.TryParse accepts.
                    If Boolean.TryParse(arySearchInfo(1), bln) = False Then
                        'Not a Bolean
                        strCriteriaErrors.AppendLine(GetUISearchFieldName(arySearchInfo(0)) & " (" & arySearchInfo(1) & ") requires True or False.")
                    End If
                    Continue For
                Case Else
                    'do nothing
            End Select
        Next
        Return strCriteriaErrors
    End Function
    Private Function CreateSql() As String

        Dim lRows As Integer = 0
        Dim SQLBuilder As New StringBuilder
        Dim aryFields() As String
        Dim Predicate As String = String.Empty
        Dim PredicateBatchComplete As String = String.Empty
        Dim eSearchType As eSearchType = eSearchType.None

        For Each strCriteria As String In Me.ListOfSearchFields
            lRows += 1
            aryFields = strCriteria.Split("|".ToCharArray)
            eSearchType = CIntFromString(aryFields(5))

            ' The builder is cleared for each entry, while Predicate keeps growing across entries.
            SQLBuilder.Length() = 0
            ' Entries whose value is blank or only spaces add no clause.
            If aryFields(1).Trim.Length > 0 Then
                With SQLBuilder
                    ' The first clause opens with WHERE and each later clause joins with AND.
                    If Predicate.Length = 0 Then
                        .AppendLine("WHERE ")
                    Else
                        .AppendLine("  AND")
                    End If
                    ' Placeholders are written first and replaced once the clause is complete.
                    SQLBuilder.Append("  " & aryFields(3) & "@SearchField ")
                    Select Case eSearchType
                        Case eSearchType.Contains
                            .AppendLine(" LIKE '%@SearchValue%' ")
                        Case eSearchType.StartsWith
                            .AppendLine(" LIKE '@SearchValue%' ")
                        Case eSearchType.EndsWith
                            .AppendLine(" LIKE '%@SearchValue' ")
                        Case eSearchType.ExactMatch
                            .AppendLine(" = '@SearchValue' ")
                        Case eSearchType.SingleValue
                            .AppendLine(" = @SearchValue ")
                        Case eSearchType.Range
                            ' For a Range entry with bounds 5 and 10 this reads "field >= 5 AND
                            ' field <= 10", so both ends are included.
                            .AppendLine(" >= @SearchValue  AND " & aryFields(3) & "@SearchField <= @SearchToValue ")
                        Case eSearchType.DateRange
                            ' The upper bound is moved forward by one day, so a range from day D
                            ' to day D matches every time on D and also midnight of the next day.
                            .AppendLine(" >= '@SearchValue'  AND  " & aryFields(3) & "@SearchField <= DATEADD(day,1,'@SearchToValue')")
                    End Select
                End With

                Predicate &= SQLBuilder.ToString

                ' The replacements run over the whole Predicate, but earlier clauses no longer
                ' contain placeholders, so only the new clause changes. Single quotes in values
                ' are doubled so they stay inside the SQL string literals.
                Predicate = Predicate.Replace("@SearchField", aryFields(0))
                Predicate = Predicate.Replace("@SearchValue", aryFields(1).Replace("'", "''"))
                Predicate = Predicate.Replace("@SearchToValue", aryFields(2).Replace("'", "''"))
            End If
        Next
        'These batches could not possibly be eCitation
        If CourtGlobals.Globals.Settings.MuniSystem = True Then
            ' If none of the three sworn radio buttons is checked, no sworn-status clause is
            ' added.
            If rdoBothNeedToSwear.Checked = True Then
                Predicate &= String.Format("{0} {1}", IIf(Predicate.Length = 0, " WHERE ", " AND "), " OfficerSignature is null AND MagistrateSignature is null ")
            ElseIf rdoMagNeedsToSwear.Checked = True Then
                Predicate &= String.Format("{0} {1}", IIf(Predicate.Length = 0, " WHERE ", " AND "), " OfficerSignature is not null AND MagistrateSignature is null ")
            ElseIf rdoBothHaveSworn.Checked = True Then
                Predicate &= String.Format("{0} {1}", IIf(Predicate.Length = 0, " WHERE ", " AND "), " OfficerSignature is not null AND MagistrateSignature is not null ")
            End If
        End If
        'DONT account for any other postfix text
        If Me.chkShowCompletedBatches.Checked = True Then
            PredicateBatchComplete &= "CitationsCountNotComplete = 0 OR CompleteDate IS NOT NULL"
        Else
            PredicateBatchComplete &= "CitationsCountNotComplete > 0 AND CompleteDate IS NULL"
        End If

        ' The query text comes from the global query list under key SearchBatches and type
        ' CitationEntry; when it is missing the empty return tells Search to stop.
        Dim q As Business.cQuery = CourtGlobals.Globals.Queries.GetByQueryKeyQueryType("SearchBatches", "CitationEntry")
        If q Is Nothing Then
            MessageBox.Show("The query 'SearchBatches' has not been set up in the database.", "Cannot Perform Search", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return String.Empty
        End If
        Return q.QueryText.Replace("@Predicate", Predicate).Replace("@SearchBatchComplete", PredicateBatchComplete)
    End Function
    ''' <summary>
    ''' Compares the selected item's text in lower case. Any text other than the four listed is
    ''' treated as ExactMatch. The combo must exist and have a selected item.
    ''' </summary>
    Private Function GetSearchTypeFromComboBox(ByVal pComboBox As ComboBox) As eSearchType
        Dim sSelectedItem As String = pComboBox.SelectedItem.ToString.ToLower
        Select Case sSelectedItem
            Case "contains"
                Return eSearchType.Contains
            Case "starts with"
                Return eSearchType.StartsWith
            Case "ends with"
                Return eSearchType.EndsWith
            Case "exact match"
                Return eSearchType.ExactMatch
            Case Else
                Return eSearchType.ExactMatch
        End Select
    End Function
    ''' <summary>
    ''' Turns an internal field name into the label used in validation messages, and returns a fixed
    ''' placeholder text for any name not listed.
    ''' </summary>
    Private Function GetUISearchFieldName(ByVal pSearchField As String) As String
        Select Case pSearchField.ToLower
            Case "citationnumber" : Return "Citation Number"
            Case "userlogin" : Return "CheckOut By"
            Case "checkoutdate" : Return "CheckOut Date"
            Case "createdate" : Return "Create Date"
            Case "completedate" : Return "Complete Date"
            Case "countybranchid" : Return "Branch"
            Case "agency" : Return "agency"
            Case Else
                Return "could not find ui field name"
        End Select
    End Function

#End Region

#Region "Event Procedures"
    ''' <summary>
    ''' mbloading is raised so that clearing the completed-batches checkbox does not fire a search
    ''' while the form opens. Both comparison combos start at item index 2.
    ''' </summary>
    Private Sub frmBatch_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles Me.Load
        Try
            mbloading = True
            Me.chkShowCompletedBatches.Checked = False
            Me.cboCitationNumber.SelectedIndex = 2
            Me.cboUserLogin.SelectedIndex = 2

            ' The second panel of scMain is shown only in CitationEntry mode.
            Select Case OpenMode
                Case eOpenMode.CitationSearch
                    Me.scMain.Panel2Collapsed = True
                Case eOpenMode.CitationEntry
                    Me.scMain.Panel2Collapsed = False
                Case Else
                    'Do Nothing
            End Select
        Finally
            mbloading = False
        End Try
    End Sub
    ''' <summary>
    ''' Changing the checkbox reruns the search so the results match the new filter, except during
    ''' loading.
    ''' </summary>
    Private Sub chkShowCompletedBatches_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowCompletedBatches.CheckedChanged
        If Me.chkShowCompletedBatches.IsDisposed Then Exit Sub
        If Me.chkShowCompletedBatches.Disposing Then Exit Sub
        If Me.mbloading = True Then Exit Sub
        Me.Search()
    End Sub
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Me.Search()
    End Sub
    ''' <summary>
    ''' BeforeEdit allows edits only in the CheckedOut column, so this handles unchecking a lock. A
    ''' confirmed unlock checks the batch in and clears the check-out cells; a declined one puts the
    ''' check mark back.
    ''' </summary>
    Private Sub fgBatches_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgBatches.AfterEdit
        If mbloading = True Then Exit Sub
        If Me.fgBatches.IsDisposed Then Exit Sub
        If Me.fgBatches.Disposing Then Exit Sub

        Dim batch As Business.cBatch = TryCast(Me.fgBatches.Rows(e.Row).UserData, Business.cBatch)
        If batch Is Nothing = True Then Exit Sub

        If (CBool(Me.fgBatches.Rows(e.Row)(e.Col)) = False) Then
            If batch.CheckOutDate <> Date.MinValue Then
                If MessageBox.Show("Are you sure you wish to unlock this batch?", "Confirm Action", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    batch.CheckIn()
                    Me.fgBatches.Rows(e.Row).Item(eCols.CheckOutDate) = Nothing
                    Me.fgBatches.Rows(e.Row).Item(eCols.CheckOutBy) = String.Empty
                Else
                    Me.fgBatches.Rows(e.Row).Item(eCols.CheckedOut) = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' An edit goes ahead only for the CheckedOut column of a checked-out batch that is not the
    ''' caller's open batch, and only when the override form approves it. Every other case cancels
    ''' the edit.
    ''' </summary>
    Private Sub fgBatches_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgBatches.BeforeEdit
        If Me.fgBatches.IsDisposed Then Exit Sub
        If Me.fgBatches.Disposing Then Exit Sub

        If mbloading = True Then
            e.Cancel = True
            Exit Sub
        End If

        Select Case e.Col
            Case eCols.CheckedOut
                Dim batch As Business.cBatch = TryCast(Me.fgBatches.Rows(e.Row).UserData, Business.cBatch)
                If batch Is Nothing = False Then
                    If batch.CheckOutDate <> Date.MinValue Then
                        If Me.BatchOpenedInCitationEntry Is Nothing = False Then
                            If Me.BatchOpenedInCitationEntry.BatchID = batch.BatchID Then
                                MessageBox.Show("Please close this batch in your Citation Entry screen to unlock this batch.")
                                e.Cancel = True
                                Exit Sub
                            End If
                        End If
                        ' A False result from the override form cancels the edit, so the checkbox
                        ' never changes without approval.
                        Dim show As Boolean = CourtGlobals.Globals.ShowOverrideForm(batch.ToBaseItem, "Unlock Batch", "UnlockBatch")
                        If show = False Then e.Cancel = True
                    Else
                        e.Cancel = True
                    End If
                Else
                    e.Cancel = True
                End If
            Case Else
                e.Cancel = True
        End Select
    End Sub
    ''' <summary>
    ''' Double-clicking the CheckedOut cell does nothing, so unlocking and selecting stay separate.
    ''' Double-clicking any other cell tries to select or finish the row's batch.
    ''' </summary>
    Private Sub fgBatches_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fgBatches.MouseDoubleClick
        If Me.fgBatches.IsDisposed Then Exit Sub
        If Me.fgBatches.Disposing Then Exit Sub
        If Me.fgBatches.RowSel <= 0 Then Exit Sub

        Select Case Me.fgBatches.GetCellRect(Me.fgBatches.Row, eCols.CheckedOut).Contains(e.Location)
            Case True
                'on this cell
            Case False
                Dim batch As Business.cBatch = TryCast(Me.fgBatches.Rows(Me.fgBatches.RowSel).UserData, Business.cBatch)
                If batch Is Nothing = False Then
                    ' Under MuniSystem an unsworn batch is refused. An eCitation batch is never
                    ' returned to the caller; it is finalized here instead, unless it is already
                    ' complete.
                    If CourtGlobals.Globals.Settings.MuniSystem = True Then
                        If batch.OfficerSworn = False OrElse batch.MagistrateSworn = False Then
                            If batch.OfficerSworn = False And batch.MagistrateSworn = False Then
                                MessageBox.Show("The Officer and the Magistrate have not sworn this batch, please choose another.", "Batch Not Sworn", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            ElseIf batch.MagistrateSworn = False Then
                                MessageBox.Show("The Magistrate has not sworn this batch, please choose another.", "Batch Not Sworn", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                            Exit Sub
                        ElseIf batch.ECitationBatch = True Then
                            If batch.CompleteDate <> Date.MinValue Then
                                MessageBox.Show("This batch is complete, please choose another.", "Batch Completed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Exit Sub
                            End If
                            Me.FinializeECitationBatch(batch)
                            Exit Sub
                        End If
                    End If

                    ' A Remaining cell of "0" means no citations are left, so the batch is refused
                    ' as complete.
                    If Me.fgBatches.Rows(Me.fgBatches.RowSel)(eCols.Remaining).ToString = "0" Then
                        MessageBox.Show("This batch is complete, please choose another.", "Batch Completed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                    ' Refused when IsCheckedOut returns True for the current user's PartyID.
                    If batch.IsCheckedOut(CourtGlobals.Globals.Database.CurrentUser.PartyID) = True Then
                        MessageBox.Show("This batch is checked out, please choose another.", "Batch Is Checked Out", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If

                    ' Only this path sets Batch and closes with OK.
                    Me._batch = batch
                    Me.DialogResult = DialogResult.OK
                    Me.Close()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' For each citation not marked ECitationSkip, it opens that citation's case, creates the case
    ''' records, attaches the citation image, and closes the case without saving. It then stamps the
    ''' batch complete with the database time and saves it. Any exception closes the status form and
    ''' is rethrown wrapped with the same message.
    ''' </summary>
    Private Function FinializeECitationBatch(ByVal tBatch As Business.cBatch) As Boolean
        Dim status As frmStatus = New frmStatus
        status.Show()
        Try
            Cursor.Current = Cursors.WaitCursor

            Dim ocase As New Business.cCase(CourtGlobals.Globals.Database, CourtGlobals.Globals)
            ' The total counts only the citations that will be processed. When it is zero the loop
            ' body never runs, so the division below never happens.
            Dim total As Integer = tBatch.Citations.Count(Function(t) t.ECitationSkip = False)
            Dim progress As Integer = 0
            'Created citations (to hold our data) have already had cases made
            For Each c As Business.cCitation In (tBatch.Citations.Where(Function(t) t.ECitationSkip = False))
                'Increment the cases counter
                progress += 1
                'Update our status form and bar
                status.lblStatus.Text = "Processing Case # " & progress & " of " & total
                ' Percentage of cases done. Processing case 1 of 3 gives 33.33, which is stored as
                ' 33 in the Integer progress value.
                status.pbStatus.Value = (CDbl(progress) / CDbl(total)) * 100
                status.Refresh()
                'Open the case that was already created for us when the citation was created
                ocase = CourtGlobals.Globals.OpenGlobalCase(c.CaseID)
                'Create a new case record for this case
                'Create the citation
                'Create the violations
                'Create the parties
                ocase.CreateNewCase()
                'Attach the citation image
                'Add the citation image to the database
                ocase.AddCitationImageToCase()
                'Close our global case without saving (our saving is asynchronous and already done)
                CourtGlobals.Globals.CloseGlobalCase(ocase, False)
            Next
            ' The completion date is set only after every case has been processed, so a failure
            ' part way leaves the batch incomplete.
            tBatch.CompleteDate = CourtGlobals.Globals.Database.GetCurrentDateTime
            tBatch.Save()
            status.Close()
            ' Setting status to Nothing stops the Finally block from closing the form a second
            ' time.
            status = Nothing
            MessageBox.Show("This eCitation Batch is now complete", "Batch Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return True
        Catch ex As Exception
            If status IsNot Nothing Then status.Close()
            status = Nothing
            Throw New Exception(ex.Message, ex)
        Finally
            If status IsNot Nothing Then status.Close()
            status = Nothing
            Cursor.Current = Cursors.Default
        End Try
    End Function
    ''' <summary>
    ''' Draws two curly brackets whose height runs from the CheckOutDate boxes down to the bottom of
    ''' the CompleteDate boxes. One sits 2 pixels to the right of the start-date boxes and one sits
    ''' 26 pixels to the left of the range boxes; the calls differ only in position, height and the
    ''' final Boolean argument.
    ''' </summary>
    Private Sub pnlPanel1Base_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles pnlPanel1Base.Paint
        Dim curlyBracket1Height As Integer = Me.txtCompleteDate.Location.Y + Me.txtCompleteDate.Height - Me.txtCheckOutDate.Location.Y
        Dim curlyBracket1Location As New Point(Me.txtCheckOutDate.Location.X + Me.txtCheckOutDate.Width + 2, Me.txtCheckOutDate.Location.Y)
        Dim curlyBracketXHeight As Integer = Me.txtCompleteDate.Location.Y + Me.txtCompleteDateRange.Height - Me.txtCheckOutDateRange.Location.Y
        Dim curlyBracketXLocation As New Point(Me.txtCheckOutDateRange.Location.X - 26, Me.txtCheckOutDateRange.Location.Y)
        Dim oGraphics As Graphics = e.Graphics
        Business.cGlobal.CurlyBracket(oGraphics, curlyBracket1Location, 24.0F, CSng(curlyBracket1Height), False)
        Business.cGlobal.CurlyBracket(oGraphics, curlyBracketXLocation, 24.0F, CSng(curlyBracketXHeight), True)
    End Sub

#End Region

End Class
