' Shows one pending case so a user can verify it: its charges as stacked charge panels, the first
' defendant's details, the case fees in an editable grid, and the citation in either a citation
' grid or a question-and-answer grid chosen by template. Setting CaseObject saves the outgoing
' case and citation, then SetupDisplay rebuilds each section, and LoadCharges picks the citation
' that SetCitationControl renders. Fee edits go from grid events into cCaseFee objects, and
' ChildChanged events from the case refresh the matching row. Case-event requirement levels come
' from charge statutes and from the citation grid's prompt events, and they gate the accept
' button, which raises MoveNext after the case is accepted.
Imports System.Text
Imports CourtConstants
Imports CourtGlobal
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CivilTraffic
Imports FENRIZA.WinControls
Imports FENRIZA.Court
Imports FENRIZA.DradaNo
Imports FENRIZA.SharedRemoting
Imports FENRIZALib.Conversion

''' <summary>
''' Keeps at most one control of each kind (_ucCitationControl and _qaGrid) inside pnlCitationGrid
''' and switches between them by visibility rather than by replacing them.
''' </summary>
Public Class ucCitationVerfication
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

    ''' <summary>
    ''' Declared WithEvents so _caseObject_ChildChanged hears fee changes. The Disposed handler sets
    ''' it to Nothing, which also detaches that handler.
    ''' </summary>
    Private WithEvents _caseObject As cCase = Nothing
    Private _caseCharge As cCaseCharge = Nothing
    Private _citation As cCitation = Nothing
    ''' <summary>
    ''' When above 0, LoadCharges and LoadCharge use it to pick the citation and its charges. At 0
    ''' they take the first citation that any charge refers to.
    ''' </summary>
    Private _citationID As Integer = 0
    ''' <summary>
    ''' Backing store for FirstDefendant. lblDifferentParty_Click fills it with a newly created case
    ''' party when it is Nothing.
    ''' </summary>
    Private _caseParty As cCaseParty = Nothing
    Private _CitationControlCreated As Boolean = False
    ''' <summary>
    ''' The control last chosen by SetCitationControl. CaseCharge and ParentCase are pushed through
    ''' it whichever grid it is.
    ''' </summary>
    Private _icitationcontrol As ICitationControl = Nothing
    ''' <summary>
    ''' Declared WithEvents so its PromptForEvent events feed the three requirement fields near the
    ''' end of the class.
    ''' </summary>
    Private WithEvents _ucCitationControl As FENRIZA.Court.CivilTraffic.ucCitationGrid = Nothing
    Private WithEvents _qaGrid As ucCitationQAGrid = Nothing
    Private _loading As Boolean = False
    ''' <summary>
    ''' Cache of pipe-joined fee codes keyed by CourtTypeID. Each court type's list is built once
    ''' and reused for the life of the control.
    ''' </summary>
    Private _feecodelist As New SortedList(Of Integer, String)

    Private _runningHeight As Integer = Height
    ''' <summary>
    ''' Set in ugbeParty_ExpandedStateChanging and cleared in ugbeParty_ExpandedStateChanged.
    ''' fg_BeforeEdit cancels every edit while it is True.
    ''' </summary>
    Private _expanding As Boolean = False ' prevents row selection while group is expanding
    ''' <summary>
    ''' The members are used as integer column indexes into fg (Assessed = 0 through Total = 4), so
    ''' reordering them changes which cell every handler reads and writes.
    ''' </summary>
    Private Enum eCol
        Assessed
        FeeCode
        Count
        BaseFineAmount
        Total
    End Enum

    ' this is the event that is raised when the user accepts the pending case.  This lets the form 
    ' know to move to the next case
    Public Event MoveNext()

#Region "Constructors"
    ''' <summary>
    ''' The branch panel starts hidden. SetupDisplay shows it only for a case whose court type uses
    ''' branches.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        pnlBranch.Visible = False

    End Sub

#End Region


#Region "Properties"

    ''' <summary>
    ''' The setter saves the outgoing case and its citation before swapping, then always calls
    ''' SetupDisplay. Assigning the same object again skips the save but still rebuilds the display.
    ''' Assigning Nothing saves the old case and clears every section.
    ''' </summary>
    Public Property CaseObject As cCase
        Get
            Return _caseObject
        End Get
        Set(value As cCase)

            ' if the object exists, and we are trying to set it to a different object, save the
            ' existing object before bringing a new one into memory
            If _caseObject IsNot Nothing AndAlso _caseObject IsNot value Then
                _caseObject.Save()

                ' Reading CitationGrid runs SetCitationControl for the still-current citation, so
                ' the outgoing citation is saved from whichever grid is showing before
                ' SetupDisplay moves on to the new case's citation.
                If CitationGrid IsNot Nothing Then
                    CitationGrid.SaveCitation()
                End If
              
            End If

            _caseObject = value

            SetupDisplay()

        End Set
    End Property

    ''' <summary>
    ''' A non-null charge makes the case-event label be re-evaluated. Assigning Nothing leaves the
    ''' label and ChargeCaseEventRequired as they were.
    ''' </summary>
    Public Property CaseCharge As cCaseCharge
        Get
            Return _caseCharge
        End Get
        Set(value As cCaseCharge)
            _caseCharge = value
            If _caseCharge IsNot Nothing Then
                CheckForCaseEventRequired()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Assigning a citation reads CitationGrid, which calls SetCitationControl. So each assignment
    ''' also resolves the template and may create or switch the visible grid before the citation is
    ''' pushed into it.
    ''' </summary>
    Private Property Citation As cCitation
        Get
            Return _citation
        End Get
        Set(value As cCitation)

            _citation = value

            ' SetCitationControl can end without creating either grid, for example when a template
            ' is missing, so CitationGrid may still return Nothing here.
            If CitationGrid IsNot Nothing Then
                CitationGrid.Citation = _citation
            End If


        End Set
    End Property

    Public Property CitationID As Integer
        Get
            Return _citationID
        End Get
        Set(value As Integer)
            _citationID = value
        End Set
    End Property


    ''' <summary>
    ''' The setter repopulates the party fields at once. Nothing blanks them.
    ''' </summary>
    Private Property FirstDefendant As cCaseParty
        Get
            Return _caseParty
        End Get
        Set(value As cCaseParty)
            _caseParty = value
            LoadFirstDefendant(_caseParty)
        End Set
    End Property


    Private Property CitationControlCreated As Boolean
        Get
            Return _CitationControlCreated
        End Get
        Set(value As Boolean)
            _CitationControlCreated = value
        End Set
    End Property


    ''' <summary>
    ''' Calls SetCitationControl first, so each read can create or switch controls. It returns the
    ''' QA grid only when it exists and is visible, and otherwise returns the citation grid, which
    ''' may be Nothing.
    ''' </summary>
    Private ReadOnly Property CitationGrid As ICitationControl
        Get

            SetCitationControl(Citation)

            If (_qaGrid Is Nothing OrElse Not (_qaGrid.Visible)) Then
                Return _ucCitationControl
            Else
                Return _qaGrid
            End If

        End Get
    End Property

    ''' <summary>
    ''' Creates the citation grid lazily, gives it the current citation if there is one, and adds it
    ''' to pnlCitationGrid. Later reads return the same instance.
    ''' </summary>
    Private ReadOnly Property CitationControl As FENRIZA.Court.CivilTraffic.ucCitationGrid
        Get
            If _ucCitationControl Is Nothing Then
                _ucCitationControl = New FENRIZA.Court.CivilTraffic.ucCitationGrid()
                _ucCitationControl.Dock = DockStyle.Fill

                If Citation IsNot Nothing Then
                    _ucCitationControl.Citation = Citation
                End If

                pnlCitationGrid.Controls.Add(_ucCitationControl)
            End If
            Return _ucCitationControl
        End Get
    End Property

    ''' <summary>
    ''' Creates the QA grid lazily. Its source objects are the citation, the first defendant's
    ''' party, name, address and phone, and the citation's charge, and RebuildQA runs after all of
    ''' them are added. The sources are gathered only on first creation. Shadows hides any base
    ''' member of the same name.
    ''' </summary>
    Private Shadows ReadOnly Property QAGrid As ucCitationQAGrid
        Get
            If _qaGrid Is Nothing Then
                _qaGrid = New ucCitationQAGrid
                _qaGrid.Dock = DockStyle.Fill
                If (Citation IsNot Nothing) Then
                    _qaGrid.Citation = Citation

                    If (Citation IsNot Nothing) Then

                        _qaGrid.CaseCharge = Citation.ParentCaseCharge
                        _qaGrid.SourceObjects.Add(Citation)


                        If (Citation.ParentCase.FirstDefendant IsNot Nothing AndAlso Citation.ParentCase.FirstDefendant.Party IsNot Nothing) Then
                            _qaGrid.SourceObjects.Add(Citation.ParentCase.FirstDefendant.Party)
                            _qaGrid.SourceObjects.Add(Citation.ParentCase.FirstDefendant.PrimaryPartyName)
                            _qaGrid.SourceObjects.Add(Citation.ParentCase.FirstDefendant.CurrentAddress)
                            _qaGrid.SourceObjects.Add(Citation.ParentCase.FirstDefendant.Party.PrimaryPhone)
                        End If

                        If (Citation.ParentCaseCharge IsNot Nothing) Then
                            _qaGrid.SourceObjects.Add(Citation.ParentCaseCharge)
                        End If
                        _qaGrid.RebuildQA()

                    End If


                End If
                pnlCitationGrid.Controls.Add(_qaGrid)
            End If
            Return _qaGrid
        End Get
    End Property

#End Region

#Region "Display Setup"

    ''' <summary>
    ''' _loading stays True for the whole rebuild, and Finally resets it even if a loader throws.
    ''' Clearing the charges must come before LoadCharges, because LoadCharges only adds panels.
    ''' </summary>
    Private Sub SetupDisplay()
        Try
            _loading = True

            ' Drops the fee-grid selection before the rows are cleared and rebuilt, so no stale
            ' row index survives into the new case.
            fg.Row = -1
            If CaseObject IsNot Nothing Then


                ClearCharges()
                LoadCharges()
                LoadParty()
                LoadFees()

                If CaseObject.CourtType IsNot Nothing AndAlso CaseObject.CourtType.UseBranch Then
                    DisplayBranch()

                Else
                    pnlBranch.Visible = False
                End If

                CheckForCaseEventRequired()

            Else
                pnlBranch.Visible = False

                ClearCharges()
                ClearParty()
                ClearFG()
            End If

            ' The accept button appears only for a case whose CaseStatus is exactly "PEND".
            btnAccept.Visible = CaseObject IsNot Nothing AndAlso CaseObject.CaseStatus = "PEND"
        Finally
            _loading = False
        End Try
    End Sub

    ''' <summary>
    ''' The branch list is bound only the first time. SelectedIndex -1 leaves nothing chosen, which
    ''' btnAccept_Click then rejects. Because binding happens once, a branch picked for an earlier
    ''' case stays selected for later cases.
    ''' </summary>
    Private Sub DisplayBranch()

        If cboBranch.DataSource Is Nothing Then
            With cboBranch
                .DisplayMember = "CountyBranchCode"
                .ValueMember = "CountyBranchID"
                .DataSource = Globals.CountyBranches

                cboBranch.SelectedIndex = -1
            End With
        End If

        pnlBranch.Visible = True
    End Sub

