Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business

Partial Public Class frmAdmin
    Inherits FENRIZA.DradaNo.FENRIZAForm
    Implements ICourtWinForm

#Region " Saving and deleting "

    ''' <summary>
    ''' Ends the pending edit of the binding source's grid and writes the changed rows of its table
    ''' back to the admin table (bsAdmin) or the child table (bsChildren), one UPDATE per row keyed
    ''' on the table's ID field. Columns that have a field default for the table are written, and
    ''' any other column of the table that was edited in the grid.
    ''' </summary>
    Private Sub SaveChanges(ByVal bs As BindingSource)
        If bs Is Nothing OrElse bs.DataSource Is Nothing OrElse Me.ReadOnly Then Exit Sub
        bs.EndEdit()
        Dim isChild As Boolean = bs Is bsChildren
        Dim ds As DataSet = If(isChild, dsChildren, dsAdmin)
        Dim sTable As String = If(isChild, _sChildTable, _sTable)
        Dim sIDField As String = If(isChild, GetChildTableIDFieldName(), GetParentTableIDFieldName())
        If ds Is Nothing OrElse ds.Tables.Count = 0 OrElse sTable = String.Empty Then Exit Sub
        Dim dt As DataTable = ds.Tables(0)
        If Not dt.Columns.Contains(sIDField) Then Exit Sub

        For Each dr As DataRow In dt.Rows
            If dr.RowState <> DataRowState.Modified Then Continue For
            ' A row whose required field was emptied keeps its stored values.
            Dim sMissing As String = String.Join(", ", dt.Columns.Cast(Of DataColumn).Where(Function(c) Globals.FieldDefaults_GetByTableNameFieldName(sTable, c.ColumnName) IsNot Nothing AndAlso ValidData(c, Globals.FieldDefaults_GetByTableNameFieldName(sTable, c.ColumnName), dr(c)) = 2).Select(Function(c) c.ColumnName))
            If sMissing <> String.Empty Then
                MessageBox.Show("The following fields must be entered before saving:" & vbCrLf & sMissing, "Cannot Save", MessageBoxButtons.OK, MessageBoxIcon.Error)
                dr.RejectChanges()
                Continue For
            End If
            Dim cmd As Common.DbCommand = Database.GetCommand()
            Dim sSet As New Text.StringBuilder
            Dim lColumns As New List(Of String)
            For Each dc As DataColumn In dt.Columns
                If String.Compare(dc.ColumnName, sIDField, True) = 0 OrElse Globals.FieldDefaults_GetByTableNameFieldName(sTable, dc.ColumnName) Is Nothing AndAlso (dc.ColumnName = "Sort" OrElse dr(dc, DataRowVersion.Original).Equals(dr(dc))) Then Continue For
                If sSet.Length > 0 Then sSet.Append(",")
                sSet.Append(dc.ColumnName & "=@p" & cmd.Parameters.Count.ToString)
                cmd.Parameters.Add(Database.Param("@p" & cmd.Parameters.Count.ToString, dr(dc)))
                lColumns.Add(dc.ColumnName)
            Next
            If sSet.Length = 0 Then Continue For
            cmd.CommandText = "UPDATE " & sTable & " SET " & sSet.ToString & " WHERE " & sIDField & "=@id"
            cmd.Parameters.Add(Database.Param("@id", dr(sIDField)))
            Database.ExecuteNonQuery(cmd)
            ' Each changed field is audited as a business object's save audits it, so View Audit lists the edit.
            FENRIZA.SharedRemoting.FENRIZABaseClassItem.WriteAudit(Database, sTable, CInt(dr(sIDField)), lColumns, Function(f) dr(f, DataRowVersion.Original), Function(f) dr(f), Database.GetCurrentDateTime, CurrentUser.PartyID)
        Next
        ' Accepting raises the list's reset, and the binding's row change saves again: only when there was something.
        If dt.GetChanges() IsNot Nothing Then dt.AcceptChanges()
        CourtGlobal.Globals.ClearGlobals(sTable)
    End Sub

    ''' <summary>
    ''' Deletes the binding source's current row from its table after the user confirms; pbForce
    ''' skips the question.
    ''' </summary>
    Private Sub DeleteRow(ByVal bs As BindingSource, ByVal pbForce As Boolean)
        If bs Is Nothing OrElse bs.Current Is Nothing OrElse Not TypeOf bs.Current Is DataRowView Then Exit Sub
        Dim isChild As Boolean = bs Is bsChildren
        Dim sTable As String = If(isChild, _sChildTable, _sTable)
        Dim sIDField As String = If(isChild, GetChildTableIDFieldName(), GetParentTableIDFieldName())
        Dim iID As Integer = If(isChild, GetCurrentChildID(), GetCurrentID())
        If iID <= 0 Then Exit Sub
        ' A child row is named by its own table (tblFeeDisbursement gives FeeDisbursement), not by the admin query.
        If Not pbForce AndAlso MessageBox.Show("Delete the selected " & If(isChild, sTable.Substring(3), _ActiveQuery.Description) & " row?", "Delete Row", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub

        Dim cmd As Common.DbCommand = Database.GetCommand("DELETE FROM " & sTable & " WHERE " & sIDField & "=@id")
        cmd.Parameters.Add(Database.Param("@id", iID))
        Dim drDeleted As DataRow = DirectCast(bs.Current, DataRowView).Row
        If Database.ExecuteNonQuery(cmd) > 0 Then FENRIZA.SharedRemoting.FENRIZABaseClassItem.WriteAudit(Database, sTable, iID, drDeleted.Table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).Where(Function(c) String.Compare(c, sIDField, True) <> 0), Function(f) drDeleted(f), Function(f) Nothing, Database.GetCurrentDateTime, CurrentUser.PartyID)
        _bJustDeleted = True
        bs.RemoveCurrent()
        DirectCast(If(isChild, dsChildren, dsAdmin), DataSet).AcceptChanges()
        CourtGlobal.Globals.ClearGlobals(sTable)
    End Sub

