' Fills and refreshes the action control's charge grid (fgCharges) and related-case grid
' (fgCases), and adjusts the issuance area's layout. SetChargeInfo and SetCaseInfo decide whether
' each group box is shown, then rebuild its grid: each row keeps its business object in UserData,
' and RefreshRow or RefreshRow_Cases turns that object into cell values. Charge rows take their
' related, bond, release and extradition cells either from the current process action or, in
' multi-case mode, from the action in the charge's own case that shares the warrant number. Cases
' opened through Globals.OpenGlobalCase here are closed again once their rows or values are
' filled. The bond total is summed over the listed cases' related actions and written back to the
' action, after which the bound bond textbox is reloaded.
Imports C1.Win.C1FlexGrid

Imports FENRIZA.DradaNo
Imports FENRIZA.Core
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Common.Business
Imports FENRIZA.Court
Imports FENRIZA.Court.Business
Imports FENRIZA.GalsaLix
Imports FENRIZA.Court.TSI30

Partial Public Class ucCaseProcessAction
  Inherits FENRIZABaseSingleUC
  Implements ICaseProcessAction


#Region "Declarations"

#End Region 'Declarations

#Region "Charge Methods"

  ''' <summary>
  ''' Rebuilds fgCharges from the parent case's charges, sorted by ChargeCount so that counts 3, 1,
  ''' 2 appear as rows 1, 2, 3. _loadingChargeGrid stays True while rows are cleared and added, and
  ''' the Finally block resets it even when loading throws.
  ''' </summary>
  Private Sub LoadCharges()
    ' if the form is terminating or the grid is in the process of disposing then don't do anything.
    If Not Me.fgCharges.IsDisposed AndAlso Not Me.fgCharges.Disposing Then
      Try
        Me._loadingChargeGrid = True
        Me.ClearfgCharges()

        Dim tempObjs As cCaseCharges = Me.CaseProcessAction.ParentCase.CaseCharges
        tempObjs.Sort("ChargeCount")

        Dim tempObj As cCaseCharge = Nothing
        Dim row As Row

        For i As Integer = 0 To tempObjs.Count - 1
          tempObj = tempObjs.Items(i)
          row = Me.fgCharges.Rows.Add
          ' RefreshRow reads the charge back from UserData by row index, so UserData must be set
          ' before RefreshRow is called.
          row.UserData = tempObj
          RefreshRow(row.Index)
        Next

        tempObjs = Nothing
        Me._loadingChargeGrid = False
      Finally
        Me._loadingChargeGrid = False
      End Try
    End If
  End Sub

  ''' <summary>
  ''' Visibility is decided only when the action's parent collection belongs to a cCase; otherwise
  ''' the group box keeps its current visibility but is still repainted.
  ''' </summary>
  Private Sub SetChargeInfo()
    If Not Me.CaseProcessAction.ParentCollection Is Nothing Then
      If Not Me.CaseProcessAction.ParentCollection.ParentItem Is Nothing AndAlso TypeOf Me.CaseProcessAction.ParentCollection.ParentItem Is cCase Then
        If DirectCast(Me.CaseProcessAction.ParentCollection.ParentItem, cCase).CourtType.CourtTypePresentation.Charges Then
          Me.ugbCharges.Visible = True
          LoadCharges()
        Else
          Me.ugbCharges.Visible = False
        End If
      End If
    End If
    ' Invalidate followed by Update forces an immediate repaint instead of waiting for the message
    ' loop.
    Me.ugbCharges.Invalidate()
    Me.ugbCharges.Update()
  End Sub

  ''' <summary>
  ''' Same rebuild as LoadCharges, but the charges come from the case passed in rather than from the
  ''' process action's parent case.
  ''' </summary>
  Private Sub LoadChargesForCase(ByVal tCase As cCase)
    ' if the form is terminating or the grid is in the process of disposing then don't do anything.
    If Not Me.fgCharges.IsDisposed AndAlso Not Me.fgCharges.Disposing Then

      Try
        Me._loadingChargeGrid = True

        ClearfgCharges()

        Dim tempObjs As cCaseCharges = tCase.CaseCharges
        tempObjs.Sort("ChargeCount")

        Dim tempObj As cCaseCharge = Nothing
        Dim row As Row

        For i As Integer = 0 To tempObjs.Count - 1
          tempObj = tempObjs.Items(i)
          row = Me.fgCharges.Rows.Add
          row.UserData = tempObj
          RefreshRow(row.Index)
        Next

        tempObjs = Nothing
        Me._loadingChargeGrid = False
      Finally
        Me._loadingChargeGrid = False
      End Try

    End If

  End Sub

  ''' <summary>
  ''' Unlike SetChargeInfo, this takes the case directly, so the court type's Charges flag always
  ''' decides visibility, and charges load only when the group is shown.
  ''' </summary>
  Private Sub SetChargeInfoForCase(ByVal tCase As cCase)
    If tCase.CourtType.CourtTypePresentation.Charges Then
      Me.ugbCharges.Visible = True
      LoadChargesForCase(tCase)
    Else
      Me.ugbCharges.Visible = False
    End If
    Me.ugbCharges.Invalidate()
    Me.ugbCharges.Update()
  End Sub

  ''' <summary>
  ''' Clears every row's UserData before setting the row count to zero, so no removed row still
  ''' refers to a case object; nothing happens while the grid is disposed or disposing.
  ''' </summary>
  Private Sub ClearfgCases()
    If Not Me.fgCases.IsDisposed AndAlso Not Me.fgCases.Disposing Then
      For i As Integer = 0 To Me.fgCases.Rows.Count - 1
        Me.fgCases.Rows(i).UserData = Nothing
      Next
      Me.fgCases.Rows.Count = 0
    End If
  End Sub

  ''' <summary>
  ''' Returns Nothing when the action has no warrant number; otherwise returns whatever list
  ''' Globals.GetCasesFromWarrantNumber gives for the action's own WarrantNumber.
  ''' </summary>
  Private Function RetrieveCaseProcessActionCasesByWarrantNumber(ByVal warrantNumber As String) As List(Of cCase)
    Dim caseList As List(Of cCase) = Nothing

    If Not Me.CaseProcessAction Is Nothing And Not String.IsNullOrEmpty(Me.CaseProcessAction.WarrantNumber) Then
      caseList = Globals.GetCasesFromWarrantNumber(Me.CaseProcessAction.WarrantNumber)
    End If

    Return caseList
  End Function

  ''' <summary>
  ''' Lists every case that shares the action's warrant number, closing each case with
  ''' CloseGlobalCase once its row is filled; with no match, only the parent case is listed.
  ''' </summary>
  Private Sub LoadCaseProcessActionCases()
    ' if the form is terminating or the grid is in the process of disposing then don't do anything.
    ClearfgCases()

    Dim caseList As List(Of cCase) = Nothing
    If Not Me.CaseProcessAction Is Nothing AndAlso Not String.IsNullOrEmpty(Me.CaseProcessAction.WarrantNumber) Then
      caseList = RetrieveCaseProcessActionCasesByWarrantNumber(Me.CaseProcessAction.WarrantNumber)
    End If

    If Not caseList Is Nothing AndAlso caseList.Count > 0 Then
      ' CaseCount is first set to the list size, and RefreshRow_Cases then resets it to the grid's
      ' row count as each row is filled.
      Me.CaseCount = caseList.Count
      For Each tCase As cCase In caseList
        LoadCase(tCase)
        CourtGlobal.Globals.CloseGlobalCase(tCase, False)
      Next
      caseList.Clear()
      caseList = Nothing
    Else
      ' CaseCount becomes 1 even when ParentCase is Nothing and no row is added.
      Me.CaseCount = 1
      If Not Me.ParentCase Is Nothing Then
        LoadCase(Me.ParentCase)
        ' if no cases were found above then old case process action maybe. In that case the parent case should be the only case
      End If
    End If
  End Sub

  ''' <summary>
  ''' Appends one row holding the case and fills its cells; the grid is not cleared first, so
  ''' callers clear it when rebuilding.
  ''' </summary>
  Private Sub LoadCase(ByVal tCase As cCase)
    Dim row As C1.Win.C1FlexGrid.Row = Nothing

    row = Me.fgCases.Rows.Add
    row.UserData = tCase
    RefreshRow_Cases(row.Index)
  End Sub

  ''' <summary>
  ''' Scans fgCases rows in order and returns True on the first row whose case has the given CaseID;
  ''' it returns False for an empty grid or when no ID matches.
  ''' </summary>
  Public Function IsCaseInList(ByVal id As Integer) As Boolean Implements ICaseProcessAction.IsCaseInList
    Dim tCase As Business.cCase = Nothing

    For Each row As C1.Win.C1FlexGrid.Row In Me.fgCases.Rows
      tCase = Nothing
      If row.UserData IsNot Nothing Then
        tCase = TryCast(row.UserData, Business.cCase)
        If tCase IsNot Nothing And tCase.CaseID = id Then
          Return True
        End If
      End If
    Next
    Return False
  End Function

  ''' <summary>
  ''' Appends one row per ID without clearing the grid or checking for duplicates, so an ID already
  ''' listed gets a second row unless the caller checks IsCaseInList first. IDs whose case cannot be
  ''' opened are skipped, and each opened case is closed after its row is filled.
  ''' </summary>
  Private Sub LoadCases(Optional ByVal id As List(Of Integer) = Nothing) Implements ICaseProcessAction.LoadCases
    Dim tCase As Business.cCase = Nothing
    Dim r As C1.Win.C1FlexGrid.Row = Nothing

    For Each i As Integer In id
      tCase = CourtGlobal.Globals.OpenGlobalCase(i)
      If tCase IsNot Nothing Then
        r = Me.fgCases.Rows.Add
        r.UserData = tCase
        RefreshRow_Cases(r.Index)

        CourtGlobal.Globals.CloseGlobalCase(tCase, False)
        tCase = Nothing
      End If
    Next
  End Sub

  ''' <summary>
  ''' TypeOf on a Nothing ParentItem is False, so a missing parent item hides the cases group just
  ''' as a non-case parent does.
  ''' </summary>
  Private Sub SetCaseInfo()
    If Not Me.CaseProcessAction.ParentCollection Is Nothing AndAlso TypeOf Me.CaseProcessAction.ParentCollection.ParentItem Is cCase Then
      Me.ugbCases.Visible = True
      LoadCaseProcessActionCases()
    Else
      Me.ugbCases.Visible = False
    End If
    Me.ugbCases.Invalidate()
    Me.ugbCases.Update()
  End Sub

  ''' <summary>
  ''' Writes the case number and first defendant's display name; CaseCount tracks the grid's row
  ''' count, so after a third row is filled it is 3.
  ''' </summary>
  Private Sub RefreshRow_Cases(ByVal index As Integer)
    Dim row As C1.Win.C1FlexGrid.Row = Nothing
    Dim tempObj As cCase = Nothing

    row = Me.fgCases.Rows(index)
    tempObj = TryCast(row.UserData, cCase)
    If tempObj IsNot Nothing Then
      row.Item(eCaseCol.CaseNumber) = tempObj.CaseNumber
      row.Item(eCaseCol.DefendantName) = tempObj.FirstDefendant.DisplayName
      Me.CaseCount = Me.fgCases.Rows.Count
    End If

  End Sub

