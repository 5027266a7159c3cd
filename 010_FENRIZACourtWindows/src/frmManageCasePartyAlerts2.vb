' Shows a dialog for managing party alerts: the fg grid lists case parties, and fgAlert lists the
' alerts of whichever party is selected. The constructors wrap the given party or parties in a
' list and assign it through CaseParties, whose setter fills fg. Selecting a row in fg sets
' CurrentCaseParty, whose setter rebuilds fgAlert from that party's alert collection, plus a
' trailing row for the party's own alert code. Each grid row keeps its business object in
' UserData, and the Alert column is edited through a combo of PartyAlerts lookups. Adding and
' deleting save at once and then reload the alert grid.
Imports FENRIZA.Court.Business
Imports FENRIZALib.Conversion

Public Class frmManageCasePartyAlerts2

    ''' <summary>
    ''' Column indexes for fg: Fixed is column 0, so Name is column 1.
    ''' </summary>
    Private Enum fgCol
        Fixed
        Name
    End Enum

    ''' <summary>
    ''' Column indexes for fgAlert: Fixed is column 0, so Alert is column 1.
    ''' </summary>
    Private Enum fgAlertCol
        Fixed
        Alert
    End Enum

#Region "Private Variables"

    Private _caseParties As List(Of cCaseParty) = Nothing
    Private _currentCaseParty As cCaseParty = Nothing
    Private _CurrentAlert As cCasePartyAlert = Nothing
    ''' <summary>
    ''' A single ComboBox serves as the editor for every cell in the Alert column; SetStyles fills
    ''' its items once.
    ''' </summary>
    Private combo As New ComboBox

#End Region

