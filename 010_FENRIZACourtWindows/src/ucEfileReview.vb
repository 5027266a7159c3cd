' Displays an e-file submission for review. The constructor builds the base control from the
' e-file, opens the case the filing points to and then calls SetupDisplay once. SetupDisplay fills
' the party detail grid, the party and document grids, the docket code combo, the alternate-name
' grid, the date and type labels and the county branch picker. When the court type's presentation
' for the case type flags parcels, it also fills the parcel tab and shows the duplicate-case tab.
' Alternate-name data is kept in three lists that other code reads and sets through public
' properties.
Imports C1.Win.C1FlexGrid
Imports CourtGlobal
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CivilTraffic
Imports Infragistics.Win.UltraWinTabControl

Partial Public Class ucEfileReview
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

    Private WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents lblForeclosureHeader As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Private WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Private WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Private WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Private WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Private WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Private WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Private WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Private WithEvents Label20 As System.Windows.Forms.Label
    Private WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents lblReRecordingsHeader As System.Windows.Forms.Label
    Friend WithEvents UltraTabPageControl3 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl

#Region " Private Variables "
    ''' <summary>
    ''' Set to True at the start of SetupDisplay and back to False at its end, so it is True only
    ''' while the controls are being filled.
    ''' </summary>
    Dim _loading As Boolean
#End Region

#Region " Objects "

    Private WithEvents _searchResults As ucPartyLookup
    ''' <summary>
    ''' Loaded in the constructor from the e-file's CaseID and may be Nothing; SetupDisplay checks
    ''' for Nothing and a CaseID above zero before using it.
    ''' </summary>
    Private _CaseObject As cCase = Nothing

    'Alternate Names List
    Private _altNameEFPidList As List(Of Integer)
    ''' <summary>
    ''' None of the three alternate-name lists is created here, so each stays Nothing until its
    ''' property setter is called.
    ''' </summary>
    Private _altNameList As List(Of cPartyName)
    Private _altNameAddList As List(Of Boolean)
    Public Property AltNameAddList() As List(Of Boolean)
        Get
            Return _altNameAddList
        End Get
        Set(ByVal value As List(Of Boolean))
            _altNameAddList = value
        End Set
    End Property

    Public Property AltNameEFPidList() As List(Of Integer)
        Get
            Return _altNameEFPidList
        End Get
        Set(ByVal value As List(Of Integer))
            _altNameEFPidList = value
        End Set
    End Property

    Public Property AltNameList() As List(Of cPartyName)
        Get
            Return _altNameList
        End Get
        Set(ByVal value As List(Of cPartyName))
            _altNameList = value
        End Set
    End Property

    Private _viewer As ucImage = Nothing
    Private lastTempFileName As String = String.Empty
#End Region

#Region "Properties"

    ''' <summary>
    ''' Becomes True only in SetupDisplay, when the court type's presentation for the e-file's case
    ''' type has EFileParcel set; it decides whether the parcel and duplicates tabs are shown.
    ''' </summary>
    Private _showForeclosureTabs As Boolean = False

    Private _Current_fg_Party As cEfileParty
    Private Property Current_fg_Party() As cEfileParty
        Get
            Return _Current_fg_Party
        End Get
        Set(ByVal value As cEfileParty)
            _Current_fg_Party = value
        End Set
    End Property

    Private allowedDocketCodes As List(Of String) = Nothing

    ''' <summary>
    ''' Returns Nothing instead of throwing when no e-file is attached; Parties follows the same
    ''' rule.
    ''' </summary>
    Private ReadOnly Property Documents() As cEfileDocuments
        Get
            If Me.eFile IsNot Nothing Then Return Me.eFile.EfileDocuments
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property eFile() As cEfile
        Get
            ' The base class holds the item built from the e-file in the constructor, so this cast
            ' recovers the typed cEfile.
            Return CType(Me.ClassObject, cEfile)
        End Get
    End Property
    Private ReadOnly Property Parties() As cEfilePartys
        Get
            If Me.eFile IsNot Nothing Then Return Me.eFile.EfilePartys
            Return Nothing
        End Get
    End Property
    ''' <summary>
    ''' The filing party can be Nothing; SetupDisplay checks FilingParty before showing its name.
    ''' </summary>
    Private ReadOnly Property SubmittedBy() As cParty
        Get
            Return eFile.FilingParty
        End Get
    End Property

#End Region


#Region "Constructor"
    ''' <summary>
    ''' InitializeComponent has to run before SetupDisplay, because SetupDisplay writes to the
    ''' designer's grids and labels. The case is opened before SetupDisplay because the case number,
    ''' style and county branch come from _CaseObject.
    ''' </summary>
    Public Sub New(ByVal pceFile As cEfile)
        MyBase.New(pceFile.ToBaseItem())

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        _CaseObject = Globals.OpenGlobalCase(pceFile.CaseID)
        ' Add any initialization after the InitializeComponent() call.

        SetupDisplay()
    End Sub