#End Region

#Region "Charges"

    ''' <summary>
    ''' Picks the citation and the charges to list. With exactly one charge, the citation is the one
    ''' that charge refers to. With several charges and CitationID &gt; 0, it is that citation and
    ''' its charges. Otherwise the citations are walked in order and the first one with charges
    ''' wins. Example: citations with IDs 5 and 7 where only ID 7 has charges gives Citation 7 and
    ''' its charges. Each assignment to Citation also runs SetCitationControl.
    ''' </summary>
    Private Sub LoadCharges()

        If CaseObject IsNot Nothing Then

            Dim list As List(Of cCaseCharge) = Nothing

            If (CaseObject.CaseCharges.Count = 1) Then
                list = CaseObject.CaseCharges.ToList
                Citation = CaseObject.Citations.FirstOrDefault(Function(x) x.CitationID = list(0).CitationID)
            ElseIf CaseObject.Citations.Count > 0 Then

                If (CitationID > 0) Then
                    Citation = CaseObject.Citations.Where(Function(x) x.CitationID = CitationID).FirstOrDefault()
                    list = CaseObject.CaseCharges.Where(Function(x) x.CitationID = CitationID).ToList
                Else

                    Dim currentCheck As Integer = 0
                    ' currentCheck is copied to a local on each pass so the lambda compares
                    ' against the ID of the citation being tested.
                    For i As Integer = 0 To CaseObject.Citations.Count - 1
                        currentCheck = CaseObject.Citations.ElementAt(i).CitationID
                        list = CaseObject.CaseCharges.Where(Function(x) x.CitationID = currentCheck).ToList
                        If (list.Count > 0) Then
                            Citation = CaseObject.Citations.ElementAt(i)
                            Exit For
                        End If
                    Next
                    ' With no citation used by a charge, the previous case's citation is dropped.
                    If (list.Count = 0) Then Citation = Nothing

                End If


            Else
                ' A case with no citations and more or fewer than one charge leaves list as
                ' Nothing, which falls through to the empty placeholder panel below.
                Citation = Nothing

            End If

            ' Top-docked controls added later end up above earlier ones, so adding in descending
            ' sequence order shows the lowest sequence first. Example: sequences 3, 2, 1 added in
            ' that order display as 1, 2, 3 from the top.
            If (list IsNot Nothing AndAlso list.Count > 0) Then

                'sort list so it displays in the correct order
                For Each charge As cCaseCharge In list.OrderByDescending(Function(x) x.ProsecutorSequenceNumber)

                    Dim control As New ucCitationVerificationCharge(CaseObject, charge)
                    control.Dock = DockStyle.Top
                    pnlCharges.Controls.Add(control)
                Next

            Else
                ' When there are no charges to list, one panel with a Nothing charge is still
                ' added, so the section is never empty.
                Dim control As New ucCitationVerificationCharge(CaseObject, Nothing)
                control.Dock = DockStyle.Top
                pnlCharges.Controls.Add(control)
            End If

        End If
    End Sub

    Private Sub ClearCharges()

        ' clear the charges panel
        pnlCharges.Controls.Clear()

    End Sub

    ''' <summary>
    ''' Uses the same selection rules as LoadCharges but keeps a single charge in CaseCharge. With
    ''' one charge, CaseCharge is set before Citation, so SetCitationControl sees that charge when
    ''' it resolves the template.
    ''' </summary>
    Private Sub LoadCharge()

        If CaseObject IsNot Nothing Then

            If (CaseObject.CaseCharges.Count = 1) Then

                CaseCharge = CaseObject.CaseCharges.ElementAt(0)
                Citation = CaseObject.Citations.Where(Function(x) x.CitationID = CaseCharge.CitationID).FirstOrDefault()

            ElseIf CaseObject.Citations.Count > 0 Then

                If (CitationID > 0) Then
                    Citation = CaseObject.Citations.Where(Function(x) x.CitationID = CitationID).FirstOrDefault()
                    CaseCharge = CaseObject.CaseCharges.Where(Function(x) x.CitationID = CitationID).FirstOrDefault()
                Else

                    Dim currentCheck As Integer = 0
                    For i As Integer = 0 To CaseObject.Citations.Count - 1
                        currentCheck = CaseObject.Citations.ElementAt(i).CitationID
                        ' The first charge that refers to the citation being tested decides both
                        ' CaseCharge and Citation.
                        Dim c As cCaseCharge = CaseObject.CaseCharges.Where(Function(x) x.CitationID = currentCheck).FirstOrDefault()
                        If (c IsNot Nothing) Then
                            CaseCharge = c
                            Citation = CaseObject.Citations.ElementAt(i)
                            Exit For
                        End If
                    Next

                End If


            Else
                CaseCharge = Nothing
                Citation = Nothing
            End If

        End If
    End Sub

    ''' <summary>
    ''' Resetting CitationID to 0 makes the next load fall back to the first citation that has
    ''' charges.
    ''' </summary>
    Private Sub ClearCharge()
        CaseCharge = Nothing
        Citation = Nothing
        CitationID = 0
    End Sub