#Region "Create / Destroy / Init"

    ''' <summary>
    ''' The collection is copied into a List before assignment; a Nothing argument means LoadFg is
    ''' never called and fg keeps no data rows.
    ''' </summary>
    Public Sub New(ByVal pcaseParties As cCaseParties)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' SetStyles reads fgAlert, so it must come after InitializeComponent.
        SetStyles()

        If pcaseParties IsNot Nothing Then
            Dim tCaseParties As New List(Of cCaseParty)
            For Each cp As cCaseParty In pcaseParties
                tCaseParties.Add(cp)
            Next
            CaseParties = tCaseParties
        End If

    End Sub

    Public Sub New(ByVal pcaseParty As cCaseParty)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        SetStyles()

        If pcaseParty IsNot Nothing Then
            Dim tCaseParties As New List(Of cCaseParty)
            tCaseParties.Add(pcaseParty)
            CaseParties = tCaseParties
        End If

    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' The getter creates an empty list on demand so LoadFg never iterates Nothing; every
    ''' assignment repopulates fg.
    ''' </summary>
    Private Property CaseParties As List(Of cCaseParty)
        Get
            If _caseParties Is Nothing Then
                _caseParties = New List(Of cCaseParty)
            End If
            Return _caseParties
        End Get
        Set(value As List(Of cCaseParty))
            _caseParties = value
            LoadFg()
        End Set
    End Property

    ''' <summary>
    ''' Every assignment reloads fgAlert, including Nothing, which leaves only the fixed rows.
    ''' </summary>
    Public Property CurrentCaseParty As cCaseParty
        Get
            Return _currentCaseParty
        End Get
        Set(value As cCaseParty)
            _currentCaseParty = value
            LoadFgAlert()
        End Set
    End Property

    ''' <summary>
    ''' This stays Nothing while the cursor is on the party's standing-alert row, because that row
    ''' holds a cParty.
    ''' </summary>
    Private Property CurrentAlert As cCasePartyAlert
        Get
            Return _CurrentAlert
        End Get
        Set(value As cCasePartyAlert)
            _CurrentAlert = value
        End Set
    End Property

#End Region

#Region "Methods"

    Private Sub SetStyles()
        ' The leading blank item lets the combo show no choice.
        Dim lookups As New List(Of cComboItem)
        lookups.Add(New cComboItem("", ""))

        ' Lookups are sorted by DisplayOrder, and ties are sorted by Description.
        For Each l As cLookup In CourtGlobal.Globals.Lookups.GetLookups("PartyAlerts", "", "").OrderBy(Function(x) x.DisplayOrder).ThenBy(Function(x) x.Description)
            lookups.Add(New cComboItem(l.Description, l.Code))
        Next

        With combo
            .DisplayMember = "Display"
            .ValueMember = "Value"
            .DataSource = lookups
        End With

        Dim cs As C1.Win.C1FlexGrid.CellStyle
        ' The style is based on Normal, so only the editor differs from ordinary cells.
        cs = fgAlert.Styles.Add("Alert", "Normal")
        cs.Editor = combo
        fgAlert.Cols(fgAlertCol.Alert).Style = cs

    End Sub

    ''' <summary>
    ''' Every grid routine checks this first, so events that arrive while a grid is missing or being
    ''' disposed do nothing.
    ''' </summary>
    Private Function Bugoff(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid) As Boolean
        Return grid Is Nothing OrElse grid.IsDisposed OrElse grid.Disposing
    End Function

    ''' <summary>
    ''' Only data rows pass this check: with 1 fixed row and Count 4, indexes 1 to 3 are valid and 0
    ''' and 4 are not. Bugoff comes first, so a disposed grid is never read.
    ''' </summary>
    Private Function IndexOutOfRange(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal index As Integer) As Boolean
        Return Bugoff(grid) OrElse index < grid.Rows.Fixed OrElse index >= grid.Rows.Count
    End Function

    Private Sub ClearGrid(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid)
        If Bugoff(grid) Then Return

        ' UserData is cleared on every row, fixed rows included, so no business object stays
        ' referenced.
        For i As Integer = 0 To grid.Rows.Count - 1
            grid.Rows(i).UserData = Nothing
        Next
        ' Cutting Count back to Fixed removes all data rows and keeps the header rows.
        grid.Rows.Count = grid.Rows.Fixed
    End Sub

    Private Sub LoadFg()
        If Bugoff(fg) Then Return
        ClearGrid(fg)

        Dim r As C1.Win.C1FlexGrid.Row = Nothing
        For Each cp As cCaseParty In CaseParties
            r = fg.Rows.Add
            r.UserData = cp
            RefreshRowFG(r.Index)
        Next

        ' Row goes to -1 first, so assigning Fixed afterwards is a real change of row. With no
        ' data rows, nothing is left selected.
        fg.Row = -1
        If fg.Rows.Count > fg.Rows.Fixed Then
            fg.Row = fg.Rows.Fixed
        End If
    End Sub

    Private Sub RefreshRowFG(ByVal index As Integer)
        If IndexOutOfRange(fg, index) Then Return
        Dim row As C1.Win.C1FlexGrid.Row = fg.Rows(index)
        If row Is Nothing Then Return
        Dim casePAry As cCaseParty = TryCast(row.UserData, cCaseParty)
        If casePAry Is Nothing Then Return
        ' Only the Name column is filled, from DisplayName.
        row(fgCol.Name) = casePAry.DisplayName
    End Sub

    Private Sub LoadFgAlert()
        If Bugoff(fgAlert) Then Return
        ClearGrid(fgAlert)
        Dim row As C1.Win.C1FlexGrid.Row
        ' Rows from the alert collection come first, and the party's own alert row comes last;
        ' picAdd_Click relies on this order.
        If CurrentCaseParty IsNot Nothing Then
            row = Nothing
            For Each casePartyAlert As cCasePartyAlert In CurrentCaseParty.CasePartyAlerts
                row = fgAlert.Rows.Add
                row.UserData = casePartyAlert
                RefreshRowFGAlert(row.Index)
            Next
            ' The party's standing code appears as an extra row holding the cParty itself; a blank
            ' or whitespace code adds no row.
            If CurrentCaseParty.Party IsNot Nothing AndAlso CurrentCaseParty.Party.PartyAlertCode.Trim.Length > 0 Then
                row = fgAlert.Rows.Add
                row.UserData = CurrentCaseParty.Party
                RefreshRowFGAlert(row.Index)
            End If
        End If
        fgAlert.Row = -1
        If fgAlert.Rows.Count > fgAlert.Rows.Fixed Then
            fgAlert.Row = fgAlert.Rows.Fixed
        End If
    End Sub
    Private Sub RefreshRowFGAlert(ByVal index As Integer)
        If IndexOutOfRange(fgAlert, index) Then Return
        Dim row As C1.Win.C1FlexGrid.Row = fgAlert.Rows(index)
        If row Is Nothing Then Return
        ' Both branches turn a stored code into its PartyAlerts description, and a blank or
        ' unknown code shows an empty cell. Rows holding any other UserData are left unchanged.
        If TypeOf row.UserData Is cCasePartyAlert Then
            Dim CourtCaseAlert As cCasePartyAlert = TryCast(row.UserData, cCasePartyAlert)
            If CourtCaseAlert Is Nothing Then Return
            If CourtCaseAlert.PartyAlertCode.Trim.Length > 0 Then
                Dim d As cLookup = CourtGlobal.Globals.Lookups.GetByCodeLookupGroup(CourtCaseAlert.PartyAlertCode, "PartyAlerts")
                If d IsNot Nothing Then
                    row(fgAlertCol.Alert) = d.Description
                Else
                    row(fgAlertCol.Alert) = ""
                End If
                d = Nothing
            Else
                row(fgAlertCol.Alert) = ""
            End If
        ElseIf TypeOf row.UserData Is cParty Then
            Dim party As cParty = TryCast(row.UserData, cParty)
            If party.PartyAlertCode.Trim.Length > 0 Then
                Dim d As cLookup = CourtGlobal.Globals.Lookups.GetByCodeLookupGroup(party.PartyAlertCode, "PartyAlerts")
                If d IsNot Nothing Then
                    row(fgAlertCol.Alert) = d.Description
                Else
                    row(fgAlertCol.Alert) = ""
                End If
                d = Nothing
            Else
                row(fgAlertCol.Alert) = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' A cursor outside the data rows clears CurrentCaseParty, which empties fgAlert.
    ''' </summary>
    Private Sub fg_SelChange(sender As Object, e As EventArgs) Handles fg.SelChange
        If IndexOutOfRange(fg, fg.Row) Then
            CurrentCaseParty = Nothing
            Return
        End If

        CurrentCaseParty = TryCast(fg.Rows(fg.Row).UserData, cCaseParty)
    End Sub

    Private Sub fgAlert_SelChange(sender As Object, e As EventArgs) Handles fgAlert.SelChange
        If IndexOutOfRange(fgAlert, fgAlert.Row) Then
            CurrentAlert = Nothing
            Return
        End If

        ' On the standing-alert row TryCast yields Nothing, so picDelete_Click handles that row by
        ' its UserData instead.
        CurrentAlert = TryCast(fgAlert.Rows(fgAlert.Row).UserData, cCasePartyAlert)

    End Sub

    Private Sub fgAlert_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgAlert.AfterEdit
        If IndexOutOfRange(fgAlert, e.Row) Then Return
        If e.Col <> fgAlertCol.Alert Then Return
        Dim alert As cCasePartyAlert = TryCast(fgAlert.Rows(e.Row).UserData, cCasePartyAlert)
        If alert Is Nothing Then Return 'If party is Not null, it can be edited directly
        ' The edited cell may hold either a code or a description; GetByCodeOrDescription resolves
        ' either one. If nothing matches, the alert keeps its old code and the typed text stays in
        ' the cell.
        Dim s As String = CStrFromObj(fgAlert.Rows(e.Row)(fgAlertCol.Alert))

        Dim group As cLookup = CourtGlobal.Globals.Lookups.GetByCodeOrDescription(s, "PartyAlerts")
        If group IsNot Nothing Then
            alert.PartyAlertCode = group.Code
            ' Redrawing replaces the raw combo value with the lookup's description.
            RefreshRowFGAlert(e.Row)
        End If
    End Sub

    Private Sub picAdd_Click(sender As Object, e As EventArgs) Handles picAdd.Click
        If CurrentCaseParty Is Nothing Then
            MessageBox.Show("There is no case party selected.", "Cannot Add", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        ' Saving before the reload makes the new alert part of CasePartyAlerts when LoadFgAlert
        ' rebuilds the grid.
        CurrentCaseParty.CasePartyAlerts.CreateNew()
        CurrentCaseParty.Save()
        LoadFgAlert()
        ' Example: 1 fixed row, two old alerts, the new alert and a party row give Count 5. Row 4
        ' holds the cParty, so the cursor goes to row 3.
        Dim newRow As Integer = fgAlert.Rows.Count - 1
        ' The standing-alert row, when present, is always last; the new alert sits just above it.
        If newRow > fgAlert.Rows.Fixed AndAlso TypeOf fgAlert.Rows(newRow).UserData Is cParty Then newRow -= 1
        fgAlert.Row = newRow
    End Sub

    Private Sub picDelete_Click(sender As Object, e As EventArgs) Handles picDelete.Click
        If IndexOutOfRange(fgAlert, fgAlert.Row) Then
            MessageBox.Show("There is no alert selected.", "Cannot Delete", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        ' The UserData of the row under the cursor decides the action: a cParty clears the party's
        ' standing code, and anything else deletes CurrentAlert.
        Dim Party As cParty = TryCast(fgAlert.Rows(fgAlert.Row).UserData, cParty)
        If Party Is Nothing Then
            If CurrentAlert Is Nothing Then
                MessageBox.Show("There is no alert selected.", "Cannot Delete", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            CurrentAlert.Delete(True)
        Else
            Party.PartyAlertCode = String.Empty
            Party.Save()
        End If
        ' Reloading drops the removed row and selects the first remaining row, if there is one.
        LoadFgAlert()

    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Nothing is saved here; the handler only reports OK to the caller.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

#End Region
End Class