#End Region

#Region " Form Handling "

    Private Sub SetupDisplay()
        _loading = True

        ' Row labels are written before SetFgDetailRowVisibility runs, and both run before any
        ' party is shown in the grid.
        InitFgDetail()
        SetFgDetailRowVisibility()

#Region "Populate PartyGrid - LoadGridEfile"
        LoadPartyGrid()

        LoadDocumentsGrid()

        DetermineDocketCodeCombo()
#End Region

        InitFgAlternateNames()

        ' Clearing the selection first means an empty document grid ends with no row selected.
        ' With one fixed row and three rows in all, Count 3 > Fixed 1, so row 1, the first data
        ' row, is selected.
        fgDocs.Row = -1
        If fgDocs.Rows.Count > fgDocs.Rows.Fixed Then
            fgDocs.Row = fgDocs.Rows.Fixed
        End If

        lblSubmissionDate.Text = eFile.SubmissionDateString
        lblAcceptedDate.Text = eFile.AcceptedDateString
        lblRejectedDate.Text = eFile.RejectedDateString
        lblCourtType.Text = eFile.CourtTypeDescription
        lblCaseType.Text = eFile.CaseTypeDescription
        lblPaymentType.Text = eFile.PaymentType

        ' A CourtTypeId of zero or less skips the lookup, so _showForeclosureTabs stays False and
        ' the parcel tabs are hidden. Otherwise the first presentation whose CaseTypeID matches
        ' the e-file's case type is used.
        If eFile.CourtTypeId > 0 Then
            Dim ctPresentation = Globals.CourtTypes(eFile.CourtTypeId).CourtTypePresentations.FirstOrDefault(Function(x) x.CaseTypeID = eFile.CaseTypeId)
            If ctPresentation IsNot Nothing AndAlso ctPresentation.EFileParcel Then
                _showForeclosureTabs = True
            End If
        End If

        If _showForeclosureTabs = False Then
            utc.Tabs.Item("parcel").Visible = False
            utc.Tabs.Item("duplicates").Visible = False
        Else
            ' Set up parcel display
            SetupParcelDisplay()
            ' A new duplicate-case validation control for this e-file is added to the duplicates
            ' tab page.
            UltraTabPageControl3.Controls.Add(New ucDuplicateCaseValidation(eFile))
        End If


        If eFile.FilingParty IsNot Nothing Then
            lblSubmittedBy.Text = eFile.FilingParty.DisplayName
        Else
            lblSubmittedBy.Text = String.Empty
        End If


        chkPaymentWaiver.Checked = eFile.PaymentWaiverRequested

        If _CaseObject IsNot Nothing Then
            If _CaseObject.CaseID > 0 Then
                ' most current case info
                'display case id & name
                Select Case _CaseObject.CaseStatus
                    ' Cases still pending or still in e-file status hide the number and style
                    ' labels, so no provisional values are shown.
                    Case "PEND", "EFILEP"
                        lblCaseNumber.Visible = False
                        lblCaseStyle.Visible = False
                    Case Else
                        lblCaseNumber.Text = _CaseObject.CaseNumber
                        lblCaseStyle.Text = _CaseObject.CaseStyle
                        lblCaseNumber.Visible = True
                        lblCaseStyle.Visible = True
                End Select
                'if new
                If String.Equals(eFile.EfileType, "New", StringComparison.CurrentCultureIgnoreCase) Then
                    'if county branch
                    If _CaseObject.CourtType IsNot Nothing AndAlso _CaseObject.CourtType.UseBranch Then
                        ' The county branch can only be picked for a new filing whose court type
                        ' uses branches; existing filings hide both the combo and its label.
                        cboCountyBranch.DataSource = Globals.CountyBranches
                        cboCountyBranch.DisplayMember = "CountyBranchCode"
                        cboCountyBranch.ValueMember = "CountyBranchID"
                        ' A branch ID of zero means no branch has been set, so the combo is left
                        ' with nothing selected rather than defaulting to the first branch.
                        If _CaseObject.CountyBranchID = 0 Then
                            cboCountyBranch.SelectedIndex = -1
                        Else
                            'Set Case County Branch
                            cboCountyBranch.SelectedValue = _CaseObject.CountyBranchID
                        End If
                        cboCountyBranch.Visible = True
                        lblCountyBranch.Visible = True
                    Else
                        cboCountyBranch.Visible = False
                        lblCountyBranch.Visible = False
                    End If
                Else
                    'existing, don't allow them to change the county branch.
                    cboCountyBranch.Visible = False
                    lblCountyBranch.Visible = False
                End If
            End If
        End If

        '-------------------------------------------------------

        _searchResults = New ucPartyLookup
        ' The party lookup control is created at the end of setup and docked to fill
        ' pnlSearchResults.
        _searchResults.Dock = DockStyle.Fill
        Me.pnlSearchResults.Controls.Add(_searchResults)

        _loading = False
    End Sub

