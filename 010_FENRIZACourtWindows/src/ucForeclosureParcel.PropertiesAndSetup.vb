' Binds a foreclosure/parcel user control to a case. Assigning CaseObject saves the outgoing case
' and, if the instance changed, runs SetupDisplay. SetupDisplay loads the first parcel and
' foreclosure, finds or creates the deed-of-trust recording, then fills county, grids,
' compliances, legal buttons, breaches, publisher and address defaults. The FATT party's parent ID
' must be computed before InitBreaches and CheckForDefaultPublisher read it. The _Loading flag is
' raised for the whole setup and cleared in a Finally block.
Imports FENRIZA.DradaNo
Imports FENRIZA.Court.Business
Imports C1.Win.C1FlexGrid
Imports FENRIZA.SharedRemoting
Imports CourtGlobal


Partial Public Class ucForeclosureParcel
    Inherits DradaNo.FENRIZABaseSingleUC

    ''' <summary>
    ''' The base control receives the case's base item. CaseObject is assigned only after
    ''' InitializeComponent because its setter runs SetupDisplay, which touches the designer's
    ''' controls.
    ''' </summary>
    Public Sub New(ByVal pCase As cCase)
        MyBase.New(pCase.ToBaseItem())
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.CaseObject = pCase
    End Sub
#Region "Private Properties"

    ''' <summary>
    ''' Declared WithEvents so Handles clauses can react to events raised by the current case.
    ''' </summary>
    Private WithEvents _case As cCase = Nothing
    Private _fgReRecordLoading As Boolean = False
    Private _fgPublicationsLoading As Boolean = False
    Private _fgBankruptciesLoading As Boolean = False
    ''' <summary>
    ''' Record document type code that identifies a deed of trust. InitDeedOfTrust sets it and falls
    ''' back to "DOT" when the lookup is missing.
    ''' </summary>
    Private _DOTDocType As String = String.Empty
    ''' <summary>
    ''' True only while SetupDisplay runs.
    ''' </summary>
    Private _Loading As Boolean = False
    ''' <summary>
    ''' Zero means no FATT party was found. Breaches and publisher defaults are then skipped.
    ''' </summary>
    Private _FATTPartyID As Integer = 0

#End Region

#Region "PublicProperties"

    Public Property CaseObject() As cCase
        Get
            Return _case
        End Get
        Set(ByVal value As cCase)
            ' The outgoing case is saved even when the same instance is reassigned. In that case
            ' it is saved but the display is not rebuilt.
            If _case IsNot Nothing Then
                _case.Save()
            End If
            If _case IsNot value Then
                _case = value
                SetupDisplay()
            End If
        End Set
    End Property

    Public Property CaseForeclosure() As cCaseForeclosure
        Get
            Return _CaseForeclosure
        End Get
        Set(ByVal value As cCaseForeclosure)
            _CaseForeclosure = value
        End Set
    End Property

    Public Property CaseParcel() As cCaseParcel
        Get
            Return _CaseParcel
        End Get
        Set(ByVal value As cCaseParcel)
            _CaseParcel = value
        End Set
    End Property

    ''' <summary>
    ''' Never Nothing after SetupDisplay, because InitDeedOfTrust creates and saves a recording when
    ''' none exists.
    ''' </summary>
    Public Property DeedOfTrust() As cCaseRecording
        Get
            Return _DeedOfTrust
        End Get
        Set(ByVal value As cCaseRecording)
            _DeedOfTrust = value
        End Set
    End Property

    Private Property SelectedReRecordDOT() As cCaseRecording
        Get
            Return _SelectedReRecordDOT
        End Get
        Set(ByVal value As cCaseRecording)
            _SelectedReRecordDOT = value
        End Set
    End Property

    Private Property SelectedPublication() As cCasePublication
        Get
            Return _SelectedPublication
        End Get
        Set(ByVal value As cCasePublication)
            _SelectedPublication = value
        End Set
    End Property

    Private Property SelectedBankruptcy() As cCaseBankruptcy
        Get
            Return _SelectedBankruptcy
        End Get
        Set(ByVal value As cCaseBankruptcy)
            _SelectedBankruptcy = value
        End Set
    End Property

    Public Property FATTPartyID() As Integer
        Get
            Return _FATTPartyID
        End Get
        Set(ByVal value As Integer)
            _FATTPartyID = value
        End Set
    End Property