#End Region

#Region "Party"

    ''' <summary>
    ''' Both a missing case and a case without a first defendant go through the FirstDefendant
    ''' setter with Nothing, which blanks the fields.
    ''' </summary>
    Private Sub LoadParty()

        If CaseObject Is Nothing OrElse CaseObject.FirstDefendant Is Nothing Then
            FirstDefendant = Nothing
        Else
            FirstDefendant = CaseObject.FirstDefendant
        End If

    End Sub

    ''' <summary>
    ''' The name shown is the lowest PartyNameType, then the lowest PartyNameID. The phone is the
    ''' most recently modified PartyPhone. The address is the first CasePartyAddresses entry. The
    ''' address block runs even when cp.Party is Nothing, so it reads cp itself, which the early
    ''' Return guarantees is not Nothing.
    ''' </summary>
    Private Sub LoadFirstDefendant(cp As cCaseParty)

        If (cp Is Nothing) Then
            txtFirst.Text = ""
            txtMiddle.Text = ""
            txtLastOrBusinessName.Text = ""
            txtAddress1.Text = ""
            txtCity.Text = ""
            txtState.Text = ""
            txtZip.Text = ""
            txtPhoneNumber.Text = ""
            txtRace.Text = ""
            txtGender.Text = ""
            txtHeight.Text = ""
            txtDOB.Text = ""
            Return
        End If

        If (cp.Party IsNot Nothing) Then
            ugbeParty.Text = cp.Party.DisplayName
            Dim primName As cPartyName = cp.Party.PartyNames.OrderBy(Function(x) x.PartyNameType).ThenBy(Function(x) x.PartyNameID).FirstOrDefault()
            If (primName IsNot Nothing) Then

                txtFirst.Text = primName.FirstName
                txtMiddle.Text = primName.MiddleName
                txtLastOrBusinessName.Text = primName.LastOrBusinessName

            Else
                txtFirst.Text = ""
                txtMiddle.Text = ""
                txtLastOrBusinessName.Text = ""
            End If
            
            txtRace.Text = cp.Party.Race
            txtGender.Text = cp.Party.Gender
            txtHeight.Text = cp.Party.Height
            ' ToShortDateString formats the date with the current culture's short date pattern.
            txtDOB.Text = cp.Party.DOB.ToShortDateString


            ' When phones exist but the ordered FirstOrDefault gives Nothing, the phone box keeps
            ' whatever text it already had.
            If (cp.Party.PartyPhones.Count > 0) Then
                Dim primPhone As cPartyPhone = cp.Party.PartyPhones.OrderByDescending(Function(x) x.ModifyDate).FirstOrDefault()
                If (primPhone IsNot Nothing) Then
                    txtPhoneNumber.Text = primPhone.PhoneNumber
                End If
            Else
                txtPhoneNumber.Text = ""
            End If


        Else
            ' With a case party but no Party, the group caption says so and the person fields are
            ' blanked. The address fields are still filled below.
            ugbeParty.Text = "No PartySelected"
            txtFirst.Text = ""
            txtMiddle.Text = ""
            txtLastOrBusinessName.Text = ""
            txtPhoneNumber.Text = ""
            txtRace.Text = ""
            txtGender.Text = ""
            txtHeight.Text = ""
            txtDOB.Text = ""

        End If

        If (cp.CasePartyAddresses.Count > 0) Then

            Dim address As cCasePartyAddress = cp.CasePartyAddresses.ElementAt(0)

            If (address IsNot Nothing AndAlso address.PartyAddress IsNot Nothing) Then
                txtAddress1.Text = address.PartyAddress.Address1
                txtCity.Text = address.PartyAddress.City
                txtState.Text = address.PartyAddress.State
                txtZip.Text = address.PartyAddress.Zip
            Else
                txtAddress1.Text = ""
                txtCity.Text = ""
                txtState.Text = ""
                txtZip.Text = ""
            End If
        Else
            txtAddress1.Text = ""
            txtCity.Text = ""
            txtState.Text = ""
            txtZip.Text = ""

        End If

    End Sub


    ''' <summary>
    ''' Blanks the same fields as the Nothing branch of LoadFirstDefendant and leaves the ugbeParty
    ''' caption unchanged.
    ''' </summary>
    Private Sub ClearParty()
        txtFirst.Text = ""
        txtMiddle.Text = ""
        txtLastOrBusinessName.Text = ""
        txtAddress1.Text = ""
        txtCity.Text = ""
        txtState.Text = ""
        txtZip.Text = ""
        txtPhoneNumber.Text = ""
        txtRace.Text = ""
        txtGender.Text = ""
        txtHeight.Text = ""
        txtDOB.Text = ""

    End Sub

#End Region

#Region "Fees"

    Private Sub LoadFees()

        ClearFG()
        LoadFG()

    End Sub

