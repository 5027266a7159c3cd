' Edits one case-charge sentence status record on a touch screen: buttons show its case number and
' charge count, the user picks another case through the ShowSearchCase event and a charge through
' a lookup popup, and ValidSentenceStatusRecord checks the record. Assigning
' CaseChargeSentenceStatus saves the previous record, then SetupDisplay opens the matching case
' through CourtGlobals and refreshes the buttons. TargetCase holds that opened case, and each path
' that replaces it, plus the Disposed handler, closes the old one first so opens and closes stay
' paired. Validation opens and closes its own copy of the case.
Imports System.Text
Imports FENRIZA.Court.CivilTraffic
Imports CourtConstants
Imports CourtDataLayer
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports FENRIZALib.Conversion

Public Class ucSentenceStatus_Touch

    ''' <summary>
    ''' The record being edited; while it is Nothing both the case and charge buttons read "Not
    ''' Selected".
    ''' </summary>
    Private _caseChargeSentenceStatus As cCaseChargeSentenceStatus = Nothing
    ''' <summary>
    ''' Case opened through CourtGlobals for the record's CaseID; it must be closed before it is
    ''' replaced or when the control goes away.
    ''' </summary>
    Private _targetCase As cCase = Nothing


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Property CaseChargeSentenceStatus() As cCaseChargeSentenceStatus
        Get
            Return _caseChargeSentenceStatus
        End Get
        Set(ByVal value As cCaseChargeSentenceStatus)
            ' The outgoing record is saved before the swap, so switching records keeps its edits;
            ' the first assignment has nothing to save.
            If _caseChargeSentenceStatus IsNot Nothing Then
                _caseChargeSentenceStatus.Save()
            End If
            _caseChargeSentenceStatus = value
            Me.SetupDisplay()
        End Set
    End Property

    ''' <summary>
    ''' The setter refreshes only the case-number button, which reads the record's CaseNumber rather
    ''' than this case.
    ''' </summary>
    Private Property TargetCase() As cCase
        Get
            Return _targetCase
        End Get
        Set(ByVal value As cCase)
            _targetCase = value
            Me.Populate_btnCaseNumber()
        End Set
    End Property

    ''' <summary>
    ''' Handlers fill listResults with chosen case IDs; only the first entry is used, and this
    ''' control always passes 0 as the party id.
    ''' </summary>
    Public Event ShowSearchCase(ByVal partyid As Integer, ByRef listResults As List(Of Integer))

    Private Sub SetupDisplay()
        ' Released before clearing so the case opened for the previous record is not left open; a
        ' CaseID of zero or less then leaves TargetCase Nothing.
        If Me.TargetCase IsNot Nothing Then CourtGlobals.Globals.CloseGlobalCase(Me.TargetCase)
        Me.TargetCase = Nothing
        If Me.CaseChargeSentenceStatus IsNot Nothing Then
            If Me.CaseChargeSentenceStatus.CaseID > 0 Then
                Me.TargetCase = CourtGlobals.Globals.OpenGlobalCase(Me.CaseChargeSentenceStatus.CaseID)
            End If

        End If
        Me.Populate_btnCaseNumber()
        Me.Populate_btnCount()

        ' Both status buttons bind straight to the record, even when it is Nothing.
        Me.btnSentenceStatus.BaseItem = Me.CaseChargeSentenceStatus
        Me.btnSentenceStatusType.BaseItem = Me.CaseChargeSentenceStatus
    End Sub

    ''' <summary>
    ''' Shows a modal popup with `selected` preselected; OK returns the popup's selection, while any
    ''' other result returns `selected` unchanged, so cancelling keeps the current choice.
    ''' </summary>
    Private Function PopLookups(ByVal title As String, ByVal lookups As cLookups, ByVal selected As List(Of cLookup), _
                            ByVal multi As Boolean, Optional ByVal doublewidthbuttons As Boolean = False) As List(Of cLookup)
        Dim rtnLookups As List(Of cLookup) = Nothing

        Using frm As New frmPopLookups(title, lookups, multi, doublewidthbuttons)
            frm.SelectLookupsSilent(selected)
            If frm.ShowDialog = DialogResult.OK Then
                rtnLookups = frm.SelectedItems
            Else
                rtnLookups = selected
            End If
        End Using

        Return rtnLookups
    End Function

    Private Sub Populate_btnCaseNumber()
        If Me.CaseChargeSentenceStatus IsNot Nothing Then
            Me.btnCaseNumber.Text = Me.CaseChargeSentenceStatus.CaseNumber
        Else
            Me.btnCaseNumber.Text = "Not Selected"
        End If
    End Sub

    Private Sub Populate_btnCount()
        If Me.CaseChargeSentenceStatus IsNot Nothing AndAlso Me.TargetCase IsNot Nothing Then
            ' ChargeCount is matched against ProsecutorSequenceNumber, so a count of 2 shows "2"
            ' plus the statute description of the charge with sequence number 2; a negative count
            ' leaves the button text untouched.
            If Me.CaseChargeSentenceStatus.ChargeCount >= 0 Then
                Dim charge As cCaseCharge = Me.TargetCase.CaseCharges.Where(Function(x) x.ProsecutorSequenceNumber = Me.CaseChargeSentenceStatus.ChargeCount).FirstOrDefault()
                If charge IsNot Nothing Then
                    Me.btnChargeCount.Text = charge.ProsecutorSequenceNumber.ToString & "  " & charge.CurrentPhaseStatuteDescription
                Else
                    Me.btnChargeCount.Text = "Not Selected"
                End If
                charge = Nothing
            Else
                ' leave the text of Me.btnChargeCount as is
            End If
        Else
            Me.btnChargeCount.Text = "Not Selected"
        End If
    End Sub

    Private Sub btnCaseNumber_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCaseNumber.Click
        ' Without a record there is nothing to attach a case to.
        If Me.CaseChargeSentenceStatus Is Nothing Then Exit Sub
        Dim listResults As List(Of Integer) = New List(Of Integer)
        RaiseEvent ShowSearchCase(0, listResults)
        If listResults IsNot Nothing AndAlso listResults.Count > 0 Then
            If Me.TargetCase IsNot Nothing Then CourtGlobals.Globals.CloseGlobalCase(Me.TargetCase)
            Me.TargetCase = CourtGlobals.Globals.OpenGlobalCase(listResults(0))
            ' A different case clears the charge fields, because the old charge belongs to the old
            ' case; choosing the same case keeps them.
            If Me.CaseChargeSentenceStatus.CaseID <> Me.TargetCase.CaseID Then
                Me.CaseChargeSentenceStatus.ChargeCount = 0
                Me.CaseChargeSentenceStatus.TargetCaseChargeID = 0
            End If
            Me.CaseChargeSentenceStatus.CaseID = Me.TargetCase.CaseID
            Me.CaseChargeSentenceStatus.CaseNumber = Me.TargetCase.CaseNumber
            Me.Populate_btnCaseNumber()
            Me.Populate_btnCount()
        End If
    End Sub


    Private Sub btnChargeCount_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChargeCount.Click
        ' The charge list comes from TargetCase, so a case must already be open.
        If Me.TargetCase Is Nothing Then
            MessageBox.Show("Please select the case!", "No Case Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim chargesLookups As cLookups = Nothing
        ' Charges are listed in sequence-number order; the chosen lookup's Code is later stored as
        ' ChargeCount and its ID as TargetCaseChargeID.
        chargesLookups = ucProcessAction_Touch.CreateLookups(Me.TargetCase.CaseCharges.OrderBy(Function(x) x.ProsecutorSequenceNumber).Select(Function(y) y.ToBaseItem()).ToList(), "ProsecutorSequenceNumber", "SummaryText")
        Dim chargesLookup As cLookup = Nothing
        Dim lstLookups As New List(Of cLookup)
        ' Preselects the current charge only when its ID is among the target case's charges.
        If Me.CaseChargeSentenceStatus.TargetCaseChargeID >= 0 Then
            If chargesLookups.Contains(Me.CaseChargeSentenceStatus.TargetCaseChargeID) Then
                lstLookups.Add(chargesLookups(Me.CaseChargeSentenceStatus.TargetCaseChargeID))
            End If
        End If


        lstLookups = PopLookups("Charge Count", chargesLookups, lstLookups, False, True)
        ' The popup is single-select, so anything other than exactly one item, such as OK with
        ' nothing chosen, resets both charge fields to 0.
        If lstLookups.Count = 1 Then
            Me.CaseChargeSentenceStatus.ChargeCount = CIntFromObj(lstLookups.Item(0).Code)
            Me.CaseChargeSentenceStatus.TargetCaseChargeID = lstLookups.Item(0).ID
        Else
            Me.CaseChargeSentenceStatus.ChargeCount = 0
            Me.CaseChargeSentenceStatus.TargetCaseChargeID = 0
        End If
        Me.Populate_btnCount()
        ' The lookups built here and the returned selections are disposed once their values have
        ' been copied into the record.
        chargesLookups.Dispose()
        chargesLookups = Nothing

        For Each l As cLookup In lstLookups
            l.Dispose()
        Next
        lstLookups.Clear()

    End Sub

    ''' <summary>
    ''' Releases the case still held so it does not stay open after the control is gone.
    ''' </summary>
    Private Sub ucSentenceStatus_Touch_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If Me.TargetCase IsNot Nothing Then CourtGlobals.Globals.CloseGlobalCase(Me.TargetCase)
    End Sub

    ''' <summary>
    ''' Returns one line per problem, or an empty string when the record passes; it expects
    ''' CaseChargeSentenceStatus to be set.
    ''' </summary>
    Public Function ValidSentenceStatusRecord() As String
        Dim sb As New StringBuilder
        If Me.CaseChargeSentenceStatus.CaseID <= 0 Then
            sb.AppendLine("Please select a case.")
        Else
            ' Opens a separate copy of the case so the check does not depend on TargetCase, and
            ' closes it below even when its ID is invalid.
            Dim selectedCase As cCase = CourtGlobals.Globals.OpenGlobalCase(Me.CaseChargeSentenceStatus.CaseID)
            If selectedCase Is Nothing OrElse selectedCase.ID <= 0 Then
                sb.AppendLine("Invalid CaseNumber.  Please select a case.")
            Else
                ' Now check for the charge
                Dim targetCaseCharge As cCaseCharge = selectedCase.CaseCharges.Where(Function(x) x.CaseChargeID = Me.CaseChargeSentenceStatus.TargetCaseChargeID).FirstOrDefault()
                If targetCaseCharge Is Nothing Then
                    sb.AppendFormat("Please select a charge from case {0}. {1}", selectedCase.CaseNumber, vbCrLf)
                End If

            End If
            If selectedCase IsNot Nothing Then CourtGlobals.Globals.CloseGlobalCase(selectedCase)
        End If

        If Me.CaseChargeSentenceStatus.SentenceStatusType.Trim().Length > 0 Then
            ' Lookup groups and codes are compared ignoring case, so a stored code of "abc"
            ' matches a lookup code of "ABC".
            Dim sst As cLookup = CourtGlobals.Globals.Lookups.Where(Function(x) String.Compare(x.LookupGroup, "SentenceStatusType", True) = 0 AndAlso String.Compare(x.Code, Me.CaseChargeSentenceStatus.SentenceStatusType, True) = 0).FirstOrDefault()
            If sst Is Nothing Then
                sb.AppendLine("Invalid sentence status type.  Please select a sentence status type.")
            End If
        Else
            sb.AppendLine("Please select a sentence status type.")
        End If

        ' Convert.ToString turns a Nothing status into empty text, which leads to the "please
        ' select" message.
        If Convert.ToString(Me.CaseChargeSentenceStatus.SentenceStatus).Trim().Length > 0 Then
            Dim ss As cLookup = CourtGlobals.Globals.Lookups.Where(Function(x) String.Compare(x.LookupGroup, "SentenceStatus", True) = 0 AndAlso String.Compare(x.Code, Me.CaseChargeSentenceStatus.SentenceStatus.ToString().Trim(), True) = 0).FirstOrDefault()
            If ss Is Nothing Then
                sb.AppendLine("Invalid sentence status.  Please select a sentence status.")
            End If
        Else
            sb.AppendLine("Please select a sentence status.")
        End If


        Return sb.ToString()
    End Function

End Class
