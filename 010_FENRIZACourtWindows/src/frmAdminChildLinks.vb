Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports C1.Win.C1FlexGrid
Imports FENRIZALib
Imports FENRIZA.DradaNo
Imports System.Windows.Forms
Imports System


''' <summary>
''' Lists every item of _DisplayCollection with a checkbox in column 0. On OK, checked rows become
''' join records tied to _ParentItem and unchecked rows lose theirs.
''' </summary>
Public Class frmAdminChildLinks
    Inherits FENRIZAForm
    Private _ParentItem As FENRIZABaseClassItem = Nothing
    Private _DisplayCollection As IPTGBaseClassCollection = Nothing
    Private _JoinCollection As IPTGBaseClassCollection = Nothing
    Private _DisplayField As String = String.Empty
    Private _ValueField As String = String.Empty

    ''' <summary>
    ''' DisplayField is the text shown in column 1. ValueField is the join field that holds a
    ''' display item's ID.
    ''' </summary>
    Public Sub New(ByRef ParentItem As FENRIZABaseClassItem, ByRef DisplayCollection As IPTGBaseClassCollection, ByRef JoinCollection As IPTGBaseClassCollection, ByVal DisplayField As String, ByVal ValueField As String)
        'This call is required by the Windows Form Designer
        InitializeComponent()

        'Add any initialization after the InitializeComponent call.
        _ParentItem = ParentItem
        _DisplayCollection = DisplayCollection
        _JoinCollection = JoinCollection
        _DisplayField = DisplayField
        _ValueField = ValueField

    End Sub

    Private Sub frmAdminChildLinks_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'This should load the fg with the information needed
        'we know that we will use the _DisplayCollection's value field..displayfield
        'we need to query the join collection to see which ones are checked.


        _DisplayCollection.Sort(_DisplayField)


        ' Row 0 is the fixed header row. Its column 1 shows the field question for _ValueField in
        ' the join table.
        Dim r As Row = fg.Rows(0)
        r.Item(1) = CType(CourtGlobal.Globals.FieldDefaults_GetByFieldNameFieldTableName(_ValueField, _JoinCollection.GetTableName), Business.cBaseFieldDefault).FieldQuestion


        For Each IPTGBI As IPTGBaseClassItem In _DisplayCollection.InnerList
            r = fg.Rows.Add()
            r.Item(1) = IPTGBI.FieldByName(_DisplayField)
            ' The display item's ID is kept here so OK can write it into new join records.
            r.UserData = IPTGBI.ID
            For Each IPTGBI2 As IPTGBaseClassItem In _JoinCollection.InnerList
                ' The parent key field is the parent table name without its first three characters
                ' plus "ID", so "tblCourtType" gives "CourtTypeID".
                If CInt(IPTGBI2.FieldByName("" & _ParentItem.GetTableName.Substring(3) & "ID")) = CInt(_ParentItem.FieldByName("" & _ParentItem.GetTableName.Substring(3) & "ID")) AndAlso IPTGBI.ID = CInt(IPTGBI2.FieldByName(_ValueField)) Then
                    r.Item(0) = True
                    Exit For
                End If
            Next
        Next


    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'We need to save every record in the _JoinCollection that is masking true with the _ParentItem.ID and the ID of the item with the same value..displayfield is in here and is checked

        Dim blnExists As Boolean = False
        For Each r As C1.Win.C1FlexGrid.Row In fg.Rows
            If r.Index >= fg.Rows.Fixed Then
                If CBoolFromObj(r.Item(0)) Then
                    'Add item to join table
                    For Each PTGBI As FENRIZABaseClassItem In _JoinCollection.InnerList
                        ' The row is matched back to its display item by the text in column 1, not
                        ' by UserData.
                        If CIntFromObj(PTGBI.FieldByName(String.Format("{0}ID", _ParentItem.GetTableName.Substring(3)))) = _ParentItem.ID AndAlso PTGBI.FieldByName(_ValueField).Equals(_DisplayCollection.GetItemByFieldValue(_DisplayField, r.Item(1)).FieldByName(_ValueField)) Then
                            blnExists = True
                            ' An existing link is reused rather than duplicated. Only
                            ' tblCourtTypeFee records are set active again.
                            Select Case PTGBI.GetTableName
                                Case "tblCourtTypeFee"
                                    Using ctf As cCourtTypeFee = CType(PTGBI, cCourtTypeFee)
                                        ctf.Active = True
                                    End Using
                                Case Else

                            End Select
                            Exit For
                        End If
                    Next
                    If blnExists = False Then
                        ' No link was found, so a new join record gets the parent key and the
                        ' row's ID.
                        Dim newItem As FENRIZABaseClassItem = _JoinCollection.CreateNewSingleItem(True)
                        newItem.FieldByName("" & _ParentItem.GetTableName.Substring(3) & "ID") = _ParentItem.FieldByName("" & _ParentItem.GetTableName.Substring(3) & "ID")
                        newItem.FieldByName(_ValueField) = CInt(r.UserData)
                        Select Case newItem.GetTableName
                            Case "tblCourtTypeFee"
                                Using ctf As cCourtTypeFee = CType(newItem, cCourtTypeFee)
                                    ctf.Active = True
                                End Using
                            Case Else

                        End Select
                    End If
                    ' The flag is declared once outside the loop, so it is reset before the next
                    ' row.
                    blnExists = False
                Else
                    'Check if item exists in join table to delete it
                    For Each PTGBI As FENRIZABaseClassItem In _JoinCollection.InnerList
                        If CIntFromObj(PTGBI.FieldByName(String.Format("{0}ID", _ParentItem.GetTableName.Substring(3)))) = _ParentItem.ID AndAlso PTGBI.FieldByName(_ValueField).Equals(_DisplayCollection.GetItemByFieldValue(_DisplayField, r.Item(1)).FieldByName(_ValueField)) Then
                            ' Every matching join record is flagged. Nothing is removed until Save
                            ' runs.
                            PTGBI.IsDeleted = True
                        End If
                    Next
                End If
            End If
        Next
        ' All additions, reactivations and deletions are written by this single Save after the
        ' loop. The linked items' global list loads anew, so their lists (a court type's fees) show the change.
        _JoinCollection.Save()
        CourtGlobal.Globals.ClearGlobals(_DisplayCollection.GetTableName)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub fg_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.AfterEdit

    End Sub

    ''' <summary>
    ''' This only changes the grid. Nothing is saved until OK.
    ''' </summary>
    Private Sub chkSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSelectAll.Click
        Dim r As C1.Win.C1FlexGrid.Row

        If chkSelectAll.Checked Then
            For Each r In fg.Rows
                ' The fixed header row is skipped.
                If r.Index >= fg.Rows.Fixed Then
                    r(0) = True
                End If
            Next
            chkSelectAll.Text = "Deselect All"
        Else
            For Each r In fg.Rows
                If r.Index >= fg.Rows.Fixed Then
                    r(0) = False
                End If
            Next
            chkSelectAll.Text = "Select All"
        End If

    End Sub
End Class
