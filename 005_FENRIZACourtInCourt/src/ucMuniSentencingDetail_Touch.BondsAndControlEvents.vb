' Records bond actions and handles the touch controls for the current charge in the sentencing
' detail control. Bond actions become case tasks on the charge's parent case, linked back to the
' charge through SourceTableID and SourceTableName. AddCaseBondTask updates an existing add-bond
' task's amount, or for a positive amount asks DetermineTaskType which bond task type to create
' through a popup. The other handlers open modal dialogs for sentence statuses, notes and dates,
' pass the search-case request outward, and copy a fine change on the current charge to the other
' charges. The checkbox change handlers do nothing while _loading is set.
Imports System.Runtime.CompilerServices
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.CourtControls.Touch
Imports FENRIZA.SharedRemoting
Imports System.Drawing
Imports FENRIZALib
Partial Public Class ucMuniSentencingDetail_Touch
    Inherits System.Windows.Forms.UserControl

#Region "Events"

    ''' <summary>
    ''' Passes the affected charge together with the standard property-change arguments.
    ''' </summary>
    Public Delegate Sub PropertyChangedEventHandler( _
  ByVal cc As cCaseCharge, _
  ByVal e As System.ComponentModel.PropertyChangedEventArgs)

    ''' <summary>
    ''' listResults is ByRef, so a handler can assign a new list and the raiser sees that reference.
    ''' </summary>
    Public Delegate Sub ShowSearchCaseEventHandler(ByVal partyid As Integer, ByRef listResults As List(Of Integer))

#End Region

#Region "Shared Code"

    'Track Amount
    Private Sub AddCaseBondTask(ByVal amount As Decimal)
        If CurrentCharge Is Nothing Then Return
        ' Negative amounts are ignored. Zero still reaches the update below, setting an existing
        ' task to zero, but it never creates a task.
        If amount < 0 Then Return
        If CurrentCharge.ParentCase IsNot Nothing Then
            ' Any task whose type starts with ICP_ADDBOND matches, whatever its bond subtype, as
            ' long as it points at this charge's ID and table.
            Dim tasks = (From x As cCaseTask In CurrentCharge.ParentCase.CaseTasks
                         Where x.SourceTableID = CurrentCharge.ID AndAlso x.SourceTableName = CurrentCharge.GetTableName AndAlso x.TaskType.StartsWith("ICP_ADDBOND")).ToList
            If tasks.Count > 0 Then
                ' Only the first matching task's amount is changed.
                tasks(0).Amount = amount
                Return
            End If
        End If
        'If we have any amount other than 0, add a task
        If amount > 0 Then
            ' This can show a popup. Nothing means no bond type was configured or none was picked.
            Dim tt As cTaskType = DetermineTaskType()
            If tt Is Nothing Then Return
            If CurrentCharge IsNot Nothing Then
                If CurrentCharge.ParentCase IsNot Nothing Then
                    ' The new task is saved as soon as it is created.
                    Dim ct = CurrentCharge.ParentCase.CaseTasks.CreateNew
                    ct.TaskTypeID = tt.ID
                    ct.SourceTableID = CurrentCharge.ID
                    ct.SourceTableName = CurrentCharge.GetTableName
                    ct.Amount = amount
                    ct.Save()
                End If
            End If
        End If
    End Sub
    'End Track Amount

