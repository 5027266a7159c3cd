' Shows one case party's details in a C1FlexGrid as stacked sections (names, addresses, dates,
' contact data, attorneys and relationships) and lets the user edit attorneys, relationships and
' the family code in place. Assigning CaseParty stores the object and calls BindData, which resets
' the grid to its header row and appends each section. Each data row keeps its source object in
' UserData, and the StartEdit, BeforeEdit, AfterEdit and KeyDown handlers branch on that object's
' type. fg_SelChange turns the selected row into CurrentCaseParty, which the edit, delete and
' context-menu handlers act on. Attorney changes are saved through the case object and announced
' with AttorneyChanged, and a lookup text box is used as the grid's cell editor for attorney and
' judge names.
Imports FENRIZA.Court.Business
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.SharedRemoting

''' <summary>
''' Stores the bound case party in the base class's ClassObject; grid rows reference business
''' objects directly, so edits change and save those objects.
''' </summary>
Public Class myCasePartyDetail
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC
    ''' <summary>
    ''' These values (0, 1, 2) are compared directly against e.Col. Their order must match the
    ''' column order in fg.ColumnInfo.
    ''' </summary>
    Enum GridColumns
        ''' <summary>
        ''' PartyDetail is column 0, which fg_AfterEdit reads by index for relationship rows;
        ''' elsewhere the grid addresses the same columns by the keys "PartyDetail", "Type" and
        ''' "OtherInformation".
        ''' </summary>
        PartyDetail
        PartyType
        OtherInfomration
    End Enum
    ''' <summary>
    ''' Named grid styles built once by CreateStyles: a bold header style, two alternating item
    ''' styles and two silver-text styles for the "Add ..." placeholder rows.
    ''' </summary>
    Private _headerStyle As CellStyle
    Private _itemStyleA As CellStyle
    Private _itemStyleB As CellStyle
    Private _addAttorneyA As CellStyle
    Private _addAttorneyB As CellStyle
    ''' <summary>
    ''' The case party the selected row acts on: an attorney row's cCaseParty, or the bound
    ''' CaseParty for any other row; set only by fg_SelChange.
    ''' </summary>
    Private _currentCaseParty As cCaseParty
    ''' <summary>
    ''' True while BindData adds rows, so fg_SelChange ignores the selection changes those additions
    ''' cause.
    ''' </summary>
    Private _loading As Boolean


    ''' <summary>
    ''' Builds the designer controls and grid styles; the grid stays empty until the CaseParty
    ''' property is assigned.
    ''' </summary>
    Public Sub New(ByVal caseParty As cCaseParty)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        CreateStyles()
    End Sub


    ''' <summary>
    ''' One lookup text box reused as the custom cell editor for attorney and judge name cells;
    ''' InitializeAttorneyEditor reconfigures it before each edit, and its value is a PartyID that
    ''' fg_AfterEdit reads back.
    ''' </summary>
    Private WithEvents ttbCourtAttorneyAndJudgeEditor As New FENRIZAIndTranslatedTextBox

    ''' <summary>
    ''' Walks from the bound case party up through its owning CaseParties collection to the case; a
    ''' Nothing CaseParty or ParentCaseParties makes this throw.
    ''' </summary>
    Public ReadOnly Property CaseObject() As cCase
        Get
            Return CaseParty.ParentCaseParties.ParentCase
        End Get
    End Property

    ''' <summary>
    ''' Resolves the type definition for the bound party's type code, first from the case type and,
    ''' when that yields nothing, from the court type, both keyed by the case's CourtTypeID. Returns
    ''' Nothing when the case is missing or neither source defines the code, and reading
    ''' FilingParty, RespondingParty or AllowAttorney on that result throws.
    ''' </summary>
    Public ReadOnly Property CasePartyType() As cCasePartyType
        Get
            Dim cpt As cCasePartyType = Nothing
            If Not CaseObject Is Nothing Then
                If Not CaseObject.CaseType Is Nothing Then
                    ' An empty collection skips the lookup; cpt then stays Nothing and the
                    ' court-type fallback below runs.
                    If DirectCast(CaseObject.CaseType, cBaseCaseType).CasePartyTypes.Count() > 0 Then
                        cpt = DirectCast(CaseObject.CaseType, cBaseCaseType).CasePartyTypes.GetByCourtTypeIDCasePartyType(CaseObject.CourtTypeID, CaseParty.CasePartyType)
                    End If
                End If
                If cpt Is Nothing Then
                    'Case Party Types are defined in the Court Type, not Case Type.  Must check both!
                    If Not CaseObject.CourtType Is Nothing Then
                        If CaseObject.CourtType.CasePartyTypes.Count() > 0 Then
                            cpt = CaseObject.CourtType.CasePartyTypes.GetByCourtTypeIDCasePartyType(CaseObject.CourtTypeID, CaseParty.CasePartyType)
                        End If
                    End If
                End If
            End If
            Return cpt
        End Get
    End Property

    ''' <summary>
    ''' Assigning this property is what loads the control: the value becomes ClassObject and
    ''' BindData rebuilds every grid section from it.
    ''' </summary>
    Public Property [CaseParty]() As cCaseParty
        Get
            Return ClassObject
        End Get
        Set(ByVal value As cCaseParty)
            ClassObject = value
            BindData()
        End Set
    End Property
    Private Property [CurrentCaseParty]() As cCaseParty
        Get
            Return _currentCaseParty
        End Get
        Set(ByVal value As cCaseParty)
            _currentCaseParty = value
        End Set
    End Property
    ''' <summary>
    ''' Picks which party record to show. A sealed or expunged case party gets its original party
    ''' loaded from the database when the user passes OnlyCanAccess for AllowViewSealedParty or
    ''' AllowViewExpungedParty and OriginalPartyID is positive; every other case, including a denied
    ''' right, falls back to CaseParty.Party. Sealed is checked first when both flags are set, and
    ''' each read of the property repeats the load.
    ''' </summary>
    Private ReadOnly Property [Party]() As cParty
        Get
            Dim password As String = ""
            Dim partyOriginalPartyID As Integer
            Dim partySealed As Boolean
            Dim partyExpunged As Boolean

            partySealed = CaseParty.IsSealed
            partyExpunged = CaseParty.IsExpunged

            If partySealed Then
                password = "AllowViewSealedParty"
            ElseIf partyExpunged Then
                password = "AllowViewExpungedParty"
            Else
                password = ""
            End If
            partyOriginalPartyID = CaseParty.OriginalPartyID

            Dim p As cParty = Nothing
            If partySealed OrElse partyExpunged Then
                If Not String.IsNullOrEmpty(password) Then
                    If CourtGlobal.CurrentUser.Rights.OnlyCanAccess(password) AndAlso partyOriginalPartyID > 0 Then
                        p = New cParty(CourtGlobal.Database, CourtGlobal.Globals)
                        p.Load(partyOriginalPartyID)
                    End If
                End If
            End If
            If p Is Nothing Then
                p = CaseParty.Party
            End If
            Return p
        End Get
    End Property

    ''' <summary>
    ''' Raised after an attorney is removed, assigned, activated, deactivated or made primary; the
    ''' remove and assign paths raise it after CaseObject.Save.
    ''' </summary>
    Public Event AttorneyChanged As EventHandler

    ''' <summary>
    ''' Rebuilds the grid from scratch: Rows.Count = 1 keeps only the header row, then sections are
    ''' appended in a fixed order. AddCategoryRow decides whether to insert a spacer from the
    ''' current row count, so both the reset and the order shape the layout.
    ''' </summary>
    Private Sub BindData()
        _loading = True

        fg.Rows.Count = 1
        ' Only for layouts with an OtherInformation column: the "..." combo list makes C1FlexGrid
        ' draw an ellipsis button in those cells that raises CellButtonClick, shown with the edit
        ' icon; fg_SelChange decides per cell whether editing is allowed.
        If fg.Cols.Contains("OtherInformation") Then
            fg.AllowEditing = True
            fg.Cols("OtherInformation").AllowEditing = True
            fg.Cols("OtherInformation").ComboList = "..."
            fg.CellButtonImage = My.Resources.Menu_Edit_16
        End If
        DisplayPartyNames()
        DisplayCaseAddresses()
        DisplayPartyAddresses()
        DisplayDOB()
        DisplayDLNumber()
        DisplayFamilyCode()
        DisplayPartyPhoneNumbers()
        DisplayPartyEmail()
        DisplayOtherInformation()
        ' Attorneys need the case party to be in a collection and its type definition to allow
        ' attorneys; otherwise the section and its Add row are omitted.
        If Not CaseParty.ParentCollection Is Nothing AndAlso Not CasePartyType Is Nothing AndAlso CasePartyType.AllowAttorney Then
            DisplayPartyAttorneys()
        End If
        ' Judge and attorney parties get no relationships section.
        If CaseParty.PrimaryPartyType <> "JDG" And CaseParty.PrimaryPartyType <> "ATT" Then
            DisplayRelatedParties()
        End If
        ' True leaves the image panel collapsed after every rebind.
        DisplayPartyImages(True)

        _loading = False
        ' Runs after _loading is cleared so a SelChange from this selection updates
        ' CurrentCaseParty instead of being ignored.
        fg.Select(0, 0)
    End Sub

#Region " Display Methods "

    ''' <summary>
    ''' Appends a section header row whose every cell holds the section name and its icon, with
    ''' merging allowed so the text can span the row. A 12-pixel blank spacer goes first only when
    ''' the grid has more than two rows. Example: after the reset Rows.Count is 1, so the first
    ''' header gets no spacer; if that section adds no items, Count is 2 and the next header gets
    ''' none either; once a data row exists Count is 3 and a spacer precedes the header.
    ''' </summary>
    Private Sub AddCategoryRow(ByVal sectionName As String)
        If fg.Rows.Count > 2 Then
            Dim rowX As Row = fg.Rows.Add
            rowX.AllowMerging = True
            rowX.Height = 12
            For colndx As Integer = 0 To fg.Cols.Count - 1
                rowX(colndx) = ""
            Next
            rowX.AllowEditing = False
        End If

        Dim r As Row = fg.Rows.Add
        r.AllowMerging = True
        r.Style = _headerStyle

        ' The image is fetched once and set on every cell of the header row.
        Dim CategoryImage As Image = GetCategoryImage(sectionName)
        For colndx As Integer = 0 To fg.Cols.Count - 1
            r(colndx) = sectionName
            fg.SetCellImage(r.Index, colndx, CategoryImage)
        Next
        r.AllowEditing = False
    End Sub

    ''' <summary>
    ''' Shows the image panel only for a party with a blank PrimaryPartyType, in a collection, whose
    ''' court type presentation enables party images; otherwise the panel is hidden. The image
    ''' chosen is, in order: the party's image for this case, the first image with CaseID 0, or a
    ''' new unsaved cPartyImage preset with this case and party IDs. closegroupbox True leaves the
    ''' group box collapsed and False expands it.
    ''' </summary>
    Private Sub DisplayPartyImages(Optional ByVal closegroupbox As Boolean = True)
        If Not CaseParty Is Nothing AndAlso Not CaseParty.Party Is Nothing AndAlso String.IsNullOrEmpty(CaseParty.PrimaryPartyType) Then
            If Not Me.CaseParty.ParentCollection Is Nothing Then
                If DirectCast(Me.CaseObject.CourtType.CourtTypePresentation, cBaseCourtTypePresentation).PartyImages Then
                    ' Uses Party, so a permitted user sees the original party's images for a
                    ' sealed or expunged case party.
                    PartyImageControl.Party = Party
                    Dim pi As cPartyImage = Nothing
                    If Not Party.PartyImages.GetByCaseID(CaseParty.CaseID) Is Nothing Then
                        pi = CType(Party.PartyImages.GetByCaseID(CaseParty.CaseID), cPartyImage)
                    Else
                        For Each pin As cPartyImage In Party.PartyImages
                            If pin.CaseID = 0 Then
                                pi = pin
                                Exit For
                            End If
                        Next
                        If pi Is Nothing Then
                            pi = New cPartyImage(CourtGlobal.Database, CourtGlobal.Globals)
                            pi.CaseID = CaseParty.CaseID
                            pi.PartyID = CaseParty.PartyID
                        End If
                    End If
                    PartyImageControl.CurrentPartyImage = pi

                    ugbPartyImages.Expanded = Not closegroupbox
                    Me.ugbPartyImages.Visible = True
                    PartyImageControl.ShowAddRemoveTools = True
                    Return
                End If
            End If
        End If

        Me.ugbPartyImages.Visible = False
    End Sub

    ''' <summary>
    ''' Lists every non-legal name as an AKA row. itemCount toggles 0, 1, 0 to alternate styles A
    ''' and B, the same banding used in every list section.
    ''' </summary>
    Private Sub DisplayPartyNames()
        AddCategoryRow("AKA's")

        Dim itemCount As Integer = 0
        For Each pn As cPartyName In Party.PartyNames
            If pn.PartyNameType <> PartyNameTypes.Legal Then
                Dim r As Row = fg.Rows.Add
                r.UserData = pn
                If itemCount = 0 Then
                    r.Style = _itemStyleA
                    itemCount = 1
                Else
                    r.Style = _itemStyleB
                    itemCount = 0
                End If
                r("PartyDetail") = pn.DisplayName
                ' The Type cell shows the description from the PartyNameType lookup group, or
                ' stays empty when the code has no entry there.
                If CourtGlobal.Globals.Lookups.GetByCodeLookupGroup(pn.PartyNameType.ToString(), "PartyNameType") IsNot Nothing Then
                    r("Type") = CType(CourtGlobal.Globals.Lookups.GetByCodeLookupGroup(pn.PartyNameType.ToString(), "PartyNameType"), FENRIZA.Court.Business.cBaseLookup).Description
                Else
                    r("Type") = String.Empty
                End If
                ' The "(Modified <date> By <user>)" audit text is built this way in most sections
                ' from the record's ModifyDate and ModifiedByDisplayName.
                r("OtherInformation") = "(Modified " & pn.ModifyDate.ToString & " By " & pn.ModifiedByDisplayName & ")"

                ' Rows are read-only by default; only the family code, attorney and relationship
                ' rows are made editable.
                r.AllowEditing = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' The DOB header always appears, but the date row only when the case party is in a collection.
    ''' A date equal to Nothing (the default Date value) shows blank. A DOD section follows only
    ''' when the court type's General_HeaderFormat begins with "CIVIL", ignoring case.
    ''' </summary>
    Private Sub DisplayDOB()
        AddCategoryRow("DOB")
        If Not CaseParty.ParentCollection Is Nothing Then
            Dim r As Row = fg.Rows.Add
            r.Style = _itemStyleA
            If Party.DOB = Nothing Then
                r("PartyDetail") = ""
            Else
                r("PartyDetail") = Party.DOB.ToShortDateString
            End If
            r("OtherInformation") = "(Modified " & Party.ModifyDate.ToString & " By " & Party.ModifiedByDisplayName & ")"
            r.AllowEditing = False
            ' The length test is needed because Substring(0, 5) throws on shorter strings: "Civil
            ' Probate" passes, while "CRIM" fails the length test and skips the DOD section.
            If CaseObject.CourtType.CourtTypePresentation.General_HeaderFormat.Length >= 5 AndAlso String.Equals(CaseObject.CourtType.CourtTypePresentation.General_HeaderFormat.Substring(0, 5), "CIVIL", StringComparison.CurrentCultureIgnoreCase) Then
                AddCategoryRow("DOD")
                Dim rDOD As Row = fg.Rows.Add
                rDOD.Style = _itemStyleA
                If Party.DOD = Nothing Then
                    rDOD("PartyDetail") = ""
                Else
                    rDOD("PartyDetail") = Party.DOD.ToShortDateString
                End If
                ' The DOD row shows the party's ModifyDate, the same audit source as the DOB row.
                rDOD("OtherInformation") = "(Modified " & Party.ModifyDate.ToString & " By " & Party.ModifiedByDisplayName & ")"
                rDOD.AllowEditing = False
            End If

        End If
    End Sub

    ''' <summary>
    ''' Shows at most one address: the list is sorted newest first by ModifyDate and the loop
    ''' returns after the first address that passes the visibility rules. Entries whose PartyAddress
    ''' is Nothing are skipped.
    ''' </summary>
    Private Sub DisplayCaseAddresses()
        AddCategoryRow("CASE PARTY ADDRESS")

        Dim itemCount As Integer = 0
        CaseParty.CasePartyAddresses.Sort("ModifyDate DESC")
        For Each pa As cCasePartyAddress In CaseParty.CasePartyAddresses
            If pa.PartyAddress IsNot Nothing Then
                Dim doDisplay As Boolean = False
                ' With UpdateOtherCasePartyAddresses off, only addresses created within this case
                ' qualify. With it on, an address qualifies when that right is undefined, is
                ' granted, or the address was created in this case. Confidential addresses also
                ' require ViewConfidentialAddress.
                If Not CourtGlobal.Settings.UpdateOtherCasePartyAddresses Then
                    doDisplay = Me.CaseObject.CaseID = pa.PartyAddress.CreatedWithinCaseID
                Else
                    doDisplay = Not CourtGlobal.Rights.Exists("UpdateOtherCasePartyAddresses") OrElse CourtGlobal.Rights.CanAccess("UpdateOtherCasePartyAddresses") OrElse Me.CaseObject.CaseID = pa.PartyAddress.CreatedWithinCaseID
                End If
                doDisplay = doDisplay AndAlso (Not pa.PartyAddress.Confidential OrElse (pa.PartyAddress.Confidential AndAlso CourtGlobal.Globals.Database.CurrentUser.Rights.CanAccess("ViewConfidentialAddress")))
                If doDisplay Then
                    Dim r As Row = fg.Rows.Add
                    r.UserData = pa
                    If itemCount = 0 Then
                        r.Style = _itemStyleA
                        itemCount = 1
                    Else
                        r.Style = _itemStyleB
                        itemCount = 0
                    End If
                    r("PartyDetail") = pa.DisplayAddress.Trim
                    r("OtherInformation") = "(Modified " & pa.ModifyDate.ToString & " By " & pa.ModifiedByDisplayName & ")"
                    r.AllowEditing = False
                    Return
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same visibility rules as the case address section, but lists every qualifying party address
    ''' newest first, and only when the case party is in a collection.
    ''' </summary>
    Private Sub DisplayPartyAddresses()
        AddCategoryRow("PARTY ADDRESSES")

        If Not CaseParty.ParentCollection Is Nothing Then

            Dim itemCount As Integer = 0
            Party.PartyAddresses.Sort("ModifyDate DESC")
            For Each pa As cPartyAddress In Party.PartyAddresses
                Dim doDisplay As Boolean = False
                If Not CourtGlobal.Settings.UpdateOtherCasePartyAddresses Then
                    doDisplay = Me.CaseObject.CaseID = pa.CreatedWithinCaseID
                Else
                    doDisplay = Not CourtGlobal.Rights.Exists("UpdateOtherCasePartyAddresses") OrElse CourtGlobal.Rights.CanAccess("UpdateOtherCasePartyAddresses") OrElse Me.CaseObject.CaseID = pa.CreatedWithinCaseID
                End If
                doDisplay = doDisplay AndAlso (Not pa.Confidential OrElse (pa.Confidential AndAlso CourtGlobal.Globals.Database.CurrentUser.Rights.CanAccess("ViewConfidentialAddress")))
                If doDisplay Then
                    Dim r As Row = fg.Rows.Add
                    r.UserData = pa
                    If itemCount = 0 Then
                        r.Style = _itemStyleA
                        itemCount = 1
                    Else
                        r.Style = _itemStyleB
                        itemCount = 0
                    End If
                    r("PartyDetail") = pa.DisplayAddress.Trim
                    ' The address type plus a confidentiality tag, trimmed so a public entry loses
                    ' the trailing space: a confidential "HOME" gives "HOME (Confidential)" and a
                    ' public one gives "HOME".
                    r("Type") = String.Format("{0} {1}", pa.AddressType.Trim, CStr(IIf(pa.Confidential, "(Confidential)", ""))).Trim
                    r("OtherInformation") = "(Modified " & pa.ModifyDate.ToString & " By " & pa.ModifiedByDisplayName & ")"
                    r.AllowEditing = False
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Always adds one row. The detail reads "(state) number", so state "TX" and number "123" give
    ''' "(TX) 123". When both are blank the text is "() ", which trims to "()", and the audit text
    ''' is left empty.
    ''' </summary>
    Private Sub DisplayDLNumber()
        AddCategoryRow("DRIVERS LICENSE NUMBER")

        Dim r As Row = fg.Rows.Add
        r.Style = _itemStyleA
        r("PartyDetail") = String.Format("({0}) {1}", Party.DriversLicenseState.Trim, Party.DriversLicenseNumber.Trim)
        r("OtherInformation") = If(r("PartyDetail").ToString.Trim = "()", "", "(Modified " & Party.ModifyDate.ToString & " By " & Party.ModifiedByDisplayName & ")")
        r.AllowEditing = False
    End Sub

    ''' <summary>
    ''' Shown only when the shared cParty.FamilyIDActive flag is set. The row is tagged with the
    ''' string "FamilyCode" instead of an object, which is what lets fg_StartEdit and fg_BeforeEdit
    ''' allow the edit and lets fg_AfterEdit save the value to the party.
    ''' </summary>
    Private Sub DisplayFamilyCode()
        If cParty.FamilyIDActive Then
            AddCategoryRow("FAMILY ID")

            Dim r As Row = fg.Rows.Add
            r.Style = _itemStyleA
            r("PartyDetail") = Party.FamilyCode
            r.UserData = "FamilyCode"
            r("OtherInformation") = If(r("PartyDetail").ToString.Trim = "()", "", "(Modified " & Party.ModifyDate.ToString & " By " & Party.ModifiedByDisplayName & ")")
            r.AllowEditing = True
        End If
    End Sub

    ''' <summary>
    ''' One row is always added; the audit text appears only when an email address is present.
    ''' </summary>
    Private Sub DisplayPartyEmail()
        AddCategoryRow("EMAIL ADDRESS")

        Dim r As Row = fg.Rows.Add
        r.Style = _itemStyleA
        r("PartyDetail") = Party.EMailAddress
        r("OtherInformation") = If(String.IsNullOrEmpty(Party.EMailAddress), "", "(Modified " & Party.ModifyDate.ToString & " By " & Party.ModifiedByDisplayName & ")")
        r.AllowEditing = False
    End Sub

    ''' <summary>
    ''' One read-only row per phone, with no filtering; each row keeps its cPartyPhone in UserData.
    ''' </summary>
    Private Sub DisplayPartyPhoneNumbers()
        AddCategoryRow("PARTY PHONE NUMBERS")

        Dim itemCount As Integer = 0
        For Each pp As cPartyPhone In Party.PartyPhones
            Dim r As Row = fg.Rows.Add
            r.UserData = pp
            If itemCount = 0 Then
                r.Style = _itemStyleA
                itemCount = 1
            Else
                r.Style = _itemStyleB
                itemCount = 0
            End If
            r("PartyDetail") = pp.PhoneNumber
            r("Type") = pp.PhoneType.Trim
            r("OtherInformation") = "(Modified " & pp.ModifyDate.ToString & " By " & pp.ModifiedByDisplayName & ")"
            r.AllowEditing = False
        Next
    End Sub

    ''' <summary>
    ''' Lists the case party's attorneys, skipping deactivated ones unless
    ''' CasePartiesShowInactiveAttorneys is on, and ends with an "Add Attorney" placeholder row.
    ''' Each row keeps its cCaseParty in UserData, so fg_SelChange makes it current and edits go
    ''' through the attorney branches of the edit handlers.
    ''' </summary>
    Private Sub DisplayPartyAttorneys()
        AddCategoryRow("ATTORNEYS")

        Dim itemCount As Integer = 0
        Dim pattern As String = "{0} : {1}"
        Dim partyName As String = String.Empty
        Dim partyAddress As String = String.Empty
        For Each cp As cCaseParty In CaseParty.Attorneys
            If CourtGlobal.Settings.CasePartiesShowInactiveAttorneys OrElse cp.DeactivateDate = Nothing Then
                Dim r As Row = fg.Rows.Add
                r.UserData = cp
                If itemCount = 0 Then
                    r.Style = _itemStyleA
                    itemCount = 1
                Else
                    r.Style = _itemStyleB
                    itemCount = 0
                End If
                ' DisplayName and CurrentAddress are read under Try so a failure blanks that part
                ' of the cell instead of stopping BindData; both variables are reassigned on every
                ' pass, so no value carries over from the previous attorney.
                Try
                    partyName = cp.DisplayName
                Catch ex As Exception
                    partyName = ""
                End Try
                Try
                    If cp.CurrentAddress Is Nothing Then
                        partyAddress = ""
                    Else
                        partyAddress = cp.CurrentAddress.DisplayAddress
                    End If
                Catch ex As Exception
                    partyAddress = ""
                End Try

                ' The detail reads "name : address"; an attorney without an address ends in " : ".
                r("PartyDetail") = String.Format(pattern, partyName.Trim, partyAddress.Trim)
                ' Type gets the CasePartySubType lookup description plus a trailing space, or
                ' stays empty when the code has no lookup.
                Dim lkup As cLookup = CourtGlobal.Globals.Lookups.GetByCode(cp.CasePartySubType, "CasePartySubType")
                Dim prefix As String = String.Empty
                Dim middle As String = String.Empty
                Dim suffix As String = String.Empty
                If lkup IsNot Nothing Then
                    prefix = lkup.Description.Trim & " "
                End If
                If cp.DeactivateDate <> Nothing Then
                    middle = String.Format("(Deactivated {0}) ", cp.DeactivateDate.ToShortDateString)
                End If
                ' OtherInformation puts the appointed note (CasePartyAttorneyAppointedText with
                ' CreateDate) before the deactivation note, each ending in a space that the final
                ' Trim removes. An attorney with neither date gets an empty cell, which
                ' fg_SelChange treats as not editable.
                If cp.CreateDate <> Nothing Then
                    suffix = String.Format("({0} {1}) ", CourtGlobal.Globals.Settings.CasePartyAttorneyAppointedText, cp.CreateDate.ToShortDateString)
                End If
                r("Type") = prefix
                r("OtherInformation") = String.Format("{0}{1}", suffix, middle).Trim

                r.AllowEditing = True
                lkup = Nothing
            End If
        Next
        ' Placeholder: an unsaved ATT case party with no database or globals, SuppressDirty on,
        ' parented to this case party and case. fg_AfterEdit treats a row with PartyID 0 and
        ' SuppressDirty set as this placeholder and creates a real attorney record from it.
        Dim newAttorneyCaseParty As New cCaseParty(Nothing, Nothing)
        newAttorneyCaseParty.SuppressDirty = True
        newAttorneyCaseParty.ParentCasePartyID = CaseParty.CasePartyID
        newAttorneyCaseParty.CasePartyType = "ATT"
        newAttorneyCaseParty.CaseID = CaseObject.CaseID
        Dim rAddAttorney As Row = fg.Rows.Add
        rAddAttorney.UserData = newAttorneyCaseParty
        rAddAttorney("PartyDetail") = "Add Attorney (Enter Attorney Code)"
        ' The placeholder continues the banding: itemCount 0 (no rows, or the last row used B)
        ' gives the A style.
        If itemCount = 0 Then
            rAddAttorney.Style = _addAttorneyA
            itemCount = 1
        Else
            rAddAttorney.Style = _addAttorneyB
            itemCount = 0
        End If
    End Sub

    ''' <summary>
    ''' Adds the OTHER section with the inmate ID only when ShowPartyInmateID is on and the ID is
    ''' non-blank. It reads CaseParty.Party rather than Party, so the sealed-party substitution does
    ''' not apply here.
    ''' </summary>
    Private Sub DisplayOtherInformation()
        If CourtGlobal.Globals.Settings.ShowPartyInmateID AndAlso Not CaseParty Is Nothing AndAlso Not CaseParty.Party Is Nothing AndAlso Not String.IsNullOrEmpty(CaseParty.Party.InmateID.Trim) Then
            AddCategoryRow("OTHER")

            Dim otherListForLabels As String = String.Empty

            Dim r As Row = fg.Rows.Add
            r.UserData = CaseParty.Party
            r.Style = _itemStyleA
            r("Type") = "Inmate ID"
            r("PartyDetail") = CaseParty.Party.InmateID
            r.AllowEditing = False
        End If
    End Sub

    ''' <summary>
    ''' Lists this party's relationships sorted by RelationshipType. Each row holds the relationship
    ''' and shows the related party's name (looked up by RelatedCasePartyID among the case's
    ''' parties), the upper-cased type and the audit text. A placeholder relationship with only
    ''' CasePartyID set ends the list, and fg_AfterEdit links it when a name is picked.
    ''' </summary>
    Private Sub DisplayRelatedParties()
        AddCategoryRow("RELATIONSHIPS")

        If Not CaseParty.ParentCollection Is Nothing Then
            Dim itemCount As Integer = 0
            Dim partyName As String = String.Empty
            Dim cp As cCaseParty
            Dim cpr As cCasePartyRelationship
            CaseParty.CasePartyRelationshipsByCasePartyID.Sort("RelationshipType")
            For Each cpr In CaseParty.CasePartyRelationshipsByCasePartyID
                cp = CaseParty.ParentCaseParties(cpr.RelatedCasePartyID)
                Dim r As Row = fg.Rows.Add
                r.UserData = cpr
                If itemCount = 0 Then
                    r.Style = _itemStyleA
                    itemCount = 1
                Else
                    r.Style = _itemStyleB
                    itemCount = 0
                End If
                ' Under Try, so a related party missing from ParentCaseParties (cp Nothing) or a
                ' failing DisplayName shows a blank name instead of stopping the rebuild.
                Try
                    partyName = cp.DisplayName
                Catch ex As Exception
                    partyName = ""
                End Try
                r("PartyDetail") = partyName.Trim
                r("Type") = cpr.RelationshipType.ToUpper.Trim
                r("OtherInformation") = "(Modified " & cpr.ModifyDate.ToString & " By " & cpr.ModifiedByDisplayName & ")"

                r.AllowEditing = True
            Next
            Dim relationship As New cCasePartyRelationship(Nothing, Nothing)
            relationship.SuppressDirty = True
            relationship.CasePartyID = CaseParty.CasePartyID
            Dim rAddRelationship As Row = fg.Rows.Add
            rAddRelationship.UserData = relationship
            rAddRelationship("PartyDetail") = "Add Relationship (Select Case Party)"
            ' The combo list is set for the whole column here and refreshed in fg_StartEdit and
            ' fg_BeforeEdit for relationship rows, so it offers the case parties not yet related
            ' to this one.
            fg.Cols("PartyDetail").ComboList = GetCasePartyComboBox()
            If itemCount = 0 Then
                ' The relationship placeholder reuses the add-attorney styles.
                rAddRelationship.Style = _addAttorneyA
                itemCount = 1
            Else
                rAddRelationship.Style = _addAttorneyB
                itemCount = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Appends an untagged empty row once the grid holds more than its header row; untagged rows
    ''' map to the bound CaseParty in fg_SelChange.
    ''' </summary>
    Private Sub AddBlankRow()
        If fg.Rows.Count > 1 Then
            Dim rowX As Row = fg.Rows.Add
            rowX.UserData = Nothing
            For colndx As Integer = 0 To fg.Cols.Count - 1
                rowX(colndx) = ""
            Next
        End If
    End Sub

    ''' <summary>
    ''' Maps a section name to its 16-pixel icon; the names must match the strings passed to
    ''' AddCategoryRow exactly. Sections not listed (DOD, FAMILY ID, EMAIL ADDRESS, OTHER) keep the
    ''' blank 16×16 bitmap.
    ''' </summary>
    Private Function GetCategoryImage(ByVal code As String) As Image
        ' unless changed, default to a blank image
        Dim x As Image = New Bitmap(16, 16)
        Select Case code
            Case "RELATIONSHIPS"
                x = My.Resources.UserGroupHome_16
            Case "ATTORNEYS"
                x = My.Resources.party_attorney_16
            Case "PARTY PHONE NUMBERS"
                x = My.Resources.party_phone_16
            Case "DRIVERS LICENSE NUMBER"
                x = My.Resources.D6_16
            Case "PARTY ADDRESSES"
                x = My.Resources.party_home_16
            Case "CASE PARTY ADDRESS"
                x = My.Resources.party_home_16
            Case "DOB"
                x = My.Resources.Calendar2_16
            Case "AKA's"
                x = My.Resources.party_other_16
        End Select
        Return x
    End Function

    ''' <summary>
    ''' Registers the five named styles in the grid's style collection and configures them. Item
    ''' styles A and B differ only in background (white and AliceBlue), which gives the banding. The
    ''' two add-row styles are identical silver-on-white, so placeholder rows look the same
    ''' whichever parity they get.
    ''' </summary>
    Private Sub CreateStyles()
        _headerStyle = CType(fg.Styles.Add("HeaderStyle"), CellStyle)
        _itemStyleA = CType(fg.Styles.Add("ItemStyleA"), CellStyle)
        _itemStyleB = CType(fg.Styles.Add("ItemStyleB"), CellStyle)
        _addAttorneyA = CType(fg.Styles.Add("AddAttorneyA"), CellStyle)
        _addAttorneyB = CType(fg.Styles.Add("AddAttorneyB"), CellStyle)

        With _headerStyle
            .Font = New Font("Tahoma", 8, FontStyle.Bold)
            .ForeColor = Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
            .ImageAlign = ImageAlignEnum.LeftCenter
            .ImageSpacing = 5
            .BackgroundImage = My.Resources.gridPartiesHeader
            .BackgroundImageLayout = ImageAlignEnum.TileStretch
        End With
        With _itemStyleA
            .BackColor = Color.White
            .Border.Color = Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
            .Border.Direction = BorderDirEnum.Vertical
            .Border.Style = BorderStyleEnum.Dotted
            .Border.Width = 1
        End With
        With _itemStyleB
            .BackColor = System.Drawing.Color.AliceBlue
            .Border.Color = Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
            .Border.Direction = BorderDirEnum.Vertical
            .Border.Style = BorderStyleEnum.Dotted
            .Border.Width = 1
        End With
        With _addAttorneyA
            .Font = New Font("Tahoma", 8, FontStyle.Regular)
            .ForeColor = Color.Silver
            .BackColor = Color.White
            .Border.Color = Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
            .Border.Direction = BorderDirEnum.Vertical
            .Border.Style = BorderStyleEnum.Dotted
            .Border.Width = 1
        End With
        With _addAttorneyB
            .Font = New Font("Tahoma", 8, FontStyle.Regular)
            .ForeColor = Color.Silver
            .BackColor = Color.White
            .Border.Color = Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
            .Border.Direction = BorderDirEnum.Vertical
            .Border.Style = BorderStyleEnum.Dotted
            .Border.Width = 1
        End With
    End Sub

#End Region


    ''' <summary>
    ''' Delete and the configured lookup key act on the selected row. Delete on an attorney row
    ''' removes the attorney after a permission check and confirmation, and Delete on a relationship
    ''' row removes it together with its reciprocal. The lookup key opens the attorney search for
    ''' attorney rows.
    ''' </summary>
    Private Sub fg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fg.KeyDown
        If e.KeyCode = Keys.Delete Then
            If Not CurrentCaseParty Is Nothing AndAlso CurrentCaseParty.CasePartyType = "ATT" Then
                If Not CourtGlobal.CurrentUser.Rights.CanUpdate("AccessPartyType_" & CurrentCaseParty.PrimaryPartyType) Then
                    MessageBox.Show("You do not have permission to modify case attorneys", "Insufficient Permissions", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                If MessageBox.Show("Are you sure you want to remove " & CurrentCaseParty.DisplayName & " from the case?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    ' The PartyID is captured before Delete so the case's plaintiff or defendant
                    ' attorney can be compared with the removed attorney afterwards.
                    Dim partyID As Integer = CurrentCaseParty.PartyID
                    CurrentCaseParty.Delete(True)
                    ' Keeps the case header consistent. When no attorneys remain and this party is
                    ' the first plaintiff or defendant, that side's attorney ID is cleared.
                    ' Otherwise, if the removed attorney was the side's attorney, the first
                    ' remaining one takes its place: removing attorney 42 while Attorneys still
                    ' lists 57 sets PlaintiffAttorneyID to 57.
                    If CaseParty.Attorneys.Count = 0 Then
                        If CasePartyType.FilingParty Then
                            If CaseObject.FirstPlaintiffID = CaseParty.PartyID Then
                                CaseObject.PlaintiffAttorneyID = 0
                            End If
                        ElseIf CasePartyType.RespondingParty Then
                            If CaseObject.FirstDefendantID = CaseParty.PartyID Then
                                CaseObject.DefendantAttorneyID = 0
                            End If
                        End If
                    Else
                        If CasePartyType.FilingParty Then
                            If CaseObject.PlaintiffAttorneyID = partyID Then
                                CaseObject.PlaintiffAttorneyID = CaseParty.Attorneys(0).PartyID
                            End If
                        ElseIf CasePartyType.RespondingParty Then
                            If CaseObject.DefendantAttorneyID = partyID Then
                                CaseObject.DefendantAttorneyID = CaseParty.Attorneys(0).PartyID
                            End If
                        End If
                    End If
                    CaseObject.Save()
                    RaiseEvent AttorneyChanged(sender, EventArgs.Empty)
                End If
            ElseIf TypeOf fg.Rows(fg.Row).UserData Is cCasePartyRelationship Then
                If MessageBox.Show("Are you sure you want to remove relationship?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    Dim r As cCasePartyRelationship = CType(fg.Rows(fg.Row).UserData, cCasePartyRelationship)
                    Dim originalRelatedParty As cCaseParty = CaseParty.ParentCaseParties(r.RelatedCasePartyID)
                    Dim originalRelationship As cCasePartyRelationship = Nothing
                    For Each rel As cCasePartyRelationship In originalRelatedParty.CasePartyRelationshipsByCasePartyID
                        If rel.RelatedCasePartyID = CaseParty.CasePartyID Then
                            originalRelationship = rel
                            Exit For
                        End If
                    Next
                    If Not originalRelationship Is Nothing Then
                        originalRelatedParty.CasePartyRelationshipsByCasePartyID.Remove(originalRelationship)
                        originalRelationship.Delete(True)
                    End If
                    CaseParty.CasePartyRelationshipsByCasePartyID.Remove(r)
                    r.Delete(True)
                    BindData()
                End If
            End If
        End If

        ' The lookup path starts editing and triggers the editor's lookup as if clicked, which
        ' reaches LookupRequestedBeforeForm and the search dialog. The chosen value is then
        ' written to the current cell, and fg_AfterEdit is called directly with that row and
        ' column so the attorney assignment runs.
        If e.KeyCode = CourtGlobal.CourtKeys.DoLookup Then
            If Not CurrentCaseParty Is Nothing AndAlso CurrentCaseParty.CasePartyType = "ATT" Then
                If Not CourtGlobal.CurrentUser.Rights.CanUpdate("AccessPartyType_" & CurrentCaseParty.PrimaryPartyType) Then
                    MessageBox.Show("You do not have permission to modify case attorneys", "Insufficient Permissions", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                fg.StartEditing()
                ttbCourtAttorneyAndJudgeEditor.HandleLookupClick(sender, EventArgs.Empty)

                Dim rce As New RowColEventArgs(fg.Row, fg.Col)
                fg.Rows(fg.Row)(fg.Col) = ttbCourtAttorneyAndJudgeEditor.Value
                fg_AfterEdit(fg, rce)

            End If
        End If
    End Sub

#Region " Event Processors "
    ''' <summary>
    ''' Decides per row kind which cells may enter edit mode. Relationship rows load the party-name
    ''' or relationship-type combo list. Rows of the bound party allow only string-tagged detail
    ''' cells, which is the family code. Attorney rows allow the type column and, for ATT or JDG
    ''' parties, the name column with the lookup editor; everything else is cancelled.
    ''' </summary>
    Private Sub fg_StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.StartEdit
        If TypeOf fg.Rows(fg.Row).UserData Is cCasePartyRelationship Then
            Select Case e.Col
                Case GridColumns.PartyDetail ' <-- Party Detail Name
                    Dim r As Row = fg.Rows(e.Row)
                    If Not TypeOf (r.UserData) Is String Then
                        fg.Cols("PartyDetail").ComboList = GetCasePartyComboBox()
                    End If
                Case GridColumns.PartyType ' <-- Relationship to Case Party
                    fg.Cols(GridColumns.PartyType).ComboList = myCaseParties.GetRelationshipTypeComboList()
            End Select
        ElseIf CurrentCaseParty Is CaseParty Then
            Select Case e.Col
                Case GridColumns.PartyDetail ' <-- Party Detail Name
                    Dim r As Row = fg.Rows(e.Row)
                    If Not TypeOf (r.UserData) Is String Then
                        e.Cancel = True
                    End If
                Case Else
                    e.Cancel = True
            End Select
        Else
            Select Case e.Col
                Case GridColumns.PartyType ' <-- Attorney Type
                Case GridColumns.PartyDetail ' <-- Attorney Name
                    Dim cpt As String = ""
                    ' The placeholder has no Party yet, so it is treated as an attorney and can
                    ' receive the lookup editor.
                    If CurrentCaseParty.Party Is Nothing Then
                        cpt = "ATT"
                    Else
                        cpt = CurrentCaseParty.Party.PrimaryPartyType
                    End If
                    ' Only attorney or judge parties get the lookup editor; other case-party rows
                    ' cancel the name edit.
                    If cpt = "ATT" OrElse cpt = "JDG" Then
                        InitializeAttorneyEditor()
                        fg.Editor = ttbCourtAttorneyAndJudgeEditor
                    Else
                        e.Cancel = True
                    End If
                Case Else
                    e.Cancel = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Sets combo lists just before the editor opens. Relationship rows get the current list of
    ''' unrelated parties, the family-code cell has its list cleared so it edits as free text, and
    ''' attorney type cells get subtype choices for ATT or witness types for WIT. On other
    ''' case-party rows, detail cells tagged with neither a string nor a cCaseParty are cancelled.
    ''' </summary>
    Private Sub fg_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.BeforeEdit
        If TypeOf fg.Rows(fg.Row).UserData Is cCasePartyRelationship Then
            fg.Cols("PartyDetail").ComboList = GetCasePartyComboBox()
        ElseIf CurrentCaseParty Is CaseParty Then
            Select Case e.Col
                Case GridColumns.PartyDetail ' <-- Party Detail Name
                    Dim r As Row = fg.Rows(e.Row)
                    If Not TypeOf (r.UserData) Is String Then
                        e.Cancel = True
                    Else
                        fg.Cols(e.Col).ComboList = Nothing
                    End If
                Case Else
                    e.Cancel = True
            End Select
        Else
            Select Case e.Col
                Case GridColumns.PartyDetail ' <-- Party Detail Name
                    Dim r As Row = fg.Rows(e.Row)
                    If Not TypeOf (r.UserData) Is String AndAlso Not TypeOf (r.UserData) Is cCaseParty Then
                        e.Cancel = True
                        Exit Select
                    End If
                Case GridColumns.PartyType ' <-- Attorney type.
                    If (Not CasePartyType Is Nothing) Then
                        If CurrentCaseParty.CasePartyType = "ATT" Then
                            fg.Cols(GridColumns.PartyType).ComboList = myCaseParties.GetComboList
                        ElseIf CurrentCaseParty.CasePartyType = "WIT" Then
                            fg.Cols(GridColumns.PartyType).ComboList = myCaseParties.GetWitnessTypeComboList
                        End If
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Commits an edit by column. In the Type column a relationship stores the chosen text
    ''' upper-cased, while an attorney or witness stores the lookup Code matching the chosen
    ''' description, or an empty subtype when none matches, and then saves and rebinds. In the
    ''' detail column the code saves the family code, links a relationship to the named party, or
    ''' assigns an attorney.
    ''' </summary>
    Private Sub fg_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.AfterEdit
        Dim currentValue As String = Convert.ToString(fg.Rows(e.Row)(e.Col))
        Dim attorneyID As Integer
        Select Case e.Col
            Case GridColumns.PartyType  ' <-- Attorney Type.
                Dim lkup As cLookup = Nothing
                If TypeOf fg.Rows(fg.Row).UserData Is cCasePartyRelationship Then
                    lkup = CourtGlobal.Globals.Lookups.GetByDescription(currentValue.ToString, "RelationshipType")
                    Dim relationship As cCasePartyRelationship = CType(fg.Rows(fg.Row).UserData, cCasePartyRelationship)
                    relationship.RelationshipType = currentValue.ToString.ToUpper
                    relationship.Save()
                Else
                    Select Case CurrentCaseParty.CasePartyType
                        Case "ATT"
                            lkup = CourtGlobal.Globals.Lookups.GetByDescription(currentValue.ToString, "CasePartySubType")
                        Case "WIT"
                            lkup = CourtGlobal.Globals.Lookups.GetByDescription(currentValue.ToString, "WitnessType")
                    End Select
                    If Not lkup Is Nothing Then
                        CurrentCaseParty.CasePartySubType = lkup.Code
                        CurrentCaseParty.Save()
                        BindData()
                    Else
                        CurrentCaseParty.CasePartySubType = String.Empty
                        CurrentCaseParty.Save()
                        BindData()
                    End If
                End If
            Case GridColumns.PartyDetail  ' <-- Attorney Information.
                If TypeOf fg.Rows(e.Row).UserData Is String Then
                    Select Case fg.Rows(e.Row).UserData.ToString
                        Case "FamilyCode"
                            CurrentCaseParty.Party.FamilyCode = CType(fg.Rows(e.Row)(e.Col), String)
                            CurrentCaseParty.Party.Save()
                    End Select
                End If
                If TypeOf fg.Rows(fg.Row).UserData Is cCasePartyRelationship Then
                    ' The related party is found by matching the chosen display name against the
                    ' case's parties, ignoring case, and the first match in CaseParties wins. A
                    ' blank choice, such as the leading blank combo entry, exits without changes.
                    Dim casePartyName As String = fg.Rows(fg.Row)(0).ToString()
                    If casePartyName.Trim.Length = 0 Then
                        Exit Sub
                    End If
                    Dim relationship As cCasePartyRelationship = CType(fg.Rows(fg.Row).UserData, cCasePartyRelationship)
                    For Each tcp As cCaseParty In CaseObject.CaseParties
                        If String.Compare(tcp.DisplayName, casePartyName, True) = 0 Then
                            'FOUND RELATED PARTY
                            relationship.SuppressDirty = False
                            relationship.RelatedCasePartyID = tcp.ID
                            relationship.RelationshipType = ""
                            relationship.Save()

                            ' The reciprocal record on the other party points back to this one; it
                            ' is the record the relationship delete in fg_KeyDown looks for and
                            ' removes.
                            Dim reciprocalRelation As cCasePartyRelationship = tcp.CasePartyRelationshipsByCasePartyID.CreateNew
                            reciprocalRelation.RelatedCasePartyID = Me.CaseParty.ID
                            reciprocalRelation.CasePartyID = tcp.ID
                            reciprocalRelation.RelationshipType = ""
                            reciprocalRelation.Save()
                            ' A placeholder is not yet in this party's collection, so it is added
                            ' on first link and the case party is saved.
                            If Not CaseParty.CasePartyRelationshipsByCasePartyID.Contains(relationship) Then
                                CaseParty.CasePartyRelationshipsByCasePartyID.Add(relationship)
                                CaseParty.Save()
                            End If

                            BindData()
                            Return
                        End If
                    Next
                Else : If CurrentCaseParty.CasePartyType = "ATT" Then
                        ' For attorney rows the value comes from the lookup editor, not the cell
                        ' text, and is converted to a PartyID. A result of 0 means nothing was
                        ' chosen: the edit is cancelled and the grid rebuilt to restore the old
                        ' text.
                        currentValue = ttbCourtAttorneyAndJudgeEditor.Value.ToString
                        attorneyID = FENRIZALib.Conversion.CIntFromObj(currentValue)
                        ' This branch runs only for ATT rows, so the right checked here is
                        ' AccessPartyType_ATT.
                        If Not CourtGlobal.CurrentUser.Rights.CanUpdate("AccessPartyType_" & CurrentCaseParty.CasePartyType) Then
                            MessageBox.Show("You do not have permission to modify a(n) attorney.", "Insufficient Permissions", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            e.Cancel = True
                            BindData()
                            Exit Sub
                        End If
                        If attorneyID = 0 Then
                            e.Cancel = True
                            BindData()
                            Exit Sub
                        End If
                        ' The placeholder from DisplayPartyAttorneys has PartyID 0 and
                        ' SuppressDirty on; turning SuppressDirty off lets later changes to it
                        ' register.
                        If CurrentCaseParty.PartyID = 0 AndAlso CurrentCaseParty.SuppressDirty Then
                            CurrentCaseParty.SuppressDirty = False
                        End If
                        Dim attorneyCaseParty As cCaseParty = CurrentCaseParty
                        ' Reuses this party's existing attorney record for that PartyID and clears
                        ' its DeactivateDate, or creates a new record with the next sequence
                        ' number (with two attorneys it gets 3). When the edited row held the
                        ' primary attorney (sequence 1) and a different record results, the new
                        ' one is made primary and the old one is stamped deactivated with the
                        ' database time.
                        Dim newCaseParty As cCaseParty = CaseParty.GetAttorneyByPartyID(attorneyID)
                        If newCaseParty Is Nothing Then
                            newCaseParty = CType(CaseObject.CaseParties.CreateNew, cCaseParty)
                            newCaseParty.ParentCasePartyID = attorneyCaseParty.ParentCasePartyID
                            newCaseParty.PartySequence = CaseParty.Attorneys.Count + 1
                            newCaseParty.PartyID = attorneyID
                            newCaseParty.CasePartyType = attorneyCaseParty.CasePartyType
                            newCaseParty.CasePartySubType = attorneyCaseParty.CasePartySubType
                            newCaseParty.CaseID = Me.CaseObject.CaseID
                            newCaseParty.Save()
                            If attorneyCaseParty.PartySequence = 1 Then
                                CurrentCaseParty.MakeAttorneyPrimaryAttorney(newCaseParty)
                                attorneyCaseParty.DeactivateDate = CourtGlobal.Database.GetCurrentDateTime()
                            End If
                            attorneyCaseParty = newCaseParty
                        Else
                            newCaseParty.DeactivateDate = Nothing
                            If attorneyCaseParty.PartySequence = 1 AndAlso Not attorneyCaseParty Is newCaseParty Then
                                CurrentCaseParty.MakeAttorneyPrimaryAttorney(newCaseParty)
                                attorneyCaseParty.DeactivateDate = CourtGlobal.Database.GetCurrentDateTime()
                            End If
                            attorneyCaseParty = newCaseParty
                        End If
                        ' The resulting attorney is added to the case's party collection if it is
                        ' missing, so the case holds it before CaseObject.Save.
                        If Not CaseObject.CaseParties.Contains(attorneyCaseParty) Then
                            CaseObject.CaseParties.Add(attorneyCaseParty)
                        End If
                        ' Updates the case header. With no attorneys yet and this party the first
                        ' plaintiff (filing side) or first defendant (responding side), an empty
                        ' PlaintiffAttorneyID or DefendantAttorneyID takes the new attorney and
                        ' the edited record is parented to this party; other party types are only
                        ' parented. With exactly one attorney, an empty plaintiff attorney is
                        ' filled, while the defendant attorney is set whatever it held. Two or
                        ' more attorneys leave the header unchanged.
                        If CaseParty.Attorneys.Count = 0 Then
                            'if first attorney, and attorney does not exist, make attorney you
                            If CasePartyType.FilingParty Then
                                If CaseObject.FirstPlaintiffID = CaseParty.PartyID Then
                                    If CaseObject.PlaintiffAttorneyID = 0 Then
                                        CaseObject.PlaintiffAttorneyID = attorneyID
                                    End If
                                    CurrentCaseParty.ParentCasePartyID = CaseParty.ID
                                End If
                            ElseIf CasePartyType.RespondingParty Then
                                If CaseObject.FirstDefendantID = CaseParty.PartyID Then
                                    If CaseObject.DefendantAttorneyID = 0 Then
                                        CaseObject.DefendantAttorneyID = attorneyID
                                    End If
                                    CurrentCaseParty.ParentCasePartyID = CaseParty.ID
                                End If
                            Else
                                CurrentCaseParty.ParentCasePartyID = CaseParty.ID
                            End If
                        ElseIf CaseParty.Attorneys.Count = 1 Then
                            'if attorney does exist, update attorney data
                            If CasePartyType.FilingParty Then
                                If CaseObject.FirstPlaintiffID = CaseParty.PartyID Then
                                    If CaseObject.PlaintiffAttorneyID = 0 Then
                                        CaseObject.PlaintiffAttorneyID = attorneyID
                                    End If
                                End If
                            ElseIf CasePartyType.RespondingParty Then
                                If CaseObject.FirstDefendantID = CaseParty.PartyID Then
                                    CaseObject.DefendantAttorneyID = attorneyID
                                End If
                            End If
                        End If
                        CaseObject.Save()
                        RaiseEvent AttorneyChanged(Me, EventArgs.Empty)
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Points the lookup editor at active parties, shown by PartyCode and returning PartyID, and
    ''' preselects the row's current PartyID through a new cCaseParty. The source list switches
    ''' between attorneys and judges by the row's CasePartyType, and Tag records that type for
    ''' LookupRequestedBeforeForm. Any other type leaves Tag and the display list as the previous
    ''' edit set them.
    ''' </summary>
    Private Sub InitializeAttorneyEditor()
        Me.ttbCourtAttorneyAndJudgeEditor.Name = "ttbCourtAttorneyEditor"
        ttbCourtAttorneyAndJudgeEditor.FENRIZAAllowF9Lookup = True
        ttbCourtAttorneyAndJudgeEditor.FENRIZAValueFieldName = "PartyID"
        Dim cp As New cCaseParty(Nothing, Nothing)

        cp.PartyID = CurrentCaseParty.PartyID
        ttbCourtAttorneyAndJudgeEditor.FENRIZASelectedObject = cp
        ttbCourtAttorneyAndJudgeEditor.FENRIZALookupDisplayField = "PartyCode"
        ttbCourtAttorneyAndJudgeEditor.FENRIZALookupValueField = "PartyID"
        ttbCourtAttorneyAndJudgeEditor.FENRIZAFilter.Field = "Active"
        ttbCourtAttorneyAndJudgeEditor.FENRIZAFilter.Value = "True"
        Select Case CurrentCaseParty.CasePartyType
            Case "ATT"
                Me.ttbCourtAttorneyAndJudgeEditor.Tag = "ATT"
                ttbCourtAttorneyAndJudgeEditor.FENRIZADisplayClassObject = CourtGlobal.Globals.PartyAttorneys
            Case "JDG"
                Me.ttbCourtAttorneyAndJudgeEditor.Tag = "JDG"
                ttbCourtAttorneyAndJudgeEditor.FENRIZADisplayClassObject = CourtGlobal.Globals.PartyJudges
        End Select
        ttbCourtAttorneyAndJudgeEditor.UseTextOnFlexGrid = False
        ttbCourtAttorneyAndJudgeEditor.Init()
    End Sub

    ''' <summary>
    ''' Ignored during BindData. A row tagged with a cCaseParty (an attorney or the placeholder)
    ''' becomes CurrentCaseParty, and every other row maps back to the bound CaseParty. In the
    ''' OtherInfomration column, editing is enabled only for ATT-primary case-party rows whose
    ''' OtherInformation text is non-empty.
    ''' </summary>
    Private Sub fg_SelChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg.SelChange
        If _loading = True Then
            Exit Sub
        End If
        If fg.Rows(fg.Row).UserData Is Nothing Then
            CurrentCaseParty = CaseParty
        Else
            Dim o As Object = fg.Rows(fg.Row).UserData
            If TypeOf (o) Is cCaseParty Then
                CurrentCaseParty = CType(o, cCaseParty)
            Else
                CurrentCaseParty = CaseParty
            End If
        End If

        Select Case fg.Col
            Case GridColumns.OtherInfomration
                fg.Cols(GridColumns.OtherInfomration).AllowEditing = Not fg.Rows(fg.Row).UserData Is Nothing AndAlso TypeOf fg.Rows(fg.Row).UserData Is cCaseParty AndAlso CType(fg.Rows(fg.Row).UserData, cCaseParty).PrimaryPartyType = "ATT" AndAlso Not String.IsNullOrEmpty(Convert.ToString(fg.Rows(fg.Row)("OtherInformation")))
        End Select
    End Sub

    ''' <summary>
    ''' The ellipsis on an attorney row opens frmEditAttorneyOtherInformation for that record. On OK
    ''' the cell text is rebuilt from DeactivateDate and CreateDate without rebinding the grid, and
    ''' Using disposes the dialog whatever the result.
    ''' </summary>
    Private Sub fg_CellButtonClick(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.CellButtonClick
        If fg.Rows(e.Row).UserData IsNot Nothing AndAlso TypeOf fg.Rows(e.Row).UserData Is cCaseParty Then
            Dim cp As cCaseParty = CType(fg.Rows(e.Row).UserData, cCaseParty)
            Select Case cp.CasePartyType
                Case "ATT"
                    Using fea As New frmEditAttorneyOtherInformation
                        fea.CaseParty = cp
                        If fea.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                            Dim prefix As String = String.Empty
                            If cp.DeactivateDate <> Nothing Then
                                prefix = prefix & String.Format("(Deactivated {0}) ", cp.DeactivateDate.ToShortDateString)
                            End If
                            If cp.CreateDate <> Nothing Then
                                prefix = prefix & String.Format("({0} {1}) ", CourtGlobal.Globals.Settings.CasePartyAttorneyAppointedText, cp.CreateDate.ToShortDateString)
                            End If
                            fg.Rows(e.Row)("OtherInformation") = prefix.Trim
                        End If
                    End Using
            End Select
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Disposes the cCaseParty last handed to the editor as FENRIZASelectedObject by
    ''' InitializeAttorneyEditor; the cast requires that object to implement IDisposable.
    ''' </summary>
    Private Sub ttbCourtAttorneyAndJudgeEditor_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ttbCourtAttorneyAndJudgeEditor.Disposed
        If Not ttbCourtAttorneyAndJudgeEditor.FENRIZASelectedObject Is Nothing Then
            CType(ttbCourtAttorneyAndJudgeEditor.FENRIZASelectedObject, IDisposable).Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Escape ends the grid edit with the cancel flag set, discarding the typed value instead of
    ''' committing it.
    ''' </summary>
    Private Sub ttbCourtAttorneyAndJudgeEditor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ttbCourtAttorneyAndJudgeEditor.KeyDown
        If e.KeyData = Keys.Escape Then
            fg.FinishEditing(True)
        End If
    End Sub

    Private Sub ttbCourtAttorneyAndJudgeEditor_LookupRequested(ByVal sender As Object, ByVal e As FENRIZAIndTranslatedTextBox.IndLookupRequestedEventArgs) Handles ttbCourtAttorneyAndJudgeEditor.LookupRequested
        Dim cp As cCaseParty = CurrentCaseParty
    End Sub

    ''' <summary>
    ''' Replaces the editor's built-in lookup with frmSearchParty filtered by Tag ("ATT" or "JDG"),
    ''' which falls back to the current party's type when it was never set. On OK the chosen PartyID
    ''' becomes the editor value and FinishEditing commits it, which leads to fg_AfterEdit. On
    ''' cancel the edit stays open.
    ''' </summary>
    Private Sub ttbCourtAttorneyAndJudgeEditor_LookupRequestedBeforeForm(ByVal sender As Object, ByVal e As FENRIZAIndTranslatedTextBox.IndLookupRequestedEventArgs) Handles ttbCourtAttorneyAndJudgeEditor.LookupRequestedBeforeForm
        e.ShowLookup = False
        Dim attorneyOrJudge As String
        If ttbCourtAttorneyAndJudgeEditor.Tag Is Nothing Then
            ttbCourtAttorneyAndJudgeEditor.Tag = CurrentCaseParty.CasePartyType
        End If
        attorneyOrJudge = ttbCourtAttorneyAndJudgeEditor.Tag.ToString
        Using frm As New frmSearchParty("", attorneyOrJudge)
            If ttbCourtAttorneyAndJudgeEditor.Tag.ToString = "JDG" Then
                frm.Text = "Change Judge"
            Else
                frm.Text = "Change Attorney"
            End If
            If frm.ShowDialog = DialogResult.OK Then
                Dim attorneyCaseParty As cCaseParty = DirectCast(ttbCourtAttorneyAndJudgeEditor.FENRIZASelectedObject, cCaseParty)
                ttbCourtAttorneyAndJudgeEditor.Value = frm.Party.PartyID

                fg.FinishEditing()
            End If
        End Using
    End Sub

#Region " Relationship GridColumns "

    ''' <summary>
    ''' Builds a C1FlexGrid combo list, with items separated by "|", of the case's other parties
    ''' that are not yet related to this one. The builder starts with six spaces, so the first item
    ''' is blank, the empty-builder branch is never taken, and every name is preceded by "|".
    ''' Example: parties A and B, with A already related, yield "      |B".
    ''' </summary>
    Private Function GetCasePartyComboBox() As String
        Dim sb As New System.Text.StringBuilder
        sb.Append("      ")
        For Each cp As cCaseParty In CaseObject.CaseParties
            If cp.ID <> CaseParty.ID AndAlso Not CaseParty.CasePartyRelationshipsByCasePartyID.ContainsRelationship(cp.ID) Then
                If sb.ToString.Length = 0 Then
                    sb.Append(cp.DisplayName)
                Else
                    sb.Append("|")
                    sb.Append(cp.DisplayName)
                End If
            End If
        Next
        Return sb.ToString
    End Function

#End Region

    ''' <summary>
    ''' A right-click on an attorney row opens the attorney context menu at the click point,
    ''' converted from grid to screen coordinates.
    ''' </summary>
    Private Sub fg_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fg.MouseClick
        If e.Button = System.Windows.Forms.MouseButtons.Right AndAlso fg.Row >= 0 Then
            Dim r As Row = fg.Rows(fg.Row)
            If TypeOf r.UserData Is cCaseParty Then
                Dim cp As cCaseParty = DirectCast(r.UserData, cCaseParty)
                If cp.CasePartyType = "ATT" Then
                    ActivateCMSAttorney(cp, e.X, e.Y)
                End If
            End If
        End If
    End Sub

#Region " Attorney Context Menu Events"
    ''' <summary>
    ''' The attorney the context menu was opened for; each menu item handler acts on it and then
    ''' clears it.
    ''' </summary>
    Private _editingCMSAttorneyCaseParty As cCaseParty = Nothing
    ''' <summary>
    ''' Set by ItemClicked when an enabled item is chosen, so cmsAttorney_Closing keeps the target
    ''' for that item's Click handler; closing the menu any other way clears it.
    ''' </summary>
    Private _buttonClicked As Boolean = False

    ''' <summary>
    ''' Enables Activate only for a deactivated attorney, and Deactivate and MakePrimary only for an
    ''' active one, then resets _buttonClicked and shows the menu. Errors are reported through
    ''' CourtGlobal.ShowError instead of being thrown.
    ''' </summary>
    Private Sub ActivateCMSAttorney(ByVal cp As cCaseParty, ByVal x As Integer, ByVal y As Integer)
        Try
            If Not cp Is Nothing Then
                _editingCMSAttorneyCaseParty = cp
                If cp.DeactivateDate <> Nothing Then
                    cmsAttorney.Items("Activate").Enabled = True
                    cmsAttorney.Items("Deactivate").Enabled = False
                    cmsAttorney.Items("MakePrimary").Enabled = False
                Else
                    cmsAttorney.Items("Activate").Enabled = False
                    cmsAttorney.Items("Deactivate").Enabled = True
                    cmsAttorney.Items("MakePrimary").Enabled = True
                End If
                _buttonClicked = False

                Dim p As New Point(x, y)
                Dim screenP As Point = fg.PointToScreen(p)

                cmsAttorney.Show(screenP)
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Sub cmsAttorney_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsAttorney.ItemClicked
        If e.ClickedItem.Enabled = True Then
            _buttonClicked = True
        End If
    End Sub

    Private Sub cmsAttorney_Closing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosingEventArgs) Handles cmsAttorney.Closing
        If Not _buttonClicked Then
            _editingCMSAttorneyCaseParty = Nothing
        End If
        ' Reset on every close so the next opening starts with no click recorded.
        _buttonClicked = False
    End Sub

    ''' <summary>
    ''' The permission check and message use CurrentCaseParty's type, while
    ''' CaseParty.ActivateAttorney acts on the menu's target. A denied permission exits before the
    ''' target is cleared.
    ''' </summary>
    Private Sub Activate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Activate.Click
        If Not _editingCMSAttorneyCaseParty Is Nothing Then
            If Not CourtGlobal.CurrentUser.Rights.CanUpdate("AccessPartyType_" & CurrentCaseParty.CasePartyType) Then
                MessageBox.Show("You do not have permission to modify a(n) " & CurrentCaseParty.CasePartyTypeDescription, "Insufficient Permissions", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            CaseParty.ActivateAttorney(_editingCMSAttorneyCaseParty)

            RaiseEvent AttorneyChanged(Me, EventArgs.Empty)
        End If
        _editingCMSAttorneyCaseParty = Nothing
    End Sub

    ''' <summary>
    ''' Same flow as Activate_Click, using CaseParty.DeactivateAttorney.
    ''' </summary>
    Private Sub Deactivate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Deactivate.Click
        If Not _editingCMSAttorneyCaseParty Is Nothing Then
            If Not CourtGlobal.CurrentUser.Rights.CanUpdate("AccessPartyType_" & CurrentCaseParty.CasePartyType) Then
                MessageBox.Show("You do not have permission to modify a(n) " & CurrentCaseParty.CasePartyTypeDescription, "Insufficient Permissions", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            CaseParty.DeactivateAttorney(_editingCMSAttorneyCaseParty)
            RaiseEvent AttorneyChanged(Me, EventArgs.Empty)
        End If
        _editingCMSAttorneyCaseParty = Nothing
    End Sub

    ''' <summary>
    ''' Same flow as Activate_Click, additionally requiring a CurrentCaseParty, and calls
    ''' CaseParty.MakeAttorneyPrimaryAttorney.
    ''' </summary>
    Private Sub MakePrimary_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MakePrimary.Click
        If Not _editingCMSAttorneyCaseParty Is Nothing AndAlso Not CurrentCaseParty Is Nothing Then
            If Not CourtGlobal.CurrentUser.Rights.CanUpdate("AccessPartyType_" & CurrentCaseParty.CasePartyType) Then
                MessageBox.Show("You do not have permission to modify a(n) " & CurrentCaseParty.CasePartyTypeDescription, "Insufficient Permissions", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            CaseParty.MakeAttorneyPrimaryAttorney(_editingCMSAttorneyCaseParty)

            RaiseEvent AttorneyChanged(Me, EventArgs.Empty)
        End If
        _editingCMSAttorneyCaseParty = Nothing
    End Sub

#End Region

    ''' <summary>
    ''' The sender is the new cPartyImage. It is added to the displayed party's images when its
    ''' PartyImageID is not already present, and the panel is then redisplayed expanded.
    ''' </summary>
    Private Sub PartyImageControl_AddNewPartyImage(ByVal sender As Object, ByVal e As System.EventArgs) Handles PartyImageControl.AddNewPartyImage
        If Not Party.PartyImages.Contains((TryCast(sender, cPartyImage).PartyImageID)) Then
            Party.PartyImages.Add(TryCast(sender, cPartyImage))
            DisplayPartyImages(False)
        End If
    End Sub


End Class
