' Shows the sentence statuses of every charge in CaseCharges in fg, one row per status, and lets
' the user add, edit and delete them. Each row's UserData holds its status object, and moving the
' current row sets SentenceStatus, which Edit and Delete act on. Add fills a dialog for a new
' status on the first charge and then copies its fields to the other charges. Edit mirrors field
' changes from the current status onto the other selected rows through HandleMultiEdit while the
' dialog is open. After a confirmed change the control raises StatusChanged and runs the callback
' given to SetUpdateAction.
Imports FENRIZA.Court.Business
Imports System.ComponentModel
Imports C1.Win.C1FlexGrid
Public Class ucSentenceStatuses

    ''' <summary>
    ''' Raised after an add or edit is confirmed, and once for each status removed by Delete.
    ''' </summary>
    Public Event StatusChanged(sender As Object, e As EventArgs)
    ''' <summary>
    ''' Relayed from frmSentenceStatus; the list is ByRef so a handler can fill it and the dialog
    ''' sees the results.
    ''' </summary>
    Public Event ShowSearchCase(partyid As Integer, ByRef list As System.Collections.Generic.List(Of Integer))

    ''' <summary>
    ''' Optional callback run by UpdateTabs after each change; set to Nothing on Disposed.
    ''' </summary>
    Private UpdateAction As Action = Nothing
    Private _charge As List(Of cCaseCharge) = Nothing

    Public Sub New()
        InitializeComponent()
        CourtGlobals.SetGridColorsICP(fg)
    End Sub

    ''' <summary>
    ''' Setting the list rebuilds every row; Nothing leaves only the fixed rows.
    ''' </summary>
    Public Property CaseCharges() As List(Of cCaseCharge)
        Get
            Return _charge
        End Get
        Set(value As List(Of cCaseCharge))
            _charge = value
            SetupDisplay()
        End Set
    End Property
    ''' <summary>
    ''' Only fg_AfterRowColChange sets this; it is Nothing when no data row is current.
    ''' </summary>
    Private _caseChargeSentenceStatus As cCaseChargeSentenceStatus = Nothing
    Private Property SentenceStatus() As cCaseChargeSentenceStatus
        Get
            Return _caseChargeSentenceStatus
        End Get
        Set(value As cCaseChargeSentenceStatus)
            _caseChargeSentenceStatus = value

        End Set
    End Property
    Public Sub SetUpdateAction(act As Action)
        UpdateAction = act
    End Sub

    Private Sub SetupDisplay()
        LoadFG()
    End Sub
    Private Sub UpdateTabs()
        If Not UpdateAction Is Nothing Then UpdateAction.Invoke()
    End Sub
    ''' <summary>
    ''' True when fg is missing, disposed or disposing; every method that touches rows checks this
    ''' first.
    ''' </summary>
    Private Function Bugoff() As Boolean
        Return fg Is Nothing OrElse fg.IsDisposed OrElse fg.Disposing
    End Function
    ''' <summary>
    ''' The values serve as column indices, so ParentCharge is column 0 and Status is column 5.
    ''' </summary>
    Private Enum fgCol
        ParentCharge
        CaseNumber
        Count
        ChargeDescription
        Type
        Status
    End Enum

    ''' <summary>
    ''' True when fg is unusable, the index is a fixed row, or it is past the last row. With 1 fixed
    ''' row and 4 rows, index 0 and 4 are out of range and 1 to 3 are in range.
    ''' </summary>
    Private Function IndexOutOfRange(index As Integer) As Boolean
        Return (Not Bugoff() AndAlso index >= fg.Rows.Fixed) = False OrElse index >= fg.Rows.Count
    End Function
    ''' <summary>
    ''' Rebuilds fg from CaseCharges in charge order, then makes the first data row current, or none
    ''' when there are no statuses.
    ''' </summary>
    Private Sub LoadFG()
        If Bugoff() Then Exit Sub
        ClearFG()

        If (Not CaseCharges Is Nothing) Then
            Dim row As Row = Nothing
            For Each chg As cCaseCharge In CaseCharges
                For Each ccss As cCaseChargeSentenceStatus In chg.CaseChargeSentenceStatuses
                    row = fg.Rows.Add()
                    row.UserData = ccss
                    RefreshRow(row.Index)
                Next
            Next
        End If
        fg.Row = -1
        If (fg.Rows.Count > fg.Rows.Fixed) Then
            fg.Row = fg.Rows.Fixed
        End If
    End Sub
    ''' <summary>
    ''' UserData is cleared before the rows are cut back to the fixed ones, so removed rows keep no
    ''' status objects.
    ''' </summary>
    Private Sub ClearFG()
        If Bugoff() Then Exit Sub
        For Each row As Row In fg.Rows
            row.UserData = Nothing
        Next
        fg.Rows.Count = fg.Rows.Fixed
    End Sub
    ''' <summary>
    ''' Fills one row's cells from its status. The parent charge cell joins the parent case number
    ''' and sequence number, so case CR-100 with sequence 3 shows "CR-100 CNT 3".
    ''' </summary>
    Private Sub RefreshRow(index As Integer)
        If IndexOutOfRange(index) Then Exit Sub
        Dim row As Row = Nothing
        row = fg.Rows(index)

        If Not row Is Nothing Then
            Dim ccss As cCaseChargeSentenceStatus = TryCast(row.UserData, cCaseChargeSentenceStatus)
            Dim cc As cCaseCharge = ccss.ParentCaseChargeSentenceStatuses.ParentCaseCharge
            If Not ccss Is Nothing Then
                With ccss
                    If Not cc Is Nothing AndAlso Not cc.ParentCase Is Nothing Then
                        row(fgCol.ParentCharge) = cc.ParentCase.CaseNumber & " CNT " & cc.ProsecutorSequenceNumber.ToString
                    End If

                    row(fgCol.CaseNumber) = .CaseNumber
                    row(fgCol.Count) = .ChargeCount

                    ' The target charge text is read only when the status names a case and a
                    ' target charge; the case is closed in Finally even if the search throws.
                    If .CaseID > 0 AndAlso .TargetCaseChargeID >= 0 Then
                        Dim c As cCase = Nothing
                        Try
                            c = CourtGlobals.Globals.OpenGlobalCase(.CaseID)
                            If Not c Is Nothing AndAlso c.CaseID > 0 Then
                                Dim ccd As cCaseCharge = (From chg In c.CaseCharges Where chg.CaseChargeID = .TargetCaseChargeID).FirstOrDefault
                                If Not ccd Is Nothing Then
                                    row(fgCol.ChargeDescription) = ccd.SummaryText
                                End If
                            End If
                        Finally
                            If Not c Is Nothing Then CourtGlobals.Globals.CloseGlobalCase(c, False)
                            c = Nothing
                        End Try
                    End If
                    ' Type and Status are matched case-insensitively by lookup group and code;
                    ' with no match the cell keeps its old value.
                    Dim t As cLookup = (From lku In CourtGlobals.Globals.Lookups Where String.Compare(lku.LookupGroup, "sentencestatustype", True) = 0 AndAlso String.Compare(lku.Code, .SentenceStatusType, True) = 0).FirstOrDefault
                    If Not t Is Nothing Then
                        row(fgCol.Type) = t.Description
                    End If
                    t = Nothing


                    ' SentenceStatus is compared as text, so its ToString form must equal the
                    ' lookup code.
                    t = (From lku In CourtGlobals.Globals.Lookups Where String.Compare(lku.LookupGroup, "sentencestatus", True) = 0 AndAlso String.Compare(lku.Code, .SentenceStatus.ToString, True) = 0).FirstOrDefault
                    If Not t Is Nothing Then
                        row(fgCol.Status) = t.Description
                    End If
                    t = Nothing
                End With
            End If
            cc = Nothing
            ccss = Nothing

        End If
    End Sub
    ''' <summary>
    ''' Finds the row whose status has the same ID and refreshes it; only the first match is
    ''' updated.
    ''' </summary>
    Private Sub RefreshRow(ccss As cCaseChargeSentenceStatus)
        If ccss Is Nothing Then Exit Sub
        For Each row As Row In fg.Rows
            If TypeOf row.UserData Is cCaseChargeSentenceStatus AndAlso (TryCast(row.UserData, cCaseChargeSentenceStatus)).ID = ccss.ID Then
                RefreshRow(row.Index)
                Exit For
            End If
        Next
    End Sub
    Private Sub fg_AfterRowColChange(sender As Object, e As RangeEventArgs) Handles fg.AfterRowColChange
        If IndexOutOfRange(fg.Row) Then
            SentenceStatus = Nothing
            Exit Sub
        End If
        ' The current row's status is what Edit and Delete act on. Fixed or invalid rows clear it.
        SentenceStatus = TryCast(fg.Rows(fg.Row).UserData, cCaseChargeSentenceStatus)
    End Sub

    ''' <summary>
    ''' Passes the dialog's search request to this control's own listeners.
    ''' </summary>
    Private Sub frm_ShowSearchCase(partyid As Integer, ByRef listResults As List(Of Integer))
        RaiseEvent ShowSearchCase(partyid, listResults)
    End Sub

    ''' <summary>
    ''' Needs at least one charge. The new status is created on the first charge with that charge's
    ''' case ID and number; on OK it is saved and its six fields are copied into a new saved status
    ''' on each other charge. On cancel the unsaved status is deleted.
    ''' </summary>
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        If CaseCharges Is Nothing OrElse CaseCharges.Count <= 0 Then
            MessageBox.Show("Please select as casecharge.", "No Charge Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub

        End If
        Dim ccss As cCaseChargeSentenceStatus = CaseCharges(0).CaseChargeSentenceStatuses.CreateNew()
        ccss.CaseID = CaseCharges(0).ParentCase.CaseID
        ccss.CaseNumber = CaseCharges(0).ParentCase.CaseNumber
        Using frm As New frmSentenceStatus
            Try
                AddHandler frm.ShowSearchCase, AddressOf frm_ShowSearchCase
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.Text = "Add new sentence status to " & CaseCharges.Count.ToString() & " charge" & If(CaseCharges.Count > 1, "s", "")
                frm.CaseChargeSentenceStatus = ccss
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ccss.Save()
                    Dim ccss_ As cCaseChargeSentenceStatus = Nothing
                    For Each chg As cCaseCharge In CaseCharges
                        ' Skips any charge whose ID matches the template's CaseChargeID so it is
                        ' not given a copy.
                        If chg.ID = ccss.CaseChargeID Then Continue For
                        ccss_ = chg.CaseChargeSentenceStatuses.CreateNew
                        With ccss_
                            .CaseNumber = ccss.CaseNumber
                            .CaseID = ccss.CaseID
                            .TargetCaseChargeID = ccss.TargetCaseChargeID
                            .ChargeCount = ccss.ChargeCount
                            .SentenceStatusType = ccss.SentenceStatusType
                            .SentenceStatus = ccss.SentenceStatus
                            .Save()
                        End With

                    Next

                    RaiseEvent StatusChanged(Me, EventArgs.Empty)
                    UpdateTabs()
                    LoadFG()

                Else
                    ccss.Delete(True)
                End If
            Finally
                ' Detached in Finally so the handler is removed even when the dialog throws.
                RemoveHandler frm.ShowSearchCase, AddressOf frm_ShowSearchCase
            End Try
        End Using

        ' Reloading rows also moves the current row back to the first data row.
        btnAdd.Selected = False
    End Sub

    ''' <summary>
    ''' Edits the current status together with every other selected row. Each one is saved before
    ''' the dialog opens; on cancel Revert is called on all of them, on OK only the current one is
    ''' saved again here.
    ''' </summary>
    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        If SentenceStatus Is Nothing Then
            MessageBox.Show("Please select a sentence status.", "No Status Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        SentenceStatus.Save()
        ' multiEditList is rebuilt on each edit so rows selected in an earlier edit are not
        ' changed.
        multiEditList.Clear()
        Dim ccss As cCaseChargeSentenceStatus = Nothing
        For Each row As Row In fg.Rows
            If row.Selected AndAlso TypeOf row.UserData Is cCaseChargeSentenceStatus Then
                ccss = TryCast(row.UserData, cCaseChargeSentenceStatus)
                If Not ccss Is Nothing AndAlso Not (ccss.ID = SentenceStatus.ID) Then
                    ccss.Save()
                    multiEditList.Add(ccss)
                End If
            End If
        Next
        ccss = Nothing

        Using frm As New frmSentenceStatus
            Try
                AddHandler frm.ShowSearchCase, AddressOf frm_ShowSearchCase
                frm.StartPosition = FormStartPosition.CenterScreen
                Try
                    ' Attached only while the dialog is open, so field changes reach the other
                    ' selected statuses only during this edit.
                    AddHandler SentenceStatus.PropertyChanged, AddressOf HandleMultiEdit
                    frm.CaseChargeSentenceStatus = SentenceStatus
                    ' With two other selected rows the title reads "Edit 3 statuses".
                    frm.Text = String.Format("Edit {0} status{1}", 1 + multiEditList.Count, If(multiEditList.Count > 0, "es", ""))
                    If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                        SentenceStatus.Save()
                        ' Rows are refreshed by ID rather than reloaded, so selection and current
                        ' row stay where they were.
                        RefreshRow(SentenceStatus)
                        For Each changed As cCaseChargeSentenceStatus In multiEditList
                            RefreshRow(changed)
                        Next
                        RaiseEvent StatusChanged(Me, EventArgs.Empty)
                        UpdateTabs()
                    Else
                        SentenceStatus.Revert()
                        For Each toRevert As cCaseChargeSentenceStatus In multiEditList
                            toRevert.Revert()
                        Next
                    End If
                Finally
                    RemoveHandler SentenceStatus.PropertyChanged, AddressOf HandleMultiEdit
                End Try
            Finally
                RemoveHandler frm.ShowSearchCase, AddressOf frm_ShowSearchCase
            End Try
        End Using
        btnEdit.Selected = False


    End Sub
    ''' <summary>
    ''' Copies only the six listed fields, by name, from the current status onto each status in
    ''' multiEditList; any other changed property stays on the current status alone.
    ''' </summary>
    Private Sub HandleMultiEdit(sender As Object, e As PropertyChangedEventArgs)
        Select Case e.PropertyName
            Case "CaseNumber", "CaseID", "TargetCaseChargeID", "ChargeCount", "SentenceStatusType", "SentenceStatus"
                For Each ccss As cCaseChargeSentenceStatus In multiEditList
                    ccss.FieldByName(e.PropertyName) = SentenceStatus.FieldByName(e.PropertyName)
                Next
        End Select
    End Sub
    ''' <summary>
    ''' Collects the status of every selected row, asks once for confirmation, and deletes them from
    ''' last to first. One selected row gives "1 sentence status", two give "2 sentence statuses".
    ''' </summary>
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If SentenceStatus Is Nothing Then
            MessageBox.Show("Please select a sentence status.", "No Status Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim ccs As List(Of cCaseChargeSentenceStatus) = New List(Of cCaseChargeSentenceStatus)
        Dim ccss As cCaseChargeSentenceStatus = Nothing
        For Each row As Row In fg.Rows
            If row.Selected AndAlso TypeOf row.UserData Is cCaseChargeSentenceStatus Then
                ccss = TryCast(row.UserData, cCaseChargeSentenceStatus)
                If Not ccss Is Nothing Then
                    ccs.Add(ccss)
                End If
            End If
        Next
        ccss = Nothing
        If MessageBox.Show(String.Format("Are you sure you wish to delete {0} sentence status{1} ?", ccs.Count, If(ccs.Count > 1, "es", "")), "Confirm Delete",
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' The list holds the status objects themselves, so reloading fg inside the loop does
            ' not change which ones are deleted.
            For n As Integer = ccs.Count - 1 To 0 Step -1
                ccs.ElementAt(n).Delete(True)
                RaiseEvent StatusChanged(Me, EventArgs.Empty)
                UpdateTabs()
                LoadFG()

            Next
        End If

        btnDelete.Selected = False

    End Sub

    ''' <summary>
    ''' Drops the callback and the rows' status references when the control is disposed.
    ''' </summary>
    Private Sub ucSentenceStatuses_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        UpdateAction = Nothing
        ClearFG()
    End Sub

    ''' <summary>
    ''' Filled by btnEdit_Click and read by HandleMultiEdit; it never contains the current
    ''' SentenceStatus.
    ''' </summary>
    Private multiEditList As New List(Of cCaseChargeSentenceStatus)

End Class
