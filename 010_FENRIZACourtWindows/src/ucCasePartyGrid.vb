' Shows a collection of party name (AKA) records in a C1FlexGrid, one grid row per record, with
' each row's cPartyName object kept in Row.UserData so that grid edits can be written back to it.
' LoadPartyNames builds the grid: SetPartiesGrid sets up styles, the suffix editor and the
' name-type combo list, then DisplayParties fills the rows and adds a blank entry row. A blank row
' gets its cPartyName from the collection only on its first edit (StartEdit), and AfterEdit then
' copies each edited cell into that object. Deletes mark the object deleted and remove its row,
' and SavePartyNames persists the whole collection in one call.
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.Business
Imports FENRIZALib
Imports FENRIZALib.Conversion

Public Class ucCasePartyGrid
    Inherits DradaNo.FENRIZABaseCollectionUC

    ''' <summary>
    ''' Column positions in the grid. The order matters: SetupEditor treats every column after
    ''' NameType as a name field to upper-case.
    ''' </summary>
    Private Enum ePartyNameCol
        RowIndex = 0
        PartyType = 1
        NameType = 2
        LastOrBusinessName = 3
        FirstName = 4
        MiddleName = 5
        SuffixName = 6
        CreatedBy = 7
        CreateDate = 8
        ModifiedBy = 9
        ModifyDate = 10
    End Enum

    Private mbLoading As Boolean = False
    Private miPreviousRow As Int32 = 0
    Private miPreviousCol As Int32 = 0
    ''' <summary>
    ''' Written into the PartyType cell of each row filled from a record.
    ''' </summary>
    Private msPartyTypeCode As String = String.Empty
    Public Event AfterPartyChanged()

#Region "Constructors - Destructor - Initialize"

    ''' <summary>
    ''' The collection is handed to the base control, and the PartyNames property later casts
    ''' ClassObject back to cPartyNames.
    ''' </summary>
    Public Sub New(ByRef pcPartyNames As cPartyNames)
        MyBase.New(pcPartyNames.ToBaseCollection)
        InitializeComponent()
    End Sub
#End Region

#Region "Properties"

    Public Property PartyNames() As cPartyNames
        Get
            Return CType(ClassObject, cPartyNames)
        End Get
        Set(ByVal Value As cPartyNames)
            ClassObject = Value
        End Set
    End Property

#End Region
#Region "Methods"

    Private Sub ucCasePartyGrid_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' A read-only control blocks all in-grid editing, and with it the StartEdit/AfterEdit path
        ' that changes records.
        fgCaseParties.AllowEditing = Not [ReadOnly]
    End Sub

    Private Sub ucCasePartyGrid_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyData
            Case Keys.Enter
                ' Enter is turned into Tab so that data entry moves to the next field instead of
                ' being taken by the control.
                SendKeys.Send("{Tab}")
                e.Handled = True
        End Select
    End Sub

    Private Sub cboPartyTypeCodes_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        Select Case e.KeyData
            Case Keys.Enter
                ' Same Enter-to-Tab conversion as the control's own KeyDown handler.
                SendKeys.Send("{Tab}")
                e.Handled = True
        End Select
    End Sub

    Public Overrides Function SelectByID(ByVal piPartyNameID As Integer) As Boolean
        For Each lRow As Row In fgCaseParties.Rows
            ' Rows without a cPartyName, such as the header or an unedited blank row, are skipped
            ' by the TypeOf check. The first row with a matching ID becomes the current row.
            If TypeOf lRow.UserData Is cPartyName AndAlso CType(lRow.UserData, cPartyName).ID = piPartyNameID Then
                fgCaseParties.Row = lRow.Index
                Return True
            End If
        Next

        Return False
    End Function

    Public Sub SetFocus()
        ' Row 1 is the first row under the header, and column 1 is the PartyType column.
        fgCaseParties.Select(1, 1)
    End Sub

    Public Sub LoadPartyNames()
        SetPartiesGrid()
        DisplayParties()
    End Sub

    Public Sub SavePartyNames()
        Try
            PartyNames.Save()
        Catch Exc As Exception
            ShowError(Exc, "")
        End Try
    End Sub

    Private Sub SetPartiesGrid()
        Dim lPartyTypeLookups As cLookups
        Dim lPartyTypeLookup As cLookup
        Dim lcolStyle As CellStyle
        Try
            'Set the party type column (no need to map to the data- its determined by the row.
            lcolStyle = Me.fgCaseParties.Styles.Add("NoCell")
            lcolStyle.Border.Style = BorderStyleEnum.None
            lcolStyle.BackColor = Color.AliceBlue
            lcolStyle.ForeColor = Color.AliceBlue

            ' The SuffixName column gets a translated text box bound to the SuffixName field, with
            ' translations taken from the collection's table defaults.
            Dim txtEditor As New FENRIZAIndTranslatedTextBox
            txtEditor.FENRIZAValueFieldName = "SuffixName"
            With txtEditor
                .SetTranslationFromFieldDefaults(PartyNames.GetTableName)
                .BorderStyle = BorderStyle.None
                .Height = 20
                .Init()
            End With
            Me.fgCaseParties.Styles.Add("SuffixName").Editor = txtEditor
            Me.fgCaseParties.Cols("SuffixName").Editor = txtEditor


            Dim lList As New Text.StringBuilder

            lPartyTypeLookups = New cLookups(Database, Globals)
            lPartyTypeLookups.LoadByLookupGroup("PartyNameType")
            For Each lPartyTypeLookup In lPartyTypeLookups
                ' Lookups with code "0" are left out; the compare trims the code and ignores case.
                ' The remaining descriptions are joined with "|", so descriptions "AKA" and "DBA"
                ' give the list "AKA|DBA".
                If String.Compare(lPartyTypeLookup.Code.Trim, "0", True) <> 0 Then
                    lList.AppendFormat("{0}{1}", IIf(lList.Length = 0, "", "|"), lPartyTypeLookup.Description)
                End If
            Next

            ' The NameType column shows lookup descriptions, and AfterEdit maps the chosen
            ' description back to its code.
            Me.fgCaseParties.Cols(ePartyNameCol.NameType).ComboList = lList.ToString()

            lPartyTypeLookups.Dispose()
        Catch Exc As Exception
            ShowError(Exc, "")
        End Try
    End Sub

    Private Sub DisplayParties()
        Dim lcellRange As New CellRange
        Dim lPartyStructElement As cPartyName
        Dim lRow As Row = Nothing

        Try

            For Each lPartyStructElement In PartyNames
                ' Only names with a PartyNameType above zero get a row; other records in the
                ' collection are not shown.
                If lPartyStructElement.PartyNameType > 0 Then
                    lRow = Me.fgCaseParties.Rows.Add()
                    lRow.UserData = lPartyStructElement
                    lcellRange = Me.fgCaseParties.GetCellRange(lRow.Index, ePartyNameCol.PartyType)
                    lcellRange.Style = fgCaseParties.Styles("PartyType")
                    Call UpdatePartyRow(lRow)
                End If
            Next

            ' After the existing names, a blank entry row is appended if the last row has a name.
            Call AddPartyRow()
        Catch Exc As Exception
            ShowError(Exc, "")
        End Try
    End Sub

    Private Sub AddPartyRow()
        Try
            ' A new row is added only when the last row's last/business name cell has text, so
            ' repeated calls can't stack several empty rows at the bottom.
            If Me.fgCaseParties.Rows(Me.fgCaseParties.Rows.Count - 1)(ePartyNameCol.LastOrBusinessName) IsNot Nothing AndAlso _
               Me.fgCaseParties.Rows(Me.fgCaseParties.Rows.Count - 1)(ePartyNameCol.LastOrBusinessName).ToString() <> String.Empty Then

                ' The new row has no UserData yet, so no cPartyName exists for it until StartEdit
                ' creates one on the first edit.
                Dim lRow As Row = Me.fgCaseParties.Rows.Add()

                lRow(ePartyNameCol.NameType) = "AKA"
                Me.fgCaseParties.SetCellStyle(lRow.Index, ePartyNameCol.PartyType, "PartyType")
                Me.fgCaseParties.SetCellStyle(lRow.Index, ePartyNameCol.SuffixName, "SuffixName")

                ' The cursor goes to the new row's last/business name cell so the user can start
                ' typing straight away.
                Me.fgCaseParties.Select(Me.fgCaseParties.Rows.Count - 1, ePartyNameCol.LastOrBusinessName)
                Me.fgCaseParties.Focus()
            End If
        Catch Exc As Exception
            ShowError(Exc, "")
        End Try
    End Sub

    Private Sub UpdatePartyRow(ByVal pRow As Row)
        Try
            ' A row without a record has its visible cells reset to zero or empty. Its audit
            ' columns are left as they are.
            If pRow.UserData Is Nothing Then
                pRow(ePartyNameCol.PartyType) = 0
                pRow(ePartyNameCol.NameType) = 0
                pRow(ePartyNameCol.LastOrBusinessName) = String.Empty
                pRow(ePartyNameCol.FirstName) = String.Empty
                pRow(ePartyNameCol.MiddleName) = String.Empty
                pRow(ePartyNameCol.SuffixName) = String.Empty
            Else
                Dim lPartyName As cPartyName = CType(pRow.UserData, cPartyName)
                pRow(ePartyNameCol.PartyType) = msPartyTypeCode
                ' The stored type code is turned into its lookup description. A code with no
                ' lookup entry shows as "AKA".
                If Globals.Lookups.GetByCodeLookupGroup(lPartyName.PartyNameType.ToString(), "PartyNameType") IsNot Nothing Then
                    pRow(ePartyNameCol.NameType) = Globals.Lookups.GetByCodeLookupGroup(lPartyName.PartyNameType.ToString(), "PartyNameType").Description
                Else
                    pRow(ePartyNameCol.NameType) = "AKA"
                End If
                pRow(ePartyNameCol.LastOrBusinessName) = lPartyName.LastOrBusinessName
                pRow(ePartyNameCol.FirstName) = lPartyName.FirstName
                pRow(ePartyNameCol.MiddleName) = lPartyName.MiddleName
                pRow(ePartyNameCol.SuffixName) = lPartyName.SuffixName

                ' Audit columns are filled for display only; AfterEdit never copies them back.
                pRow(ePartyNameCol.CreatedBy) = Globals.CreatedBy(lPartyName)
                pRow(ePartyNameCol.CreateDate) = lPartyName.CreateDate
                pRow(ePartyNameCol.ModifiedBy) = Globals.ModifiedBy(lPartyName)
                pRow(ePartyNameCol.ModifyDate) = lPartyName.ModifyDate

                Dim lcellRange As CellRange = Me.fgCaseParties.GetCellRange(pRow.Index, ePartyNameCol.PartyType)
                lcellRange.Style = fgCaseParties.Styles("PartyType")
            End If
        Catch Exc As Exception
            ShowError(Exc, "")
        End Try
    End Sub

    Private Sub DeletePartyRow()
        Try
            ' RowSel, not Row, picks the row, and a row without a record (the blank entry row)
            ' can't be deleted.
            If fgCaseParties.Rows(fgCaseParties.RowSel).UserData Is Nothing Then Return
            Dim lRow As Row = fgCaseParties.Rows(fgCaseParties.RowSel)
            Dim lParty As cPartyName = CType(lRow.UserData, cPartyName)

            If MessageBox.Show("Do You Want to Delete the AKA Party " & lParty.DisplayName & "?", "Court", MessageBoxButtons.YesNo, _
                MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then Return

            Dim liIndex As Integer = lRow.Index
            ' The record is marked deleted through the object. The change is persisted only when
            ' SavePartyNames saves the collection.
            lParty.Delete(True)
            ' 1. Using RemoveItem makes it so that the Row gets properly deleted without using Rows.Remove. 
            '    Rows.Remove just removes the visual part and is left in the RowsCollection automatically adding it 
            '    if the user types something on the next Row
            ' 2. Row.Remove only works at runtime when running VB6 and works only sometimes.
            ' 3. RemoveItem works at both runtime and design time.
            Me.fgCaseParties.RemoveItem(liIndex)

            'Always select the previous row after a delete is performed
            If Me.fgCaseParties.Rows.Count > 1 Then
                ' Deleting row 3 selects row 2. Deleting row 1 leaves the index at 1, which
                ' selects the row that moved up into its place. Nothing is selected when only the
                ' header is left.
                If liIndex > 1 Then liIndex = liIndex - 1
                Me.fgCaseParties.Select(liIndex, 1)
            End If
        Catch Exc As Exception
            ShowError(Exc, "")
        End Try
    End Sub

    ''' <summary>
    ''' Type 1 maps to "AKA"; any other value gives an empty string. Unlike UpdatePartyRow, no
    ''' lookup is used.
    ''' </summary>
    Private Shared Function GetPartyNameType(ByVal piPartyNameType As Integer) As String
        If piPartyNameType = 1 Then
            Return "AKA"
        Else
            Return ""
        End If
    End Function

#End Region

#Region "FlexGrid Events"


    Private Sub fgCaseParties_AfterAddRow(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCaseParties.AfterAddRow
        Dim cell As New CellRange
        Dim partyNameType As cPartyName

        Try
            cell = Me.fgCaseParties.GetCellRange(e.Row, ePartyNameCol.PartyType)
            cell.Style = fgCaseParties.Styles("PartyType")

            ' Every row added through the grid gets a new collection entry at once, as type 1, and
            ' its NameType cell shows the matching text.
            partyNameType = PartyNames.CreateNew
            partyNameType.PartyNameType = 1
            CType(fgCaseParties.Rows(e.Row), Row).UserData = partyNameType

            Me.fgCaseParties.Rows(e.Row)(ePartyNameCol.NameType) = GetPartyNameType(partyNameType.PartyNameType)
        Catch Exc As Exception
            ShowError(Exc, "")
        End Try

    End Sub

    Private Sub fgCaseParties_StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCaseParties.StartEdit
        Dim Row As Row
        Dim lPartyName As cPartyName = Nothing

        Try
            ' The header row and the PartyType column never get a record created for them.
            If e.Row <= 0 OrElse e.Col = ePartyNameCol.PartyType Then Exit Sub

            Row = fgCaseParties.Rows(e.Row)

            'Create a new one for editting if necessary
            If Row.UserData Is Nothing Then
                ' The party object is created on the first edit, so a blank entry row adds nothing
                ' to the collection until the user types into it. Like a row added through the
                ' grid, it is an AKA (type 1).
                lPartyName = PartyNames.CreateNew()
                lPartyName.PartyNameType = 1
                Row.UserData = lPartyName
            Else
                lPartyName = CType(Row.UserData, cPartyName)
            End If
        Catch Exc As Exception
            ShowError(Exc, "")
        End Try
    End Sub

    Private Sub fgCaseParties_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCaseParties.AfterEdit
        Try
            ' Edits on a row without a record are not written anywhere.
            If CType(fgCaseParties.Rows(e.Row), Row).UserData Is Nothing Then Exit Sub

            Dim partyElement As cPartyName = CType(CType(fgCaseParties.Rows(e.Row), C1.Win.C1FlexGrid.Row).UserData, cPartyName)
            Select Case e.Col
                Case ePartyNameCol.RowIndex 'No Editing
                Case ePartyNameCol.PartyType 'No Editing
                Case ePartyNameCol.NameType
                    ' The chosen description is looked up in the PartyNameType group and its code
                    ' is stored as the type. A description that isn't found falls back to type 1.
                    If Globals.Lookups.GetByDescription(fgCaseParties.Rows(e.Row)(e.Col).ToString(), "PartyNameType") IsNot Nothing Then
                        partyElement.PartyNameType = CInt16FromObj(Globals.Lookups.GetByDescription(fgCaseParties.Rows(e.Row)(e.Col).ToString(), "PartyNameType").Code)
                    Else
                        partyElement.PartyNameType = 1
                    End If

                Case ePartyNameCol.LastOrBusinessName
                    ' The cell value is cast straight to String, so a cleared cell stores Nothing
                    ' in the record.
                    partyElement.LastOrBusinessName = DirectCast(fgCaseParties.Rows(e.Row)(e.Col), String)
                Case ePartyNameCol.FirstName
                    partyElement.FirstName = DirectCast(fgCaseParties.Rows(e.Row)(e.Col), String)
                Case ePartyNameCol.MiddleName
                    partyElement.MiddleName = DirectCast(fgCaseParties.Rows(e.Row)(e.Col), String)
                Case ePartyNameCol.SuffixName
                    partyElement.SuffixName = DirectCast(fgCaseParties.Rows(e.Row)(e.Col), String)
            End Select
        Catch Exc As Exception
            ShowError(Exc, "")
        End Try
    End Sub

    Private Sub fgCaseParties_SetupEditor(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCaseParties.SetupEditor
        Try
            'No uppercase or lower case for the non party data info.
            If fgCaseParties.Col <= ePartyNameCol.NameType Then Exit Sub

            CType(fgCaseParties.Editor, TextBox).CharacterCasing = CharacterCasing.Upper
        Catch Exc As Exception
            ShowError(Exc, "")
        End Try
    End Sub

    Private Sub fgCaseParties_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles fgCaseParties.KeyDown
        Select Case e.KeyData
            ' CourtKeys gives the key bindings. Delete is ignored when the control is read-only,
            ' and the suffix lookup runs only from the SuffixName column.
            Case CourtKeys.AddRow
                Call AddPartyRow()
            Case CourtKeys.DeleteRow
                If Not [ReadOnly] Then Call DeletePartyRow()
            Case CourtKeys.DoLookup
                If fgCaseParties.Col = ePartyNameCol.SuffixName Then Call DoSuffixLookup()
        End Select
    End Sub

    Protected Sub DoSuffixLookup()
        Dim lsTransTypeCode As String
        Dim partyElement As cPartyName

        Try
            ' Works on the current Row, not RowSel, and does nothing for a row without a record.
            If fgCaseParties.Rows(fgCaseParties.Row).UserData Is Nothing Then Exit Sub

            lsTransTypeCode = StringUtils.GetString(LaunchLookup("tblPartyName", "SuffixName", "Lookup Value"), "")
            ' An empty result, for example a cancelled lookup, leaves the suffix as it was.
            If lsTransTypeCode = "" Then Exit Sub

            partyElement = CType(fgCaseParties.Rows(fgCaseParties.Row).UserData, cPartyName)
            partyElement.SuffixName = lsTransTypeCode
            ' The value is written to the record first and then mirrored into the cell, so grid
            ' and object show the same suffix.
            fgCaseParties.Rows(fgCaseParties.Row)(ePartyNameCol.SuffixName) = partyElement.SuffixName
        Catch Exc As Exception
            ShowError(Exc, "")
        End Try
    End Sub

    Public Overrides Sub DeleteCurrentEntry()
        ' Checks the current Row for a record, but DeletePartyRow deletes the row given by RowSel.
        If Me.fgCaseParties.Row >= 0 AndAlso
           Me.fgCaseParties.Rows(Me.fgCaseParties.Row).UserData IsNot Nothing Then
            DeletePartyRow()
        Else
            MessageBox.Show("Please select an item to delete.", "Party AKA's", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

#End Region
End Class
