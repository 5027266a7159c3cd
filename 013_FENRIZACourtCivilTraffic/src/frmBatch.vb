' Shows a dialog for choosing civil-traffic batches by agency and date range, in one of two modes
' set by the constructor. In grid mode the search fills a grid, and double-clicking a row that is
' neither complete nor checked out stores it in Batch. In no-grid mode the search stores every
' matching batch in Batches and closes at once. Both paths end with DialogResult OK, which callers
' should check before reading the matching property. On load in no-grid mode the grid is hidden
' and the form shrinks to its top panel.
Option Strict On
Option Explicit On

Imports FENRIZA.Court.Business

Public Class frmBatch

#Region "Private Members"

    ''' <summary>
    ''' Defaults to grid mode. The overloaded constructor sets it after Me.New(), so it is settled
    ''' before the Load handler reads it.
    ''' </summary>
    Private _showGrid As Boolean = True
    ''' <summary>
    ''' Stays Nothing unless a row is accepted by the double-click handler.
    ''' </summary>
    Private _batch As cBatch
    ''' <summary>
    ''' Filled only by the no-grid search path.
    ''' </summary>
    Private _batches As cBatchs

#End Region

#Region "Constructors"

    Public Sub New()
        InitializeComponent()
        SetupDisplay()
    End Sub

    Public Sub New(ByVal showGrid As Boolean)
        Me.New()
        _showGrid = showGrid
    End Sub

#End Region

#Region "public properties"

    Public ReadOnly Property Batch() As cBatch
        Get
            Return _batch
        End Get
    End Property

    Public ReadOnly Property Batches() As cBatchs
        Get
            Return _batches

        End Get
    End Property

#End Region

    Private Sub SetupDisplay()
        Me.cboAgency.DropDownWidth = 25
        Me.cboAgency.DataSource = bCitation.GetAgencies()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) _
        Handles btnSearch.Click

        If _showGrid Then
            BindData()
        Else
            Dim agencyList As String = String.Empty

            ' "ALL" replaces a party code when every agency is wanted. Otherwise the selected item
            ' must be a cPartyAgency or the cast throws.
            If chkAll.Checked Then
                agencyList = "ALL"
            Else
                agencyList = CType(Me.cboAgency.SelectedItem, cPartyAgency).PartyCode
            End If

            _batches = bCitation.GetBatchesForAgency( _
                                            agencyList, _
                                            Me.dtFromDate.Value, _
                                            Me.dtToDate.Value)

            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    Private Sub BindData()

        Dim row As C1.Win.C1FlexGrid.Row

        Me.Cursor = Cursors.WaitCursor

        Dim agencyList As String = String.Empty

        If chkAll.Checked Then
            agencyList = "ALL"
        Else
            agencyList = CType(Me.cboAgency.SelectedItem, cPartyAgency).PartyCode
        End If

        Using batches As cBatchs = _
                bCitation.GetBatchesForAgency( _
                    agencyList, _
                    Me.dtFromDate.Value, _
                    Me.dtToDate.Value)

            ' This check runs before the grid is cleared, so an empty search leaves the previous
            ' results visible.
            If batches.Count() = 0 Then
                Me.Cursor = Cursors.Default
                MessageBox.Show("There were no batches found for the date range specified", "0 Batches Found.", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' Keeps only the header row, so each search replaces the rows rather than appending to
            ' them.
            Me.cg.Rows.Count = 1
            For Each batch As cBatch In batches
                row = cg.Rows.Add
                ' The batch object is kept on the row so the double-click handler can read it
                ' back.
                row.UserData = batch
                row.Item("batchid") = batch.BatchID
                row.Item("sequence") = batch.Sequence
                row.Item("createdate") = batch.CreateDate
                row.Item("agency") = batch.Agency
                row.Item("Count") = batch.CitationCount()
                row.Item("Remaining") = batch.CitationCountNotComplete(0)
                ' DateTime.MinValue marks a batch that has no scan completion, and its upload cell
                ' is left blank.
                If batch.ScanCompleteDate > DateTime.MinValue Then
                    row.Item("uploaddate") = batch.ScanCompleteDate
                Else
                    row.Item("uploaddate") = Nothing
                End If
            Next
        End Using

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub cg_MouseDoubleClick(ByVal sender As Object, _
                                    ByVal e As System.Windows.Forms.MouseEventArgs) Handles cg.MouseDoubleClick
        ' Row 0 is the header, so only data rows are considered.
        If cg.RowSel > 0 Then
            ' The Remaining cell is compared as text: a batch with no incomplete citations shows
            ' "0" and is refused.
            If cg.Rows(cg.RowSel).Item("Remaining").ToString = "0" Then
                MessageBox.Show("This batch is complete, please choose another.", "Batch Completed", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                If CType(cg.Rows(cg.RowSel).UserData, cBatch).IsCheckedOut() Then
                    MessageBox.Show("This batch is checked out, please choose another.", "Batch Completed", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    _batch = CType(cg.Rows(cg.RowSel).UserData, cBatch)
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
            End If
        End If
    End Sub

    Private Sub chkAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Me.cboAgency.Enabled = Not chkAll.Checked
    End Sub

    Private Sub frmBatch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not _showGrid Then
            cg.Visible = False
            ' Leaves 10 pixels below the search panel once the grid is hidden.
            Me.Height = (scMain.Panel1.Height + 10)
        End If
    End Sub

End Class
