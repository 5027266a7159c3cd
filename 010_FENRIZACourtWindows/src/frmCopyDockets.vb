' Copies the dockets a user ticks from one source case into one or more target cases. The
' constructor shows the target case numbers in a label and binds the source cases to the combo box
' while the loading flag is set. On Load, the selection is moved to the first case, which sets
' FromCase and fills the grid. Each grid row keeps its docket ID in UserData and a "Select" check
' cell, and the header checkbox and row edits keep each other in step through shared flags. OK
' gathers the ticked IDs and hands them with the target list to FromCase.CopyDockets.
Imports FENRIZA.Court.Business
Imports C1.Win.C1FlexGrid
Imports System.Text
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business.LocalTypeLoader
Public Class frmCopyDockets

#Region "Fields"

    ''' <summary>
    ''' Starts True so selection events raised while the combo box is being bound are ignored until
    ''' LoadcboFromCases clears it.
    ''' </summary>
    Private _loading As Boolean = True
    ''' <summary>
    ''' _allDockets mirrors the header checkbox. _unCheckAllDockets decides whether unticking the
    ''' header also clears every row. SelectDocket resets it so that unticking the header because of
    ''' a row edit leaves the other rows alone.
    ''' </summary>
    Private _allDockets As Boolean
    Private _unCheckAllDockets As Boolean
    ''' <summary>
    ''' Reused on every OK click and cleared first, so an earlier attempt leaves no stale IDs.
    ''' </summary>
    Private _selectedDockets As List(Of Integer) = New List(Of Integer)

    Private _fromCase As cCase
    Private _fromCases As List(Of cCase) = Nothing
    Private _toCases As List(Of cCase) = Nothing

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Used only by the designer; callers go through the constructor that takes both case lists.
    ''' </summary>
    Private Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        CourtGlobal.SetGridColors(fgDockets, "")

    End Sub

    Public Sub New(ByVal toCaseList As List(Of cCase), ByVal fromCaseList As List(Of cCase))
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If toCaseList.Count = 1 Then
            lblCaseToStyle.Text = String.Format("Case# {0}{1}{2}", toCaseList.Item(0).CaseNumber, vbCrLf, toCaseList.Item(0).CaseStyle)
        Else
            Dim caseNumbers As StringBuilder = New StringBuilder
            For Each editCase As cCase In toCaseList
                caseNumbers.AppendFormat( _
                    "{0}{1}", _
                    IIf(caseNumbers.Length > 0, ", ", ""), _
                    editCase.CaseNumber)
            Next
            lblCaseToStyle.Text = String.Format("Case#'s {0}", caseNumbers.ToString)
        End If
        _fromCases = fromCaseList
        _toCases = toCaseList
        LoadcboFromCases()
    End Sub

#End Region

#Region "Properties"

    Public Property FromCase() As cCase
        Get
            Return _fromCase
        End Get
        Set(ByVal value As cCase)
            _fromCase = value
        End Set
    End Property

#End Region

#Region "Methods"

    ''' <summary>
    ''' Binding the DataSource can raise SelectedIndexChanged; the flag keeps
    ''' LoadDocketsForSelectedCase from loading dockets at this point.
    ''' </summary>
    Private Sub LoadcboFromCases()
        _loading = True
        Me.cboOpenCases.DataSource = _fromCases
        _loading = False
    End Sub

    Private Sub SelectAllDocketsOrClear(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDockets.CheckedChanged
        If Not _loading Then
            If chkDockets.Checked Then
                _allDockets = True
                _unCheckAllDockets = True
            Else
                _allDockets = False
            End If

            ' Row 0 is the fixed header, so the work is skipped when there are no data rows, and
            ' the loops start at 1.
            If fgDockets.Rows.Count > fgDockets.Rows.Fixed Then
                If chkDockets.Checked Then
                    For n As Integer = 1 To fgDockets.Rows.Count - 1
                        fgDockets.Rows(n).Item("Select") = True
                    Next
                Else
                    ' This stays False after a row edit has unticked the header, so the remaining
                    ' ticks survive.
                    If _unCheckAllDockets Then
                        For n As Integer = 1 To fgDockets.Rows.Count - 1
                            fgDockets.Rows(n).Item("Select") = False
                        Next
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub LoadDockets()

        ' Keeps only the header row, dropping the previous case's dockets.
        fgDockets.Rows.Count = 1

        If FromCase IsNot Nothing Then
            ' Sorted in place before reading, so the grid rows follow date and sequence order.
            FromCase.CaseDockets.SortByDateSequence()

            Dim t As Row
            Dim docket As cCaseDocket
            Dim img As Image

            Dim currentRowIndex As Integer = 0

            For currentRowIndex = 0 To FromCase.CaseDockets.Count() - 1
                docket = FromCase.CaseDockets.Items(currentRowIndex)
                t = fgDockets.Rows.Add
                ' btnOk_Click reads this ID back to build the list to copy.
                t.UserData = docket.CaseDocketID
                img = ItemImage(docket)
                If img IsNot Nothing Then
                    fgDockets.SetCellImage(t.Index, 1, img)
                End If
                t.Item("DocketDate") = docket.DocketDate.ToShortDateString
                t.Item("DocketText") = docket.DocketText
            Next

            ' Reapplies the header checkbox to the new rows; if it is ticked, every freshly loaded
            ' docket starts ticked.
            SelectAllDocketsOrClear(Me, System.EventArgs.Empty)
        End If
    End Sub

    Private Function ItemImage(ByVal docket As cCaseDocket) As Image
        If docket Is Nothing Then
            Return Nothing
        End If

        ' A count of -1 always gets the pending image. Otherwise a recorded eRecord on the first
        ' document overrides the document or auto-docket image. For example, DocumentCount 2 with
        ' SourceTableID 5 gives documentauto, but a RecordDate on that eRecord switches it to
        ' RecordedDocument.
        Dim img As Image = Nothing
        If docket.DocumentCount = -1 Then
            img = My.Resources.pending_final_doc_16
        Else
            If docket.DocumentCount > 0 AndAlso docket.SourceTableID > 0 Then
                img = My.Resources.documentauto_Coop_16
            ElseIf docket.DocumentCount > 0 Then
                img = My.Resources.Document_Coop_16
            ElseIf docket.SourceTableID > 0 Then
                img = My.Resources.autodocket_Coop_16
            End If

            'Test if eRecord
            If docket.DocumentCount > 0 AndAlso docket.Documents(0).Count > 0 AndAlso docket.Documents(0).Items(0).eRecordID > 0 Then
                Dim ReturnedeRecord As ceRecord = Nothing
                'eRecords should only have one document
                ReturnedeRecord = docket.Documents(0).Items(0).eRecord
                If ReturnedeRecord IsNot Nothing Then

                    ' A record date takes priority over a submission date; with neither set, the
                    ' earlier choice stays.
                    If ReturnedeRecord.RecordDate > Date.MinValue Then
                        img = My.Resources.RecordedDocument_16
                    ElseIf ReturnedeRecord.DateSubmitted > DateTime.MinValue Then
                        img = My.Resources.RecordedDocument_Submitted_16
                    End If
                End If
            End If

        End If

        Return img
    End Function

    Private Sub SelectDocket(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgDockets.AfterEdit
        Dim SelectedRow As Row = fgDockets.Rows.Item(e.Row)

        ' Clears _unCheckAllDockets before unticking the header, so the CheckedChanged handler
        ' does not clear every row.
        If _allDockets Then
            _unCheckAllDockets = False
            _allDockets = False
            chkDockets.Checked = False
        Else
            chkDockets.Checked = False
        End If

        Dim allDocketsSelected As Boolean = False

        ' Stops at the first unticked row. With rows ticked, ticked, unticked, the loop leaves
        ' False at row 3. With no data rows it stays False.
        For n As Integer = 1 To fgDockets.Rows.Count - 1
            If Convert.ToBoolean(fgDockets.Rows.Item(n).Item("Select")) Then
                allDocketsSelected = True
            Else
                allDocketsSelected = False
                Exit For
            End If
        Next
        ' Ticking the header here runs SelectAllDocketsOrClear, which only re-ticks rows that are
        ' already ticked.
        chkDockets.Checked = allDocketsSelected
    End Sub

    Private Sub LoadDocketsForSelectedCase(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOpenCases.SelectedIndexChanged
        If Not _loading Then
            If cboOpenCases.SelectedItem IsNot Nothing Then
                FromCase = TryCast(cboOpenCases.SelectedItem, cCase)
            Else
                FromCase = Nothing
            End If

            LoadDockets()
        End If
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' The buttons and wait cursor are locked during the copy and restored in Finally on both
        ' success and failure.
        btnOk.Enabled = False
        btnCancel.Enabled = False
        Application.UseWaitCursor = True

        _selectedDockets.Clear()
        Dim currentRow As Row
        For n As Integer = 1 To Me.fgDockets.Rows.Count - 1
            currentRow = fgDockets.Rows.Item(n)
            If FENRIZALib.Conversion.CBoolFromObj(currentRow.Item("Select")) Then
                _selectedDockets.Add(Convert.ToInt32(currentRow.UserData))
            End If
        Next

        ' A failed copy is logged and shown; the dialog stays open without an OK result.
        Try
            ' Only a copy that succeeds reaches the OK result below.
            FromCase.CopyDockets(_selectedDockets, _toCases)
        Catch ex As Exception
            CourtGlobal.LogMessage(ex.Message, ex, TraceEventType.Error, False)
            MessageBox.Show(Me, ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        Finally
            btnOk.Enabled = True
            btnCancel.Enabled = True
            Application.UseWaitCursor = False
        End Try

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmCopyDockets_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Releases the case references when the form is disposed.
        _fromCase = Nothing
        _fromCases = Nothing
        _toCases = Nothing
    End Sub

    Private Sub frmCopyDockets_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub

#End Region

    Private Sub frmCopyDockets_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Setting -1 and then 0 makes sure SelectedIndexChanged fires even if binding already
        ' selected index 0, because setting the same index does not raise the event.
        cboOpenCases.SelectedIndex = -1
        cboOpenCases.SelectedIndex = 0
    End Sub
End Class
