' A user control that lists a case's probation sanctions in a flex grid, one row per sanction,
' with the sanction object stored in the row's UserData. Setting Sanctions saves any previous
' collection, then rebuilds the officer dropdown and the grid. Grid edits are copied into the
' row's sanction and saved, and a docket entry is then added to the case when an active docket
' code whose default image is "probationsanctionchanged" exists. The toolbar adds and deletes
' sanctions, and the lookup key opens a party search that sets the officer.
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports FENRIZALib

Public Class ucProbationSanction
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

    ''' <summary>
    ''' Member values are used directly as grid column indexes, so their order must match the grid's
    ''' column layout.
    ''' </summary>
    Private Enum ecol
        Fixed
        Officer
        IncentiveDate
        SanctionDate
        Notes

    End Enum

    ''' <summary>
    ''' A single combo serves as the Officer column editor; SetPartyDropDown rebinds its DataSource
    ''' whenever the list of choices changes.
    ''' </summary>
    Private cbo As New ComboBox
    Private _sancs As cCaseChargeProbationSanctions = Nothing
    Private _case As cCase = Nothing

    Public Sub New(ByVal psancs As cCaseChargeProbationSanctions, ByVal pprobationcase As cCase)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ProbationCase = pprobationcase
        ' ProbationCase is assigned first because the Sanctions setter calls SetupDisplay, and the
        ' dropdown is built from the case's parties.
        Sanctions = psancs
        SetStyles()

    End Sub

    Public Property Sanctions() As cCaseChargeProbationSanctions
        Get
            Return _sancs
        End Get
        Set(ByVal value As cCaseChargeProbationSanctions)
            ' Moving to a different collection saves the old one first; assigning the same
            ' instance again skips the save but still redraws.
            If _sancs IsNot Nothing AndAlso _sancs IsNot value Then
                _sancs.Save()
            End If
            _sancs = value
            Me.SetupDisplay()
        End Set
    End Property

    Public Property ProbationCase() As cCase
        Get
            Return _case
        End Get
        Set(ByVal value As cCase)
            ' Same rule as Sanctions: the previous case is saved only when it is replaced by a
            ' different instance.
            If _case IsNot Nothing AndAlso _case IsNot value Then
                _case.Save()
            End If
            _case = value
        End Set
    End Property

    Private Sub SetupDisplay()

        SetPartyDropDown()
        LoadFG()

    End Sub

    Private Sub SetStyles()

        ' One date box instance is the editor for both date columns.
        Dim dt As New GalsaLix.CourtDateBox()
        dt.BorderStyle = BorderStyle.None
        fg.Cols(ecol.IncentiveDate).Editor = dt
        fg.Cols(ecol.SanctionDate).Editor = dt
        fg.Cols(ecol.Officer).Editor = cbo

    End Sub

    Private Sub SetPartyDropDown()

        ' The old list is detached from the combo before it is cleared, so the combo is never
        ' bound to an emptied list.
        If cbo.DataSource IsNot Nothing Then
            Dim l As List(Of cComboItem) = TryCast(cbo.DataSource, List(Of cComboItem))
            cbo.DataSource = Nothing
            If l IsNot Nothing Then l.Clear()
            l = Nothing
        End If

        ' With no case there are no parties to offer, so the dropdown is left unbound.
        If ProbationCase Is Nothing Then
            cbo.DataSource = Nothing
            Exit Sub
        End If

        Dim cboSource As List(Of cComboItem) = CreatePartyComboList()
        With cbo
            .DisplayMember = "Display"
            .ValueMember = "Value"
            .DataSource = cboSource
        End With
    End Sub
    ''' <summary>
    ''' Case parties come first, sorted by ProperName. Any officer a sanction already references is
    ''' then appended if its ID is missing, so every existing value can still be shown and selected.
    ''' For example, with parties 5 and 7 and sanctions whose officers are 9, 9 and 0, ID 9 is
    ''' appended once and 0 is skipped.
    ''' </summary>
    Private Function CreatePartyComboList() As List(Of cComboItem)

        Dim ppID As Integer
        Dim cboList As List(Of cComboItem) = New List(Of cComboItem)
        Dim cp As List(Of cCaseParty) = Nothing
        Dim i As Integer

        cp = ProbationCase.CaseParties.OrderBy(Function(x) x.ProperName).ToList


        For Each item As cCaseParty In cp
            cboList.Add(New cComboItem(item.ProperName, item.PartyID))
        Next

        ppID = 0
        If Sanctions Is Nothing = False Then
            For i = 0 To Sanctions.Count - 1
                ppID = Sanctions.ElementAt(i).ProbationOfficerID
                If ppID > 0 Then
                    If cboList.Where(Function(x) CIntFromObj(x.Value) = ppID).FirstOrDefault Is Nothing Then
                        cboList.Add(New cComboItem(Sanctions.ElementAt(i).ProbationOfficerProperName, Sanctions.ElementAt(i).ProbationOfficerID))
                    End If
                End If
            Next
        End If
        Return cboList

    End Function
    ''' <summary>
    ''' Each entry point checks this, so events that arrive while the grid is being torn down do
    ''' nothing.
    ''' </summary>
    Private Function Bugoff() As Boolean
        Return fg.IsDisposed OrElse fg.Disposing
    End Function
    Private Function IndexOutOfRange(ByVal index As Integer) As Boolean
        If Bugoff() Then Return True
        ' Fixed header rows count as out of range, so edits and lookups apply only to data rows.
        If index < fg.Rows.Fixed OrElse index >= fg.Rows.Count Then Return True
        Return False
    End Function
    Private Sub ClearFG()

        If Bugoff() Then Exit Sub

        ' Clears the sanction references on every row, fixed ones included, before the data rows
        ' are dropped.
        For ix As Integer = 0 To fg.Rows.Count - 1
            fg.Rows(ix).UserData = Nothing
        Next
        fg.Rows.Count = fg.Rows.Fixed

    End Sub
    Private Sub LoadFG()
        If Bugoff() Then Exit Sub

        ClearFG()

        Dim row As Row = Nothing
        Dim sanc As cCaseChargeProbationSanction = Nothing

        If Sanctions Is Nothing Then
        Else
            ' Rows follow the collection's order, and each row is filled from its own sanction by
            ' RefreshRow.
            For i As Integer = 0 To Sanctions.Count - 1
                sanc = Sanctions.ElementAt(i)
                row = fg.Rows.Add()
                row.UserData = sanc
                RefreshRow(row.Index)
            Next
        End If

    End Sub
    Private Sub RefreshRow(ByVal index As Integer)

        If IndexOutOfRange(index) Then Exit Sub

        Dim row As Row = Nothing
        Dim sanc As cCaseChargeProbationSanction = Nothing

        row = fg.Rows(index)
        sanc = TryCast(row.UserData, cCaseChargeProbationSanction)
        If sanc Is Nothing Then Exit Sub

        With sanc
            row(ecol.Officer) = .ProbationOfficerProperName

            ' Only a date greater than Nothing (the type's default) is shown; otherwise the cell
            ' is blanked.
            If .IncentiveDate > Nothing Then
                row(ecol.IncentiveDate) = .IncentiveDate
            Else
                row(ecol.IncentiveDate) = Nothing
            End If

            If .SanctionDate > Nothing Then
                row(ecol.SanctionDate) = .SanctionDate
            Else
                row(ecol.SanctionDate) = Nothing
            End If
            row(ecol.Notes) = .Notes
        End With

    End Sub

    Private Sub fg_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.BeforeEdit

        If IndexOutOfRange(fg.Row) Then Exit Sub

        Dim row As Row = Nothing
        Dim sanc As cCaseChargeProbationSanction = Nothing

        row = fg.Rows(fg.Row)
        If row Is Nothing Then Exit Sub

        sanc = TryCast(row.UserData, cCaseChargeProbationSanction)
        If sanc Is Nothing Then Exit Sub

        ' The combo is preselected to the row's current officer on every edit, so the dropdown
        ' opens on the stored value.
        cbo.SelectedValue = sanc.ProbationOfficerID

    End Sub
    Private Sub fg_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.AfterEdit

        If IndexOutOfRange(e.Row) Then Exit Sub

        Dim row As Row = Nothing
        Dim sanc As cCaseChargeProbationSanction = Nothing
        Dim docket As String = String.Empty

        row = fg.Rows(e.Row)
        If row Is Nothing Then Exit Sub

        sanc = TryCast(row.UserData, cCaseChargeProbationSanction)
        If sanc Is Nothing Then Exit Sub

        ' The docket text names the property that changed; for any other column it stays empty, so
        ' no docket entry is made.
        Select Case e.Col
            Case ecol.Officer
                sanc.ProbationOfficerID = CIntFromObj(cbo.SelectedValue)
                docket = "ProbationOfficerID"
            Case ecol.IncentiveDate
                sanc.IncentiveDate = CDateFromObj(row(ecol.IncentiveDate))
                docket = "IncentiveDate"
            Case ecol.SanctionDate
                sanc.SanctionDate = CDateFromObj(row(ecol.SanctionDate))
                docket = "SanctionDate"
            Case ecol.Notes
                sanc.Notes = CStrFromObj(row(ecol.Notes))
                docket = "Notes"
        End Select

        ' The sanction is saved even when no docket entry follows.
        sanc.Save()

        If docket.Trim.Length > 0 AndAlso ProbationCase IsNot Nothing Then
            ' The docket code is matched on its trimmed, lower-cased default image, and inactive
            ' codes are ignored.
            Dim cd As cDocketCode = CourtGlobal.Globals.DocketCodes.FirstOrDefault(Function(x) x.DefaultImage.Trim.ToLower() = "probationsanctionchanged" AndAlso _
                                                                           x.Active = True)
            If cd IsNot Nothing Then
                ProbationCase.CaseDockets.AddDocketCodeWithParseComplete(cd, docket, ProbationCase, sanc)
            End If
        End If

    End Sub

    Private Sub utmMain_ToolClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick

        ' Tool keys are compared in lower case.
        Select Case e.Tool.Key.ToLower()
            Case "add"
                AddSanction()
            Case "delete"
                DeleteSanction()
        End Select

    End Sub
    Private Sub AddSanction()

        Dim sanc As cCaseChargeProbationSanction = Nothing
        Dim row As Row = Nothing

        If Sanctions Is Nothing Then Exit Sub
        If Bugoff() Then Exit Sub

        ' The new sanction is attached to its row before the collection is saved, and the row is
        ' only filled afterwards.
        sanc = Sanctions.CreateNew()
        row = fg.Rows.Add()
        row.UserData = sanc
        Sanctions.Save()
        RefreshRow(row.Index)

    End Sub

    Private Sub DeleteSanction()

        If Sanctions Is Nothing Then Exit Sub
        If Bugoff() Then Exit Sub
        If IndexOutOfRange(fg.Row) Then Exit Sub

        ' Answering No leaves both the grid and the data unchanged.
        If MessageBox.Show("Are you sure you want to delete this record?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

        Dim row As Row = Nothing
        Dim sanc As cCaseChargeProbationSanction = Nothing

        row = fg.Rows(fg.Row)
        sanc = TryCast(row.UserData, cCaseChargeProbationSanction)
        If sanc Is Nothing Then Exit Sub

        ' The sanction is deleted and its row removed, then the collection is saved so the removal
        ' is stored.
        sanc.Delete(True)
        fg.Rows.Remove(row)
        Sanctions.Save()

    End Sub

    Private Sub fg_KeyDownEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyEditEventArgs) Handles fg.KeyDownEdit

        If Bugoff() Then Exit Sub
        If IndexOutOfRange(fg.Row) Then Exit Sub

        ' In the Officer column while editing, the lookup key commits the current edit and then
        ' opens a party search instead of using the combo.
        If e.Col = ecol.Officer AndAlso e.KeyCode = CourtGlobal.CourtKeys.DoLookup Then
            Dim sanc As cCaseChargeProbationSanction = TryCast(fg.Rows(fg.Row).UserData, cCaseChargeProbationSanction)
            If sanc Is Nothing Then Exit Sub
            fg.FinishEditing()

            Using f As New frmSearchParty(True)
                If f.ShowDialog() = DialogResult.OK Then
                    sanc.ProbationOfficerID = f.Party.PartyID
                    ' The dropdown is rebuilt after the ID is set, so a picked party outside the
                    ' case is appended through the sanction loop in CreatePartyComboList. Unlike
                    ' AfterEdit, this path adds no docket entry.
                    SetPartyDropDown()
                    RefreshRow(fg.Row)
                    sanc.Save()
                End If
            End Using
        Else
        End If

    End Sub
    Private Sub fg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fg.KeyDown

        If Bugoff() Then Exit Sub
        If IndexOutOfRange(fg.Row) Then Exit Sub

        ' The same lookup outside edit mode, where it works from any column of a data row.
        If e.KeyCode = CourtGlobal.CourtKeys.DoLookup Then
            Dim sanc As cCaseChargeProbationSanction = TryCast(fg.Rows(fg.Row).UserData, cCaseChargeProbationSanction)
            If sanc Is Nothing Then Exit Sub

            Using f As New frmSearchParty(True)
                If f.ShowDialog() = DialogResult.OK Then
                    sanc.ProbationOfficerID = f.Party.PartyID
                    SetPartyDropDown()
                    RefreshRow(fg.Row)
                    sanc.Save()
                End If
            End Using
        Else
        End If

    End Sub

End Class
