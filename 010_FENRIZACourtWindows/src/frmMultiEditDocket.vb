' Lists a case's dockets in a grid with a Select checkbox column and lets the user either delete
' the checked ones or change their date and/or text in one step. The constructor fills the grid
' from the case's docket collection, and each row keeps its docket in UserData so SelectedDockets
' can read the checked ones back later. The header checkbox and the per-row Select cells are kept
' in step by two handlers that share the _allDockets guard. The OK button validates the chosen
' options, asks for confirmation, then calls DeleteDockets or UpdateDockets, each of which reads
' the selection again before acting.
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports System.Text


Public Class frmMultiEditDocket
    ''' <summary>
    ''' True only while the constructor builds the form and fills the grid.
    ''' </summary>
    Private _loading As Boolean = False
    Private WithEvents _case As FENRIZA.Court.Business.cCase
    ''' <summary>
    ''' Set while one select handler writes to the other control, so the change event that write
    ''' raises returns early instead of looping back.
    ''' </summary>
    Private _allDockets As Boolean

    Public Sub New(ByVal pcCase As FENRIZA.Court.Business.cCase)   
        _loading = True    

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        CourtGlobal.SetGridColors(fgDockets, "")
        fgDockets.Enabled = True
        _case = pcCase
        ' Must follow the assignment of _case, because LoadDockets reads _case.CaseDockets.
        LoadGrids()
        _loading = False
    End Sub

    Private Sub LoadGrids()
        LoadDockets()
    End Sub

    Private Sub LoadDockets()
        Dim r As Row
        Dim icon As Image
        Dim oDocket As cCaseDocket

        ' Clear Dockets grid.
        fgDockets.Rows.Count = 1
        ' Row 0 is the header, so setting Rows.Count to 1 drops only data rows. Dockets are added
        ' in descending FGRowCounter order, so the highest counter ends up at the top of the grid.
        For Each oDocket In _case.CaseDockets.OrderByDescending(Function(x) x.FGRowCounter)
            r = fgDockets.Rows.Add
            r.UserData = oDocket
            icon = ItemImage(oDocket)
            If Not icon Is Nothing Then
                ' Column 1 holds the status icon; when ItemImage returns Nothing, the cell is left
                ' without an image.
                fgDockets.SetCellImage(r.Index, 1, icon)
            End If
            ' Shown in the short date format of the current culture.
            r("DocketDate") = oDocket.DocketDate.ToShortDateString
            r("DocketText") = oDocket.DocketText
        Next
    End Sub

    ''' <summary>
    ''' After any cell edit, the header checkbox is checked only if every data row's Select is true.
    ''' The loop stops at the first false row, so rows True, True, False give False. With no data
    ''' rows, ret stays False.
    ''' </summary>
    Private Sub SelectDocket(ByVal sender As Object, ByVal e As RowColEventArgs) Handles fgDockets.AfterEdit
        If _allDockets Then Exit Sub
        Dim ret As Boolean = False
        For Each r As Row In fgDockets.Rows
            If r.Index > 0 Then
                If Convert.ToBoolean(r("Select")) Then
                    ret = True
                Else
                    ret = False
                    Exit For
                End If
            End If
        Next
        ' Raising the flag around this assignment makes fgDockets_SelectAll, fired by
        ' CheckedChanged, return at once instead of overwriting every row's Select value.
        _allDockets = True
        chkDockets.Checked = ret
        _allDockets = False
    End Sub

    ''' <summary>
    ''' Copies the header checkbox state into the Select cell of every data row. The flag is held
    ''' during the writes so that SelectDocket exits early if it is triggered.
    ''' </summary>
    Private Sub fgDockets_SelectAll(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDockets.CheckedChanged
        If _allDockets Then Exit Sub
        _allDockets = True
        For Each r As Row In fgDockets.Rows
            If r.Index > 0 Then r("Select") = chkDockets.Checked
        Next
        _allDockets = False
    End Sub

    ''' <summary>
    ''' Chooses one icon by precedence. A DocumentCount of -1 gives the pending icon and skips every
    ''' other test. Otherwise documents and a positive SourceTableID combine; for example, count 2
    ''' with SourceTableID 5 gives documentauto, and count 0 with SourceTableID 0 gives Nothing.
    ''' </summary>
    Private Function ItemImage(ByVal docket As cCaseDocket) As Image
        If docket Is Nothing Then
            Return Nothing
        End If

        Dim f As Image = Nothing
        If docket.DocumentCount = -1 Then
            f = My.Resources.pending_final_doc_16
        Else
            If docket.DocumentCount > 0 AndAlso docket.SourceTableID > 0 Then
                f = My.Resources.documentauto_Coop_16
            ElseIf docket.DocumentCount > 0 Then
                f = My.Resources.Document_Coop_16
            ElseIf docket.SourceTableID > 0 Then
                f = My.Resources.autodocket_Coop_16
            End If

            ' Only the first item of the first document is examined. A set record date wins over a
            ' submitted date, and either one replaces the icon chosen above. Date.MinValue stands
            ' for a date that has not been set.
            If docket.DocumentCount > 0 AndAlso docket.Documents(0).Count > 0 AndAlso docket.Documents(0).Item(0).eRecordID > 0 Then
                Dim o As cBaseeRecord = Nothing
                o = docket.Documents(0).Item(0).eRecord
                If o IsNot Nothing Then
                    If o.RecordDate > Date.MinValue Then 'Show that this document has been recorded
                        f = My.Resources.RecordedDocument_16
                    ElseIf o.DateSubmitted > Date.MinValue Then 'Show that this document has been submitted
                        f = My.Resources.RecordedDocument_Submitted_16
                    End If
                End If
            End If
        End If
        Return f
    End Function

    Private Sub chkDocketText_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDocketText.CheckedChanged
        ' The text box and the append/replace choice are usable only when a text change is opted
        ' in.
        Me.txtDocketText.Enabled = Me.chkDocketText.Checked
        Me.radAppend.Enabled = Me.chkDocketText.Checked
        Me.radReplace.Enabled = Me.chkDocketText.Checked
    End Sub

    Private Sub chkDocketDate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDocketDate.CheckedChanged
        Me.dtpDocketDate.Enabled = Me.chkDocketDate.Checked
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Collects dockets from data rows whose Select cell is true, skipping rows whose UserData is
    ''' not a cCaseDocket. A new list is built on each call, so it reflects the grid as it is at
    ''' that moment.
    ''' </summary>
    Private Function SelectedDockets() As IEnumerable(Of FENRIZA.Court.Business.cCaseDocket)
        Dim docklist As New List(Of FENRIZA.Court.Business.cCaseDocket)

        For Each r As Row In Me.fgDockets.Rows
            If r.Index > 0 AndAlso Convert.ToBoolean(r("Select")) Then
                If TypeOf r.UserData Is FENRIZA.Court.Business.cCaseDocket Then
                    docklist.Add(DirectCast(r.UserData, FENRIZA.Court.Business.cCaseDocket))
                End If
            End If
        Next

        Return docklist
    End Function

    ''' <summary>
    ''' Delete mode ignores the date and text options and checks the delete right before confirming;
    ''' answering No leaves the form open. Edit mode checks, in order: the date is not in the
    ''' future, the text is not blank, at least one docket is selected, and at least one option is
    ''' chosen.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        Dim docklist As IEnumerable(Of FENRIZA.Court.Business.cCaseDocket) = SelectedDockets()

        If chkDelete.Checked Then
            If Not CourtGlobal.Rights.OnlyCanAccess("DeleteCaseDocket") Then
                CourtGlobal.ShowAccessDeniedBox("You are not allowed to delete case dockets.")
                Exit Sub
            End If
            If MessageBox.Show("Delete " & Convert.ToString(docklist.Count) & " Dockets?", "Are you sure?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                DeleteDockets()
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
                Exit Sub
            End If
        Else

            If Me.chkDocketDate.Checked Then
                Dim d As Date = Me.dtpDocketDate.Value
                ' Only the date part is compared with the database's current date and time, so
                ' today's date, at midnight, passes and tomorrow's date fails.
                If d.Date > CourtGlobal.DataLayer.DataBase.GetCurrentDateTime Then
                    MessageBox.Show("New Date cannot be in the future.", "Invalid Date Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If

            If Me.chkDocketText.Checked Then
                ' Whitespace-only text is rejected, and UpdateDockets writes the trimmed text.
                If Me.txtDocketText.Text.Trim().Length = 0 Then
                    MessageBox.Show("Text cannot be """".", "Invalid Text Value", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If

            If docklist.Count = 0 Then
                MessageBox.Show("There are no dockets selected to change", "No Dockets Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If Not Me.chkDocketDate.Checked AndAlso Not Me.chkDocketText.Checked Then
                MessageBox.Show("There are no options selected to change", "No Options Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' The confirmation wording depends on the date/text combination. Appended text is
            ' shown with a "- " prefix, matching the " - " separator that UpdateDockets inserts.
            Dim sb As New StringBuilder

            If Me.chkDocketDate.Checked AndAlso Not Me.chkDocketText.Checked Then
                sb.AppendLine("Set selected case dockets date value to ")
                sb.AppendLine("""" & Me.dtpDocketDate.Value.Date.ToShortDateString & """")
            ElseIf Not Me.chkDocketDate.Checked AndAlso Me.chkDocketText.Checked Then
                If Me.radAppend.Checked Then
                    sb.AppendLine("Append")
                    sb.AppendLine("""- " & Me.txtDocketText.Text & """")
                    sb.AppendLine("to all selected dockets?")
                Else
                    sb.AppendLine("Set Docket Text to")
                    sb.AppendLine("""" & Me.txtDocketText.Text & """")
                    sb.AppendLine("for all selected dockets?")
                End If
            ElseIf Me.chkDocketDate.Checked AndAlso Me.chkDocketText.Checked Then
                sb.AppendLine("Set selected case dockets date value to ")
                sb.AppendLine("""" & Me.dtpDocketDate.Value.Date.ToShortDateString & """")
                sb.AppendLine("AND")
                If Me.radAppend.Checked Then
                    sb.AppendLine("Append")
                    sb.AppendLine("""- " & Me.txtDocketText.Text & """")
                    sb.AppendLine("to all selected dockets?")
                Else
                    sb.AppendLine("Set Docket Text to")
                    sb.AppendLine("""" & Me.txtDocketText.Text & """")
                    sb.AppendLine("for all selected dockets?")
                End If

            End If

            If MessageBox.Show(sb.ToString, "Are you sure?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                UpdateDockets()
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        End If

    End Sub

    ''' <summary>
    ''' The right is checked again here. Each docket is deleted on its own, so a failure on one is
    ''' logged and the loop goes on with the rest. Finally re-enables the form and clears the wait
    ''' cursor, including after the early Exit Sub.
    ''' </summary>
    Private Sub DeleteDockets()

        Dim docklist As IEnumerable(Of FENRIZA.Court.Business.cCaseDocket) = SelectedDockets()

        Application.UseWaitCursor = True
        Me.Enabled = False

        Try
            If Not CourtGlobal.Rights.OnlyCanAccess("DeleteCaseDocket") Then
                CourtGlobal.ShowAccessDeniedBox("You are not allowed to delete case dockets.")
                Exit Sub
            End If

            For Each docket As FENRIZA.Court.Business.cCaseDocket In docklist
                Try
                    docket.Delete(True)
                Catch ex As Exception
                    CourtGlobal.LogMessage(ex.Message, ex, TraceEventType.Error, False)
                End Try
            Next
        Catch ex As Exception
            CourtGlobal.LogMessage(ex.Message, ex, TraceEventType.Error, False)
        Finally
            Me.Enabled = True
            Application.UseWaitCursor = False
        End Try

    End Sub

    Private Sub UpdateDockets()

        Dim docklist As IEnumerable(Of FENRIZA.Court.Business.cCaseDocket) = SelectedDockets()

        Application.UseWaitCursor = True
        Me.Enabled = False

        Try
        ' Dockets are processed in ascending FGRowCounter order. On a date change, each docket
        ' asks the case collection for the next sequence number on its new date, passing its own
        ' ID, so the numbers are requested in that order.
        For Each docket As FENRIZA.Court.Business.cCaseDocket In From docket1 As cCaseDocket In docklist Order By docket1.FGRowCounter
            If Not docket Is Nothing Then
                If chkDocketDate.Checked Then
                    docket.DocketDate = dtpDocketDate.Value.Date
                    docket.DocketSequenceNumber = _case.CaseDockets.NextSequenceNumber(docket.DocketDate, docket.CaseDocketID)
                End If
                If chkDocketText.Checked Then
                    If radAppend.Checked Then
                        ' Appending " Continued " to "Hearing set" gives "Hearing set -
                        ' Continued", because the added text is trimmed first.
                        docket.DocketText &= " - " & txtDocketText.Text.Trim()
                    Else
                        docket.DocketText = txtDocketText.Text.Trim()
                    End If
                End If
            End If
        Next

        ' All edits are saved with a single Save on the collection. This block has no Catch, so an
        ' exception from Save passes out after Finally re-enables the form, and the lines after
        ' UpdateDockets in cmdOk_Click do not run.
        _case.CaseDockets.Save()

        Finally
            Me.Enabled = True
            Application.UseWaitCursor = False
        End Try
    End Sub

    ''' <summary>
    ''' Checking delete disables all edit controls. Unchecking it re-enables the text box, date
    ''' picker and radios whatever state the date and text checkboxes are in.
    ''' </summary>
    Private Sub chkDelete_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDelete.CheckedChanged
        Me.chkDocketDate.Enabled = Not Me.chkDelete.Checked
        Me.chkDocketText.Enabled = Not Me.chkDelete.Checked
        Me.txtDocketText.Enabled = Not Me.chkDelete.Checked
        Me.dtpDocketDate.Enabled = Not Me.chkDelete.Checked
        Me.radAppend.Enabled = Not Me.chkDelete.Checked
        Me.radReplace.Enabled = Not Me.chkDelete.Checked

    End Sub
End Class
