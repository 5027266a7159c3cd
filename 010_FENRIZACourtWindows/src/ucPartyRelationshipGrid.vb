' A user control that lists a party's relationships in a C1FlexGrid, one row per
' cPartyRelationship, with each row's object kept in its UserData. LoadPartyRelationships first
' prepares the grid and then adds a row for each item in the shared _PartyRelationships
' collection. AfterEdit writes RelationshipType and RelationshipComment cell edits back to the
' row's object, and SavePartyRelationships persists the collection. New relationships come from a
' party search dialog. Deletes mark the object deleted and drop its row. Editing a related party
' rebuilds the whole grid. Exceptions are passed to ShowError rather than rethrown.
Imports System.Collections.Specialized
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Public Class ucPartyRelationshipGrid
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC
#Region "Graphic Objects and Constructors"
    Private _Party As cParty = Nothing
    Private _PartyRelationships As cPartyRelationships = Nothing
    Private msChar As String = String.Empty
    Private mbLoading As Boolean = False
    Private miPreviousRow As Integer = 0
    Private miPreviousCol As Integer = 0

    ''' <summary>
    ''' Column indices used when addressing cells, so the order must match the grid's column layout;
    ''' index 0 is the row indicator column.
    ''' </summary>
    Enum RelationShipGridColumns
        GridRowIndicator = 0
        RelatedPartyID = 1
        RelatedDisplayName
        RelationshipType
        RelationshipComment
        CreatedBy
        CreateDate
        ModifiedBy
        ModifyDate
    End Enum
    ''' <summary>
    ''' The collection is handed to the base class and also kept locally, and all later reads and
    ''' writes go through that local reference.
    ''' </summary>
    Public Sub New(ByRef pcPartyRelationships As cPartyRelationships)
        MyBase.New(pcPartyRelationships)
        InitializeComponent()
        _PartyRelationships = pcPartyRelationships

    End Sub
    Public Property PartyRelationships() As cPartyRelationships
        Get
            Return _PartyRelationships
        End Get
        Set(value As cPartyRelationships)
            _PartyRelationships = value
        End Set
    End Property
#End Region

#Region "Graphic Events"
    Public Event AfterPhoneChanged()
    Private Sub ucPartyRelationshipGrid_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Editing is allowed only when the control is not ReadOnly, and this is decided once, at
        ' load.
        Me.fgPartyRelationships.AllowEditing = Not Me.ReadOnly
    End Sub

    Private Sub ucPartyRelationshipGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' KeyData includes modifiers, so only a bare Enter is turned into Tab to move focus to the
        ' next control.
        Select Case e.KeyData
            Case Keys.Enter
                SendKeys.Send("{Tab}")
                e.Handled = True
        End Select
    End Sub
#End Region

#Region "Load and Save"

    ''' <summary>
    ''' Order matters: SetRelationshipsGrid clears the data rows and sets the type map before
    ''' DisplayRelationships appends rows; calling the second alone would duplicate rows.
    ''' </summary>
    Public Sub LoadPartyRelationships()
        SetRelationshipsGrid()
        DisplayRelationships()
    End Sub
    Public Sub SavePartyRelationships()
        Try
            ' A save failure is only shown to the user, so callers cannot tell whether saving
            ' succeeded.
            _PartyRelationships.Save()
        Catch ex As Exception
            ShowError(ex)
        End Try

    End Sub
#End Region

#Region "Party Relationship Maintenance"
    Public Sub AddPartyRelationship()
        Try
            Using oForm As New frmSearchParty()
                If oForm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    ' The new relationship comes from the collection and takes its related party
                    ' from the party picked in the dialog; its type is left for the user to choose
                    ' in the grid.
                    Dim loNewPartyRelationship As cPartyRelationship = _PartyRelationships.CreateNew
                    loNewPartyRelationship.RelatedPartyID = oForm.Party.PartyID
                    DisplayRelationship(loNewPartyRelationship)
                    ' The new row is the last one, so the cursor lands on its type cell.
                    fgPartyRelationships.Select(fgPartyRelationships.Rows.Count - 1, RelationShipGridColumns.RelationshipType)
                    fgPartyRelationships.Focus()
                End If
            End Using
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub
    Public Sub DeletePartyRelationship()
        Try
            DeleteRelationshipRow()
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub
    Private Sub EditParty()
        ' Row values below Rows.Fixed are header rows, which carry no relationship object.
        If Me.fgPartyRelationships.Row >= Me.fgPartyRelationships.Rows.Fixed Then
            Dim loPartyRelationship As cPartyRelationship = CType(Me.fgPartyRelationships.Rows(Me.fgPartyRelationships.Row).UserData, cPartyRelationship)
            Dim loRelatedParty As cParty = loPartyRelationship.RelatedParty

            Using frm As New frmEditParty(loRelatedParty, False, Nothing)
                frm.LoadPartyInformation()
                frm.ShowDialog()
                ' After the edit dialog closes, the grid is cleared and refilled so changed party
                ' details, such as the display name, show up.
                Me.SetRelationshipsGrid()
                DisplayRelationships()
            End Using
        End If
    End Sub
