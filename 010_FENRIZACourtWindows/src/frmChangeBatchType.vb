''' <summary>
''' A dialog that lets the user pick a scan batch type and one of that type's queue types, and
''' exposes the chosen IDs through NewBatchType and NewQueueType. On load, the type combo is filled
''' from the global batch type list, and NewBatchType is set to the first type's ID. Each time
''' NewBatchType is set, the queue combo is rebuilt from that type's queues, or cleared and disabled
''' when there are none. Selection changes in either combo feed the two properties. OK closes the
''' dialog with DialogResult.OK only when both IDs are positive and the user confirms the change.
''' </summary>
Public Class frmChangeBatchType

    Private _batchtype As Integer
    Private _NewQueueType As Integer

    Public Sub New()
        _batchtype = 0
        ' Both IDs start at 0, which ValidData treats as "nothing selected".
        NewQueueType = 0
        InitializeComponent()
    End Sub

    Public Property NewBatchType() As Integer
        Set(ByVal value As Integer)
            _batchtype = value
            ' Reloading here keeps the queue list tied to the current batch type, whether it is
            ' set by the Load handler, by the type combo or by a caller.
            LoadQueueCombo()
        End Set
        Get
            Return _batchtype
        End Get
    End Property

    Public Property NewQueueType() As Integer
        Set(ByVal value As Integer)
            _NewQueueType = value
        End Set
        Get
            Return _NewQueueType
        End Get
    End Property

    Private Sub LoadTypeCombo()
        Dim list As New List(Of Business.cComboItem)
        Dim item As Business.cComboItem = Nothing

        ' Sorts the shared global collection itself by description, so both the combo order and
        ' Items(0) in the Load handler follow description order.
        CourtGlobal.Globals.ScanBatchTypes.Sort("ScanBatchTypeDescription")
        For Each value As Business.cScanBatchType In CourtGlobal.Globals.ScanBatchTypes
            item = New Business.cComboItem(value.ScanBatchTypeDescription, value.ID)
            list.Add(item)
        Next
        item = Nothing

        With cboType
            .DisplayMember = "Display"
            .ValueMember = "Value"
            .DataSource = list
        End With
    End Sub

    Private Sub LoadQueueCombo()
        ' Queues are listed only when the ID exists in the global collection and that type has at
        ' least one queue. For example, an ID of 0 falls to the else branch silently, while a
        ' known type with zero queues also shows a warning.
        If CourtGlobal.Globals.ScanBatchTypes.Contains(NewBatchType) AndAlso CourtGlobal.Globals.ScanBatchTypes(NewBatchType).ScanBatchQueueTypes.Count() > 0 Then
            Dim list As New List(Of Business.cComboItem)
            Dim item As Business.cComboItem = Nothing

            ' Queues are ordered by their Sequence value rather than by description.
            CourtGlobal.Globals.ScanBatchTypes.Item(NewBatchType).ScanBatchQueueTypes.Sort("Sequence")
            For Each value As Business.cScanBatchQueueType In CourtGlobal.Globals.ScanBatchTypes.Item(NewBatchType).ScanBatchQueueTypes
                item = New Business.cComboItem(value.ScanBatchQueueTypeDescription, value.ID)
                list.Add(item)
            Next
            item = Nothing

            With cboQueue
                .DisplayMember = "Display"
                .ValueMember = "Value"
                .DataSource = list
            End With

            ugbQueue.Enabled = True
        Else
            If CourtGlobal.Globals.ScanBatchTypes.Contains(NewBatchType) AndAlso CourtGlobal.Globals.ScanBatchTypes(NewBatchType).ScanBatchQueueTypes.Count() = 0 Then
                MessageBox.Show("This batch type does not have any queues!", "Invalid Batch Type", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            ' With no queues available, the queue group is emptied and disabled so no queue can be
            ' picked.
            cboQueue.DataSource = Nothing
            ugbQueue.Enabled = False
        End If
    End Sub

    Private Function ValidData() As Boolean
        Dim sMess As New System.Text.StringBuilder

        ' Zero or negative IDs mean no selection was made, matching the constructor's starting
        ' values.
        If NewBatchType <= 0 Then
            sMess.AppendLine("No batch type is selected.")
        End If

        If NewQueueType <= 0 Then
            sMess.AppendLine("No queue type is selected.")
        End If

        If sMess.Length > 0 Then
            sMess.Insert(0, "Please correct the following problem(s)." & vbNewLine)
            MessageBox.Show(sMess.ToString, "Cannot Perform Action", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        ' The queue description is read from the global queue type collection by ID, not from the
        ' selected batch type's own queue list.
        Dim sTypeDesc As String = CourtGlobal.Globals.ScanBatchTypes(NewBatchType).ScanBatchTypeDescription
        Dim sQueueType As String = CourtGlobal.Globals.ScanBatchQueueTypes.Item(NewQueueType).ScanBatchQueueTypeDescription
        ' Answering No returns False, so the dialog stays open for another choice.
        If MessageBox.Show(String.Format("Change this batch to type {0} in queue {1}?", sTypeDesc, sQueueType), "Confirm Change", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
            Return False
        End If

        Return True
    End Function

#Region "Event Control"
    Private Sub frmChangeBatchType_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadTypeCombo()
        If CourtGlobal.Globals.ScanBatchTypes.Count() > 0 Then
            NewBatchType = CourtGlobal.Globals.ScanBatchTypes.Items(0).ID
        End If
    End Sub

    Private Sub cboType_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboType.SelectedValueChanged
        ' The selected value is converted to an integer ID; assigning it through the property
        ' reloads the queue combo.
        NewBatchType = FENRIZALib.Conversion.CIntFromObj(cboType.SelectedValue)
    End Sub

    Private Sub cboQueue_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboQueue.SelectedValueChanged
        NewQueueType = FENRIZALib.Conversion.CIntFromObj(cboQueue.SelectedValue)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' When validation fails, DialogResult is left unset, so the form remains open.
        If ValidData() = True Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

#End Region

End Class
