' Lists a case's notifications in a C1FlexGrid and shows the selected one in a ucNotification
' detail control docked in pnlNotification. Grid columns come from the field defaults for
' tblCaseNotification, sorted by DisplayOrder. Each data row keeps its cCaseNotification in
' UserData, and cells are filled by matching column names to field names. Assigning CaseObject
' saves the previous case and rebuilds the grid through RefreshGrid. RefreshFgNotification is a
' second reload path that sorts rows by CreateDate and greys out pending rows. Selecting a row
' assigns CaseNotification, and only the Comments cell can be edited; each edit is saved at once.
Option Explicit On
Option Infer Off
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business

Public Class ucNotifications
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC


#Region "Local variables"
    ''' <summary>
    ''' The current case. Its setter saves the outgoing case before replacing it, so unsaved changes
    ''' are not lost when the control switches cases.
    ''' </summary>
    Private WithEvents _case As cCase = Nothing
    Private _CaseNotification As cCaseNotification = Nothing  'variable used to store the Notification that is being shown in fg.
    ''' <summary>
    ''' Set only while LoadFgNotification is adding rows. AfterRowColChange and the pending-email
    ''' handlers check it and ignore the selection events that fire during the load.
    ''' </summary>
    Private _fgNotificationLoading As Boolean = False
    Private _fgNotificationDocsLoading As Boolean = False
    Private _imageControl As ucImageWithGrid = Nothing
    Private _sTableName As String = String.Empty
    Private _iID As Integer
    Private _dr As DataRow = Nothing
    Private _bNewRecord As Boolean = False
    Private _sTable As String = String.Empty
    ''' <summary>
    ''' Holds the party id most recently looked up in AddCaseNotification, and is overwritten on
    ''' each add.
    ''' </summary>
    Private _CasePartyID As Integer
    Private _isSaving As Boolean = False
    ''' <summary>
    ''' Detail control currently hosted in pnlNotification. LoadCaseNotification disposes it and
    ''' creates a new one each time CaseNotification is assigned.
    ''' </summary>
    Private _ucNotification As ucNotification = Nothing
#End Region

#Region "Constructors"

    ''' <summary>
    ''' The Pending style is registered before CaseObject is assigned, because that assignment runs
    ''' SetupDisplay and RefreshFgNotificationRow looks the style up by name.
    ''' </summary>
    Public Sub New(ByVal pCase As cCase)
        MyBase.New(pCase.CaseNotifications.ToBaseCollection)
        Me.InitializeComponent()
        Me.fgNotification.Styles.Add("Pending").ForeColor = Color.SlateGray
        Me.CaseObject = pCase
    End Sub

    ''' <summary>
    ''' Only stores the extra arguments. CaseObject is not assigned here, so SetupDisplay does not
    ''' run and the grid stays empty until the caller sets CaseObject.
    ''' </summary>
    Public Sub New(ByVal pCase As cCase, ByVal psTableName As String, ByVal piID As Integer, ByRef pdr As DataRow, Optional ByVal pbNewRecord As Boolean = False)
        MyBase.New(pCase.CaseNotifications.ToBaseCollection)
        Me.InitializeComponent()
        _sTableName = psTableName
        _iID = piID
        _dr = pdr
        _bNewRecord = pbNewRecord
    End Sub


#End Region

#Region "Public Properties"
    Public Property CaseObject() As cCase
        Get
            Return _case
        End Get
        Set(ByVal pCase As cCase)
            ' The save is skipped only on the first assignment, when no case is held. Assigning
            ' the same case again saves it and rebuilds the grid.
            If Not _case Is Nothing Then
                _case.Save()
            End If
            _case = pCase
            Call Me.SetupDisplay()
        End Set
    End Property

    Public Property CaseNotification() As cCaseNotification
        Get
            Return Me._CaseNotification
        End Get
        Set(ByVal value As cCaseNotification)
            ' Assigning Nothing just empties the detail panel, because LoadCaseNotification adds a
            ' control only for a non-null notification.
            _CaseNotification = value
            Me.LoadCaseNotification()
        End Set
    End Property