#End Region

#Region " Tool and grid events "

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        SaveChanges(bsAdmin)
        ShowDetail(False, True)
    End Sub

    Private Sub btnAddChild_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddChild.Click
        SaveChanges(bsChildren)
        If ShowDetail(True, True) Then LoadChildren()
    End Sub

    Private Sub btnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        SaveChanges(bsAdmin)
        Dim iID As Integer = GetCurrentID()
        If ShowDetail(False, False) Then
            GetData()
            BindGrid()
            bsAdmin.Position = bsAdmin.Find(GetParentTableIDFieldName(), iID)
        End If
    End Sub

    Private Sub btnEditChild_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditChild.Click
        SaveChanges(bsChildren)
        If ShowDetail(True, False) Then LoadChildren()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        DeleteRow(bsAdmin, False)
    End Sub

    Private Sub btnDeleteChild_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteChild.Click
        DeleteRow(bsChildren, False)
    End Sub

    Private Sub btnEditNotificationType_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditNotificationType.Click
        SaveChanges(bsAdmin)
        ShowNotificationType(False, False)
    End Sub

    Private Sub ViewAuditRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewAuditRow.Click
        ViewAudit(True)
    End Sub

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        PrintFlexGrid(fg, "Admin:  " & _sTable & "  Print Date:  " & CourtGlobal.Database.GetCurrentDateTime().ToString, True, False)
    End Sub

    ''' <summary>
    ''' Drops the user's saved column layouts of both grids and rebinds them with the field
    ''' defaults' columns.
    ''' </summary>
    Private Sub btnResetLayout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnResetLayout.Click
        For Each sName As String In New String() {_sTable, _sChildTable}
            Dim sFile As String = Globals.AppDataFolder & "UserData\" & CurrentUser.UserLogin & "_FrmAdmin_" & sName & ".xml"
            If sName <> String.Empty AndAlso IO.File.Exists(sFile) Then IO.File.Delete(sFile)
        Next
        SaveChanges(bsAdmin)
        GetData()
        BindGrid()
        If _sChildTable <> String.Empty Then LoadChildren()
    End Sub

    Private Sub btnUpdateFeesPerStatute_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdateFeesPerStatute.Click
        Using frm As New frmUpdateCaseFeesPerStatute()
            frm.ShowDialog(Me)
        End Using
    End Sub

    Private Sub btnValidateFee_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnValidateFee.Click
        If GetCurrentID() <= 0 Then Exit Sub
        Using frm As New Form With {.Text = "Validate Fee", .Size = New Size(900, 650), .StartPosition = FormStartPosition.CenterParent}
            frm.Controls.Add(New ucFeeValidation(CourtGlobal.Globals.Fees(GetCurrentID())) With {.Dock = DockStyle.Fill})
            frm.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' Moving to another row saves what was edited in the row left behind; a new parent row also
    ''' saves the child rows edited under the row left behind and loads its own.
    ''' </summary>
    Private Sub bsAdmin_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles bsAdmin.CurrentChanged
        If _bLoading Then Exit Sub
        SaveChanges(bsAdmin)
        If _sChildTable <> String.Empty Then SaveChanges(bsChildren) : LoadChildren()
    End Sub

    Private Sub bsChildren_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles bsChildren.CurrentChanged
        If _bLoading Then Exit Sub
        SaveChanges(bsChildren)
    End Sub

    Private Sub fg_AfterEdit(ByVal sender As Object, ByVal e As RowColEventArgs) Handles fg.AfterEdit
        _UpdatedRow = fg.RowSel
        _UpdatedCol = fg.ColSel
    End Sub

    Private Sub fg_AfterDragColumn(ByVal sender As Object, ByVal e As DragRowColEventArgs) Handles fg.AfterDragColumn
        _MovingColumn = False
        SaveLayout(False)
    End Sub

    ''' <summary>
    ''' The category tree's node key is the value of the active filter field; the root node
    ''' (empty key) shows every row.
    ''' </summary>
    Private Sub tvCategoryFilter_SelectChange(ByVal psNodeKey As String) Handles tvCategoryFilter.SelectChange
        SaveChanges(bsAdmin)
        _sActiveFilterValue = If(psNodeKey, String.Empty)
        GetData()
        BindGrid()
    End Sub

#End Region

End Class
