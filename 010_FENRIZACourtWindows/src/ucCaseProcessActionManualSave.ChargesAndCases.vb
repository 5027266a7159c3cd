' Keeps a process-action editor's charge and case grids in step with its business objects, in both
' directions. SetupOrRefreshUI picks one of two layouts: a single-case layout listing only the
' parent case's charges, or a multi-case layout that first fills the cases grid with every case
' sharing the action's warrant number, then lists the charges of the selected case. RefreshRow and
' RefreshRow_Cases turn objects into grid cells, and SetCharges reads the edited cells back into
' the action's charge links. The multi-case test (setting enabled and the action type allows
' multi-case) is repeated in SetupOrRefreshUI, SetCharges and RefreshRow, so all three must stay
' in agreement.
Imports AutoMapper
Imports C1.Win
Imports C1.Win.C1FlexGrid
Imports CourtGlobal
Imports Infragistics.Win
Imports FENRIZA.Common
Imports FENRIZA.Core
Imports FENRIZA.Core.Extensions
Imports FENRIZA.Court.Business
Imports FENRIZALib.Conversion


Partial Class ucCaseProcessActionManualSave
    Inherits DradaNo.FENRIZABaseSingleUC
    Implements ICaseProcessAction

#Region "Form Objects"

#End Region

#Region "Form Variables"

#End Region

#Region "Form Properties"
    ''' <summary>
    ''' Lazily finds and caches the auto-docket entry for this action. A match whose CaseDocketID is
    ''' 0 counts as not found: it is disposed and Nothing is returned.
    ''' </summary>
    Private ReadOnly Property AutoCaseDocket As cCaseDocket
        Get
            ' The cache stays Nothing after a failed lookup, so the search runs again on every
            ' access until a saved docket exists.
            If (mcAutoDocketCaseDocket Is Nothing) Then
                mcAutoDocketCaseDocket = CaseProcessAction.ParentCase.CaseDockets.FindAutoDocket(CaseProcessAction)
                If (mcAutoDocketCaseDocket.CaseDocketID = 0) Then
                    mcAutoDocketCaseDocket.Dispose()
                    mcAutoDocketCaseDocket = Nothing
                End If
            End If
            Return mcAutoDocketCaseDocket
        End Get
    End Property
#End Region

#Region "Methods"


    Private Sub SetupOrRefreshUI()
        ' Multi-case branch: the charges box sits in the rearrest box's slot and the cases grid is
        ' shown beside it.
        If (Globals.Settings.AllowMultiCaseActiveProcesses AndAlso CaseProcessAction.ProcessActionType IsNot Nothing AndAlso CaseProcessAction.ProcessActionType.EnableMultiCase) Then
            ugbCharges.Left = ugbRearrest.Left
            ugbCharges.Width = ugbRearrest.Width
            SetCaseInfo()  'contains call to LoadCaseProcessActionCases
            ' fgCases.Row is the selected row, or negative when nothing is selected. With no
            ' selection the grid falls back to the parent case's charges.
            Dim f As Integer = fgCases.Row
            If f >= 0 Then
                Dim pCase As cCase = TryCast(fgCases.Rows(f).UserData, cCase)
                SetChargeInfoForCase(pCase)
            Else
                SetChargeInfo()
            End If
            UpdateCPATotalBondAmount()
        Else 'Single Case Process - Traditional Layout which is standard for everything but Multi-Case
            SetChargeInfo()
            ugbCases.Visible = False

            ugbCharges.Left = ugbIssueInfo.Left
            ugbCharges.Width = ugbIssueInfo.Width + ugbRearrest.Width + 10
        End If
    End Sub

    ''' <summary>
    ''' Fixed header rows are not charges, so they are subtracted. For example, 1 fixed row plus 5
    ''' charge rows gives 5.
    ''' </summary>
    Public Function GetCaseChargesCount() As Integer Implements ICaseProcessAction.GetCaseChargesCount
        Return fgCharges.Rows.Count - fgCharges.Rows.Fixed
    End Function

    Public Sub SetCharges() Implements ICaseProcessAction.SetCharges
        If (Globals.Settings.AllowMultiCaseActiveProcesses AndAlso CaseProcessAction.ProcessActionType IsNot Nothing AndAlso CaseProcessAction.ProcessActionType.EnableMultiCase) Then
            SetCharges_MultiCase()
        Else
            SetCharges_SingleCase()
        End If
    End Sub

    ''' <summary>
    ''' Copies the grid's Related, bond, release-option and extradition-radius cells onto the
    ''' current action. Nothing happens when the court type does not present charges.
    ''' </summary>
    Public Sub SetCharges_SingleCase()
        Dim lCaseCharge As cCaseCharge = Nothing


        If CaseProcessAction.ParentCaseProcessActions.ParentCase.CourtType.CourtTypePresentation.Charges Then
            For Each row As Row In fgCharges.Rows
                ' Rows without a charge in UserData, such as fixed header rows, are skipped.
                lCaseCharge = TryCast(row.UserData, cCaseCharge)

                If (lCaseCharge IsNot Nothing) Then
                    If CBoolFromObj(row(eChargeCol.Related)) = True Then
                        CaseProcessAction.AddCPACaseCharge(lCaseCharge)
                        CaseProcessAction.SetBondAmountOnCPACC(lCaseCharge, CDecFromObj(row(eChargeCol.BondAmount)
                                                                                           ))
                        ' A blank cell clears the stored code. Text that matches a lookup
                        ' description stores that lookup's code. Text that matches no description
                        ' leaves the stored code as it was, so a "missing lookup" placeholder
                        ' written by RefreshRow_SingleCase round-trips without harm.
                        If row(eChargeCol.ReleaseOptions).ToString.Trim.Length = 0 Then
                            CaseProcessAction.SetReleaseOptionOnCPACC(lCaseCharge, String.Empty)
                        ElseIf Globals.Lookups.GetByDescription(StringFromObject(row(eChargeCol.ReleaseOptions)), "ReleaseOptions") IsNot Nothing Then
                            CaseProcessAction.SetReleaseOptionOnCPACC(lCaseCharge, Globals.Lookups.GetByDescription(StringFromObject(row(eChargeCol.ReleaseOptions)), "ReleaseOptions").Code)
                        End If
                        If row(eChargeCol.ExtraditionRadius).ToString.Trim.Length = 0 Then
                            CaseProcessAction.SetExtraditionRadiusOnCPACC(lCaseCharge, String.Empty)
                        ElseIf Globals.Lookups.GetByDescription(StringFromObject(row(eChargeCol.ExtraditionRadius)), "ExtraditionRadius") IsNot Nothing Then
                            CaseProcessAction.SetExtraditionRadiusOnCPACC(lCaseCharge, Globals.Lookups.GetByDescription(StringFromObject(row(eChargeCol.ExtraditionRadius)), "ExtraditionRadius").Code)
                        End If

                    Else
                        ' Unticking Related detaches the charge from the action.
                        CaseProcessAction.RemoveCPACaseCharge(lCaseCharge)
                    End If
                End If
            Next

            ' Only an action that already has an ID is saved here. A new action's charge links
            ' stay in memory until it is saved elsewhere.
            If CaseProcessAction.CaseProcessActionID > 0 Then
                CaseProcessAction.Save()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Multi-case version of SetCharges_SingleCase. The charges shown can belong to another case
    ''' linked by the warrant number, so edits go to that case's own process action rather than to
    ''' CaseProcessAction.
    ''' </summary>
    Public Sub SetCharges_MultiCase()
        Dim lCase As cCase = Nothing
        Dim lCPA As cCaseProcessAction = Nothing
        Dim lCaseCharge As cCaseCharge = Nothing


        If CaseProcessAction.ParentCaseProcessActions.ParentCase.CourtType.CourtTypePresentation.Charges Then
            For Each row As Row In fgCharges.Rows
                lCaseCharge = TryCast(row.UserData, cCaseCharge)
                If lCaseCharge IsNot Nothing Then
                    lCase = lCaseCharge.ParentCase
                    ' The target action is resolved only once, from the first charge row whose
                    ' case has an action with the same warrant number. Every later row reuses it.
                    ' When several actions match, the last one in the loop wins.
                    If lCPA Is Nothing Then 'Check Once -- Mulit-Case Edit - CPA is associated to multiple cases through a warrant number
                        'Search for CPA with matching warrant number and the current charges's case id
                        For Each loopCPA As cCaseProcessAction In lCase.CaseProcessActions
                            If (Not String.IsNullOrEmpty(CaseProcessAction.WarrantNumber) And String.Equals(loopCPA.WarrantNumber, CaseProcessAction.WarrantNumber)) Then
                                lCPA = loopCPA
                            End If
                        Next
                        ' If no match is found, the row is skipped and the search is tried again
                        ' on the next row.
                        If lCPA Is Nothing Then
                            Continue For
                        End If
                    End If
                    If CBoolFromObj(row(eChargeCol.Related)) = True Then
                        lCPA.AddCPACaseCharge(lCaseCharge)
                        lCPA.SetBondAmountOnCPACC(lCaseCharge, CDecFromObj(row(eChargeCol.BondAmount)))
                        If row(eChargeCol.ReleaseOptions).ToString.Trim.Length = 0 Then
                            lCPA.SetReleaseOptionOnCPACC(lCaseCharge, String.Empty)
                        ElseIf Globals.Lookups.GetByDescription(StringFromObject(row(eChargeCol.ReleaseOptions)), "ReleaseOptions") IsNot Nothing Then
                            lCPA.SetReleaseOptionOnCPACC(lCaseCharge, Globals.Lookups.GetByDescription(StringFromObject(row(eChargeCol.ReleaseOptions)), "ReleaseOptions").Code)
                        End If
                        If row(eChargeCol.ExtraditionRadius).ToString.Trim.Length = 0 Then
                            lCPA.SetExtraditionRadiusOnCPACC(lCaseCharge, String.Empty)
                        ElseIf Globals.Lookups.GetByDescription(StringFromObject(row(eChargeCol.ExtraditionRadius)), "ExtraditionRadius") IsNot Nothing Then
                            lCPA.SetExtraditionRadiusOnCPACC(lCaseCharge, Globals.Lookups.GetByDescription(StringFromObject(row(eChargeCol.ExtraditionRadius)), "ExtraditionRadius").Code)
                        End If

                    Else
                        lCPA.RemoveCPACaseCharge(lCaseCharge)
                    End If

                End If
            Next
            ' Only the one resolved action is saved, and only if it has already been persisted.
            If lCPA IsNot Nothing Then   'Mulit-Case Edit
                If lCPA.CaseProcessActionID > 0 Then
                    lCPA.Save()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears UserData on every row and then truncates back to the fixed rows, so headers survive.
    ''' The disposed check allows this to run during teardown.
    ''' </summary>
    Private Sub ClearfgCharges()
        If (Not fgCharges.IsDisposed AndAlso Not fgCharges.Disposing) Then
            For i As Integer = 0 To fgCharges.Rows.Count - 1
                fgCharges.Rows(i).UserData = Nothing
            Next
            fgCharges.Rows.Count = fgCharges.Rows.Fixed
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the charge grid from the parent case's charges, sorted by ChargeCount, one row per
    ''' charge.
    ''' </summary>
    Private Sub LoadCharges()
        If (Not fgCharges.IsDisposed AndAlso Not fgCharges.Disposing) Then
            Try
                ' The loading flag stays raised while rows are built. Finally lowers it even if
                ' RefreshRow throws.
                _loadingChargeGrid = True
                ClearfgCharges()

                Dim lCharges As cCaseCharges
                Dim lCharge As cCaseCharge = Nothing
                Dim lRow As Row


                lCharges = CaseProcessAction.ParentCase.CaseCharges

                lCharges.Sort("ChargeCount")

                For loopCharges As Integer = 0 To lCharges.Count() - 1
                    lCharge = lCharges.Items(loopCharges)
                    lRow = fgCharges.Rows.Add
                    lRow.UserData = lCharge
                    ' RefreshRow fills the cells from the charge just stored in UserData, so
                    ' UserData must be set first.
                    RefreshRow(lRow.Index())
                Next
                lCharges = Nothing

                _loadingChargeGrid = False

            Finally
                _loadingChargeGrid = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Loads the parent case's charges only when this action belongs to a collection whose parent
    ''' item is a cCase. In all other cases the box's visibility is left untouched.
    ''' </summary>
    Private Sub SetChargeInfo()
        If (Not CaseProcessAction.ParentCollection Is Nothing) Then
            If (Not CaseProcessAction.ParentCollection.ParentItem Is Nothing) Then
                Dim oParentCase As cCase
                oParentCase = TryCast(CaseProcessAction.ParentCollection.ParentItem, cCase)
                If (oParentCase IsNot Nothing) Then
                    If (oParentCase.CourtType.CourtTypePresentation.Charges) Then
                        ugbCharges.Visible = True
                        LoadCharges()
                    Else
                        ugbCharges.Visible = False
                    End If
                End If
            End If
        End If
        ' Invalidate followed by Update forces an immediate repaint rather than waiting for the
        ' next paint message.
        ugbCharges.Invalidate()
        ugbCharges.Update()
    End Sub

    ''' <summary>
    ''' Same as LoadCharges, except the charges come from the given case instead of the action's
    ''' parent case. It is used for the row selected in the cases grid.
    ''' </summary>
    Private Sub LoadChargesForCase(tCase As cCase)
        If (Not fgCharges.IsDisposed AndAlso Not fgCharges.Disposing) Then
            Try
                _loadingChargeGrid = True
                ClearfgCharges()

                Dim lCharges As cCaseCharges
                Dim lCharge As cCaseCharge = Nothing
                Dim lRow As Row


                lCharges = tCase.CaseCharges

                lCharges.Sort("ChargeCount")

                For loopCharges As Integer = 0 To lCharges.Count() - 1
                    lCharge = lCharges.Items(loopCharges)
                    lRow = fgCharges.Rows.Add
                    lRow.UserData = lCharge
                    RefreshRow(lRow.Index())
                Next
                lCharges = Nothing

                _loadingChargeGrid = False

            Finally
                _loadingChargeGrid = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the charges box based on the given case's court type, then repaints it. tCase
    ''' is dereferenced directly, so it must not be Nothing.
    ''' </summary>
    Private Sub SetChargeInfoForCase(tCase As cCase)
        If (tCase.CourtType.CourtTypePresentation.Charges) Then
            ugbCharges.Visible = True
            LoadChargesForCase(tCase)
        Else
            ugbCharges.Visible = False
        End If
        ugbCharges.Invalidate()
        ugbCharges.Update()
    End Sub


    ''' <summary>
    ''' Unlike ClearfgCharges, this removes every row, fixed rows included.
    ''' </summary>
    Private Sub ClearfgCases()
        If (Not fgCases.IsDisposed AndAlso Not fgCases.Disposing) Then
            For i As Integer = 0 To fgCases.Rows.Count - 1
                fgCases.Rows(i).UserData = Nothing
            Next
            fgCases.Rows.Count = 0
        End If
    End Sub

    ''' <summary>
    ''' Returns the cases that share the action's warrant number, or Nothing when there is no action
    ''' or no warrant number.
    ''' </summary>
    Private Function RetrieveCaseProcessActionCasesByWarrantNumber(warrantNumber As String) As List(Of Business.cCase)
        Dim iCases As List(Of Business.cCase) = Nothing
        If CaseProcessAction IsNot Nothing And Not (String.IsNullOrEmpty(CaseProcessAction.WarrantNumber)) Then
            iCases = Globals.GetCasesFromWarrantNumber(CaseProcessAction.WarrantNumber)
        End If

        Return iCases
    End Function

    ''' <summary>
    ''' Refills the cases grid. The parent case is the fallback when no warrant-linked cases are
    ''' found.
    ''' </summary>
    Private Sub LoadCaseProcessActionCases()
        ClearfgCases()

        Dim iCases As List(Of Business.cCase) = Nothing

        If CaseProcessAction IsNot Nothing AndAlso Not (String.IsNullOrEmpty(CaseProcessAction.WarrantNumber)) Then
            iCases = CType(RetrieveCaseProcessActionCasesByWarrantNumber(CaseProcessAction.WarrantNumber), List(Of Business.cCase))
        End If

        If iCases IsNot Nothing AndAlso iCases.Count > 0 Then
            ' This starting count is overwritten by RefreshRow_Cases as each row is added. It ends
            ' equal to the grid's row count.
            CaseCount = iCases.Count()
            For Each iCase As Business.cCase In iCases
                LoadCase(CType(iCase, cCase))
                ' Each case is closed right after its row is built, yet the row's UserData keeps a
                ' reference to the case object.
                Globals.CloseGlobalCase(iCase, False)
            Next
            iCases.Clear()
            iCases = Nothing
        Else 'When there are no related cases, Warrant # may not be present, add parent case
            ' CaseCount is 1 here even if ParentCase is Nothing and no row is added.
            CaseCount = 1
            If ParentCase IsNot Nothing Then
                LoadCase(CType(ParentCase, cCase))
            End If
        End If
    End Sub

    Private Sub LoadCase(tCase As cCase)
        Dim iRow As C1.Win.C1FlexGrid.Row = Nothing
        iRow = fgCases.Rows.Add()
        iRow.UserData = tCase
        RefreshRow_Cases(iRow.Index)
    End Sub

    ''' <summary>
    ''' Linear scan of the cases grid that compares CaseID. It returns False for an empty grid.
    ''' </summary>
    Public Function IsCaseInList(id As Integer) As Boolean Implements ICaseProcessAction.IsCaseInList
        Dim retval As Boolean
        Dim iCase As cCase = Nothing

        For Each row As C1.Win.C1FlexGrid.Row In fgCases.Rows
            iCase = Nothing
            If row.UserData IsNot Nothing Then
                iCase = TryCast(row.UserData, Business.cCase)
                If iCase IsNot Nothing And iCase.CaseID = id Then
                    retval = True
                    Exit For
                End If
            End If
        Next

        Return retval
    End Function

    ''' <summary>
    ''' Appends rows for the given case IDs without clearing the grid first. A Nothing list adds
    ''' nothing. No duplicate check is made here; IsCaseInList is the separate check for that.
    ''' </summary>
    Public Sub LoadCases(Optional id As List(Of Integer) = Nothing) Implements ICaseProcessAction.LoadCases
        Dim iCase As cCase = Nothing
        Dim iRow As Row

        For Each i As Integer In If(id, New List(Of Integer))
            ' Each case is opened only long enough to fill its row, then closed, while the row
            ' keeps the object in UserData.
            iCase = CType(Globals.OpenGlobalCase(i), cCase)
            iRow = fgCases.Rows.Add()
            iRow.UserData = iCase
            RefreshRow_Cases(iRow.Index)
            Globals.CloseGlobalCase(iCase, False)
            iCase = Nothing
        Next
    End Sub

    Private Sub SetCaseInfo()
        ' The cases grid is shown only when the action's collection is owned by a case. Otherwise
        ' it is hidden.
        If (Not CaseProcessAction.ParentCollection Is Nothing) AndAlso TypeOf CaseProcessAction.ParentCollection.ParentItem Is cCase Then
            ugbCases.Visible = True
            LoadCaseProcessActionCases()
        Else
            ugbCases.Visible = False
        End If
        ugbCases.Invalidate()
        ugbCases.Update()
    End Sub


    ''' <summary>
    ''' Update CASE grid fields
    ''' </summary>
    ''' <param name="index"></param>
    Private Sub RefreshRow_Cases(ByVal index As Integer)
        ' Writes the case number and first defendant's name. It also resets CaseCount to the
        ' grid's current row count, so the count grows as rows are added one by one.
        Dim row As Row = fgCases.Rows(index)
        Dim tcase As cCase = TryCast(row.UserData, cCase)
        If (tcase IsNot Nothing) Then
            row(eCaseCol.CaseNumber) = tcase.CaseNumber
            row(eCaseCol.DefendantName) = tcase.FirstDefendant.DisplayName
            CaseCount = fgCases.Rows.Count
        End If
    End Sub

    ''' <summary>
    ''' Shows the event label only when the action's type is known and requires a case event. The
    ''' notes box shrinks from 87 to 68 to make room for the label. Every other path hides the label
    ''' and restores 87.
    ''' </summary>
    Private Sub SetRequireEventInfo()
        If ((Not CaseProcessAction Is Nothing) AndAlso CaseProcessAction.ProcessActionTypeID > 0) Then
            If Globals.ProcessActionTypes.Contains(CaseProcessAction.ProcessActionTypeID) Then
                If Globals.ProcessActionTypes(CaseProcessAction.ProcessActionTypeID).RequireCaseEvent Then
                    lblCaseEvent.Visible = True
                    ' An event ID above 0 means an event is already linked; otherwise the label
                    ' prompts the user to pick one.
                    If (CaseProcessAction.CaseEventID > 0) Then
                        lblCaseEvent.Text = CaseProcessAction.CaseEvent.ToString
                    Else
                        lblCaseEvent.Text = "Click here to choose an associated event"
                    End If
                    txtIssuanceNotes.Height = 68
                    ugbIssueInfo.Invalidate()
                    ugbIssueInfo.Update()
                Else
                    lblCaseEvent.Visible = False
                    txtIssuanceNotes.Height = 87
                    ugbIssueInfo.Invalidate()
                    ugbIssueInfo.Update()
                End If
            Else
                lblCaseEvent.Visible = False
                txtIssuanceNotes.Height = 87
                ugbIssueInfo.Invalidate()
                ugbIssueInfo.Update()
            End If
        Else
            lblCaseEvent.Visible = False
            txtIssuanceNotes.Height = 87
            ugbIssueInfo.Invalidate()
            ugbIssueInfo.Update()
        End If
    End Sub

    ''' <summary>
    ''' Returns True if any process action on the case has exactly this warrant number.
    ''' String.Equals is ordinal and case-sensitive, so Nothing matches only Nothing, not an empty
    ''' string.
    ''' </summary>
    Private Function CheckCaseForCPAsWithWarrantNumber(tCase As cCase, warrantNumber As String) As Boolean
        For Each lCase As cCaseProcessAction In tCase.CaseProcessActions
            If String.Equals(warrantNumber, lCase.WarrantNumber) Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Fills the columns that both layouts share from the charge in the row's UserData, then hands
    ''' off to the layout-specific refresh for the Related, bond, release and radius columns.
    ''' </summary>
    Private Overloads Sub RefreshRow(ByVal index As Integer)
        Dim row As Row = fgCharges.Rows(index)
        Dim lCharge As cCaseCharge = TryCast(row.UserData, cCaseCharge)
        If (Not lCharge Is Nothing) Then
            row(eChargeCol.CaseNumber) = lCharge.CaseNumber
            row(eChargeCol.ChargeCount) = lCharge.ChargeCount()
            ' The statute cell is written only when a current-phase statute number exists;
            ' otherwise it keeps whatever it held.
            If Not (lCharge.CurrentPhaseStatute Is Nothing) Then
                If Not lCharge.CurrentPhaseStatute.StatuteNumber Is Nothing Then
                    row(eChargeCol.Statute) = lCharge.CurrentPhaseStatute.StatuteNumber
                End If
            End If
            Dim lChargeDescription As String = lCharge.SummaryDescription
            Dim lActionTaken As String = String.Empty
            ' The description gets a prefix for the charge phase. "C" adds the court action taken
            ' in parentheses. "P" adds the prosecutor final action only when that code is found in
            ' the global list, and otherwise just "P". "I" adds just "I". Any other phase adds no
            ' prefix.
            Select Case lCharge.ChargePhase
                Case "C"
                    lActionTaken = $"C({lCharge.CourtActionTaken})"
                Case "P"
                    If (Globals.ProsecutorFinalActions.GetByProsecutorCode(lCharge.ProsecutorFinalAction) IsNot Nothing) Then
                        lActionTaken = $"P({lCharge.ProsecutorFinalAction})"
                    Else
                        lActionTaken = "P"
                    End If
                Case "I"
                    lActionTaken = "I"
                Case ""

                Case Else

            End Select
            ' For example, phase "I" with description "Theft" gives "I: Theft". An unrecognised
            ' phase leaves plain "Theft".
            row(eChargeCol.Description) = String.Format("{0}{1}", IIf(lActionTaken.Length > 0, lActionTaken & ": ", String.Empty), lChargeDescription)

            If Globals.Settings.AllowMultiCaseActiveProcesses AndAlso CaseProcessAction.ProcessActionType IsNot Nothing AndAlso CaseProcessAction.ProcessActionType.EnableMultiCase Then
                RefreshRow_MultiCase(index, row, lCharge)
            Else
                RefreshRow_SingleCase(index, row, lCharge)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ticks Related when the action's charge links contain this charge, and if so copies that
    ''' link's bond amount, release option and extradition radius into the row. Codes are shown as
    ''' their lookup descriptions.
    ''' </summary>
    Private Sub RefreshRow_SingleCase(index As Integer, ByRef row As Row, caseCharge As cCaseCharge)
        Dim lChecked As Boolean = CaseProcessAction.CaseProcessActionCaseCharges.ContainsCaseCharge(caseCharge)
        row(eChargeCol.Related) = lChecked
        If lChecked Then
            row(eChargeCol.BondAmount) = CaseProcessAction.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).BondAmount
            Dim lBLookup As cLookup
            ' A blank code shows an empty cell instead of being looked up.
            If (CaseProcessAction.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).ReleaseOptionCode.Trim = String.Empty) Then
                row(eChargeCol.ReleaseOptions) = String.Empty
            Else
                lBLookup = Globals.Lookups.GetByCodeLookupGroup(CaseProcessAction.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).ReleaseOptionCode, "ReleaseOptions")
                If Not lBLookup Is Nothing Then
                    row(eChargeCol.ReleaseOptions) = lBLookup.Description
                Else
                    ' An unknown code is shown with a readable placeholder instead of being
                    ' dropped. SetCharges_SingleCase finds no description for this text and leaves
                    ' the stored code as it was.
                    row(eChargeCol.ReleaseOptions) = "missing lookup for ReleaseOptions code = " & CaseProcessAction.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).ReleaseOptionCode
                End If
            End If
            If (CaseProcessAction.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).ExtraditionRadiusCode.Trim = String.Empty) Then
                row(eChargeCol.ExtraditionRadius) = String.Empty
            Else
                Dim lRLookup As cLookup
                lRLookup = Globals.Lookups.GetByCodeLookupGroup(CaseProcessAction.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).ExtraditionRadiusCode, "ExtraditionRadius")

                If Not lRLookup Is Nothing Then
                    row(eChargeCol.ExtraditionRadius) = lRLookup.Description
                Else
                    row(eChargeCol.ExtraditionRadius) = "missing lookup for ExtraditionRadius code = " & CaseProcessAction.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).ExtraditionRadiusCode
                End If
            End If
        Else
            ' Unlinked charges show a zero bond and blank options, which SetCharges ignores
            ' because Related is unticked.
            row(eChargeCol.BondAmount) = 0
            row(eChargeCol.ReleaseOptions) = String.Empty
            row(eChargeCol.ExtraditionRadius) = String.Empty
        End If
    End Sub

#End Region

End Class