#End Region

#Region "Form Controls"

#Region "Display Subs for Form"
    Private Sub SetupDisplay()
        ' All three rights are checked against the single right name "Notification".
        Me.ReadOnly = CourtGlobal.CurrentUser.Rights.IsRightReadOnly("Notification")
        Me.btnAddRow.Enabled = CourtGlobal.CurrentUser.Rights.CanAdd("Notification")
        Me.btnDeleteRow.Enabled = CourtGlobal.CurrentUser.Rights.CanDelete("Notification")

        ' Columns must exist before RefreshGrid, because RefreshRow fills cells by column name.
        ' Columns already present are skipped, so calling this again adds no duplicates.
        Me.SetupFgUsingFieldDefaults()

        Me.RefreshGrid()
    End Sub

    Private Sub BindData()
        If CaseObject.CaseNotifications IsNot Nothing _
            AndAlso CaseObject.CaseNotifications.Count() > 0 Then
            For Each aCaseNotification As cCaseNotification In CaseObject.CaseNotifications
                Dim row As Row = Me.fgNotification.Rows.Add
                row.UserData = aCaseNotification
                RefreshRow(row)
            Next
        End If
        Me.fgNotification.AutoSizeCols()
        ' Moving to -1 first makes the move to row 1 a real row change, so AfterRowColChange fires
        ' and loads the first notification even if row 1 was already selected. With no
        ' notifications, the grid is left with no selection.
        Me.fgNotification.Row = -1
        If (CaseObject.CaseNotifications.Count() > 0) Then
            Me.fgNotification.Row = 1
        End If
    End Sub
    Private Sub RefreshGrid()
        ClearGrid()
        BindData()
    End Sub
    Private Sub ClearGrid()
        If Not Me.fgNotification Is Nothing AndAlso Not Me.fgNotification.IsDisposed AndAlso Not Me.fgNotification.Disposing Then
            ' UserData is cleared on every row, fixed rows included, before the row count is cut
            ' back to the fixed header rows.
            For i As Integer = 0 To Me.fgNotification.Rows.Count - 1
                Me.fgNotification.Rows(i).UserData = Nothing
            Next
            Me.fgNotification.Rows.Count = Me.fgNotification.Rows.Fixed
        End If
    End Sub
    Private Sub RefreshRow(ByVal row As Row)
        If Not row Is Nothing AndAlso Not row.UserData Is Nothing Then
            Dim CaseNotification As cCaseNotification = TryCast(row.UserData, cCaseNotification)
            If Not CaseNotification Is Nothing Then
                For Each col As C1.Win.C1FlexGrid.Column In Me.fgNotification.Cols
                    ' Column 0 is the row-header column (eNotificationDocCol.RowIndex) and is
                    ' never overwritten. Other columns are filled only when the notification has a
                    ' field with the same name.
                    If col.Index <> CInt(eNotificationDocCol.RowIndex) Then
                        If CaseNotification.FieldExists(col.Name) Then
                            row(col.Index) = CaseNotification.FieldByName(col.Name)
                        End If
                    End If
                Next
            End If
        End If
    End Sub
    Private Sub AddCaseNotification()
        Dim aDa As New DataAccess
        ' The new notification gets the case id, a party id from DataAccess, and the current time
        ' as its create, modify and sent dates. It is saved before the grid is rebuilt.
        Dim CaseNotification As cCaseNotification = CaseObject.CaseNotifications.CreateNew
        CaseNotification.CaseID = CaseObject.CaseID
        _CasePartyID = aDa.GetCasePartyID(CaseObject.CaseID)
        CaseNotification.CasePartyID = _CasePartyID
        CaseNotification.CreateDate = Date.Now
        CaseNotification.ModifyDate = Date.Now
        ' Because the sent date is set, the new record is not pending: it is not greyed out, and
        ' AfterRowColChange disables Delete for it.
        CaseNotification.NotificationSentDate = Date.Now
        CaseNotification.Save()
        Me.RefreshGrid()
        ' Selects the last grid row, on the expectation that the new notification is enumerated
        ' last by the collection.
        Me.fgNotification.Row = Me.fgNotification.Rows.Count - 1
    End Sub

    Private Function AddColumnForFieldDefault(ByVal fd As cFieldDefault) As Column
        Dim fgCol As Column = Me.fgNotification.Cols.Add
        ' A read-only field default makes the column non-editable, and BeforeEdit narrows editing
        ' further to the Comments column.
        fgCol.AllowEditing = Not fd.FieldReadOnly
        fgCol.Visible = fd.FieldVisible
        fgCol.Caption = fd.FieldQuestion
        fgCol.Name = fd.FieldName
        fgCol.DataType = fd.GetFieldTypeDataType
        fgCol.Format = fd.FieldFormat
        Return fgCol
    End Function

    Private Sub SetupFgUsingFieldDefaults()
        Dim FieldDefaults As cFieldDefaults = CourtGlobal.Globals.FieldDefaults_GetByTablename("tblCaseNotification")
        If Not FieldDefaults Is Nothing AndAlso FieldDefaults.Count > 0 Then
            ' DisplayOrder sets the column order from left to right. OrderBy is stable, so field
            ' defaults with equal order keep their original sequence.
            Dim FieldDefaultsList As List(Of cFieldDefault) = FieldDefaults.OrderBy(Function(z) z.DisplayOrder).ToList
            If Not FieldDefaultsList Is Nothing AndAlso FieldDefaultsList.Count > 0 Then
                For Each aFieldDefault As cFieldDefault In FieldDefaultsList
                    If Not Me.fgNotification.Cols.Contains(aFieldDefault.FieldName) Then
                        Dim fgCol As C1.Win.C1FlexGrid.Column = AddColumnForFieldDefault(aFieldDefault)
                        ' Each column gets its own style named after its field, carrying the data
                        ' type, format, any combo items, and grey text when read-only.
                        Dim cs As C1.Win.C1FlexGrid.CellStyle = Me.fgNotification.Styles.Add(aFieldDefault.FieldName)
                        If aFieldDefault.FieldReadOnly Then
                            cs.ForeColor = Color.Gray
                        End If
                        CourtGlobal.SetCellStyleComboItemsForFieldDefault(aFieldDefault, cs)
                        cs.DataType = aFieldDefault.GetFieldTypeDataType
                        cs.Format = aFieldDefault.FieldFormat
                        fgCol.Style = cs
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub LoadCaseNotification()
        Try
            ' Painting is frozen and layout suspended while the detail control is swapped. The
            ' Finally block restores both even if building the new ucNotification throws.
            CourtGlobal.FreezePainting(Me, True)
            Me.SuspendLayout()
            If Me.pnlNotification.Controls.Count > 0 Then
                Me.pnlNotification.Controls.Clear()
                If Me._ucNotification IsNot Nothing Then
                    Me._ucNotification.Dispose()
                End If
            End If

            If CaseNotification IsNot Nothing Then
                Me._ucNotification = New ucNotification(CaseNotification)
                Me._ucNotification.Dock = DockStyle.Fill
                Me.pnlNotification.Controls.Add(Me._ucNotification)
            End If

        Finally
            Me.ResumeLayout(True)
            CourtGlobal.FreezePainting(Me, False)
        End Try

    End Sub

