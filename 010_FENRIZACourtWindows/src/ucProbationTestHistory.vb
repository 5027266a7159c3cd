' Lists a party's probation test records in fg, one record per row, with the record kept in the
' row's UserData, and writes each cell edit back to that record. SetStyles attaches dropdown and
' date editors to the columns, and SetupCombos and SetPartyDropDown fill those dropdowns with
' lookup and case-party items. BeforeEdit loads the record's stored value into the editor.
' AfterEdit copies the edited value back, saves the record, may add a docket entry to the case,
' and redraws the row. Toolbar clicks add or delete records.
Imports FENRIZALib.Conversion

Public Class ucProbationTestHistory

    Private cboRequest As New ComboBox
    Private cboType As New ComboBox
    Private cboResult As New ComboBox
    Private pdbDate As New FENRIZA.GalsaLix.CourtDateBox
    Private cboControlName As New ComboBox

    Private _tests As Business.cPartyTests = Nothing
    ''' <summary>
    ''' Assigning through ProbationCase saves the previous case and rebuilds the requested-by list.
    ''' </summary>
    Private WithEvents _case As Business.cCase = Nothing

    ''' <summary>
    ''' The members are used directly as column indexes, so their order must match the column
    ''' layout: Fixed is 0, TestDate 1, and so on up to ControlName 6.
    ''' </summary>
    Private Enum ecol
        Fixed
        TestDate
        TestType
        Result
        Summary
        RequestedBy
        ControlName
    End Enum


    Public Sub New(ByVal ptests As Business.cPartyTests, ByVal pcase As Business.cCase)

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.ProbationCase = pcase
        Me.SetStyles()
        Me.Tests = ptests

    End Sub


#Region " Properties "


    Public Property Tests() As Business.cPartyTests
        Get
            Return _tests
        End Get
        Set(ByVal value As Business.cPartyTests)
            ' The outgoing collection is saved only when a different instance replaces it.
            ' Reassigning the same instance skips the save but still reloads the rows. Assigning
            ' Nothing saves the old collection and leaves only the fixed rows.
            If _tests IsNot Nothing AndAlso _tests IsNot value Then
                _tests.Save()
            End If

            _tests = value
            Me.SetupDisplay()
        End Set
    End Property


    Public Property ProbationCase() As Business.cCase
        Get
            Return _case
        End Get
        Set(ByVal value As Business.cCase)
            ' Same rule as Tests: the previous case is saved only when it is replaced by a
            ' different instance.
            If _case IsNot Nothing AndAlso _case IsNot value Then
                _case.Save()
            End If

            _case = value
            Me.SetPartyDropDown()
        End Set
    End Property


#End Region


    Private Sub SetupDisplay()

        Me.LoadFG()

    End Sub


    Private Sub SetStyles()
        pdbDate.BorderStyle = BorderStyle.None

        Dim col As C1.Win.C1FlexGrid.Column
        col = fg.Cols(ecol.TestDate)
        col.Editor = pdbDate

        col = fg.Cols(ecol.RequestedBy)
        col.Editor = cboRequest

        col = fg.Cols(ecol.TestType)
        col.Editor = cboType
        col = fg.Cols(ecol.Result)
        col.Editor = cboResult

        col = Me.fg.Cols(ecol.ControlName)
        col.Editor = cboControlName

        Me.SetupCombos()
    End Sub


    Private Sub SetPartyDropDown()

        'Need to fill the requested by dropdowns
        If ProbationCase Is Nothing Then
            cboRequest.DataSource = Nothing

        Else
            ' Items are sorted by ProperName and carry PartyID as the value. Unlike the lookup
            ' dropdowns, this list has no blank first item.
            Dim cps As List(Of Business.cCaseParty) = Nothing
            Dim li As List(Of Business.cComboItem) = New List(Of Business.cComboItem)

            cps = ProbationCase.CaseParties.OrderBy(Function(x) x.ProperName).ToList()
            For Each cp As Business.cCaseParty In cps
                li.Add(New Business.cComboItem(cp.ProperName, cp.PartyID))
            Next

            With cboRequest
                .DisplayMember = "Display"
                .ValueMember = "Value"
                .DataSource = li
            End With

        End If

    End Sub


    ''' <summary>
    ''' Each of the three dropdowns takes only active lookups of one group, sorted by description.
    ''' </summary>
    Private Sub SetupCombos()

        'First the test types
        Dim lu As List(Of Business.cLookup) = (From x As Business.cLookup In CourtGlobal.Globals.Lookups
                Where x.LookupGroup = "PartyTestType" AndAlso x.Active Select x).OrderBy(Function(x) x.Description).ToList

        'Add a blank one to the beginning!
        Dim li As List(Of Business.cComboItem) = New List(Of Business.cComboItem)
        ' The blank item has an empty-string value, so clearing a choice stores "" as the code,
        ' and GetDescription then shows an empty cell.
        li.Add(New Business.cComboItem("", ""))

        For Each l As Business.cLookup In lu
            li.Add(New Business.cComboItem(l.Description, l.Code))
        Next

        With cboType
            .DisplayMember = "Display"
            .ValueMember = "Value"
            .DataSource = li
        End With

        '*******************************************************************
        'Next the test results
        lu = (From x As Business.cLookup In CourtGlobal.Globals.Lookups
                Where x.LookupGroup = "PartyTestResult" AndAlso x.Active Select x).OrderBy(Function(x) x.Description).ToList

        'Add a blank one to the beginning!
        li = New List(Of Business.cComboItem)
        li.Add(New Business.cComboItem("", ""))

        For Each l As Business.cLookup In lu
            li.Add(New Business.cComboItem(l.Description, l.Code))
        Next

        With cboResult
            .DisplayMember = "Display"
            .ValueMember = "Value"
            .DataSource = li
        End With

        '*******************************************************************
        'Next the control names
        lu = (From x As Business.cLookup In CourtGlobal.Globals.Lookups
                Where x.LookupGroup = "PartyTestControlName" AndAlso x.Active Select x).OrderBy(Function(x) x.Description).ToList

        'Add a blank one to the beginning!
        li = New List(Of Business.cComboItem)
        li.Add(New Business.cComboItem("", ""))

        For Each l As Business.cLookup In lu
            li.Add(New Business.cComboItem(l.Description, l.Code))
        Next

        With cboControlName
            .DisplayMember = "Display"
            .ValueMember = "Value"
            .DataSource = li
        End With


    End Sub


    Private Function Bugoff() As Boolean

        ' Every grid routine checks this first so that nothing touches fg once it is disposed or
        ' being disposed.
        Return (fg.IsDisposed OrElse fg.Disposing)

    End Function


    ''' <summary>
    ''' Returns True unless index is a data row, meaning Fixed &lt;= index &lt; Count. For example,
    ''' with 1 fixed row and 4 rows in total, only 1 to 3 pass. It also returns True once fg is
    ''' going away.
    ''' </summary>
    Private Function IndexOutOfRange(ByVal index As Integer) As Boolean

        Dim b As Boolean = False
        If Me.Bugoff Then
            b = True
        ElseIf index < fg.Rows.Fixed Then
            b = True
        ElseIf Not index < fg.Rows.Count Then
            b = True
        End If

        Return b

    End Function


    Private Sub ClearFG()

        If Bugoff() Then Return

        Dim r As C1.Win.C1FlexGrid.Row = Nothing
        Dim fr As Integer

        ' The loop detaches records from every row, fixed rows included, before the count is cut
        ' back to the fixed rows.
        For fr = 0 To fg.Rows.Count - 1
            r = fg.Rows(fr)
            r.UserData = Nothing
        Next
        fg.Rows.Count = fg.Rows.Fixed

    End Sub


    Private Sub LoadFG()
        If Bugoff() Then Return

        Me.ClearFG()

        Dim r As C1.Win.C1FlexGrid.Row = Nothing
        Dim t As Business.cPartyTest = Nothing
        Dim index As Integer

        If Me.Tests IsNot Nothing Then
            ' Rows are appended in collection order, so element i lands at row Fixed + i.
            For index = 0 To Me.Tests.Count - 1
                t = Me.Tests.ElementAt(index)
                r = Me.fg.Rows.Add
                r.UserData = t
                Me.RefreshRow(r.Index)
            Next
        End If

    End Sub


    Private Sub RefreshRow(ByVal index As Integer)

        If Me.IndexOutOfRange(index) Then Return

        Dim t As Business.cPartyTest = Nothing
        Dim r As C1.Win.C1FlexGrid.Row = fg.Rows(index)

        t = TryCast(r.UserData, Business.cPartyTest)
        If t Is Nothing Then Return

        With t

            ' Date.MinValue means no date, so the cell is left empty rather than showing that
            ' value.
            If .TestDate > Date.MinValue Then
                r(ecol.TestDate) = .TestDate
            Else
                r(ecol.TestDate) = Nothing
            End If
            ' The cells hold descriptions and names, not codes or IDs; the stored codes are read
            ' back from the editors in AfterEdit.
            r(ecol.TestType) = Me.GetDescription(.TestType, "PartyTestType")
            r(ecol.Result) = Me.GetDescription(.Result, "PartyTestResult")
            r(ecol.Summary) = .Summary
            r(ecol.RequestedBy) = Me.GetRequestedBy(.RequestedByPartyID)
            r(ecol.ControlName) = Me.GetDescription(.ControlName, "PartyTestControlName")

        End With

    End Sub


    Private Function GetDescription(ByVal code As String, ByVal lookupgroup As String) As String
        Dim dtype As String = String.Empty
        ' An empty code, a blank group or an unmatched code all give an empty string, so a raw
        ' code is never shown.
        If code.Length = 0 OrElse lookupgroup.Trim.Length = 0 Then
            Return dtype
        End If

        Dim lu As Business.cLookup = CourtGlobal.Globals.Lookups.FirstOrDefault(Function(x) x.LookupGroup = lookupgroup And x.Code = code)

        If lu IsNot Nothing Then
            dtype = lu.Description
        End If

        Return dtype
    End Function


    ''' <summary>
    ''' A name is resolved in three steps: the text of the cboRequest item whose value is partyID,
    ''' then the party's ProperName in the case's party list, and finally a database load. Zero or a
    ''' negative ID means no party and gives an empty string.
    ''' </summary>
    Private Function GetRequestedBy(ByVal partyID As Integer) As String
        If partyID <= 0 Then
            Return String.Empty
        End If

        Dim str As String = String.Empty

        ' Setting SelectedValue also moves the shared editor's selection; BeforeEdit sets it again
        ' before any edit.
        Me.cboRequest.SelectedValue = partyID
        str = cboRequest.Text

        If str.Trim.Length = 0 AndAlso ProbationCase IsNot Nothing Then
            Dim cp = ProbationCase.CaseParties.GetByPartyID(partyID)
            If cp IsNot Nothing Then
                str = cp.ProperName
            End If
        End If

        If str.Trim.Length = 0 Then
            Dim p As New Business.cParty(CourtGlobal.Database, CourtGlobal.Globals)
            p.Load(partyID)
            ' Only a party with an ID above zero counts as found, so a failed load leaves the name
            ' empty.
            If p.ID > 0 Then str = p.ProperName
        End If

        Return str
    End Function


