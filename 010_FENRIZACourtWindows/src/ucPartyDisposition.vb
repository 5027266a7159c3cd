' Shows a case's parties and party relationships in a grid where disposition, answer, judgement,
' foreclosure, claim and probate details are edited and saved straight back to the business
' objects. Setting CaseObject makes SetupDisplay build the lookup styles and the rows. RefreshRow
' then copies one object's values into its row, choosing a layout by whether the row's UserData is
' a cCaseParty or a cCasePartyRelationship. Grid events carry edits back: StartEdit prepares the
' shared date editor, AfterEdit writes the new cell value and calls Save, the Delete key clears a
' field, and a click on an examining column picks a party through a search dialog. The _loading
' flag mutes BeforeEdit and MouseClick while the grid is rebuilt, and PartyChanged tells listeners
' about party-level changes.
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Windows.Dialogs
Imports FENRIZALib.Conversion

''' <summary>
''' The attribute keeps the control out of the designer toolbox. A host creates it in code and
''' supplies the case through CaseObject or through the one-argument constructor.
''' </summary>
<System.ComponentModel.ToolboxItem(False)> _
Public Class ucPartyDisposition
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

#Region "Enumerators"
    ''' <summary>
    ''' Each member's value is used directly as a grid column index in fg.Cols and row(...), so the
    ''' member order has to match the grid's column order. Inserting or moving a member shifts every
    ''' column after it.
    ''' </summary>
    Private Enum Cols
        PartyType
        PartyName
        Relationship
        PartyDispositionCode
        PartyDispositionDate
        PartyJudgeAtDisposition
        AnswerDate
        JudgementAmount
        SatisfiedDate
        ForeclosureSaleDate
        ForeclosureSaleAmount
        TitleIssueDate
        DocStamps
        ClaimType
        ClaimDate
        ClaimAmount
        ClaimObjected
        ClaimObjectedDate
        DLRevoked
        DLRestored
        VotingRevoked
        VotingRestored
        ExaminingDoctorPartyID
        ExaminingDoctorAssignedDate

        ''' <summary>
        ''' The three examining-party columns show text from the party and can't be typed into.
        ''' BeforeEdit cancels edits on them and MouseClick sets them through a party search, while
        ''' their assigned-date columns use the shared date editor.
        ''' </summary>
        ExaminingPsychiatristPartyID
        ExaminingPsychiatristAssignedDate
        ExaminingNeutralPartyPartyID
        ExaminingNeutralPartyAssignedDate
    End Enum
#End Region

#Region "Fields"
    ''' <summary>
    ''' The case whose parties fill the grid. Every handler below dereferences it, so it must be set
    ''' before the grid is used.
    ''' </summary>
    Private _case As cCase
    ''' <summary>
    ''' True only while SetupDisplay rebuilds the grid. BeforeEdit and MouseClick return early while
    ''' it is set, so row additions can't start edits or open dialogs.
    ''' </summary>
    Private _loading As Boolean
#End Region