#End Region

#Region "Form Level Events"
    ''' <summary>
    ''' Reacts to changes in the notification collection by rebuilding the grid with
    ''' RefreshFgNotification.
    ''' </summary>
    Private Sub UpdateNotificationControl(ByVal sender As System.Object, ByVal e As FENRIZA.SharedRemoting.BaseItemChangedEventArgs)
        Me.RefreshFgNotification()
    End Sub
#End Region

#End Region

#Region "Subs and Functions"


    Private Sub DisposeMyStuff()
        If Me.CaseObject IsNot Nothing Then
            ' Detaches this control's handlers from the case's notification collection so the
            ' collection no longer calls back into it.
            RemoveHandler Me.CaseObject.CaseNotifications.BaseItemChanged, AddressOf UpdateNotificationControl
            RemoveHandler Me.CaseObject.CaseNotifications.ChildChanged, AddressOf UpdateNotificationControl
        End If

        If Me.pnlNotification.Controls.Count > 0 Then
            Me.pnlNotification.Controls.Clear()
        End If

    End Sub
    Private Sub ClearRowsForFgCaseNotifications()
        If Me.fgNotification.Rows.Count > Me.fgNotification.Rows.Fixed Then
            ' Removes only the data rows and keeps the fixed header rows. Unlike ClearGrid, it
            ' leaves UserData as is on the rows it keeps.
            Me.fgNotification.Rows.RemoveRange(Me.fgNotification.Rows.Fixed, Me.fgNotification.Rows.Count - Me.fgNotification.Rows.Fixed)
        End If
    End Sub

    Private Sub LoadFgNotification()
        Try
            _fgNotificationLoading = True

            ' Rows are added in CreateDate order, not in the collection order that BindData uses.
            ' Because RefreshFgNotification sets CaseNotification to Nothing first, the
            ' notification with the earliest CreateDate becomes the one shown in the detail panel.
            For Each aCaseNotification As cCaseNotification In CaseObject.CaseNotifications.OrderBy(Function(x) x.CreateDate)
                Dim row As C1.Win.C1FlexGrid.Row = Me.fgNotification.Rows.Add
                row.UserData = aCaseNotification
                RefreshFgNotificationRow(row)
                If CaseNotification Is Nothing Then
                    CaseNotification = aCaseNotification


                End If
            Next

            SetNotificationDetailVisibility()
        Catch ex As Exception
            ' Errors are shown to the user rather than rethrown. The Finally block clears the
            ' loading flag so that later selection events are not ignored for good.
            CourtGlobal.ShowError(ex, "")
        Finally
            _fgNotificationLoading = False
        End Try
    End Sub

    Private Sub RefreshFgNotificationRow(ByVal row As Row)
        If Not row Is Nothing AndAlso Not row.UserData Is Nothing Then
            Dim aCaseNotification As cCaseNotification = TryCast(row.UserData, cCaseNotification)
            If Not aCaseNotification Is Nothing Then
                ' A sent date of Date.MinValue marks a notification as pending. Every cell in that
                ' row then gets the SlateGray Pending style.
                If (aCaseNotification.NotificationSentDate = Date.MinValue) Then
                    For Each fgCol As C1.Win.C1FlexGrid.Column In Me.fgNotification.Cols
                        Dim CellStyle As C1.Win.C1FlexGrid.CellStyle = Me.fgNotification.Styles.Item("Pending")
                        Me.fgNotification.SetCellStyle(row.Index, fgCol.Index, CellStyle)
                    Next
                End If
            End If
        End If
    End Sub
    Public Sub RefreshFgNotification()
        ' Clearing CaseNotification first also empties the detail panel. It lets
        ' LoadFgNotification pick the first loaded row as the new current notification.
        CaseNotification = Nothing
        ClearRowsForFgCaseNotifications()
        LoadFgNotification()
    End Sub

    Private Sub SetNotificationDetailVisibility()
        ' With one fixed row and Rows.Count = 1 there are no data rows, so bVisible is False and
        ' the detail panel is hidden. With Rows.Count = 2 it is shown.
        Dim bVisible As Boolean = Me.fgNotification.Rows.Count > Me.fgNotification.Rows.Fixed
        Me.pnlNotification.Visible = bVisible
    End Sub



