' Binds a touch user control to one case process action and keeps its lookup buttons and its
' charges grid in step with that action. Assigning ProcessAction saves the outgoing action,
' rebinds, and runs every populate routine. After that, the action's PropertyChanged events
' repopulate only the button tied to the changed property. Each fgCharges row carries a case
' charge in its UserData; editing column 6 links that charge to an action with its bond, marks
' column 2, and pushes a bond total back to ProcessAction. When the global multi-case setting and
' the action type's EnableMultiCase flag are both on, editing and refreshing work on a per-case
' action matched by warrant number, and one is cloned for another case when none is found.
Imports C1.Win.C1FlexGrid

Partial Public Class ucProcessAction_Touch
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Declared WithEvents so _processAction_PropertyChanged is wired to whichever action is
    ''' currently assigned, and unwired from the one it replaces.
    ''' </summary>
    Private WithEvents _processAction As Business.cCaseProcessAction = Nothing
    ''' <summary>
    ''' Both AfterEdit variants return at once while this is True, so edits raised during grid
    ''' loading never reach the action.
    ''' </summary>
    Private _loadingChargeGrid As Boolean = False
    ''' <summary>
    ''' One converter per date textbox, created in the constructor and released by
    ''' DeconstructConverters.
    ''' </summary>
    Private OrderDateConverter, IssueDateConverter, ExecuteDateConverter As FENRIZA_Date_String_Converter

#Region "Properties"
    Public Property ProcessAction As Business.cCaseProcessAction

        Get
            Return _processAction
        End Get
        Set(value As Business.cCaseProcessAction)
            ' The outgoing action is saved before it is replaced, so pending edits persist.
            ' Reassigning the same object also saves it and then reloads the display.
            If _processAction IsNot Nothing Then _processAction.Save()

            _processAction = value

            ' With Nothing assigned, SetupDisplay hides the control instead of loading it.
            SetupDisplay()
        End Set
    End Property

#End Region

#Region "Form Level Events"
#End Region

#Region "Constructor"
    Public Sub New()
        InitializeComponent()
        ' These steps run after InitializeComponent because they use the designer-created grids
        ' and textboxes. The "Checked" and "NotChecked" styles must exist before any row refresh
        ' applies them by name.
        ColorGrids()
        CreateConverters()
        CreateGridStyles()
    End Sub

#End Region

#Region "Property Changed Events"

    Private Sub _processAction_PropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles _processAction.PropertyChanged
        ' Only events raised by a cCaseProcessAction are handled; each property name repopulates
        ' just its own button.
        If TypeOf sender Is Business.cCaseProcessAction Then
            Select Case e.PropertyName
                Case "ProcessActionTypeID"
                    Populate_btnProcessActionTypeID()
                Case "CaseEventID"
                    Populate_btnCaseEventID()
                Case "ExecuteStatusCode"
                    Populate_btnExecuteStatusCode()
                ' Two property names feed the same agency display, so either change refreshes it.
                Case "ExecuteAgencyPartyID", "ArrestPartyAgencyID"
                    Populate_ExecuteAgencyPartyID()
                Case "ExecuteOfficerPartyID"
                    Populate_btnExecuteOfficerPartyID()
                Case "Method"
                    Populate_btnMethod()
                Case "PartyJudgeID"
                    Populate_btnPartyJudgeID()
                Case "ReleaseOptions"
                    Populate_btnReleaseOptions()
                Case "IssuedToPartyID"
                    Populate_btnIssuedToPartyID()
                Case "IssuedToPartyAddressID"
                    Populate_btnIssuedToPartyAddressID()
                Case "RequestedByPartyID"
                    Populate_btnRequestedByPartyID()
                Case "RequestedByAddressID"
                    Populate_btnRequestedByAddressID()
            End Select

        End If
    End Sub

#End Region

