' Drives the two grids of the process-action control: a cases grid whose rows carry cCase objects
' in UserData, and a charges grid for the case selected in it. Loading starts in SetCaseInfo,
' which fills the cases grid from the warrant number or the parent case. Changing the selected
' case row then reloads the charges grid through SetChargeInfoForCase. Clicks on charge rows add
' or remove case-process-action charges or edit their lookup codes, and each change is saved at
' once. The bond total adds up those charges, either for every case in the grid or for the process
' action alone.
Imports FENRIZA.Court.CourtControls.Touch
Partial Public Class ucProcessAction_Touch
  Inherits System.Windows.Forms.UserControl

#Region "Variables"

#End Region

#Region "Properties"

#End Region

#Region "Private Methods"

  ''' <summary>
  ''' Adds every positive BondAmount on the case-process-action charges; zero and negative bonds are
  ''' skipped. For example, bonds of 500, 0 and 250 give 750. When the cases grid is visible, every
  ''' case row is summed; otherwise only ProcessAction's own charges count.
  ''' </summary>
  Private Function CalculateCPATotalBondAmount() As Decimal
    Dim retVal As Decimal = 0
    If Not fgCases Is Nothing AndAlso fgCases.Visible Then
      For Each row As C1.Win.C1FlexGrid.Row In fgCases.Rows
        Dim selectedCase As FENRIZA.Court.Business.cCase = TryCast(row.UserData, FENRIZA.Court.Business.cCase)
        If Not selectedCase Is Nothing Then
          ' For the row whose case is the parent case, the current ProcessAction is used when no
          ' related process action is found, so the primary case's charges are still counted.
          Dim relatedProcessAction = RetrieveRelatedCaseProcessActionForCase(selectedCase.CaseID)
          If relatedProcessAction Is Nothing AndAlso Not ProcessAction Is Nothing AndAlso _
            Not ProcessAction.ParentCase Is Nothing Then
            If ProcessAction.ParentCase.CaseID = selectedCase.CaseID Then
              relatedProcessAction = ProcessAction
            End If
          End If
          If Not relatedProcessAction Is Nothing Then
            If Not relatedProcessAction.CaseProcessActionCaseCharges Is Nothing Then
              For Each processActionCaseCharge In relatedProcessAction.CaseProcessActionCaseCharges
                If processActionCaseCharge.BondAmount > 0 Then
                  retVal += processActionCaseCharge.BondAmount
                End If
              Next
            End If
            relatedProcessAction = Nothing
          End If
          selectedCase = Nothing
        End If
      Next
    Else
      If Not ProcessAction Is Nothing Then
        If Not ProcessAction.CaseProcessActionCaseCharges Is Nothing Then
          For Each processActionCaseCharge In ProcessAction.CaseProcessActionCaseCharges
            If processActionCaseCharge.BondAmount > 0 Then
              retVal += processActionCaseCharge.BondAmount
            End If
          Next
        End If
      End If
    End If
    Return retVal
  End Function


  Private Sub fgCharges_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles fgCharges.MouseClick
    If ProcessAction Is Nothing Then
      Exit Sub
    End If
    ' Hit-testing maps the click point to a cell, and the row bounds check ignores clicks on fixed
    ' header rows or below the last row.
    Dim hti As C1.Win.C1FlexGrid.HitTestInfo = fgCharges.HitTest(New System.Drawing.Point(e.X, e.Y))
    If hti.Row >= fgCharges.Rows.Fixed AndAlso hti.Row < fgCharges.Rows.Count Then
      Dim charge As Business.cCaseCharge = TryCast(fgCharges.Rows(hti.Row).UserData, Business.cCaseCharge)
      If Not charge Is Nothing AndAlso Not ProcessAction Is Nothing Then
        ' Only three columns react: column 2 toggles whether the charge belongs to the process
        ' action, column 7 edits its release option and column 8 edits its extradition radius.
        Select Case hti.Column
          Case 2
            'Add (or Remove) from the CPACC collection
            'Recalculate the Bond Amount field in the CPA table from the total value 
            'stored in the bond amount fields in the CPACC table
            Dim bFound As Boolean = ProcessAction.CaseProcessActionCaseCharges.ContainsCaseCharge(charge)
            If bFound = True Then
              ProcessAction.CaseProcessActionCaseCharges.RemoveCPACaseCharge(charge.CaseChargeID)
              fgCharges.SetCellStyle(hti.Row, 2, "NotChecked")
            Else
              ProcessAction.CaseProcessActionCaseCharges.AddCaseCharge(charge, ProcessAction.ID)
              fgCharges.SetCellStyle(hti.Row, 2, "Checked")
            End If

            RefreshRow(hti.Row)

          Case 7
            EditReleaseOptions(charge)
            RefreshRow(hti.Row)

          Case 8
            EditExtraditionRadius(charge)
            RefreshRow(hti.Row)
        End Select
      End If
    End If
  End Sub

  ''' <summary>
  ''' Lets the user pick zero or one release option for the charge's case-process-action charge,
  ''' then saves it. Nothing happens when the charge has no entry in CaseProcessActionCaseCharges.
  ''' </summary>
  Private Sub EditReleaseOptions(ByVal charge As Business.cCaseCharge)
    If Not ProcessAction Is Nothing AndAlso charge Is Nothing Then
      Exit Sub
    End If
    Dim cpacc = ProcessAction.CaseProcessActionCaseCharges.GetByCaseChargeID(charge.ID)
    If cpacc Is Nothing Then
      Exit Sub
    End If
    Dim lookups As Business.cLookups = CourtGlobals.Globals.Lookups.GetLookups("ReleaseOptions", "", "")
    Dim controlAttachedLookups As Business.cLookups = Nothing
    ' The choices are active, ICP-enabled lookups sorted by DisplayOrder, with ties broken by
    ' Description.
    controlAttachedLookups = CreateLookups( _
          lookups.Where(Function(x) x.Active AndAlso x.ICPEnabled).OrderBy(Function(x) x.DisplayOrder).ThenBy(Function(x) x.Description).Select(Function(y) y.ToBaseItem()).ToList, _
          "Code", "Description")
    lookups.Dispose()
    lookups = Nothing
    Dim selectedLookup As Business.cLookup = Nothing
    Dim selectedLookups As New List(Of Business.cLookup)
    Dim allLookups As Business.cLookups = Nothing
    ' An empty or blank code means nothing is preselected.
    If cpacc.ReleaseOptionCode.Trim.Length > 0 Then
      If Not controlAttachedLookups.Where(Function(c) c.Code = cpacc.ReleaseOptionCode).FirstOrDefault Is Nothing Then
        selectedLookups.Add(controlAttachedLookups.Where(Function(c) c.Code = cpacc.ReleaseOptionCode).FirstOrDefault)
      Else
        ' When the stored code is not among the filtered choices, for example because it is now
        ' inactive, it is looked up in the full list so the current value can still be passed in
        ' as a selection.
        allLookups = CourtGlobals.Globals.Lookups.GetLookups("ReleaseOptions", "", "")
        selectedLookup = allLookups.Where(Function(c) c.Code = cpacc.ReleaseOptionCode).FirstOrDefault
        If Not selectedLookup Is Nothing Then
          selectedLookups.Add(selectedLookup)
        End If
      End If
    End If

    selectedLookups = PopLookups("Release Options", controlAttachedLookups, selectedLookups, False, False)

    ' Only a single selection is kept; choosing none, or more than one, clears the code to an
    ' empty string.
    If selectedLookups.Count = 1 Then
      cpacc.ReleaseOptionCode = selectedLookups(0).Code
    Else
      cpacc.ReleaseOptionCode = ""
    End If
    If Not allLookups Is Nothing Then
      allLookups.Dispose()
      allLookups = Nothing
    End If
    ' The record is saved before the lookup collections are disposed, so the change is stored even
    ' if the user picked nothing.
    cpacc.Save()
    controlAttachedLookups.Dispose()
    controlAttachedLookups = Nothing
    selectedLookups.Clear()
  End Sub

  ''' <summary>
  ''' Follows the same steps as EditReleaseOptions, using the ExtraditionRadius lookup table and the
  ''' ExtraditionRadiusCode field.
  ''' </summary>
  Private Sub EditExtraditionRadius(ByVal charge As Business.cCaseCharge)
    If Not ProcessAction Is Nothing AndAlso charge Is Nothing Then
      Exit Sub
    End If
    Dim cpacc = ProcessAction.CaseProcessActionCaseCharges.GetByCaseChargeID(charge.ID)
    If cpacc Is Nothing Then
      Exit Sub
    End If
    Dim lookups As Business.cLookups = CourtGlobals.Globals.Lookups.GetLookups("ExtraditionRadius", "", "")
    Dim controlAttachedLookups As Business.cLookups = Nothing
    controlAttachedLookups = CreateLookups( _
          lookups.Where(Function(x) x.Active AndAlso x.ICPEnabled).OrderBy(Function(x) x.DisplayOrder).ThenBy(Function(x) x.Description).Select(Function(y) y.ToBaseItem()).ToList, _
          "Code", "Description")
    lookups.Dispose()
    lookups = Nothing
    Dim selectedLookup As Business.cLookup = Nothing
    Dim selectedLookups As New List(Of Business.cLookup)
    Dim allLookups As Business.cLookups = Nothing
    ' A stored code that is not among the active, ICP-enabled choices is found in the full table
    ' so it can still be preselected.
    If cpacc.ExtraditionRadiusCode.Trim.Length > 0 Then
      If Not controlAttachedLookups.Where(Function(c) c.Code = cpacc.ExtraditionRadiusCode).FirstOrDefault Is Nothing Then
        selectedLookups.Add(controlAttachedLookups.Where(Function(c) c.Code = cpacc.ExtraditionRadiusCode).FirstOrDefault)
      Else
        allLookups = CourtGlobals.Globals.Lookups.GetLookups("ExtraditionRadius", "", "")
        selectedLookup = allLookups.Where(Function(c) c.Code = cpacc.ExtraditionRadiusCode).FirstOrDefault
        If Not selectedLookup Is Nothing Then
          selectedLookups.Add(selectedLookup)
        End If
      End If
    End If

    selectedLookups = PopLookups("Extradition Radius", controlAttachedLookups, selectedLookups, False, False)

    ' If the selection does not have exactly one item, the code is cleared.
    If selectedLookups.Count = 1 Then
      cpacc.ExtraditionRadiusCode = selectedLookups(0).Code
    Else
      cpacc.ExtraditionRadiusCode = ""
    End If
    If Not allLookups Is Nothing Then
      allLookups.Dispose()
      allLookups = Nothing
    End If
    cpacc.Save()
    controlAttachedLookups.Dispose()
    controlAttachedLookups = Nothing
    selectedLookups.Clear()
  End Sub

  ''' <summary>
  ''' Refuses to remove the parent case, any case that CheckCaseForCPAsWithWarrantNumber reports for
  ''' the process action's warrant number, or the row at index 0. After the user confirms, the row
  ''' is removed and the charges grid shows the case in the row above it.
  ''' </summary>
  Private Sub RemoveBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picDelete.Click
    'Removes a case from the case grid
    Dim Index As Integer = fgCases.Row
    Dim selectedIndex As Integer
    If Index < 0 Then
      Exit Sub
    End If
    Dim row As C1.Win.C1FlexGrid.Row = fgCases.Rows(Index)
    'get case from row
    Dim tCase As Business.cCase = TryCast(row.UserData, Business.cCase)
    If tCase Is Nothing Then
      Exit Sub
    End If
    Dim bPrimaryCase As Boolean = False
    If tCase.CaseID = ProcessAction.ParentCase.CaseID Or CheckCaseForCPAsWithWarrantNumber(tCase, ProcessAction.WarrantNumber) Then
      bPrimaryCase = True
    End If

    ' Index 0 has no row above it to select afterwards, so it is handled like a primary case and
    ' blocked.
    If Index <= 0 Then
      bPrimaryCase = True
    Else
      selectedIndex = Index - 1
    End If
    If bPrimaryCase Then
      ShowErrorRemovingCaseMessage()
      Exit Sub
    End If

    Dim sCaption As String = "Are you sure you want to remove Case " & tCase.CaseNumber & " from the active process?"
    If System.Windows.Forms.MessageBox.Show(sCaption, "Remove Case from Active Process?", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
      Exit Sub
    End If

    fgCases.RemoveItem(fgCases.Row)

    ' selectedIndex is Index - 1, so after removing row 3 the charges grid shows the case in row
    ' 2.
    row = fgCases.Rows(selectedIndex)
    tCase = TryCast(row.UserData, Business.cCase)

    SetChargeInfoForCase(tCase)

  End Sub


  ''' <summary>
  ''' Checks its preconditions in order: a process action type is set, that type allows multiple
  ''' cases, and an Issued To party is set. Only then does it ask for a case search.
  ''' </summary>
  Private Sub CaseSearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picAdd.Click
    'Look up a non-hearing related case to add to the action.
    If ProcessAction Is Nothing Then
      Exit Sub
    ElseIf ProcessAction.ProcessActionTypeID <= 0 Then
      MessageBox.Show("Please select a ""Process Action Type"" before adding cases to the active process.", "Process Action Type not Selected!", MessageBoxButtons.OK)
      Exit Sub
    End If

    If Not ProcessAction.ProcessActionType Is Nothing AndAlso _
    Not ProcessAction.ProcessActionType.EnableMultiCase Then
      MessageBox.Show("Please select a valid ""Process Action Type"" before adding cases to the active process.", "Invalid Process Action Type Selected!", MessageBoxButtons.OK)
      Exit Sub
    End If

    If ProcessAction.IssuedToPartyID <= 0 Then
      MessageBox.Show("Please select an ""Issued To"" party before adding additional cases to the active process.", """Issued To"" Party not Selected!", MessageBoxButtons.OK)
      Exit Sub
    End If

    Dim foundCases As List(Of Integer) = New List(Of Integer)
    Dim tCase As Business.cCase = Nothing
    ' The event handler fills foundCases with case IDs; the list is only read after RaiseEvent
    ' returns.
    RaiseEvent ShowCaseSearch(ProcessAction.IssuedToPartyID, foundCases)
    tCase = Nothing
    If foundCases.Count > 0 Then
      For idx As Integer = 0 To foundCases.Count - 1
        ' Each case is opened through the globals and closed again after LoadCase, while the grid
        ' row keeps the case object in UserData.
        tCase = CourtGlobals.Globals.OpenGlobalCase(foundCases(idx))
        If Not tCase Is Nothing AndAlso tCase.ID > 0 Then
          LoadCase(tCase)
        End If
        If Not tCase Is Nothing Then
          CourtGlobals.Globals.CloseGlobalCase(tCase, False)
        End If
      Next
    End If
  End Sub

#Region "Charges"

  ''' <summary>
  ''' Rebuilds the charges grid from tCase.CaseCharges sorted by ChargeCount, one row per charge
  ''' with the charge in UserData. _loadingChargeGrid is true only while rows are being added, and
  ''' the Finally block resets it even if loading throws.
  ''' </summary>
  Private Sub LoadChargesForCase(ByVal tCase As Business.cCase)
    If fgCharges.IsDisposed OrElse fgCharges.Disposing Then
      Exit Sub
    End If
    Try
      _loadingChargeGrid = True
      ClearfgCharges()
      Dim charges = tCase.CaseCharges
      charges.Sort("ChargeCount")
      Dim charge As Business.cCaseCharge = Nothing
      For idx As Integer = 0 To charges.Count() - 1
        charge = charges.Items(idx)
        Dim row As C1.Win.C1FlexGrid.Row = Me.fgCharges.Rows.Add()
        row.UserData = charge
        RefreshRow(row.Index)
      Next
      charges = Nothing
      _loadingChargeGrid = False
    Finally
      _loadingChargeGrid = False
    End Try
  End Sub

#End Region

  ''' <summary>
  ''' Charges are shown only for court types whose presentation enables charges; otherwise the panel
  ''' is hidden and the grid is left as it was.
  ''' </summary>
  Private Sub SetChargeInfoForCase(ByVal tCase As Business.cCase)
    If tCase.CourtType.CourtTypePresentation.Charges Then
      'Show the charge panel for court types that present charges
      Me.pnlChargeGrid.Visible = True
      LoadChargesForCase(tCase)
    Else
      Me.pnlChargeGrid.Visible = False
    End If
    ' Invalidate followed by Update repaints the panel at once instead of waiting for the next
    ' paint cycle.
    Me.pnlChargeGrid.Invalidate()
    Me.pnlChargeGrid.Update()
  End Sub

#Region "Cases"

  ''' <summary>
  ''' UserData is released on every row before the count is cut back to the fixed rows, leaving only
  ''' the header rows.
  ''' </summary>
  Private Sub ClearfgCases()
    If fgCases.IsDisposed OrElse fgCases.Disposing Then
      Exit Sub
    End If
    For idx As Integer = 0 To fgCases.Rows.Count - 1
      fgCases.Rows(idx).UserData = Nothing
    Next
    fgCases.Rows.Count = fgCases.Rows.Fixed
  End Sub

  ''' <summary>
  ''' Returns Nothing when there is no process action or it has no warrant number; otherwise returns
  ''' the cases the globals link to ProcessAction.WarrantNumber.
  ''' </summary>
  Private Function RetrieveCaseProcessActionCasesByWarrantNumber(warrantNumber As String) As List(Of Business.cCase)
    Dim retVal As List(Of Business.cCase) = Nothing
    If Not ProcessAction Is Nothing And Not String.IsNullOrEmpty(ProcessAction.WarrantNumber) Then
      retVal = CourtGlobals.Globals.GetCasesFromWarrantNumber(ProcessAction.WarrantNumber)
    End If
    Return retVal
  End Function

  Private Sub LoadCaseProcessActionCases()
    ClearfgCases()
    Dim caseList As List(Of Business.cCase) = Nothing
    'If AllowMultiCaseOnWarrant check is on, then we should put all the cases associated for 
    '  this CPA into the grid, so we will use the WarrantNumber.
    If Not ProcessAction Is Nothing AndAlso
        Not String.IsNullOrEmpty(ProcessAction.WarrantNumber) Then

      ' With AllowMultiCaseOnWarrant off, the warrant's cases are narrowed to the one whose CaseID
      ' matches the process action.
      If CourtGlobals.Globals.Settings.AllowMultiCaseOnWarrant Then
        caseList = RetrieveCaseProcessActionCasesByWarrantNumber(ProcessAction.WarrantNumber)
      Else
        caseList = RetrieveCaseProcessActionCasesByWarrantNumber(ProcessAction.WarrantNumber).Where(Function(x) x.CaseID = ProcessAction.CaseID).ToList
      End If
    End If

    ' When no warrant cases are found, the grid falls back to the parent case alone.
    If Not caseList Is Nothing AndAlso caseList.Count > 0 Then
      CaseCount = caseList.Count
      For Each tCase In caseList
        LoadCase(tCase)
        CourtGlobals.Globals.CloseGlobalCase(tCase, False)
      Next
      caseList.Clear()
      caseList = Nothing
    Else
      CaseCount = 1
      If Not ProcessAction Is Nothing AndAlso Not ProcessAction.ParentCase Is Nothing Then
        LoadCase(ProcessAction.ParentCase)
      End If
    End If
    ' After loading, the first data row is selected; the grid selection is set to -1 when there
    ' are no data rows.
    fgCases.Row = -1
    If fgCases.Rows.Count > fgCases.Rows.Fixed Then
      fgCases.Row = fgCases.Rows.Fixed
    End If
  End Sub

  Private Sub LoadCase(ByVal tCase As Business.cCase)
    Dim row As C1.Win.C1FlexGrid.Row = Nothing

    row = fgCases.Rows.Add
    row.UserData = tCase
    RefreshRow_Cases(row.Index)
  End Sub

  ''' <summary>
  ''' Compares each row's case CaseID with id, skipping rows with no UserData, such as fixed rows.
  ''' </summary>
  Public Function IsCaseInList(ByVal id As Integer) As Boolean
    For Each row As C1.Win.C1FlexGrid.Row In fgCases.Rows
      Dim tCase As Business.cCase = Nothing
      If Not row.UserData Is Nothing Then
        tCase = TryCast(row.UserData, Business.cCase)
        If Not tCase Is Nothing And tCase.CaseID = id Then
          Return True
        End If
      End If
    Next
    Return False
  End Function

  ''' <summary>
  ''' Adds one row per case ID and fills its cells. Each case is closed through the globals once its
  ''' row is filled, but the row's UserData still refers to the case object.
  ''' </summary>
  Private Sub LoadCases(Optional ByVal id As List(Of Integer) = Nothing)
    Dim tCase As Business.cCase = Nothing

    For Each caseID As Integer In id
      tCase = CourtGlobals.Globals.OpenGlobalCase(caseID)
      Dim row As C1.Win.C1FlexGrid.Row = fgCases.Rows.Add()
      row.UserData = tCase

      RefreshRow_Cases(row.Index)
      CourtGlobals.Globals.CloseGlobalCase(tCase, False)
      tCase = Nothing
    Next

  End Sub

  ''' <summary>
  ''' The case grid and splitter are shown only when the process action's parent collection belongs
  ''' to a cCase; in that case the grid is reloaded.
  ''' </summary>
  Private Sub SetCaseInfo()
    If Not ProcessAction.ParentCollection Is Nothing AndAlso _
      TypeOf ProcessAction.ParentCollection.ParentItem Is Business.cCase Then
      'show the grid and load it
      Me.pnlCaseGrid.Visible = True
      Me.splGrids.Visible = True
      LoadCaseProcessActionCases()
    Else
      Me.pnlCaseGrid.Visible = False
      Me.splGrids.Visible = False
    End If
    Me.pnlCaseGrid.Invalidate()
    Me.pnlCaseGrid.Update()
  End Sub

  ''' <summary>
  ''' Fills column 0 with the case number and column 1 with the first defendant's display name,
  ''' which is left blank when there is no defendant.
  ''' </summary>
  Private Sub RefreshRow_Cases(ByVal index As Integer)
    Dim row As C1.Win.C1FlexGrid.Row = fgCases.Rows(index)
    Dim tCase As Business.cCase = TryCast(row.UserData, Business.cCase)
    If tCase Is Nothing Then
      Exit Sub
    End If
    row.Item(0) = tCase.CaseNumber
    row.Item(1) = tCase.FirstDefendant?.DisplayName
    ' Rows.Count includes fixed rows, so they are subtracted to count only the cases.
    CaseCount = fgCases.Rows.Count - fgCases.Rows.Fixed
  End Sub

#End Region

#End Region

#Region "Events"

  ''' <summary>
  ''' A selection change with no current row (Row below 0) is ignored; otherwise the charges panel
  ''' is reloaded for the selected row's case.
  ''' </summary>
  Private Sub fgCases_AfterSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgCases.AfterSelChange
    If fgCases.IsDisposed OrElse fgCases.Row < 0 Then
      Exit Sub
    End If
    If fgCases.Rows.Count > 0 Then
      Dim Index As Integer = fgCases.Row
      Dim row As C1.Win.C1FlexGrid.Row = fgCases.Rows(Index)
      If Not row.UserData Is Nothing Then
        Dim tCase As Business.cCase = TryCast(row.UserData, Business.cCase)
        SetChargeInfoForCase(tCase)
      End If
    End If
  End Sub

#End Region

#Region "btnProcessActionTypeID_LookupClicked"

  ''' <summary>
  ''' Shows the selected process action type's description, looked up by ID in the global
  ''' ProcessActionTypes, or "Not Selected" when the ID is 0 or less. SetRequireEventInfo runs in
  ''' both cases.
  ''' </summary>
  Private Sub Populate_btnProcessActionTypeID()
    If Not ProcessAction Is Nothing AndAlso ProcessAction.ProcessActionTypeID > 0 Then
      Me.btnProcessActionTypeID.Text = CourtGlobals.Globals.ProcessActionTypes.Item(ProcessAction.ProcessActionTypeID).ProcessActionTypeDescription
    Else
      Me.btnProcessActionTypeID.Text = "Not Selected"
    End If
    SetRequireEventInfo()
  End Sub
#End Region

End Class