#Region "FlexGrid functions"

    ''' <summary>
    ''' Returns True once the control is disposed or disposing. Every grid routine checks it first
    ''' so it does not touch fg during teardown.
    ''' </summary>
    Private Function BugOff() As Boolean
        Return Me.IsDisposed OrElse Me.Disposing
    End Function

    ''' <summary>
    ''' Header rows count as out of range. Example: with one fixed row and a Count of 4, only
    ''' indexes 1 to 3 pass, and a selection of -1 fails.
    ''' </summary>
    Private Function IndexOutOfRange(index As Integer) As Boolean
        Return BugOff() OrElse index < fg.Rows.Fixed OrElse index >= fg.Rows.Count
    End Function

    ''' <summary>
    ''' UserData is cleared on every row, including fixed ones, before the count is cut back to the
    ''' header rows, so no row keeps a reference to a fee from an earlier case.
    ''' </summary>
    Private Sub ClearFG()

        If BugOff() Then Return

        For i As Integer = 0 To fg.Rows.Count - 1
            fg.Rows(i).UserData = Nothing
        Next
        fg.Rows.Count = fg.Rows.Fixed
    End Sub

    ''' <summary>
    ''' Adds one row per case fee with the fee in UserData, which is how the edit handlers map a row
    ''' back to its cCaseFee, and sums TotalFee for the caption. Example: fees of 50 and 125.5 give
    ''' "Fees   $ 175.50", where "N" adds the culture's group separators. The group height is
    ''' fg.Height plus PanelTop.Height plus a 60-pixel margin.
    ''' </summary>
    Private Sub LoadFG()

        If BugOff() Then Return

        ClearFG()

        Dim fee As cCaseFee = Nothing
        Dim row As C1.Win.C1FlexGrid.Row = Nothing
        Dim total As Decimal = 0

        If (CaseObject IsNot Nothing) Then
            For i As Integer = 0 To CaseObject.CaseFees.Count - 1
                fee = CaseObject.CaseFees.ElementAt(i)
                row = fg.Rows.Add()
                row.UserData = fee
                total += fee.TotalFee
                RefreshRow(row)
            Next
        End If

        ' add the count list
        fg.Cols(eCol.Count).ComboList = GetCountList()

        ' add the feecode list
        fg.Cols(eCol.FeeCode).ComboList = GetFeeCodeList()

        Dim height As Integer = fg.Height + 20 + PanelTop.Height + 40
        ugbFees.Height = height

        ugbFees.Text = String.Format("Fees   $ {0}", total.ToString("N"))

    End Sub

    ''' <summary>
    ''' Copies the fee into the row's cells. A fee with no definition shows "(not selected)", and a
    ''' fee with no charge shows a blank Count.
    ''' </summary>
    Private Sub RefreshRow(row As C1.Win.C1FlexGrid.Row)

        If BugOff() Then Return

        Dim fee As cCaseFee = TryCast(row.UserData, cCaseFee)

        If fee IsNot Nothing Then
            row(eCol.Assessed) = fee.Assessed
            row(eCol.FeeCode) = If(fee.Fee Is Nothing, "(not selected)", fee.Fee.FeeCode)
            row(eCol.Count) = If(fee.CaseCharge Is Nothing, "", fee.CaseCharge.ProsecutorSequenceNumber.ToString())
            row(eCol.BaseFineAmount) = fee.BaseFineAmount
            row(eCol.Total) = fee.TotalFee

        End If
    End Sub

    ''' <summary>
    ''' Enforces the edit rules per column. Assessed cannot be toggled once anything has been paid.
    ''' FeeCode and Count lock once the fee is assessed. BaseFineAmount is editable only for an
    ''' unassessed fine-type fee tied to a charge. Total is never editable. Rows without a fee
    ''' cannot be edited.
    ''' </summary>
    Private Sub fg_BeforeEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.BeforeEdit

        If IndexOutOfRange(e.Row) Then Return

        ' prevent edit if expanding/collapsing
        If _expanding Then
            e.Cancel = True
            Return
        End If

        Dim fee As cCaseFee = TryCast(fg.Rows(e.Row).UserData, cCaseFee)

        If fee Is Nothing Then
            e.Cancel = True
            Return
        End If

        Select Case e.Col

            Case eCol.Assessed
                If fee.AmountPaid > 0 Then
                    e.Cancel = True
                    MessageBox.Show("This fee has payments made and cannot be unassessed.", "Cannot Perform Operation", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                End If
            Case eCol.FeeCode, eCol.Count
                ' may not edit once assessed
                If fee.Assessed Then
                    e.Cancel = True
                    Return
                End If
            Case eCol.BaseFineAmount
                If fee.Assessed Then
                    e.Cancel = True
                End If
                ' Both checks here only ever set Cancel to True, so either one blocks the edit.
                ' fee.Fee must be a cBaseFee or the DirectCast throws.
                If fee.Fee IsNot Nothing AndAlso DirectCast(fee.Fee, cBaseFee).FeeType = FeeTypes.Fine AndAlso fee.CaseChargeID > 0 Then
                    'don't cancel edit
                Else
                    e.Cancel = True
                End If

            Case eCol.Total
                e.Cancel = True

        End Select

    End Sub

    ''' <summary>
    ''' Rebuilds the drop-down lists just before an edit opens, so charges changed since LoadFG
    ''' appear in the Count list. The fee-code list comes from the per-court-type cache.
    ''' </summary>
    Private Sub fg_StartEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.StartEdit

        If IndexOutOfRange(e.Row) Then Return

        Dim fee As cCaseFee = TryCast(fg.Rows(e.Row).UserData, cCaseFee)

        If fee Is Nothing Then
            e.Cancel = True
            Return
        End If

        Select Case e.Col
            Case eCol.FeeCode
                ' be sure the feecode field has a 
                ' list of all the feecodes
                fg.Cols(eCol.FeeCode).ComboList = GetFeeCodeList()

            Case eCol.Count
                fg.Cols(eCol.Count).ComboList = GetCountList()

        End Select

    End Sub

    ''' <summary>
    ''' Writes the edited cell back to the fee, then refreshes the row from the fee so the grid
    ''' shows what was actually stored.
    ''' </summary>
    Private Sub fg_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.AfterEdit

        If IndexOutOfRange(e.Row) Then Return

        Dim fee As cCaseFee = TryCast(fg.Rows(e.Row).UserData, cCaseFee)

        If fee IsNot Nothing Then
            Select Case e.Col

                Case eCol.Assessed
                    fee.Assessed = CBoolFromObj(fg.Rows(e.Row)(e.Col))

                Case eCol.Count
                    ' Example: picking "2" links the fee to the charge whose
                    ' ProsecutorSequenceNumber is 2. The blank " " entry, or a number with no
                    ' charge, leaves CaseChargeID unchanged, and RefreshRow puts back the old
                    ' value.
                    Dim prosecutorSeq As Integer = CIntFromObj(fg.Rows(e.Row)(e.Col))
                    Dim selectedCharge As cCaseCharge = CaseObject.CaseCharges.Where(Function(x) x.ProsecutorSequenceNumber = prosecutorSeq).FirstOrDefault()

                    If (selectedCharge IsNot Nothing) Then
                        fee.CaseChargeID = selectedCharge.CaseChargeID
                    End If

                    RefreshRow(fg.Rows(e.Row))
                Case eCol.FeeCode

                    ' get the court type fee from the Fee Code
                    Dim feecode As String = CStrFromObj(fg.Rows(e.Row)(e.Col))

                    ' Looks the code up among the court-type fees for this case's court type. An
                    ' unknown code leaves FeeID unchanged.
                    Dim tcf As cCourtTypeFee = CourtGlobal.Globals.CourtTypeFees.Where(Function(x) x.CourtTypeID = CaseObject.CourtTypeID And x.Fee.FeeCode = feecode).FirstOrDefault()

                    If (tcf IsNot Nothing) Then
                        fee.FeeID = tcf.FeeID
                    End If
                    tcf = Nothing

                    RefreshRow(fg.Rows(e.Row))

                Case eCol.BaseFineAmount
                    Dim amount As Decimal = 0
                    ' Parsing follows the current culture. On invalid text the fee keeps its old
                    ' amount, and RefreshRow puts that amount back in the cell.
                    If Not Decimal.TryParse(CStrFromObj(fg.Rows(e.Row)(e.Col)), amount) Then
                        MessageBox.Show("Please enter a valid decimal", "Invalid Entry", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        e.Cancel = True
                    Else

                        fee.BaseFineAmount = amount

                    End If
                    RefreshRow(fg.Rows(e.Row))
                Case eCol.Total
                    e.Cancel = True
            End Select

        End If

    End Sub

#End Region

    ''' <summary>
    ''' Refreshes only the first row whose fee has the changed fee's ID. Items that are not fees, or
    ''' fees not in the grid, are ignored.
    ''' </summary>
    Public Sub UpdateFGRow(item As FENRIZABaseClassItem)

        Dim changedFee As cCaseFee = TryCast(item, cCaseFee)
        If (changedFee IsNot Nothing) Then

            Dim fee As cCaseFee = Nothing
            For i As Integer = fg.Rows.Fixed To fg.Rows.Count - 1
                fee = TryCast(fg.Rows(i).UserData, cCaseFee)
                If (fee IsNot Nothing AndAlso fee.ID = changedFee.ID) Then
                    RefreshRow(fg.Rows(i))
                    Return
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' The leading space gives a blank first choice. Example: charges with sequences 3, 1 and 2
    ''' give " |1|2|3".
    ''' </summary>
    Private Function GetCountList() As String

        Dim list As String = " "

        ' add the aggregated counts for a charge
        If CaseObject IsNot Nothing Then

            Dim charges As List(Of cCaseCharge) = CaseObject.CaseCharges.OrderBy(Function(x) x.ProsecutorSequenceNumber).ToList
            For i As Integer = 0 To charges.Count - 1
                list += "|" & charges(i).ProsecutorSequenceNumber.ToString()
            Next

            charges.Clear()
            charges = Nothing

        End If

        Return list

    End Function

    ''' <summary>
    ''' Returns the court type's fee codes sorted and pipe-joined, for example "CRT|FINE". Once a
    ''' court type is cached, later changes to the global fee list do not show until the control is
    ''' recreated. With no case or no court type it returns an empty list.
    ''' </summary>
    Private Function GetFeeCodeList() As String
        ' add a list of fee codes to the feecode column of the
        ' fee grid
        Dim stringList As String = String.Empty

        If CaseObject IsNot Nothing AndAlso CaseObject.CourtType IsNot Nothing Then

            If _feecodelist.ContainsKey(CaseObject.CourtTypeID) Then
                Return _feecodelist(CaseObject.CourtTypeID)
            Else
                Dim list As List(Of cCourtTypeFee) = Nothing

                list = CourtGlobal.Globals.CourtTypeFees.Where(Function(x) x.CourtTypeID = CaseObject.CourtTypeID).OrderBy(Function(x) x.Fee.FeeCode).ToList()

                For i As Integer = 0 To list.Count - 1
                    stringList &= String.Format("{0}{1}", If(stringList.Length > 0, "|", ""), list(i).Fee.FeeCode)
                Next

                _feecodelist.Add(CaseObject.CourtTypeID, stringList)

                list.Clear()
                list = Nothing

            End If


        End If

        Return stringList

    End Function

#End Region
#Region "Form Functions"


    ''' <summary>
    ''' Releases the fee-code cache and the case references when the control is torn down.
    ''' </summary>
    Private Sub ucCitationVerfication_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed

        If _feecodelist IsNot Nothing Then

            _feecodelist.Clear()
            _feecodelist = Nothing

        End If

        _caseCharge = Nothing
        ' Assigning Nothing to this WithEvents field also unhooks _caseObject_ChildChanged from
        ' the last case.
        _caseObject = Nothing   ' force data to be disposed

    End Sub

    ''' <summary>
    ''' The scroll size is computed again whenever a group expands or collapses, through the
    ''' ExpandedStateChanged handler.
    ''' </summary>
    Private Sub ucCitationVerfication_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' set the citation grid to a suitable height for non-expanded
        DetermineAutoScrollMinSize()
        pnlCitationGrid.Height = 689
    End Sub


    ''' <summary>
    ''' Only fee property changes that affect a grid column refresh a row. The property name is
    ''' lower-cased, so the match ignores case.
    ''' </summary>
    Private Sub _caseObject_ChildChanged(sender As Object, e As BaseItemChangedEventArgs) Handles _caseObject.ChildChanged

        If TypeOf (e.Item) Is cCaseFee Then
            Select Case e.PropertyName.ToLower
                Case "assessed", "casechargeid", "feeid", "basefineamount", "totalfee"
                    UpdateFGRow(e.Item)
            End Select
        End If

    End Sub

    ' party has been selected to edit
    Private Sub lblEditParty_Click(sender As Object, e As EventArgs) Handles lblEditParty.Click

        ' Editing needs a defendant with a Party. The dialog is given the case-party ID and type,
        ' and on OK the fields are reloaded from the same case party.
        If FirstDefendant Is Nothing OrElse FirstDefendant.Party Is Nothing Then

            MessageBox.Show("Please select a party.", "No Party Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return

        End If

        Dim fEditParty As frmEditParty
        With FirstDefendant
            fEditParty = New frmEditParty(.Party, CaseObject)
        End With

        Using fEditParty
            fEditParty.IsCaseParty = True
            fEditParty.CasePartyID = FirstDefendant.CasePartyID
            fEditParty.PartyTypeCode = FirstDefendant.CasePartyType
            fEditParty.LoadPartyInformation()

            If fEditParty.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                ' reload the first defendant
                LoadFirstDefendant(FirstDefendant)
            End If
        End Using
       
    End Sub

    ''' <summary>
    ''' Needs a case with a court type, because a new case party takes its type from that court
    ''' type's CasePartyTypeDEF. If no first defendant exists, one is created first. On OK the
    ''' chosen party becomes both the case party's party and the case's FirstDefendantID. The fields
    ''' are reloaded even when the dialog is cancelled.
    ''' </summary>
    Private Sub lblDifferentParty_Click(sender As Object, e As EventArgs) Handles lblDifferentParty.Click

        If CaseObject Is Nothing Then
            MessageBox.Show("Please select a case.", "No Case Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        If CaseObject.CourtType Is Nothing Then
            MessageBox.Show("Please select a Court Type.", "No CourtType Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If


        If _caseParty Is Nothing Then
            _caseParty = CaseObject.CaseParties.CreateNew
            _caseParty.CasePartyType = Globals.CourtTypes(CaseObject.CourtTypeID).CasePartyTypeDEF
        End If

        Using fs As New frmSearchParty(False)

            If (fs.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
                _caseParty.PartyID = fs.Party.PartyID
                CaseObject.FirstDefendantID = _caseParty.PartyID
            End If

        End Using

        LoadFirstDefendant(FirstDefendant)

    End Sub

    ''' <summary>
    ''' Handles both groups. Recomputing the scroll size keeps every section reachable after a
    ''' height change, and _expanding is released so edits are allowed again.
    ''' </summary>
    Private Sub ugbeParty_ExpandedStateChanged(sender As Object, e As EventArgs) Handles ugbeParty.ExpandedStateChanged, ugbFees.ExpandedStateChanged
        DetermineAutoScrollMinSize()
        _expanding = False
    End Sub

    'Determine a proper minsize for scrolling with an expanded divider up
    Private Sub DetermineAutoScrollMinSize()

        Dim height As Integer = 0

        height = pnlAccept.Height + pnlCharges.Height + ugbeParty.Height + ugbFees.Height + pnlCitationGrid.Height + 50

        Me.AutoScrollMinSize = New Size(Me.Width, height)

    End Sub

    ''' <summary>
    ''' Only ugbFees is wired here, so _expanding is raised only for the fees group. Clearing the
    ''' selection also means picDeleteFee finds no selected row during the change.
    ''' </summary>
    Private Sub ugbeParty_ExpandedStateChanging(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ugbFees.ExpandedStateChanging
        _expanding = True
        fg.Row = -1
    End Sub

    ''' <summary>
    ''' Needs the "UpdateCaseFees" right. The add-fee dialog works on the case's fee collection, and
    ''' the grid and scroll size are refreshed only on OK.
    ''' </summary>
    Private Sub picAddFee_Click(sender As Object, e As EventArgs) Handles picAddFee.Click

        If (BugOff()) Then Return
        If CaseObject Is Nothing Then Return

        ' make sure user has access
        If CurrentUser.Rights.CanAccess("UpdateCaseFees") Then

            Dim fForm As frmAddFees

            fForm = New frmAddFees(CaseObject.CaseFees)
            Using fForm

                If fForm.ShowDialog() = DialogResult.OK Then
                    LoadFG()
                    DetermineAutoScrollMinSize()
                End If

            End Using


        End If

    End Sub

    ''' <summary>
    ''' Without the right, or without a valid selected row, nothing happens and no message is shown.
    ''' A fee whose FeeID is 0 is ignored. Assessed or paid fees are refused with a message that
    ''' tells fully paid fees apart from partly paid ones.
    ''' </summary>
    Private Sub picDeleteFee_Click(sender As Object, e As EventArgs) Handles picDeleteFee.Click

        If Not CurrentUser.Rights.CanAccess("UpdateCaseFees") Then Return
        If IndexOutOfRange(fg.Row) Then Return

        Dim fee As cCaseFee = DirectCast(fg.Rows(fg.Row).UserData, cCaseFee)

        If (fee IsNot Nothing AndAlso fee.FeeID <> 0) Then

            If fee.Assessed OrElse fee.AmountPaid > 0 Then

                If (fee.Assessed) Then
                    MessageBox.Show("This fee has been assessed and cannot be deleted.", "Cannot Delete Fee", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End If

                If (fee.AmountPaid > 0) Then
                    If (fee.AmountOutstanding > 0) Then
                        MessageBox.Show("This fee has already been partially paid and cannot be deleted.", "Cannot Delete Fee", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End If

                    MessageBox.Show("This fee has already been paid and cannot be deleted.", "Cannot Delete Fee", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End If

            End If


            ' The confirmation defaults to No (Button2), so pressing Enter does not delete.
            Dim result As DialogResult = MessageBox.Show("Are you sure you want to delete fee " & fee.ToString() & "?", "Confirm Fee Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

            If result = DialogResult.Yes Then
                ' The fee is detached from payment plans and from its child fees before Delete,
                ' and only then are the collection and the grid reloaded.
                If CaseObject IsNot Nothing Then
                    CaseObject.RemoveCaseFeeFromPaymentPlan(fee)
                Else
                    fee.RemoveFromRelatedPaymentPlans()
                End If

                fee.UnassignRelatedChildCaseFees()

                fee.Delete(True)
                CaseObject.CaseFees.Refresh()
                LoadFG()

                DetermineAutoScrollMinSize()

            End If
        End If

    End Sub

    ' selected a fee group from the list
    Private Sub picAddFeeGroup_Click(sender As Object, e As EventArgs) Handles picAddFeeGroup.Click

        ' Lists the fee groups for the case's court type, sorted by description. The hidden
        ' FeeGroupID column supplies SelectedValue.
        If CurrentUser.Rights.CanAccess("UpdateCaseFees") AndAlso CaseObject IsNot Nothing Then
            Using fLookup As New DradaNo.frmLookup("", Nothing)

                ' set up the data source for the lookup
                Dim fList As cFeeGroups = Globals.FeeGroups.GetByCourtType(Globals.CourtTypes(CaseObject.CourtTypeID))
                fList.Sort("FeeGroupDescription ASC")
                fLookup.DataSource = fList

                ' set up the columns to display
                Dim field As FENRIZAColumnInfo

                field = New FENRIZAColumnInfo("FeeGroupDescription")
                field.Caption = "Description"
                fLookup.LookupControl.GridColumns.Add(field)

                field = New FENRIZAColumnInfo("FeeGroupID")
                fLookup.LookupControl.GridColumns.Add(field)
                fLookup.LookupControl.ValueFieldName = "FeeGroupID"
                field.Hidden = True
                field.ShowOnSearch = False

                fLookup.LookupControl.ShowSearch = True

                If fLookup.ShowDialog = DialogResult.OK Then

                    If (CaseObject.CaseFees.Count > 0 AndAlso MessageBox.Show("This case already contains fees.  Do you want to delete the existing fees?", "Delete Existing Fees", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes) Then

                        Dim fee As cCaseFee = Nothing

                        ' Walking from the end keeps the remaining indexes valid if Delete removes
                        ' items from CaseFees. The Count check that follows relies on deleted fees
                        ' having left the collection. Only unassessed, unpaid fees are deleted.
                        For i As Integer = CaseObject.CaseFees.Count - 1 To 0 Step -1

                            fee = CaseObject.CaseFees.Items(i)
                            If Not fee.Assessed AndAlso fee.AmountPaid = 0 Then
                                fee.Delete(True)
                            End If

                        Next

                        If CaseObject.CaseFees.Count > 0 Then
                            MessageBox.Show("Fees that were assessed or paid could not be deleted.", "Not All Fees Deleted", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If

                    ' The group's fees are added whether or not existing fees were kept or
                    ' deleted.
                    Dim feeGroupID As Integer = CIntFromObj(fLookup.SelectedValue)
                    Dim feeGroup As cFeeGroup = Globals.FeeGroups(feeGroupID)

                    AddFees(feeGroup)

                    LoadFG()

                    DetermineAutoScrollMinSize()

                End If

            End Using

        End If
    End Sub

    ''' <summary>
    ''' Creates and saves one case fee per fee in the group, marked JustAdded so that only those new
    ''' fees get default amounts. Example: a default of 150 sets a fine's BaseFineAmount to 150, and
    ''' sets a non-fine fee's TotalFee to 150 when it needs a base amount to calculate. A default of
    ''' 0 sets fines to 0 and leaves other fees alone. JustAdded is cleared on every fee at the end.
    ''' </summary>
    Private Sub AddFees(ByRef pcFeeGroup As cFeeGroup)

        Try
            ' loop through the child fee options and add the fee if required
            For Each fee As cFee In pcFeeGroup.Fees
                Dim caseFee = CaseObject.CaseFees.CreateNew()
                caseFee.FeeID = fee.FeeID
                caseFee.JustAdded = True
                caseFee.Save()
            Next


            Dim def As cFee = Nothing

            For Each fee As cCaseFee In CaseObject.CaseFees
                If fee.JustAdded Then
                    def = Globals.Fees.GetByFeeID(fee.FeeID)
                    If def.FeeType = FeeTypes.Fine Then
                        ' if there is a default amount on the fee group, set the BaseFineAmount 
                        fee.BaseFineAmount = pcFeeGroup.DefaultBaseFineAmount
                    Else
                        ' set the total amount for the fee
                        If pcFeeGroup.DefaultBaseFineAmount <> 0 AndAlso def.RequiresFeeBaseAmountToCalculate Then
                            fee.TotalFee = pcFeeGroup.DefaultBaseFineAmount
                        End If
                    End If
                End If
            Next

            ' set the fine amount
            For Each fee As cCaseFee In CaseObject.CaseFees
                If fee.JustAdded Then
                    def = Globals.Fees.GetByFeeID(fee.FeeID)
                    If def.FeeType = FeeTypes.Fine Then
                        ' if there is a default amount on the fee group, set the BaseFineAmount 
                        fee.BaseFineAmount = pcFeeGroup.DefaultBaseFineAmount
                    End If
                End If
            Next

            For Each fee As cCaseFee In CaseObject.CaseFees
                fee.JustAdded = False
            Next

            def = Nothing

        Catch ex As Exception
            ' Fees created before an exception stay in the collection, and the error is only
            ' shown.
            ShowError(ex, "")
        End Try

    End Sub

    ''' <summary>
    ''' Checks run in order: the user's right, a branch when the court type uses branches, a case
    ''' event when any level is above 1, then citation validation. The case is accepted only after
    ''' the final Yes, and MoveNext lets the host move to the next case.
    ''' </summary>
    Private Sub btnAccept_Click(sender As Object, e As EventArgs) Handles btnAccept.Click

        'make sure the user has access
        If Not CurrentUser.Rights.CanAccess("AcceptPendingCase") Then
            MessageBox.Show("You do not have permission to accept a pending case.", "Insufficient Permissions", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        If CaseObject IsNot Nothing Then

            If (CaseObject.CourtType IsNot Nothing AndAlso CaseObject.CourtType.UseBranch) Then
                If (cboBranch.SelectedValue IsNot Nothing) Then
                    CaseObject.CountyBranchID = CIntFromObj(cboBranch.SelectedValue)
                Else
                    MessageBox.Show("Please select a county branch!")
                    Return
                End If
            End If

            ' This repeats the condition of CheckForCaseEventRequired, so the label and the button
            ' agree on when an event is required.
            If ChargeCaseEventRequired > 1 _
                OrElse CaseEventRequirement > 1 Then
                If CaseObject.CaseEvents.Count = 0 Then
                    MessageBox.Show("A case event is required.", "Case Event Required", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                End If
            End If

            If Citation IsNot Nothing AndAlso Not ValidateCitation() Then
                Return
            End If

            If MessageBox.Show("Are you sure you want to accept this case?", "Confirm Accept", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                CaseObject.AcceptPendingCase()

                RaiseEvent MoveNext()

            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns True without a prompt when the citation has no problems. Otherwise the messages are
    ''' grouped under their validation key and ordered by level, type and field name, and the result
    ''' is the user's Yes or No. A validation with no fields adds nothing.
    ''' </summary>
    Private Function ValidateCitation() As Boolean

        Dim result As Boolean = True
        Dim cv As cValidation = Nothing
        Dim cvc As New List(Of cValidation)


        If (Citation IsNot Nothing) Then

            cv = Citation.Validate(Nothing, "", False, Nothing)

            If (cv IsNot Nothing) Then
                cvc.Add(cv)
            End If

        End If

        Dim m As New StringBuilder
        If cvc.Count > 0 Then
            For Each v As cValidation In (From x In cvc Order By x.Key Select x).ToList
                If (v.Validations.Count > 0) Then
                    m.AppendLine(v.Key)
                    For Each vf As cValidationField In (From x In v.Validations Order By x.ValidationLevel, x.Type, x.FieldName Select x).ToList()
                        m.AppendLine(String.Format("  {0}", vf.Message))
                    Next
                End If
            Next
        End If

        If m.Length > 0 Then
            result = False
            m.Insert(0, "The following problems are present with this citation:" & vbCrLf)
            m.AppendLine()
            m.AppendLine("Do you wish to proceed anyway?")

            If MessageBox.Show(m.ToString, "Validation Problems", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = System.Windows.Forms.DialogResult.Yes Then
                result = True
            End If
        End If

        Return result

    End Function

    ''' <summary>
    ''' ChargeCaseEventRequired is raised to the highest statute level among the charges only while
    ''' the case has no events. Example: levels 2 and 3 with no events give 3. The label shows when
    ''' any level is above 1 and there are still no events.
    ''' </summary>
    Private Sub CheckForCaseEventRequired()
        ' adjust the accept button and case event label to indicate what is required
        ' presently this will only change from optional to required but not the other
        ' way around

        If CaseObject IsNot Nothing Then

            Dim reqEvents As List(Of cCaseCharge) = CaseObject.CaseCharges.Where(Function(x) (x.CurrentPhaseStatute IsNot Nothing AndAlso x.CurrentPhaseStatute.CaseEventRequired > 1)).ToList()
            If reqEvents.Count > 0 OrElse CaseEventRequirement > 1 Then
                If CaseObject.CaseEvents.Count = 0 Then
                    For Each charge As cCaseCharge In reqEvents

                        If charge.CurrentPhaseStatute.CaseEventRequired > ChargeCaseEventRequired Then
                            ChargeCaseEventRequired = charge.CurrentPhaseStatute.CaseEventRequired
                        End If
                    Next
                End If
            End If

            lblCaseEventRequired.Visible = (ChargeCaseEventRequired > 1 OrElse CaseEventRequirement > 1) AndAlso CaseObject.CaseEvents.Count = 0

        End If

    End Sub

    ''' <summary>
    ''' Highest CaseEventRequired seen on the charges' current phase statutes. btnAccept_Click
    ''' treats any value above 1 as a required event.
    ''' </summary>
    Public Property ChargeCaseEventRequired As Integer = 0

    ' CaseEventRequired should be calculated from the charges, and any entered events.
    ' Charges or Events add additional requirements    
    Public ReadOnly Property CaseEventRequirement As Integer
        Get
            ' Example: speed 2, serious 0 and fatal 3 give 3.
            Return Math.Max(_caseEventRequiredFatal, Math.Max(_caseEventRequiredSpeed, _caseEventRequiredSerious))
        End Get
    End Property

    ''' <summary>
    ''' Each holds the last level reported by the matching citation-grid prompt. They are only wired
    ''' to _ucCitationControl, so the QA grid does not change them.
    ''' </summary>
    Private _caseEventRequiredSpeed As Integer = 0
    Private _caseEventRequiredSerious As Integer = 0
    Private _caseEventRequiredFatal As Integer = 0
    

    ''' <summary>
    ''' Stores the reported level, then re-evaluates the label, so the newest prompt replaces the
    ''' previous speed level.
    ''' </summary>
    Private Sub HandlePromptForEventSpeed(caseEventRequirement As Integer, e As EventArgs) Handles _ucCitationControl.PromptForEventSpeed
        _caseEventRequiredSpeed = caseEventRequirement
        CheckForCaseEventRequired()
    End Sub

    Private Sub HandlePromptForEventSerious(caseEventRequirement As Integer, e As EventArgs) Handles _ucCitationControl.PromptForEventSerious
        _caseEventRequiredSerious = caseEventRequirement
        CheckForCaseEventRequired()
    End Sub

    Private Sub HandlePromptForEventFatal(caseEventRequirement As Integer, e As EventArgs) Handles _ucCitationControl.PromptForEventFatal
        _caseEventRequiredFatal = caseEventRequirement
        CheckForCaseEventRequired()
    End Sub

    ''' <summary>
    ''' The case's judge is preselected when JudgeID is above 0. Each event picked in the dialog is
    ''' scheduled on the case. Events are saved only for a case that already has a CaseID. The label
    ''' is rechecked after the Try, so it runs even when scheduling fails.
    ''' </summary>
    Private Sub lblCaseEventRequired_Click(sender As Object, e As EventArgs) Handles lblCaseEventRequired.Click

        Try

            If CaseObject Is Nothing Then Exit Sub

            Dim scheduleEventFor As cPartyJudge = Nothing
            If CaseObject.JudgeID > 0 Then
                scheduleEventFor = Globals.PartyJudges(CaseObject.JudgeID)
            End If

            Dim ev As cEvent = Nothing

            Using fScheduleEvent As New frmNextEvent2(scheduleEventFor, ev, CaseObject.CourtTypeID, 0, False)

                fScheduleEvent.DisplayMode = frmNextEvent2.eDisplayMode.SelectEvents
                fScheduleEvent.CaseToScheduleEventFor = CaseObject

                If (fScheduleEvent.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then

                    ' schedule the selected case events.
                    For Each ce As cEvent In fScheduleEvent.SelectedEvents
                        CaseObject.ScheduleCaseEvent(ce)
                    Next

                End If
            End Using

            ' save the case events if they have been added (but only if the case already exists in the database).
            If (CaseObject.CaseID > 0) Then
                CaseObject.CaseEvents.Save()
            End If

        Catch ex As Exception
            ShowError(ex, "")
        End Try

        CheckForCaseEventRequired()


    End Sub

#End Region

#Region "Set Citation Control"

    ''' <summary>
    ''' Resolves a template in this order: the statute of the citation's charge (or of CaseCharge),
    ''' then the citation's own TemplateID if that template exists, then the template keyed "UTC".
    ''' Example: statute template 0 and a citation TemplateID of 12 that exists gives 12. A
    ''' ControlName of "ucCitationGrid", compared ignoring case, shows the citation grid, and any
    ''' other name shows the QA grid. Without a charge on either side, the citation grid is shown
    ''' with no template lookup.
    ''' </summary>
    Public Sub SetCitationControl(ByVal pcitation As cCitation)

        Dim tmpCase As cCase = If(pcitation IsNot Nothing, pcitation.ParentCase, Nothing)

        If (pcitation IsNot Nothing AndAlso pcitation.ParentCaseCharge IsNot Nothing) OrElse CaseCharge IsNot Nothing Then

            Dim tmpStatute As cStatute = Nothing
            If (pcitation IsNot Nothing AndAlso pcitation.ParentCaseCharge IsNot Nothing) Then
                tmpStatute = Globals.Statutes.GetByStatuteID(pcitation.ParentCaseCharge.CurrentPhaseStatuteID)
            ElseIf (CaseCharge IsNot Nothing) Then
                tmpStatute = Globals.Statutes.GetByStatuteID(CaseCharge.CurrentPhaseStatuteID)
            End If

            Dim templateid As Integer = 0

            If (tmpStatute IsNot Nothing) Then
                templateid = tmpStatute.TemplateID
            End If

            If (templateid = 0 AndAlso pcitation IsNot Nothing AndAlso pcitation.TemplateID > 0) Then
                Dim t1 As cTemplate = Globals.Templates.Where(Function(x) x.TemplateID = pcitation.TemplateID).FirstOrDefault
                If (t1 IsNot Nothing) Then
                    templateid = pcitation.TemplateID
                End If
            End If

            If (templateid = 0 AndAlso Globals.Templates.GetByTemplateKey("UTC") IsNot Nothing) Then
                templateid = Globals.Templates.GetByTemplateKey("UTC").TemplateID
            End If


            If templateid > 0 Then

                ' The resolved template is written back only to a citation that had none, and an
                ' existing TemplateID is left as it is.
                If (pcitation IsNot Nothing AndAlso pcitation.TemplateID = 0) Then
                    pcitation.TemplateID = templateid
                End If

                Dim template = Globals.Templates(templateid)

                If (template IsNot Nothing) Then

                    _templateid = template.TemplateID
                    If (pcitation IsNot Nothing) Then
                        ' The citation's own highlight wins. Without a citation, the template's
                        ' first highlight is used.
                        _templateHighlightID = pcitation.TemplateHighlightID
                    ElseIf (template.TemplateHighlights.Count > 0) Then
                        _templateHighlightID = template.TemplateHighlights.Items(0).TemplateHighlightID
                    End If

                    If (String.Compare(template.ControlName, "ucCitationGrid", True) = 0) Then

                        ' The citation grid is created once. Later calls swap the citation in and
                        ' call SetRequiredFields so the required fields follow the new citation.
                        If (_ucCitationControl Is Nothing) Then
                            _ucCitationControl = New FENRIZA.Court.CivilTraffic.ucCitationGrid(pcitation)
                            _ucCitationControl.CaseCharge = CaseCharge
                            _ucCitationControl.ParentCase = tmpCase
                            _ucCitationControl.Dock = DockStyle.Fill

                            pnlCitationGrid.Controls.Add(_ucCitationControl)
                        Else
                            _ucCitationControl.Citation = pcitation
                            _ucCitationControl.SetRequiredFields()
                        End If
                        _icitationcontrol = _ucCitationControl
                        _icitationcontrol.CaseCharge = CaseCharge
                        _icitationcontrol.ParentCase = tmpCase
                        If _qaGrid IsNot Nothing Then _qaGrid.Visible = False
                        _ucCitationControl.Visible = True

                    Else

                        ' A new QA grid gets its charge, case, citation, template and source
                        ' objects before RebuildQA runs below.
                        If (_qaGrid Is Nothing) Then
                            _qaGrid = New ucCitationQAGrid()
                            _qaGrid.Dock = DockStyle.Fill
                            pnlCitationGrid.Controls.Add(_qaGrid)
                            _qaGrid.CaseCharge = CaseCharge
                            _qaGrid.ParentCase = tmpCase
                            _qaGrid.Citation = pcitation
                            _qaGrid.TemplateID = template.TemplateID

                            _qaGrid.SourceObjects.Add(pcitation)

                            If (tmpCase IsNot Nothing AndAlso tmpCase.FirstDefendant IsNot Nothing AndAlso tmpCase.FirstDefendant.Party IsNot Nothing) Then
                                _qaGrid.SourceObjects.Add(tmpCase.FirstDefendant.Party)
                                _qaGrid.SourceObjects.Add(tmpCase.FirstDefendant.PrimaryPartyName)
                                _qaGrid.SourceObjects.Add(tmpCase.FirstDefendant.CurrentAddress)
                                _qaGrid.SourceObjects.Add(tmpCase.FirstDefendant.Party.PrimaryPhone)
                            End If

                            If pcitation IsNot Nothing AndAlso pcitation.ParentCaseCharge IsNot Nothing Then
                                _qaGrid.SourceObjects.Add(pcitation.ParentCaseCharge)
                            End If
                        Else
                            _icitationcontrol = _qaGrid
                            _qaGrid.Citation = pcitation
                            ' The setter keeps the source objects when the citation is the same, so
                            ' they are rebuilt here for this citation's case.
                            _qaGrid.SourceObjects.Clear()
                            _qaGrid.SourceObjects.Add(pcitation)
                            _qaGrid.CaseCharge = CaseCharge
                            _qaGrid.ParentCase = tmpCase
                            If (tmpCase IsNot Nothing AndAlso tmpCase.FirstDefendant IsNot Nothing AndAlso tmpCase.FirstDefendant.Party IsNot Nothing) Then
                                _qaGrid.SourceObjects.Add(tmpCase.FirstDefendant.Party)
                                _qaGrid.SourceObjects.Add(tmpCase.FirstDefendant.PrimaryPartyName)
                                _qaGrid.SourceObjects.Add(tmpCase.FirstDefendant.CurrentAddress)
                                _qaGrid.SourceObjects.Add(tmpCase.FirstDefendant.Party.PrimaryPhone)
                            End If

                            If pcitation IsNot Nothing AndAlso pcitation.ParentCaseCharge IsNot Nothing Then
                                _qaGrid.SourceObjects.Add(pcitation.ParentCaseCharge)
                            End If
                        End If

                        ' Rebuilding after the sources are set makes the questions reflect this
                        ' citation, defendant and charge.
                        _qaGrid.RebuildQA()

                        If Not _ucCitationControl Is Nothing Then
                            _ucCitationControl.Visible = False
                        End If
                        _qaGrid.Visible = True
                        _icitationcontrol = _qaGrid

                    End If

                    ' The charge's own parent case replaces the citation's parent case when a
                    ' charge is set.
                    If CaseCharge IsNot Nothing Then
                        _icitationcontrol.ParentCase = CaseCharge.ParentCase
                    End If

                    ' Both grids fill the same panel, so bringing the chosen one to the front
                    ' keeps it on top.
                    _icitationcontrol.BringToFront()

                Else
                    MessageBox.Show("The template assigned to this statute is missing", "Cannot Display Citation", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                MessageBox.Show("This statute does not yet have a template assigned", "Cannot Display Citation", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Else
            ' With no charge to take a template from, the plain citation grid is used, even for a
            ' Nothing citation.
            If _ucCitationControl Is Nothing Then
                _ucCitationControl = New FENRIZA.Court.CivilTraffic.ucCitationGrid(pcitation)
                _ucCitationControl.Dock = DockStyle.Fill
                pnlCitationGrid.Controls.Add(_ucCitationControl)
            End If
            _ucCitationControl.Citation = pcitation
            _icitationcontrol = _ucCitationControl

            If _qaGrid IsNot Nothing Then _qaGrid.Visible = False
            _ucCitationControl.Visible = True

        End If

    End Sub

    ''' <summary>
    ''' Last template and highlight IDs resolved by SetCitationControl. They change only when a
    ''' template is found.
    ''' </summary>
    Private _templateid As Integer = 0
    Private _templateHighlightID As Integer = 0

#End Region

End Class
