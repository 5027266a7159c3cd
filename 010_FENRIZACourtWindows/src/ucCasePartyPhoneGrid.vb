' Shows a party's phone numbers in a C1FlexGrid with one row per cPartyPhone, keeping each row's
' object in its UserData, and writes cell edits back to those objects. LoadPartyPhones must run
' first: it registers the phone-type editor style, then fills rows from the collection and leaves
' a blank row at the end for new entries. StartEdit gives a row without an object a new collection
' item. AfterEdit copies edited cells into that item and formats all-digit phone numbers.
' SavePartyPhones persists the collection, and grid shortcut keys add rows, delete rows or open a
' phone-type lookup.
Imports System.Text.RegularExpressions
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls

Public Class ucCasePartyPhoneGrid
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

    ''' <summary>
    ''' True only while SetPhonesGrid builds the editor style; its Finally block clears it even when
    ''' setup throws.
    ''' </summary>
    Private mbLoading As Boolean = False

    Private miPreviousRow As Integer = 0
    Private miPreviousCol As Integer = 0

    Public Event AfterPhoneChanged()

    ''' <summary>
    ''' The collection goes to the base class, and the PartyPhones property reads it back from there
    ''' as ClassObject.
    ''' </summary>
    Public Sub New(ByRef pcPartyPhones As cPartyPhones)
        MyBase.New(pcPartyPhones)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Values are used directly as grid column numbers, so their order must match the grid's column
    ''' layout; RowIndex is column 0, which SetupEditor skips.
    ''' </summary>
    Private Enum ePartyPhoneCol
        RowIndex
        PhoneType
        PhoneNumber
        CreatedBy
        CreateDate
        ModifiedBy
        ModifyDate
        OptIn
        OptOutDate
    End Enum

    ''' <summary>
    ''' Scans every row for one whose UserData is a cPartyPhone with the given ID and makes it the
    ''' current row; rows with no object are passed over, and with no match the selection is left
    ''' alone and False is returned.
    ''' </summary>
    Public Overrides Function SelectByID(piPartyPhoneId As Integer) As Boolean
        For Each oRow As Row In fgCasePhones.Rows
            If TypeOf oRow.UserData Is cPartyPhone AndAlso
           CType(CType(oRow.UserData, cPartyPhone), cBasePartyPhone).ID = piPartyPhoneId Then
                fgCasePhones.Row = oRow.Index
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Setting this does not refresh the grid; LoadPartyPhones has to be called to show the new
    ''' collection.
    ''' </summary>
    Public Property PartyPhones As cPartyPhones
        Get
            Return ClassObject
        End Get
        Set(ByVal value As cPartyPhones)
            ClassObject = value
        End Set
    End Property
    Private Sub ucCasePartyPhoneGrid_Load(sender As Object, e As EventArgs) Handles Me.Load
        fgCasePhones.AllowEditing = Not [ReadOnly]
    End Sub
    ''' <summary>
    ''' Turns Enter into Tab so that Enter moves focus to the next control.
    ''' </summary>
    Private Sub ucCasePartyPhoneGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyData
            Case Keys.Enter
                SendKeys.Send("{Tab}")
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' The order matters, because DisplayPhones assigns the "PhoneType" style that SetPhonesGrid
    ''' creates; DisplayPhones appends rows without clearing any that are already there.
    ''' </summary>
    Public Sub LoadPartyPhones()
        SetPhonesGrid()
        DisplayPhones()
    End Sub

    ''' <summary>
    ''' Failures are reported through ShowError and not rethrown.
    ''' </summary>
    Public Sub SavePartyPhones()
        Try
            PartyPhones.Save()
        Catch oExcept As Exception
            ShowError(oExcept, "")
        End Try
    End Sub

    Private Sub SetPhonesGrid()
        Try
            mbLoading = True
            ' Borderless style whose text colour matches its background, so any value in a cell
            ' with this style is not visible.
            Dim oStyle As CellStyle = fgCasePhones.Styles.Add("NoCell")
            oStyle.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None
            oStyle.BackColor = Color.AliceBlue
            oStyle.ForeColor = Color.AliceBlue

            ' Upper-case text box bound to the PhoneType field, with its translation defaults
            ' taken from the party phone table.
            Dim oPhoneTypeTB As FENRIZAIndTranslatedTextBox = New FENRIZAIndTranslatedTextBox
            oPhoneTypeTB.FENRIZAValueFieldName = "PhoneType"
            With oPhoneTypeTB
                .SetTranslationFromFieldDefaults(PartyPhones.GetTableName)
                .BorderStyle = BorderStyle.None
                .CharacterCasing = CharacterCasing.Upper
                .Height = 20
                .Init()
            End With
            ' The editor is attached to the named style and also to the whole column, so it is
            ' used both for cells carrying that style and for any cell in the PhoneType column.
            fgCasePhones.Styles.Add("PhoneType").Editor = oPhoneTypeTB
            fgCasePhones.Cols("PhoneType").Editor = oPhoneTypeTB
        Catch oExcept As Exception
            ShowError(oExcept, "")
        Finally
            mbLoading = False
        End Try
    End Sub

    Private Sub DisplayPhones()
        Dim oCellRange As New CellRange
        Dim oAffRow As Row = Nothing
        Try
            ' Each item gets its own row, with the object stored in UserData before UpdatePhoneRow
            ' copies its values into the cells.
            For Each oPartyPhone As cPartyPhone In PartyPhones
                oAffRow = fgCasePhones.Rows.Add
                oAffRow.UserData = oPartyPhone
                oCellRange = fgCasePhones.GetCellRange(oAffRow.Index, ePartyPhoneCol.PhoneType)
                oCellRange.Style = fgCasePhones.Styles("PhoneType")
                UpdatePhoneRow(oAffRow)
            Next
            AddPhoneRow()
        Catch oExcept As Exception
            ShowError(oExcept, "")
        End Try
    End Sub

    ''' <summary>
    ''' Adds a row only when the last row has a non-empty PhoneType, so pressing the add key again
    ''' while the blank row is still untyped does nothing; the new row's PhoneType cell is then
    ''' selected and focused.
    ''' </summary>
    Private Sub AddPhoneRow()
        Try
            'add a row only if cell value of last row col 1 <>""

            If Not (fgCasePhones.Rows(fgCasePhones.Rows.Count - 1)(ePartyPhoneCol.PhoneType) Is Nothing) _
               AndAlso (fgCasePhones.Rows(fgCasePhones.Rows.Count - 1)(ePartyPhoneCol.PhoneType)).ToString <> String.Empty Then
                Dim oRow As Row = fgCasePhones.Rows.Add
                With fgCasePhones
                    .SetCellStyle(oRow.Index, ePartyPhoneCol.PhoneType, "PhoneType")
                    .Select(fgCasePhones.Rows.Count - 1, ePartyPhoneCol.PhoneType)
                    .Focus()
                End With
            End If
        Catch oExcept As Exception
            ShowError(oExcept, "")
        End Try
    End Sub


    ''' <summary>
    ''' A row without an object gets type 0 and an empty number; that "0" counts as non-empty to
    ''' AddPhoneRow's check.
    ''' </summary>
    Private Sub UpdatePhoneRow(ByVal pRow As Row)
        Try
            If pRow.UserData Is Nothing Then
                pRow.Item(ePartyPhoneCol.PhoneType) = 0
                pRow.Item(ePartyPhoneCol.PhoneNumber) = String.Empty
            Else
                With CType(pRow.UserData, cPartyPhone)
                    pRow.Item(ePartyPhoneCol.PhoneType) = .PhoneType
                    pRow.Item(ePartyPhoneCol.PhoneNumber) = .PhoneNumber
                    pRow.Item(ePartyPhoneCol.CreatedBy) = .CreatedBy
                    pRow.Item(ePartyPhoneCol.CreateDate) = .CreateDate
                    pRow.Item(ePartyPhoneCol.ModifiedBy) = .ModifiedBy
                    pRow.Item(ePartyPhoneCol.ModifyDate) = .ModifyDate
                    pRow.Item(ePartyPhoneCol.OptIn) = .OptIn
                    ' When OptOutDate compares equal to Nothing, meaning the type's default, the
                    ' cell is left empty instead of showing that default.
                    pRow.Item(ePartyPhoneCol.OptOutDate) = IIf(.OptOutDate = Nothing, Nothing, .OptOutDate)

                    Dim oCellRange As CellRange = fgCasePhones.GetCellRange(pRow.Index, ePartyPhoneCol.PhoneType)
                    oCellRange.Style = fgCasePhones.Styles("PhoneType")

                End With
            End If
        Catch oExcept As Exception
            ShowError(oExcept, "")
        End Try
    End Sub

    ''' <summary>
    ''' Works on RowSel. Rows with no object return without prompting, and answering No leaves
    ''' everything unchanged.
    ''' </summary>
    Private Sub DeletePhoneRow()
        Try
            Dim oPhone As cPartyPhone = CType(fgCasePhones.Rows(fgCasePhones.RowSel).UserData, cPartyPhone)

            If oPhone Is Nothing Then Exit Sub

            If MessageBox.Show("Do You Want to Delete the Phone # " & oPhone.PhoneNumber & "?", _
                   "Court", _
               MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
                Exit Sub
            End If

            ' The object is deleted before the grid row is removed, so if Delete throws the row
            ' stays visible.
            oPhone.Delete(True)
            fgCasePhones.RemoveItem(fgCasePhones.RowSel)

        Catch oExcept As Exception
            ShowError(oExcept, "")
        End Try
    End Sub

    ''' <summary>
    ''' Every added row gets a fresh collection item so that AfterEdit has an object to update.
    ''' </summary>
    Private Sub fgCasePhones_AfterAddRow(sender As Object, e As RowColEventArgs) Handles fgCasePhones.AfterAddRow
        Try
            Dim oCellRange As CellRange = fgCasePhones.GetCellRange(e.Row, ePartyPhoneCol.PhoneType)
            oCellRange.Style = fgCasePhones.Styles("PhoneType")
            Dim oPartyPhone = PartyPhones.CreateNew
            fgCasePhones.Rows(e.Row).UserData = oPartyPhone
        Catch oExcept As Exception
            ShowError(oExcept, "")
        End Try
    End Sub

    Private Sub fgCasePhones_StartEdit(sender As Object, e As RowColEventArgs) Handles fgCasePhones.StartEdit
        Try
            ' The header row is skipped. Any other edit first attaches
            ' a cPartyPhone to a row that has none, because AfterEdit ignores rows without one.
            If e.Row <= 0 Then Exit Sub

            Dim oPartyPhone As cPartyPhone = Nothing
            Dim oRow As Row = fgCasePhones.Rows(e.Row)

            If oRow.UserData Is Nothing Then
                oPartyPhone = PartyPhones.CreateNew
                oRow.UserData = oPartyPhone
            Else
                oPartyPhone = oRow.UserData
            End If
        Catch oExcept As Exception
            ShowError(oExcept, "")
        End Try
    End Sub

    ''' <summary>
    ''' Copies the edited cell into the row's object by column. The RowIndex and audit columns are
    ''' not copied back.
    ''' </summary>
    Private Sub fgCasePhones_AfterEdit(sender As Object, e As RowColEventArgs) Handles fgCasePhones.AfterEdit
        Try

            If Not fgCasePhones.Rows(e.Row).UserData Is Nothing Then
                Dim oPartyPhone As cPartyPhone = fgCasePhones.Rows(e.Row).UserData
                Select Case e.Col
                    Case ePartyPhoneCol.RowIndex
                    Case ePartyPhoneCol.PhoneType
                        oPartyPhone.PhoneType = fgCasePhones.Rows(e.Row).Item(e.Col)
                    Case ePartyPhoneCol.PhoneNumber
                        ' The four patterns match by exact digit count, so at most one applies:
                        ' "5551234567" becomes "(555) 123-4567", "15551234567" becomes "1(555)
                        ' 123-4567", "5551234567123" becomes "(555) 123-4567 ext: 123" and
                        ' "5551234" becomes "555-1234". Any other input is kept as typed after
                        ' trimming.
                        Dim phone As String = CType(fgCasePhones.Rows(e.Row).Item(e.Col), String).Trim()
                        Dim formatedPhone As String = phone
                        Dim regexPhoneExt = "^(\d{13})$"
                        Dim regexPhoneCC = "^(\d{11})$"
                        Dim regexPhoneL7 = "^(\d{10})$"
                        Dim regexPhoneSL7 = "^(\d{7})$"
                        If Regex.IsMatch(phone, regexPhoneExt) = True Then
                            formatedPhone = String.Format("{0:(###) ###-#### ext: ###}", Convert.ToInt64(phone))
                        End If
                        If Regex.IsMatch(phone, regexPhoneCC) = True Then
                            formatedPhone = String.Format("{0:#(###) ###-####}", Convert.ToInt64(phone))
                        End If
                        If Regex.IsMatch(phone, regexPhoneL7) = True Then
                            formatedPhone = String.Format("{0:(###) ###-####}", Convert.ToInt64(phone))
                        End If
                        If Regex.IsMatch(phone, regexPhoneSL7) = True Then
                            formatedPhone = String.Format("{0:###-####}", Convert.ToInt64(phone))
                        End If
                        ' The formatted text goes to both the cell and the object so they agree,
                        ' and Update repaints the grid.
                        fgCasePhones.Rows(e.Row).Item(e.Col) = formatedPhone
                        fgCasePhones.Update()
                        oPartyPhone.PhoneNumber = formatedPhone
                    Case ePartyPhoneCol.OptIn
                        ' OptOutDate is read back after OptIn is set, so the cell shows whatever
                        ' date the object holds after the change.
                        Dim OptInCol As Boolean = fgCasePhones.Rows(e.Row).Item(e.Col)
                        oPartyPhone.OptIn = OptInCol
                        fgCasePhones.Rows(e.Row).Item(ePartyPhoneCol.OptOutDate) = IIf(Nothing = oPartyPhone.OptOutDate, Nothing, oPartyPhone.OptOutDate)

                        fgCasePhones.Update()
                End Select
            End If
        Catch oExcept As Exception
            ShowError(oExcept, "")
        End Try
    End Sub

    ''' <summary>
    ''' Forces upper case on the text editor for every column after column 0.
    ''' </summary>
    Private Sub fgCasePhones_SetupEditor(sender As Object, e As RowColEventArgs) Handles fgCasePhones.SetupEditor
        Try
            If fgCasePhones.Col <= 0 Then Exit Sub

            CType(fgCasePhones.Editor, TextBox).CharacterCasing = CharacterCasing.Upper

        Catch oExcept As Exception
            ShowError(oExcept, "")
        End Try
    End Sub

    ''' <summary>
    ''' Delete is blocked when the control is read-only; the StartEdit key is turned into Tab and
    ''' its key press suppressed; the lookup opens only in the PhoneType column.
    ''' </summary>
    Private Sub fgCasePhones_KeyDown(sender As Object, e As KeyEventArgs) Handles fgCasePhones.KeyDown
        Select Case e.KeyData
            Case CourtKeys.AddRow
                AddPhoneRow()
            Case CourtKeys.DeleteRow
                If Not [ReadOnly] Then DeletePhoneRow()
            Case CourtKeys.StartEdit
                SendKeys.Send("{Tab}")
                e.SuppressKeyPress = True
            Case CourtKeys.DoLookup
                If fgCasePhones.Col = ePartyPhoneCol.PhoneType Then
                    DoPhoneTypeLookup()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Only rows that already carry an object can be looked up. An empty result leaves the row
    ''' unchanged; otherwise the value is written to both the object and the "PhoneType" cell.
    ''' </summary>
    Private Sub DoPhoneTypeLookup()
        Try
            If Not fgCasePhones.Rows(fgCasePhones.Row).UserData Is Nothing Then
                Dim sPhoneType As String = LaunchLookup("tblPartyPhone", "PhoneType", "Lookup Value")

                If sPhoneType = "" Then Exit Sub

                CType(fgCasePhones.Rows(fgCasePhones.Row).UserData, cPartyPhone).PhoneType = sPhoneType
                fgCasePhones.Rows(fgCasePhones.Row).Item("PhoneType") = sPhoneType
            End If
        Catch oExcept As Exception
            ShowError(oExcept, "")
        End Try
    End Sub

    ''' <summary>
    ''' Deletes only when the current row carries an object; otherwise a message asks the user to
    ''' select an item.
    ''' </summary>
    Public Overrides Sub DeleteCurrentEntry()
        If fgCasePhones.Row >= 0 AndAlso Not fgCasePhones.Rows(fgCasePhones.Row).UserData Is Nothing Then
            DeletePhoneRow()
        Else
            MessageBox.Show("Please select an item to delete.", "Party Phone Numbers", _
                MessageBoxButtons.OK, _
                MessageBoxIcon.Exclamation)

        End If
    End Sub

End Class
