' Shows the UCR records of one case in an editable grid and saves each change as soon as it is
' made. Setting CaseObject starts everything: it applies the user's rights, builds columns from
' the field defaults for table "tblCaseUCR", then rebuilds the rows. Each data row holds its
' cCaseUCR in UserData. RefreshRow copies field values into cells by matching column name, and
' AfterEdit copies them back the same way. The add and delete buttons change the record set and
' then rebuild every row from CaseUCRs.
Option Explicit On
Option Strict On
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court
Imports FENRIZA.Court.Business
Public Class ucUniformCaseReporting
    Inherits DradaNo.FENRIZABaseSingleUC

    ''' <summary>
    ''' Declared WithEvents and backing CaseObject; the two Leave handlers below save this object
    ''' directly.
    ''' </summary>
    Private WithEvents _case As Business.cCase = Nothing
    ''' <summary>
    ''' The setter runs the whole setup each time, so assigning a different case rebinds the grid
    ''' and reapplies rights.
    ''' </summary>
    Public Property CaseObject As Business.cCase
        Get
            Return _case
        End Get
        Set(value As Business.cCase)
            _case = value
            Me.ClassObject = _case
            Me.SetupDisplay()
        End Set
    End Property

    ''' <summary>
    ''' CaseObject is assigned after InitializeComponent so that the buttons and grid exist before
    ''' SetupDisplay touches them.
    ''' </summary>
    Public Sub New(pcase As Business.cCase)
        MyBase.New(pcase.ToBaseItem())

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.CaseObject = pcase
    End Sub


    Private Sub SetupDisplay()
        ' All three rights checks use the key "UniformCaseReporting", so this control's rights are
        ' separate from other case screens.
        Me.ReadOnly = CourtGlobal.CurrentUser.Rights.IsRightReadOnly("UniformCaseReporting")
        Me.btnAddRow.Enabled = CourtGlobal.CurrentUser.Rights.CanAdd("UniformCaseReporting")
        Me.btnDeleteRow.Enabled = CourtGlobal.CurrentUser.Rights.CanDelete("UniformCaseReporting")
        Me.btnPrint.Visible = False
        Me.toolsep1.Visible = False
        Me.SetupFgUsingFieldDefaults()
        Me.RefreshGrid()
    End Sub

    ''' <summary>
    ''' Columns are added in DisplayOrder, so the grid order follows the field default setup and not
    ''' the order of the collection.
    ''' </summary>
    Private Sub SetupFgUsingFieldDefaults()
        Dim fds As Business.cFieldDefaults = CourtGlobal.Globals.FieldDefaults_GetByTablename("tblCaseUCR")
        If fds IsNot Nothing AndAlso fds.Count > 0 Then
            Dim fdList As List(Of Business.cFieldDefault) = fds.OrderBy(Function(z) z.DisplayOrder).ToList
            If fdList IsNot Nothing AndAlso fdList.Count > 0 Then
                For Each fd As Business.cFieldDefault In fdList
                    ' Skipping names that already exist stops columns being duplicated when
                    ' CaseObject is set more than once.
                    If Not Me.fgUcr.Cols.Contains(fd.FieldName) Then
                        Dim c As C1.Win.C1FlexGrid.Column = Me.AddColumnForFieldDefault(fd)
                        ' Each field gets its own named style, so the combo items, type and format
                        ' set here apply only to that column.
                        Dim FDStyle As CellStyle = Me.fgUcr.Styles.Add(fd.FieldName)
                        If fd.FieldReadOnly Then FDStyle.ForeColor = Color.Gray
                        CourtGlobal.SetCellStyleComboItemsForFieldDefault(fd, FDStyle)
                        FDStyle.DataType = fd.GetFieldTypeDataType
                        FDStyle.Format = fd.FieldFormat
                        c.Style = FDStyle
                    End If
                Next
            End If
        End If
    End Sub

    Private Function AddColumnForFieldDefault(ByVal fd As Business.cFieldDefault) As C1.Win.C1FlexGrid.Column
        Dim c As C1.Win.C1FlexGrid.Column = Me.fgUcr.Cols.Add
        c.AllowEditing = Not fd.FieldReadOnly
        c.Visible = fd.FieldVisible
        c.Caption = fd.FieldQuestion
        c.Name = fd.FieldName
        c.DataType = fd.GetFieldTypeDataType
        c.Format = fd.FieldFormat
        Return c
    End Function

    ''' <summary>
    ''' UserData is cleared on every row, then the count drops to the fixed rows, which keeps the
    ''' header row.
    ''' </summary>
    Private Sub ClearGrid()
        'fix for crash - make sure the grid is not disposed before
        'doing anything with it.
        If Me.fgUcr Is Nothing OrElse Me.fgUcr.IsDisposed OrElse Me.fgUcr.Disposing Then Exit Sub

        For i As Integer = 0 To Me.fgUcr.Rows.Count - 1
            Me.fgUcr.Rows(i).UserData = Nothing
        Next
        Me.fgUcr.Rows.Count = Me.fgUcr.Rows.Fixed
    End Sub

    Private Sub BindData()
        ' With no records only the header rows remain, but the columns are still auto-sized.
        If Me.CaseObject.CaseUCRs IsNot Nothing AndAlso Me.CaseObject.CaseUCRs.Count > 0 Then
            For Each ucr As cCaseUCR In Me.CaseObject.CaseUCRs
                Dim r As Row = Me.fgUcr.Rows.Add
                r.UserData = ucr
                Me.RefreshRow(r)
            Next
        End If
        Me.fgUcr.AutoSizeCols()
    End Sub

    Private Sub RefreshGrid()
        Me.ClearGrid()
        Me.BindData()
    End Sub

    ''' <summary>
    ''' Returns Nothing when the cursor is on a fixed row or on a row without a cCaseUCR.
    ''' </summary>
    Private Function GetSelectedCaseUCR() As Business.cCaseUCR
        Dim ucr As Business.cCaseUCR = Nothing
        Dim rowIndex As Integer = Me.fgUcr.Row
        If rowIndex >= Me.fgUcr.Rows.Fixed AndAlso Not Me.fgUcr.Rows(rowIndex).UserData Is Nothing Then
            ucr = TryCast(Me.fgUcr.Rows(rowIndex).UserData, Business.cCaseUCR)
        End If
        Return ucr
    End Function
    Private Sub RefreshRow(ByVal row As Row)
        If Not row Is Nothing AndAlso Not row.UserData Is Nothing Then
            Dim crt As Business.cCaseUCR = TryCast(row.UserData, Business.cCaseUCR)
            If Not crt Is Nothing Then
                For Each col As Column In Me.fgUcr.Cols
                    ' Column 0 is never written, and columns with no matching field on the record
                    ' are left untouched.
                    If col.Index <> 0 AndAlso crt.FieldExists(col.Name) Then
                        ' A date equal to Date.MinValue counts as unset and shows as an empty cell
                        ' instead of the minimum date.
                        If col.DataType Is GetType(System.DateTime) AndAlso crt.FieldByName(col.Name).Equals(Date.MinValue) Then
                            row(col.Index) = Nothing
                        Else
                            row(col.Index) = crt.FieldByName(col.Name)
                        End If
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' The new record takes the case's judge and division, is stamped with the current time, and is
    ''' saved before the grid is rebuilt. The cursor then moves to the last row.
    ''' </summary>
    Private Sub AddCaseUcrRecord()
        Dim ucr As Business.cCaseUCR = Me.CaseObject.CaseUCRs.CreateNew
        ucr.JudgeID = Me.CaseObject.JudgeID
        ucr.DivisionID = Me.CaseObject.DivisionID
        ucr.EventDate = Date.Now
        ucr.Save()
        Me.RefreshGrid()
        Me.fgUcr.Row = fgUcr.Rows.Count - 1
    End Sub

    Private Sub DeleteCurrentCaseUcrRecord()
        Dim crt As Business.cCaseUCR = Me.GetSelectedCaseUCR()
        If crt IsNot Nothing Then
            ' After the delete the grid is rebuilt from CaseUCRs, so the removed record's row
            ' disappears.
            crt.Delete(True)
            Me.RefreshGrid()
        End If
    End Sub

    Private Sub btnAddRow_Click(sender As System.Object, e As System.EventArgs) Handles btnAddRow.Click
        Me.AddCaseUcrRecord()
    End Sub

    Private Sub btnDeleteRow_Click(sender As System.Object, e As System.EventArgs) Handles btnDeleteRow.Click
        'here is where we will check if we can delete something
        If Me.GetSelectedCaseUCR IsNot Nothing Then
            If MessageBox.Show("Are you sure you want to delete the selected UCR record?", "Delete UCR Record?", MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk) = DialogResult.Yes Then
                Me.DeleteCurrentCaseUcrRecord()
            End If
        Else
            MessageBox.Show("To delete a UCR record, please select a row from the grid before clicking on the delete button.", "Invalid UCR Record Selection!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Leaving this field saves the whole case, not a UCR record.
    ''' </summary>
    Private Sub cboStatusChangeReason_Leave(Sender As System.Object, e As System.EventArgs) Handles cboStatusChangeReason.Leave
        Me._case.Save()
    End Sub

    Private Sub cdbStatusDate_Leave(Sender As System.Object, e As System.EventArgs) Handles cdbStatusDate.Leave
        Me._case.Save()
    End Sub

    Private Sub fgUcr_AfterEdit(sender As System.Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgUcr.AfterEdit
        'fix for crash - make sure the grid is not disposed before
        'doing anything with it.
        If Me.fgUcr Is Nothing OrElse Me.fgUcr.IsDisposed OrElse Me.fgUcr.Disposing Then Exit Sub

        ' Edits on header rows or on indexes outside the row range are ignored.
        If e.Row >= Me.fgUcr.Rows.Fixed AndAlso e.Row < Me.fgUcr.Rows.Count Then
            Dim colName As String = Me.fgUcr.Cols(e.Col).Name
            Dim row As Row = Me.fgUcr.Rows(e.Row)
            If Not row Is Nothing AndAlso Not row.UserData Is Nothing Then
                Dim crt As Business.cCaseUCR = TryCast(row.UserData, Business.cCaseUCR)
                If Not crt Is Nothing Then
                    If crt.FieldExists(colName) Then
                        ' The cell value goes back to the field with the column's name, and the
                        ' record is saved after every single cell edit.
                        crt.FieldByName(colName) = row(e.Col)
                        crt.Save()
                    End If
                End If
            End If
        End If
    End Sub
End Class
