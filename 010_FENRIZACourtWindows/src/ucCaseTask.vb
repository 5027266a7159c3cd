''' <summary>
''' Edits one task of a case: its type, start and due dates, whom it is assigned to, the amount, and
''' whether and when it was completed. Each change goes straight into the task.
''' </summary>
Public Class ucCaseTask

    Private _caseTask As cCaseTask
    ''' <summary>
    ''' True only while the CaseTask setter fills the controls, so that FieldChanged ignores the
    ''' change events this raises and does not write half-loaded values back into the task.
    ''' </summary>
    Private _loading As Boolean

    Public Sub New(ByVal pCaseTask As cCaseTask)
        InitializeComponent()
        cboTaskType.DisplayMember = "TaskTypeDescription"
        cboTaskType.ValueMember = "TaskTypeID"
        ' The lists are bound before CaseTask is set, so that SelectedValue can find the task's
        ' type and party IDs among the items.
        cboTaskType.DataSource = CourtGlobal.Globals.TaskTypes.ToList
        cboAssignedTo.DisplayMember = "DisplayName"
        cboAssignedTo.ValueMember = "PartyID"
        cboAssignedTo.DataSource = CourtGlobal.Globals.PartyUsers.ToList
        CaseTask = pCaseTask
    End Sub

    Public Property CaseTask As cCaseTask
        Get
            Return _caseTask
        End Get
        Set(value As cCaseTask)
            _caseTask = value
            _loading = True
            Try
                Enabled = value IsNot Nothing
                If value Is Nothing Then Exit Property
                cboTaskType.SelectedValue = value.TaskTypeID
                ' An ID of 0 or less matches no item, so the index is set to -1 to leave the box
                ' empty.
                If value.TaskTypeID <= 0 Then cboTaskType.SelectedIndex = -1
                cboAssignedTo.SelectedValue = value.AssignedToPartyID
                If value.AssignedToPartyID <= 0 Then cboAssignedTo.SelectedIndex = -1
                ShowDate(dtpStart, value.StartDate)
                ShowDate(dtpDue, value.DueDate)
                ShowDate(dtpComplete, value.CompleteDate)
                chkComplete.Checked = value.Complete
                ' An amount of zero shows as an empty box, and other amounts show with two
                ' decimals, so 12.5 shows as "12.50".
                txtAmount.Text = If(value.Amount = 0, "", value.Amount.ToString("0.00"))
            Finally
                _loading = False
            End Try
        End Set
    End Property

    ''' <summary>Date.MinValue is no date: the picker's box is left unchecked.</summary>
    Private Shared Sub ShowDate(ByVal dtp As DateTimePicker, ByVal pDate As Date)
        dtp.Checked = pDate <> Date.MinValue
        If dtp.Checked Then dtp.Value = pDate
    End Sub

    ''' <summary>
    ''' This is the reverse of ShowDate: an unchecked picker gives Date.MinValue, and the time of
    ''' day is dropped.
    ''' </summary>
    Private Shared Function DateOf(ByVal dtp As DateTimePicker) As Date
        Return If(dtp.Checked, dtp.Value.Date, Date.MinValue)
    End Function

    Private Sub FieldChanged(sender As Object, e As EventArgs) Handles cboTaskType.SelectionChangeCommitted, cboAssignedTo.SelectionChangeCommitted,
            dtpStart.ValueChanged, dtpDue.ValueChanged, dtpComplete.ValueChanged, chkComplete.CheckedChanged, txtAmount.Validated
        ' Each handled event copies every field back into the task, not only the one that changed.
        If _loading OrElse _caseTask Is Nothing Then Exit Sub
        _caseTask.TaskTypeID = CIntFromObj(cboTaskType.SelectedValue)
        _caseTask.AssignedToPartyID = CIntFromObj(cboAssignedTo.SelectedValue)
        _caseTask.StartDate = DateOf(dtpStart)
        _caseTask.DueDate = DateOf(dtpDue)
        If sender Is chkComplete Then
            _caseTask.Complete = chkComplete.Checked
            ' Completing a task stamps who completed it and when, unless a date was picked already.
            If chkComplete.Checked AndAlso Not dtpComplete.Checked Then ShowDate(dtpComplete, Today)
            If chkComplete.Checked Then _caseTask.CompleteByUserID = CourtGlobal.Globals.CurrentUser.PartyID
        End If
        _caseTask.CompleteDate = DateOf(dtpComplete)
        Dim amount As Decimal
        ' Blank text stores 0, since amount keeps its default. Text that is neither blank nor a
        ' number, such as "abc", leaves the stored amount unchanged.
        If Decimal.TryParse(txtAmount.Text, amount) OrElse txtAmount.Text.Trim.Length = 0 Then _caseTask.Amount = amount
    End Sub

End Class