#Region "Bonds"
    ''' <summary>
    ''' Offers every ICP_ADDBOND task type whose third underscore-separated part matches a
    ''' configured bond type code, ignoring case, and returns the chosen task type. For example,
    ''' "ICP_ADDBOND_CASH" splits into ICP, ADDBOND and CASH, so the bond type is CASH;
    ''' "ICP_ADDBOND" has only two parts and is skipped.
    ''' </summary>
    Private Function DetermineTaskType() As cTaskType
        Dim arrSplit() As String = Nothing
        Dim oReturn As cTaskType = Nothing
        Dim sBondType As String = String.Empty
        Dim lk As New cLookups(Globals.Database, Globals)
        Dim l As cLookup = Nothing
        Dim PopupBondTypes As List(Of cLookup)
        ' The prefix check ignores case here, while the filter in AddCaseBondTask is
        ' case-sensitive.
        Dim tts = (From x In Globals.TaskTypes Where x.TaskTypeCode.ToUpper.StartsWith("ICP_ADDBOND")).ToList
        For Each tt In tts
            arrSplit = tt.TaskTypeCode.Split("_".ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            If arrSplit.Length >= 3 Then sBondType = arrSplit(2) Else Continue For
            'does the system have this bondtype
            If (From x In Globals.BondTypes Where x.BondTypeCode.ToLower = sBondType.ToLower).FirstOrDefault IsNot Nothing Then
                'add it to the list of bond types
                l = New cLookup(Globals.Database, Globals)
                l.SuppressDirty = True
                l.Active = True
                l.ICPEnabled = True
                ' ID and Code carry the task type, so the selection can be mapped back by code
                ' below. Description shows only the bond type part.
                l.ID = tt.ID
                l.Code = tt.TaskTypeCode
                l.Description = sBondType
                lk.Add(l)
            End If
        Next
        PopupBondTypes = New List(Of cLookup)
        If lk.Count() > 0 Then
            ' Only the first returned item is used.
            PopupBondTypes = PopLookups("Select Bond Type", lk, PopupBondTypes, False, False)
            If PopupBondTypes.Count > 0 Then
                oReturn = (From x In Globals.TaskTypes Where x.TaskTypeCode = PopupBondTypes(0).Code).FirstOrDefault
            End If
        Else
            ' With no matching types, the user is told and Nothing is returned, so no add-bond
            ' task is created.
            MessageBox.Show("Could not find any bondtypes to display", "Please Check Setup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            oReturn = Nothing
        End If
        Return oReturn
    End Function
#End Region

#End Region

#Region "Control Events"

    Private Sub chkApplyBond_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkApplyBond.CheckedChanged
        If _loading Then Return
        If Me.IsDisposed OrElse Me.Disposing Then Return
        ' Only checking the box acts. Unchecking removes nothing, and each new check creates
        ' another task.
        If Not Me.chkApplyBond.Checked Then Return
        ' The code must equal ICP_APPLYBOND exactly, including case.
        Dim tt As cTaskType = Globals.TaskTypes.FirstOrDefault(Function(x) String.Compare(x.TaskTypeCode, "ICP_APPLYBOND") = 0)
        If tt IsNot Nothing Then
            If Me.CurrentCharge IsNot Nothing AndAlso Me.CurrentCharge.ParentCase IsNot Nothing Then
                Dim ct = Me.CurrentCharge.ParentCase.CaseTasks.CreateNew
                ct.TaskTypeID = tt.ID
                ct.SourceTableID = Me.CurrentCharge.ID
                ct.SourceTableName = Me.CurrentCharge.GetTableName
                ct.Save()
            End If
        End If
    End Sub

    Private Sub chkForfeitBond_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkForfeitBond.CheckedChanged
        If _loading Then Return
        If Me.IsDisposed OrElse Me.Disposing Then Return
        If Not Me.chkForfeitBond.Checked Then Return
        ' Uses the same exact, case-sensitive match as the apply-bond handler, here for
        ' ICP_FORFEITBOND.
        Dim tt As cTaskType = Globals.TaskTypes.FirstOrDefault(Function(x) String.Compare(x.TaskTypeCode, "ICP_FORFEITBOND") = 0)
        If tt IsNot Nothing Then
            If Me.CurrentCharge IsNot Nothing AndAlso Me.CurrentCharge.ParentCase IsNot Nothing Then
                Dim ct = Me.CurrentCharge.ParentCase.CaseTasks.CreateNew
                ct.TaskTypeID = tt.ID
                ct.SourceTableID = Me.CurrentCharge.ID
                ct.SourceTableName = Me.CurrentCharge.GetTableName
                ct.Save()
            End If
        End If
    End Sub

    Private Sub RefreshProvisions()
        ' Reassigns the current charge to both provision lookups after the school and victim-panel
        ' checkboxes are clicked.
        Me.lkpProvisions.BaseItem = Me.CurrentCharge
        Me.lkpSpecialProvisions.BaseItem = Me.CurrentCharge
    End Sub

    Private Sub chkADISchool_chkBDISchool_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkADISchool.CheckStateChanged, chkBDISchool.CheckStateChanged
        If _loading Then Return
        ' The required-by date panel is usable only while at least one school box is checked.
        pnlRequiredByDate.Enabled = (chkADISchool.Checked OrElse chkBDISchool.Checked)
    End Sub

    Private Sub chkADISchool_chkBDISchool_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkADISchool.MouseUp, chkBDISchool.MouseUp
        ' Assigns RequiredBy to itself, running its setter with the unchanged value.
        Me.CurrentCharge.RequiredBy = Me.CurrentCharge.RequiredBy
        RefreshProvisions()
    End Sub

    Private Sub chkVictimImpactPanel_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkVictimImpactPanel.MouseUp
        RefreshProvisions()
    End Sub

    Private Sub txtFineAmount_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtFineAmount.Validating
    End Sub

    Private Sub btnShowSentenceStatuses_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShowSentenceStatuses.Click
        If Me.CurrentCharge Is Nothing OrElse Me.CurrentCharge.ParentCase Is Nothing Then Exit Sub
        Using frm As New frmSentenceStatuses
            Try
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.CaseCharges = Me.CurrentCharge.ParentCase.CaseCharges
                ' The handler is removed in Finally, so the subscription is dropped even if the
                ' dialog throws.
                AddHandler frm.SentenceStatusesControl.ShowSearchCase, AddressOf HandleShowSearchCase
                frm.ShowDialog()
            Finally
                RemoveHandler frm.SentenceStatusesControl.ShowSearchCase, AddressOf HandleShowSearchCase
            End Try
        End Using
        ' Clears the button's Selected state once the dialog has closed.
        Me.btnShowSentenceStatuses.Selected = False
    End Sub

    Private Sub HandleShowSearchCase(ByVal partyid As Integer, ByRef listResults As List(Of Integer))
        ' Whatever list the outer handler assigns flows back through the ByRef parameter to the
        ' statuses control.
        RaiseEvent ShowSearchCase(partyid, listResults)
    End Sub

    Private Sub btnNotes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNotes.Click
        If Me.CurrentCharge Is Nothing OrElse Me.CurrentCharge.ParentCase Is Nothing Then Exit Sub
        Using frm As New frmCaseNotes
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.CaseNotes = Me.CurrentCharge.ParentCase.CaseNotes.GetViewableNotesAsList()
            frm.ShowDialog()
        End Using
        Me.btnNotes.Selected = False
    End Sub

    'track fine amount changes

    Private Sub _currentCharge_FineAmountChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _currentCharge.FineAmountChanged
        ' Every other charge takes the current fine, and all charges are saved, the current one
        ' included. For example, with three charges and a fine changed to 200 on one, the other
        ' two become 200 and all three are saved.
        For Each cc In Charges
            If cc.ID <> CurrentCharge.ID Then cc.FineAmount = CurrentCharge.FineAmount
            cc.Save()
        Next
        If Me.CurrentCharge IsNot Nothing Then
            ' "N" formats with group separators and two decimals for the current culture.
            Me.lblTotalFeeAmount.Text = Me.CurrentCharge.TotalFeeAmount.ToString("N")
        End If
    End Sub

    Private Sub HandleDateSelection(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRequiredBy.Click, btnProbationStartDate.Click, btnProbationEndDate.Click
        Dim btn As GlassButton = TryCast(sender, GlassButton)
        If btn IsNot Nothing Then
            If CurrentCharge Is Nothing Then Exit Sub
            ' Button names are "btn" plus a field name. Dropping the first three characters turns
            ' btnProbationStartDate into ProbationStartDate, which FieldByName then reads and
            ' writes.
            Dim sName As String = btn.Name.Substring(3)
            Dim dt As DateTime = CDateFromObj(CurrentCharge.FieldByName(sName))
            ' A default DateTime is replaced by today, so the calendar opens on the current date.
            If dt = Nothing Then dt = Date.Now()
            Using frm As New frmShowCalendar(dt, sName)
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.BackColor = Color.Gainsboro
                If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' The field is written only when the dialog returns OK. Cancelling leaves it
                    ' unchanged.
                    CurrentCharge.FieldByName(sName) = frm.SelectedDate
                End If
            End Using
        End If
    End Sub
#End Region

End Class