#End Region

#Region "Party Relationship Grid Methods"
    Private Sub SetRelationshipsGrid()
        Try
            mbLoading = True
            ' Setting Count to Fixed removes every data row but keeps the header rows.
            fgPartyRelationships.Rows.Count = fgPartyRelationships.Rows.Fixed
            Dim loNoCell As CellStyle = fgPartyRelationships.Styles.Add("NoCell")
            loNoCell.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None
            loNoCell.BackColor = Color.AliceBlue
            loNoCell.ForeColor = Color.AliceBlue
            ' Maps relationship type codes to upper-cased descriptions. If the lookup returns the
            ' same code twice, the first description is kept and the rest are skipped, because
            ' ListDictionary.Add throws on duplicate keys.
            Dim loListDictionary As New ListDictionary
            Dim lolstRelationshipTypes As List(Of cLookup) = Globals.Lookups.GetComboList("RelationshipType")
            For Each loRelationshipType As cLookup In lolstRelationshipTypes
                If Not loListDictionary.Contains(loRelationshipType.Code) Then
                    loListDictionary.Add(loRelationshipType.Code, loRelationshipType.Description.ToUpper)
                End If
            Next
            ' With this DataMap, the cell stores the code but shows its description, so AfterEdit
            ' receives the code.
            fgPartyRelationships.Cols("RelationshipType").DataMap = loListDictionary
            fgPartyRelationships.Styles.Add("RelationshipType")
        Catch ex As Exception
            ShowError(ex)
        Finally
            mbLoading = False
        End Try
    End Sub

    Private Sub DisplayRelationships()
        Try
            For Each loPartyRelationship As cPartyRelationship In _PartyRelationships
                DisplayRelationship(loPartyRelationship)
            Next
            ' Places the cursor on the type cell of the last row after all rows are added.
            fgPartyRelationships.Select(fgPartyRelationships.Rows.Count - 1, RelationShipGridColumns.RelationshipType)
            fgPartyRelationships.Focus()
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    Private Sub DisplayRelationship(ByVal tPartyRelationship As cPartyRelationship)
        Try
            Dim loNewRow As C1.Win.C1FlexGrid.Row = fgPartyRelationships.Rows.Add
            ' The object is attached to the row before UpdateRelationshipRow runs, because that
            ' method reads it from UserData.
            loNewRow.UserData = tPartyRelationship
            Dim cr As C1.Win.C1FlexGrid.CellRange = fgPartyRelationships.GetCellRange(loNewRow.Index, RelationShipGridColumns.RelationshipType)
            cr.Style = fgPartyRelationships.Styles("RelationshipType")

            UpdateRelationshipRow(loNewRow)
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub
    Private Sub AddRelationshipRow()
        Try
            ' A blank row is added only when the last row already has a non-empty type, so empty
            ' rows do not pile up.
            If Me.fgPartyRelationships.Rows(Me.fgPartyRelationships.Rows.Count - 1).Item(RelationShipGridColumns.RelationshipType) IsNot Nothing Then
                If Me.fgPartyRelationships.Rows(Me.fgPartyRelationships.Rows.Count - 1).Item(RelationShipGridColumns.RelationshipType).ToString <> String.Empty Then
                    Dim loNewRow As C1.Win.C1FlexGrid.Row = fgPartyRelationships.Rows.Add
                    With Me.fgPartyRelationships
                        .SetCellStyle(loNewRow.Index, RelationShipGridColumns.RelationshipType, "RelationshipType")
                        .Select(.Rows.Count - 1, RelationShipGridColumns.RelationshipType)
                        .Focus()
                    End With
                End If
            End If
        Catch ex As Exception
            ShowError(ex)
        End Try


    End Sub

    Private Sub UpdateRelationshipRow(ByVal pRow As C1.Win.C1FlexGrid.Row)
        Try
            ' A row without an object gets blank ID, name and type cells, and its other columns
            ' are left as they are.
            If pRow.UserData Is Nothing Then
                pRow.Item(RelationShipGridColumns.RelatedPartyID) = ""
                pRow.Item(RelationShipGridColumns.RelatedDisplayName) = String.Empty
                pRow.Item(RelationShipGridColumns.RelationshipType) = String.Empty
            Else
                Dim loPartyRelationship As cPartyRelationship = CType(pRow.UserData, cPartyRelationship)
                pRow.Item(RelationShipGridColumns.RelatedPartyID) = loPartyRelationship.RelatedPartyID.ToString
                pRow.Item(RelationShipGridColumns.RelatedDisplayName) = loPartyRelationship.DisplayName
                pRow.Item(RelationShipGridColumns.RelationshipType) = loPartyRelationship.RelationshipType
                pRow.Item(RelationShipGridColumns.RelationshipComment) = loPartyRelationship.RelationshipComment
                ' The creator and modifier cells come from Globals helpers that take the whole
                ' relationship object.
                pRow.Item(RelationShipGridColumns.CreatedBy) = Globals.CreatedBy(loPartyRelationship)
                pRow.Item(RelationShipGridColumns.CreateDate) = loPartyRelationship.CreateDate
                pRow.Item(RelationShipGridColumns.ModifiedBy) = Globals.ModifiedBy(loPartyRelationship)
                pRow.Item(RelationShipGridColumns.ModifyDate) = loPartyRelationship.ModifyDate
                Dim cr As C1.Win.C1FlexGrid.CellRange = fgPartyRelationships.GetCellRange(pRow.Index, RelationShipGridColumns.RelationshipType)
                cr.Style = fgPartyRelationships.Styles("RelationshipType")
            End If
        Catch ex As Exception
            ShowError(ex)
        End Try

    End Sub

    Private Sub DeleteRelationshipRow()
        Try
            ' A count of 1 means only the header row remains.
            If Me.fgPartyRelationships.Rows.Count = 1 Then
                MessageBox.Show("There are no party relationships to delete.", "Cannot Delete", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf Me.fgPartyRelationships.RowSel < Me.fgPartyRelationships.Rows.Fixed Then
                MessageBox.Show("Please select a party relationship record to delete.", "Record Not Selected For Delete", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                Dim loPartyRelationship As cPartyRelationship = CType(Me.fgPartyRelationships.Rows(Me.fgPartyRelationships.RowSel).UserData, cPartyRelationship)
                ' A row with no relationship object is left in place without any prompt.
                If loPartyRelationship IsNot Nothing Then
                    ' The default button is Yes; answering No leaves both the object and its row
                    ' untouched.
                    If MessageBox.Show("Do You Want to Delete the Party Relationship " & loPartyRelationship.DisplayName & "?", "Court", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                    ' The object is deleted before its row is removed, so if Delete throws, the
                    ' row stays visible and the error is shown.
                    loPartyRelationship.Delete(True)
                    Me.fgPartyRelationships.RemoveItem(Me.fgPartyRelationships.RowSel)
                End If
            End If
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Rows added by the grid itself get their own new relationship object, so later edits in
    ''' AfterEdit have a target.
    ''' </summary>
    Private Sub fgPartyRelationships_AfterAddRow(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgPartyRelationships.AfterAddRow
        Try
            Dim cr As C1.Win.C1FlexGrid.CellRange = fgPartyRelationships.GetCellRange(e.Row, RelationShipGridColumns.RelationshipType)
            cr.Style = fgPartyRelationships.Styles("RelationshipType")
            Dim loPartyRelationship As cPartyRelationship = PartyRelationships.CreateNew
            Me.fgPartyRelationships.Rows(e.Row).UserData = loPartyRelationship
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    Private Sub fgPartyRelationships_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgPartyRelationships.AfterEdit
        Try
            ' Edits on rows without an object, and edits in columns other than type and comment,
            ' change only the grid.
            If Me.fgPartyRelationships.Rows(e.Row).UserData IsNot Nothing Then
                Dim loPartyRelationship As cPartyRelationship = CType(Me.fgPartyRelationships.Rows(e.Row).UserData, cPartyRelationship)
                Select Case e.Col
                    Case RelationShipGridColumns.RelationshipType
                        ' DirectCast needs the cell to hold a String, which here is the mapped
                        ' code; any other type raises an exception that goes to ShowError.
                        loPartyRelationship.RelationshipType = DirectCast(Me.fgPartyRelationships.Rows(e.Row).Item(e.Col), String)
                    Case RelationShipGridColumns.RelationshipComment
                        loPartyRelationship.RelationshipComment = DirectCast(Me.fgPartyRelationships.Rows(e.Row).Item(e.Col), String)
                    Case Else
                        ' Do nothing
                End Select
            End If
        Catch ex As Exception
            ShowError(ex)
        End Try

    End Sub

    Private Sub fgPartyRelationships_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgPartyRelationships.DoubleClick
        ' The double-click acts only on data rows; EditParty checks this again because it is also
        ' reached from the keyboard.
        If Me.fgPartyRelationships.Row >= Me.fgPartyRelationships.Rows.Fixed Then
            EditParty()
        End If
    End Sub

    Private Sub fgPartyRelationships_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgPartyRelationships.KeyDown
        Try
            Select Case e.KeyData
                ' KeyData holds the key together with its modifiers, so each CourtKeys value must
                ' match exactly.
                Case CourtKeys.AddRow
                    AddPartyRelationship()
                Case CourtKeys.DeleteRow
                    ' Only the delete key honors ReadOnly; the add and edit keys are not blocked
                    ' here.
                    If Not Me.ReadOnly Then DeletePartyRelationship()
                Case CourtKeys.EditChargeCountSequence
                    EditParty()
                ' StartEdit becomes a Tab, and SuppressKeyPress stops the original key from also
                ' reaching the grid.
                Case CourtKeys.StartEdit
                    SendKeys.Send("{Tab}")
                    e.SuppressKeyPress = True
                Case Else
                    ' Nothing
            End Select
        Catch ex As Exception
            ShowError(ex)
        End Try

    End Sub
#End Region


End Class
