' Provides a two-column editing grid for one court party's names, address, phone, identity and
' driver's-license details, with column 0 holding labels and column 1 holding values.
' LoadPartyGrid builds one row per visible field from the field-default table, records each row's
' index in the PartyRow map (Integer.MaxValue for a hidden field) and tags each row's UserData
' with "table.field". The private properties read and write cells through that map. A party
' assigned through Party is copied into the grid by PopulateGrid, and its WithEvents property and
' child-address notifications keep the cells in step afterwards. Edits raise shared events for
' searching, section highlighting and step navigation, and SaveParty checks required fields
' against their defaults before writing the grid back into the party and its phone, name and
' address children.
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.CourtControls
Imports FENRIZALib.Conversion

Partial Public Class ucPartyGrid
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' True only while the constructor builds styles and rows; fgParty_EnterCell checks it, so
    ''' cell-entry events fired during construction neither hook editor key handlers nor raise
    ''' HighlightSection.
    ''' </summary>
    Private _loading As Boolean
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        _loading = True
        ' SetGridStyles must run before SetupDisplay, because SetupDisplay calls LoadPartyGrid,
        ' which assigns the _cs styles to cells; with the calls swapped, those assignments would
        ' receive fields that are still Nothing.
        SetGridStyles()
        SetupDisplay()
        ' The search label starts hidden and is shown later only by edits or row changes that find
        ' a last name on an editable grid.
        lblSearchByLastName.Visible = False
        _loading = False
    End Sub

    ''' <summary>
    ''' Because the field is WithEvents, each assignment to _party, including the new cParty created
    ''' in SaveParty, detaches the handlers below from the previous object and attaches them to the
    ''' new one.
    ''' </summary>
    Private WithEvents _party As cParty = Nothing
    ''' <summary>
    ''' Address whose values are currently shown in the address rows; PopulateGrid and
    ''' HandlePartyChildChanged set it, and HandlePartyChildChanged clears it when that same object
    ''' loses its PrimaryCitationAddress flag.
    ''' </summary>
    Private WithEvents _partyaddress As cPartyAddress = Nothing
    ''' <summary>
    ''' Named cell styles created once in SetGridStyles and applied per cell by LoadPartyGrid; a
    ''' style that carries an Editor makes the grid edit that cell with the matching control
    ''' declared below.
    ''' </summary>
    Private _csBool As C1.Win.C1FlexGrid.CellStyle
    Private _csDec As C1.Win.C1FlexGrid.CellStyle
    Private _csInt As C1.Win.C1FlexGrid.CellStyle
    Private _csCurr As C1.Win.C1FlexGrid.CellStyle
    Private _csString As C1.Win.C1FlexGrid.CellStyle
    Private _csDate As C1.Win.C1FlexGrid.CellStyle
    Private _csPhone As C1.Win.C1FlexGrid.CellStyle
    Private _csSSN As C1.Win.C1FlexGrid.CellStyle
    Private _csGender As C1.Win.C1FlexGrid.CellStyle
    Private _csStates As C1.Win.C1FlexGrid.CellStyle
    Private _csRace As C1.Win.C1FlexGrid.CellStyle
    ''' <summary>
    ''' _csRequired is set on the label cell (column 0) of required fields so their captions show in
    ''' red, while _csString_ReadOnly is a copy of the Normal style taken before Normal's background
    ''' is changed.
    ''' </summary>
    Private _csRequired As C1.Win.C1FlexGrid.CellStyle = Nothing
    Private _csString_ReadOnly As C1.Win.C1FlexGrid.CellStyle = Nothing

    ''' <summary>
    ''' Backing field for ReadOnlyGrid; besides blocking edits it also makes SaveParty report
    ''' success without saving and keeps the last-name search label hidden.
    ''' </summary>
    Private _ReadOnlyGrid As Boolean = False
    ''' <summary>
    ''' Row-index map read by every property and handler; this initial value is replaced in
    ''' SetupDisplay, and LoadPartyGrid overwrites each index as it adds rows, so indices are only
    ''' meaningful after the grid has been built.
    ''' </summary>
    Private _partyRowOrder As CPartyRowOrder = New CPartyRowOrder(True, False, False)

    ''' <summary>
    ''' dtp, cb, tbPhone, tbSSN and the three lookup boxes become cell editors through the styles in
    ''' SetGridStyles; tb_KeyDown handles Tab and Enter for tb, tbPhone and tbSSN.
    ''' </summary>
    Private WithEvents dtp As FENRIZA.GalsaLix.CourtDateBox = New FENRIZA.GalsaLix.CourtDateBox
    Private WithEvents tb As New System.Windows.Forms.TextBox()
    Private WithEvents cb As New System.Windows.Forms.CheckBox
    Private WithEvents tbPhone As New System.Windows.Forms.MaskedTextBox
    Private WithEvents tbSSN As New System.Windows.Forms.MaskedTextBox
    Private WithEvents luGender As New LookupComboBox
    Private WithEvents luState As New LookupComboBox
    Private WithEvents luRace As New LookupComboBox

    ''' <summary>
    ''' Pushes single property changes from the bound party into the matching value cell, then
    ''' repaints that cell at once so the change shows without waiting for the next paint cycle.
    ''' </summary>
    Private Sub Handle_Party_Changed(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles _party.PropertyChanged
        Dim oItem As cParty = sender
        If oItem Is Nothing Then Exit Sub
        ' Notifications can arrive while the control is being torn down; touching a disposed grid
        ' would throw.
        If fgParty.IsDisposed OrElse fgParty.Disposing Then Exit Sub

        With oItem
            Dim iRow As Integer = -1
            Select Case e.PropertyName
                ' A DisplayName change can mean any of the four name parts changed, so all four
                ' rows are refreshed from the first entry of PartyNames and each is repainted
                ' immediately; iRow ends as SuffixName, which is repainted once more below.
                Case "DisplayName"
                    fgParty.Rows(PartyRow.FirstName)(1) = .PartyNames.Items(0).FirstName
                    iRow = PartyRow.FirstName
                    fgParty.Invalidate(iRow, 1)
                    fgParty.Update()
                    fgParty.Rows(PartyRow.MiddleName)(1) = .PartyNames.Items(0).MiddleName
                    iRow = PartyRow.MiddleName
                    fgParty.Invalidate(iRow, 1)
                    fgParty.Update()
                    fgParty.Rows(PartyRow.LastName)(1) = .PartyNames.Items(0).LastOrBusinessName
                    iRow = PartyRow.LastName
                    fgParty.Invalidate(iRow, 1)
                    fgParty.Update()
                    fgParty.Rows(PartyRow.SuffixName)(1) = .PartyNames.Items(0).SuffixName
                    iRow = PartyRow.SuffixName
                    fgParty.Invalidate(iRow, 1)
                    fgParty.Update()
                Case "FirstName"
                    fgParty.Rows(PartyRow.FirstName)(1) = .PartyNames.Items(0).FirstName
                    iRow = PartyRow.FirstName
                Case "MiddleName"
                    fgParty.Rows(PartyRow.MiddleName)(1) = .PartyNames.Items(0).MiddleName
                    iRow = PartyRow.MiddleName
                Case "LastOrBusinessName"
                    fgParty.Rows(PartyRow.LastName)(1) = .PartyNames.Items(0).LastOrBusinessName
                    iRow = PartyRow.LastName
                Case "SuffixName"
                    fgParty.Rows(PartyRow.SuffixName)(1) = .PartyNames.Items(0).SuffixName
                    iRow = PartyRow.SuffixName
                Case "DOB"
                    ' Date.MinValue is treated as "no date", so the cell is blanked instead of
                    ' showing the minimum date.
                    If .DOB > Date.MinValue Then
                        fgParty.Rows(PartyRow.DOB)(1) = .DOB.ToShortDateString
                    Else
                        fgParty.Rows(PartyRow.DOB)(1) = ""
                    End If

                    iRow = PartyRow.DOB
                Case "Race"
                    fgParty.Rows(PartyRow.Race)(1) = .Race
                    iRow = PartyRow.Race
                ' Each case lists both the short and the long property name, so the same row
                ' refreshes whichever name the business object reports.
                Case "Sex", "Gender"
                    fgParty.Rows(PartyRow.Sex)(1) = .Gender
                    iRow = PartyRow.Sex
                Case "Height"
                    fgParty.Rows(PartyRow.Height)(1) = .Height
                    iRow = PartyRow.Height
                Case "DLState", "DriversLicenseState"
                    fgParty.Rows(PartyRow.DLState)(1) = .DriversLicenseState
                    iRow = PartyRow.DLState
                Case "DLNumber", "DriversLicenseNumber"
                    fgParty.Rows(PartyRow.DLNumber)(1) = .DriversLicenseNumber
                    iRow = PartyRow.DLNumber
                Case "DLClass", "DriversLicenseClass"
                    fgParty.Rows(PartyRow.DLClass)(1) = .DriversLicenseClass
                    iRow = PartyRow.DLClass
                Case "DLExpireYear", "DriversLicenseExpirationYear"
                    fgParty.Rows(PartyRow.DLExpireYear)(1) = .DriversLicenseExpirationYear
                    iRow = PartyRow.DLExpireYear
            End Select
            ' iRow stays -1 for property names not listed above, so unrelated changes cause no
            ' repaint.
            If iRow > -1 Then
                fgParty.Invalidate(iRow, 1)
                fgParty.Update()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Removal of a non-primary address leaves the shown address untouched; removal of the primary
    ''' one reloads the whole grid so another active address can be shown.
    ''' </summary>
    Private Sub HandlePartyChidRemoved(ByVal sender As Object, ByVal e As ItemRemovedEventArgs) Handles _party.ChildRemoved
        If TypeOf (e.ItemRemoved) Is cPartyAddress Then
            Dim oPartyAddress As cPartyAddress = CType(e.ItemRemoved, cPartyAddress)
            If oPartyAddress.PrimaryCitationAddress = False Then Exit Sub
            PopulateGrid()
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Runs when a new child of the party has been saved; other child types are ignored.
    ''' </summary>
    Private Sub HandlePartyChidAdded(ByVal sender As Object, ByVal e As ItemAddedEventArgs) Handles _party.NewChildSaved
        If TypeOf e.ItemAdded Is cPartyAddress Then
            Dim oPA As cPartyAddress
            ' Every existing address is un-flagged first, so that PopulateGrid can flag the single
            ' address it loads as the primary citation address.
            For Each oPA In _party.PartyAddresses
                oPA.PrimaryCitationAddress = False
            Next
            PopulateGrid()
        End If
    End Sub
    ''' <summary>
    ''' Keeps the address rows in step with the party's addresses; only changes on the primary
    ''' citation address reach the grid cells.
    ''' </summary>
    Private Sub HandlePartyChildChanged(ByVal sender As Object, ByVal e As BaseItemChangedEventArgs) Handles _party.ChildChanged
        If fgParty.IsDisposed OrElse fgParty.Disposing Then Exit Sub
        If Not TypeOf (e.Item) Is cPartyAddress Then Exit Sub
        Dim oPA As cPartyAddress = CType(e.Item, cPartyAddress)
        ' When the address currently shown is un-flagged, the address rows are blanked;
        ' LoadPartyAddressFields may also refill DL State from its field default.
        If e.PropertyName = "PrimaryCitationAddress" AndAlso oPA.PrimaryCitationAddress = False AndAlso _partyaddress Is oPA Then
            _partyaddress = Nothing
            LoadPartyAddressFields(Nothing)
        End If

        ' From here on only an address that is still flagged primary is handled, so edits to
        ' secondary addresses never overwrite the shown values.
        If oPA.PrimaryCitationAddress = False Then Exit Sub

        Dim iRow As Integer = -1
        Select Case e.PropertyName
            ' A newly flagged address becomes the shown address and its fields fill the address
            ' rows; addresses whose ID differs from its PartyAddressID are then un-flagged so one
            ' primary remains.
            Case "PrimaryCitationAddress"
                _partyaddress = oPA
                LoadPartyAddressFields(oPA)
                For Each oPartyAddress As cPartyAddress In _party.PartyAddresses
                    If oPartyAddress.ID <> oPA.PartyAddressID Then
                        'change all other addresses back to false.
                        oPartyAddress.PrimaryCitationAddress = False
                    End If
                Next
            Case "Address1"
                fgParty.Rows(PartyRow.Address)(1) = oPA.Address1
                iRow = PartyRow.Address
            Case "Address2"
                fgParty.Rows(PartyRow.Address2)(1) = oPA.Address2
                iRow = PartyRow.Address2
            Case "City"
                fgParty.Rows(PartyRow.City)(1) = oPA.City
                iRow = PartyRow.City
            Case "State"
                fgParty.Rows(PartyRow.State)(1) = oPA.State
                iRow = PartyRow.State
            Case "Zip"
                fgParty.Rows(PartyRow.Zip)(1) = oPA.Zip
                iRow = PartyRow.Zip
        End Select
        If iRow > -1 Then
            fgParty.Invalidate(iRow, 1)
            fgParty.Update()
        End If
    End Sub
    ''' <summary>
    ''' Checks the required tblPartyAddress fields shown in the grid and returns one "Field X must
    ''' have a value" line per empty field, or an empty string when all are filled; empty required
    ''' cells are first filled from the field's DefaultValue when one exists.
    ''' </summary>
    Private Function AddressValid() As String
        Dim sb As New Text.StringBuilder
        Dim blnValid As Boolean = True


        Dim oFD As cFieldDefault
        Dim oFDs As cFieldDefaults
        oFDs = CourtGlobals.Globals.FieldDefaults_GetByTablename("tblPartyAddress")
        Dim s() As String = Nothing
        For Each oFD In oFDs
            With oFD
                ' Image fields cannot be entered in this grid, so they are never reported as
                ' missing.
                If .IsRequired AndAlso String.Compare(.FieldType, "image", True) <> 0 Then
                    blnValid = True
                    Dim src As C1.Win.C1FlexGrid.Row
                    For Each src In fgParty.Rows
                        ' Rows are matched to field defaults through UserData "table.field"; a
                        ' required field with no grid row is never reported, because only rows
                        ' present in the grid are scanned.
                        s = Split(src.UserData.ToString, ".")
                        If s.Length = 2 AndAlso _
                            s(0) = .FieldTableName AndAlso _
                            s(1) = .FieldName Then
                            If (src(1) Is Nothing OrElse src(1).ToString.Length = 0) Then
                                blnValid = False
                                ' For example, a required string field with DefaultValue "N/A" and
                                ' an empty cell gets "N/A" written into the cell by
                                ' SetDefaultValue and produces no message; a blank DefaultValue
                                ' leaves the cell empty and the message is added.
                                If .DefaultValue.Trim.Length > 0 Then
                                    SetDefaultValue(oFD, src, 1)
                                End If
                                ' Re-reading the cell tells whether SetDefaultValue actually wrote
                                ' a value; an unparsable date or number default writes nothing, so
                                ' the field is still reported.
                                If (src(1) IsNot Nothing AndAlso src(1).ToString.Length > 0) Then
                                    blnValid = True
                                End If

                                If blnValid = False Then
                                    sb.AppendLine(String.Format("Field {0} must have a value", .FieldName))
                                End If
                            End If

                        End If
                    Next
                End If
            End With
        Next
        ' An empty result means the address part passed; SaveParty concatenates this with the
        ' other two checks.
        Return sb.ToString
    End Function
    ''' <summary>
    ''' Applies the same required-field scan and default fill as AddressValid to the tblParty rows
    ''' (identity, license and physical-description fields).
    ''' </summary>
    Private Function PartyValid() As String
        Dim sb As New Text.StringBuilder
        Dim oFDs As cFieldDefaults
        Dim oFD As cFieldDefault
        oFDs = CourtGlobals.Globals.FieldDefaults_GetByTablename("tblParty")
        Dim blnValid As Boolean = True
        Dim s() As String = Nothing
        For Each oFD In oFDs
            With oFD

                If .IsRequired AndAlso String.Compare(.FieldType, "image", True) <> 0 Then
                    blnValid = True
                    Dim src As C1.Win.C1FlexGrid.Row
                    For Each src In fgParty.Rows
                        s = Split(src.UserData.ToString, ".")
                        If s.Length = 2 AndAlso _
                            s(0) = .FieldTableName AndAlso _
                            s(1) = .FieldName Then
                            If (src(1) Is Nothing OrElse src(1).ToString.Length = 0) Then
                                blnValid = False
                                If .DefaultValue.Trim.Length > 0 Then
                                    SetDefaultValue(oFD, src, 1)
                                End If
                                If (src(1) IsNot Nothing AndAlso src(1).ToString.Length > 0) Then
                                    blnValid = True
                                End If

                                If blnValid = False Then
                                    sb.AppendLine(String.Format("Field {0} must have a value", .FieldName))
                                End If
                            End If

                        End If
                    Next
                End If
            End With
        Next
        Return sb.ToString
    End Function
    ''' <summary>
    ''' Applies the same required-field scan and default fill as AddressValid to the tblPartyName
    ''' rows.
    ''' </summary>
    Private Function NameValid() As String
        Dim sb As New Text.StringBuilder
        Dim oFDs As cFieldDefaults
        Dim oFD As cFieldDefault
        oFDs = CourtGlobals.Globals.FieldDefaults_GetByTablename("tblPartyName")
        Dim blnValid As Boolean = True
        Dim s() As String = Nothing
        For Each oFD In oFDs
            With oFD

                If .IsRequired AndAlso String.Compare(.FieldType, "image", True) <> 0 Then
                    blnValid = True
                    Dim src As C1.Win.C1FlexGrid.Row
                    For Each src In fgParty.Rows
                        s = Split(src.UserData.ToString, ".")
                        If s.Length = 2 AndAlso _
                            s(0) = .FieldTableName AndAlso _
                            s(1) = .FieldName Then
                            If (src(1) Is Nothing OrElse src(1).ToString.Length = 0) Then
                                blnValid = False
                                If .DefaultValue.Trim.Length > 0 Then
                                    SetDefaultValue(oFD, src, 1)
                                End If
                                If (src(1) IsNot Nothing AndAlso src(1).ToString.Length > 0) Then
                                    blnValid = True
                                End If

                                If blnValid = False Then
                                    sb.AppendLine(String.Format("Field {0} must have a value", .FieldName))
                                End If
                            End If

                        End If
                    Next
                End If
            End With
        Next
        Return sb.ToString
    End Function
    ''' <summary>
    ''' Writes pFD.DefaultValue into the given cell, converted according to the lowercased, trimmed
    ''' FieldType; a default that fails to parse, or a type not listed here, leaves the cell
    ''' unchanged.
    ''' </summary>
    Private Sub SetDefaultValue(ByVal pFD As cFieldDefault, ByVal prow As C1.Win.C1FlexGrid.Row, ByVal pColIndex As Integer)
        Select Case pFD.FieldType.ToLower.Trim
            Case "string"
                prow(pColIndex) = pFD.DefaultValue
            Case "datetime", "date"
                Dim ddate As DateTime = Nothing
                ' Dates are written as formatted text when FieldFormat is set, falling back to the
                ' raw DateTime if Format throws on that pattern.
                If DateTime.TryParse(pFD.DefaultValue, ddate) Then
                    If pFD.FieldFormat.Trim.Length > 0 Then
                        Try
                            prow(pColIndex) = Format(ddate, pFD.FieldFormat)
                        Catch
                            prow(pColIndex) = ddate
                        End Try
                    Else
                        prow(pColIndex) = ddate
                    End If
                End If
            ' Integer defaults are stored as numbers; for instance "12" becomes 12, while "12.5"
            ' fails TryParse and nothing is written.
            Case "integer", "int", "int32"
                Dim ilng As Integer = 0
                If Integer.TryParse(pFD.DefaultValue, ilng) Then
                    prow(pColIndex) = ilng
                End If
            Case "int16"
                Dim iInt16 As Int16 = 0
                If Int16.TryParse(pFD.DefaultValue, iInt16) Then
                    prow(pColIndex) = iInt16
                End If
            Case "decimal"
                Dim idec As Decimal = 0
                If Decimal.TryParse(pFD.DefaultValue, idec) Then
                    If pFD.FieldFormat.Trim.Length > 0 Then
                        Try
                            ' With DefaultValue "5" and FieldFormat "0.00", the cell receives the
                            ' text "5.00"; without a format it receives the Decimal 5.
                            prow(pColIndex) = Format(idec, pFD.FieldFormat)
                        Catch
                            prow(pColIndex) = idec

                        End Try
                    Else
                        prow(pColIndex) = idec
                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Validates the grid, then writes it into the bound party, creating one when needed, and saves
    ''' its phone, name and address children; returns False with the messages in errors only when
    ''' validation fails on an editable grid.
    ''' </summary>
    Public Function SaveParty(ByRef errors As String) As Boolean
        ' Messages are gathered in name, address, party order; each check may also fill empty
        ' required cells with defaults as a side effect, even when the grid is read-only.
        errors = String.Format("{0}{1}{2}", NameValid(), AddressValid(), PartyValid())
        If ReadOnlyGrid Then
            'Readonly grid so nothing will be saved, but to the user the process is successful
            'Return true so the user is not prompted to fix the errors
            Return True
        End If
        ' Any message at all blocks the save, so nothing is written to the database for a partly
        ' valid entry.
        If errors.Length > 0 Then Return False

        Dim oPN As cPartyName
        Dim oPA As cPartyAddress
        oPA = Nothing
        Dim oPP As cPartyPhone

        ' A missing party or one with PartyID 0 is replaced by a fresh cParty; this assignment
        ' goes straight to the field, so it rewires the WithEvents handlers but does not call
        ' PopulateGrid.
        If _party Is Nothing OrElse _party.PartyID = 0 Then
            _party = New cParty(Nothing, Nothing)
        End If

        'Save Race, drivers license, height...etc to Party table
        With _party
            ' All identity and license values are copied from the grid cells, blank strings
            ' included, so clearing a cell clears the stored value on save.
            .Active = True
            .SSN = SSN
            .DOB = DateOfBirth
            .DriversLicenseClass = DLClass
            .DriversLicenseExpirationYear = DLExpireYear
            .DriversLicenseNumber = DLNumber
            .DriversLicenseState = DLState
            .Gender = Gender
            .Height = PartyHeight
            .Weight = PartyWeight
            .EyeColor = PartyEyeColor
            .HairColor = PartyHairColor
            .Race = Race

            .Save()
        End With

        'Party Phone
        If PhoneNumber.Length > 0 Then
            ' An existing phone with the same number is reused, so saving the same number twice
            ' does not add a duplicate; any other non-empty number creates a new phone record
            ' marked PRIMARY.
            oPP = _party.PartyPhones.GetByPhoneNumber(PhoneNumber)
            If oPP Is Nothing Then
                oPP = _party.PartyPhones.CreateNew
            End If
            With oPP
                .PhoneNumber = PhoneNumber
                .PhoneType = "PRIMARY"
            End With

            oPP.Save()
        End If

        'Party Name
        If _party.PartyNames.GetByDisplayName(DisplayName) Is Nothing Then
            ' A new name record is created only when no existing name matches the grid's
            ' DisplayName, so changing any name part adds a name instead of editing the old one.
            oPN = _party.PartyNames.CreateNew
            With oPN
                .LastOrBusinessName = LastName
                .FirstName = FirstName
                .MiddleName = MiddleName
                .SuffixName = SuffixName
                ' When a type-0 name already exists and the collection holds more than one name,
                ' the new name gets type 1, leaving the existing type-0 name in place.
                If _party.PartyNames.GetByPartyNameType(0) IsNot Nothing AndAlso _party.PartyNames.Count > 1 Then
                    .PartyNameType = 1
                End If
                .Save()
            End With

        End If

        ' The address is looked up by its DisplayAddress text; a match is updated in place,
        ' otherwise a new address is created for this party.
        oPA = _party.PartyAddresses.GetByDisplayAddress(DisplayAddress)
        If oPA Is Nothing Then
            oPA = _party.PartyAddresses.CreateNew
            oPA.PartyID = _party.PartyID
        End If

        With oPA
            .UseForCitation = True
            .PartyID = _party.PartyID
            .Address1 = Address1
            .Address2 = Address2
            .City = City
            .State = State
            .Zip = Zip
            .AddressType = "MAILING"
            .Active = True
            .CreatedWithinCaseID = -1

            ' The address is saved before it is added to the collection, and Contains prevents
            ' adding the same object twice when it was found by the lookup.
            .Save()
            'Add the address to the visible list
            If _party.PartyAddresses.Contains(oPA) = False Then _party.PartyAddresses.Add(oPA)


        End With

        ' The party is saved again after its children and then refreshed, so later reads see the
        ' stored state.
        _party.Save()
        _party.Refresh()

        Return True
    End Function
    ''' <summary>
    ''' Joins the trimmed address parts, skipping blanks; for example "12 ELM ST", "", "SPRINGTOWN",
    ''' "ZZ", "00000" gives "12 ELM ST, SPRINGTOWN, ZZ  00000", with two spaces before the zip.
    ''' </summary>
    Public ReadOnly Property DisplayAddress As String
        Get
            Dim retVal As String = String.Empty
            retVal = Address1.Trim
            If Address2.Trim.Length <> 0 Then retVal &= ", " & Address2.Trim
            If City.Trim.Length <> 0 Then retVal &= ", " & City.Trim
            If State.Trim.Length <> 0 Then retVal &= ", " & State.Trim
            If Zip.Trim.Length <> 0 Then retVal &= "  " & Zip.Trim
            Return retVal
        End Get
    End Property
    ''' <summary>
    ''' Builds "LAST, FIRST MIDDLE SUFFIX" in upper case with only outer spaces trimmed, so a blank
    ''' middle name leaves a double space: SMITH, ANN, "", JR gives "SMITH, ANN  JR".
    ''' </summary>
    Public Function DisplayName() As String
        Return String.Format("{0}, {1} {2} {3}", LastName, FirstName, MiddleName, SuffixName).ToUpper.Trim
    End Function

    ''' <summary>
    ''' Creates the named cell styles and binds the editor controls to them; any exception is shown
    ''' in a message box and the remaining styles stay unset.
    ''' </summary>
    Private Sub SetGridStyles()
        Try
            _csBool = fgParty.Styles.Add("Boolean")
            _csBool.DataType = GetType(Boolean)
            _csBool.Editor = cb
            _csBool.Editor.BackColor = Color.AliceBlue
            SetCellStyleNotText(_csBool)

            _csDec = fgParty.Styles.Add("Decimal")
            _csDec.DataType = GetType(Decimal)
            SetCellStyleNotText(_csDec)

            _csCurr = fgParty.Styles.Add("Currency")
            _csCurr.DataType = GetType(Decimal)
            _csCurr.Format = "C2"

            _csInt = fgParty.Styles.Add("Int")
            _csInt.DataType = GetType(Integer)
            _csInt.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter

            _csDate = fgParty.Styles.Add("Date")
            _csDate.DataType = GetType(DateTime)
            _csDate.Editor = dtp

            ' _csString is the grid's Normal style itself, so its settings apply to every cell
            ' without a style of its own.
            _csString = fgParty.Styles.Normal
            ' The read-only copy is taken from Normal before the Beige background below is
            ' applied, so it keeps Normal's earlier look.
            _csString_ReadOnly = fgParty.Styles.Add("StringReadOnly", fgParty.Styles.Normal)
            _csString.BackColor = Color.Beige
            _csRequired = fgParty.Styles.Add("Required")
            _csRequired.BackColor = Color.AliceBlue
            _csRequired.ForeColor = Color.Red
            _csRequired.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None

            With _csString
                .DataType = GetType(String)
                .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
            End With


            ' MaskedTextBox masks: 9 is an optional digit and 0 a required digit, so the area code
            ' may be left incomplete while the seven-digit number may not.
            tbPhone.Mask = "(999) 000-0000"
            _csPhone = fgParty.Styles.Add("Phone")
            _csPhone.Editor = tbPhone

            tbSSN.Mask = "000-00-0000"
            _csSSN = fgParty.Styles.Add("SSN")
            _csSSN.Editor = tbSSN

            luGender.LookupGroup = "Gender"
            _csGender = fgParty.Styles.Add("Gender")
            _csGender.Editor = luGender

            ' State codes come from the cached lookups whose group is "states" in any case and
            ' with surrounding spaces, sorted by Code.
            Dim oStates As System.Collections.Generic.List(Of cLookup) = (From x As cLookup In CourtGlobals.Globals.Lookups Where x.LookupGroup.ToLower.Trim = "states" Order By x.Code Select x).ToList

            Dim sb As New System.Text.StringBuilder
            ' The combo list is pipe-separated and starts with a single space, so the first choice
            ' in the State and DL State drop-downs is effectively blank.
            sb.Append(" ")
            For Each oState As cLookup In oStates
                sb.AppendFormat("|{0}", oState.Code)
            Next
            oStates.Clear()
            oStates = Nothing
            _csStates = fgParty.Styles.Add("States")
            _csStates.ComboList = sb.ToString()

            luRace.LookupGroup = "Race"
            _csRace = fgParty.Styles.Add("Race")
            _csRace.Editor = luRace
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Non-text styles share a light background and no cell border.
    ''' </summary>
    Private Sub SetCellStyleNotText(ByVal style As C1.Win.C1FlexGrid.CellStyle)
        style.BackColor = Color.AliceBlue
        style.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None
    End Sub
    ''' <summary>
    ''' Picks the row-order settings, then builds the grid rows; it runs from the constructor after
    ''' SetGridStyles has created the styles.
    ''' </summary>
    Private Sub SetupDisplay()

        ' Without global settings the map falls back to all-false arguments instead of reading
        ' settings that are not there.
        If CourtGlobals.Globals Is Nothing OrElse CourtGlobals.Globals.Settings Is Nothing Then
            _partyRowOrder = New CPartyRowOrder(False, False, False)
        Else
            With CourtGlobals.Globals.Settings
                _partyRowOrder = New CPartyRowOrder(.ShowDLFieldsAtTopofCitationEntry, .MuniSystem, .CitationEntryShowSSN)
            End With
        End If


        ' The spare text box is set to upper case; grid text editors are upper-cased separately in
        ' fgParty_SetupEditor and fgParty_EnterCell.
        tb.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper

        lblSearchByLastName.Visible = False
        LoadPartyGrid()

    End Sub
    ''' <summary>
    ''' Copies the bound party into the grid: name, newest active address, identity and license
    ''' values, and the newest phone; it returns early on a disposed grid.
    ''' </summary>
    Private Sub PopulateGrid()
        If fgParty.IsDisposed OrElse fgParty.Disposing Then Exit Sub

        With _party
            ' The type-0 name is preferred; otherwise the first name in the collection is shown.
            Dim pn As cPartyName = .PartyNames.GetByPartyNameType(0)
            If pn IsNot Nothing Then
                FirstName = pn.FirstName
                MiddleName = pn.MiddleName
                LastName = pn.LastOrBusinessName
                SuffixName = pn.SuffixName
            Else
                FirstName = .PartyNames.Items(0).FirstName
                MiddleName = .PartyNames.Items(0).MiddleName
                LastName = .PartyNames.Items(0).LastOrBusinessName
                SuffixName = .PartyNames.Items(0).SuffixName
            End If
            If .PartyAddresses.Count > 0 Then

                ' The shown address is a separate object loaded by query: the most recently
                ' modified active address for this PartyID, not an item taken from the party's
                ' address collection.
                Dim pa As New cPartyAddress(CourtGlobals.Globals.Database, CourtGlobals.Globals)
                pa.Load(String.Format("SELECT TOP 1 {0} FROM {1} WITH(NOLOCK) WHERE PartyID = {2} AND Active = 1 ORDER BY ModifyDate DESC", _
                                      pa.GetCSVListofDBFields, pa.GetTableName, .PartyID))
                ' The loaded address is marked as the primary citation address and becomes the
                ' current shown address.
                pa.PrimaryCitationAddress = True
                _partyaddress = pa
                LoadPartyAddressFields(pa)

            Else
                _partyaddress = Nothing
                LoadPartyAddressFields(Nothing)
            End If
            ' A party without a birth date leaves the DOB cell as it was rather than blanking it.
            If .DOB > Date.MinValue Then
                DateOfBirth = .DOB
            End If


            SSN = .SSN

            Race = .Race
            Gender = .Gender

            PartyHeight = .Height
            PartyWeight = .Weight
            PartyEyeColor = .EyeColor
            PartyHairColor = .HairColor

            DLState = .DriversLicenseState
            DLNumber = .DriversLicenseNumber
            DLClass = .DriversLicenseClass
            DLExpireYear = .DriversLicenseExpirationYear


            ' With several phones, the one with the latest ModifyDate is shown after sorting the
            ' collection newest first.
            If .PartyPhones.Count > 0 Then
                .PartyPhones.Sort("ModifyDate DESC")
                PhoneNumber = .PartyPhones.Items(0).PhoneNumber
            End If

        End With

        ' Focus moves to the grid after loading so entry can continue there.
        fgParty.Focus()
    End Sub
    ''' <summary>
    ''' Fills the five address rows from pAD, or blanks them for Nothing, then fills DL State from
    ''' its field default when that cell is still blank and global settings exist.
    ''' </summary>
    Private Sub LoadPartyAddressFields(ByVal pAD As cPartyAddress)
        If pAD Is Nothing Then
            Address1 = String.Empty
            Address2 = String.Empty
            City = String.Empty
            State = String.Empty
            Zip = String.Empty
        Else
            Address1 = pAD.Address1
            Address2 = pAD.Address2
            City = pAD.City
            State = pAD.State
            Zip = pAD.Zip
        End If
        ' A missing DL State value is treated as blank here, so a new or cleared address still
        ' gets the default license state.
        If If(CStr(fgParty.Rows(PartyRow.DLState)(1)), "").Trim = String.Empty AndAlso _
            CourtGlobals.Globals IsNot Nothing Then
            Dim fd As cFieldDefault = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("DriversLicenseState", "tblParty")
            If fd IsNot Nothing Then
                DLState = fd.DefaultValue
            End If
        End If
    End Sub

    ''' <summary>
    ''' Setting Party to Nothing only moves focus, so the grid is rebuilt here to drop the old
    ''' values and reapply defaults; making the grid editable also raises PartyReadOnly(False).
    ''' </summary>
    Public Sub ClearParty()
        Party = Nothing
        Me.ReadOnlyGrid = False
        LoadPartyGrid()
    End Sub
    Private Sub fgParty_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgParty.AfterRowColChange
        If fgParty Is Nothing OrElse fgParty.IsDisposed OrElse fgParty.Disposing Then Exit Sub
        ' The "=" inside is a comparison that binds tighter than AndAlso, so the label is visible
        ' only when the grid is editable and a last name has been typed.
        lblSearchByLastName.Visible = _ReadOnlyGrid = False AndAlso LastName.Length > 0
    End Sub
    Private Sub fgParty_RowColChange(ByVal sender As Object, ByVal e As EventArgs) Handles fgParty.RowColChange
        ' The search-key rows (name parts, DL fields and DOB) are listed with no action so that
        ' staying on them keeps the search results open; moving to any other row hides them.
        Select Case fgParty.Row
            Case PartyRow.LastName, PartyRow.FirstName, _
                PartyRow.MiddleName, PartyRow.SuffixName, _
                PartyRow.DLState, PartyRow.DLNumber, _
                PartyRow.DLClass, PartyRow.DOB
            Case Else
                RaiseEvent HideSearchResultsPanel(sender, EventArgs.Empty)
        End Select
    End Sub
    ''' <summary>
    ''' Prepares the editor each time a cell starts editing: text editors are upper-cased and fully
    ''' selected, while combo, date and lookup editors get fgEditorKeyDown for Tab handling.
    ''' </summary>
    Private Sub fgParty_SetupEditor(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgParty.SetupEditor
        Dim oTB As TextBox = TryCast(fgParty.Editor, System.Windows.Forms.TextBox)
        If oTB IsNot Nothing Then
            oTB.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        End If
        ' Rows without UserData are skipped for the second part; every row built by LoadPartyGrid
        ' sets UserData.
        Dim r As C1.Win.C1FlexGrid.Row = fgParty.Rows(fgParty.RowSel)
        If r Is Nothing OrElse r.UserData Is Nothing Then Exit Sub
        If TypeOf fgParty.Editor Is TextBox Then
            CType(fgParty.Editor, TextBox).CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            CType(fgParty.Editor, TextBox).SelectAll()
        ElseIf TypeOf fgParty.Editor Is ComboBox Then
            AddHandler CType(fgParty.Editor, ComboBox).KeyDown, AddressOf fgEditorKeyDown
        ElseIf TypeOf fgParty.Editor Is DradaNo.FENRIZADateBox Then
            AddHandler CType(fgParty.Editor, DradaNo.FENRIZADateBox).KeyDown, AddressOf fgEditorKeyDown
        ElseIf TypeOf fgParty.Editor Is FENRIZA.Court.CourtControls.LookupComboBox Then
            AddHandler CType(fgParty.Editor, FENRIZA.Court.CourtControls.LookupComboBox).KeyDown, AddressOf fgEditorKeyDown
        End If

    End Sub
    ''' <summary>
    ''' Reconciles a typed zip with city and state against the zip-code table, filling the cells
    ''' from a single match or from a chooser dialog; a blank zip does nothing.
    ''' </summary>
    Private Sub AutoAssignZipCode(ByVal zipCode As String, ByVal city As String, ByVal state As String)
        If IsNullEmptyOrWhiteSpace(zipCode) Then Exit Sub

        Dim iCount As Integer = 0
        Dim zipCodes As New FENRIZA.Court.Business.cZipCodes(CourtGlobals.Globals.Database, CourtGlobals.Globals)
        ' With all three values present the combination is only checked for existence; otherwise a
        ' query finds the matches for the zip plus whichever of city and state were given.
        If Not IsNullEmptyOrWhiteSpace(city) AndAlso Not IsNullEmptyOrWhiteSpace(state) Then
            'If we have the zipcode, city and state then check if it exists exactly
            'and prompt if it doesn't
            If Not zipCodes.Exists(zipCode, city, state) Then

                Const DO_NOT_BUTTON As Windows.Forms.DialogResult = Windows.Forms.DialogResult.Yes
                ' The prompt adds "or create this entry" only for users with access to
                ' Admin_tblZipCode; answering Yes opens the chooser prefilled with the typed
                ' values.
                Dim DO_NOT_Response As Windows.Forms.DialogResult = System.Windows.Forms.MessageBox.Show(String.Format("The city, state, and zip code combination that you specified does not exist in the database, would you like to search{0}?", If(CourtGlobals.Globals.Database.CurrentUser.Rights.CanAccess("Admin_tblZipCode"), " or create this entry", String.Empty)), _
                                                                              "Choose Zip Code", Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Question)
                If DO_NOT_Response = DO_NOT_BUTTON Then
                    Using newForm As frmZipCodeChooser = New frmZipCodeChooser(Nothing)
                        newForm.SearchZipCode = zipCode
                        newForm.SearchCity = city
                        newForm.SearchState = state
                        If newForm.ShowDialog() = DialogResult.OK Then
                            ' Me is required because the parameters city and state hide the City
                            ' and State properties; Zip is not hidden, since its parameter is
                            ' named zipCode.
                            Me.City = newForm.SelectedZipCode.City
                            Me.State = newForm.SelectedZipCode.State
                            Zip = newForm.SelectedZipCode.ZipCode
                        End If
                    End Using
                End If
            End If
        Else
            ' Single quotes in the values are doubled for the SQL string literals; for zip
            ' "12345", a blank city and state "ZZ" the filter is WHERE ZipCode = '12345' AND State
            ' = 'ZZ'.
            zipCodes.Load(String.Format("SELECT {0} FROM {1} WHERE ZipCode = '{2}'{3}{4}", _
                                        zipCodes.GetCSVListofDBFields, _
                                        zipCodes.GetTableName, _
                                        zipCode.Replace("'", "''"), If(IsNullEmptyOrWhiteSpace(city), String.Empty, " AND City = '" & city.Replace("'", "''") & "'"), _
                                        If(IsNullEmptyOrWhiteSpace(state), String.Empty, " AND State = '" & state.Replace("'", "''") & "'")))

            iCount = zipCodes.Count
            ' Several matches let the user pick one, and cancelling the chooser leaves the cells
            ' as typed.
            If iCount > 1 Then
                Using newForm As frmZipCodeChooser = New frmZipCodeChooser(zipCodes)
                    Dim result As Integer = newForm.ShowDialog()
                    If result = DialogResult.OK Then
                        Me.City = newForm.SelectedZipCode.City
                        Me.State = newForm.SelectedZipCode.State
                        Zip = newForm.SelectedZipCode.ZipCode
                    End If
                End Using
            ElseIf iCount = 1 Then
                ' A single match fills city, state and zip directly without a prompt.
                Me.City = zipCodes.Items(0).City
                Me.State = zipCodes.Items(0).State
                Zip = zipCodes.Items(0).ZipCode
            Else


                Const DO_NOT_BUTTON As Windows.Forms.DialogResult = Windows.Forms.DialogResult.Yes
                ' The message names only what was typed: with a blank city and a given state it
                ' reads "The state and zip code that you specified does not exist...".
                Dim DO_NOT_Response As Windows.Forms.DialogResult = System.Windows.Forms.MessageBox.Show(String.Format("The {0}{1}zip code that you specified does not exist in the database, would you like to search{2}?", If(IsNullEmptyOrWhiteSpace(city), String.Empty, "city and "), If(IsNullEmptyOrWhiteSpace(state), String.Empty, "state and "), If(CourtGlobals.Globals.Database.CurrentUser.Rights.CanAccess("Admin_tblZipCode"), " or create this entry", String.Empty)), _
                                        "Choose Zip Code", Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Question)
                If DO_NOT_Response = DO_NOT_BUTTON Then
                    Using newForm As frmZipCodeChooser = New frmZipCodeChooser(Nothing)
                        newForm.SearchZipCode = zipCode
                        newForm.SearchCity = city
                        newForm.SearchState = state
                        If newForm.ShowDialog() = DialogResult.OK Then

                            Me.City = newForm.SelectedZipCode.City
                            Me.State = newForm.SelectedZipCode.State
                            Zip = newForm.SelectedZipCode.ZipCode
                        End If
                    End Using
                End If

            End If
        End If

    End Sub


    ''' <summary>
    ''' Tab and Enter in the text, phone and SSN editors are consumed and move the cursor one row
    ''' down; on the last row the cursor stays where it is.
    ''' </summary>
    Private Sub tb_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tb.KeyDown, tbPhone.KeyDown, tbSSN.KeyDown
        Select Case e.KeyCode
            Case Keys.Tab, Keys.Enter
                e.Handled = True
                If fgParty.Row < fgParty.Rows.Count - 1 Then
                    fgParty.Row += 1
                End If
        End Select
    End Sub
    ''' <summary>
    ''' The bound party is disposed with the control, and any exception from its disposal is
    ''' ignored.
    ''' </summary>
    Private Sub ucPartyGrid_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If Not Me.Disposing Then Exit Sub
        If _party IsNot Nothing Then
            Try
                _party.Dispose()
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Editing is started and committed on cell (0,1), then Down and Up keystrokes are queued to
    ''' the focused control, moving the cursor down a row and back.
    ''' </summary>
    Private Sub ucPartyGrid_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        fgParty.StartEditing(0, 1)
        fgParty.FinishEditing(True)
        System.Windows.Forms.SendKeys.Send("{DOWN}")
        System.Windows.Forms.SendKeys.Send("{UP}")
        lblSearchByLastName.Visible = False
    End Sub
    ''' <summary>
    ''' Editor key handler attached by SetupEditor and EnterCell: Tab is turned into Enter, which
    ''' commits the edit and lets the grid's Enter handling move on.
    ''' </summary>
    Private Sub fgEditorKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' On State and DL State rows the drop-down keeps its own key handling.
        If fgParty.Row = PartyRow.DLState OrElse fgParty.Row = PartyRow.State Then Exit Sub
        If (e.Shift AndAlso e.KeyCode = Keys.Tab) Then
            Exit Sub
        ElseIf (e.KeyCode = Keys.Tab) Then
            ' The Tab is consumed and replaced by an Enter keystroke, while Shift+Tab is let
            ' through unchanged so backward movement still works.
            e.Handled = True
            SendKeys.Send("{ENTER}")
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Gaining focus announces the current row's "table.field" tag so listeners can highlight the
    ''' matching section.
    ''' </summary>
    Private Sub fgParty_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgParty.GotFocus
        If fgParty.Row < 0 Then Exit Sub
        Dim r As C1.Win.C1FlexGrid.Row = fgParty.Rows(fgParty.Row)
        If r Is Nothing OrElse r.UserData Is Nothing Then Exit Sub
        RaiseEvent HighlightSection(r.UserData.ToString(), EventArgs.Empty)
    End Sub
    Private Sub fgParty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgParty.KeyDown
        ' F3 raises FocusSearch without marking the key handled; F7 and F8 close the search
        ' results and step back or forward.
        If e.KeyData = Keys.F3 Then
            RaiseEvent FocusSearch(sender, EventArgs.Empty)

        ElseIf e.KeyData = Keys.F7 Then
            e.Handled = True
            RaiseEvent HideSearchResultsPanel(sender, EventArgs.Empty)
            RaiseEvent PreviousStep(sender, EventArgs.Empty)
        ElseIf e.KeyData = Keys.F8 Then
            e.Handled = True
            RaiseEvent HideSearchResultsPanel(sender, EventArgs.Empty)
            RaiseEvent NextStep(sender, EventArgs.Empty)
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter moves down one row; on the last row it raises FocusNextStep so the next entry
            ' step receives focus.
            e.Handled = True
            If fgParty.Row < fgParty.Rows.Count - 1 Then
                fgParty.Row += 1
            ElseIf fgParty.Row = fgParty.Rows.Count - 1 Then
                RaiseEvent FocusNextStep(sender, EventArgs.Empty)
            End If
        ElseIf e.KeyCode = Keys.Tab Then
            ' Shift+Tab stays unhandled so the grid's normal backward movement applies; plain Tab
            ' behaves like Enter.
            If e.Shift Then
                e.Handled = False
            Else
                e.Handled = True
                If fgParty.Row < fgParty.Rows.Count - 1 Then
                    fgParty.Row += 1
                ElseIf fgParty.Row = fgParty.Rows.Count - 1 Then
                    RaiseEvent FocusNextStep(sender, EventArgs.Empty)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Key handling while a cell editor is active.
    ''' </summary>
    Private Sub fgParty_KeyDownEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyEditEventArgs) Handles fgParty.KeyDownEdit
        If e.KeyData = Keys.F3 Then
            RaiseEvent FocusSearch(sender, EventArgs.Empty)

        ElseIf e.KeyCode = Keys.Enter Then
            ' Unlike Tab here and Enter outside editing, Enter on the last row does nothing and
            ' does not raise FocusNextStep.
            e.Handled = True
            If fgParty.Row < fgParty.Rows.Count - 1 Then
                fgParty.Row += 1
            End If
        ElseIf e.KeyCode = Keys.Tab Then
            e.Handled = True
            If fgParty.Row < fgParty.Rows.Count - 1 Then
                fgParty.Row += 1
            ElseIf fgParty.Row = fgParty.Rows.Count - 1 Then
                RaiseEvent FocusNextStep(sender, EventArgs.Empty)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Expands a one- or two-digit DL expiry year to four digits; e is ByRef so Cancel can be set
    ''' for the caller.
    ''' </summary>
    Private Sub ValidateYear(ByRef e As C1.Win.C1FlexGrid.RowColEventArgs)
        Dim ival As Integer = 0
        ' A value of 0 or below becomes an empty string, so an empty cell is left alone.
        Dim s As String = If(DLExpireYear <= 0, String.Empty, DLExpireYear.ToString)
        If s.Trim.Length > 0 Then
            If Integer.TryParse(s.Trim, ival) Then
                Select Case s.Trim.Length
                    Case 2, 1
                        ' Two-digit pivot: a value of 7 gives 2007 and 25 gives 2025, while 30
                        ' gives 1930; a four-digit year such as 2031 is left unchanged.
                        If ival <= 25 Then
                            ival += 2000
                        Else
                            ival += 1900
                        End If
                        DLExpireYear = ival
                    Case Else
                        'nothing to resolve
                End Select
            Else
                Dim sMessage As String = String.Format("{0} is not a valid year!")
                System.Windows.Forms.MessageBox.Show(sMessage, "Invalid Year", Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                DLExpireYear = 0

                e.Cancel = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds search parameters from every grid row, keyed by the row's "table.field" tag; it is
    ''' used for the last-name-only search and returns an empty set on a disposed grid.
    ''' </summary>
    Private Function CreatePartyParams() As cPartyParams

        Dim oPartyParams As New cPartyParams
        Dim sValue As String = String.Empty
        Dim iSets As Integer = 0
        Dim sCitnNumber As String = String.Empty

        If fgParty Is Nothing OrElse fgParty.IsDisposed OrElse fgParty.Disposing Then Return oPartyParams

        ' Every row adds a parameter, with an empty string when the cell is Nothing, so the set
        ' always has one entry per row.
        For i As Integer = 0 To fgParty.Rows.Count - 1
            sValue = String.Empty
            With oPartyParams
                If fgParty.Rows(i)(1) IsNot Nothing Then

                    Select Case i
                        Case PartyRow.DLState
                            ' Code cells keep only the text before the first "-", trimmed; for
                            ' example "AB - SOME NAME" yields "AB".
                            sValue = fgParty.Rows(i)(1).ToString.Split("-".ToCharArray)(0).Trim
                            If sValue.Trim.Length > 0 Then
                                iSets += 1
                            End If
                        Case PartyRow.State, PartyRow.Race, PartyRow.Sex
                            sValue = fgParty.Rows(i)(1).ToString.Split("-".ToCharArray)(0).Trim
                        Case PartyRow.LastName, PartyRow.FirstName, PartyRow.MiddleName
                            sValue = fgParty.Rows(i)(1).ToString
                            If sValue.Trim.Length > 0 Then
                                iSets += 1
                            End If
                        Case PartyRow.Height
                            ' Height is normalized by FormatHeightString and written back, so
                            ' building the search also rewrites the Height cell.
                            sValue = CourtFunctions.Numbers.FormatHeightString(fgParty.Rows(i)(1).ToString)
                            fgParty.Rows(i)(1) = sValue
                        Case PartyRow.DLNumber
                            sValue = fgParty.Rows(i)(1).ToString
                            If sValue.Trim.Length > 0 Then
                                iSets += 1
                            End If

                        Case Else
                            sValue = fgParty.Rows(i)(1).ToString
                    End Select
                End If
                ' The parameter key is the row's UserData, such as "tblParty.DriversLicenseState".
                .AddParam(fgParty.Rows(i).UserData.ToString, sValue)
            End With
        Next

        Return oPartyParams
    End Function
    ''' <summary>
    ''' After a cell edit: expands DL expiry years, raises Search for key fields while no party is
    ''' loaded, updates the search label, derives a DL number when enabled, and reconciles the zip.
    ''' </summary>
    Private Sub fgParty_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) _
               Handles fgParty.AfterEdit

        ' A blank edit returns at once, so clearing a cell triggers no search, no DL calculation
        ' and no zip lookup.
        If fgParty.Rows(e.Row)(1) Is Nothing OrElse fgParty.Rows(e.Row)(1).ToString.Trim = "" Then
            Exit Sub
        End If

        ' Expiry-year edits only run the year expansion and never start a search.
        If e.Row = PartyRow.DLExpireYear Then
            ValidateYear(e)

            Exit Sub
        End If

        Dim sValue As String = String.Empty
        Dim iSets As Integer = 0
        Dim sCitnNumber As String = String.Empty

        ' Parameters are built the same way as in CreatePartyParams, including the Height rewrite.
        Dim oPartyParams As New cPartyParams
        For i As Integer = 0 To fgParty.Rows.Count - 1
            sValue = String.Empty
            With oPartyParams
                If fgParty.Rows(i)(1) IsNot Nothing Then

                    Select Case i
                        Case PartyRow.DLState, PartyRow.State
                            sValue = fgParty.Rows(i)(1).ToString.Split("-".ToCharArray)(0).Trim
                            If sValue.Trim.Length > 0 Then
                                iSets += 1
                            End If
                        Case PartyRow.Race, PartyRow.Sex
                            sValue = fgParty.Rows(i)(1).ToString.Split("-".ToCharArray)(0).Trim
                        Case PartyRow.LastName, PartyRow.FirstName, PartyRow.MiddleName
                            sValue = fgParty.Rows(i)(1).ToString
                            If sValue.Trim.Length > 0 Then
                                iSets += 1
                            End If
                        Case PartyRow.Height
                            sValue = CourtFunctions.Numbers.FormatHeightString(fgParty.Rows(i)(1).ToString)
                            fgParty.Rows(i)(1) = sValue
                        Case PartyRow.DLNumber
                            sValue = fgParty.Rows(i)(1).ToString
                            If sValue.Trim.Length > 0 Then
                                iSets += 1
                            End If

                        Case Else
                            sValue = fgParty.Rows(i)(1).ToString
                    End Select
                End If
                .AddParam(fgParty.Rows(i).UserData.ToString, sValue)
            End With
        Next

        ' The search is keyed on the grid's current row and runs only while no party is bound, so
        ' editing a loaded party never starts a lookup.
        Select Case fgParty.Row
            Case PartyRow.LastName, PartyRow.FirstName, PartyRow.MiddleName, PartyRow.DLState, PartyRow.DLNumber, PartyRow.DOB
                If Party Is Nothing Then
                    RaiseEvent Search(oPartyParams, EventArgs.Empty)
                End If
            Case Else
        End Select
        ' The label shows once a last name exists on an editable grid.
        lblSearchByLastName.Visible = LastName.Length > 0 AndAlso Not _ReadOnlyGrid
        ' The DL number is derived only when the setting is on and last name, first name, DL
        ' State, gender and birth date are all present.
        If CourtGlobals.Globals.Settings.AutoCalculateDL AndAlso _
            LastName.Length > 0 AndAlso _
            FirstName.Length > 0 AndAlso _
            DLState.Length > 0 AndAlso _
            Gender.Length > 0 AndAlso _
            DateOfBirth > Date.MinValue Then
            Try
                'If no provided DLNumber then 
                'calculate it
                Dim iGen As CourtFunctions.Names.eGender = CType([Enum].Parse(GetType(CourtFunctions.Names.eGender), Gender.Substring(0, 1), True), Integer)
                ' Gender's first letter and DL State's first two letters are parsed into enums
                ' ignoring case; an unknown code or a one-letter state throws and is swallowed by
                ' the empty Catch, leaving DL # untouched.
                Dim iState As CourtFunctions.Names.eState = CType([Enum].Parse(GetType(CourtFunctions.Names.eState), DLState.Substring(0, 2), True), Integer)
                ' An existing DL number is never overwritten; only an empty cell receives the
                ' derived value.
                If DLNumber.Trim.Length = 0 Then
                    Dim sDLN As String = CourtFunctions.Names.DriverLicenseFromName(iGen, _
                                                                                    LastName, FirstName, MiddleName, _
                                                                                    DateOfBirth, iState)
                    If sDLN.Trim.Length > 0 Then
                        ' A derived number starting with "FL" has those two characters removed
                        ' before it is stored.
                        If sDLN.StartsWith("FL") Then
                            DLNumber = sDLN.Substring(2)
                        Else
                            DLNumber = sDLN
                        End If
                    End If
                End If
            Catch
            End Try
        End If
        ' The zip reconciliation runs only when the Zip row itself was edited, after the other
        ' updates above.
        If e.Row = PartyRow.Zip Then
            AutoAssignZipCode(Zip, City, State)
            'base search on zip code, city and state
        End If

    End Sub
    ''' <summary>
    ''' Entering a cell prepares the row's editor like SetupEditor does and announces the row's
    ''' "table.field" tag through HighlightSection.
    ''' </summary>
    Private Sub fgParty_EnterCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgParty.EnterCell
        ' Cell entries during construction, or with no current row, are ignored.
        If _loading OrElse fgParty.Row < 0 Then Exit Sub
        Dim r As C1.Win.C1FlexGrid.Row = fgParty.Rows(fgParty.RowSel)
        If r Is Nothing OrElse r.UserData Is Nothing Then Exit Sub
        If TypeOf r.Editor Is TextBox Then
            CType(r.Editor, TextBox).CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            CType(r.Editor, TextBox).SelectAll()

        ElseIf TypeOf r.Editor Is ComboBox Then
            AddHandler CType(r.Editor, ComboBox).KeyDown, AddressOf fgEditorKeyDown
        ElseIf TypeOf r.Editor Is DradaNo.FENRIZADateBox Then
            AddHandler CType(r.Editor, DradaNo.FENRIZADateBox).KeyDown, AddressOf fgEditorKeyDown
        ElseIf TypeOf r.Editor Is FENRIZA.Court.CourtControls.LookupComboBox Then
            AddHandler CType(r.Editor, FENRIZA.Court.CourtControls.LookupComboBox).KeyDown, AddressOf fgEditorKeyDown
        End If


        RaiseEvent HighlightSection(r.UserData.ToString(), EventArgs.Empty)
    End Sub
    ''' <summary>
    ''' Rebuilds all rows from the field defaults in one of two orders, storing each row's index in
    ''' PartyRow or Integer.MaxValue for a hidden field, so the row indices change whenever this
    ''' runs.
    ''' </summary>
    Private Sub LoadPartyGrid()
        Dim r As C1.Win.C1FlexGrid.Row = Nothing
        Dim fd As cFieldDefault = Nothing

        ' Clearing to zero rows drops all values, so anything typed is lost and row indices
        ' restart at 0.
        fgParty.Rows.Count = 0

        ' The new order is SSN, license fields, names, address, phone, DOB, race, gender, height
        ' and optional weight/eye/hair; the old order is the same except the license fields move
        ' to the end.
        If PartyRow.UseNewOrder Then
            'Party Race, drivers license, height...etc (SettingsMuniSystem = True)
            'Party Phone (SettingsMuniSystem = True)

            If CourtGlobals.Globals.Settings.CitationEntryShowSSN Then
                ' The SSN row is considered only when the setting CitationEntryShowSSN is on.
                fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("SSN", "tblParty")
                If fd.FieldVisible Then
                    ' Rows.Add appends, so r.Index is the next free position and depends on how
                    ' many earlier fields were visible.
                    r = fgParty.Rows.Add()
                    PartyRow.SSN = r.Index
                    r(0) = "SSN"
                    fgParty.SetCellStyle(PartyRow.SSN, 1, _csSSN)
                    r.UserData = "tblParty.SSN"
                    ' Required fields get the red caption style on the label cell; the value cell
                    ' keeps its type style.
                    If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.SSN, 0, _csRequired)
                    ' SSN and DL State are the only rows prefilled with their field defaults here;
                    ' all other values start empty.
                    r(1) = fd.DefaultValue
                Else
                    ' Integer.MaxValue makes IsValidRow false, so the properties skip this field
                    ' and the Select Case row checks never match it.
                    PartyRow.SSN = Integer.MaxValue
                End If
            End If
            fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("DriversLicenseState", "tblParty")
            If fd.FieldVisible Then
                r = fgParty.Rows.Add()
                PartyRow.DLState = r.Index
                r(0) = "DL State"
                fgParty.SetCellStyle(PartyRow.DLState, 1, _csStates)
                r.UserData = "tblParty.DriversLicenseState"
                If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.DLState, 0, _csRequired)
                r(1) = fd.DefaultValue
            Else
                PartyRow.DLState = Integer.MaxValue
            End If
            fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("DriversLicenseNumber", "tblParty")
            If fd.FieldVisible Then
                r = fgParty.Rows.Add()
                PartyRow.DLNumber = r.Index
                r(0) = "DL #"
                fgParty.SetCellStyle(PartyRow.DLNumber, 1, _csString)
                r.UserData = "tblParty.DriversLicenseNumber"
                If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.DLNumber, 0, _csRequired)
            Else
                PartyRow.DLNumber = Integer.MaxValue
            End If
            fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("DriversLicenseClass", "tblParty")
            If fd.FieldVisible Then
                r = fgParty.Rows.Add()
                PartyRow.DLClass = r.Index
                r(0) = "DL Class"
                fgParty.SetCellStyle(PartyRow.DLClass, 1, _csString)
                r.UserData = "tblParty.DriversLicenseClass"
                If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.DLClass, 0, _csRequired)
            Else
                PartyRow.DLClass = Integer.MaxValue
            End If
            fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("DriversLicenseExpirationYear", "tblParty")
            If fd.FieldVisible Then
                r = fgParty.Rows.Add()
                PartyRow.DLExpireYear = r.Index
                r(0) = "DL Expire Yr"
                fgParty.SetCellStyle(PartyRow.DLExpireYear, 1, _csInt)
                r.UserData = "tblParty.DriversLicenseExpirationYear"
                If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.DLExpireYear, 0, _csRequired)
            Else
                PartyRow.DLExpireYear = Integer.MaxValue
            End If
            'Party Name
            fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("LastOrBusinessName", "tblPartyName")
            If fd.FieldVisible Then
                r = fgParty.Rows.Add()
                PartyRow.LastName = r.Index
                r(0) = "Last Name"
                fgParty.SetCellStyle(PartyRow.LastName, 1, _csString)
                r.UserData = "tblPartyName.LastOrBusinessName"
                If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.LastName, 0, _csRequired)
            Else
                PartyRow.LastName = Integer.MaxValue
            End If
            fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("FirstName", "tblPartyName")
            If fd.FieldVisible Then
                r = fgParty.Rows.Add()
                PartyRow.FirstName = r.Index
                r(0) = "First Name"
                fgParty.SetCellStyle(PartyRow.FirstName, 1, _csString)
                r.UserData = "tblPartyName.FirstName"
                If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.FirstName, 0, _csRequired)
            Else
                PartyRow.FirstName = Integer.MaxValue
            End If
            fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("MiddleName", "tblPartyName")
            If fd.FieldVisible Then
                r = fgParty.Rows.Add()
                PartyRow.MiddleName = r.Index
                r(0) = "Middle Name"
                fgParty.SetCellStyle(PartyRow.MiddleName, 1, _csString)
                r.UserData = "tblPartyName.MiddleName"
                If CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("MiddleName", "tblPartyName").IsRequired Then
                    fgParty.SetCellStyle(PartyRow.MiddleName, 0, _csRequired)
                End If
            Else
                PartyRow.MiddleName = Integer.MaxValue
            End If
            fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("SuffixName", "tblPartyName")
            If fd.FieldVisible Then
                r = fgParty.Rows.Add()
                PartyRow.SuffixName = r.Index
                r(0) = "Suffix"
                fgParty.SetCellStyle(PartyRow.SuffixName, 1, _csString)
                r.UserData = "tblPartyName.SuffixName"
                If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.SuffixName, 0, _csRequired)
            Else
                PartyRow.SuffixName = Integer.MaxValue
            End If


            'Party Address (SettingsMuniSystem = False)
            fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("Address1", "tblPartyAddress")
            If fd.FieldVisible Then
                r = fgParty.Rows.Add()
                PartyRow.Address = r.Index
                r(0) = "Street Address"
                fgParty.SetCellStyle(PartyRow.Address, 1, _csString)
                r.UserData = "tblPartyAddress.Address1"
                If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.Address, 0, _csRequired)
            Else
                PartyRow.Address = Integer.MaxValue
            End If
            fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("Address2", "tblPartyAddress")
            If fd.FieldVisible Then
                r = fgParty.Rows.Add()
                PartyRow.Address2 = r.Index
                r(0) = "Address 2"
                fgParty.SetCellStyle(PartyRow.Address2, 1, _csString)
                r.UserData = "tblPartyAddress.Address2"
                If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.Address2, 0, _csRequired)
            Else
                PartyRow.Address2 = Integer.MaxValue
            End If
            fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("City", "tblPartyAddress")
            If fd.FieldVisible Then
                r = fgParty.Rows.Add()
                PartyRow.City = r.Index
                r(0) = "City"
                fgParty.SetCellStyle(PartyRow.City, 1, _csString)
                r.UserData = "tblPartyAddress.City"
                If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.City, 0, _csRequired)
            Else
                PartyRow.City = Integer.MaxValue
            End If
            fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("State", "tblPartyAddress")
            If fd.FieldVisible Then
                r = fgParty.Rows.Add()
                PartyRow.State = r.Index
                r(0) = "State"
                fgParty.SetCellStyle(PartyRow.State, 1, _csStates)
                r.UserData = "tblPartyAddress.State"
                If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.State, 0, _csRequired)
            Else
                PartyRow.State = Integer.MaxValue
            End If
            fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("Zip", "tblPartyAddress")
            If fd.FieldVisible Then
                r = fgParty.Rows.Add()
                PartyRow.Zip = r.Index
                r(0) = "Zip"
                fgParty.SetCellStyle(PartyRow.Zip, 1, _csString)
                r.UserData = "tblPartyAddress.Zip"
                If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.Zip, 0, _csRequired)
            Else
                PartyRow.Zip = Integer.MaxValue
            End If

            fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("PhoneNumber", "tblPartyPhone")
            If fd.FieldVisible Then
                r = fgParty.Rows.Add()
                PartyRow.Phone = r.Index
                r(0) = "Phone"
                fgParty.SetCellStyle(PartyRow.Phone, 1, _csPhone)
                r.UserData = "tblPartyPhone.PhoneNumber"
                If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.Phone, 0, _csRequired)
            Else
                PartyRow.Phone = Integer.MaxValue
            End If

            fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("DOB", "tblParty")
            If fd.FieldVisible Then
                r = fgParty.Rows.Add()
                PartyRow.DOB = r.Index
                r(0) = "Date Of Birth"
                fgParty.SetCellStyle(PartyRow.DOB, 1, _csDate)
                r.UserData = "tblParty.DOB"
                If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.DOB, 0, _csRequired)
            Else
                PartyRow.DOB = Integer.MaxValue
            End If

            fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("Race", "tblParty")
            If fd.FieldVisible Then
                r = fgParty.Rows.Add()
                PartyRow.Race = r.Index
                r(0) = "Race"
                fgParty.SetCellStyle(PartyRow.Race, 1, _csRace)
                r.UserData = "tblParty.Race"
                If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.Race, 0, _csRequired)
            Else
                PartyRow.Race = Integer.MaxValue
            End If
            fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("Gender", "tblParty")
            If fd.FieldVisible Then
                r = fgParty.Rows.Add()
                PartyRow.Sex = r.Index
                r(0) = "Gender"
                fgParty.SetCellStyle(PartyRow.Sex, 1, _csGender)
                r.UserData = "tblParty.Gender"
                If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.Sex, 0, _csRequired)
            Else
                PartyRow.Sex = Integer.MaxValue
            End If

            fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("Height", "tblParty")
            If fd.FieldVisible Then
                r = fgParty.Rows.Add()
                PartyRow.Height = r.Index
                r(0) = "Height"
                fgParty.SetCellStyle(PartyRow.Height, 1, _csString)
                r.UserData = "tblParty.Height"
                If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.Height, 0, _csRequired)
            Else
                PartyRow.Height = Integer.MaxValue
            End If
            ' Weight, eye colour and hair colour rows are added only on systems where the
            ' MuniSystem setting is on.
            If AddWeightEyeandHairColorFields() Then
                fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("Weight", "tblParty")
                If fd.FieldVisible Then
                    r = fgParty.Rows.Add()
                    PartyRow.Weight = r.Index
                    r(0) = "Weight"
                    fgParty.SetCellStyle(PartyRow.Weight, 1, _csString)
                    r.UserData = "tblParty.Weight"
                    If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.Weight, 0, _csRequired)
                Else
                    PartyRow.Weight = Integer.MaxValue
                End If
                fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("EyeColor", "tblParty")
                If fd.FieldVisible Then
                    r = fgParty.Rows.Add()
                    PartyRow.EyeColor = r.Index
                    r(0) = "EyeColor"
                    fgParty.SetCellStyle(PartyRow.EyeColor, 1, _csString)
                    r.UserData = "tblParty.EyeColor"
                    If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.EyeColor, 0, _csRequired)
                Else
                    PartyRow.EyeColor = Integer.MaxValue
                End If
                fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("HairColor", "tblParty")
                If fd.FieldVisible Then
                    r = fgParty.Rows.Add()
                    PartyRow.HairColor = r.Index
                    r(0) = "HairColor"
                    fgParty.SetCellStyle(PartyRow.HairColor, 1, _csString)
                    r.UserData = "tblParty.HairColor"
                    If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.HairColor, 0, _csRequired)
                Else
                    PartyRow.HairColor = Integer.MaxValue
                End If
            End If

        Else 'Old Citation Entry Table Order
            'Party Name, address (SettingsMuniSystem = False)
            'Party Race, drivers license, height...etc, address, phone, name (SettingsMuniSystem = True)

            If CourtGlobals.Globals.Settings.CitationEntryShowSSN Then
                ' Same SSN handling as in the new order, placed first as well.
                fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("SSN", "tblParty")
                If fd.FieldVisible Then
                    r = fgParty.Rows.Add()
                    PartyRow.SSN = r.Index
                    r(0) = "SSN"
                    fgParty.SetCellStyle(PartyRow.SSN, 1, _csSSN)
                    r.UserData = "tblParty.SSN"
                    If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.SSN, 0, _csRequired)
                    r(1) = fd.DefaultValue
                Else
                    PartyRow.SSN = Integer.MaxValue
                End If
            End If

            fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("LastOrBusinessName", "tblPartyName")
            If fd.FieldVisible Then
                r = fgParty.Rows.Add()
                PartyRow.LastName = r.Index
                r(0) = "Last Name"
                fgParty.SetCellStyle(PartyRow.LastName, 1, _csString)
                r.UserData = "tblPartyName.LastOrBusinessName"
                If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.LastName, 0, _csRequired)
            Else
                PartyRow.LastName = Integer.MaxValue
            End If
            fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("FirstName", "tblPartyName")
            If fd.FieldVisible Then
                r = fgParty.Rows.Add()
                PartyRow.FirstName = r.Index
                r(0) = "First Name"
                fgParty.SetCellStyle(PartyRow.FirstName, 1, _csString)
                r.UserData = "tblPartyName.FirstName"
                If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.FirstName, 0, _csRequired)
            Else
                PartyRow.FirstName = Integer.MaxValue
            End If

            fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("MiddleName", "tblPartyName")
            If fd.FieldVisible Then
                r = fgParty.Rows.Add()
                PartyRow.MiddleName = r.Index
                r(0) = "Middle Name"
                fgParty.SetCellStyle(PartyRow.MiddleName, 1, _csString)
                r.UserData = "tblPartyName.MiddleName"
                If fd.IsRequired Then
                    fgParty.SetCellStyle(PartyRow.MiddleName, 0, _csRequired)
                End If
            Else
                PartyRow.MiddleName = Integer.MaxValue
            End If
            fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("SuffixName", "tblPartyName")
            If fd.FieldVisible Then
                r = fgParty.Rows.Add()
                PartyRow.SuffixName = r.Index
                r(0) = "Suffix"
                fgParty.SetCellStyle(PartyRow.SuffixName, 1, _csString)
                r.UserData = "tblPartyName.SuffixName"
                If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.SuffixName, 0, _csRequired)
            Else
                PartyRow.SuffixName = Integer.MaxValue
            End If

            'Party Address (SettingsMuniSystem = False)
            fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("Address1", "tblPartyAddress")
            If fd.FieldVisible Then
                r = fgParty.Rows.Add()
                PartyRow.Address = r.Index
                r(0) = "Street Address"
                fgParty.SetCellStyle(PartyRow.Address, 1, _csString)
                r.UserData = "tblPartyAddress.Address1"
                If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.Address, 0, _csRequired)
            Else
                PartyRow.Address = Integer.MaxValue
            End If
            fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("Address2", "tblPartyAddress")
            If fd.FieldVisible Then
                r = fgParty.Rows.Add()
                PartyRow.Address2 = r.Index
                r(0) = "Address 2"
                fgParty.SetCellStyle(PartyRow.Address2, 1, _csString)
                r.UserData = "tblPartyAddress.Address2"
                If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.Address2, 0, _csRequired)
            Else
                PartyRow.Address2 = Integer.MaxValue
            End If
            fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("City", "tblPartyAddress")
            If fd.FieldVisible Then
                r = fgParty.Rows.Add()
                PartyRow.City = r.Index
                r(0) = "City"
                fgParty.SetCellStyle(PartyRow.City, 1, _csString)
                r.UserData = "tblPartyAddress.City"
                If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.City, 0, _csRequired)
            Else
                PartyRow.City = Integer.MaxValue
            End If
            fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("State", "tblPartyAddress")
            If fd.FieldVisible Then
                r = fgParty.Rows.Add()
                PartyRow.State = r.Index
                r(0) = "State"
                fgParty.SetCellStyle(PartyRow.State, 1, _csStates)
                r.UserData = "tblPartyAddress.State"
                If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.State, 0, _csRequired)
            Else
                PartyRow.State = Integer.MaxValue
            End If
            fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("Zip", "tblPartyAddress")
            If fd.FieldVisible Then
                r = fgParty.Rows.Add()
                PartyRow.Zip = r.Index
                r(0) = "Zip"
                fgParty.SetCellStyle(PartyRow.Zip, 1, _csString)
                r.UserData = "tblPartyAddress.Zip"
                If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.Zip, 0, _csRequired)
            Else
                PartyRow.Zip = Integer.MaxValue
            End If

            'Party Phone (SettingsMuniSystem = True)
            fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("PhoneNumber", "tblPartyPhone")
            If fd.FieldVisible Then
                r = fgParty.Rows.Add()
                PartyRow.Phone = r.Index
                r(0) = "Phone"
                fgParty.SetCellStyle(PartyRow.Phone, 1, _csPhone)
                r.UserData = "tblPartyPhone.PhoneNumber"
                If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.Phone, 0, _csRequired)
            Else
                PartyRow.Phone = Integer.MaxValue
            End If


            fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("DOB", "tblParty")
            If fd.FieldVisible Then
                r = fgParty.Rows.Add()
                PartyRow.DOB = r.Index
                r(0) = "Date Of Birth"
                fgParty.SetCellStyle(PartyRow.DOB, 1, _csDate)
                r.UserData = "tblParty.DOB"
                If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.DOB, 0, _csRequired)
            Else
                PartyRow.DOB = Integer.MaxValue
            End If

            fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("Race", "tblParty")
            If fd.FieldVisible Then
                r = fgParty.Rows.Add()
                PartyRow.Race = r.Index
                r(0) = "Race"
                fgParty.SetCellStyle(PartyRow.Race, 1, _csRace)
                r.UserData = "tblParty.Race"
                If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.Race, 0, _csRequired)
            Else
                PartyRow.Race = Integer.MaxValue
            End If
            fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("Gender", "tblParty")
            If fd.FieldVisible Then
                r = fgParty.Rows.Add()
                PartyRow.Sex = r.Index
                r(0) = "Gender"
                fgParty.SetCellStyle(PartyRow.Sex, 1, _csGender)
                r.UserData = "tblParty.Gender"
                If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.Sex, 0, _csRequired)
            Else
                PartyRow.Sex = Integer.MaxValue
            End If

            fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("Height", "tblParty")
            If fd.FieldVisible Then
                r = fgParty.Rows.Add()
                PartyRow.Height = r.Index
                r(0) = "Height"
                fgParty.SetCellStyle(PartyRow.Height, 1, _csString)
                r.UserData = "tblParty.Height"
                If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.Height, 0, _csRequired)
            Else
                PartyRow.Height = Integer.MaxValue
            End If
            If AddWeightEyeandHairColorFields() Then
                fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("Weight", "tblParty")
                If fd.FieldVisible Then
                    r = fgParty.Rows.Add()
                    PartyRow.Weight = r.Index
                    r(0) = "Weight"
                    fgParty.SetCellStyle(PartyRow.Weight, 1, _csString)
                    r.UserData = "tblParty.Weight"
                    If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.Weight, 0, _csRequired)
                Else
                    PartyRow.Weight = Integer.MaxValue
                End If
                fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("EyeColor", "tblParty")
                If fd.FieldVisible Then
                    r = fgParty.Rows.Add()
                    PartyRow.EyeColor = r.Index
                    r(0) = "EyeColor"
                    fgParty.SetCellStyle(PartyRow.EyeColor, 1, _csString)
                    r.UserData = "tblParty.EyeColor"
                    If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.EyeColor, 0, _csRequired)
                Else
                    PartyRow.EyeColor = Integer.MaxValue
                End If
                fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("HairColor", "tblParty")
                If fd.FieldVisible Then
                    r = fgParty.Rows.Add()
                    PartyRow.HairColor = r.Index
                    r(0) = "HairColor"
                    fgParty.SetCellStyle(PartyRow.HairColor, 1, _csString)
                    r.UserData = "tblParty.HairColor"
                    If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.HairColor, 0, _csRequired)
                Else
                    PartyRow.HairColor = Integer.MaxValue
                End If
            End If

            ' In the old order the license fields come last, with DL State again prefilled from
            ' its default.
            fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("DriversLicenseState", "tblParty")
            If fd.FieldVisible Then
                r = fgParty.Rows.Add()
                PartyRow.DLState = r.Index
                r(0) = "DL State"
                fgParty.SetCellStyle(PartyRow.DLState, 1, _csStates)
                r.UserData = "tblParty.DriversLicenseState"
                If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.DLState, 0, _csRequired)
                r(1) = fd.DefaultValue
            Else
                PartyRow.DLState = Integer.MaxValue
            End If
            fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("DriversLicenseNumber", "tblParty")
            If fd.FieldVisible Then
                r = fgParty.Rows.Add()
                PartyRow.DLNumber = r.Index
                r(0) = "DL #"
                fgParty.SetCellStyle(PartyRow.DLNumber, 1, _csString)
                r.UserData = "tblParty.DriversLicenseNumber"
                If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.DLNumber, 0, _csRequired)
            Else
                PartyRow.DLNumber = Integer.MaxValue
            End If
            fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("DriversLicenseClass", "tblParty")
            If fd.FieldVisible Then
                r = fgParty.Rows.Add()
                PartyRow.DLClass = r.Index
                r(0) = "DL Class"
                fgParty.SetCellStyle(PartyRow.DLClass, 1, _csString)
                r.UserData = "tblParty.DriversLicenseClass"
                If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.DLClass, 0, _csRequired)
            Else
                PartyRow.DLClass = Integer.MaxValue
            End If
            fd = CourtGlobals.Globals.FieldDefaults_GetByFieldNameFieldTableName("DriversLicenseExpirationYear", "tblParty")
            If fd.FieldVisible Then
                r = fgParty.Rows.Add()
                PartyRow.DLExpireYear = r.Index
                r(0) = "DL Expire Yr"
                fgParty.SetCellStyle(PartyRow.DLExpireYear, 1, _csInt)
                r.UserData = "tblParty.DriversLicenseExpirationYear"
                If fd.IsRequired Then fgParty.SetCellStyle(PartyRow.DLExpireYear, 0, _csRequired)
            Else
                PartyRow.DLExpireYear = Integer.MaxValue
            End If

        End If

        fd = Nothing
    End Sub
    ''' <summary>
    ''' Returns the MuniSystem setting directly.
    ''' </summary>
    Private Function AddWeightEyeandHairColorFields() As Boolean
        Return CourtGlobals.Globals.Settings.MuniSystem
    End Function
    ''' <summary>
    ''' Fills the grid from a cFHP record with the given id without binding a party, so AfterEdit
    ''' searches remain possible; the record is disposed when done.
    ''' </summary>
    Public Sub LoadFHPPartyData(ByVal fhpid As Integer)
        Using oFHP As cFHP = bFHP.GetData(fhpid)
            With oFHP

                FirstName = .DriverFirstName
                MiddleName = .DriverMiddleName
                LastName = .DriverLastName
                SuffixName = .DriverSuffix
                Address1 = .StreetAddress
                ' That record provides no second address line, so Address2 is cleared.
                Address2 = ""
                City = .City
                State = .StateofDriversAddress

                Zip = .ZipCode
                ' A birth date that converts to Date.MinValue is treated as missing and leaves the
                ' DOB cell unchanged.
                If CDateFromObj(.BirthDate) > Date.MinValue Then
                    DateOfBirth = CDateFromObj(.BirthDate)
                End If
                Gender = .Sex
                PartyHeight = .Height

                DLState = .DriverLicenseState
                DLNumber = .DriverLicenseNumber
                DLClass = .DriverLicenseClass
                DLExpireYear = CIntFromObj(.DriverLicenseExpireYear)
                ' Dashes, parentheses and spaces are stripped, so "(555) 123-4567" becomes
                ' "5551234567" before it goes into the masked phone cell.
                PhoneNumber = .Telephone.Replace("-", "").Replace("(", "").Replace(")", "").Replace(" ", "")
            End With
            fgParty.Focus()
        End Using


    End Sub
    ''' <summary>
    ''' True when the index falls inside the current rows; hidden fields carry Integer.MaxValue and
    ''' always fail.
    ''' </summary>
    Private Function IsValidRow(ByVal index As Integer) As Boolean
        Return fgParty.Rows.Count > index
    End Function


    ''' <summary>
    ''' Lets a host raise HighlightSection for a given field tag without a grid event.
    ''' </summary>
    Public Sub HighlightField(ByVal FieldName As String)
        RaiseEvent HighlightSection(FieldName, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Handles clicks on the label and on the grid itself, raising a last-name-only Search built
    ''' from all rows, even while a party is bound.
    ''' </summary>
    Private Sub SearchByLastName(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSearchByLastName.Click, fgParty.Click

        Dim oPartyParams As cPartyParams = CreatePartyParams()
        oPartyParams.SearchLastNameOnly = True

        RaiseEvent Search(oPartyParams, EventArgs.Empty)
    End Sub

#Region "   EVENTS:DECLARATIONS"
    ''' <summary>
    ''' The events are Shared, so a handler attached once receives them from every instance of this
    ''' control.
    ''' </summary>
    Public Shared Event NextStep(ByVal sender As Object, ByVal e As EventArgs)
    Public Shared Event PreviousStep(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' sender carries the row's "table.field" tag, not the control.
    ''' </summary>
    Public Shared Event HighlightSection(ByVal sender As String, ByVal e As EventArgs)
    ''' <summary>
    ''' sender carries the search parameters built from the grid.
    ''' </summary>
    Public Shared Event Search(ByVal sender As cPartyParams, ByVal e As EventArgs)
    Public Shared Event FocusSearch(ByVal sender As Object, ByVal e As EventArgs)
    Public Shared Event FocusNextStep(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Raised from the ReadOnlyGrid setter with the new value.
    ''' </summary>
    Public Shared Event PartyReadOnly(ByVal pbReadOnly As Boolean)
    Public Shared Event HideSearchResultsPanel(ByVal sender As Object, ByVal e As EventArgs)
