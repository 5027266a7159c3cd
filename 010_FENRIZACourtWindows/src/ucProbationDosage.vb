' Shows a case charge's probation dosage records in a FlexGrid, one row per dosage, with each
' row's UserData holding its dosage object. Setting Dosages saves the collection it replaces and
' reloads the grid, and RefreshRow fills one row's cells plus a running total of Hours. Grid edits
' write back to the dosage, save it and, when a matching active docket code exists, add a docket
' entry to the case. Toolbar buttons add or delete dosages, and sorting, deleting or editing hours
' recomputes the running totals in display order.
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business

Public Class ucProbationDosage
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

#Region " Private Enums "
    ''' <summary>
    ''' Grid column indexes, so this order must match the grid's column layout; Fixed = 0 is the
    ''' header column.
    ''' </summary>
    Private Enum ecol
        Fixed = 0
        [Date]
        Intervention
        Status
        Hours
        Total
    End Enum
#End Region

#Region " Private Declares "
    Private _dosages As cCaseChargeProbationDosages = Nothing
    Private _ProbationCase As cCase = Nothing

#End Region

#Region " Constructors "
    Public Sub New(ByVal pdosages As cCaseChargeProbationDosages, ByVal pcase As cCase)
        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()


        ' Add any initialization after the InitializeComponent() call.
        Me.SetStyles()
        ' Dosages is set after SetStyles because its setter loads the grid straight away.
        Me.Dosages = pdosages
        Me.ProbationCase = pcase
    End Sub
#End Region

#Region " Properties "
    Public Property Dosages() As cCaseChargeProbationDosages
        Get
            Return Me._dosages
        End Get
        Set(ByVal value As cCaseChargeProbationDosages)
            ' The outgoing collection is saved only when a different object replaces it; assigning
            ' the same object again skips the save but still reloads the grid.
            If Not (Me._dosages Is Nothing) AndAlso Not (Me._dosages Is value) Then
                Me._dosages.Save()
            End If
            Me._dosages = value
            Me.SetupDisplay()
        End Set
    End Property
    Friend Property ProbationCase() As cCase
        Get
            Return Me._ProbationCase
        End Get
        Set(ByVal value As cCase)
            Me._ProbationCase = value
        End Set
    End Property
#End Region