#End Region 'Charge Methods

#Region "Issuance Method"
  ''' <summary>
  ''' Only when the action's type is known and requires a case event is the event label shown and
  ''' the notes box shrunk to 68 to make room for it. Every other path, including no action, a type
  ''' ID of 0 or less, or an unknown type ID, hides the label and restores the height to 87.
  ''' </summary>
  Private Sub SetRequireEventInfo()
    If Not Me.CaseProcessAction Is Nothing AndAlso Me.CaseProcessAction.ProcessActionTypeID > 0 Then
      If Globals.ProcessActionTypes.Contains(Me.CaseProcessAction.ProcessActionTypeID) Then
        If Globals.ProcessActionTypes(Me.CaseProcessAction.ProcessActionTypeID).RequireCaseEvent Then
          Me.lblCaseEvent.Visible = True
          ' Shows the linked event when one is set, or else a prompt asking the user to pick one.
          If Me.CaseProcessAction.CaseEventID > 0 Then
            Me.lblCaseEvent.Text = Me.CaseProcessAction.CaseEvent.ToString
          Else
            Me.lblCaseEvent.Text = "Click here to choose an associated event"
          End If
          Me.txtIssuanceNotes.Height = 68
          Me.ugbIssueInfo.Invalidate()
          Me.ugbIssueInfo.Update()
        Else
          Me.lblCaseEvent.Visible = False
          Me.txtIssuanceNotes.Height = 87
          Me.ugbIssueInfo.Invalidate()
          Me.ugbIssueInfo.Update()
        End If
      Else
        Me.lblCaseEvent.Visible = False
        Me.txtIssuanceNotes.Height = 87
        Me.ugbIssueInfo.Invalidate()
        Me.ugbIssueInfo.Update()
      End If
    Else
      Me.lblCaseEvent.Visible = False
      Me.txtIssuanceNotes.Height = 87
      Me.ugbIssueInfo.Invalidate()
      Me.ugbIssueInfo.Update()
    End If
  End Sub
#End Region 'Issuance Method

#Region "Grid Filling Methods"
  ''' <summary>
  ''' String.Equals(String, String) compares ordinally and case-sensitively, and two Nothing values
  ''' count as equal; the method returns on the first matching action.
  ''' </summary>
  Private Function CheckCaseForCPAsWithWarrantNumber(ByVal tCase As cCase, ByVal warrantNumber As String) As Boolean
    For Each tempCpa As Business.cCaseProcessAction In tCase.CaseProcessActions
      If String.Equals(warrantNumber, tempCpa.WarrantNumber) Then Return True
    Next
    Return False
  End Function

  ''' <summary>
  ''' Fills one charge row from its cCaseCharge; rows whose UserData is not a charge are left
  ''' untouched. The statute cell is written only when both the current-phase statute and its number
  ''' exist.
  ''' </summary>
  Private Sub RefreshRow(ByVal index As Integer)
    Dim row As C1.Win.C1FlexGrid.Row = Nothing
    Dim caseCharge As cCaseCharge = Nothing

    row = Me.fgCharges.Rows(index)
    caseCharge = TryCast(row.UserData, cCaseCharge)
    If caseCharge IsNot Nothing Then
      Dim tempStr As String
      Dim tempChargeAct As String
      Dim tempPhaseChar As String

      row.Item(eChargeCol.CaseNumber) = caseCharge.CaseNumber
      row.Item(eChargeCol.ChargeCount) = caseCharge.ChargeCount
      If caseCharge.CurrentPhaseStatute IsNot Nothing AndAlso caseCharge.CurrentPhaseStatute.StatuteNumber IsNot Nothing Then
        row.Item(eChargeCol.Statute) = caseCharge.CurrentPhaseStatute.StatuteNumber
      End If
      tempStr = caseCharge.SummaryDescription
      tempChargeAct = String.Empty
      tempPhaseChar = caseCharge.ChargePhase
      ' The phase letter sets the description prefix: "C" gives "C(court action): summary", "I"
      ' gives "I: summary", and any other letter gives the summary alone.
      Select Case tempPhaseChar
        Case "C"  ' court
          tempChargeAct = String.Format("C({0})", caseCharge.CourtActionTaken)
        Case "P"  ' prosecutor
          'Get ProsecutorFinalAction Description

          Dim _ProsecutorFinalAction As Business.cProsecutorFinalAction = Globals.ProsecutorFinalActions.GetByProsecutorCode(caseCharge.ProsecutorFinalAction)
          ' When the prosecutor code has no matching final action, the prefix is just "P";
          ' otherwise it is "P(code)", showing the code rather than the action's description.
          If _ProsecutorFinalAction Is Nothing Then
            tempChargeAct = "P"
          Else
            tempChargeAct = String.Format("P({0})", caseCharge.ProsecutorFinalAction)
          End If

        Case "I"  ' intialized
          tempChargeAct = "I"
        Case Else
          ' do noting
      End Select
      row.Item(eChargeCol.Description) = String.Format("{0}{1}", IIf(tempChargeAct.Length > 0, tempChargeAct & ": ", String.Empty), tempStr)

      ' The multi-case columns are used only when the global setting allows it and the action's
      ' type enables multi-case; every other combination uses the current action alone.
      If Globals.Settings.AllowMultiCaseActiveProcesses AndAlso Me.CaseProcessAction.ProcessActionType IsNot Nothing AndAlso Me.CaseProcessAction.ProcessActionType.EnableMultiCase Then
        RefreshRow_MultiCase(index, row, caseCharge)
      Else
        RefreshRow_SingleCase(index, row, caseCharge)
      End If
    End If
  End Sub

  ''' <summary>
  ''' Related is True when the current action's charge links contain this charge. When it is
  ''' related, bond, release option and extradition radius come from that link, and the codes are
  ''' translated through the "ReleaseOptions" and "ExtraditionRadius" lookup groups; when it is not,
  ''' bond is 0 and both text cells are blank.
  ''' </summary>
  Private Sub RefreshRow_SingleCase(ByVal index As Integer, ByRef row As C1.Win.C1FlexGrid.Row, ByVal caseCharge As cCaseCharge)
    Dim _containesCharge As Boolean = Me.CaseProcessAction.CaseProcessActionCaseCharges.ContainsCaseCharge(caseCharge)
    row.Item(eChargeCol.Related) = _containesCharge

    If _containesCharge Then
      row.Item(eChargeCol.BondAmount) = DirectCast(Me.CaseProcessAction.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID), cCaseProcessActionCaseCharge).BondAmount
      ' Trim makes a whitespace-only code count as blank, so a code of "  " gives an empty cell
      ' instead of a failed lookup.
      If Me.CaseProcessAction.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).ReleaseOptionCode.Trim = String.Empty Then
        row.Item(eChargeCol.ReleaseOptions) = String.Empty
      Else
        Dim tempLookup As cLookup = Globals.Lookups.GetByCodeLookupGroup(Me.CaseProcessAction.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).ReleaseOptionCode, "ReleaseOptions")
        If tempLookup IsNot Nothing Then
          row.Item(eChargeCol.ReleaseOptions) = tempLookup.Description
        Else
          ' An unknown code is shown as explanatory text instead of a blank cell, so the bad code
          ' stays visible in the grid.
          row.Item(eChargeCol.ReleaseOptions) = "missing lookup for ReleaseOptions code = " & Me.CaseProcessAction.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).ReleaseOptionCode
        End If
      End If
      If Me.CaseProcessAction.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).ExtraditionRadiusCode.Trim = String.Empty Then
        row.Item(eChargeCol.ExtraditionRadius) = String.Empty
      Else
        Dim tempLookup As cLookup = Globals.Lookups.GetByCodeLookupGroup(Me.CaseProcessAction.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).ExtraditionRadiusCode, "ExtraditionRadius")
        If tempLookup IsNot Nothing Then
          row.Item(eChargeCol.ExtraditionRadius) = tempLookup.Description
        Else
          row.Item(eChargeCol.ExtraditionRadius) = "missing lookup for ExtraditionRadius code = " & Me.CaseProcessAction.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).ExtraditionRadiusCode
        End If
      End If
    Else
      row.Item(eChargeCol.BondAmount) = 0
      row.Item(eChargeCol.ReleaseOptions) = String.Empty
      row.Item(eChargeCol.ExtraditionRadius) = String.Empty
    End If
  End Sub

  ''' <summary>
  ''' Opens the charge's own case and uses the action in that case with the same warrant number, so
  ''' charges from other cases show their own action's bond and options.
  ''' </summary>
  Private Sub RefreshRow_MultiCase(ByVal index As Integer, ByRef row As C1.Win.C1FlexGrid.Row, ByVal caseCharge As cCaseCharge)
    Dim tempCase As cCase = Globals.OpenGlobalCase(caseCharge.CaseID)
    Dim tempCpa As cCaseProcessAction = RetrieveRelatedCaseProcessActionForCase(tempCase.CaseID)

    ' When that case has no matching action, the current action is used, so charges of the current
    ' case still resolve.
    If tempCpa Is Nothing Then tempCpa = CaseProcessAction

    Dim _containesCharge As Boolean = tempCpa.CaseProcessActionCaseCharges.ContainsCaseCharge(caseCharge)
    row.Item(eChargeCol.Related) = _containesCharge

    If _containesCharge Then
      row.Item(eChargeCol.BondAmount) = DirectCast(tempCpa.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID), cCaseProcessActionCaseCharge).BondAmount
      If tempCpa.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).ReleaseOptionCode.Trim = String.Empty Then
        row.Item(eChargeCol.ReleaseOptions) = String.Empty
      Else
        Dim tempLookup As cLookup = Globals.Lookups.GetByCodeLookupGroup(tempCpa.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).ReleaseOptionCode, "ReleaseOptions")
        If tempLookup IsNot Nothing Then
          row.Item(eChargeCol.ReleaseOptions) = tempLookup.Description
        Else
          row.Item(eChargeCol.ReleaseOptions) = "missing lookup for ReleaseOptions code = " & tempCpa.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).ReleaseOptionCode
        End If
      End If
      If tempCpa.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).ExtraditionRadiusCode.Trim = String.Empty Then
        row.Item(eChargeCol.ExtraditionRadius) = String.Empty
      Else
        Dim tempLookup As cLookup = Globals.Lookups.GetByCodeLookupGroup(tempCpa.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).ExtraditionRadiusCode, "ExtraditionRadius")
        If tempLookup IsNot Nothing Then
          row.Item(eChargeCol.ExtraditionRadius) = tempLookup.Description
        Else
          row.Item(eChargeCol.ExtraditionRadius) = "missing lookup for ExtraditionRadius code = " & tempCpa.CaseProcessActionCaseCharges.GetByCaseChargeID(caseCharge.CaseChargeID).ExtraditionRadiusCode
        End If
      End If
    Else
      row.Item(eChargeCol.BondAmount) = 0
      row.Item(eChargeCol.ReleaseOptions) = String.Empty
      row.Item(eChargeCol.ExtraditionRadius) = String.Empty
    End If

    ' Balances the OpenGlobalCase call at the top of this method.
    CourtGlobal.Globals.CloseGlobalCase(tempCase, False)
    tempCase = Nothing
  End Sub
