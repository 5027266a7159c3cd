' Edits one compliance record of a court case. The constructor binds the record and fills the
' charge and fee pickers from the case. Load selects the saved type and action lookups, then takes
' a snapshot of the record and of the case's docket IDs. SaveItem writes the controls back into
' the record and saves it, and CancelComplianceEdit restores the snapshot and deletes records made
' during the edit. Since the snapshot is only taken in Load, cancelling before the control has
' loaded changes nothing.
Imports FENRIZA.DradaNo
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports FENRIZALib

<System.ComponentModel.ToolboxItem(False)>
Public Class ucCompliance
    Inherits FENRIZABaseSingleUC

    ''' <summary>
    ''' Owning case. It supplies the charges, fees, compliance collection and dockets, and it is
    ''' saved when a cancel deletes records.
    ''' </summary>
    Private WithEvents _case As cCase

    ''' <summary>
    ''' Copy of the compliance made on the first Load, restored by CancelComplianceEdit. While it is
    ''' Nothing, cancelling does nothing.
    ''' </summary>
    Private _CompliancePreEdit As cCaseCompliance

    ''' <summary>
    ''' Docket IDs present at load time. On cancel, dockets not in this list are deleted. It stays
    ''' Nothing when the case has no docket collection.
    ''' </summary>
    Public Property PreEditCaseDocketIdList As List(Of Integer) = Nothing


    Public Sub New(compliance As cCaseCompliance, pccase As cCase)
        ' ToBaseItem is called on compliance, so it must not be Nothing.
        MyBase.New(compliance.ToBaseItem())

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        CaseCompliance = compliance
        ' The property setter has already run SetRequired, which does not read _case. SetupDisplay
        ' does read it, so the case must be set before that call.
        _case = pccase
        SetupDisplay()

    End Sub
    ''' <summary>
    ''' Typed view over the base class's ClassObject. Assigning it re-evaluates the required panel.
    ''' </summary>
    Public Property CaseCompliance() As cCaseCompliance
        Get
            Return ClassObject
        End Get
        Set(value As cCaseCompliance)
            ClassObject = value
            SetRequired()
        End Set
    End Property

    Private Sub SetupDisplay()
        cboCharges.Sorted = True
        ' Bound to a DataTable, so each item is a DataRowView that SetupDisplay and SaveItem read
        ' CaseChargeID from.
        cboCharges.DataSource = _case.CaseCharges.GetDataTable(True)

        Dim lSortedList As New List(Of cCaseFee)
        ' Fees are ordered by CaseFeeID before being copied into the list behind the combo.
        _case.CaseFees.Sort("CaseFeeID")
        ' A placeholder fee with FeeID 0 goes first in the list.
        Dim lNewFee As New cCaseFee(Nothing, Nothing)
        lNewFee.SuppressDirty = True
        lNewFee.FeeID = 0
        lSortedList.Add(lNewFee)
        For Each lCaseFee As cCaseFee In _case.CaseFees
            lSortedList.Add(lCaseFee)
        Next
        cboFees.Sorted = True
        cboFees.DataSource = lSortedList

        ' Looks for the row whose CaseChargeID matches. If no row matches, the selection left by
        ' binding is kept.
        If CaseCompliance.CaseChargeID > 0 Then
            For lX As Integer = 0 To cboCharges.Items.Count - 1
                Dim lChargeId As Integer = CIntFromObj(DirectCast(cboCharges.Items(lX), System.Data.DataRowView).Item("CaseChargeID"))
                If lChargeId = CaseCompliance.CaseChargeID Then
                    cboCharges.SelectedIndex = lX
                    Exit For
                End If
            Next
        Else
            cboCharges.SelectedIndex = -1
        End If
        ' Amount and units can only be edited when no fee is linked. A linked fee disables both.
        If CaseCompliance.CaseFeeID > 0 Then
            For Each lcasefee As cCaseFee In cboFees.Items
                If lcasefee.CaseFeeID = CaseCompliance.CaseFeeID Then
                    cboFees.SelectedItem = lcasefee
                    Exit For
                End If
            Next
            txtRequiredAmount.Enabled = False
            luUnits.Enabled = False
        Else
            cboFees.SelectedIndex = -1
            txtRequiredAmount.Enabled = True
            luUnits.Enabled = True
        End If
        chkHold.Checked = CaseCompliance.Hold
        chkComplete.Checked = CaseCompliance.Complete
        pdbRequiredBy.Value = CaseCompliance.RequiredBy
        ptdbDateActionOrdered.Value = CaseCompliance.DateActionOrdered
        ptdbDateActionIssued.Value = CaseCompliance.DateActionIssued
        txtComment.Text = CaseCompliance.Comment
    End Sub

    ''' <summary>
    ''' Returns False without saving when the type code needs the extra field check and that check
    ''' fails. By then the record is already attached to the case and all its fields have been
    ''' overwritten from the controls.
    ''' </summary>
    Public Function SaveItem() As Boolean
        Dim lCaseCompliance As cCaseCompliance = Me.CaseCompliance
        ' A record with no parent collection is attached to the case. The Contains check on
        ' CaseComplianceID avoids adding the same record twice.
        If Me.CaseCompliance.ParentCollection Is Nothing Then
            Me.CaseCompliance.ParentCollection = _case.CaseCompliances
            If Not _case.CaseCompliances.Contains(CaseCompliance.CaseComplianceID) Then
                _case.CaseCompliances.Add(Me.CaseCompliance)
            End If
        End If

        ' With nothing selected, the stored ID becomes 0.
        If cboCharges.SelectedItem IsNot Nothing Then

            Dim lCUAE As DataRowView = DirectCast(cboCharges.SelectedItem, DataRowView)
            lCaseCompliance.CaseChargeID = CIntFromObj(lCUAE.Item("CaseChargeID"))
        Else
            lCaseCompliance.CaseChargeID = 0
        End If

        If cboFees.SelectedItem IsNot Nothing Then
            Dim lCaseFee As cCaseFee = DirectCast(cboFees.SelectedItem, cCaseFee)
            lCaseCompliance.CaseFeeID = lCaseFee.CaseFeeID
        Else
            lCaseCompliance.CaseFeeID = 0
        End If

        ' This must run before Complete is assigned below, because it reads the old value. The
        ' date is stamped with the database's current time only when the item is newly completed
        ' or has no date yet. An item that stays complete keeps its date, and unchecking leaves
        ' CompleteDate untouched.
        If chkComplete.Checked Then
            If lCaseCompliance.Complete = False OrElse lCaseCompliance.CompleteDate = Nothing Then
                lCaseCompliance.CompleteDate = CourtGlobal.Database.GetCurrentDateTime
            Else
                lCaseCompliance.CompleteDate = lCaseCompliance.CompleteDate
            End If
        End If

        lCaseCompliance.Complete = chkComplete.Checked
        lCaseCompliance.Hold = chkHold.Checked
        lCaseCompliance.ComplianceType = luComplianceType.SelectedCode
        lCaseCompliance.ComplianceAction = luComplianceAction.SelectedCode
        lCaseCompliance.DateActionIssued = ptdbDateActionIssued.Value
        lCaseCompliance.DateActionOrdered = ptdbDateActionOrdered.Value
        lCaseCompliance.Comment = txtComment.Text
        lCaseCompliance.RequiredBy = pdbRequiredBy.Value
        ' These four codes go through VerifyTCATSRequiredFields. Its error text is collected in
        ' ltotalError and shown to the user.
        If lCaseCompliance.ComplianceType = "01" Or lCaseCompliance.ComplianceType = "02" Or lCaseCompliance.ComplianceType = "03" Or lCaseCompliance.ComplianceType = "05" Then
            Dim ltotalError As String = String.Empty
            If lCaseCompliance.VerifyTCATSRequiredFields(ltotalError) = False Then

                MessageBox.Show("Required D6 Fields Not Complete" + ControlChars.NewLine + ltotalError, "Required D6 Fields Not Complete", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            Else
                lCaseCompliance.Save()
            End If
        Else
            lCaseCompliance.Save()
        End If

        Return True
    End Function

    Private Sub pbCalculator_Click(sender As Object, e As System.EventArgs) Handles pbCalculator.Click
        If Me.ReadOnly = False Then
            ' The calculator counts from the record's CreateDate and only opens when the control
            ' is editable. OK writes the result to both the record and the date picker.
            Using frmDueDate As New frmDueDateCalculator(CaseCompliance.CreateDate, CourtGlobal.Globals)

                frmDueDate.LabelEffectiveDateText = "CreateDate"

                If frmDueDate.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    CaseCompliance.RequiredBy = frmDueDate.DueDate
                    pdbRequiredBy.Value = CaseCompliance.RequiredBy

                End If
            End Using
        End If
    End Sub

    Private Sub luComplianceAction_SelectedValueChanged(sender As Object, e As EventArgs) Handles luComplianceAction.SelectedValueChanged
        If Not String.IsNullOrEmpty(luComplianceAction.SelectedValue) Then
            Dim lCompAct As cLookup = CourtGlobal.Globals.Lookups.GetByCodeLookupGroup(luComplianceAction.SelectedValue, "ComplianceAction")
            ' Prompts only when the chosen action differs from the stored one and its lookup key
            ' is longer than six characters and starts with "extend", ignoring case, and the
            ' setting is on. A key of exactly "extend" (length 6) never prompts. Comparing against
            ' the stored action also stops the prompt when Load reselects the saved action. The
            ' answer sets ExtendFromToday.
            If CaseCompliance.ComplianceAction <> luComplianceAction.SelectedValue AndAlso lCompAct IsNot Nothing AndAlso lCompAct.LookupKey.Length > 6 AndAlso String.Compare(lCompAct.LookupKey.Substring(0, 6), "extend", True) = 0 AndAlso CourtGlobal.Globals.Settings.PromptComplianceExtensionDate Then
                Dim sb As New System.Text.StringBuilder
                sb.AppendLine("You have chosen to extend this compliance.")
                sb.AppendLine()
                sb.AppendLine("Choose 'Yes' if you would like to extend this compliance from today's date.")
                sb.AppendLine()
                sb.AppendLine("Choose 'No' if you would like to extend this compliance from its required date.")
                Dim lResult As System.Windows.Forms.DialogResult = MessageBox.Show(sb.ToString, "New Compliance", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                CaseCompliance.ExtendFromToday = (lResult = System.Windows.Forms.DialogResult.Yes)
            End If
        End If
    End Sub

    Public Sub CancelComplianceEdit()
        ' Only records that already have an ID and a snapshot are reverted.
        If _CompliancePreEdit IsNot Nothing AndAlso CaseCompliance.CaseComplianceID <> 0 Then
            ' If the edit created a follow-up compliance, that compliance and any dockets added
            ' since load are deleted and the case is saved, with RevertingCompliance raised during
            ' the work.
            If CaseCompliance.ComplianceAction IsNot Nothing AndAlso CaseCompliance.NewCreatedComplianceID > 0 AndAlso CaseCompliance.CaseID > 0 Then
                CaseCompliance.RevertingCompliance = True
                ' Revert New Compliance when re-scheduled
                If _case IsNot Nothing Then
                    Dim lNewCreatedCaseCompliance As cCaseCompliance = _case.CaseCompliances.Item(CaseCompliance.NewCreatedComplianceID)
                    If lNewCreatedCaseCompliance IsNot Nothing Then
                        lNewCreatedCaseCompliance.Delete(True)

                    End If
                    'remove any case docket that was created from compliance.
                    If _case.CaseDockets IsNot Nothing AndAlso PreEditCaseDocketIdList IsNot Nothing AndAlso PreEditCaseDocketIdList.Count > 0 Then
                        ' Loops over a ToList copy so that Delete cannot alter the sequence being
                        ' enumerated. An empty pre-edit list skips this step entirely.
                        For Each lCaseDocket As cCaseDocket In _case.CaseDockets.ToList
                            If Not PreEditCaseDocketIdList.Contains(lCaseDocket.CaseDocketID) Then ' not preexisting has been added to the dataset
                                lCaseDocket.Delete(True)
                            End If
                        Next

                    End If
                    _case.Save()
                End If
            End If
            ' The snapshot is copied back and saved whether or not the branch above ran.
            ' RevertingCompliance is then cleared.
            _CompliancePreEdit.CopyTo(CaseCompliance, Nothing)
            CaseCompliance.Save()
            CaseCompliance.RevertingCompliance = False
        End If
    End Sub

    Private Sub ucCompliance_ClassValueChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles Me.ClassValueChanged
        ' Only a change of compliance type can change whether the required panel is shown.
        Select Case e.PropertyName
            Case "ComplianceTypeID", "ComplianceType"
                SetRequired()
            Case Else

        End Select

    End Sub

    Private Sub ucCompliance_Load(sender As Object, e As EventArgs) Handles Me.Load
        If _case IsNot Nothing Then
            ' Uses the lookup group of the first ComplianceType lookup for this court type. If
            ' there is none, it falls back to the plain "ComplianceType" group.
            Dim lFirstComplianceType As cLookup = CourtGlobal.Globals.GetCourtTypeLookupGroupLookups("ComplianceType", _case.CourtTypeCode).FirstOrDefault()
            If lFirstComplianceType IsNot Nothing Then
                luComplianceType.LookupGroup = lFirstComplianceType.LookupGroup
            Else
                luComplianceType.LookupGroup = "ComplianceType"
            End If

            If CaseCompliance IsNot Nothing Then
                If CaseCompliance.ComplianceType <> String.Empty Then
                    ' Selects the lookup item whose Code equals the stored code. An unknown code
                    ' leaves the combo unchanged.
                    Dim lCPType As cLookup = luComplianceType.Items.FirstOrDefault(Function(x) x.Code = CaseCompliance.ComplianceType)
                    If lCPType IsNot Nothing Then
                        luComplianceType.SelectedItem = lCPType
                    End If
                End If
                If CaseCompliance.ComplianceAction <> String.Empty Then
                    Dim lCPType As cLookup = luComplianceAction.Items.FirstOrDefault(Function(x) x.Code = CaseCompliance.ComplianceAction)
                    If lCPType IsNot Nothing Then
                        luComplianceAction.SelectedItem = lCPType
                    End If
                End If
            End If
        End If


        ' The snapshot is taken after the lookups are selected. Later Loads keep the first
        ' snapshot but refresh the docket list.
        SaveComplianceState()
        SetRequired()

    End Sub
    Private Sub SaveComplianceState()
        If _CompliancePreEdit Is Nothing Then
            ' SuppressDirty is held on only while the copy is made into the new snapshot object.
            _CompliancePreEdit = New cCaseCompliance(CourtGlobal.Database, CourtGlobal.Globals)
            _CompliancePreEdit.SuppressDirty = True
            CaseCompliance.CopyTo(_CompliancePreEdit, Nothing)
            _CompliancePreEdit.SuppressDirty = False
        End If
        ' Rebuilt on every call, so the list always reflects the dockets present at the most
        ' recent Load.
        PreEditCaseDocketIdList = Nothing
        If _case IsNot Nothing AndAlso _case.CaseDockets IsNot Nothing Then
            PreEditCaseDocketIdList = New List(Of Integer)

            For Each lCaseDocket As cCaseDocket In _case.CaseDockets
                PreEditCaseDocketIdList.Add(lCaseDocket.CaseDocketID)
            Next
        End If

    End Sub
    ''' <summary>
    ''' Looks up the type by ComplianceTypeID first, then by ComplianceType code. An unknown type or
    ''' an empty code hides the panel. In read-only mode the panel is left as it was.
    ''' </summary>
    Private Sub SetRequired()
        If Me.ReadOnly = False Then
            If Me.CaseCompliance IsNot Nothing Then
                If CaseCompliance.ComplianceTypeID > 0 Then
                    If CourtGlobal.Globals.ComplianceTypes.Contains(Me.CaseCompliance.ComplianceTypeID) Then
                        pnlRequired.Visible = CourtGlobal.Globals.ComplianceTypes(Me.CaseCompliance.ComplianceTypeID).ShowRequired
                    Else
                        pnlRequired.Visible = False
                    End If
                ElseIf CaseCompliance.ComplianceType.Trim.Length > 0 Then
                    If CourtGlobal.Globals.ComplianceTypes.GetByComplianceTypeCode(Me.CaseCompliance.ComplianceType) IsNot Nothing Then
                        pnlRequired.Visible = CourtGlobal.Globals.ComplianceTypes.GetByComplianceTypeCode(Me.CaseCompliance.ComplianceType).ShowRequired
                    Else
                        pnlRequired.Visible = False
                    End If

                Else
                    pnlRequired.Visible = False
                End If
            Else
                pnlRequired.Visible = False
            End If
            ' Repaints the panel and the parent form right away and pumps pending messages with
            ' DoEvents, so a change in visibility shows during the current event.
            pnlRequired.Invalidate()
            pnlRequired.Update()
            pnlRequired.Refresh()
            If Me.ParentForm IsNot Nothing Then
                Me.ParentForm.Invalidate()
                Me.ParentForm.Update()
                Me.ParentForm.Refresh()
                Application.DoEvents()
            End If
        End If
    End Sub

    Private Sub picRecurrence_Click(sender As Object, e As EventArgs) Handles picRecurrence.Click
        ' The recurrence dialog edits the bound compliance. OK generates the recurring compliances
        ' from it. Unlike the due date calculator, this handler does not check ReadOnly.
        Using frmDialog As New frmRecurrence(Me.CaseCompliance)
            frmDialog.StartPosition = FormStartPosition.CenterScreen
            If frmDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                CaseCompliance.CreateRecurringCompliances()
            End If
        End Using
    End Sub
End Class