#Region "Sub Functions"
    Private Sub CreateGridStyles()
        ' Column 2's check mark is drawn by swapping between these two styles. "Checked" shows the
        ' check image centred behind any text, and "NotChecked" uses the same layout with no
        ' image.
        With fgCharges.Styles.Add("Checked")
            .Display = DisplayEnum.TextOnly
            .BackgroundImage = My.Resources.Check2_24
            .BackgroundImageLayout = ImageAlignEnum.CenterCenter
        End With
        With fgCharges.Styles.Add("NotChecked")
            .Display = DisplayEnum.TextOnly
            .BackgroundImage = Nothing
            .BackgroundImageLayout = ImageAlignEnum.CenterCenter
        End With
    End Sub

    Private Sub SetupDisplay()
        ' Bindings are rebuilt even when ProcessAction is Nothing, before the visibility decision.
        CreateBindings(ProcessAction)

        If ProcessAction IsNot Nothing Then
            LoadControl()
            Me.Visible = True
        Else
            Me.Visible = False
        End If
    End Sub

    Private Sub CreateConverters()
        ' All three date boxes use the same month/day/year pattern.
        OrderDateConverter = New FENRIZA_Date_String_Converter(Me.txtOrderDate, "MM/dd/yyyy")
        IssueDateConverter = New FENRIZA_Date_String_Converter(Me.txtIssueDate, "MM/dd/yyyy")
        ExecuteDateConverter = New FENRIZA_Date_String_Converter(Me.txtExecuteStatusDate, "MM/dd/yyyy")
    End Sub

    ''' <summary>
    ''' Each converter is disposed and cleared, so a second call finds Nothing and does nothing.
    ''' </summary>
    Private Sub DeconstructConverters()
        If OrderDateConverter IsNot Nothing Then
            OrderDateConverter.Dispose()
            OrderDateConverter = Nothing
        End If

        If IssueDateConverter IsNot Nothing Then
            IssueDateConverter.Dispose()
            IssueDateConverter = Nothing
        End If

        If ExecuteDateConverter IsNot Nothing Then
            ExecuteDateConverter.Dispose()
            ExecuteDateConverter = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Fills every lookup button from the current action, then loads the related cases list.
    ''' </summary>
    Private Sub LoadControl()
        Populate_btnProcessActionTypeID()
        Populate_btnIssuedToPartyID()
        Populate_btnIssuedToPartyAddressID()
        Populate_btnRequestedByPartyID()
        Populate_btnRequestedByAddressID()
        Populate_btnPartyJudgeID()
        Populate_btnExecuteStatusCode()
        Populate_btnMethod()
        Populate_ExecuteAgencyPartyID()
        Populate_btnExecuteOfficerPartyID()
        Populate_btnReleaseOptions()
        Populate_btnCaseEventID()
        LoadCaseProcessActionCases()
    End Sub

    ''' <summary>
    ''' pnlEvent is shown only when an action exists, its type ID is positive, that ID is in the
    ''' global ProcessActionTypes, and that type requires a case event. For example, a type ID of 0
    ''' or an unknown ID hides the panel.
    ''' </summary>
    Private Sub SetRequireEventInfo()
        If ProcessAction IsNot Nothing Then
            If ProcessAction.ProcessActionTypeID > 0 Then
                If CourtGlobals.Globals.ProcessActionTypes.Contains(ProcessAction.ProcessActionTypeID) Then
                    If CourtGlobals.Globals.ProcessActionTypes.Item(ProcessAction.ProcessActionTypeID).RequireCaseEvent Then
                        pnlEvent.Visible = True
                    Else
                        pnlEvent.Visible = False
                    End If
                Else
                    pnlEvent.Visible = False
                End If
            Else
                pnlEvent.Visible = False
            End If
        Else
            pnlEvent.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Returns True on the first process action in the case whose WarrantNumber equals the given
    ''' one. String.Equals compares exactly, so case and spacing matter, and two Nothing values
    ''' count as a match.
    ''' </summary>
    Private Shadows Function CheckCaseForCPAsWithWarrantNumber(tCase As Business.cCase, warrantNumber As String) As Boolean
        For Each CPA As Business.cCaseProcessAction In tCase.CaseProcessActions
            If String.Equals(warrantNumber, CPA.WarrantNumber) = True Then
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub ShowErrorRemovingCaseMessage()
        ' The current fgCases row must carry a cCase in its UserData, because its CaseNumber is
        ' read to build the message.
        Dim rowIndex As Integer = fgCases.Row
        Dim row As C1.Win.C1FlexGrid.Row = fgCases.Rows(rowIndex)
        Dim tCase As Business.cCase = TryCast(row.UserData, Business.cCase)
        Dim sMessage As String = "Please delete the related active process within Case " + tCase.CaseNumber + " in order to remove it from the list."
        MessageBox.Show(sMessage, "Unable to Remove Selected Case!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

    Private Sub ColorGrids()
        CourtGlobals.SetGridColorsICP(Me.fgCases)
        CourtGlobals.SetGridColorsICP(Me.fgCharges)
    End Sub

    Private Sub ClearfgCharges()
        If Me.fgCharges.IsDisposed Then Exit Sub
        If Me.fgCharges.Disposing Then Exit Sub

        ' Row references to charges are cleared first, then the grid is cut back to its fixed
        ' header rows.
        For x As Integer = 0 To Me.fgCharges.Rows.Count - 1
            Me.fgCharges.Rows(x).UserData = Nothing
        Next
        Me.fgCharges.Rows.Count = Me.fgCharges.Rows.Fixed
    End Sub

#End Region

#Region "fgCharges Events"

    Private Sub fgCharges_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCharges.AfterEdit
        ' The multi-case path runs only when the global setting and the action type's
        ' EnableMultiCase flag are both set; any other combination uses the single-case path.
        If CourtGlobals.Globals.Settings.AllowMultiCaseActiveProcesses Then
            If ProcessAction.ProcessActionType IsNot Nothing AndAlso ProcessAction.ProcessActionType.EnableMultiCase Then
                fgCharges_AfterEdit_MultiCase(sender, e)
            Else
                fgCharges_AfterEdit_SingleCase(sender, e)
            End If
        Else
            fgCharges_AfterEdit_SingleCase(sender, e)
        End If
    End Sub

    Private Sub fgCharges_AfterEdit_SingleCase(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs)
        If Me.fgCharges.IsDisposed Then Exit Sub
        If Me.fgCharges.Disposing Then Exit Sub
        If _loadingChargeGrid Then Exit Sub

        Dim row As C1.Win.C1FlexGrid.Row = Me.fgCharges.Rows(e.Row)
        Dim caseCharge As Business.cCaseCharge = TryCast(row.UserData, Business.cCaseCharge)
        Dim bondAmount As Decimal

        If caseCharge IsNot Nothing Then
            Select Case e.Col
                ' Only a saved action, one with a positive ID, gets the charge linked and its bond
                ' taken from cell 6. Column 2 is set to True either way, so an unsaved action
                ' still counts the row in the total below.
                Case 6 'add caseCharge to ProcessActionCaseCharge
                    If ProcessAction.CaseProcessActionID > 0 Then
                        ProcessAction.AddCPACaseCharge(caseCharge)

                        ProcessAction.SetBondAmountOnCPACC(caseCharge, FENRIZALib.Conversion.CDecFromObj(row.Item(6)))
                    End If
                    row.Item(2) = True
                    Me.fgCharges.Invalidate(e.Row, 2)
            End Select
            Me.fgCharges.Update()
        End If

        caseCharge = Nothing
        row = Nothing

        ' The total is the sum of column 6 over every row whose column 2 reads True. For example,
        ' checked rows of 100 and 250 plus an unchecked row of 50 give 350.
        bondAmount = CDec(0)
        For Each row In Me.fgCharges.Rows
            If FENRIZALib.Conversion.CBoolFromObj(row.Item(2)) = True Then
                bondAmount += Convert.ToDecimal(row.Item(6))
            End If
        Next

        ' A zero total leaves the action's existing bond amount unchanged.
        If bondAmount > 0 Then
            ProcessAction.SetBondAmount = bondAmount
        End If

    End Sub

    Private Sub fgCharges_AfterEdit_MultiCase(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs)
        If Me.fgCharges.IsDisposed Then Exit Sub
        If Me.fgCharges.Disposing Then Exit Sub
        If _loadingChargeGrid Then Exit Sub

        Dim row As C1.Win.C1FlexGrid.Row = Me.fgCharges.Rows(e.Row)
        Dim caseCharge As Business.cCaseCharge = TryCast(row.UserData, Business.cCaseCharge)
        Dim cpa As Business.cCaseProcessAction

        ' Both clone lists are created together on the first multi-case edit and then grow in
        ' step.
        If ProcessAction.CloneCaseIDsList Is Nothing Then
            ProcessAction.CloneCaseIDsList = New List(Of Integer)
            ProcessAction.CloneCPAsList = New List(Of Global.FENRIZA.Court.Business.cCaseProcessAction)
        End If

        If caseCharge IsNot Nothing Then
            Dim tCase As Business.cCase = caseCharge.ParentCase
            ' Looks for an action in the charge's own case with the same warrant number. If none
            ' is found and that case is not the action's parent case, a clone is made and recorded
            ' in both lists. If none is found in the parent case, ProcessAction itself is used.
            cpa = RetrieveRelatedCaseProcessActionForCase(tCase.CaseID)
            If (cpa Is Nothing) And (tCase.CaseID <> ProcessAction.ParentCase.CaseID) Then
                cpa = ProcessAction.CloneCaseProcessAction(ProcessAction, tCase.CaseID)
                ProcessAction.CloneCaseIDsList.Add(tCase.CaseID)
                ProcessAction.CloneCPAsList.Add(cpa)
            ElseIf cpa Is Nothing Then
                cpa = ProcessAction
            End If
            Select Case e.Col
                Case 6 'add caseCharge to ProcessActionCaseCharge
                    ' As in the single-case path, the charge is linked only when the chosen action
                    ' has a positive ID.
                    If cpa.CaseProcessActionID > 0 Then
                        cpa.AddCPACaseCharge(caseCharge)

                        cpa.SetBondAmountOnCPACC(caseCharge, FENRIZALib.Conversion.CDecFromObj(row.Item(6)))
                    End If
                    ' This path marks the row through the "Checked" style rather than by writing
                    ' True into column 2.
                    Me.fgCharges.SetCellStyle(row.Index, 2, "Checked")
                    Me.fgCharges.Invalidate(e.Row, 2)
            End Select
            Me.fgCharges.Update()
        End If

        caseCharge = Nothing
        row = Nothing

        ' The recalculated total is assigned even when it is zero.
        UpdateCPATotalBondAmount()
    End Sub

    ''' <summary>
    ''' Fills columns 1, 3, 4 and 5 from the row's charge, then lets the single-case or multi-case
    ''' routine fill the check style and columns 6 to 8. Column 4 is left as it was when no statute
    ''' number exists.
    ''' </summary>
    Private Sub RefreshRow(ByVal index As Integer)
        Dim row As C1.Win.C1FlexGrid.Row = Me.fgCharges.Rows(index)
        Dim caseCharge As Business.cCaseCharge = TryCast(row.UserData, Business.cCaseCharge)
        Dim summary As String
        Dim chargePhase As String

        If caseCharge IsNot Nothing Then
            row.Item(1) = caseCharge.CaseNumber
            row.Item(3) = caseCharge.ChargeCount
            If (caseCharge.CurrentPhaseStatute IsNot Nothing) AndAlso (caseCharge.CurrentPhaseStatute.StatuteNumber IsNot Nothing) Then
                row.Item(4) = caseCharge.CurrentPhaseStatute.StatuteNumber
            End If
            summary = caseCharge.SummaryDescription
            chargePhase = String.Empty
            ' A prosecutor phase shows its final action code only when that code resolves in the
            ' global prosecutor final actions; otherwise it shows a bare "P".
            Select Case caseCharge.ChargePhase
                Case "C"
                    chargePhase = String.Format("C({0})", caseCharge.CourtActionTaken)
                Case "P"
                    If CourtGlobals.Globals.ProsecutorFinalActions.GetByProsecutorCode(caseCharge.ProsecutorFinalAction) IsNot Nothing Then
                        chargePhase = String.Format("P({0})", caseCharge.ProsecutorFinalAction)
                    Else
                        chargePhase = "P"
                    End If
                Case "I"
                    chargePhase = "I"
                Case ""
            End Select

            ' For example, a court-phase charge reads "C(<action>): <summary>", an initial one "I:
            ' <summary>", and an empty phase shows the summary alone.
            row.Item(5) = String.Format("{0}{1}", IIf(chargePhase.Length > 0, chargePhase & ": ", String.Empty), summary)

            If CourtGlobals.Globals.Settings.AllowMultiCaseActiveProcesses Then
                If ProcessAction.ProcessActionType IsNot Nothing AndAlso ProcessAction.ProcessActionType.EnableMultiCase Then
                    RefreshRow_MultiCase(index, row, caseCharge)
                Else
                    RefreshRow_SingleCase(index, row, caseCharge)
                End If
            Else
                RefreshRow_SingleCase(index, row, caseCharge)
            End If
        End If
    End Sub

    Private Sub RefreshRow_SingleCase(ByVal index As Integer, ByRef row As C1.Win.C1FlexGrid.Row, ByVal caseCharge As Business.cCaseCharge)
        ' Column 2's style and columns 6 to 8 follow whether this action's charge list holds the
        ' charge. A held charge shows its bond, release option and extradition radius; one not
        ' held shows 0 and blanks.
        Dim contain As Boolean = ProcessAction.CaseProcessActionCaseCharges.ContainsCaseCharge(caseCharge)

        If contain Then
            Me.fgCharges.SetCellStyle(row.Index, 2, "Checked")
        Else
            Me.fgCharges.SetCellStyle(row.Index, 2, "NotChecked")
        End If

        If contain Then
            row.Item(6) = ProcessAction.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).BondAmount
            ' A blank code leaves the cell empty. A code with no lookup entry shows a "missing
            ' lookup" text with the code, so the gap is visible in the grid.
            If ProcessAction.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).ReleaseOptionCode.Trim = String.Empty Then
                row.Item(7) = String.Empty
            Else
                Dim rto As Business.cLookup = CourtGlobals.Globals.Lookups.GetByCodeLookupGroup(ProcessAction.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).ReleaseOptionCode, "ReleaseOptions")
                If rto IsNot Nothing Then
                    row.Item(7) = rto.Description
                Else
                    row.Item(7) = "missing lookup for ReleaseOptions code = " & ProcessAction.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).ReleaseOptionCode
                End If
            End If

            If ProcessAction.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).ExtraditionRadiusCode.Trim = String.Empty Then
                row.Item(8) = String.Empty
            Else
                Dim ext As Business.cLookup = CourtGlobals.Globals.Lookups.GetByCodeLookupGroup(ProcessAction.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).ExtraditionRadiusCode, "ExtraditionRadius")
                If ext IsNot Nothing Then
                    row.Item(8) = ext.Description
                Else
                    row.Item(8) = "missing lookup for ExtraditionRadius code = " & ProcessAction.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).ExtraditionRadiusCode
                End If
            End If
        Else
            row.Item(6) = 0
            row.Item(7) = String.Empty
            row.Item(8) = String.Empty
        End If
    End Sub

    Private Sub RefreshRow_MultiCase(ByVal index As Integer, ByRef row As C1.Win.C1FlexGrid.Row, ByVal caseCharge As Business.cCaseCharge)
        ' The charge's case is opened here and always closed in Finally, even if the refresh
        ' throws.
        Dim tCase As Business.cCase = CourtGlobals.Globals.OpenGlobalCase(caseCharge.CaseID)
        Try
        Dim cpa As Business.cCaseProcessAction = RetrieveRelatedCaseProcessActionForCase(tCase.CaseID)
        ' With no matching action in that case, the row is judged against ProcessAction's own
        ' charges.
        If cpa Is Nothing Then
            cpa = ProcessAction
        End If
        Dim contain As Boolean = cpa.CaseProcessActionCaseCharges.ContainsCaseCharge(caseCharge)
        If contain Then
            Me.fgCharges.SetCellStyle(row.Index, 2, "Checked")
        Else
            Me.fgCharges.SetCellStyle(row.Index, 2, "NotChecked")
        End If

        If contain Then
            row.Item(6) = cpa.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).BondAmount
            If cpa.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).ReleaseOptionCode.Trim = String.Empty Then
                row.Item(7) = String.Empty
            Else
                Dim rto As Business.cLookup = CourtGlobals.Globals.Lookups.GetByCodeLookupGroup(cpa.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).ReleaseOptionCode, "ReleaseOptions")
                If rto IsNot Nothing Then
                    row.Item(7) = rto.Description
                Else
                    row.Item(7) = "missing lookup for ReleaseOptions code = " & cpa.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).ReleaseOptionCode
                End If
            End If
            If cpa.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).ExtraditionRadiusCode.Trim = String.Empty Then
                row.Item(8) = String.Empty
            Else
                Dim ext As Business.cLookup = CourtGlobals.Globals.Lookups.GetByCodeLookupGroup(cpa.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).ExtraditionRadiusCode, "ExtraditionRadius")
                If ext IsNot Nothing Then
                    row.Item(8) = ext.Description
                Else
                    row.Item(8) = "missing lookup for ExtraditionRadius code = " & cpa.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).ExtraditionRadiusCode
                End If
            End If
        Else
            row.Item(6) = 0
            row.Item(7) = String.Empty
            row.Item(8) = String.Empty
        End If
        Finally
        CourtGlobals.Globals.CloseGlobalCase(tCase, False)
        tCase = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' A case that is already referenced is used as is and left open. Otherwise it is opened here
    ''' and closed again afterwards, as tracked by globaCase. The first action whose WarrantNumber
    ''' equals ProcessAction's is returned; VB's "=" treats Nothing and an empty string as equal.
    ''' Nothing is returned when the case cannot be opened or nothing matches.
    ''' </summary>
    Public Function RetrieveRelatedCaseProcessActionForCase(caseID As Integer) As Business.cCaseProcessAction
        Dim cpA As Business.cCaseProcessAction = Nothing
        Dim tCase As Business.cCase = Nothing
        Dim globaCase As Boolean = False
        If CourtGlobals.Globals.CaseIsReferenced(caseID) Then
            tCase = CType(CourtGlobals.Globals.OpenCases(caseID), Business.cGlobal.OpenCaseInfo).CaseObject
        Else
            tCase = CourtGlobals.Globals.OpenGlobalCase(caseID)
            If tCase IsNot Nothing Then
                globaCase = True
            End If
        End If

        If tCase IsNot Nothing Then
            If tCase.CaseProcessActions IsNot Nothing Then
                cpA = tCase.CaseProcessActions.Where(Function(x) x.WarrantNumber = ProcessAction.WarrantNumber).FirstOrDefault
            End If
            If globaCase Then
                CourtGlobals.Globals.CloseGlobalCase(caseID)
            End If
        End If

        Return cpA
    End Function

    ''' <summary>
    ''' The total comes from CalculateCPATotalBondAmount and is assigned as is, so a zero total
    ''' clears the bond, unlike the single-case path.
    ''' </summary>
    Private Sub UpdateCPATotalBondAmount()
        Dim bondAmount As Decimal = CDec(0)
        bondAmount = CalculateCPATotalBondAmount()
        ProcessAction.SetBondAmount = bondAmount
    End Sub
#End Region

End Class