#End Region 'Grid Filling Methods

#Region "Settings"

  ''' <summary>
  ''' When the auto-judge setting is on, the judge box is set to the judge of the action's case. If
  ''' the parent case is not loaded but the action has a CaseID above 0, a new cCase is loaded from
  ''' the data layer for that ID. No judge is assigned unless the resolved case has a CaseID above
  ''' 0.
  ''' </summary>
  Private Sub EnforceSettings()
    If CourtGlobal.Settings.ActiveProcessDialogAutoJudge Then
      If _ClassObject IsNot Nothing AndAlso TypeOf _ClassObject Is Business.cCaseProcessAction Then
        ttbPartyJudgeID.FENRIZADisplayMember = "DisplayName"
        Dim tempConArrestWarrant As Business.cCase = DirectCast(_ClassObject, Business.cCaseProcessAction).ParentCase
        If tempConArrestWarrant Is Nothing Then
          If DirectCast(_ClassObject, Business.cCaseProcessAction).CaseID > 0 Then
            tempConArrestWarrant = New Business.cCase(CourtGlobal.DataLayer.DataBase, CourtGlobal.DataLayer.Globals)
            tempConArrestWarrant.Load(DirectCast(_ClassObject, Business.cCaseProcessAction).CaseID)
          End If
        End If
        If tempConArrestWarrant IsNot Nothing AndAlso tempConArrestWarrant.CaseID > 0 Then
          ttbPartyJudgeID.Value = tempConArrestWarrant.JudgeID
        End If
      End If
    End If
  End Sub