#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Order matters. InitProperties supplies the parcel and foreclosure that later steps read, and
    ''' CheckToSetFATTPartyID must precede InitBreaches and CheckForDefaultPublisher.
    ''' </summary>
    Private Sub SetupDisplay()
        Try
            _Loading = True
            InitProperties()
            InitCountySelection()
            RefreshFgReRecording()
            RefreshFgBankruptcies()
            InitUcCompliances()
            InitLegalButtons()
            SetSizing()
            CheckToSetFATTPartyID()
            InitBreaches()
            CheckForDefaultPublisher()
            CheckToSetForeclosureAddressFields()
            SetReadOnlyForControls()
            FenrizaClassAssigner1.ReloadAll()
            ' Called with event-handler arguments, passing this control as sender and no event
            ' args.
            SetTotalBidDue(Me, Nothing)
            DisplayCOPHolder()
        Finally
            ' Clears the flag even if a setup step throws.
            _Loading = False
        End Try
    End Sub

    Private Sub CheckToSetFATTPartyID()
        ' Reset first so a case without a FATT party does not keep the previous case's ID.
        FATTPartyID = 0
        If CaseObject IsNot Nothing AndAlso CaseObject.CaseParties IsNot Nothing Then
            Dim fattParty As cCaseParty = CaseObject.CaseParties.GetByCasePartyType("FATT")

            If fattParty IsNot Nothing Then
                ' Stores the party's default parent party ID, not the FATT party's own ID.
                FATTPartyID = fattParty.Party.DefaultParentPartyID
            End If
        End If
    End Sub

    Private Sub InitBreaches()
        ' Cleared before refilling so switching cases does not accumulate breaches from the
        ' previous case.
        If cboBreachStatement.Items.Count > 0 Then
            cboBreachStatement.Items.Clear()
        End If

        If FATTPartyID > 0 Then
            Dim b() As cBreach = (From x In Globals.Breaches _
                                  Where x.PartyID = FATTPartyID).ToArray()
            cboBreachStatement.Items.AddRange(b)
        End If
    End Sub

    Private Sub CheckForDefaultPublisher()
        ' Only fills an unset publisher (ID <= 0). For example, with PublisherPartyID 0 and a
        ' parent agency ID of 57, the publisher becomes 57, the foreclosure is saved, and a
        ' publisher case party may be added.
        If FATTPartyID > 0 AndAlso CaseForeclosure IsNot Nothing AndAlso CaseForeclosure.PublisherPartyID <= 0 Then
            ' A positive FATTPartyID means CheckToSetFATTPartyID already found CaseParties
            ' non-null during this setup.
            Dim fattParty As cCaseParty = CaseObject.CaseParties.GetByCasePartyType("FATT")

            If fattParty IsNot Nothing AndAlso fattParty.Party IsNot Nothing AndAlso fattParty.Party.DefaultParentParty IsNot Nothing AndAlso fattParty.Party.DefaultParentParty.AgencyID > 0 Then
                CaseForeclosure.PublisherPartyID = fattParty.Party.DefaultParentParty.AgencyID
                CaseForeclosure.Save()
                CheckToAddPublisherCaseParty(CaseForeclosure.PublisherPartyID)
            End If
        End If
    End Sub

    Private Sub CheckToSetForeclosureAddressFields()
        ' Runs only when the parcel has no full address. It copies the grantor's current address
        ' into the property fields, without saving here.
        If CaseParcel IsNot Nothing AndAlso String.IsNullOrEmpty(CaseParcel.FullAddress) Then
            Dim cpGrantor As cCaseParty = CaseObject.CaseParties.GetByCasePartyType("GRANTOR")

            If cpGrantor IsNot Nothing AndAlso cpGrantor.Party IsNot Nothing Then
                Dim paAddress As cPartyAddress = cpGrantor.Party.CurrentAddress

                If paAddress IsNot Nothing Then
                    CaseParcel.PropertyAddress1 = paAddress.Address1
                    CaseParcel.PropertyAddress2 = paAddress.Address2
                    CaseParcel.PropertyCity = paAddress.City
                    CaseParcel.PropertyState = paAddress.State
                    CaseParcel.PropertyZip = paAddress.Zip
                End If
            End If
        End If

    End Sub

    Private Sub InitUcCompliances()
        ' Created only on the first setup. Later SetupDisplay calls keep the instance that was
        ' built with the earlier case.
        If _ucCompliances Is Nothing Then
            _ucCompliances = New ucGeneralCompliances(CaseObject)
            _ucCompliances.ReadOnly = Me.ReadOnly
            _ucCompliances.Dock = DockStyle.Fill

            pnlPublishDates.Controls.Add(_ucCompliances)
        End If
    End Sub

    ''' <summary>
    ''' Each edit button is enabled exactly when the control is not read-only.
    ''' </summary>
    Private Sub SetReadOnlyForControls()
        Me.btnAddReRecord.Enabled = Not Me.ReadOnly
        Me.btnDeleteReRecord.Enabled = Not Me.ReadOnly
        Me.btnAddBankruptcy.Enabled = Not Me.ReadOnly
        Me.btnDeleteBankruptcy.Enabled = Not Me.ReadOnly
        Me.btnUpload.Enabled = Not Me.ReadOnly
        Me.btnClearLegal.Enabled = Not Me.ReadOnly
    End Sub

    Private Sub InitProperties()
        ' Dereferences _case, so SetupDisplay must only run after a non-null case is assigned.
        Me.ClassObject = _case.ToBaseItem
        _CaseParcel = Nothing
        _CaseForeclosure = Nothing

        ' Only the first parcel and first foreclosure of the case are used. Both stay Nothing when
        ' the collections are missing or empty.
        If CaseObject.CaseParcels IsNot Nothing AndAlso CaseObject.CaseParcels.Count > 0 Then
            _CaseParcel = CaseObject.CaseParcels.FirstOrDefault()
        End If

        If CaseObject.CaseForeclosures IsNot Nothing AndAlso CaseObject.CaseForeclosures.Count > 0 Then
            _CaseForeclosure = CaseObject.CaseForeclosures.FirstOrDefault()
        End If

        InitDeedOfTrust()
    End Sub

    Private Sub InitLegalButtons()
        ' When a legal docket exists, the typed description is locked and the upload button
        ' becomes a replace action.
        Dim dd As cCaseDocket = GetLegalDocket()
        If dd IsNot Nothing Then
            tbLegalDescription.Enabled = False
            btnViewLegal.Visible = True
            btnClearLegal.Visible = True
            btnUpload.Text = "Replace"

        Else
            btnViewLegal.Visible = False
            tbLegalDescription.Enabled = True
            btnClearLegal.Visible = False
            btnUpload.Text = "Upload"
        End If
    End Sub

    Private Sub InitCountySelection()
        ' Applies the configured default only to parcels whose CountyID is unset. A default value
        ' of "12" gives CountyID 12, while a non-numeric default is ignored.
        If _CaseParcel IsNot Nothing AndAlso _CaseParcel.CountyID <= 0 Then
            Dim fdCountyID As cFieldDefault = Globals.FieldDefaults_GetByTableNameFieldName("tblCaseParcel", "CountyID")

            If fdCountyID IsNot Nothing AndAlso Not String.IsNullOrEmpty(fdCountyID.DefaultValue) Then
                If IsNumeric(fdCountyID.DefaultValue) Then
                    _CaseParcel.CountyID = CType(fdCountyID.DefaultValue, Integer)
                End If
            End If
        End If
    End Sub

    Private Sub InitDeedOfTrust()
        Dim lkupDOT As cLookup = Globals.Lookups.GetByLookupGroupLookupKey("RecordDocumentType", "deedoftrust")
        _DOTDocType = "DOT"
        If lkupDOT IsNot Nothing Then
            _DOTDocType = lkupDOT.Code
        End If
        ' Picks the first deed of trust that has not been re-recorded, matched on the resolved
        ' document type code.
        _DeedOfTrust = (From r In CaseObject.CaseRecordings _
                            Where r.RecordDocumentType = _DOTDocType And Not r.ReRecorded).FirstOrDefault()

        ' When none exists, a new recording is created with the DOT type and saved, so DeedOfTrust
        ' is always set afterwards.
        If _DeedOfTrust Is Nothing Then
            _DeedOfTrust = CaseObject.CaseRecordings.CreateNew()
            _DeedOfTrust.RecordDocumentType = _DOTDocType
            _DeedOfTrust.Save()
        End If
    End Sub
#End Region

End Class