#Region " Form Display "


    ''' <summary>
    ''' The setting decides whether AKAs are shown; when they are hidden, the detail grid is docked
    ''' to fill the space. The type combo list is filled in either case.
    ''' </summary>
    Private Sub InitFgAlternateNames()
        fgAlternateNames.Visible = Globals.Settings.EFileReviewQueueShowPartyAKAs
        'In case user no longer sees grid.
        If fgAlternateNames.Visible = False Then
            Me.fgDetail.Dock = DockStyle.Fill
        End If

        PopulateAlternateNamesTypeComboList()
    End Sub
    Private Sub InitFgDetail()
        With fgDetail
            ' Row indexes run 0 to 12, and SetFgDetailRowVisibility converts these same indexes to
            ' detailRow names, so a label row moved here must match that enum.
            .Rows(0).Item(0) = "Last Or Business Name"
            .Rows(1).Item(0) = "First Name"
            .Rows(2).Item(0) = "Middle Name"
            .Rows(3).Item(0) = "SSN"
            .Rows(4).Item(0) = "Date of Birth"
            .Rows(8).Item(0) = "Address"
            .Rows(9).Item(0) = "Address 2"
            .Rows(10).Item(0) = "City"
            .Rows(11).Item(0) = "State"
            .Rows(12).Item(0) = "Zip"
            .Rows(5).Item(0) = "Email"
            .Rows(6).Item(0) = "Phone"
            .Rows(7).Item(0) = "Service Requested"
        End With

        ' The style is made to hold text and is put on the value column of the Zip, Phone and SSN
        ' rows, so those values are kept as strings and not treated as numbers.
        Dim stString As CellStyle = fg.Styles.Add("string")
        stString.DataType = GetType(String)
        stString.TextAlign = TextAlignEnum.LeftBottom

        fgDetail.SetCellStyle(12, 1, stString)
        fgDetail.SetCellStyle(6, 1, stString)
        fgDetail.SetCellStyle(3, 1, stString)

    End Sub

    ''' <summary>
    ''' Each grid row index is converted to a detailRow value, and its name is looked up as a field
    ''' of tblEfileParty in the field defaults. A row is shown only if a default exists and
    ''' FieldVisible is set. An index with no enum member converts to its digits, and those digits
    ''' are looked up as the field name. With no defaults, or a count of zero, the rows keep their
    ''' designer visibility.
    ''' </summary>
    Private Sub SetFgDetailRowVisibility()

        Dim _tableName As String = "tblEfileParty"
        Dim _fd As cFieldDefaults = Globals.FieldDefaults_GetByTablename(_tableName)
        If _fd IsNot Nothing Then
            If _fd.Count > 0 Then
                For Each c As Row In fgDetail.Rows
                    Dim _row As detailRow = CType(c.Index, detailRow)
                    Dim _ftoString As String = _row.ToString
                    If Not String.IsNullOrEmpty(_ftoString) Then
                        Dim _def As cFieldDefault = _fd.GetByFieldNameFieldTableName(_ftoString, _tableName)
                        If _def IsNot Nothing AndAlso _def.FieldVisible Then
                            c.Visible = True
                        Else
                            c.Visible = False
                        End If
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the first parcel is shown. Subdivision, property type and loan type codes are turned
    ''' into lookup descriptions, and a code with no lookup leaves its label empty.
    ''' </summary>
    Private Sub SetupParcelDisplay()
        Dim filingParcel = eFile.EFileParcels.FirstOrDefault()
        If filingParcel IsNot Nothing Then
            Dim _subdivision = Globals.Lookups.GetByLookupGroupCode("Subdivision", filingParcel.Subdivision)
            Dim _propertyType = Globals.Lookups.GetByLookupGroupCode("PropertyType", filingParcel.PropertyType)
            Dim _loanType = Globals.Lookups.GetByLookupGroupCode("LoanType", filingParcel.LoanType)

            Label42.Text = filingParcel.PropertyAddress
            Label44.Text = filingParcel.PropertyAddress2
            Label46.Text = filingParcel.City
            Label48.Text = filingParcel.State
            Label50.Text = filingParcel.Zip

            Label10.Text = filingParcel.CountyParcelNumber
            Label11.Text = filingParcel.StateParcelNumber
            Label13.Text = If(_subdivision Is Nothing, Nothing, _subdivision.Description)
            Label15.Text = If(_propertyType Is Nothing, Nothing, _propertyType.Description)
            Label17.Text = filingParcel.LegalDescription
            Label19.Text = filingParcel.BreachStatement
            Label21.Text = If(_loanType Is Nothing, Nothing, _loanType.Description)
            Label24.Text = filingParcel.LoanNumber
            ' An InterestRate of 5.25 shows as "5.25%". The two amounts use the current culture's
            ' currency format.
            Label26.Text = filingParcel.InterestRate.ToString & "%"
            Label28.Text = filingParcel.OriginalNoteAmount.ToString("C")
            Label31.Text = filingParcel.UnpaidPrincipalBalance.ToString("C")
            Label33.Text = filingParcel.AttorneyFileNumber
            ' CDate(Nothing) is DateTime.MinValue, so a date that was never set shows as blank
            ' instead of 1/1/0001.
            Label36.Text = If(filingParcel.DateOfDeedOfTrust > CDate(Nothing), filingParcel.DateOfDeedOfTrust.ToShortDateString(), Nothing)
            Label38.Text = filingParcel.ReceptionNumber
            Label40.Text = If(filingParcel.RecordingDate > CDate(Nothing), filingParcel.RecordingDate.ToShortDateString(), Nothing)

            ' Numbers and dates go one per line into two labels in the same order, so line n of
            ' each label belongs to the same re-recording.
            Label52.Text = String.Join(Environment.NewLine, eFile.EFileReRecordings.Select(Function(x) x.ReRecordingNumber).ToArray)
            Label55.Text = String.Join(Environment.NewLine, eFile.EFileReRecordings.Select(Function(x) If(x.ReRecordingDate > CDate(Nothing), x.ReRecordingDate.ToShortDateString(), Nothing)).ToArray)

        End If

    End Sub
#End Region

#End Region


#Region "Populate PartyGrid - LoadGridEfile"

    ''' <summary>
    ''' Lookup descriptions are joined with "|" into the FlexGrid combo list for column 2. For
    ''' example, descriptions A and B give "A|B". If no lookups come back, the column keeps its
    ''' existing combo list.
    ''' </summary>
    Private Sub PopulateAlternateNamesTypeComboList()
        Dim alternateNamesTypes As List(Of cLookup)

        alternateNamesTypes = Globals.Lookups.GetComboList("PartyNameType")
        If alternateNamesTypes IsNot Nothing AndAlso alternateNamesTypes.Count > 0 Then
            Dim tmpTypesList As New List(Of String)
            For Each _l In alternateNamesTypes
                tmpTypesList.Add(_l.Description)
            Next
            fgAlternateNames.Cols(2).ComboList = Join(tmpTypesList.ToArray, "|")
            alternateNamesTypes.Clear()
            alternateNamesTypes = Nothing
            tmpTypesList.Clear()
            tmpTypesList = Nothing
        End If
    End Sub

#End Region

End Class