#End Region

#Region "ICaseProcessAction Implementations"
  ''' <summary>
  ''' The message names the case in the currently selected fgCases row.
  ''' </summary>
  Private Sub ShowErrorRemovingCaseMessage()
    Dim _row As Integer = Me.fgCases.Row
    Dim _case As cCase = TryCast(Me.fgCases.Rows(_row).UserData, cCase)

    MessageBox.Show("Please delete the related active process within Case " & _case.CaseNumber & " in order to remove it from the list.", "Unable to Remove Selected Case!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
  End Sub

  ''' <summary>
  ''' A case already referenced in Globals.OpenCases is used as is and left open; otherwise it is
  ''' opened here and closed after the search, so the number of open references stays the same. The
  ''' result is the first action in that case whose warrant number equals the current action's, or
  ''' Nothing.
  ''' </summary>
  Public Function RetrieveRelatedCaseProcessActionForCase(ByVal caseID As Integer) As cCaseProcessAction
    Dim tempCpa As cCaseProcessAction = Nothing
    Dim tempCase As cCase = Nothing

    Dim closeCase As Boolean = False
    If Globals.CaseIsReferenced(caseID) Then
      tempCase = DirectCast(Globals.OpenCases.Item(caseID), cGlobal.OpenCaseInfo).CaseObject
    Else
      tempCase = Globals.OpenGlobalCase(caseID)
      If Not tempCase Is Nothing Then
        closeCase = True
      End If
    End If

    If Not tempCase Is Nothing AndAlso Not tempCase.CaseProcessActions Is Nothing Then
      ' VB's = on strings treats Nothing and "" as equal, so when the current warrant number is
      ' empty, an action with no warrant number also matches.
      tempCpa = tempCase.CaseProcessActions.Where(Function(x) x.WarrantNumber = Me.CaseProcessAction.WarrantNumber).FirstOrDefault
    End If

    If closeCase Then
      Globals.CloseGlobalCase(caseID)
    End If

    Return tempCpa
  End Function

  ''' <summary>
  ''' With the cases grid visible, the total sums bond amounts over each listed case's related
  ''' action, using the current action for the parent case when that case has no match; with the
  ''' grid hidden, only the current action's links are summed.
  ''' </summary>
  Private Function CalculateCPATotalBondAmount() As Decimal
    Dim _total As Decimal = 0
    If Not Me.fgCases Is Nothing AndAlso Me.fgCases.Visible Then
      For Each row As C1.Win.C1FlexGrid.Row In Me.fgCases.Rows
        Dim tempCase As cCase = TryCast(row.UserData, cCase)
        If tempCase IsNot Nothing Then
          Dim tempCPA As cCaseProcessAction = RetrieveRelatedCaseProcessActionForCase(tempCase.CaseID)

          If tempCPA Is Nothing AndAlso Not Me.CaseProcessAction Is Nothing AndAlso Not Me.ParentCase Is Nothing AndAlso Me.ParentCase.CaseID = tempCase.CaseID Then
            tempCPA = Me.CaseProcessAction
          End If

          If tempCPA IsNot Nothing Then
            If tempCPA.CaseProcessActionCaseCharges IsNot Nothing Then
              For Each cpacs As cCaseProcessActionCaseCharge In tempCPA.CaseProcessActionCaseCharges
                ' Only positive amounts are added, so bonds of 500, 0, -100 and 250 give a total
                ' of 750.
                If cpacs.BondAmount > 0 Then
                  _total = _total + cpacs.BondAmount
                End If
              Next
            End If
            tempCPA = Nothing
          End If
          tempCase = Nothing
        End If
      Next
    Else
      If Not Me.CaseProcessAction Is Nothing AndAlso Not Me.CaseProcessAction.CaseProcessActionCaseCharges Is Nothing Then
        For Each cpacs As cCaseProcessActionCaseCharge In Me.CaseProcessAction.CaseProcessActionCaseCharges
          If cpacs.BondAmount > 0 Then
            _total = _total + cpacs.BondAmount
          End If
        Next
      End If
    End If

    Return _total
  End Function

  Private Sub UpdateCPATotalBondAmount()
    Dim _total As Decimal = 0

    _total = CalculateCPATotalBondAmount()

    ' The total is stored on the action first, so the reload that follows shows the new amount in
    ' txtBondAmount.
    Me.CaseProcessAction.SetBondAmount = _total
    Me.FenrizaClassAssigner1.Reload(txtBondAmount)
  End Sub

#End Region
End Class
