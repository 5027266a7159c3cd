''' <summary>
''' Shows one case party as a vertical stack of group controls (names, addresses, phones, dates,
''' attorney, relationships, attributes and similar fields), plus an optional party-image panel.
''' Assigning CaseParty first resolves which party record to show and then runs LoadGrids. LoadGrids
''' builds the group controls once, keyed by prefixed constants, and on every load decides per group
''' whether it is shown, based on party type, case and court settings and saved hide flags. The
''' groups share column widths and read-only state through this class, and their attorney changes
''' surface through AttorneyChanged.
''' </summary>
Public Class ucCasePartiesDetail
    Inherits DradaNo.FENRIZABaseSingleUC
#Region " Constants"
    ''' <summary>
    ''' The two-digit prefix makes the SortedList in CreateKeysList order the groups. LoadGrids
    ''' drops the first two characters to get the control name and the text matched against saved
    ''' layout entries, so "05DOB" gives "DOB".
    ''' </summary>
    Private Const _partyNames As String = "01partynames"
    Private Const _caseAddress As String = "02caseaddress"
    Private Const _partyAddress As String = "03partyaddress"
    Private Const _partyLawFirm As String = "04LawFirm"
    Private Const _dob As String = "05DOB"
    Private Const _dod As String = "06DOD"
    Private Const _dlNumber As String = "07DriversLicenseNumber"
    Private Const _familyCode As String = "08FamilyCode"
    Private Const _partyPhones As String = "09partyphones"
    Private Const _emailAddress As String = "10EmailAddress"
    Private Const _inmateId As String = "11InmateID"
    Private Const _attorney As String = "12attorney"
    Private Const _related As String = "13related"
    Private Const _attributes As String = "14attributes"
#End Region
#Region " Class Level Variables "
    Private WithEvents _caseParty As FENRIZA.Court.Business.cCaseParty = Nothing
    ''' <summary>
    ''' The party actually displayed, set only by SetParty; for restricted parties it can be a
    ''' separately loaded record rather than _caseParty.Party.
    ''' </summary>
    Private WithEvents _party As FENRIZA.Court.Business.cParty = Nothing

    ''' <summary>
    ''' Group controls keyed by the constants above; filled on the first LoadGrids and reused for
    ''' every later CaseParty value.
    ''' </summary>
    Private CreatedControls As New SortedList(Of String, ucCasePartyChildCollection)
    ''' <summary>
    ''' Read once when this control is created, so a later change to the shared
    ''' cParty.FamilyIDActive does not affect this instance.
    ''' </summary>
    Dim FamilyIDActive As Boolean = FENRIZA.Court.Business.cParty.FamilyIDActive
#End Region
#Region " Events "
    Public Event AttorneyChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Passes the child group's sender through unchanged, so listeners can tell which group raised
    ''' the change.
    ''' </summary>
    Private Overloads Sub HandleAttorneyChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent AttorneyChanged(sender, e)
    End Sub
#End Region
#Region " Constructor(s) "
    ''' <summary>
    ''' cp must not be Nothing, because ToBaseItem is called on it first. InitializeComponent has to
    ''' run before CaseParty is assigned, because the setter's LoadGrids adds controls to pnlGroups.
    ''' </summary>
    Public Sub New(ByVal cp As FENRIZA.Court.Business.cCaseParty)
        MyBase.New(cp.ToBaseItem())
        InitializeComponent()
        CaseParty = cp
    End Sub
#End Region
#Region " Properties "
    Public Property CaseParty() As FENRIZA.Court.Business.cCaseParty
        Get
            Return _caseParty
        End Get
        Set(ByVal value As FENRIZA.Court.Business.cCaseParty)
            ' SetParty must run before LoadGrids, because the inmate ID check in LoadGrids reads
            ' Party.
            _caseParty = value
            SetParty()
            Me.LoadGrids()
        End Set
    End Property
    Public ReadOnly Property Party() As FENRIZA.Court.Business.cParty
        Get
            Return _party
        End Get
    End Property
    Public ReadOnly Property CasePartyType() As FENRIZA.Court.Business.cCasePartyType
        Get
            ' Tries the case type's party types first and falls back to the court type's list,
            ' matched by the case's CourtTypeID, only when that gives nothing. The result is
            ' Nothing when no parent case can be reached.
            Dim cpType As FENRIZA.Court.Business.cCasePartyType = Nothing
            If CaseObject IsNot Nothing Then
                If CaseObject.CaseType IsNot Nothing AndAlso CaseObject.CaseType.CasePartyTypes.Count > 0 Then
                    cpType = CaseObject.CaseType.CasePartyTypes.GetByCasePartyType(Me.CaseParty.CasePartyType)
                End If
                If cpType Is Nothing AndAlso CaseObject.CourtType IsNot Nothing AndAlso CaseObject.CourtType.CasePartyTypes.Count > 0 Then
                    cpType = CaseObject.CourtType.CasePartyTypes.GetByCourtTypeIDCasePartyType(CaseObject.CourtTypeID, Me.CaseParty.CasePartyType)
                End If
            End If
            Return cpType
        End Get
    End Property
    Public ReadOnly Property CaseObject() As FENRIZA.Court.Business.cCase
        Get
            ' Walks from the case party through its owning collection up to the case; either
            ' missing link gives Nothing.
            If Me.CaseParty IsNot Nothing AndAlso Me.CaseParty.ParentCaseParties IsNot Nothing Then
                Return Me.CaseParty.ParentCaseParties.ParentCase
            End If
            Return Nothing
        End Get
    End Property
#End Region
#Region " Private Methods "
    ''' <summary>
    ''' Chooses the party record to display: normally the case party's own Party, but for sealed,
    ''' expunged or confidential parties it may be a record reloaded by original ID.
    ''' </summary>
    Private Sub SetParty()
        Me._party = Nothing
        If Me.CaseParty IsNot Nothing Then
            Dim sealed As Boolean = Me.CaseParty.IsSealed()
            Dim expunged As Boolean = Me.CaseParty.IsExpunged()
            Dim confidential As Boolean = Me.CaseParty.IsConfidential()
            ' Sealed outranks expunged, and expunged outranks confidential; a party that is both
            ' sealed and confidential is checked against "AllowViewSealedParty".
            Dim strPerm As String = If(sealed, "AllowViewSealedParty", If(expunged, "AllowViewExpungedParty", If(confidential, "AllowViewConfidentialParty", "")))
            Dim intPartyID As Integer = Me.CaseParty.OriginalPartyID
            If sealed OrElse expunged OrElse confidential Then
                ' Only when the user's rights pass OnlyCanAccess for that right name and an
                ' original party ID exists is a fresh cParty loaded from the database by that ID.
                If Not String.IsNullOrEmpty(strPerm) AndAlso CourtGlobal.CurrentUser.Rights.OnlyCanAccess(strPerm) AndAlso intPartyID > 0 Then
                    Me._party = New FENRIZA.Court.Business.cParty(CourtGlobal.Database, CourtGlobal.Globals)
                    Me._party.Load(intPartyID)
                End If
            End If
            ' Reached for unrestricted parties and for restricted ones where the rights check
            ' failed or OriginalPartyID is 0 or less.
            If Me._party Is Nothing Then
                Me._party = Me.CaseParty.Party
            End If
        End If
    End Sub

#End Region
#Region " Public Methods "
    ''' <summary>
    ''' Does nothing until LoadGrids has created the relationships group.
    ''' </summary>
    Public Sub RefreshPartyRelationships()
        If CreatedControls.ContainsKey(_related) Then
            CreatedControls(_related).RefreshRelatedDropDown()
        End If
    End Sub
#End Region
#Region " Private Sub Routines "
    Private Function CreateKeysList() As SortedList(Of String, System.Type)
        ' A Nothing type marks a single-value field. LoadGrids builds those with the string-name
        ' constructor and does not wire their events.
        Dim list As New SortedList(Of String, System.Type) From {
                    {_partyNames, GetType(FENRIZA.Court.Business.cPartyNames)}, _
                    {_caseAddress, GetType(FENRIZA.Court.Business.cCasePartyAddresses)}, _
                    {_partyAddress, GetType(FENRIZA.Court.Business.cPartyAddresses)}, _
                    {_partyLawFirm, Nothing}, _
                    {_dob, Nothing}, _
                    {_dod, Nothing}, _
                    {_dlNumber, Nothing}, _
                    {_familyCode, Nothing}, _
                    {_partyPhones, GetType(FENRIZA.Court.Business.cPartyPhones)}, _
                    {_emailAddress, GetType(FENRIZA.Court.Business.cCasePartyEmailAddresss)}, _
                    {_inmateId, Nothing}, _
                    {_attorney, GetType(FENRIZA.Court.Business.cCaseParty)}, _
                    {_related, GetType(FENRIZA.Court.Business.cPartyRelationships)}, _
                    {_attributes, GetType(FENRIZA.Court.Business.cCasePartyAttributes)}}
        Return list
    End Function

    Private _loading As Boolean = False
    ''' <summary>
    ''' Creates the group controls on the first call only, then on every call sets each group's
    ''' visibility and case party and sums the visible heights to size the scroll area. It ends by
    ''' refreshing the party-image panel.
    ''' </summary>
    Private Sub LoadGrids()
        Try
            _loading = True
            Me.pnlGroups.SuspendLayout()
            ' Painting and layout stay suspended until the Finally block, so groups are not
            ' redrawn one at a time while their visibility changes.
            CourtGlobal.FreezePainting(Me.pnlGroups, True)

            '********************************************************
            'BUILD OUT GROUPS
            '********************************************************
            Const Padding As Integer = 4
            Dim strkey As String = String.Empty
            Dim key As String = String.Empty
            Dim uc As ucCasePartyChildCollection = Nothing
            Dim kvp As SortedList(Of String, System.Type) = CreateKeysList()
            Dim totalElapsed As Integer
            Dim itemElapsed As Stopwatch
            '********************************************************
            'TOTAL HEIGHT OF ALL CONTROLS UNDER THE GROUPS TO SET SCROLL.
            Dim sngTotalSectionHeight As Integer = 0
            'CREATE ALL CONTROLS.
            Const StartScrollPanel As Integer = 8
            ' Later loads reuse the existing controls, so a different CaseParty only changes their
            ' data and visibility.
            If Me.CreatedControls.Count = 0 Then
                ' Runs in reverse because WinForms docks Top controls from the last added to the
                ' first, so the last added lands on top. Adding "14attributes" first and
                ' "01partynames" last puts the groups in key order from top to bottom.
                For i As Integer = kvp.Keys.Count - 1 To 0 Step -1
                    key = kvp.Keys(i)
                    strkey = key.Substring(2)
                    If Not Me.CreatedControls.ContainsKey(key) Then
                        ' Typed groups get their AttorneyChanged and ColumnResized handlers wired;
                        ' the untyped single-value groups get none.
                        If kvp(key) IsNot Nothing Then
                            uc = New ucCasePartyChildCollection(CaseParty, kvp(key))
                            Me.InitializeCollection(uc)
                            uc.Name = strkey
                            ' Only the names group, at sorted position 0, has Index set here.
                            If i = 0 Then
                                uc.Index = 0
                            End If
                            uc.ReadOnly = Me.ReadOnly
                            Me.CreatedControls.Add(key, uc)
                        Else
                            uc = New ucCasePartyChildCollection(CaseParty, strkey)
                            uc.Name = strkey
                            uc.ReadOnly = Me.ReadOnly
                            Me.CreatedControls.Add(key, uc)
                        End If
                        Me.pnlGroups.Controls.Add(uc)
                        uc.Dock = DockStyle.Top
                    End If
                Next
            End If
            itemElapsed = New Stopwatch
            totalElapsed = 0
            ' Only visible groups add to this total, which sets the scroll height below.
            sngTotalSectionHeight = 0 'reset the height for each tab
            'SET VALUES OF CONTROLS AND DETERMINE HEIGHT
            If Me.CaseParty IsNot Nothing Then
                ' Visits the groups in ascending key order, the same order in which they appear on
                ' screen.
                For Each strKey1 As String In kvp.Keys
                    itemElapsed.Start()
                    If Me.CreatedControls.ContainsKey(strKey1) Then
                        uc = Me.CreatedControls(strKey1)
                        Dim pt As FENRIZA.Court.Business.cPersistText = Nothing
                        Select Case strKey1
                            ' These groups depend only on a saved layout entry for the
                            ' frmCaseInformation party group box. A matching entry flagged Hidden
                            ' hides the group; no entry, or one not hidden, shows it.
                            Case _partyNames, _caseAddress, _partyAddress, _dob, _dlNumber, _emailAddress, _partyPhones 'SINGLE COLUMN
                                pt = CourtGlobal.Globals.PersistTexts.Where(Function(x) x.FormName = "frmCaseInformation" AndAlso x.ElementName.Contains(strKey1.Substring(2, strKey1.Length - 2)) AndAlso x.ParentName = "frmCaseInformation" AndAlso x.ControlName = "ugbPartyType").FirstOrDefault()
                                If pt IsNot Nothing AndAlso pt.Hidden Then
                                    uc.Visible = False
                                Else
                                    ' A group gets the new CaseParty only when it is shown; a
                                    ' hidden group keeps whatever case party it was last given.
                                    uc.CaseParty = CaseParty
                                    uc.Visible = True
                                    sngTotalSectionHeight += uc.Height
                                End If
                            Case _partyLawFirm 'FIELD DOES NOT EXIST BUT A SETTING
                                ' Shown only for attorneys ("ATT") whose party has a default
                                ' parent party ID above 0, and even then only if the saved layout
                                ' does not hide it.
                                If CaseParty IsNot Nothing AndAlso CaseParty.PrimaryPartyType = "ATT" AndAlso CaseParty.Party.DefaultParentPartyID > 0 Then
                                    pt = CourtGlobal.Globals.PersistTexts.Where(Function(x) x.FormName = "frmCaseInformation" AndAlso x.ElementName.Contains(strKey1.Substring(2, strKey1.Length - 2)) AndAlso x.ParentName = "frmCaseInformation" AndAlso x.ControlName = "ugbPartyType").FirstOrDefault()
                                    If pt IsNot Nothing AndAlso pt.Hidden Then
                                        uc.Visible = False
                                    Else
                                        uc.CaseParty = CaseParty
                                        uc.Visible = True
                                        sngTotalSectionHeight += uc.Height
                                    End If
                                Else
                                    uc.Visible = False
                                End If
                            Case _dod 'FIELD DOES NOT EXIST BUT A SETTING
                                ' The length check keeps Substring from throwing. The group shows
                                ' only when the court type's header format starts with "CIVIL" in
                                ' any case, e.g. "Civil Court", and the layout does not hide it.
                                If Not CaseObject Is Nothing AndAlso Not CaseObject.CourtType Is Nothing AndAlso CaseObject.CourtType.CourtTypePresentation.General_HeaderFormat.Length >= 5 AndAlso String.Equals(CaseObject.CourtType.CourtTypePresentation.General_HeaderFormat.Substring(0, 5), "CIVIL", StringComparison.CurrentCultureIgnoreCase) Then
                                    pt = CourtGlobal.Globals.PersistTexts.Where(Function(x) x.FormName = "frmCaseInformation" AndAlso x.ElementName.Contains(strKey1.Substring(2, strKey1.Length - 2)) AndAlso x.ParentName = "frmCaseInformation" AndAlso x.ControlName = "ugbPartyType").FirstOrDefault()
                                    If pt IsNot Nothing AndAlso pt.Hidden Then
                                        uc.Visible = False
                                    Else
                                        uc.CaseParty = CaseParty
                                        uc.Visible = True
                                        sngTotalSectionHeight += uc.Height
                                    End If
                                Else
                                    uc.Visible = False
                                End If
                            Case _familyCode
                                ' Depends only on the flag captured when this control was created,
                                ' not on any layout entry.
                                If FamilyIDActive Then
                                    uc.CaseParty = CaseParty
                                    uc.Visible = True
                                    sngTotalSectionHeight += uc.Height
                                Else
                                    uc.Visible = False
                                End If
                            Case _inmateId
                                ' Needs the Party resolved by SetParty, the ShowPartyInmateID
                                ' setting, and an inmate ID that is not blank after trimming.
                                If Party IsNot Nothing AndAlso CourtGlobal.Globals.Settings.ShowPartyInmateID AndAlso Not String.IsNullOrEmpty(Party.InmateID.Trim()) Then
                                    uc.CaseParty = CaseParty
                                    uc.Visible = True
                                    sngTotalSectionHeight += uc.Height
                                Else
                                    uc.Visible = False
                                End If
                            Case _attorney
                                ' Follows the AllowAttorney flag of the party type found by
                                ' CasePartyType; with no party type found, the group stays hidden.
                                If CasePartyType IsNot Nothing AndAlso CasePartyType.AllowAttorney Then
                                    uc.Visible = True
                                    uc.CaseParty = CaseParty
                                    sngTotalSectionHeight += uc.Height
                                Else
                                    uc.Visible = False
                                End If
                            Case _related
                                ' Judges ("JDG") and attorneys ("ATT") never show relationships;
                                ' other parties show them unless the layout hides them.
                                If CaseParty IsNot Nothing AndAlso CaseParty.PrimaryPartyType <> "JDG" AndAlso CaseParty.PrimaryPartyType <> "ATT" Then
                                    pt = CourtGlobal.Globals.PersistTexts.Where(Function(x) x.FormName = "frmCaseInformation" AndAlso x.ElementName.Contains(strKey1.Substring(2, strKey1.Length - 2)) AndAlso x.ParentName = "frmCaseInformation" AndAlso x.ControlName = "ugbPartyType").FirstOrDefault()
                                    If pt IsNot Nothing AndAlso pt.Hidden Then
                                        uc.Visible = False
                                    Else
                                        uc.CaseParty = CaseParty
                                        uc.Visible = True
                                        sngTotalSectionHeight += uc.Height
                                    End If
                                Else
                                    uc.Visible = False
                                End If
                            Case _attributes
                                ' Needs at least one attribute on the case party and excludes
                                ' judges and attorneys. No layout entry is consulted here.
                                If CaseParty IsNot Nothing AndAlso CaseParty.CasePartyAttributes.Count > 0 AndAlso CaseParty.PrimaryPartyType <> "JDG" AndAlso CaseParty.PrimaryPartyType <> "ATT" Then
                                    uc.Visible = True
                                    uc.CaseParty = CaseParty
                                    sngTotalSectionHeight += uc.Height
                                Else
                                    uc.Visible = False
                                End If
                        End Select
                    End If
                    itemElapsed.Stop()
                    totalElapsed += itemElapsed.Elapsed.Milliseconds
                    itemElapsed.Reset()
                Next
            Else
                ' With no case party, every created group is hidden and the scroll height stays 0.
                For Each strkey1 As String In kvp.Keys
                    If Me.CreatedControls.ContainsKey(strkey1) Then
                        uc = Me.CreatedControls(strkey1)
                        uc.Visible = False
                    End If
                Next
            End If
            Me.AutoScroll = True
            ' Adds a 50-pixel margin to the summed heights; visible groups of 100, 80 and 60
            ' pixels give a minimum scroll height of 290.
            Me.AutoScrollMinSize = New Size(Me.Width, sngTotalSectionHeight + 50)
            itemElapsed.Start()
            Me.DisplayPartyImages()
            itemElapsed.Stop()
            totalElapsed += itemElapsed.Elapsed.Milliseconds

        Finally
            ' Runs even when a group throws, so painting and layout are always restored and
            ' _loading is cleared.
            _loading = False
            CourtGlobal.FreezePainting(Me.pnlGroups, False)
            Me.pnlGroups.ResumeLayout()
        End Try
    End Sub
    Private Sub InitializeCollection(ByVal uc As ucCasePartyChildCollection)
        ' Removing before adding keeps a handler from being attached twice if this is called again
        ' for the same control.
        RemoveHandler uc.AttorneyChanged, AddressOf HandleAttorneyChanged
        AddHandler uc.AttorneyChanged, AddressOf HandleAttorneyChanged
        RemoveHandler uc.ColumnResized, AddressOf HandleColumnResized
        AddHandler uc.ColumnResized, AddressOf HandleColumnResized
    End Sub
    ''' <summary>
    ''' Applies a resized column width to column col of every group's grid, including the one that
    ''' raised it, so all groups stay aligned.
    ''' </summary>
    Private Sub HandleColumnResized(ByVal width As Integer, ByVal col As Integer)
        'pass the column width and column index to all controls
        For Each key As String In CreatedControls.Keys
            CreatedControls(key).fg.Cols(col).WidthDisplay = width
        Next
    End Sub

    ''' <summary>
    ''' Pushes this control's ReadOnly state to every created group, matching the value each
    ''' received when it was built.
    ''' </summary>
    Private Sub ucCasePartiesDetail_ReadOnlyChanged(sender As Object, e As System.EventArgs) Handles Me.ReadOnlyChanged
        For Each key As String In CreatedControls.Keys
            CreatedControls(key).ReadOnly = Me.ReadOnly
        Next
    End Sub

    ''' <summary>
    ''' Shows the image panel only for a case party that has a Party and an empty PrimaryPartyType,
    ''' that belongs to a collection, and whose court type enables party images. In every other case
    ''' the panel is hidden. closegroupbox controls whether the panel opens collapsed.
    ''' </summary>
    Private Sub DisplayPartyImages(Optional ByVal closegroupbox As Boolean = True)
        With Me
            If .CaseParty IsNot Nothing AndAlso .CaseParty.Party IsNot Nothing AndAlso String.IsNullOrEmpty(.CaseParty.PrimaryPartyType) Then
                If .CaseParty.ParentCollection IsNot Nothing AndAlso .CaseObject IsNot Nothing AndAlso .CaseObject.CourtType IsNot Nothing AndAlso .CaseObject.CourtType.CourtTypePresentation.PartyImages Then
                    .PartyImageControl.Party = .CaseParty.Party

                    ' Picks the image tied to this case first, then the first image with CaseID 0,
                    ' and if neither exists, a new unsaved image carrying this case's and party's
                    ' IDs.
                    Dim cpi As FENRIZA.Court.Business.cPartyImage = Nothing
                    'see if there is one for this case, otherwise use the first one
                    If .CaseParty.Party.PartyImages.GetByCaseID(Me.CaseParty.CaseID) IsNot Nothing Then
                        cpi = .CaseParty.Party.PartyImages.GetByCaseID(Me.CaseParty.CaseID)
                    Else
                        For Each imgitem As FENRIZA.Court.Business.cPartyImage In Me.CaseParty.Party.PartyImages
                            If imgitem.CaseID = 0 Then
                                cpi = imgitem
                                Exit For
                            End If
                        Next
                        If cpi Is Nothing Then
                            cpi = New FENRIZA.Court.Business.cPartyImage(CourtGlobal.Database, CourtGlobal.Globals)
                            cpi.CaseID = Me.CaseParty.CaseID
                            cpi.PartyID = Me.CaseParty.PartyID
                        End If
                    End If

                    .PartyImageControl.CurrentPartyImage = cpi
                    ' The default True opens the panel collapsed; after an image is added,
                    ' DisplayPartyImages(False) opens it expanded.
                    .ugbPartyImages.Expanded = Not closegroupbox
                    .ugbPartyImages.Visible = True
                    .PartyImageControl.ShowAddRemoveTools = True
                    ' Leaving here skips the hide that is reached when any of the conditions above
                    ' fails.
                    Exit Sub
                End If
            End If

            .ugbPartyImages.Visible = False
        End With

    End Sub

    ''' <summary>
    ''' Treats sender as the new cPartyImage. The image is added to Me.Party's collection, which may
    ''' be the reloaded party, while DisplayPartyImages reads CaseParty.Party.
    ''' </summary>
    Private Sub PartyImageControl_AddNewPartyImage(ByVal sender As Object, ByVal e As System.EventArgs) Handles PartyImageControl.AddNewPartyImage
        ' An image whose PartyImageID is already in the collection is ignored, so there is no
        ' duplicate add and no redisplay.
        If Not Me.Party.PartyImages.Contains((TryCast(sender, FENRIZA.Court.Business.cPartyImage)).PartyImageID) Then
            Me.Party.PartyImages.Add(TryCast(sender, FENRIZA.Court.Business.cPartyImage))
            DisplayPartyImages(False)
        End If
    End Sub
#End Region


End Class