#Region " Events "


    Private Sub fg_BeforeEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.BeforeEdit

        If Me.IndexOutOfRange(e.Row) Then Return

        Dim r As C1.Win.C1FlexGrid.Row, t As Business.cPartyTest = Nothing
        r = fg.Rows(fg.Row)
        If r Is Nothing Then Return
        t = TryCast(r.UserData, Business.cPartyTest)
        If t Is Nothing Then Return

        ' The editor is primed with the record's stored code, ID or date so that it opens on the
        ' current value. Summary has no attached editor and is edited as plain cell text.
        Select Case e.Col
            Case ecol.Summary

            Case ecol.RequestedBy
                cboRequest.SelectedValue = t.RequestedByPartyID

            Case ecol.TestType
                cboType.SelectedValue = t.TestType

            Case ecol.Result
                cboResult.SelectedValue = t.Result

            Case ecol.TestDate
                pdbDate.Value = t.TestDate
            Case ecol.ControlName
                cboControlName.SelectedValue = t.ControlName
        End Select

    End Sub


    Private Sub fg_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.AfterEdit

        If Me.IndexOutOfRange(e.Row) Then Return

        Dim r As C1.Win.C1FlexGrid.Row, t As Business.cPartyTest = Nothing
        r = fg.Rows(e.Row)
        If r Is Nothing Then Return
        t = TryCast(r.UserData, Business.cPartyTest)
        If t Is Nothing Then Return

        Dim strProperty As String = String.Empty

        ' For dropdown columns the new value is taken from the combo's SelectedValue (a code or a
        ' party ID), because the cell holds only display text. Date and summary are read from the
        ' cell itself. strProperty records which property changed, for the docket entry.
        Select Case e.Col
            Case ecol.TestDate
                t.TestDate = CDateFromObj(r(ecol.TestDate))
                strProperty = "TestDate"

            Case ecol.TestType
                t.TestType = CStrFromObj(cboType.SelectedValue)
                strProperty = "TestType"

            Case ecol.Result
                t.Result = CStrFromObj(cboResult.SelectedValue)
                strProperty = "Result"
            Case ecol.Summary
                t.Summary = CStrFromObj(r(ecol.Summary))
                strProperty = "Summary"
            Case ecol.RequestedBy
                t.RequestedByPartyID = CIntFromObj(cboRequest.SelectedValue)
                strProperty = "RequestedByPartyID"
            Case ecol.ControlName
                t.ControlName = CStrFromObj(cboControlName.SelectedValue)
                strProperty = "ControlName"
        End Select
        ' The record is saved after every edit, whether or not a handled column changed.
        t.Save()

        If strProperty.Length > 0 Then
            If Me.ProbationCase IsNot Nothing Then
                'Here we need to add a docket code
                Dim dc As Business.cDocketCode
                ' A docket entry is added only when a case is present and there is an active
                ' docket code whose DefaultImage, trimmed and lower-cased, is
                ' "probationpartyhistorychanged". It receives the changed property name and the
                ' record.
                dc = CourtGlobal.Globals.DocketCodes.FirstOrDefault(Function(x) x.DefaultImage.Trim.ToLower = "probationpartyhistorychanged" AndAlso x.Active)
                If dc IsNot Nothing Then
                    Me.ProbationCase.CaseDockets.AddDocketCodeWithParseComplete(dc, strProperty, Me.ProbationCase, t)
                End If
            End If
        End If

        ' Redrawing swaps the stored code or ID in the cell for its description or name.
        Me.RefreshRow(r.Index)

    End Sub


    Private Sub utmMain_ToolClick(sender As Object, e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick

        ' Keys are compared in lower case, so "Add" or "DELETE" also match; other tools do
        ' nothing.
        Select Case e.Tool.Key.ToLower
            Case "add"
                Me.AddTest()
            Case "delete"
                Me.DeleteTest()
            Case Else
                Return
        End Select

    End Sub


#End Region


#Region " ToolBar "


    Private Sub AddTest()

        If Me.Tests Is Nothing Then Return
        If Bugoff() Then Return

        ' The new record is attached to a new row and the collection is saved at once, before any
        ' field is filled in, so the row starts out mostly blank.
        Dim t As Business.cPartyTest = Me.Tests.CreateNew()
        Dim r As C1.Win.C1FlexGrid.Row = Me.fg.Rows.Add
        r.UserData = t
        Me.Tests.Save()
        Me.RefreshRow(r.Index)

    End Sub


    Private Sub DeleteTest()

        If Me.Tests Is Nothing Then Return
        If Bugoff() Then Return
        ' The current row must be a data row before the confirmation prompt is shown; only a Yes
        ' answer continues.
        If Me.IndexOutOfRange(fg.Row) Then Return

        If MessageBox.Show("Are you sure you want to delete this record?", "Confirm Delete", _
                MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Return
        End If

        Dim r As C1.Win.C1FlexGrid.Row, t As Business.cPartyTest = Nothing
        r = fg.Rows(fg.Row)

        t = TryCast(r.UserData, Business.cPartyTest)
        If t Is Nothing Then Return

        ' The record is deleted before its row is removed, and the collection is then saved so the
        ' deletion persists.
        t.Delete(True)
        fg.Rows.Remove(r)
        Me.Tests.Save()

    End Sub


#End Region

End Class
