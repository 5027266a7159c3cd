' Hosts a C1FlexGrid that lists a party's addresses and lets the user edit, add, delete and look
' them up; when shown for a case party, it also links chosen addresses to that case.
' LoadPartyAddresses first builds the cell styles and editors, then fills one grid row per
' viewable cPartyAddress, keeps the business object in each row's UserData, and adds a trailing
' blank row for new entry. Grid events drive the rest: StartEdit creates or permission-checks the
' object behind a row, and AfterEdit copies the edited cell back into it. Ticking the case or
' active checkbox saves links, changes the active address and pushes that address onto the party's
' unissued checks. The party address collection lives in the base class as ClassObject, while the
' case link collection is held here and may be Nothing, in which case the case-specific steps are
' skipped.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports FENRIZALib.Conversion
Imports System.Text

''' <summary>
''' Each data row stores its cPartyAddress in UserData, so grid row order can differ from collection
''' order after sorting, hiding or deleting without losing the link between them.
''' </summary>
Public Class ucCasePartyAddressGrid
    Inherits DradaNo.FENRIZABaseCollectionUC
    ''' <summary>
    ''' Links between the party's addresses and the current case party. When Nothing, linking,
    ''' case-scoped row hiding and the case-party ID used by the delete and edit checks all fall
    ''' away.
    ''' </summary>
    Private _CasePartyAddresses As cCasePartyAddresses = Nothing
    ''' <summary>
    ''' Set only while SetAddressesGrid builds styles and editors, and cleared in its Finally block
    ''' even if that setup throws.
    ''' </summary>
    Private mbLoading As Boolean = False
    Private miPreviousRow As Integer = 0
    Private miPreviousCol As Integer = 0
    ''' <summary>
    ''' Backs IsCaseParty. When True, the case column shows, the Active column hides, and
    ''' SavePartyAddresses also saves the case links.
    ''' </summary>
    Private mbIsCaseParty As Boolean = False
    ''' <summary>
    ''' Backs IsCaseNew. While True, StartEdit lets the Active column be edited without the
    ''' CanEditPartyAddress check.
    ''' </summary>
    Private _isCaseNew As Boolean = False
    ''' <summary>
    ''' Column positions in the grid. The first eleven are fixed explicitly and the four audit
    ''' columns follow as 11 to 14, so the designer's column order must match. Some code also
    ''' reaches columns by name ("AddressType", "State", "Country"), so those names must match as
    ''' well.
    ''' </summary>
    Private Enum ePartyAddressCol
        RowIndex = 0
        AddressCase = 1
        Active = 2
        AddressType = 3
        Address1 = 4
        Address2 = 5
        City = 6
        State = 7
        Zip = 8
        Country = 9
        Confidential = 10
        CreatedBy
        CreateDate
        ModifiedBy
        ModifyDate
    End Enum

    Public Event AfterAddressChanged()

    ''' <summary>
    ''' Moves the grid cursor to the first row whose stored address has the given ID and returns
    ''' True. Rows without a cPartyAddress are passed over, and False comes back when nothing
    ''' matches, with the cursor left where it was.
    ''' </summary>
    Public Overrides Function SelectByID(piPartyAddressId As Integer) As Boolean
        For Each row As C1.Win.C1FlexGrid.Row In fgCaseAddresses.Rows
            If TypeOf row.UserData Is cPartyAddress AndAlso CType(CType(row.UserData, cPartyAddress), cBasePartyAddress).ID = piPartyAddressId Then
                fgCaseAddresses.Row = row.Index
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Read in the Load handler to set AllowEditing, so setting it after the control has loaded
    ''' does not change editing.
    ''' </summary>
    Private _MakeGridUneditable As Boolean

    ''' <summary>
    ''' The base class keeps the collection as ClassObject; this property only exposes it under its
    ''' typed name.
    ''' </summary>
    Public Property PartyAddresses() As cPartyAddresses
        Get
            Return ClassObject
        End Get
        Set(ByVal value As cPartyAddresses)
            ClassObject = value
        End Set
    End Property

    Public Property CasePartyAddresses() As cCasePartyAddresses
        Get
            Return _CasePartyAddresses
        End Get
        Set(ByVal value As cCasePartyAddresses)
            _CasePartyAddresses = value
        End Set
    End Property

    Public Property IsCaseParty() As Boolean
        Get
            Return mbIsCaseParty
        End Get
        Set(ByVal value As Boolean)
            mbIsCaseParty = value
        End Set
    End Property

    Public Property IsCaseNew() As Boolean
        Get
            Return _isCaseNew
        End Get
        Set(ByVal value As Boolean)
            _isCaseNew = value
        End Set
    End Property

    ''' <summary>
    ''' Hands the address collection to the base class, which makes it the PartyAddresses the grid
    ''' reads and writes. No case links are set, so case features stay off until CasePartyAddresses
    ''' is assigned.
    ''' </summary>
    Public Sub New(ByRef pcPartyAddresses As cPartyAddresses)
        MyBase.New(pcPartyAddresses)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        MakeGridUneditable = False
    End Sub

    ''' <summary>
    ''' Same as the single-argument constructor, plus the case link collection used for the case
    ''' column and the case-scoped checks.
    ''' </summary>
    Public Sub New(ByRef pcPartyAddresses As cPartyAddresses, ByRef pcCasePartyAddresses As cCasePartyAddresses)
        MyBase.New(pcPartyAddresses)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        MakeGridUneditable = False
        CasePartyAddresses = pcCasePartyAddresses

    End Sub

    ''' <summary>
    ''' The order matters: SetAddressesGrid creates the named styles and editors that
    ''' DisplayAddresses and AddAddressRow refer to. IsCaseParty and CasePartyAddresses should be
    ''' set before this call, because display reads both.
    ''' </summary>
    Public Sub LoadPartyAddresses()
        SetAddressesGrid()
        DisplayAddresses()
    End Sub

    ''' <summary>
    ''' Saves the party's addresses first, then the case links, but the links only for a case party
    ''' that has a link collection. Any exception is shown to the user rather than passed on, so a
    ''' caller cannot tell from here whether saving worked.
    ''' </summary>
    Public Sub SavePartyAddresses(ByVal piCasePartyID As Integer)
        Try
            PartyAddresses.Save()
            If mbIsCaseParty AndAlso Not CasePartyAddresses Is Nothing Then
                CasePartyAddresses.Save()
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Builds the grid's cell styles and editors. The "NoCell" style paints text in the same colour
    ''' as the background, so a cell given that style appears empty.
    ''' </summary>
    Private Sub SetAddressesGrid()
        Try
            mbLoading = True
            'set it up so cells can be enabled and disabled
            Dim myStyle As C1.Win.C1FlexGrid.CellStyle
            myStyle = fgCaseAddresses.Styles.Add("NoCell")
            myStyle.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None
            myStyle.BackColor = Color.AliceBlue
            myStyle.ForeColor = Color.AliceBlue

            ' Each editor is registered both as a named style, used for per-cell styling in
            ' AddAddressRow and DisplayAddresses, and as the column's own editor. Its values come
            ' from the field defaults of the party address table.
            Dim oFENRIZAIndTranslatedTextBox As New FENRIZAIndTranslatedTextBox
            With oFENRIZAIndTranslatedTextBox
                .FENRIZAValueFieldName = "AddressType"
                .SetTranslationFromFieldDefaults(PartyAddresses.GetTableName)
                .BorderStyle = BorderStyle.None
                .Height = 20
                .Init()
            End With
            fgCaseAddresses.Styles.Add("AddressType").Editor = oFENRIZAIndTranslatedTextBox
            fgCaseAddresses.Cols("AddressType").Editor = oFENRIZAIndTranslatedTextBox

            Dim oStateCodeCombo As New FENRIZAIndTranslatedTextBox
            With oStateCodeCombo
                .FENRIZAValueFieldName = "State"
                .SetTranslationFromFieldDefaults(PartyAddresses.GetTableName)
                .BorderStyle = BorderStyle.None
                .Height = 20
                ' State and Country may be left empty; the address type editor is not given this
                ' setting.
                .FENRIZAAllowNull = True
                .Init()
            End With
            fgCaseAddresses.Styles.Add("State").Editor = oStateCodeCombo
            fgCaseAddresses.Cols("State").Editor = oStateCodeCombo

            Dim oCountryCombo As New FENRIZAIndTranslatedTextBox
            With oCountryCombo
                .FENRIZAValueFieldName = "Country"
                .SetTranslationFromFieldDefaults(PartyAddresses.GetTableName)
                .BorderStyle = BorderStyle.None
                .Height = 20
                .FENRIZAAllowNull = True
                .Init()
            End With
            fgCaseAddresses.Styles.Add("Country").Editor = oCountryCombo
            fgCaseAddresses.Cols("Country").Editor = oCountryCombo

        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        Finally
            mbLoading = False
        End Try

    End Sub

    ''' <summary>
    ''' Sorting active first, then newest modification first, puts the current address at the top
    ''' with older ones below it.
    ''' </summary>
    Private Sub DisplayAddresses()
        Dim rCellStl As C1.Win.C1FlexGrid.CellRange = New C1.Win.C1FlexGrid.CellRange
        Dim rRow As C1.Win.C1FlexGrid.Row = Nothing
        Try

            PartyAddresses.Sort("Active DESC,ModifyDate DESC")
            'Loop through the addresses and add them to the grid
            For Each partyAddress As cPartyAddress In PartyAddresses
                ' Reads as: not confidential, or confidential and the user has the
                ' ViewConfidentialAddress right. Confidential addresses the user may not view get
                ' no row at all, so later loops over grid rows never reach them.
                If Not partyAddress.Confidential OrElse partyAddress.Confidential AndAlso CourtGlobal.Globals.Database.CurrentUser.Rights.CanAccess("ViewConfidentialAddress") Then
                    'Insert row data
                    rRow = fgCaseAddresses.Rows.Add()
                    ' Every later step reads the business object back from UserData, including
                    ' AfterEdit, StartEdit, delete and the lookups.
                    rRow.UserData = partyAddress

                    'set the cell style for the addresses combo
                    rCellStl = fgCaseAddresses.GetCellRange(rRow.Index, ePartyAddressCol.AddressType)
                    rCellStl.Style = fgCaseAddresses.Styles("AddressType")
                    UpdateAddressRow(rRow)
                End If

            Next
            ' Appends the blank entry row after the loaded ones.
            AddAddressRow()
            ' A case party sees the case checkbox and not the active checkbox; a plain party sees
            ' only the active checkbox.
            If Not IsCaseParty Then
                fgCaseAddresses.Cols(ePartyAddressCol.AddressCase).Visible = False
            End If
            fgCaseAddresses.Cols(ePartyAddressCol.Active).Visible = Not IsCaseParty
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Adds a blank row styled for the three lookup editors, but only when the last row's Address1
    ''' holds text. For example, pressing the add-row key twice adds just one row, because the
    ''' second press finds the new row's Address1 still Nothing.
    ''' </summary>
    Private Sub AddAddressRow()
        Try
            'Dont add a row if last row is all blanks
            If Not fgCaseAddresses.Rows(fgCaseAddresses.Rows.Count - 1)(ePartyAddressCol.Address1) Is Nothing AndAlso
                    CStr(fgCaseAddresses.Rows(fgCaseAddresses.Rows.Count - 1)(ePartyAddressCol.Address1).ToString) <> String.Empty Then
                Dim rRow As C1.Win.C1FlexGrid.Row
                rRow = fgCaseAddresses.Rows.Add
                With fgCaseAddresses
                    .SetCellStyle(rRow.Index, ePartyAddressCol.AddressType, "AddressType")
                    .SetCellStyle(rRow.Index, ePartyAddressCol.State, "State")
                    .SetCellStyle(rRow.Index, ePartyAddressCol.Country, "Country")

                    ' Putting the cursor in the new row's Address1 cell and focusing the grid lets
                    ' the user type the street at once.
                    .Select(fgCaseAddresses.Rows.Count - 1, ePartyAddressCol.Address1)
                    fgCaseAddresses.Focus()
                End With
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Copies one address object into its row, or clears the row when it has none. Case membership
    ''' comes from looking the address up in the case link collection, not from a stored flag.
    ''' </summary>
    Private Sub UpdateAddressRow(ByVal pRow As C1.Win.C1FlexGrid.Row)
        Try
            If pRow.UserData Is Nothing Then
                ' A row without an object shows unchecked boxes and empty text, and its audit
                ' cells are cleared.
                pRow(ePartyAddressCol.Active) = False
                pRow(ePartyAddressCol.AddressCase) = False
                pRow(ePartyAddressCol.AddressType) = String.Empty
                pRow(ePartyAddressCol.Address1) = String.Empty
                pRow(ePartyAddressCol.Address2) = String.Empty
                pRow(ePartyAddressCol.City) = String.Empty
                pRow(ePartyAddressCol.State) = String.Empty
                pRow(ePartyAddressCol.Zip) = String.Empty
                pRow(ePartyAddressCol.Country) = String.Empty
                pRow(ePartyAddressCol.Confidential) = False
                pRow(ePartyAddressCol.CreatedBy) = Nothing
                pRow(ePartyAddressCol.CreateDate) = Nothing
                pRow(ePartyAddressCol.ModifiedBy) = Nothing
                pRow(ePartyAddressCol.ModifyDate) = Nothing
            Else
                Dim partyAddress As cPartyAddress = CType(pRow.UserData, cPartyAddress)
                pRow(ePartyAddressCol.Active) = partyAddress.Active
                pRow(ePartyAddressCol.AddressCase) = CheckIfCasePartyAddress(partyAddress.PartyAddressID)

                ' AndAlso binds tighter than OrElse, so this branch runs when the
                ' UpdateOtherCasePartyAddresses setting is off, or when a right of that name
                ' exists and the user lacks it. Then a row stays visible only if its address was
                ' created within this case. For example, an address stamped with case 12 is hidden
                ' when the current case party's CaseID is 34.
                If Not CourtGlobal.Settings.UpdateOtherCasePartyAddresses OrElse CourtGlobal.Rights.Exists("UpdateOtherCasePartyAddresses") AndAlso
                    Not CourtGlobal.Rights.CanAccess("UpdateOtherCasePartyAddresses") Then
                    'We may want to hide any address that is not created with this case on this
                    'case and would have a valid pRow.UserData
                    If Not pRow.UserData Is Nothing AndAlso Not CasePartyAddresses Is Nothing AndAlso Not CasePartyAddresses.ParentCaseParty Is Nothing Then
                        pRow.Visible = CType(pRow.UserData, cPartyAddress).CreatedWithinCaseID = CasePartyAddresses.ParentCaseParty.CaseID
                    End If
                End If
                pRow(ePartyAddressCol.AddressType) = partyAddress.AddressType
                pRow(ePartyAddressCol.Address1) = partyAddress.Address1
                pRow(ePartyAddressCol.Address2) = partyAddress.Address2
                pRow(ePartyAddressCol.City) = partyAddress.City
                pRow(ePartyAddressCol.State) = partyAddress.State
                pRow(ePartyAddressCol.Zip) = partyAddress.Zip
                pRow(ePartyAddressCol.Country) = partyAddress.Country
                pRow(ePartyAddressCol.Confidential) = partyAddress.Confidential

                ' The address type cell is restyled here as well, so any row refreshed through
                ' this method keeps the lookup editor.
                Dim rCellStl As C1.Win.C1FlexGrid.CellRange = _
                    fgCaseAddresses.GetCellRange(pRow.Index, ePartyAddressCol.AddressType)
                rCellStl.Style = fgCaseAddresses.Styles("AddressType")

                ' Audit cells are filled from the address object through global helpers.
                ' BeforeEdit keeps these four columns read-only.
                pRow(ePartyAddressCol.CreatedBy) = CourtGlobal.Globals.CreatedBy(partyAddress)
                pRow(ePartyAddressCol.CreateDate) = partyAddress.CreateDate
                pRow(ePartyAddressCol.ModifiedBy) = CourtGlobal.Globals.ModifiedBy(partyAddress)
                pRow(ePartyAddressCol.ModifyDate) = partyAddress.ModifyDate

            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Only a row that holds an address may be deleted. The header, a blank row without an object,
    ''' or no selection brings a warning instead.
    ''' </summary>
    Public Overrides Sub DeleteCurrentEntry()
        'Make sure that a row with an address is selected
        If fgCaseAddresses.Row >= 0 AndAlso Not fgCaseAddresses.Rows(fgCaseAddresses.Row).UserData Is Nothing Then
            DeleteAddressRow()
        Else
            MessageBox.Show("Please select an item to delete.", "Party Addresses", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Deletes the address at the selection end (RowSel) after confirmation. It refuses when
    ''' PartyAddressUsedByOtherCases reports a use; otherwise it deletes from the database and
    ''' removes the grid row, and the case link is handled as the note says.
    ''' </summary>
    Private Sub DeleteAddressRow()
        Try
            'NOTE: The case party address is deleted in the database by the database trigger
            Dim pPartyAddress As cPartyAddress = CType(fgCaseAddresses.Rows(fgCaseAddresses.RowSel).UserData, cPartyAddress)
            If pPartyAddress Is Nothing OrElse MessageBox.Show("Are you sure you want to delete addresss " & CType(pPartyAddress, cBasePartyAddress).Address1 & "?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
                Exit Sub
            End If

            Dim iCasePartyId As Integer = 0
            If Not CasePartyAddresses Is Nothing AndAlso Not CasePartyAddresses.ParentCaseParty Is Nothing Then
                iCasePartyId = CasePartyAddresses.ParentCaseParty.CasePartyID
            End If

            ' The current case party's ID, or 0 with no case context, goes to the check and also
            ' picks the wording. For example, ID 0 says "at least one case" and ID 57 says "at
            ' least one other case".
            If pPartyAddress.PartyAddressUsedByOtherCases(iCasePartyId) Then
                'There is another case out there that uses the address so don't delete it
                Dim msg As String = "This address is used by at least one case and cannot be deleted."
                If iCasePartyId > 0 Then
                    msg = "This address is used by at least one other case and cannot be deleted."
                End If
                MessageBox.Show(msg, "Cannot Delete Address", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Exit Sub
            End If

            pPartyAddress.Delete(True) 'delete from the db instead of just marking for deletion

            fgCaseAddresses.RemoveItem(fgCaseAddresses.RowSel)
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when the case link collection holds a link for this address ID, and False when
    ''' there is no link collection. If the lookup throws, the error is shown and the function falls
    ''' through, which in Visual Basic returns the Boolean default, False.
    ''' </summary>
    Private Function CheckIfCasePartyAddress(ByVal piPartyAddressID As Integer) As Boolean
        Try
            If CasePartyAddresses Is Nothing Then Return False

            If CasePartyAddresses.GetByPartyAddressID(piPartyAddressID) Is Nothing Then
                Return False
            End If

            Return True

        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Function

    ''' <summary>
    ''' Checking creates and saves a link only if none exists for the address, so repeated checks
    ''' never add a second one. Unchecking deletes the link from the database and disposes it. With
    ''' no link collection, nothing happens.
    ''' </summary>
    Private Sub UpdateCasePartyAddress(ByVal piCasePartyID As Integer, ByVal piPartyAddressID As Integer, ByVal pbCaseChecked As Boolean)
        Try
            If CasePartyAddresses Is Nothing Then Exit Sub

            Dim cCasePartyAddress As cCasePartyAddress = CasePartyAddresses.GetByPartyAddressID(piPartyAddressID)
            If pbCaseChecked Then
                If cCasePartyAddress Is Nothing Then
                    cCasePartyAddress = CasePartyAddresses.CreateNew
                    cCasePartyAddress.CasePartyID = piCasePartyID
                    cCasePartyAddress.PartyAddressID = piPartyAddressID
                    cCasePartyAddress.Save()
                End If
            Else
                If Not cCasePartyAddress Is Nothing Then
                    cCasePartyAddress.Delete(True)
                    cCasePartyAddress.Dispose()
                End If
            End If

        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the case links from the grid. All existing links are deleted back to front, then
    ''' one link is created and saved for each row that has an address and a checked case column
    ''' (column 1).
    ''' </summary>
    Private Sub UpdateCasePartyAddresses(ByVal piCasePartyID As Integer)
        Dim partyAddress As cPartyAddress = Nothing
        Try
            If Not CasePartyAddresses Is Nothing Then
                'loop from the back because for ... each will be screwed up as soon as
                'an item is removed.
                For lIndex As Integer = CasePartyAddresses.Count - 1 To 0 Step -1
                    CasePartyAddresses.Items(lIndex).Delete(True)
                Next
            End If

            Dim cCasePartyAddress As cCasePartyAddress

            For i As Integer = 0 To fgCaseAddresses.Rows.Count - 1
                Dim row As C1.Win.C1FlexGrid.Row = fgCaseAddresses.Rows(i)
                If Not row.UserData Is Nothing AndAlso CBool(row(1)) Then
                    partyAddress = CType(row.UserData, cPartyAddress)

                    cCasePartyAddress = CasePartyAddresses.CreateNew
                    cCasePartyAddress.CasePartyID = piCasePartyID
                    cCasePartyAddress.PartyAddressID = partyAddress.PartyAddressID
                    cCasePartyAddress.Save()
                End If
            Next
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Makes tpartyAddress the party's active address in both the collection and the grid, saves it
    ''' if it is still unsaved, then rewrites the mailing lines of the party's unissued checks. The
    ''' collection is matched by ID and the grid by row index, so selectedRow must be the row that
    ''' holds tpartyAddress.
    ''' </summary>
    Private Sub UpdateActivePartyAddress(ByRef tpartyAddress As cPartyAddress, ByVal selectedRow As Integer, ByVal partyID As Integer)
        'If there is an active address set it as inactive
        For Each pa As cPartyAddress In PartyAddresses
            ' Every address is set True or False in one pass. For example, IDs 5, 8 and 9 with 8
            ' chosen give False, True, False.
            pa.Active = (pa.ID = tpartyAddress.ID)
        Next
        'Update the datagrid
        For Each row As C1.Win.C1FlexGrid.Row In fgCaseAddresses.Rows
            'Make sure that some row besides the header row is being updated
            If row.Index >= fgCaseAddresses.Rows.Fixed Then
                row(ePartyAddressCol.Active) = (row.Index = selectedRow)
            End If
        Next

        'If we do not save the Party Address at this time, then any updates that affect
        'the checks will have no effect.  This is due to the fact that in the checks.udateparty
        'function the checks are updated only if the party address is saved.  So we will save it
        'here to make sure that the check is updated and the PA is saved.
        If Not PartyAddresses.ActivePartyAddress Is Nothing AndAlso PartyAddresses.ActivePartyAddress.ID <= 0 Then
            PartyAddresses.ActivePartyAddress.Save()
        End If
        'update the checks associated with the same party
        If partyID > 0 Then
            'Add the checks for this party that are not issued to the collection
            Dim sb As New StringBuilder
            ' Runs only for a party ID above 0. The query selects the party's checks with check
            ' number 0 and no void date; partyID is an Integer, so only digits enter the query
            ' text.
            sb.AppendLine("SELECT ")
            sb.AppendLine("  * ")
            sb.AppendLine("FROM tblCheck WITH (NOLOCK) ")
            sb.AppendLine("WHERE ")
            sb.AppendLine("  PartyID = " & partyID)
            sb.AppendLine("  AND CheckNumber = 0 AND VoidDate IS NULL")
            Dim alChecks As New cChecks(CourtDataLayer.DataBaseShared, CourtDataLayer.GlobalsShared)
            alChecks.Load(sb.ToString)

            ' Only the two address lines, city, state and zip are copied; Country is not carried
            ' onto checks. Each check is saved individually inside the loop.
            For Each check As cCheck In alChecks
                check.Address1 = tpartyAddress.Address1
                check.Address2 = tpartyAddress.Address2
                check.City = tpartyAddress.City
                check.State = tpartyAddress.State
                check.Zip = tpartyAddress.Zip

                'NOTE: This is to handle the checks that are made to the same party in other cases
                'where this set of checks do not have a bond record.
                check.NotifyBonds()

                'set the reason for the modification.
                check.ModifyReason = "Active Address Change"
                check.Save()
            Next

        End If
    End Sub

    ''' <summary>
    ''' Opens the shared lookup for address type and writes the choice to both the row's object and
    ''' its cell. An empty result leaves both unchanged, and a row without an object is ignored.
    ''' </summary>
    Private Sub DoAddressTypeLookup()
        Try
            If Not fgCaseAddresses.Rows(fgCaseAddresses.Row).UserData Is Nothing Then
                Dim sSelected As String = CourtGlobal.LaunchLookup("tblPartyAddress", "AddressType", "Lookup Value")
                If sSelected <> "" Then
                    CType(DirectCast(fgCaseAddresses.Rows(fgCaseAddresses.Row).UserData, cBasePartyAddress), cBasePartyAddress).AddressType = sSelected
                    fgCaseAddresses.Rows(fgCaseAddresses.Row)("AddressType") = sSelected
                End If
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as DoAddressTypeLookup, for the State column.
    ''' </summary>
    Private Sub DoStateLookup()
        Try
            If Not fgCaseAddresses.Rows(fgCaseAddresses.Row).UserData Is Nothing Then
                Dim sSelected As String = CourtGlobal.LaunchLookup("tblPartyAddress", "State", "Lookup Value")
                If sSelected <> "" Then
                    CType(DirectCast(fgCaseAddresses.Rows(fgCaseAddresses.Row).UserData, cBasePartyAddress), cBasePartyAddress).State = sSelected
                    fgCaseAddresses.Rows(fgCaseAddresses.Row)("State") = sSelected
                End If
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as DoAddressTypeLookup, for the Country column.
    ''' </summary>
    Private Sub DoCountryLookup()
        Try
            If Not fgCaseAddresses.Rows(fgCaseAddresses.Row).UserData Is Nothing Then
                Dim sSelected As String = CourtGlobal.LaunchLookup("tblPartyAddress", "Country", "Lookup Value")
                If sSelected <> "" Then
                    CType(DirectCast(fgCaseAddresses.Rows(fgCaseAddresses.Row).UserData, cBasePartyAddress), cBasePartyAddress).Country = sSelected
                    fgCaseAddresses.Rows(fgCaseAddresses.Row)("Country") = sSelected
                End If
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Fills in city, state and zip from the zip code table after a zip edit, changing the row
    ''' cells directly; AfterEdit then copies them into the address object. An empty or blank zip
    ''' does nothing.
    ''' </summary>
    Private Sub AutoAssignZipCode(ByRef tRow As C1.Win.C1FlexGrid.Row)
        Dim sZipCode As String = Convert.ToString(tRow.Item(ePartyAddressCol.Zip))
        Dim sCityPassed As String = Convert.ToString(tRow.Item(ePartyAddressCol.City))
        Dim sStatePassed As String = Convert.ToString(tRow.Item(ePartyAddressCol.State))

        If Not CourtGlobal.IsNullEmptyOrWhiteSpace(sZipCode) Then
            Dim ilZipCodes As Integer = 0
            Dim lZipCodes As cZipCodes = New cZipCodes(CourtGlobal.Globals.Database, CourtGlobal.Globals)

            ' When both city and state are filled, the three values are only checked together. A
            ' match changes nothing, and a miss offers the chooser preloaded with what was typed.
            If Not CourtGlobal.IsNullEmptyOrWhiteSpace(sCityPassed) AndAlso Not CourtGlobal.IsNullEmptyOrWhiteSpace(sStatePassed) Then
                If Not lZipCodes.Exists(sZipCode, sCityPassed, sStatePassed) Then
                    ' Users with the Admin_tblZipCode right are also told that they can create the
                    ' entry.
                    Dim sResult As String = "The city, state, and zip code combination that you specified does not exist in the database, would you like to search" & (If(CourtGlobal.Globals.Database.CurrentUser.Rights.CanAccess("Admin_tblZipCode"),
                                               " or create this entry", String.Empty)) & "?"

                    If MessageBox.Show(sResult, "Choose Zip Code", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        Using vFrmZip As frmZipCodeChooser = New frmZipCodeChooser(Nothing)
                            vFrmZip.SearchZipCode = sZipCode
                            vFrmZip.SearchCity = sCityPassed
                            vFrmZip.SearchState = sStatePassed
                            If vFrmZip.ShowDialog() = DialogResult.OK Then
                                tRow.Item(ePartyAddressCol.City) = CType(vFrmZip.SelectedZipCode, cBaseZipCode).City
                                tRow.Item(ePartyAddressCol.State) = CType(vFrmZip.SelectedZipCode, cBaseZipCode).State
                                tRow.Item(ePartyAddressCol.Zip) = CType(vFrmZip.SelectedZipCode, cBaseZipCode).ZipCode
                            End If
                        End Using
                    End If
                End If
            Else
                'get all matching zip codes
                Dim sSearch As String = String.Format("SELECT {0} FROM {1} WHERE ZipCode = '{2}'{3}{4}", lZipCodes.GetCSVListofDBFields, lZipCodes.GetTableName, sZipCode.Replace("'", "''"), If(CourtGlobal.IsNullEmptyOrWhiteSpace(sCityPassed), String.Empty, " AND City = '" & sCityPassed.Replace("'", "''") & "'"), If(CourtGlobal.IsNullEmptyOrWhiteSpace(sStatePassed), String.Empty, " AND State = '" & sStatePassed.Replace("'", "''") & "'"))
                ' The query matches the zip and adds a city or state filter only for whichever was
                ' given, doubling single quotes in each value. Several matches open the chooser
                ' with the results, exactly one match is applied without asking, and none leads to
                ' the offer below. For example, zip 12345 with no city and one table row fills
                ' city and state from that row.
                lZipCodes.Load(sSearch)
                ilZipCodes = lZipCodes.Count()
                If ilZipCodes > 1 Then
                    Using vFrmZip As frmZipCodeChooser = New frmZipCodeChooser(lZipCodes)
                        If vFrmZip.ShowDialog() = DialogResult.OK Then
                            tRow.Item(ePartyAddressCol.City) = CType(vFrmZip.SelectedZipCode, cBaseZipCode).City
                            tRow.Item(ePartyAddressCol.State) = CType(vFrmZip.SelectedZipCode, cBaseZipCode).State
                            tRow.Item(ePartyAddressCol.Zip) = CType(vFrmZip.SelectedZipCode, cBaseZipCode).ZipCode
                        End If
                    End Using
                ElseIf ilZipCodes = 1 Then
                    tRow.Item(ePartyAddressCol.City) = CType(lZipCodes.Items(0), cBaseZipCode).City
                    tRow.Item(ePartyAddressCol.State) = CType(lZipCodes.Items(0), cBaseZipCode).State
                    tRow.Item(ePartyAddressCol.Zip) = CType(lZipCodes.Items(0), cBaseZipCode).ZipCode
                Else
                    ' The message names only the parts the user gave. For example, a state with no
                    ' city gives "The state and zip code that you specified...".
                    Dim sResult As String = "The " & If(CourtGlobal.IsNullEmptyOrWhiteSpace(sCityPassed), String.Empty, "city and ") & If(CourtGlobal.IsNullEmptyOrWhiteSpace(sStatePassed), String.Empty, "state and ") & "zip code that you specified does not exist in the database, would you like to search" & (If(CourtGlobal.Globals.Database.CurrentUser.Rights.CanAccess("Admin_tblZipCode"),
                                                        " or create this entry", String.Empty)) & "?"
                    If MessageBox.Show(sResult, "Choose Zip Code", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        Using vFrmZip As frmZipCodeChooser = New frmZipCodeChooser(Nothing)
                            vFrmZip.SearchZipCode = sZipCode
                            vFrmZip.SearchCity = sCityPassed
                            vFrmZip.SearchState = sStatePassed
                            If vFrmZip.ShowDialog() = DialogResult.OK Then
                                tRow.Item(ePartyAddressCol.City) = CType(vFrmZip.SelectedZipCode, cBaseZipCode).City
                                tRow.Item(ePartyAddressCol.State) = CType(vFrmZip.SelectedZipCode, cBaseZipCode).State
                                tRow.Item(ePartyAddressCol.Zip) = CType(vFrmZip.SelectedZipCode, cBaseZipCode).ZipCode
                            End If
                        End Using

                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' When True, the Load handler turns grid editing off, whatever ReadOnly says.
    ''' </summary>
    Public Property MakeGridUneditable() As Boolean
        Get
            Return _MakeGridUneditable
        End Get
        Set(ByVal value As Boolean)
            _MakeGridUneditable = value
        End Set
    End Property

#Region "Event Handlers"
    ''' <summary>
    ''' Drops the reference to the case links when the control is disposed.
    ''' </summary>
    Private Sub ucCasePartyAddressGrid_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        _CasePartyAddresses = Nothing
    End Sub

    ''' <summary>
    ''' Editing is allowed only when neither the base ReadOnly flag nor MakeGridUneditable is set.
    ''' </summary>
    Private Sub ucCasePartyAddressGrid_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fgCaseAddresses.AllowEditing = Not [ReadOnly] AndAlso Not MakeGridUneditable
    End Sub

    ''' <summary>
    ''' Enter on the control is turned into Tab so focus moves to the next field.
    ''' </summary>
    Private Sub ucCasePartyAddressGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyData
            Case Keys.Enter
                SendKeys.Send("{Tab}")
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' A row the grid adds gets a fresh address object from the collection, stamped with the
    ''' current case's ID when there is one, so edits to the row have an object to land in.
    ''' </summary>
    Private Sub fgCaseAddresses_AfterAddRow(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCaseAddresses.AfterAddRow
        Try
            Dim rCellStl As C1.Win.C1FlexGrid.CellRange = fgCaseAddresses.GetCellRange(e.Row, ePartyAddressCol.AddressType)
            rCellStl.Style = fgCaseAddresses.Styles("PartyType")

            Dim partyAddress As cPartyAddress = PartyAddresses.CreateNew
            If Not CasePartyAddresses Is Nothing AndAlso Not CasePartyAddresses.ParentCaseParty Is Nothing Then
                partyAddress.CreatedWithinCaseID = CasePartyAddresses.ParentCaseParty.CaseID
            End If
            CType(fgCaseAddresses.Rows(e.Row), C1.Win.C1FlexGrid.Row).UserData = partyAddress
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub
    ''' <summary>
    ''' Copies an edited cell back into the row's address object. For the two checkbox columns,
    ''' oChanged holds the cell's new value, so True means the box was just checked; for every other
    ''' column it stays False.
    ''' </summary>
    Private Sub fgCaseAddresses_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCaseAddresses.AfterEdit
        Dim bFoundDefault As Boolean = True
        Dim oChanged As Boolean = False
        If e.Col = ePartyAddressCol.AddressCase OrElse e.Col = ePartyAddressCol.Active Then
            If Not fgCaseAddresses.Rows(e.Row) Is Nothing AndAlso Not fgCaseAddresses.Rows(e.Row).Item(e.Col) Is Nothing Then
                oChanged = CBoolFromObj(fgCaseAddresses.Rows(e.Row).Item(e.Col))
            End If
        End If

        Try
            If Not DirectCast(fgCaseAddresses.Rows(e.Row), C1.Win.C1FlexGrid.Row).UserData Is Nothing Then
                Dim partyAddress As cPartyAddress = CType(DirectCast(fgCaseAddresses.Rows(e.Row), C1.Win.C1FlexGrid.Row).UserData, cPartyAddress)
                If partyAddress Is Nothing Then Exit Sub
                Select Case e.Col
                    ' Checking the case box on one row unchecks it on every other data row and
                    ' removes those rows' links, so this row ends up the only checked one.
                    Case ePartyAddressCol.AddressCase
                        If oChanged Then
                            If bFoundDefault Then
                                For Each rRow As C1.Win.C1FlexGrid.Row In fgCaseAddresses.Rows
                                    If rRow.Index <> e.Row AndAlso rRow.Index >= fgCaseAddresses.Rows.Fixed Then
                                        If CBoolFromObj(rRow(ePartyAddressCol.AddressCase)) Then
                                            rRow(ePartyAddressCol.AddressCase) = False
                                            Dim pCascepartyAddress As cPartyAddress = CType(rRow.UserData, cPartyAddress)
                                            If Not pCascepartyAddress Is Nothing Then
                                                ' On the uncheck path, UpdateCasePartyAddress does
                                                ' not read its first argument.
                                                UpdateCasePartyAddress(pCascepartyAddress.PartyID, pCascepartyAddress.ID, False)
                                            End If
                                        End If
                                    End If
                                Next
                            End If
                        End If
                        ' A new address has a negative ID until it is saved; saving it first gives
                        ' the link a real address ID.
                        If partyAddress.ID < 0 Then
                            partyAddress.Save()
                        End If
                        ' Creates or removes this row's link to match the checkbox.
                        UpdateCasePartyAddress(CasePartyAddresses.ParentCaseParty.CasePartyID, partyAddress.ID, oChanged)
                        'Change the case that this address belong to if the user changed it.
                        If oChanged Then
                            ' Checking the case box also makes this address the party's active one
                            ' and updates the party's unissued checks.
                            UpdateActivePartyAddress(partyAddress, e.Row, CasePartyAddresses.ParentCaseParty.PartyID)
                        End If
                        ' Runs when the setting is on, the box was just checked, and the right is
                        ' either undefined or granted. A frmPartyAddressUpdated dialog is then
                        ' shown modally for the address and disposed after it closes.
                        If CourtGlobal.Settings.UpdateOtherCasePartyAddresses AndAlso oChanged AndAlso (Not CourtGlobal.Rights.Exists("UpdateOtherCasePartyAddresses") OrElse
                            (CourtGlobal.Rights.CanAccess("UpdateOtherCasePartyAddresses"))) Then
                            'must be a case address now and the value changed then user wants to use it everywhere
                            Dim newFrm As New frmPartyAddressUpdated(partyAddress)
                            newFrm.ShowDialog()
                            newFrm.Dispose()
                        End If
                    Case ePartyAddressCol.AddressType
                        ' Text columns use DirectCast to String, so the cell must hold a String or
                        ' Nothing.
                        partyAddress.AddressType = DirectCast(fgCaseAddresses.Rows(e.Row)(e.Col), String)
                    Case ePartyAddressCol.Address1
                        partyAddress.Address1 = DirectCast(fgCaseAddresses.Rows(e.Row)(e.Col), String)
                    Case ePartyAddressCol.Address2
                        partyAddress.Address2 = DirectCast(fgCaseAddresses.Rows(e.Row)(e.Col), String)
                    Case ePartyAddressCol.City
                        partyAddress.City = DirectCast(fgCaseAddresses.Rows(e.Row)(e.Col), String)
                    Case ePartyAddressCol.State
                        partyAddress.State = DirectCast(fgCaseAddresses.Rows(e.Row)(e.Col), String)
                    Case ePartyAddressCol.Zip
                        ' A zip edit may also change city and state through AutoAssignZipCode, so
                        ' all three are read back from the cells afterwards.
                        AutoAssignZipCode(fgCaseAddresses.Rows(e.Row))
                        partyAddress.City = Convert.ToString(fgCaseAddresses.Rows(e.Row)(ePartyAddressCol.City))
                        partyAddress.State = Convert.ToString(fgCaseAddresses.Rows(e.Row)(ePartyAddressCol.State))
                        partyAddress.Zip = Convert.ToString(fgCaseAddresses.Rows(e.Row)(ePartyAddressCol.Zip))
                    Case ePartyAddressCol.Country
                        partyAddress.Country = DirectCast(fgCaseAddresses.Rows(e.Row)(e.Col), String)
                    Case ePartyAddressCol.Confidential
                        partyAddress.Confidential = CBoolFromObj(fgCaseAddresses.Rows(e.Row)(e.Col))
                    Case ePartyAddressCol.Active
                        ' Checking Active makes this the party's active address and updates
                        ' checks. Unchecking only clears this address's flag and does not pick
                        ' another.
                        If CBoolFromObj(fgCaseAddresses.Rows(e.Row)(ePartyAddressCol.Active)) Then
                            UpdateActivePartyAddress(partyAddress, e.Row, PartyAddresses.ParentParty.PartyID)
                            If Not PartyAddresses.ActivePartyAddress Is Nothing Then
                                If PartyAddresses.ActivePartyAddress.ID <= 0 Then
                                    PartyAddresses.ActivePartyAddress.Save()
                                End If
                                If CourtGlobal.Settings.UpdateOtherCasePartyAddresses Then
                                    If oChanged AndAlso (Not CourtGlobal.Rights.Exists("UpdateOtherCasePartyAddresses") OrElse
                                        (CourtGlobal.Rights.CanAccess("UpdateOtherCasePartyAddresses"))) AndAlso partyAddress.PartyID > 0 Then
                                        Dim newFrm As New frmPartyAddressUpdated(partyAddress)
                                        newFrm.ShowDialog()
                                        newFrm.Dispose()
                                    End If
                                End If
                            End If
                        Else
                            partyAddress.Active = False
                        End If
                End Select
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Editors opened on columns after the case column are switched to upper case, so typed text is
    ''' stored in capitals.
    ''' </summary>
    Private Sub fgCaseAddresses_SetupEditor(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCaseAddresses.SetupEditor
        Try
            If fgCaseAddresses.Col <= ePartyAddressCol.AddressCase Then Exit Sub
            CType(fgCaseAddresses.Editor, TextBox).CharacterCasing = CharacterCasing.Upper
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Decides whether the user may change an existing address from here. Unsaved addresses
    ''' (negative ID) pass, and an ID the collection cannot find fails. Three rules then apply in
    ''' order: court types the user cannot update, the sharing setting, and the
    ''' UpdateOtherCasePartyAddresses right. The first rule that fails returns False.
    ''' </summary>
    Private Function CanEditPartyAddress(ByVal piPartyAddressID As Integer, ByVal pbShowMessage As Boolean) As Boolean
        'check to see if we can update the address because there are times we don't want to change an address that
        'is used by other cases from a specific case
        If piPartyAddressID < 0 Then Return True

        Dim oPA As cPartyAddress = PartyAddresses(piPartyAddressID)
        If oPA Is Nothing Then Return False


        'Check to see if there are any divissions that have restricted rights to the address.
        Dim sResult As List(Of String) = oPA.CourtTypesUsingthisPartyAddress
        Dim sNoAccess As String = String.Empty

        ' Collects, joined with commas, each court type using this address where the user has an
        ' access right for it without update permission. For example, types A and B give "A,B". A
        ' court type with no such right entry is not counted.
        For Each item As String In sResult
            If CourtGlobal.DataLayer.CurrentUser.Rights("AccessCourtType_" & item) IsNot Nothing AndAlso
                Not CourtGlobal.DataLayer.CurrentUser.Rights("AccessCourtType_" & item).CanUpdate Then
                If sNoAccess.Length > 0 Then sNoAccess &= ","
                sNoAccess &= item
            End If
        Next

        If sNoAccess.Length > 0 Then
            ' Only this message honours pbShowMessage; the two below are shown whenever they
            ' apply.
            If pbShowMessage Then
                MessageBox.Show("This address is used on court type(s): " & sNoAccess & " which you do not have access to." & vbCrLf & vbCrLf & "If you need to correct the address, contact the other department(s) to fix it, or create a new adresss with the correct information.", _
                "Cannot Edit Address", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If
            Return False
        End If


        Dim iCasePartyId As Integer = 0
        If Not CasePartyAddresses Is Nothing AndAlso Not CasePartyAddresses.ParentCaseParty Is Nothing Then
            iCasePartyId = CasePartyAddresses.ParentCaseParty.CasePartyID
        End If

        ' With sharing turned off, an address outside any case context passes, and one that other
        ' cases use is blocked.
        If Not CourtGlobal.Settings.UpdateOtherCasePartyAddresses Then
            If iCasePartyId = 0 Then Return True

            If oPA.PartyAddressUsedByOtherCases(iCasePartyId) Then
                'There is another case out there that uses the address so don't edit it.
                'This should only be an active address case that sets one to active and the 
                'previously active one is used by other cases.
                MessageBox.Show("This address is used by other cases and cannot be edited or selected from within this case.", "Cannot Edit Address", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Return False
            End If
        End If

        ' Even with sharing on, an UpdateOtherCasePartyAddresses right that exists but is not
        ' granted blocks editing an address that other cases use.
        If CourtGlobal.Rights.Exists("UpdateOtherCasePartyAddresses") AndAlso
            Not CourtGlobal.Rights.CanAccess("UpdateOtherCasePartyAddresses") Then
            If oPA.PartyAddressUsedByOtherCases(iCasePartyId) Then
                'There is another case out there that uses the address so don't edit it.
                'This should only be an active address case that sets one to active and the 
                'previously active one is used by other cases.
                MessageBox.Show("This address is used by other cases and you do not have rights to edit addresses on other cases." & vbCrLf & "Address cannot be edited or selected from within this case.", "Cannot Edit Address", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Cancels edits of the four audit columns on data rows. The disposal and range checks skip a
    ''' grid that is going away and any column outside the grid.
    ''' </summary>
    Private Sub fgCaseAddresses_BeforeEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCaseAddresses.BeforeEdit
        If Not fgCaseAddresses.IsDisposed AndAlso Not fgCaseAddresses.Disposing AndAlso (e.Row >= fgCaseAddresses.Rows.Fixed) AndAlso (e.Col <= fgCaseAddresses.Cols.Count - 1) Then
            If e.Col = ePartyAddressCol.CreatedBy OrElse e.Col = ePartyAddressCol.CreateDate OrElse e.Col = ePartyAddressCol.ModifiedBy OrElse e.Col = ePartyAddressCol.ModifyDate Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' A blank row gets its address object here, so the first typed value has somewhere to go; the
    ''' address type column on a blank row is left alone. On rows that already hold an address,
    ''' every column except the case column goes through CanEditPartyAddress, which can cancel the
    ''' edit.
    ''' </summary>
    Private Sub fgCaseAddresses_StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCaseAddresses.StartEdit
        Try
            'we don't need to allo the editing if it is the header row
            If e.Row > 0 Then
                Dim row As C1.Win.C1FlexGrid.Row = fgCaseAddresses.Rows(e.Row)
                If e.Col = ePartyAddressCol.AddressType AndAlso row.UserData Is Nothing Then
                    Exit Sub
                End If
                Dim partyAddress As cPartyAddress = Nothing

                'Create a party address when they start to edit the row otherwise we will have no place here to save the data
                If row.UserData Is Nothing Then
                    partyAddress = PartyAddresses.CreateNew
                    If Not CasePartyAddresses Is Nothing AndAlso Not CasePartyAddresses.ParentCaseParty Is Nothing Then
                        partyAddress.CreatedWithinCaseID = CasePartyAddresses.ParentCaseParty.CaseID
                    End If
                    row.UserData = partyAddress
                Else
                    'Do not allow edit of a case address that is also used by other cases.
                    If e.Col = ePartyAddressCol.AddressCase Then Exit Sub
                    partyAddress = CType(row.UserData, cPartyAddress)
                    ' Equivalent to: anything except the Active column on a new case.
                    If (e.Col = ePartyAddressCol.Active AndAlso Not _isCaseNew) OrElse Not (e.Col = ePartyAddressCol.Active) Then
                        If Not CanEditPartyAddress(partyAddress.PartyAddressID, True) Then
                            e.Cancel = True
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try

    End Sub

    ''' <summary>
    ''' Keyboard shortcuts from CourtKeys: add a blank row, delete the selected address unless
    ''' read-only, force edit mode, or open the lookup for the current column.
    ''' </summary>
    Private Sub fgCaseAddresses_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles fgCaseAddresses.KeyDown
        Select Case e.KeyData
            Case CourtGlobal.CourtKeys.AddRow
                AddAddressRow()
            Case CourtGlobal.CourtKeys.DeleteRow
                ' Calls DeleteAddressRow directly, so a row without an address simply returns
                ' without the warning DeleteCurrentEntry gives.
                If Not [ReadOnly] Then DeleteAddressRow()
            Case CourtGlobal.CourtKeys.StartEdit
                'This was needed for the cell to be put into edit mode.
                SendKeys.Send("{Tab}")
                e.SuppressKeyPress = True
            Case CourtGlobal.CourtKeys.DoLookup
                ' Only the three lookup columns respond; the key does nothing elsewhere.
                Select Case fgCaseAddresses.Col
                    Case ePartyAddressCol.AddressType
                        DoAddressTypeLookup()
                    Case ePartyAddressCol.State
                        DoStateLookup()
                    Case ePartyAddressCol.Country
                        DoCountryLookup()
                End Select
        End Select
    End Sub

#End Region

End Class
