''' <summary>
''' Edits the relationships in which one case is the parent, using two grids: one for saved
''' relations and one for relations added in this session. The constructor fills both grids'
''' Relationship dropdowns from the "CaseRelationshipType" lookups, then loads the saved relations
''' into the existing grid. The Add and Remove tools, and the custom-relationship menu item, change
''' only the grid data sources, so nothing reaches the database until OK. OK reconciles the stored
''' relations with the grids: it deletes any saved relation whose child is no longer in the existing
''' grid, copies edited relationship text onto those that remain, and adds one relation per new row
''' before saving. If no case was supplied, OK just closes the form.
''' </summary>
Public Class frmRelateCases

#Region "Declarations"

    ''' <summary>
    ''' The parent case being edited. When it is Nothing, no relations are loaded and OK saves
    ''' nothing.
    ''' </summary>
    Private _case As FENRIZA.Court.Business.cCase = Nothing

#End Region

#Region "Constructor"

    Sub New(ByVal targetCase As FENRIZA.Court.Business.cCase)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        Me._case = targetCase
        AssignRelationshipValueList()
        LoadExistingRelations()
    End Sub

#End Region

#Region "Methods"

    Private Sub LoadExistingRelations()
        If (Not Me._case Is Nothing) Then
            Using relations As New FENRIZA.Court.Business.cRelatedCases(CourtGlobal.DataLayer.DataBase, CourtGlobal.DataLayer.Globals)
                ' The column list and table name come from the collection itself, and the filter
                ' keeps only rows whose parent is this case.
                relations.Load(String.Format("SELECT {0} FROM {1} WHERE ParentCaseID = {2}", relations.GetCSVListofDBFields, relations.GetTableName, Me._case.CaseID))
                ' This guard stops the next query being built with an empty list, which would read
                ' "IN ()".
                If (relations.Count > 0) Then
                    Using cases As New FENRIZA.Court.Business.cCases(CourtGlobal.DataLayer.DataBase, CourtGlobal.DataLayer.Globals)
                        ' All child cases are fetched in one query. For example, children 5 and 9
                        ' give "CaseID IN (5,9)".
                        cases.Load(String.Format("SELECT {0} FROM {1} WHERE CaseID IN ({2})", cases.GetCSVListofDBFields, cases.GetTableName, String.Join(",", relations.Select(Function(rc) rc.ChildCaseID.ToString()).ToArray())))
                        For Each relation As FENRIZA.Court.Business.cRelatedCase In relations
                            Dim newRow As Infragistics.Win.UltraWinDataSource.UltraDataRow = Me.ExistingRelatedCasesUltraDataSource.Rows.Add
                            newRow.Item("CaseID") = relation.ChildCaseID
                            newRow.Item("CaseNumber") = cases.GetByCaseID(relation.ChildCaseID).CaseNumber
                            newRow.Item("Title") = cases.GetByCaseID(relation.ChildCaseID).ToString
                            newRow.Item("Relationship") = relation.Relation
                            newRow.Item("Created") = relation.CreateDate
                            ' The CreatedBy column shows the alias names of the user recorded as
                            ' the creator, not the user ID.
                            newRow.Item("CreatedBy") = FENRIZA.Court.Business.cParty.GetAliasNames(relation.CreateByUserID, CourtGlobal.DataLayer.DataBase, CourtGlobal.DataLayer.Globals)
                        Next
                    End Using
                End If
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Scans the existing grid's rows in order and stops at the first match. Add uses it to reject
    ''' duplicates, and OK uses it to decide which stored relations to delete.
    ''' </summary>
    Private Function HasCaseBeenRelated(ByVal caseId As Integer) As Boolean
        Dim relateEsists As Boolean = False
        For intCount As Integer = 0 To Me.ExistingRelatedCasesUltraDataSource.Rows.Count - 1
            If (caseId = Convert.ToInt32(Me.ExistingRelatedCasesUltraDataSource.Rows(intCount).Item("CaseID"))) Then
                'case has already been related
                relateEsists = True
                Exit For
            End If
        Next
        Return relateEsists
    End Function

    Private Sub AssignRelationshipValueList()
        ' Each grid gets its own ValueList instance, although both are filled with the same items.
        Dim filteredList As New Infragistics.Win.ValueList
        Dim filteredList2 As New Infragistics.Win.ValueList

        For Each lkup As FENRIZA.Court.Business.cLookup In CourtGlobal.Globals.Lookups.Where(Function(l) l.LookupGroup = "CaseRelationshipType")
            ' Code is the value stored in the row, and Description is the text the dropdown
            ' displays.
            filteredList.ValueListItems.Add(lkup.Code, lkup.Description)
            filteredList2.ValueListItems.Add(lkup.Code, lkup.Description)
        Next

        Me.NewRelatedCasesUltraGrid.DisplayLayout.Bands(0).Columns("Relationship").ValueList = filteredList
        Me.ExistingRelationsUltraGrid.DisplayLayout.Bands(0).Columns("Relationship").ValueList = filteredList2
    End Sub

    Private Sub RetrieveCustomRelationsip(ByRef grid As Infragistics.Win.UltraWinGrid.UltraGrid, ByRef dataSource As Infragistics.Win.UltraWinDataSource.UltraDataSource)
        If (Not grid.ActiveRow Is Nothing) Then
            ' If the user cancels or enters blank or whitespace text, the row is left unchanged.
            Dim custom As String = InputBox("Relationship", "Custom Relationship", String.Empty)
            If (Not CourtGlobal.IsNullEmptyOrWhiteSpace(custom)) Then
                ' ActiveRow.ListIndex is the row's position in the bound list, and it is used to
                ' reach the same row in the data source.
                dataSource.Rows(grid.ActiveRow.ListIndex).Item("Relationship") = custom
                grid.ActiveCell = grid.ActiveRow.Cells("CaseNumber")
            End If
        Else
            MessageBox.Show("Please select a relationship to edit.", "Case Relationships", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub DeleteRelationship(ByRef grid As Infragistics.Win.UltraWinGrid.UltraGrid, ByRef dataSource As Infragistics.Win.UltraWinDataSource.UltraDataSource)
        If (Not grid.ActiveRow Is Nothing) Then
            ' Removing a row from the existing grid only takes effect on OK, when the relation's
            ' child is no longer found by HasCaseBeenRelated and it is deleted.
            dataSource.Rows.RemoveAt(grid.ActiveRow.ListIndex)
        Else
            MessageBox.Show("Please select a relationship to delete.", "Case Relationships", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

#End Region

#Region "Events"

    Private Sub MainUltraToolbarsManager_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles MainUltraToolbarsManager.ToolClick
        Select Case e.Tool.Key
            Case "Add"
                Using frmSearch As New FENRIZA.Court.Windows.frmSearchCase(Nothing)
                    If (frmSearch.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
                        ' The chosen case is rejected if it is already in either grid, so the same
                        ' child can't be pending twice or added on top of a saved relation.
                        If (Not Me.HasCaseBeenRelated(frmSearch.CaseFile.CaseID) AndAlso Not Me.NewRelatedCasesUltraDataSource.Rows.Cast(Of Infragistics.Win.UltraWinDataSource.UltraDataRow)().Any(Function(r) Convert.ToInt32(r.Item("CaseID")) = frmSearch.CaseFile.CaseID)) Then
                            Dim newRow As Infragistics.Win.UltraWinDataSource.UltraDataRow = Me.NewRelatedCasesUltraDataSource.Rows.Add
                            newRow.Item("CaseID") = frmSearch.CaseFile.CaseID
                            newRow.Item("CaseNumber") = frmSearch.CaseFile.CaseNumber
                            newRow.Item("Title") = frmSearch.CaseFile.ToString
                        Else
                            MessageBox.Show("There was a problem, please make sure the target case has not already been related.", "Case Relationships", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                    End If
                End Using
            Case "Remove"
                ' Remove acts on the new-relations grid only when that grid has focus; in every
                ' other case it acts on the existing grid.
                If (Me.NewRelatedCasesUltraGrid.Focused) Then
                    Me.DeleteRelationship(Me.NewRelatedCasesUltraGrid, Me.NewRelatedCasesUltraDataSource)
                Else
                    Me.DeleteRelationship(Me.ExistingRelationsUltraGrid, Me.ExistingRelatedCasesUltraDataSource)
                End If
        End Select
    End Sub

    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        ' With no parent case there is nothing to reconcile, so the dialog still returns OK.
        If (Me._case Is Nothing) Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
            Return
        End If
        Using relations As New FENRIZA.Court.Business.cRelatedCases(CourtGlobal.DataLayer.DataBase, CourtGlobal.DataLayer.Globals)
            Dim relation As FENRIZA.Court.Business.cRelatedCase = Nothing
            ' The relations are reloaded from the database here instead of reusing what was loaded
            ' when the form opened, so the reconciliation works against the stored rows as they
            ' are now.
            relations.Load(String.Format("SELECT {0} FROM {1} WHERE ParentCaseID = {2}", relations.GetCSVListofDBFields, relations.GetTableName, Me._case.CaseID))

            ' For example, if stored children 5, 9 and 12 exist and the existing grid holds 5 and
            ' 12, only the relation to child 9 gets Delete(False).
            For Each relation In relations
                If (Not Me.HasCaseBeenRelated(relation.ChildCaseID)) Then
                    relation.Delete(False)
                End If
            Next
            relation = Nothing

            For Each row As Infragistics.Win.UltraWinDataSource.UltraDataRow In Me.ExistingRelatedCasesUltraDataSource.Rows
                ' Rows with no matching stored relation come back as Nothing and are skipped.
                relation = relations.GetByChildCaseID(Convert.ToInt32(row.Item("CaseID")))
                If (Not relation Is Nothing) Then
                    relation.Relation = Convert.ToString(row.Item("Relationship"))
                End If
            Next
            relation = Nothing

            relation = Nothing
            ' Each new row becomes a relation under this parent, carrying whatever Relationship
            ' value the row holds.
            For Each row As Infragistics.Win.UltraWinDataSource.UltraDataRow In Me.NewRelatedCasesUltraDataSource.Rows
                relation = relations.Add
                relation.ParentCaseID = Me._case.CaseID
                relation.ChildCaseID = Convert.ToInt32(row.Item("CaseID"))
                relation.Relation = Convert.ToString(row.Item("Relationship"))
            Next
            relation = Nothing

            ' Save is called once, after the deletions, edits and additions have all been applied
            ' to the collection.
            relations.Save()
        End Using

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        ' Because every change before OK lives only in the grid data sources, cancelling discards
        ' all of them.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub CustomRelationshipToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomRelationshipToolStripMenuItem.Click
        ' This follows the same focus rule as Remove: the new grid is used only when it has focus,
        ' otherwise the existing grid.
        If (Me.NewRelatedCasesUltraGrid.Focused) Then
            Me.RetrieveCustomRelationsip(Me.NewRelatedCasesUltraGrid, Me.NewRelatedCasesUltraDataSource)
        Else
            Me.RetrieveCustomRelationsip(Me.ExistingRelationsUltraGrid, Me.ExistingRelatedCasesUltraDataSource)
        End If
    End Sub

#End Region

End Class