#Region " Methods "
    Private Sub SetupDisplay()
        Me.LoadFG()
    End Sub
    Private Sub SetStyles()
        Dim ldb As New FENRIZA.GalsaLix.CourtDateBox
        ldb.BorderStyle = System.Windows.Forms.BorderStyle.None

        ' The list starts with " |" so the first choice is blank and a status can be cleared; the
        ' lookup group is matched ignoring case and descriptions are sorted alphabetically.
        Me.fg.Cols(ecol.Date).Editor = ldb
        'display the lookup values in the Status column as a dropdown
        Me.fg.Cols(ecol.Status).ComboList =
            " |" & String.Join("|",
                               (From lk In CourtGlobal.Globals.Lookups
                               Where lk.LookupGroup.ToLower = "interventionstatus"
                               Select lk.Description).OrderBy(Function(x) x).ToArray)
    End Sub

    ''' <summary>
    ''' True while the grid is disposed or being disposed; methods that touch the grid check this
    ''' first.
    ''' </summary>
    Private Function Bugoff() As Boolean
        Return (Me.fg.IsDisposed OrElse Me.fg.Disposing)
    End Function
    Private Function IndexOutOfRange(index As Integer) As Boolean
        ' Only data rows are valid, so with Fixed = 1 and Count = 4 indexes 1 to 3 pass and 0 or 4
        ' are rejected.
        Return (Me.Bugoff OrElse index < Me.fg.Rows.Fixed OrElse index >= Me.fg.Rows.Count)
    End Function

    Private Sub ClearFG()
        If Me.Bugoff Then Exit Sub

        ' UserData is cleared on every row, fixed ones included, before the grid is cut back to
        ' its fixed rows.
        For i As Integer = 0 To Me.fg.Rows.Count - 1
            Dim rc As C1.Win.C1FlexGrid.RowCol = Me.fg.Rows(i)
            rc.UserData = Nothing
        Next

        Me.fg.Rows.Count = Me.fg.Rows.Fixed
    End Sub

    Private Sub LoadFG()
        Dim r As Row
        Dim d As cCaseChargeProbationDosage

        If Me.Bugoff Then Exit Sub

        Me.ClearFG()

        r = Nothing
        d = Nothing

        If Not (Me.Dosages Is Nothing) Then
            ' Rows are added and filled in collection order, so each RefreshRow reads hours from
            ' rows above that are already filled and its running total is right.
            For i As Integer = 0 To Me.Dosages.Count - 1
                d = Me.Dosages.ElementAt(i)
                r = Me.fg.Rows.Add
                r.UserData = d

                Me.RefreshRow(r.Index)
            Next
        End If
    End Sub

    Private Sub RefreshRow(index As Integer)
        Dim r As Row
        Dim d As cCaseChargeProbationDosage
        Dim totals As Decimal

        If Me.IndexOutOfRange(index) Then Exit Sub

        r = Nothing
        d = Nothing
        totals = Nothing

        r = Me.fg.Rows(index)
        d = TryCast(r.UserData, cCaseChargeProbationDosage)

        If Not (d Is Nothing) Then
            totals = 0D

            With d
                ' Date.MinValue counts as no date and shows as a blank cell.
                If .InterventionDate > Date.MinValue Then
                    r(ecol.Date) = .InterventionDate
                Else
                    r(ecol.Date) = Nothing
                End If

                r(ecol.Intervention) = Me.GetDescriptions(.InterventionType, "InterventionType")
                r(ecol.Status) = .InterventionStatus
                r(ecol.Hours) = .Hours

                ' Sums Hours from the first data row down to this row inclusive, so hours 2, 3 and
                ' 1.5 give totals 2, 5 and 6.5; rows below are not updated here, which RedoTotals
                ' does.
                For i As Integer = Me.fg.Rows.Fixed To index
                    totals += FENRIZALib.Conversion.CDecFromObj(Me.fg.Rows(i)(ecol.Hours))
                Next
                r(ecol.Total) = totals
            End With
        End If
    End Sub

    Private Function GetDescriptions(interventions As String, lookupGroup As String) As String
        Dim splitval() As String
        Dim joinval As String = String.Empty
        Dim lkups As List(Of cLookup)

        ' An empty code string gives an empty description.
        If interventions.Length = 0 Then Return joinval

        ' Codes are stored joined by "~|~"; codes found in the group (matched case-sensitively
        ' here) become descriptions sorted and joined with "/", so codes whose descriptions are
        ' "Zeta" and "Alpha" show as "Alpha/Zeta", and codes with no lookup are dropped.
        splitval = Split(interventions, "~|~")
        lkups = (From lk In CourtGlobal.Globals.Lookups
                                  Where lk.LookupGroup = lookupGroup _
                                    And splitval.Contains(lk.Code)
                                  Select lk).OrderBy(Function(x) x.Description).ToList
        For Each lk As cLookup In lkups
            joinval &= If(joinval.Length > 0, "/", "") & lk.Description
        Next

        Return joinval

    End Function

    Private Sub RedoTotals()
        Dim totals As Decimal

        If Me.Bugoff Then Exit Sub

        totals = 0D

        ' Rewrites every row's running total in the current display order, as needed after a sort,
        ' a deletion or an hours change.
        For i As Integer = Me.fg.Rows.Fixed To Me.fg.Rows.Count - 1
            totals += FENRIZALib.Conversion.CDecFromObj(Me.fg.Rows(i)(ecol.Hours))
            Me.fg.Rows(i)(ecol.Total) = totals
        Next
    End Sub

    Private Sub LaunchInterventionEditor(pd As cCaseChargeProbationDosage, index As Integer)
        If pd Is Nothing Then Exit Sub

        ' The editor starts from the current codes; on OK the new codes are saved at once and the
        ' row redrawn, and any other result leaves the dosage unchanged.
        Using frm As New frmInterventionEditor(pd.InterventionType)
            If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                pd.InterventionType = frm.SelectedCodes
                pd.Save()
                Me.RefreshRow(index)
            End If
        End Using
    End Sub

    Private Sub fg_StartEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.StartEdit
        If Me.IndexOutOfRange(e.Row) Then Exit Sub

        Select Case e.Col
            Case ecol.Intervention
                ' The Intervention cell is never edited in place; the edit is cancelled and the
                ' dialog opened instead.
                e.Cancel = True
                Me.LaunchInterventionEditor(TryCast(Me.fg.Rows(e.Row).UserData, cCaseChargeProbationDosage), e.Row)
        End Select
    End Sub
    Private Sub fg_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.AfterEdit
        Dim rc As C1.Win.C1FlexGrid.Row
        Dim d As cCaseChargeProbationDosage
        Dim editedfield As String

        If Me.IndexOutOfRange(e.Row) Then Exit Sub

        rc = Me.fg.Rows(e.Row)
        If rc Is Nothing Then Exit Sub

        d = TryCast(rc.UserData, cCaseChargeProbationDosage)
        If d Is Nothing Then Exit Sub

        editedfield = String.Empty

        With d
            Select Case e.Col
                Case ecol.Date
                    ' Each edited cell is converted back into the matching dosage field, and its
                    ' field name is kept for the docket entry.
                    .InterventionDate = FENRIZALib.Conversion.CDateFromObj(rc(ecol.Date))
                    editedfield = "InterventionDate"
                Case ecol.Intervention
                    .InterventionType = FENRIZALib.Conversion.CStrFromObj(rc(ecol.Intervention))
                    editedfield = "InterventionType"
                Case ecol.Status
                    .InterventionStatus = FENRIZALib.Conversion.CStrFromObj(rc(ecol.Status))
                    editedfield = "InterventionStatus"
                Case ecol.Hours
                    .Hours = FENRIZALib.Conversion.CDecFromObj(rc(ecol.Hours))
                    ' Hours changes affect the totals of every row below, so all totals are
                    ' redone.
                    Me.RedoTotals()
                    editedfield = "Hours"
            End Select
            ' Save runs for every edited column, even one that matched no case.
            .Save()

            ' A docket entry is added only for a known field and when a case is set, using the
            ' first active docket code whose DefaultImage, trimmed and lowercased, is
            ' "probationdosagechanged", and passing the field name and dosage.
            If editedfield.Trim.Length > 0 AndAlso Not (Me.ProbationCase Is Nothing) Then
                Dim dc As cDocketCode

                dc = (From x As cDocketCode In CourtGlobal.Globals.DocketCodes
                                        Where x.DefaultImage.Trim.ToLower = "probationdosagechanged" _
                                        AndAlso x.Active).FirstOrDefault
                If Not (dc Is Nothing) Then
                    CType(Me.ProbationCase, cBaseCase).CaseDockets.AddDocketCodeWithParseComplete(dc,
                                                                                                  editedfield,
                                                                                                  Me.ProbationCase,
                                                                                                  d)
                End If
            End If
        End With
    End Sub

    Private Sub fg_AfterSort(sender As Object, e As C1.Win.C1FlexGrid.SortColEventArgs) Handles fg.AfterSort
        If Me.Bugoff Then Exit Sub
        ' The running totals depend on row order, so a sort makes them stale.
        Me.RedoTotals()
    End Sub

    Private Sub utmMain_ToolClick(sender As Object, e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick
        ' Tool keys are compared in lower case.
        Select Case e.Tool.Key.ToLower
            Case "add"
                Me.AddIntervention()
            Case "delete"
                Me.DeleteIntevention()
        End Select
    End Sub

    Private Sub AddIntervention()
        If Me.Dosages Is Nothing Then Exit Sub
        If Me.Bugoff Then Exit Sub

        Dim d As cCaseChargeProbationDosage
        Dim r As Row

        ' The new dosage gets the database's current time, is appended as the last row and saved,
        ' and its refresh then totals all rows above it.
        d = Me.Dosages.CreateNew
        d.InterventionDate = CourtGlobal.Database.GetCurrentDateTime

        r = Me.fg.Rows.Add
        r.UserData = d

        Me.Dosages.Save()

        Me.RefreshRow(r.Index)
    End Sub
    Private Sub DeleteIntevention()
        If Me.Dosages Is Nothing Then Exit Sub
        If Me.Bugoff Then Exit Sub
        ' Works on the grid's cursor row, so nothing happens when the cursor is on a fixed row or
        ' absent.
        If Me.IndexOutOfRange(Me.fg.Row) Then Exit Sub

        If MessageBox.Show("Are you sure you want to delete this record?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Sub

        Dim rc As C1.Win.C1FlexGrid.Row
        Dim d As cCaseChargeProbationDosage

        rc = Me.fg.Rows(Me.fg.Row)

        d = TryCast(rc.UserData, cCaseChargeProbationDosage)
        If d Is Nothing Then Exit Sub

        ' The dosage is deleted, its row removed, the collection saved and the remaining totals
        ' recomputed.
        d.Delete(True)

        Me.fg.Rows.Remove(rc)
        Me.Dosages.Save()
        Me.RedoTotals()
    End Sub
#End Region

End Class