#End Region

#Region "Form Controls"

#Region "Display Subs for Form"

#End Region

#Region "Form Level Events"

    Private Sub fgNotification_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgNotification.AfterRowColChange
        If Me._fgNotificationLoading Then
            Exit Sub
        End If

        ' Values above 0 skip the header row. Values below Rows.Count guard against a selection
        ' left over after rows were removed.
        Dim nRowSel As Integer = CInt(Me.fgNotification.RowSel)
        If nRowSel > 0 AndAlso nRowSel < Me.fgNotification.Rows.Count Then
            ' A null argument lets the handler be called directly. Otherwise the detail is
            ' reloaded only when the row changes, not when the cursor moves between columns in the
            ' same row.
            If (e Is Nothing OrElse e.NewRange.r1 <> e.OldRange.r1) Then
                Dim row As Row = Me.fgNotification.Rows(nRowSel)
                If Not row Is Nothing Then
                    Me.CaseNotification = TryCast(row.UserData, cCaseNotification)
                    If Not Me.CaseNotification Is Nothing Then
                        ' Delete stays enabled only while the sent date is the default DateTime,
                        ' the same value that marks a row as pending, and the user has delete
                        ' rights, as checked in SetupDisplay.
                        Me.btnDeleteRow.Enabled = CourtGlobal.CurrentUser.Rights.CanDelete("Notification") AndAlso Me.CaseNotification.NotificationSentDate = New DateTime
                        ' The subject line of the detail control is shown only for notifications
                        ' whose NotificationType is 2.
                        Me._ucNotification.ShowSubject = Me.CaseNotification.NotificationType = 2
                    End If
                End If
            End If
        End If
    End Sub
