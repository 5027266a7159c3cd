' Lists the links from one case bond to other cases and charges, and lets the user add or remove
' them. Assigning CaseBond rebuilds the grid, turning each link into a row with its case number,
' charge text and link ID. Adding runs a case search, then a charge search when the bond type
' needs a charge link, creates the link, saves the bond and reloads the grid. Removing reads the
' link ID back from the selected row, deletes the link and reloads. The parent control supplies
' the current case and is refreshed when a removed link pointed at it.
Imports FENRIZA.Court.Business

Public Class ucRelatedCaseBond

  Private _caseBond As cCaseBond
  ''' <summary>
  ''' The parent's current case ID decides how LoadGrid finds case numbers and whether a removal
  ''' refreshes the parent.
  ''' </summary>
  Private _parentControl As ucBondManagement

  Public Sub New(ByVal parentControl As ucBondManagement)
    MyBase.New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    _parentControl = parentControl
  End Sub

  Public Property CaseBond() As cCaseBond
    Set(ByVal value As cCaseBond)
      _caseBond = value
      LoadGrid()
    End Set
    Get
      Return _caseBond
    End Get
  End Property

  Private Sub LoadGrid()
    Dim localGrid As C1.Win.C1FlexGrid.C1FlexGrid = fgRelatedCaseBonds
    CourtGlobal.SetGridColors(localGrid, "")
    fgRelatedCaseBonds = localGrid

    With fgRelatedCaseBonds

      .SuspendLayout()
      If _caseBond IsNot Nothing Then
        ' Each link becomes an anonymous object {CaseNumber, Charge, RelatedCaseBondID}, and the
        ' remove handler casts rows back to this exact shape. Building a row loads a charge, bond
        ' or case from the database, so loading costs at least one query per link.
        .DataSource = _caseBond.RelatedCaseBonds.Select(Function(x As cRelatedCaseBond)
                                                          Dim c As String = String.Empty
                                                          Dim d As String = String.Empty
                                                          Dim clink As cCaseCharge = Nothing
                                                          Select Case True
                                                            ' Only a positive CaseChargeID loads a charge;
                                                            ' otherwise Charge stays empty and clink stays
                                                            ' Nothing. A charge with no current statute shows
                                                            ' "Not Assigned". A charge with a statute but a
                                                            ' non-positive loaded ID shows the deleted message.
                                                            Case x.CaseChargeID > 0
                                                              clink = New cCaseCharge(CourtGlobal.Globals.Database, CourtGlobal.Globals)
                                                              clink.Load(x.CaseChargeID)
                                                              If clink.CurrentPhaseStatute IsNot Nothing Then
                                                                If clink.CaseChargeID > 0 Then
                                                                  d = clink.SummaryTextWithCount
                                                                Else
                                                                  d = "Charge has been deleted"
                                                                End If
                                                              Else
                                                                d = "Not Assigned"
                                                              End If
                                                          End Select
                                                          ' Links to the parent's current case take the case
                                                          ' number from the bond's ParentCase. Other links use
                                                          ' the loaded charge's parent case if there is one,
                                                          ' and otherwise load the case by ID.
                                                          Select Case x.CaseID
                                                            Case _parentControl._Case.CaseID
                                                              Dim cb = New cCaseBond(CourtGlobal.Globals.Database, CourtGlobal.Globals)
                                                              cb.Load(x.CaseBondID)
                                                              c = cb.ParentCase.CaseNumber
                                                            Case Else
                                                              If clink IsNot Nothing Then
                                                                c = clink.ParentCase.CaseNumber
                                                              Else
                                                                Dim cs = New cCase(CourtGlobal.Globals.Database, CourtGlobal.Globals)
                                                                cs.Load(x.CaseID)
                                                                c = cs.CaseNumber
                                                              End If
                                                          End Select
                                                          Return New With {.CaseNumber = c, .Charge = d, .RelatedCaseBondID = x.RelatedCaseBondID}
                                                        End Function).ToList
      Else
        ' An empty list with Row -1 leaves the grid blank with no row selected.
        .DataSource = New List(Of String)()
        .Row = -1
      End If

      .Refresh()
      .ResumeLayout()
      .Select()

    End With
  End Sub

  ''' <summary>
  ''' Returns Nothing when the dialog is cancelled or no case is selected. FirstOrDefault on an
  ''' empty selection gives 0, which fails the positive check.
  ''' </summary>
  Private Function SearchForCase() As cCase
    Using cs As New frmSearchCase(Nothing)
      cs.SearchMode = frmSearchCase.eSearchMode.Standard
      cs.SelectType = Infragistics.Win.UltraWinGrid.SelectType.Single

      If cs.ShowDialog = DialogResult.OK Then
        Dim caseID As Integer = cs.SelectedCases.FirstOrDefault
        If caseID <= 0 Then
          Return Nothing
        End If

        ' Can't add a related case if it is the main case.
        If caseID = _caseBond.CaseID OrElse _caseBond.RelatedCaseBonds.Any(Function(x) x.CaseID = caseID) Then
          ' Rejects the bond's own case and any case already linked, so each case appears at most
          ' once.
          MessageBox.Show("Cannot add an already related to case.")
          Return Nothing
        End If

        ' Let's try to load the case.  Otherwise, we know its not allowed.
        Dim selectedCase As New cCase(CourtGlobal.Globals.Database, CourtGlobal.Globals)
        selectedCase.Load(caseID)
        Return selectedCase
      End If
    End Using
    Return Nothing
  End Function

  Private Function SearchForCaseCharge(ByVal selectedCase As cCase) As cCaseCharge
    ' A cancelled case search passes Nothing, so the charge dialog is skipped. The dialog is also
    ' locked to the chosen case.
    If selectedCase Is Nothing Then Return Nothing
    Using sc As New frmSearchCaseCharges(selectedCase)
      sc.SelectionMode = frmSearchCaseCharges.eSelectionMode.Single
      sc.AllowSearchCase = False
      sc.CurrentCase = selectedCase
      If sc.ShowDialog = DialogResult.OK Then
        Return sc.SelectedCharges.FirstOrDefault
      End If
    End Using
    Return Nothing
  End Function

  Private Sub AddRelatedCaseBond(ByVal caseID As Integer, ByVal caseChargeID As Integer)
    ' The link is only created and filled here; the caller saves the bond. A charge ID of 0 means
    ' no charge, which matches the positive test in LoadGrid.
    Dim newRelatedCaseBond As cRelatedCaseBond = _caseBond.RelatedCaseBonds.CreateNew
    newRelatedCaseBond.CaseBondID = _caseBond.CaseBondID
    newRelatedCaseBond.CaseID = caseID
    newRelatedCaseBond.CaseChargeID = caseChargeID
  End Sub

  Private Sub RemoveRelatedCaseBond(ByVal relatedCaseBondID As Integer)
    If _caseBond Is Nothing Then Return
    Dim rcb As cRelatedCaseBond = _caseBond.RelatedCaseBonds.Item(relatedCaseBondID)
    ' CaseID is read before Delete so the parent-refresh check can still use it.
    Dim caseID As Integer = rcb.CaseID

    rcb.Delete()
    LoadGrid()

    ' Check to see if we need to refresh the parent control for the current case id.
    If caseID = _parentControl._Case.CaseID Then
      ' Yes we did, so let's refresh it.
      _parentControl.RefreshControl(_caseBond.ParentCase)
    End If

  End Sub

  Private Sub btnAddRelatedCaseBond_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddRelatedCaseBond.Click
    If _caseBond Is Nothing Then Return
    '' Step 1, search for case.
    Dim selectedCase As cCase = SearchForCase()

    Dim selectedCaseCharge As cCaseCharge = Nothing
    ' If the charge search is cancelled, the link is still added, with charge ID 0.
    If _caseBond.BondType.RequireChargeLink Then
      selectedCaseCharge = SearchForCaseCharge(selectedCase)
    End If

    If selectedCase IsNot Nothing Then
      AddRelatedCaseBond(selectedCase.CaseID, If(selectedCaseCharge Is Nothing, 0, selectedCaseCharge.CaseChargeID))
      _caseBond.Save()
      LoadGrid()
    End If
  End Sub

  ''' <summary>
  ''' The first argument is used only so type inference can name the anonymous type as T; its value
  ''' is ignored.
  ''' </summary>
  Private Function Cast(Of T)(ByVal typeToCast As T, ByVal objectToCase As Object) As T
    Return CType(objectToCase, T)
  End Function

  Private Sub btnRemoveRelatedCaseBond_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveRelatedCaseBond.Click
    If _caseBond Is Nothing Then Return
    ' Index 0 is skipped as the grid's fixed header row.
    If fgRelatedCaseBonds.Selection.r1 > 0 Then
      ' Get the selected relatedCaseBond
      Dim selectedRow As C1.Win.C1FlexGrid.Row = fgRelatedCaseBonds.Rows.Item(fgRelatedCaseBonds.Selection.r1)
      If selectedRow IsNot Nothing AndAlso selectedRow.DataSource IsNot Nothing Then
        ' Anonymous types with the same property names, types and order in one assembly share a
        ' type. That lets this template match the rows built in LoadGrid.
        Dim relatedCaseBondID As Integer = Cast(New With {.CaseNumber = "", .Charge = "", .RelatedCaseBondID = 0}, selectedRow.DataSource).RelatedCaseBondID

        RemoveRelatedCaseBond(relatedCaseBondID)
      End If
    End If
  End Sub
End Class