#End Region

#Region "   PROPERTIES"
    ''' <summary>
    ''' Setting a party copies it into the grid; setting Nothing only focuses the grid and keeps the
    ''' old values, which ClearParty removes.
    ''' </summary>
    Public Property Party() As cParty
        Get
            Return _party
        End Get
        Set(ByVal value As cParty)
            ' Assigning the WithEvents field moves the property and child handlers to the new
            ' party.
            _party = value
            If _party IsNot Nothing Then
                PopulateGrid()
            Else
                fgParty.Focus()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Each field property reads column 1 of its mapped row as trimmed text and returns an empty
    ''' value when the field has no row; setters silently ignore hidden rows.
    ''' </summary>
    Private Property SSN() As String
        Get
            Dim retVal As String = String.Empty
            If IsValidRow(PartyRow.SSN) Then
                retVal = StringFromObject(fgParty.Rows(PartyRow.SSN)(1)).Trim
            End If
            Return retVal
        End Get
        Set(ByVal Value As String)
            If IsValidRow(PartyRow.SSN) Then
                fgParty.Rows(PartyRow.SSN)(1) = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Reads Date.MinValue when the DOB row is hidden; the setter writes a short date string, or
    ''' blank for Date.MinValue.
    ''' </summary>
    Private Property DateOfBirth() As Date
        Get
            Dim retVal As Date = Nothing
            If IsValidRow(PartyRow.DOB) Then
                retVal = CDateFromObj(fgParty.Rows(PartyRow.DOB)(1))
            End If
            Return retVal
        End Get
        Set(ByVal Value As Date)
            If IsValidRow(PartyRow.DOB) Then
                fgParty.Rows(PartyRow.DOB)(1) = If(Value > Date.MinValue, Value.ToShortDateString, String.Empty)
            End If
        End Set
    End Property
    Private Property DLClass() As String
        Get
            Dim retVal As String = String.Empty
            If IsValidRow(PartyRow.DLClass) Then
                retVal = StringFromObject(fgParty.Rows(PartyRow.DLClass)(1)).Trim
            End If
            Return retVal
        End Get
        Set(ByVal Value As String)
            If IsValidRow(PartyRow.DLClass) Then
                fgParty.Rows(PartyRow.DLClass)(1) = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Blank and 0 map to each other: writing 0 or less clears the cell.
    ''' </summary>
    Private Property DLExpireYear() As Integer
        Get
            Dim retVal As Integer = 0
            If IsValidRow(PartyRow.DLExpireYear) Then
                retVal = CIntFromObj(fgParty.Rows(PartyRow.DLExpireYear)(1))
            End If
            Return retVal
        End Get
        Set(ByVal Value As Integer)
            If IsValidRow(PartyRow.DLExpireYear) Then
                fgParty.Rows(PartyRow.DLExpireYear)(1) = If(Value > 0, Value.ToString, String.Empty)
            End If
        End Set
    End Property
    Private Property DLNumber() As String
        Get
            Dim retVal As String = String.Empty
            If IsValidRow(PartyRow.DLNumber) Then
                retVal = StringFromObject(fgParty.Rows(PartyRow.DLNumber)(1)).Trim
            End If
            Return retVal
        End Get
        Set(ByVal Value As String)
            If IsValidRow(PartyRow.DLNumber) Then
                fgParty.Rows(PartyRow.DLNumber)(1) = Value
            End If
        End Set
    End Property
    Private Property DLState() As String
        Get
            Dim retVal As String = String.Empty
            If IsValidRow(PartyRow.DLState) Then
                retVal = StringFromObject(fgParty.Rows(PartyRow.DLState)(1)).Trim
            End If
            Return retVal
        End Get
        Set(ByVal Value As String)
            If IsValidRow(PartyRow.DLState) Then
                fgParty.Rows(PartyRow.DLState)(1) = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Returns only the code before the first "-", trimmed, while the setter stores whatever text
    ''' it is given.
    ''' </summary>
    Private Property Gender() As String
        Get
            Dim retVal As String = String.Empty
            If IsValidRow(PartyRow.Sex) Then
                Dim sTemp As String = StringFromObject(fgParty.Rows(PartyRow.Sex)(1)).Trim
                If sTemp.Length > 0 Then
                    retVal = sTemp.Split(Convert.ToChar("-"))(0).Trim
                End If
            End If
            Return retVal
        End Get
        Set(ByVal Value As String)
            If IsValidRow(PartyRow.Sex) Then
                fgParty.Rows(PartyRow.Sex)(1) = Value
            End If

        End Set
    End Property
    Private Property PartyHeight() As String
        Get
            Dim retVal As String = String.Empty
            If IsValidRow(PartyRow.Height) Then
                retVal = StringFromObject(fgParty.Rows(PartyRow.Height)(1)).Trim
            End If
            Return retVal
        End Get
        Set(ByVal Value As String)
            If IsValidRow(PartyRow.Height) Then
                fgParty.Rows(PartyRow.Height)(1) = Value
            End If
        End Set
    End Property
    Private Property PartyWeight() As String
        Get
            Dim retVal As String = String.Empty
            If IsValidRow(PartyRow.Weight) Then
                retVal = StringFromObject(fgParty.Rows(PartyRow.Weight)(1)).Trim
            End If
            Return retVal
        End Get
        Set(ByVal Value As String)
            If IsValidRow(PartyRow.Weight) Then
                fgParty.Rows(PartyRow.Weight)(1) = Value
            End If
        End Set

    End Property
    Private Property PartyEyeColor() As String
        Get
            Dim retVal As String = String.Empty
            If IsValidRow(PartyRow.EyeColor) Then
                retVal = StringFromObject(fgParty.Rows(PartyRow.EyeColor)(1)).Trim
            End If
            Return retVal
        End Get
        Set(ByVal Value As String)
            If IsValidRow(PartyRow.EyeColor) Then
                fgParty.Rows(PartyRow.EyeColor)(1) = Value
            End If
        End Set

    End Property
    Private Property PartyHairColor() As String
        Get
            Dim retVal As String = String.Empty
            If IsValidRow(PartyRow.HairColor) Then
                retVal = StringFromObject(fgParty.Rows(PartyRow.HairColor)(1)).Trim
            End If
            Return retVal
        End Get
        Set(ByVal Value As String)
            If IsValidRow(PartyRow.HairColor) Then
                fgParty.Rows(PartyRow.HairColor)(1) = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Like Gender, returns only the code before the first "-".
    ''' </summary>
    Private Property Race() As String
        Get
            Dim retVal As String = String.Empty
            If IsValidRow(PartyRow.Race) Then
                Dim sTemp As String = StringFromObject(fgParty.Rows(PartyRow.Race)(1)).Trim
                If sTemp.Length > 0 Then
                    retVal = sTemp.Split(Convert.ToChar("-"))(0).Trim
                End If
            End If
            Return retVal
        End Get
        Set(ByVal Value As String)
            If IsValidRow(PartyRow.Race) Then
                fgParty.Rows(PartyRow.Race)(1) = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Returns the cell text as stored, so a raw number written by LoadFHPPartyData is returned
    ''' unchanged.
    ''' </summary>
    Private Property PhoneNumber() As String
        Get
            Dim retVal As String = String.Empty
            If IsValidRow(PartyRow.Phone) Then
                retVal = StringFromObject(fgParty.Rows(PartyRow.Phone)(1)).Trim
            End If
            Return retVal
        End Get
        Set(ByVal Value As String)
            If IsValidRow(PartyRow.Phone) Then
                fgParty.Rows(PartyRow.Phone)(1) = Value
            End If
        End Set
    End Property
    Private Property Address1() As String
        Get
            Dim retVal As String = String.Empty
            If IsValidRow(PartyRow.Address) Then
                retVal = StringFromObject(fgParty.Rows(PartyRow.Address)(1)).Trim
            End If
            Return retVal
        End Get
        Set(ByVal Value As String)
            If IsValidRow(PartyRow.Address) Then
                fgParty.Rows(PartyRow.Address)(1) = Value
            End If
        End Set
    End Property
    Private Property Address2() As String
        Get
            Dim retVal As String = String.Empty
            If IsValidRow(PartyRow.Address2) Then
                retVal = StringFromObject(fgParty.Rows(PartyRow.Address2)(1)).Trim
            End If
            Return retVal
        End Get
        Set(ByVal Value As String)
            If IsValidRow(PartyRow.Address2) Then
                fgParty.Rows(PartyRow.Address2)(1) = Value
            End If
        End Set
    End Property
    Private Property City() As String
        Get
            Dim retVal As String = String.Empty
            If IsValidRow(PartyRow.City) Then
                retVal = StringFromObject(fgParty.Rows(PartyRow.City)(1)).Trim
            End If
            Return retVal
        End Get
        Set(ByVal Value As String)
            If IsValidRow(PartyRow.City) Then
                fgParty.Rows(PartyRow.City)(1) = Value
            End If
        End Set

    End Property
    Private Property State() As String
        Get
            Dim retVal As String = String.Empty
            If IsValidRow(PartyRow.State) Then
                retVal = StringFromObject(fgParty.Rows(PartyRow.State)(1)).Trim
            End If
            Return retVal
        End Get
        Set(ByVal Value As String)
            If IsValidRow(PartyRow.State) Then
                fgParty.Rows(PartyRow.State)(1) = Value
            End If
        End Set

    End Property
    Private Property Zip() As String
        Get
            Dim retVal As String = String.Empty
            If IsValidRow(PartyRow.Zip) Then
                retVal = StringFromObject(fgParty.Rows(PartyRow.Zip)(1)).Trim
            End If
            Return retVal
        End Get
        Set(ByVal Value As String)
            If IsValidRow(PartyRow.Zip) Then
                fgParty.Rows(PartyRow.Zip)(1) = Value
            End If
        End Set

    End Property

    ''' <summary>
    ''' Read by AfterEdit, AfterRowColChange and DisplayName; a hidden last-name row makes it empty,
    ''' which keeps the search label hidden.
    ''' </summary>
    Private Property LastName() As String
        Get
            Dim retVal As String = String.Empty
            If IsValidRow(PartyRow.LastName) Then
                retVal = StringFromObject(fgParty.Rows(PartyRow.LastName)(1)).Trim
            End If
            Return retVal
        End Get
        Set(ByVal Value As String)
            If IsValidRow(PartyRow.LastName) Then
                fgParty.Rows(PartyRow.LastName)(1) = Value
            End If
        End Set
    End Property
    Private Property FirstName() As String
        Get
            Dim retVal As String = String.Empty
            If IsValidRow(PartyRow.FirstName) Then
                retVal = StringFromObject(fgParty.Rows(PartyRow.FirstName)(1)).Trim
            End If
            Return retVal
        End Get
        Set(ByVal Value As String)
            If IsValidRow(PartyRow.FirstName) Then
                fgParty.Rows(PartyRow.FirstName)(1) = Value
            End If
        End Set
    End Property
    Private Property MiddleName() As String
        Get
            Dim retVal As String = String.Empty
            If IsValidRow(PartyRow.MiddleName) Then
                retVal = StringFromObject(fgParty.Rows(PartyRow.MiddleName)(1)).Trim
            End If
            Return retVal
        End Get
        Set(ByVal Value As String)
            If IsValidRow(PartyRow.MiddleName) Then
                fgParty.Rows(PartyRow.MiddleName)(1) = Value
            End If

        End Set
    End Property
    Private Property SuffixName() As String
        Get
            Dim retVal As String = String.Empty
            If IsValidRow(PartyRow.SuffixName) Then
                retVal = StringFromObject(fgParty.Rows(PartyRow.SuffixName)(1)).Trim
            End If
            Return retVal
        End Get
        Set(ByVal Value As String)
            If IsValidRow(PartyRow.SuffixName) Then
                fgParty.Rows(PartyRow.SuffixName)(1) = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Setting it raises PartyReadOnly, toggles the search label and switches grid editing off or
    ''' on.
    ''' </summary>
    Public Property ReadOnlyGrid() As Boolean
        Get
            Return _ReadOnlyGrid
        End Get
        Set(ByVal Value As Boolean)
            _ReadOnlyGrid = Value
            RaiseEvent PartyReadOnly(_ReadOnlyGrid)
            ' A read-only grid hides the search label, and an editable one shows it regardless of
            ' whether a last name exists.
            lblSearchByLastName.Visible = _ReadOnlyGrid = False
            fgParty.AllowEditing = Not _ReadOnlyGrid
        End Set
    End Property
    ''' <summary>
    ''' The setter swaps the whole map; LoadPartyGrid then writes row indices into whichever object
    ''' is current.
    ''' </summary>
    Public Property PartyRow() As CPartyRowOrder
        Get
            Return _partyRowOrder
        End Get
        Set(ByVal Value As CPartyRowOrder)
            _partyRowOrder = Value
        End Set
    End Property

    ''' <summary>
    ''' True when any value cell has non-blank text; defaults prefilled by LoadPartyGrid, such as DL
    ''' State, count as keyed data.
    ''' </summary>
    Public ReadOnly Property HasDataKeyed() As Boolean
        Get
            For Each _row As C1.Win.C1FlexGrid.Row In fgParty.Rows
                Dim val As String = StringFromObject(_row(1)).Trim

                If val.Length > 0 Then Return True
            Next
            Return False
        End Get
    End Property
#End Region

End Class