#Region "Events"
    ''' <summary>
    ''' Raised with the edited party and its current disposition values after an edit or a Delete on
    ''' a party row. After a multi-party edit it is raised with party Nothing plus the dialog's
    ''' values, so handlers must allow a null party. Relationship rows never raise it.
    ''' </summary>
    Public Delegate Sub PartyChangedEventHandler(party As cCaseParty, dispositionCode As String, dispositionDate As Date, dispositionJudgeID As Integer)
    Public Event PartyChanged As PartyChangedEventHandler

#End Region

#Region "Properties"
    ''' <summary>
    ''' Each set rebuilds the whole grid, even when the same case is assigned again, so styles,
    ''' column visibility and rows reflect the case as it is now.
    ''' </summary>
    Public Property CaseObject() As cCase
        Get
            Return _case
        End Get
        Set(value As cCase)
            _case = value
            SetupDisplay()
        End Set
    End Property

#End Region

#Region "Constructors"
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Chains to the parameterless constructor so InitializeComponent creates the grid before the
    ''' CaseObject setter fills it.
    ''' </summary>
    Public Sub New(pcCase As cCase)
        Me.New()
        Me.CaseObject = pcCase
    End Sub
#End Region

#Region "Methods"

    ''' <summary>
    ''' Rebuilds the grid from _case in a fixed order. It sets up three combo data maps and the
    ''' claim-date style, shows or hides column groups by court type, then adds a row per party
    ''' allowed a disposition, each followed by rows for its relationships. _case must not be
    ''' Nothing, because the claim-type lookup and the later steps dereference it without a check.
    ''' </summary>
    Private Sub SetupDisplay()
        _loading = True
        ' ----------------------------------------------------------------------------------
        ' Ensure grid is empty before adding parties.
        ' ----------------------------------------------------------------------------------
        fg.Rows.Count = 1
        ' Setting Rows.Count to 1 keeps only row 0, the header, so data rows start at index 1;
        ' this is why KeyUp ignores row 0.
        Dim row As Row
        Dim party As cCaseParty

        ' ----------------------------------------------------------------------------------
        ' Setup Judge column
        ' ----------------------------------------------------------------------------------
        Dim Judges As cPartyJudges = CourtGlobal.Globals.PartyJudges_Active
        ' Only active judges are listed, sorted by display name, and the same list feeds both the
        ' cboJudges combo and the grid data map.
        Judges.Sort("DisplayName")
        cboJudges.DataSource = Judges
        cboJudges.DisplayMember = "DisplayName"
        cboJudges.ValueMember = "PartyID"
        ' These two names are the key and display columns shared by all three lookup tables built
        ' below.
        Const COL_DATAMAP_KEY As String = "KeyValue"
        Const COL_DATAMAP_VAL As String = "DisplayValue"
        Dim judgeStyle As CellStyle = fg.Styles.Add("judges")
        ' Judge cells store an Integer PartyID, which matches the Int32 key column of the judge
        ' map.
        judgeStyle.DataType = GetType(Integer)
        Dim judgeList As DataTable = New DataTable()
        judgeList.Columns.Add(COL_DATAMAP_KEY, System.Type.GetType("System.Int32"))
        judgeList.Columns.Add(COL_DATAMAP_VAL, System.Type.GetType("System.String"))

        ' A key of 0 maps to an empty name, so a party with no disposition judge
        ' (DispositionJudgeID 0) shows a blank cell instead of the number.
        Dim blank_judge As DataRow = judgeList.Rows.Add()
        blank_judge(COL_DATAMAP_KEY) = 0
        blank_judge(COL_DATAMAP_VAL) = String.Empty

        For Each p As cParty In Judges
            Dim temp_row As DataRow = judgeList.Rows.Add()
            temp_row(COL_DATAMAP_KEY) = p.PartyID
            temp_row(COL_DATAMAP_VAL) = p.DisplayName
        Next
        ' We create the dictionary. The first colulmn in 'mylist' will have the values we set
        ' in our cells (ID). It will be automatically hidden.
        Dim mapCols() As String = {COL_DATAMAP_VAL}
        ' mapCols is reused for the disposition and claim-type maps as well, so all three maps
        ' show only the DisplayValue column.
        Dim mcd As C1.Win.C1FlexGrid.MultiColumnDictionary = New C1.Win.C1FlexGrid.MultiColumnDictionary(judgeList, COL_DATAMAP_KEY, mapCols, 0)
        ' Set the datamap for our ComboList style.
        judgeStyle.DataMap = mcd

        ' ----------------------------------------------------------------------------------
        ' Setup Dispositions List
        ' ----------------------------------------------------------------------------------
        Dim dispoStyle As CellStyle = fg.Styles.Add("dispositions")
        ' Disposition cells store the lookup Code as a string, and the blank row below lets a
        ' party have no disposition.
        dispoStyle.DataType = GetType(String)
        ' Create the data source. For example, you'll probably use a DB for this.
        Dim dispoList As DataTable = New DataTable()
        Dim dispositionGroupName As String
        ' Create the columns. Think of the first one (ID) as the "key" value:
        dispoList.Columns.Add(COL_DATAMAP_KEY, System.Type.GetType("System.String"))
        dispoList.Columns.Add(COL_DATAMAP_VAL, System.Type.GetType("System.String"))

        ' Include a blank code for no disposition.        
        Dim blankdispo As DataRow = dispoList.Rows.Add()
        blankdispo(COL_DATAMAP_KEY) = String.Empty
        blankdispo(COL_DATAMAP_VAL) = String.Empty


        ' A court-type-specific lookup group is preferred when one exists. For a CourtTypeCode of
        ' "XY" the group "PartyDispositionXY" is used; a blank code, or a group that doesn't
        ' exist, falls back to the generic "PartyDisposition" group.
        If _case IsNot Nothing AndAlso _case.CourtTypeCode.Trim.Length > 0 AndAlso CourtGlobal.Globals.Lookups.LookupGroupExists("PartyDisposition" & _case.CourtTypeCode) = True Then
            ' group does exist
            dispositionGroupName = "PartyDisposition" & _case.CourtTypeCode
        Else
            ' group does not exist
            dispositionGroupName = "PartyDisposition"
        End If


        ' Only active disposition codes enter the map. A party still holding an inactive code has
        ' no entry for that code in the map.
        For Each dispo As cLookup In CourtGlobal.Globals.Lookups.GetLookups(dispositionGroupName, "", "")
            If dispo.Active = True Then
                Dim temp_row As DataRow = dispoList.Rows.Add()
                temp_row(COL_DATAMAP_KEY) = dispo.Code
                temp_row(COL_DATAMAP_VAL) = dispo.Description
            End If
        Next
        mcd = New C1.Win.C1FlexGrid.MultiColumnDictionary(dispoList, COL_DATAMAP_KEY, mapCols, 0)
        ' Set the datamap for our ComboList style.
        dispoStyle.DataMap = mcd

        ' ----------------------------------------------------------------------------------
        ' Setup Claim Types
        ' ----------------------------------------------------------------------------------
        Dim claimTypeStyle As CellStyle = fg.Styles.Add("claimtype")
        claimTypeStyle.DataType = GetType(String)
        ' Create the data source. For example, you'll probably use a DB for this.
        Dim claim_list As DataTable = New DataTable()
        ' Create the columns. Think of the first one (ID) as the "key" value:
        claim_list.Columns.Add(COL_DATAMAP_KEY, System.Type.GetType("System.String"))
        claim_list.Columns.Add(COL_DATAMAP_VAL, System.Type.GetType("System.String"))

        ' Include a blank code for no disposition.        
        Dim blankclaimtype As DataRow = claim_list.Rows.Add()
        blankclaimtype(COL_DATAMAP_KEY) = String.Empty
        blankclaimtype(COL_DATAMAP_VAL) = String.Empty

        ' Claim types are read through the case's GlobalClass and, unlike dispositions, are not
        ' filtered by Active.
        For Each claimType As cLookup In _case.GlobalClass.Lookups.GetLookups("claimtype", "", "")
            Dim temp_row As DataRow = claim_list.Rows.Add()
            temp_row(COL_DATAMAP_KEY) = claimType.Code
            temp_row(COL_DATAMAP_VAL) = claimType.Description
        Next
        mcd = New C1.Win.C1FlexGrid.MultiColumnDictionary(claim_list, COL_DATAMAP_KEY, mapCols, 0)

        ' Set the datamap for our ComboList style.
        claimTypeStyle.DataMap = mcd


        'Column date style for claim date.
        Dim ClaimDoughnut As CellStyle = fg.Styles.Add("ClaimDate")
        With ClaimDoughnut
            .DataType = GetType(Date)
            ' When the setting requires a time, the general "g" format shows the date with a short
            ' time; otherwise "d" shows the short date only.
            If (CourtGlobal.Globals.Settings.RequireTimeInPartyDispositionClaimDate) Then
                .Format = "g"
            Else
                .Format = "d"
            End If

        End With


        ' Each court-type presentation flag shows or hides its own column group: claimant,
        ' foreclosure or probate. The flags are read independently, so several groups can be
        ' visible at once.
        Dim bIsForeclosure, bIsClaimant, bIsProbate As Boolean
        bIsForeclosure = CaseObject.CourtType.CourtTypePresentation.Foreclosure
        bIsClaimant = CaseObject.CourtType.CourtTypePresentation.Claimants
        bIsProbate = CaseObject.CourtType.CourtTypePresentation.Probate
        fg.Cols(Cols.ClaimObjected).Visible = bIsClaimant
        fg.Cols(Cols.ClaimObjectedDate).Visible = bIsClaimant
        fg.Cols(Cols.ClaimAmount).Visible = bIsClaimant
        fg.Cols(Cols.ClaimDate).Visible = bIsClaimant
        fg.Cols(Cols.ClaimType).Visible = bIsClaimant

        fg.Cols(Cols.DocStamps).Visible = bIsForeclosure
        fg.Cols(Cols.TitleIssueDate).Visible = bIsForeclosure
        fg.Cols(Cols.ForeclosureSaleDate).Visible = bIsForeclosure
        fg.Cols(Cols.ForeclosureSaleAmount).Visible = bIsForeclosure

        fg.Cols(Cols.DLRevoked).Visible = bIsProbate
        fg.Cols(Cols.DLRestored).Visible = bIsProbate
        fg.Cols(Cols.VotingRevoked).Visible = bIsProbate
        fg.Cols(Cols.VotingRestored).Visible = bIsProbate
        fg.Cols(Cols.ExaminingDoctorPartyID).Visible = bIsProbate
        fg.Cols(Cols.ExaminingDoctorAssignedDate).Visible = bIsProbate
        fg.Cols(Cols.ExaminingPsychiatristPartyID).Visible = bIsProbate
        fg.Cols(Cols.ExaminingPsychiatristAssignedDate).Visible = bIsProbate
        fg.Cols(Cols.ExaminingNeutralPartyPartyID).Visible = bIsProbate
        fg.Cols(Cols.ExaminingNeutralPartyAssignedDate).Visible = bIsProbate



        ' Rows are added in case-party order. A party whose AllowDisposition is False gets no row,
        ' and neither do its relationships.
        For i As Integer = 0 To _case.CaseParties.Count - 1
            party = _case.CaseParties.Items(i)

            Dim bDelete As Boolean
            bDelete = False
            If party.AllowDisposition = True Then
                row = fg.Rows.Add()
                ' UserData holds the business object itself. RefreshRow and every event handler
                ' tell party rows from relationship rows by the type of this object.
                row.UserData = party
                RefreshRow(row.Index)
            Else
                bDelete = True
            End If
            If bDelete = False Then
                'Add Children
                For Each rel As cCasePartyRelationship In party.CasePartyRelationshipsByCasePartyID
                    Dim Child As cCaseParty
                    Child = party.ParentCaseParties(rel.RelatedCasePartyID)
                    If Child IsNot Nothing AndAlso Child.AllowDisposition = True Then
                        row = fg.Rows.Add()
                        ' The relationship, not the related party, is stored, so disposition edits
                        ' on this row are saved on the relationship.
                        row.UserData = rel
                        RefreshRow(row.Index)


                    End If
                Next
            End If

        Next
        ' Moves the cursor to the last row. If every party was skipped, this is row 0, the header.
        If _case.CaseParties.Count > 0 Then
            fg.Row = fg.Rows.Count - 1
        End If

        _loading = False
    End Sub
    ''' <summary>
    ''' Copies one business object's values into grid row i and reassigns the per-cell combo styles.
    ''' A date equal to Nothing (Date.MinValue) is written as Nothing, so the cell shows blank
    ''' instead of the minimum date.
    ''' </summary>
    Private Sub RefreshRow(ByVal i As Integer)
        Dim row As Row = fg.Rows(i)
        Dim party As cCaseParty
        ' Party rows fill every column. Any other UserData is cast to cCasePartyRelationship.
        If TypeOf row.UserData Is cCaseParty Then
            party = CType(row.UserData, cCaseParty)
            row(Cols.PartyType) = party.CasePartyTypeDescription
            row(Cols.PartyName) = party.DisplayName
            If party.DispositionDate <> Nothing Then
                row(Cols.PartyDispositionDate) = party.DispositionDate
            Else
                row(Cols.PartyDispositionDate) = Nothing
            End If
            If party.AnswerDate <> Nothing Then
                row(Cols.AnswerDate) = party.AnswerDate
            Else
                row(Cols.AnswerDate) = Nothing
            End If
            If party.SatisfiedDate <> Nothing Then
                row(Cols.SatisfiedDate) = party.SatisfiedDate
            Else
                row(Cols.SatisfiedDate) = Nothing
            End If
            Dim s As CellStyle
            s = fg.Styles.Item("judges")
            ' Styles are set per cell, so each judge, disposition and claim-type cell built here
            ' gets its own combo data map.
            fg.SetCellStyle(i, Cols.PartyJudgeAtDisposition, s)
            row(Cols.PartyJudgeAtDisposition) = party.DispositionJudgeID

            s = fg.Styles.Item("dispositions")
            fg.SetCellStyle(i, Cols.PartyDispositionCode, s)
            row(Cols.PartyDispositionCode) = party.DispositionCode

            s = fg.Styles.Item("claimtype")
            fg.SetCellStyle(i, Cols.ClaimType, s)
            row(Cols.ClaimType) = party.ClaimType

            s = fg.Styles.Item("ClaimDate")
            fg.SetCellStyle(i, Cols.ClaimDate, s)
            With party
                row(Cols.JudgementAmount) = .JudgementAmount
                ' "> Nothing" compares against Date.MinValue, so any real date is shown and the
                ' unset value becomes a blank cell.
                If .ForeclosureSaleDate > Nothing Then
                    row(Cols.ForeclosureSaleDate) = .ForeclosureSaleDate
                Else
                    row(Cols.ForeclosureSaleDate) = Nothing
                End If
                row(Cols.ForeclosureSaleAmount) = .ForeclosureSaleAmount
                If .TitleIssueDate > Nothing Then
                    row(Cols.TitleIssueDate) = .TitleIssueDate
                Else
                    row(Cols.TitleIssueDate) = Nothing
                End If
                row(Cols.DocStamps) = .DocStamps
                If .ClaimDate > Nothing Then
                    row(Cols.ClaimDate) = .ClaimDate
                Else
                    row(Cols.ClaimDate) = Nothing
                End If
                row(Cols.ClaimAmount) = .ClaimAmount
                row(Cols.ClaimObjected) = .ClaimObjected
                If .ClaimObjectedDate > Nothing Then
                    row(Cols.ClaimObjectedDate) = .ClaimObjectedDate
                Else
                    row(Cols.ClaimObjectedDate) = Nothing
                End If
                row(Cols.ClaimType) = .ClaimType
                'Probate:
                row(Cols.DLRevoked) = .DLRevokedText
                row(Cols.DLRestored) = .DLReStoredText
                row(Cols.VotingRevoked) = .VotingRevokedText
                row(Cols.VotingRestored) = .VotingRestoredText
                'Probate: Added
                row(Cols.ExaminingDoctorPartyID) = .ExaminingDoctorText
                ' An empty assigned-date text becomes Nothing, so the cell is blank instead of
                ' holding an empty string.
                row(Cols.ExaminingDoctorAssignedDate) = IIf(.ExaminingDoctorAssgnedDateText.Length > 0, .ExaminingDoctorAssgnedDateText, Nothing)
                row(Cols.ExaminingPsychiatristPartyID) = .ExaminingPsychiatristText
                row(Cols.ExaminingPsychiatristAssignedDate) = IIf(.ExaminingPsychiatristAssignedDateText.Length > 0, .ExaminingPsychiatristAssignedDateText, Nothing)
                row(Cols.ExaminingNeutralPartyPartyID) = .ExaminingNeutralPartyText
                row(Cols.ExaminingNeutralPartyAssignedDate) = IIf(.ExaminingNeutralPartyAssignedDateText.Length > 0, .ExaminingNeutralPartyAssignedDateText, Nothing)


            End With

        Else
            ' On relationship rows, disposition, answer date and judge come from the relationship,
            ' while judgement, foreclosure, claim and privilege values come from the related
            ' party. The examining columns are not written here, and the claim-type and claim-date
            ' styles are not applied.
            Dim rel As cCasePartyRelationship = CType(row.UserData, cCasePartyRelationship)
            Dim relParty As cCaseParty = _case.CaseParties(rel.RelatedCasePartyID)
            Dim fromParty As cCaseParty = _case.CaseParties(rel.CasePartyID)
            row(Cols.PartyType) = ""
            ' For example, a relationship from party "A" to party "B" shows "A --> B", with its
            ' RelationshipType in the Relationship column.
            row(Cols.PartyName) = fromParty.DisplayName & " --> " & relParty.DisplayName
            row(Cols.Relationship) = rel.RelationshipType
            If rel.DispositionDate <> Nothing Then
                row(Cols.PartyDispositionDate) = rel.DispositionDate
            Else
                row(Cols.PartyDispositionDate) = Nothing
            End If
            If rel.AnswerDate <> Nothing Then
                row(Cols.AnswerDate) = rel.AnswerDate
            Else
                row(Cols.AnswerDate) = Nothing
            End If
            Dim s As CellStyle
            s = fg.Styles.Item("judges")
            fg.SetCellStyle(i, Cols.PartyJudgeAtDisposition, s)
            row(Cols.PartyJudgeAtDisposition) = rel.DispositionJudgeID

            s = fg.Styles.Item("dispositions")
            fg.SetCellStyle(i, Cols.PartyDispositionCode, s)
            row(Cols.PartyDispositionCode) = rel.DispositionCode
            With relParty

                row(Cols.JudgementAmount) = .JudgementAmount
                If .ForeclosureSaleDate > Nothing Then
                    row(Cols.ForeclosureSaleDate) = .ForeclosureSaleDate
                Else
                    row(Cols.ForeclosureSaleDate) = Nothing

                End If

                row(Cols.ForeclosureSaleAmount) = .ForeclosureSaleAmount
                If .TitleIssueDate > Nothing Then
                    row(Cols.TitleIssueDate) = .TitleIssueDate
                Else
                    row(Cols.TitleIssueDate) = Nothing

                End If
                row(Cols.DocStamps) = .DocStamps
                If .ClaimDate > Nothing Then
                    row(Cols.ClaimDate) = .ClaimDate
                Else
                    row(Cols.ClaimDate) = Nothing

                End If
                row(Cols.ClaimAmount) = .ClaimAmount
                row(Cols.ClaimObjected) = .ClaimObjected
                If .ClaimObjectedDate > Nothing Then
                    row(Cols.ClaimObjectedDate) = .ClaimObjectedDate
                Else
                    row(Cols.ClaimObjectedDate) = Nothing
                End If
                row(Cols.ClaimType) = .ClaimType
                'Probate:
                row(Cols.DLRevoked) = .DLRevokedText
                row(Cols.DLRestored) = .DLReStoredText
                row(Cols.VotingRevoked) = .VotingRevokedText
                row(Cols.VotingRestored) = .VotingRestoredText
            End With

        End If


    End Sub

    ''' <summary>
    ''' Writes the edited cell back to the row's object and saves it. strOld is read from the grid
    ''' after the edit, so it holds the value just entered, as text. For combo columns that text is
    ''' the map key (a disposition code or a judge PartyID), not the name shown.
    ''' </summary>
    Private Sub fg_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.AfterEdit
        Dim strOld As String = Convert.ToString(fg.Rows(e.Row)(e.Col))
        Dim party As cCaseParty
        If TypeOf fg.Rows(fg.Row).UserData Is cCaseParty Then
            party = CType(fg.Rows(e.Row).UserData, cCaseParty)
            Select Case e.Col
                ' Setting a disposition code fills in defaults. If the party has no judge and the
                ' case's judge is found among the party judges, that judge is assigned, and an
                ' unset disposition date becomes the database's current time; both go into the
                ' grid as well as the party. Clearing the code also clears the judge and date and
                ' refreshes the row.
                Case Cols.PartyDispositionCode
                    party.DispositionCode = strOld
                    If strOld.Length > 0 Then
                        If party.DispositionJudgeID = 0 AndAlso _case.JudgeID <> 0 Then
                            Dim j As cPartyJudge
                            j = CType(_case.GlobalClass.PartyJudges.GetByID(_case.JudgeID), cPartyJudge)
                            If j IsNot Nothing Then
                                fg.Rows(fg.Row)(Cols.PartyJudgeAtDisposition) = j.PartyID
                                party.DispositionJudgeID = j.PartyID
                            End If
                        End If
                        If party.DispositionDate = Nothing Then
                            party.DispositionDate = _case._DB.GetCurrentDateTime
                            fg.Rows(fg.Row)(Cols.PartyDispositionDate) = party.DispositionDate
                        End If
                    Else
                        party.DispositionJudgeID = 0
                        party.DispositionDate = Nothing
                        RefreshRow(e.Row)
                    End If
                    party.Save()

                Case Cols.PartyDispositionDate
                    ' A blank cell clears the date to Nothing. Any other text goes through CDate,
                    ' which throws if the text is not a date.
                    party.DispositionDate = If(strOld.Trim.Length > 0, CDate(strOld), Nothing)
                    party.Save()

                Case Cols.AnswerDate
                    party.AnswerDate = If(strOld.Trim.Length > 0, CDate(strOld), Nothing)
                    party.Save()

                Case Cols.SatisfiedDate
                    party.SatisfiedDate = If(strOld.Trim.Length > 0, CDate(strOld), Nothing)
                    party.Save()

                Case Cols.PartyJudgeAtDisposition
                    ' The key text converts implicitly to the Integer judge ID; picking the blank
                    ' entry gives key 0.
                    party.DispositionJudgeID = strOld
                    party.Save()
                'Financial Judgement

                Case Cols.JudgementAmount
                    party.JudgementAmount = CDecFromObj(strOld)
                    party.Save()

                Case Cols.ForeclosureSaleDate
                    party.ForeclosureSaleDate = CDateFromObj(strOld)
                    party.Save()

                Case Cols.ForeclosureSaleAmount
                    party.ForeclosureSaleAmount = CDecFromObj(strOld)
                    party.Save()


                Case Cols.TitleIssueDate
                    party.TitleIssueDate = CDateFromObj(strOld)
                    party.Save()

                Case Cols.DocStamps
                    party.DocStamps = CDecFromObj(strOld)
                    party.Save()

                ' An empty value clears the claim date, and anything else is converted. When the
                ' setting requires a time, the party is validated and any message is shown, but
                ' the value is saved either way.
                Case Cols.ClaimDate
                    Dim oldClaimDate As Date
                    oldClaimDate = party.ClaimDate
                    Dim newClaimDate As String
                    newClaimDate = CStrFromObj(strOld)
                    If newClaimDate.Trim.Length > 0 Then
                        party.ClaimDate = CDateFromObj(newClaimDate)
                    Else
                        party.ClaimDate = Nothing
                    End If
                    If CourtGlobal.Globals.Settings.RequireTimeInPartyDispositionClaimDate Then
                        Dim s As String = party.Validate(Nothing, "", False, Nothing).Message("")
                        If s.Trim.Length > 0 Then
                            MessageBox.Show(s)
                        End If
                    End If
                    party.Save()

                Case Cols.ClaimAmount
                    party.ClaimAmount = CDecFromObj(strOld)
                    party.Save()

                Case Cols.ClaimObjected
                    party.ClaimObjected = CBoolFromObj(strOld)
                    party.Save()

                Case Cols.ClaimObjectedDate
                    party.ClaimObjectedDate = CDateFromObj(strOld)
                    party.Save()

                Case Cols.ClaimType
                    party.ClaimType = strOld
                    party.Save()


                ' These columns display text, so the date is taken from dateeditor.Value, which
                ' StartEdit loaded and installed as this cell's editor.
                Case Cols.DLRestored
                    party.DrivingPrivilegesRestoredDate = dateeditor.Value
                    party.Save()

                Case Cols.DLRevoked
                    party.DrivingPrivilegesRevokedDate = dateeditor.Value
                    party.Save()

                Case Cols.VotingRestored
                    party.VotingPrivilegesRestoredDate = dateeditor.Value
                    party.Save()

                Case Cols.VotingRevoked
                    party.VotingPrivilegesRevokedDate = dateeditor.Value
                    party.Save()

                Case Cols.ExaminingDoctorAssignedDate
                    party.ExaminingDoctorAssignedDate = dateeditor.Value
                    party.Save()

                Case Cols.ExaminingPsychiatristAssignedDate
                    party.ExaminingPsychiatristAssignedDate = dateeditor.Value
                    party.Save()

                Case Cols.ExaminingNeutralPartyAssignedDate
                    party.ExaminingNuetralPartyAssignedDate = dateeditor.Value
                    party.Save()

            End Select

            ' Refreshing redisplays any values the defaults above changed. Listeners then get the
            ' party's current disposition values.
            RefreshRow(fg.Row)
            RaiseEvent PartyChanged(party, party.DispositionCode, party.DispositionDate, party.DispositionJudgeID)

        Else
            ' On relationship rows only the disposition code, disposition date, answer date and
            ' judge columns are written back, and no PartyChanged event follows.
            Dim rel As cCasePartyRelationship
            rel = CType(fg.Rows(e.Row).UserData, cCasePartyRelationship)

            Select Case e.Col
                ' Same defaults as for a party: the case judge and the current database time are
                ' filled in when a code is set, and both are cleared along with the code.
                Case Cols.PartyDispositionCode
                    rel.DispositionCode = strOld
                    If strOld.Length > 0 Then
                        If rel.DispositionJudgeID = 0 AndAlso _case.JudgeID <> 0 Then
                            Dim j As cPartyJudge
                            j = CType(_case.GlobalClass.PartyJudges.GetByID(_case.JudgeID), cPartyJudge)
                            If j IsNot Nothing Then
                                fg.Rows(fg.Row)(Cols.PartyJudgeAtDisposition) = j.PartyID
                                rel.DispositionJudgeID = j.PartyID
                            End If
                        End If
                        If rel.DispositionDate = Nothing Then
                            rel.DispositionDate = _case._DB.GetCurrentDateTime
                            fg.Rows(fg.Row)(Cols.PartyDispositionDate) = rel.DispositionDate
                        End If
                    Else
                        rel.DispositionJudgeID = 0
                        rel.DispositionDate = Nothing
                        RefreshRow(e.Row)
                    End If
                    rel.Save()


                Case Cols.PartyDispositionDate
                    rel.DispositionDate = If(strOld.Trim.Length > 0, CDate(strOld), Nothing)
                    rel.Save()

                Case Cols.AnswerDate
                    rel.AnswerDate = If(strOld.Trim.Length > 0, CDate(strOld), Nothing)
                    rel.Save()

                Case Cols.PartyJudgeAtDisposition
                    rel.DispositionJudgeID = strOld
                    rel.Save()

            End Select
        End If

    End Sub

    ''' <summary>
    ''' Rereads every row from its object. An exception from any row is caught and ignored, so later
    ''' rows still refresh; row 0, with no UserData, falls into the relationship branch and ends
    ''' there.
    ''' </summary>
    Public Sub UpdateGrid()
        For i As Integer = 0 To fg.Rows.Count - 1
            Try
                RefreshRow(i)
            Catch ex As Exception
            End Try

        Next
    End Sub

    ''' <summary>
    ''' Opens the multi-party dialog for the case. On OK the grid is rebuilt from the case and
    ''' PartyChanged is raised with party Nothing and the dialog's disposition values; Cancel leaves
    ''' the grid and listeners untouched.
    ''' </summary>
    Public Sub EditMultipleParties()
        Using f As frmMultiEditPartyDisposition = New frmMultiEditPartyDisposition(_case)
            If f.ShowDialog() = DialogResult.OK Then
                SetupDisplay()
                RaiseEvent PartyChanged(Nothing, f.DispositionCode, f.DispositionDate, f.DispositionJudgeID)

            End If
        End Using
    End Sub
    ''' <summary>
    ''' Does nothing during SetupDisplay or while the grid is being disposed. Otherwise it blocks
    ''' typing into the three examining-party columns, whose values are set only by fg_MouseClick.
    ''' </summary>
    Private Sub fg_BeforeEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.BeforeEdit
        If _loading Then Exit Sub
        If e.Col = Cols.PartyDispositionDate Then

            Dim CodeLen As Integer = fg.Rows(e.Row).Item(Cols.PartyDispositionCode).ToString.Trim.Length
        End If
        If fg.IsDisposed OrElse fg.Disposing Then Exit Sub
        ' ----------------------------------------------------------------------------------
        ' Disable ability to change Examining assignments here. They must be done in the
        ' click event
        ' ----------------------------------------------------------------------------------
        If e.Col = Cols.ExaminingDoctorPartyID OrElse
            e.Col = Cols.ExaminingPsychiatristPartyID OrElse
            e.Col = Cols.ExaminingNeutralPartyPartyID Then
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' On a party row, a click in an examining-party column opens a party search. OK with a
    ''' selected party stores its PartyID in the matching field by name, OK with none stores 0, and
    ''' the row is refreshed to show the new text. Clicks in other columns, on relationship rows or
    ''' on the header do nothing.
    ''' </summary>
    Private Sub fg_MouseClick(sender As Object, e As MouseEventArgs) Handles fg.MouseClick
        If _loading OrElse fg.IsDisposed OrElse fg.Disposing Then Exit Sub
        Dim party As cCaseParty = TryCast(fg.Rows(fg.Row).UserData, cCaseParty)
        If party Is Nothing Then
            Exit Sub
        End If

        Dim fieldName As String = String.Empty
        Select Case fg.Col
            Case Cols.ExaminingDoctorPartyID
                fieldName = "ExaminingDoctorPartyID"
            Case Cols.ExaminingPsychiatristPartyID
                fieldName = "ExaminingPsychiatristPartyID"
            Case Cols.ExaminingNeutralPartyPartyID
                fieldName = "ExaminingNeutralPartyPartyID"
        End Select

        If fieldName.Length = 0 Then
            Exit Sub
        End If

        Using frm = New frmSearchParty(False, True)
            If frm.ShowDialog = DialogResult.OK Then
                If frm.Party IsNot Nothing Then
                    party.FieldByName(fieldName) = frm.Party.PartyID
                Else
                    party.FieldByName(fieldName) = 0
                End If
                RefreshRow(fg.Row)
            End If
        End Using
    End Sub
    ''' <summary>
    ''' Delete on a cell clears that field, saves, and writes the cleared value into the cell. Only
    ''' row indexes above 0 are handled, so the header row is ignored.
    ''' </summary>
    Private Sub fg_KeyUp(sender As Object, e As KeyEventArgs) Handles fg.KeyUp
        If fg.Row > 0 Then
            If TypeOf fg.Rows(fg.Row).UserData Is cCaseParty Then
                Dim party As cCaseParty = CType(fg.Rows(fg.Row).UserData, cCaseParty)
                If e.KeyCode = Keys.Delete Then
                    Select Case fg.Col
                        Case Cols.PartyDispositionCode
                            party.DispositionCode = ""
                            party.Save()
                            fg.Rows(fg.Row)(fg.Col) = ""
                        Case Cols.PartyDispositionDate
                            party.DispositionDate = Nothing
                            party.Save()
                            fg.Rows(fg.Row)(fg.Col) = Nothing
                        Case Cols.AnswerDate
                            party.AnswerDate = Nothing
                            party.Save()
                            fg.Rows(fg.Row)(fg.Col) = Nothing
                        Case Cols.SatisfiedDate
                            party.SatisfiedDate = Nothing
                            party.Save()
                            fg.Rows(fg.Row)(fg.Col) = Nothing
                        Case Cols.ClaimDate
                            party.ClaimDate = Nothing
                            party.Save()
                            fg.Rows(fg.Row)(fg.Col) = Nothing
                        Case Cols.ForeclosureSaleDate
                            party.ForeclosureSaleDate = Nothing
                            party.Save()
                            fg.Rows(fg.Row)(fg.Col) = Nothing
                        Case Cols.TitleIssueDate
                            party.TitleIssueDate = Nothing
                            party.Save()
                            fg.Rows(fg.Row)(fg.Col) = Nothing
                        Case Cols.PartyJudgeAtDisposition
                            party.DispositionJudgeID = 0
                            party.Save()
                            ' The "0" key maps to the blank entry of the judge map.
                            fg.Rows(fg.Row)(fg.Col) = "0"
                        Case Cols.ClaimType
                            party.ClaimType = ""
                            party.Save()
                            fg.Rows(fg.Row)(fg.Col) = ""
                        Case Cols.ClaimAmount
                            party.ClaimAmount = 0
                            party.Save()
                            fg.Rows(fg.Row)(fg.Col) = "0"
                        Case Cols.DocStamps
                            party.DocStamps = 0
                            party.Save()
                            fg.Rows(fg.Row)(fg.Col) = 0
                        Case Cols.ForeclosureSaleAmount
                            party.ForeclosureSaleAmount = 0
                            party.Save()
                            fg.Rows(fg.Row)(fg.Col) = 0
                        Case Cols.JudgementAmount
                            party.JudgementAmount = 0
                            party.Save()
                            fg.Rows(fg.Row)(fg.Col) = 0
                        Case Cols.ClaimObjectedDate
                            party.ClaimObjectedDate = Nothing
                            party.Save()
                            fg.Rows(fg.Row)(fg.Col) = Nothing
                    End Select
                    ' Raised for every Delete on a party row, even in a column the Select above
                    ' doesn't handle.
                    RaiseEvent PartyChanged(party, party.DispositionCode, party.DispositionDate, party.DispositionJudgeID)

                End If
            Else
                ' Relationship rows clear only their own disposition code, disposition date,
                ' answer date and judge, and raise no PartyChanged.
                Dim rel As cCasePartyRelationship
                rel = CType(fg.Rows(fg.Row).UserData, cCasePartyRelationship)
                If e.KeyCode = Keys.Delete Then
                    ' erase data based on current column
                    Select Case fg.Col
                        Case Cols.PartyDispositionCode
                            rel.DispositionCode = ""
                            rel.Save()
                            fg.Rows(fg.Row)(fg.Col) = ""
                        Case Cols.PartyDispositionDate
                            rel.DispositionDate = Nothing
                            rel.Save()
                            fg.Rows(fg.Row)(fg.Col) = Nothing
                        Case Cols.AnswerDate
                            rel.AnswerDate = Nothing
                            rel.Save()
                            fg.Rows(fg.Row)(fg.Col) = Nothing
                        Case Cols.PartyJudgeAtDisposition
                            rel.DispositionJudgeID = 0
                            rel.Save()
                            fg.Rows(fg.Row)(fg.Col) = "0"
                    End Select
                End If
            End If
        End If


    End Sub
    ''' <summary>
    ''' Prepares a cell just before its edit starts. For the privilege and assigned-date columns it
    ''' picks the matching party field, loads that field's date into dateeditor (or the database's
    ''' current time when it is unset), and makes dateeditor the grid's editor so AfterEdit can read
    ''' the chosen date from it.
    ''' </summary>
    Private Sub fg_StartEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.StartEdit

        If fg.IsDisposed OrElse fg.Disposing Then Exit Sub

        Dim party As cCaseParty = TryCast(fg.Rows(fg.Row).UserData, cCaseParty)
        If party Is Nothing Then
            Exit Sub
        End If

        Dim fieldName As String = String.Empty
        Select Case e.Col
            Case Cols.DLRestored
                fieldName = "DrivingPrivilegesRestoredDate"
            Case Cols.DLRevoked
                fieldName = "DrivingPrivilegesRevokedDate"
            Case Cols.VotingRestored
                fieldName = "VotingPrivilegesRestoredDate"
            Case Cols.VotingRevoked
                fieldName = "VotingPrivilegesRevokedDate"

            Case Cols.ExaminingDoctorAssignedDate
                fieldName = "ExaminingDoctorAssignedDate"
            Case Cols.ExaminingPsychiatristAssignedDate
                fieldName = "ExaminingPsychiatristAssignedDate"
            Case Cols.ExaminingNeutralPartyAssignedDate
                fieldName = "ExaminingNuetralPartyAssignedDate"

            ' An empty claim date is prefilled with today at midnight. For a time of 14:37:25, the
            ' 25 seconds, then 37 minutes, then 14 hours are subtracted, leaving today at
            ' 00:00:00. ClaimDate leaves fieldName empty, so the grid's own editor handles it.
            Case Cols.ClaimDate
                If party.ClaimDate = Nothing Then
                    Dim d As Date = Date.Now
                    Dim Seconds As String = d.ToString("ss")
                    d = DateAdd(DateInterval.Second, -1 * CIntFromObj(Seconds), d)
                    d = DateAdd(DateInterval.Minute, -1 * d.Minute, d)
                    d = DateAdd(DateInterval.Hour, -1 * d.Hour, d)
                    fg.Rows(fg.Row)(Cols.ClaimDate) = d
                End If
        End Select

        If fieldName.Length > 0 Then
            ' "> Nothing" treats Date.MinValue as unset.
            Dim dt As Date = CDateFromObj(party.FieldByName(fieldName))
            If dt > Nothing Then
                dateeditor.Value = dt
            Else
                dateeditor.Value = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime
            End If

            fg.Editor = dateeditor
        End If

    End Sub

    ''' <summary>
    ''' A single date editor shared by all privilege and assigned-date cells. StartEdit sets its
    ''' value and installs it, and AfterEdit reads Value back, so the two events must run in that
    ''' order for the same cell.
    ''' </summary>
    Dim dateeditor As FENRIZA.GalsaLix.CourtDateBox = New FENRIZA.GalsaLix.CourtDateBox
    ''' <summary>
    ''' Handles judge cells on party rows. The judge map holds only active judges, so the saved ID
    ''' of an inactive judge has no entry; this loads that judge from the database on each draw and
    ''' shows its display name. Active judges and ID 0 keep the map's text.
    ''' </summary>
    Private Sub fg_OwnerDrawCell(sender As Object, e As OwnerDrawCellEventArgs) Handles fg.OwnerDrawCell
        Dim row As Row = fg.Rows(e.Row)
        If e.Col = Cols.PartyJudgeAtDisposition AndAlso row.UserData Is Nothing = False AndAlso TypeOf row.UserData Is cCaseParty Then
            Dim judge As New cParty(CourtGlobal.Database, CourtGlobal.Globals)
            judge.Load(CType(row.UserData, cCaseParty).DispositionJudgeID)
            If judge Is Nothing = False AndAlso judge.Active = False AndAlso judge.PartyID > 0 Then
                e.Text = judge.DisplayName
            End If
        End If
    End Sub


#End Region

End Class