#Region "Send Email Notification"
    Private Sub btnSendPendingNotification_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me._fgNotificationLoading Then
            Exit Sub
        End If

        If MessageBox.Show("Are you sure you want to send the pending email?", "Send Pending Email", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            ' After confirmation, the selected row's notification is assigned and the grid is
            ' reloaded. The reload resets the selection to the earliest notification.
            Dim nRowSel As Integer = Me.fgNotification.RowSel
            If nRowSel > 0 AndAlso nRowSel < Me.fgNotification.Rows.Count Then
                Dim row As Row = Me.fgNotification.Rows(nRowSel)
                If Not row Is Nothing Then
                    Me.CaseNotification = TryCast(row.UserData, cCaseNotification)
                    Me.RefreshFgNotification()
                End If
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Attempts to delete a cCaseNotification from the DataAccess layer.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DeleteCurrentCaseNotificationRecord()

        ' The target is the grid's current row, read through GetSelectedCaseNotification, and the
        ' grid is rebuilt after the delete.
        Dim cn As cCaseNotification = GetSelectedCaseNotification()
        If Not cn Is Nothing Then
            cn.Delete(True)
            Me.RefreshGrid()
        End If

    End Sub

    Private Function GetSelectedCaseNotification() As cCaseNotification
        Dim nCaseNotificationToDelete As cCaseNotification = Nothing

        Dim incrementingIndex As Integer = Me.fgNotification.Row
        ' A row index below Rows.Fixed, such as -1 when nothing is selected, or a row with no
        ' UserData, returns Nothing. Callers treat that as no selection.
        If incrementingIndex >= Me.fgNotification.Rows.Fixed AndAlso Not Me.fgNotification.Rows(incrementingIndex).UserData Is Nothing Then
            nCaseNotificationToDelete = TryCast(Me.fgNotification.Rows(incrementingIndex).UserData, cCaseNotification)
        End If

        Return nCaseNotificationToDelete
    End Function

    Private Sub btnCancelPendingNotification_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me._fgNotificationLoading Then
            Exit Sub
        End If

        If MessageBox.Show("Are you sure you want to cancel the pending email?", "Cancel Pending Email", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            Dim nRowSel As Integer = Me.fgNotification.RowSel
            If nRowSel > 0 AndAlso nRowSel < Me.fgNotification.Rows.Count Then
                Dim row As Row = Me.fgNotification.Rows(nRowSel)
                If Not row Is Nothing Then
                    Me.CaseNotification = TryCast(row.UserData, cCaseNotification)
                    ' The notification is deleted right after the confirmation, and the grid is
                    ' then reloaded through RefreshFgNotification.
                    Me.CaseNotification.Delete(True)
                    Me.RefreshFgNotification()
                End If
            End If

        End If
    End Sub


#Region "Notification Grid Control Panel"
    ''' <summary>
    ''' Adds a new cCaseNotification to the current case.
    ''' </summary>
    ''' <param name="sender">Sender object</param>
    ''' <param name="e">EventArguments object</param>
    ''' <remarks></remarks>
    Private Sub btnAddRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddRow.Click
        Call AddCaseNotification()
    End Sub

    ''' <summary>
    ''' Attempt to delete the selected cCaseNotification
    ''' </summary>
    ''' <param name="sender">Sender object</param>
    ''' <param name="e">EventArguments object</param>
    ''' <remarks></remarks>
    Private Sub btnDeleteRow_Click(sender As System.Object, e As System.EventArgs) Handles btnDeleteRow.Click
        ' A missing selection is reported to the user, and the delete confirmation is shown only
        ' when a notification is selected.
        If GetSelectedCaseNotification() Is Nothing Then
            MessageBox.Show("To delete a Notification record, please select a row from the grid before clicking on the delete button.", _
                            "Invalid Notification Record Selection!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            If MessageBox.Show("Are you sure you want to delete the selected Notification record?", "Delete Notification Record?", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = System.Windows.Forms.DialogResult.Yes Then
                DeleteCurrentCaseNotificationRecord()
            End If
        End If
    End Sub
#End Region

    '--------------------------------------------------------------------------
    ' useful when a user clicks into the cell.
    '--------------------------------------------------------------------------
    Private Sub fgNotification_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgNotification.AfterEdit

        ' Checks that the grid is still alive and that the edited row is a data row before
        ' touching its UserData.
        If Not Me.fgNotification Is Nothing AndAlso Not Me.fgNotification.IsDisposed AndAlso Not Me.fgNotification.Disposing AndAlso e.Row >= Me.fgNotification.Rows.Fixed AndAlso e.Row < Me.fgNotification.Rows.Count Then
            Dim fieldName As String = Me.fgNotification.Cols(e.Col).Name
            Dim row As Row = Me.fgNotification.Rows(e.Row)
            If Not row Is Nothing AndAlso Not row.UserData Is Nothing Then
                Dim aCaseNotification As cCaseNotification = TryCast(row.UserData, cCaseNotification)
                If Not aCaseNotification Is Nothing Then
                    If aCaseNotification.FieldExists(fieldName) Then
                        ' The edited cell value is written back to the field with the same name as
                        ' the column and saved at once, so each edit makes its own save call.
                        aCaseNotification.FieldByName(fieldName) = row.Item(e.Col)
                        aCaseNotification.Save()
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub fgNotification_BeforeEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgNotification.BeforeEdit

        If Not Me.fgNotification Is Nothing AndAlso Not Me.fgNotification.IsDisposed AndAlso Not Me.fgNotification.Disposing AndAlso e.Row >= Me.fgNotification.Rows.Fixed AndAlso e.Row < Me.fgNotification.Rows.Count Then
            ' Among data rows, any column other than Comments has its edit cancelled, whatever
            ' that column's AllowEditing setting is.
            If Me.fgNotification.Cols(e.Col).Name <> "Comments" Then
                e.Cancel = True
            End If
        End If


    End Sub

#End Region

#End Region

#Region "Structure"
    ''' <summary>
    ''' Column positions for the grid. Only RowIndex is read, in RefreshRow, to skip the header
    ''' column.
    ''' </summary>
    Private Enum eNotificationDocCol
        RowIndex = 0
        ID = 1
        PageCount = 2
        Source = 3
    End Enum
#End Region

End Class
