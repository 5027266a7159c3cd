' Runs a wizard that merges a set of source cases into one target case. The caller passes the
' target and the source cases to the constructor, and Load fills one tree per step: parties,
' dockets, charges, bonds and warrants. Only on that first load are items pre-checked, using a
' rule for each type. Checking or unchecking a tree node writes the item's ID into a matching ID
' list on its owning source case, and party choices also drive a grid that maps each chosen party
' to a party type on the target. The Consolidate button copies the checked IDs into those lists,
' sets global auto-processing flags, runs ConsolidateTo on each source case with progress
' callbacks, saves every case and raises ConsolidationComplete.
Imports FENRIZALib.Conversion

Public Class ucCaseConsolidation

    ''' <summary>
    ''' Raised from the Finally block of ConsolidateCases, so listeners hear it whether
    ''' ConsolidateTo succeeded or threw.
    ''' </summary>
    Public Event ConsolidationComplete(sender As Object, e As System.EventArgs)
    ''' <summary>
    ''' Each value is the tab index in utcWizard used by the Back and Next handlers. For Dockets
    ''' through Warrants (2 to 5) it is also the index that GetTreeView and GetListFromCase switch
    ''' on, so renumbering breaks both.
    ''' </summary>
    Private Enum WizardStep
        Start = 0
        Parties = 1
        Dockets = 2
        Charges = 3
        Bonds = 4
        Warrants = 5
        Finish = 6
    End Enum
    ''' <summary>
    ''' Column indexes in fgPartyType. Fixed is the row-header column, and ToPartyType is the only
    ''' column whose edits AfterEdit records.
    ''' </summary>
    Private Enum fgcol
        Fixed = 0
        CaseNumber = 1
        PartyName = 2
        FromPartyType = 3
        ToPartyType = 4
    End Enum

    ''' <summary>
    ''' Set by the second constructor. When Nothing, the grid gets no party type list and
    ''' ConsolidateCases refuses to run.
    ''' </summary>
    Public Property TargetCase As Business.cCase = Nothing
    ''' <summary>
    ''' Holds the list object the caller passed in, so PreDispose clearing it also empties the
    ''' caller's list.
    ''' </summary>
    Public Property ConsolidationCases As List(Of Business.cCase)
    ''' <summary>
    ''' Must change together with the selected tab, because ValidateStep chooses its checks from
    ''' this value and not from the visible tab.
    ''' </summary>
    Private Property CurrentStep As WizardStep = WizardStep.Start
    ''' <summary>
    ''' True only through the first Load. While True the Load methods pre-check items; afterwards a
    ''' reload leaves every item unchecked.
    ''' </summary>
    Private Property LoadFirstTime As Boolean = True
    ''' <summary>
    ''' Only top-level case nodes are set here; each case node's AfterCheck handler then copies the
    ''' state down to its children.
    ''' </summary>
    Private Sub SelectAll(tv As TreeView, checked As Boolean)
        For Each Node As TreeNode In tv.Nodes
            Node.Checked = checked
        Next

    End Sub
    ''' <summary>
    ''' One handler serves all five select-all boxes, and the checkbox's Name picks the tree, so
    ''' renaming a box in the designer needs a matching Case here.
    ''' </summary>
    Private Sub chkSelectAllParties_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkSelectAllParties.CheckedChanged, chkSelectAllDockets.CheckedChanged, chkSelectAllCharges.CheckedChanged, chkSelectAllBonds.CheckedChanged, chkSelectAllWarrants.CheckedChanged
        Dim cb As CheckBox = TryCast(sender, CheckBox)
        Dim tv As TreeView = Nothing

        If Not cb Is Nothing Then
            Select Case cb.Name
                Case "chkSelectAllParties"
                    tv = tvParties
                Case "chkSelectAllDockets"
                    tv = tvDockets
                Case "chkSelectAllCharges"
                    tv = tvCharges
                Case "chkSelectAllBonds"
                    tv = tvBonds
                Case "chkSelectAllWarrants"
                    tv = tvWarrants
            End Select

            SelectAll(tv, cb.Checked)

        End If

    End Sub


    ''' <summary>
    ''' Party types of the target case, filled by CreateGridStyles; RefreshRow matches source party
    ''' types against this list.
    ''' </summary>
    Private Property DestinationCasePartyTypes As List(Of Business.cCasePartyType) = Nothing
    ''' <summary>
    ''' Builds the target's party type list and loads it into the ToPartyType combo of the grid.
    ''' Types are taken by the target's case type first. When CaseTypeID is not positive or that
    ''' query finds none, they are taken by court type instead. Example: CaseTypeID 0 and
    ''' CourtTypeID 3 skip the first query and use the types of court type 3.
    ''' </summary>
    Private Sub CreateGridStyles()
        Dim li As List(Of Business.cCasePartyType)
        If Not TargetCase Is Nothing Then
            li = Nothing
            If TargetCase.CaseTypeID > 0 Then
                li = (From x In CourtGlobal.Globals.CasePartyTypes Where x.CaseTypeID = TargetCase.CaseTypeID).ToList
            End If
            If li Is Nothing OrElse li.Count = 0 Then
                If TargetCase.CourtTypeID > 0 Then
                    li = (From x In CourtGlobal.Globals.CasePartyTypes Where x.CourtTypeID = TargetCase.CourtTypeID).ToList
                End If
            End If
            If Not li Is Nothing Then
                DestinationCasePartyTypes = li
                ' Joins the names with pipes for the grid combo, so types "Defendant" and
                ' "Plaintiff" give "Defendant|Plaintiff".
                Dim s As String = String.Empty
                For Each cpt As Business.cCasePartyType In li
                    s &= (If(s.Length > 0, "|", "") & cpt.CasePartyType)
                Next
                fgPartyType.Cols(fgcol.ToPartyType).ComboList = s
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the whole grid from scratch. For every source case, each party ID in its
    ''' ConsolidationCasePartyIDS is looked up in the case's CaseParties, the party found becomes
    ''' one row with the party as UserData, and RefreshRow fills its cells. It runs after each party
    ''' check change, so the grid follows the checked parties.
    ''' </summary>
    Private Sub LoadfgPartyType()
        ClearfgPartyTypes()
        Dim cp As Business.cCaseParty = Nothing
        Dim r As C1.Win.C1FlexGrid.Row = Nothing
        For Each c As Court.Business.cCase In Me.ConsolidationCases
            For Each cpId As Integer In c.ConsolidationCasePartyIDS
                If c.CaseParties.Contains(cpId) Then cp = c.CaseParties.GetByID(cpId)
                If Not cp Is Nothing Then
                    r = Me.fgPartyType.Rows.Add
                    r.UserData = cp
                    RefreshRow(r.Index)
                End If
            Next
        Next

    End Sub
    ''' <summary>
    ''' Drops the party references held in UserData before cutting the grid back to its fixed header
    ''' rows; does nothing when the grid is gone or being disposed.
    ''' </summary>
    Private Sub ClearfgPartyTypes()
        If BugOff() Then Exit Sub
        Dim r As C1.Win.C1FlexGrid.Row
        For Each r In fgPartyType.Rows
            r.UserData = Nothing
        Next
        fgPartyType.Rows.Count = fgPartyType.Rows.Fixed
    End Sub
    ''' <summary>
    ''' True when the grid no longer exists or is being disposed, so grid work called during
    ''' teardown does nothing.
    ''' </summary>
    Private Function BugOff() As Boolean
        Return (fgPartyType Is Nothing OrElse fgPartyType.IsDisposed OrElse fgPartyType.Disposing)
    End Function

    ''' <summary>
    ''' Valid rows run from the first non-fixed row to Count minus 1; with one fixed row and Count
    ''' 4, only rows 1, 2 and 3 pass.
    ''' </summary>
    Private Function IndexOutOfRange(index As Integer) As Boolean
        Return (BugOff() OrElse index < fgPartyType.Rows.Fixed OrElse Not index < fgPartyType.Rows.Count)
    End Function

    ''' <summary>
    ''' Records the user's choice in the ToPartyType column as a mapping from party ID to target
    ''' type name, kept on the party's owning source case. RefreshRow reads this mapping first, so
    ''' the choice survives later rebuilds of the grid.
    ''' </summary>
    Private Sub fgPartyType_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgPartyType.AfterEdit
        If Not IndexOutOfRange(e.Row) Then
            If e.Col = fgcol.ToPartyType Then

                Dim cp As Business.cCaseParty = TryCast(fgPartyType.Rows(e.Row).UserData, Business.cCaseParty)

                If Not cp Is Nothing Then
                    If Not cp.ParentCollection Is Nothing AndAlso TypeOf (cp.ParentCollection.ParentItem) Is Business.cCase Then
                        Dim c As Business.cCase = CType(cp.ParentCollection.ParentItem, Business.cCase)
                        ' Removing any earlier entry first keeps one mapping per party ID, with
                        ' the latest edit replacing the previous one.
                        If c.ConsolidationCaseCasePartyTypeMapping.ContainsKey(cp.ID) Then
                            c.ConsolidationCaseCasePartyTypeMapping.Remove(cp.ID)
                        End If
                        c.ConsolidationCaseCasePartyTypeMapping.Add(cp.ID, CStrFromObj(Me.fgPartyType.Rows(e.Row).Item(fgcol.ToPartyType)))
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills one grid row from the party in its UserData. The target party type comes from the
    ''' first rule that applies: a mapping the user chose for this party ID, then a case-insensitive
    ''' match in the target's types (for example "defendant" matches "Defendant"), otherwise blank.
    ''' ValidateStep rejects blank rows. When CreateGridStyles left DestinationCasePartyTypes as
    ''' Nothing, no match is found and the row is left blank unless a mapping exists.
    ''' </summary>
    Public Sub RefreshRow(index As Integer)
        ' Fixed rows and indexes past the end are ignored, so callers may pass any index.
        If IndexOutOfRange(index) Then Exit Sub

        Dim r As C1.Win.C1FlexGrid.Row = Me.fgPartyType.Rows(index)
        Dim c As Business.cCase = Nothing
        If Not r Is Nothing Then
            Dim cp As Business.cCaseParty = TryCast(r.UserData, Business.cCaseParty)
            If Not cp Is Nothing Then
                If Not cp.ParentCollection Is Nothing AndAlso TypeOf (cp.ParentCollection.ParentItem) Is Business.cCase Then
                    c = CType(cp.ParentCollection.ParentItem, Business.cCase)
                    r.Item(fgcol.CaseNumber) = CType(cp.ParentCollection.ParentItem, Business.cCase).CaseNumber
                End If
                ' A party whose collection is not owned by a case is shown with the case number
                ' "UNKNOWN".
                If Not c Is Nothing Then
                    r.Item(fgcol.CaseNumber) = c.CaseNumber
                Else
                    r.Item(fgcol.CaseNumber) = "UNKNOWN"
                End If
                r.Item(fgcol.PartyName) = cp.DisplayName
                r.Item(fgcol.FromPartyType) = cp.CasePartyType
                ' The mapping lookup needs the owning case; a party without one goes to the Else
                ' branch, where only the name match can fill the target type.
                If Not c Is Nothing Then
                    If c.ConsolidationCaseCasePartyTypeMapping.ContainsKey(cp.ID) Then
                        r.Item(fgcol.ToPartyType) = c.ConsolidationCaseCasePartyTypeMapping(cp.ID)
                    ElseIf Not DestinationCasePartyTypes Is Nothing AndAlso Not (From ct As Business.cCasePartyType In DestinationCasePartyTypes Where String.Compare(ct.CasePartyType, cp.CasePartyType, True) = 0 Select ct).FirstOrDefault Is Nothing Then
                        r.Item(fgcol.ToPartyType) = cp.CasePartyType
                    Else
                        r.Item(fgcol.ToPartyType) = ""
                    End If
                Else
                    If Not DestinationCasePartyTypes Is Nothing AndAlso Not (From ct As Business.cCasePartyType In DestinationCasePartyTypes Where String.Compare(ct.CasePartyType, cp.CasePartyType, True) = 0 Select ct).FirstOrDefault Is Nothing Then
                        r.Item(fgcol.ToPartyType) = cp.CasePartyType
                    Else
                        r.Item(fgcol.ToPartyType) = ""
                    End If
                End If
            End If
        End If
    End Sub

#Region "Parties"

    ''' <summary>
    ''' Rebuilds the party tree as case nodes with one child per party. Name holds the ID as text
    ''' and Tag holds the business object, which the AfterCheck handlers rely on. The grid is
    ''' cleared too and refilled only on the first load, since later reloads leave all parties
    ''' unchecked.
    ''' </summary>
    Public Sub LoadParties()
        Clear_tvParties()
        ClearfgPartyTypes()
        If Not ConsolidationCases Is Nothing Then
            Dim CaseNode As TreeNode = Nothing
            Dim PartyNode As TreeNode = Nothing
            For Each c As Court.Business.cCase In ConsolidationCases
                CaseNode = New TreeNode(c.ToString)
                CaseNode.Name = c.ID.ToString
                CaseNode.Text = c.CaseNumber
                CaseNode.Tag = c
                tvParties.Nodes.Add(CaseNode)
                CaseNode.Checked = False
                For Each cp As Court.Business.cCaseParty In c.CaseParties
                    PartyNode = New TreeNode(cp.ToString)
                    PartyNode.Name = cp.ID.ToString
                    PartyNode.Text = cp.CasePartyType & " - " & cp.DisplayName
                    CaseNode.Nodes.Add(PartyNode)
                    PartyNode.Checked = False
                    PartyNode.Tag = cp
                Next
            Next
            ' The first load checks every party and passes each node to the handler, so every
            ' party ID lands in its case's list. The handler's Contains guard turns a second call
            ' for the same node into a no-op. LoadfgPartyType then runs once more after the loop.
            If LoadFirstTime Then
                For Each node As TreeNode In tvParties.Nodes
                    For Each childnode As TreeNode In node.Nodes
                        childnode.Checked = True
                        tvParties_AfterCheck(Me, New TreeViewEventArgs(childnode))
                    Next
                Next
                LoadfgPartyType()
            End If
            tvParties.ExpandAll()
            tvParties.SelectedNode = tvParties.Nodes(0)
        End If

    End Sub
    ''' <summary>
    ''' Releases the business objects held in node Tags before removing the nodes; the other four
    ''' Clear_tv methods follow the same pattern.
    ''' </summary>
    Private Sub Clear_tvParties()
        For Each n As TreeNode In tvParties.Nodes
            n.Tag = Nothing
            For Each cn As TreeNode In n.Nodes
                cn.Tag = Nothing
            Next
            n.Nodes.Clear()
        Next
        tvParties.Nodes.Clear()
    End Sub
    ''' <summary>
    ''' A party node adds or removes its ID in the parent case's ConsolidationCasePartyIDS and
    ''' rebuilds the grid only when the list actually changes. A case node copies its checked state
    ''' to each child, and each child change runs this handler again, which is how a whole case's
    ''' parties are selected or dropped together.
    ''' </summary>
    Private Sub tvParties_AfterCheck(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles tvParties.AfterCheck
        If e.Node Is Nothing Then Exit Sub
        If TypeOf e.Node.Tag Is Business.cCaseParty Then
            Dim c As Business.cCase = Nothing
            Dim id As Integer = 0
            If Not e.Node.Parent Is Nothing AndAlso TypeOf e.Node.Parent.Tag Is Business.cCase Then
                c = CType(e.Node.Parent.Tag, Business.cCase)
                id = CType(e.Node.Tag, Business.cCaseParty).ID
                If e.Node.Checked Then
                    If Not c.ConsolidationCasePartyIDS.Contains(id) Then
                        c.ConsolidationCasePartyIDS.Add(id)
                        LoadfgPartyType()
                    End If
                Else
                    If c.ConsolidationCasePartyIDS.Contains(id) Then
                        c.ConsolidationCasePartyIDS.Remove(id)
                        LoadfgPartyType()
                    End If
                End If
            End If
        End If
        If TypeOf e.Node.Tag Is Business.cCase Then
            For Each cn As TreeNode In e.Node.Nodes
                cn.Checked = e.Node.Checked
            Next
        End If
    End Sub
#End Region

#Region "Button Handlers"

    ''' <summary>
    ''' The Start step has nothing to validate, so this moves straight to Parties.
    ''' </summary>
    Private Sub btnNextStart_Click(sender As Object, e As System.EventArgs) Handles btnNextStart.Click
        utcWizard.SelectedTab = utcWizard.Tabs(WizardStep.Parties)
        Me.CurrentStep = WizardStep.Parties
    End Sub

    ''' <summary>
    ''' The only Next button that validates. Any message from ValidateStep keeps the user on the
    ''' Parties step until every reported grid row has a target party type.
    ''' </summary>
    Private Sub btnNextParties_Click(sender As Object, e As System.EventArgs) Handles btnNextParties.Click
        Dim s As String = ValidateStep()
        If s.Length > 0 Then
            MessageBox.Show(s, "Problems In Current Step", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        utcWizard.SelectedTab = utcWizard.Tabs(WizardStep.Dockets)
        Me.CurrentStep = WizardStep.Dockets
    End Sub

    ''' <summary>
    ''' Dockets, charges, bonds and warrants have no validation, so this and the other remaining
    ''' Next and Back handlers only move the tab and keep CurrentStep matched to it.
    ''' </summary>
    Private Sub btnNextDockets_Click(sender As Object, e As System.EventArgs) Handles btnNextDockets.Click
        utcWizard.SelectedTab = utcWizard.Tabs(WizardStep.Charges)
        Me.CurrentStep = WizardStep.Charges
    End Sub

    Private Sub btnNextCharges_Click(sender As Object, e As System.EventArgs) Handles btnNextCharges.Click
        utcWizard.SelectedTab = utcWizard.Tabs(WizardStep.Bonds)
        Me.CurrentStep = WizardStep.Bonds
    End Sub

    Private Sub btnNextBonds_Click(sender As Object, e As System.EventArgs) Handles btnNextBonds.Click
        utcWizard.SelectedTab = utcWizard.Tabs(WizardStep.Warrants)
        Me.CurrentStep = WizardStep.Warrants
    End Sub

    Private Sub btnNextWarrants_Click(sender As Object, e As System.EventArgs) Handles btnNextWarrants.Click
        utcWizard.SelectedTab = utcWizard.Tabs(WizardStep.Finish)
        Me.CurrentStep = WizardStep.Finish
    End Sub


    Private Sub btnBackParties_Click(sender As Object, e As System.EventArgs) Handles btnBackParties.Click
        utcWizard.SelectedTab = utcWizard.Tabs(WizardStep.Start)
        Me.CurrentStep = WizardStep.Start
    End Sub

    Private Sub btnBackDockets_Click(sender As Object, e As System.EventArgs) Handles btnBackDockets.Click
        utcWizard.SelectedTab = utcWizard.Tabs(WizardStep.Parties)
        Me.CurrentStep = WizardStep.Parties

    End Sub

    Private Sub btnBackCharges_Click(sender As Object, e As System.EventArgs) Handles btnBackCharges.Click
        utcWizard.SelectedTab = utcWizard.Tabs(WizardStep.Dockets)
        Me.CurrentStep = WizardStep.Dockets
    End Sub

    Private Sub btnBackBonds_Click(sender As Object, e As System.EventArgs) Handles btnBackBonds.Click
        utcWizard.SelectedTab = utcWizard.Tabs(WizardStep.Charges)
        Me.CurrentStep = WizardStep.Charges

    End Sub

    Private Sub btnBackWarrants_Click(sender As Object, e As System.EventArgs) Handles btnBackWarrants.Click
        utcWizard.SelectedTab = utcWizard.Tabs(WizardStep.Bonds)
        Me.CurrentStep = WizardStep.Bonds

    End Sub

    Private Sub btnBackFinish_Click(sender As Object, e As System.EventArgs) Handles btnBackFinish.Click
        utcWizard.SelectedTab = utcWizard.Tabs(WizardStep.Warrants)
        Me.CurrentStep = WizardStep.Warrants
    End Sub

    ''' <summary>
    ''' Returns one message per problem in the current step, or an empty string when there is none;
    ''' only the Parties step has rules. A party row whose target type is blank or whitespace is
    ''' reported with the party name, case number and source type, for example a "Witness" party
    ''' with no chosen target type. Rows whose party has no owning case are not reported.
    ''' </summary>
    Private Function ValidateStep() As String
        Dim sb As New Text.StringBuilder
        Select Case Me.CurrentStep
            Case WizardStep.Parties
                Dim cp As Business.cCaseParty = Nothing

                For Each r As C1.Win.C1FlexGrid.Row In Me.fgPartyType.Rows
                    cp = TryCast(r.UserData, Business.cCaseParty)
                    If Not cp Is Nothing Then

                        If CStrFromObj(r(fgcol.ToPartyType)).Trim.Length = 0 Then
                            Dim c As Business.cCase = Nothing

                            If Not cp.ParentCollection Is Nothing AndAlso TypeOf (cp.ParentCollection.ParentItem) Is Business.cCase Then
                                c = CType(cp.ParentCollection.ParentItem, Business.cCase)

                                sb.AppendFormat("{0} from case {1} has a party type of {2} but the target case does have a corresponding partytype.{3}Please choose one from the drop down on the corresponding row of the grid.{4}", _
                                                cp.DisplayName, _
                                                c.CaseNumber, _
                                                cp.CasePartyType, _
                                                vbCrLf, _
                                                vbCrLf)
                            End If
                        End If
                    End If
                Next

        End Select

        Return sb.ToString
    End Function
#End Region

#Region "Dockets"

    ''' <summary>
    ''' Same teardown as Clear_tvParties, applied to the docket tree.
    ''' </summary>
    Private Sub Clear_tvDockets()
        For Each n As TreeNode In tvDockets.Nodes
            n.Tag = Nothing
            For Each cn As TreeNode In n.Nodes
                cn.Tag = Nothing
            Next
            n.Nodes.Clear()
        Next
        tvDockets.Nodes.Clear()
    End Sub

    ''' <summary>
    ''' Builds case nodes with one docket child each. On the first load every docket is checked and
    ''' passed to tvDockets_AfterCheck, so its ID is recorded on the owning case.
    ''' </summary>
    Public Sub LoadDockets()
        Clear_tvDockets()
        If Not ConsolidationCases Is Nothing Then
            Dim CaseNode As TreeNode = Nothing
            Dim DocketNode As TreeNode = Nothing
            For Each c As Court.Business.cCase In ConsolidationCases
                CaseNode = New TreeNode(c.ToString)
                CaseNode.Name = c.ID.ToString
                CaseNode.Text = c.CaseNumber
                CaseNode.Tag = c
                tvDockets.Nodes.Add(CaseNode)
                CaseNode.Checked = False
                For Each cd As Court.Business.cCaseDocket In c.CaseDockets
                    DocketNode = New TreeNode(cd.ToString)
                    DocketNode.Name = cd.ID.ToString
                    DocketNode.Text = cd.ToString
                    CaseNode.Nodes.Add(DocketNode)
                    DocketNode.Checked = False
                    DocketNode.Tag = cd
                Next
            Next
            If LoadFirstTime Then
                For Each node As TreeNode In tvDockets.Nodes
                    For Each childnode As TreeNode In node.Nodes
                        childnode.Checked = True
                        tvDockets_AfterCheck(Me, New TreeViewEventArgs(childnode))
                    Next
                Next
            End If
            tvDockets.ExpandAll()
            tvDockets.SelectedNode = tvDockets.Nodes(0)
        End If
    End Sub
    ''' <summary>
    ''' Keeps ConsolidationCaseDocketIDs matched to the check state of docket nodes, without
    ''' duplicates; checking a case node reaches its dockets through this same handler.
    ''' </summary>
    Private Sub tvDockets_AfterCheck(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles tvDockets.AfterCheck
        If e.Node Is Nothing Then Exit Sub
        If TypeOf e.Node.Tag Is Business.cCaseDocket Then
            Dim c As Business.cCase = Nothing
            Dim id As Integer = 0
            If Not e.Node.Parent Is Nothing AndAlso TypeOf e.Node.Parent.Tag Is Business.cCase Then
                c = CType(e.Node.Parent.Tag, Business.cCase)
                id = CType(e.Node.Tag, Business.cCaseDocket).ID
                If e.Node.Checked Then
                    If Not c.ConsolidationCaseDocketIDs.Contains(id) Then
                        c.ConsolidationCaseDocketIDs.Add(id)
                    End If
                Else
                    If c.ConsolidationCaseDocketIDs.Contains(id) Then
                        c.ConsolidationCaseDocketIDs.Remove(id)
                    End If
                End If
            End If
        End If
        If TypeOf e.Node.Tag Is Business.cCase Then
            For Each cn As TreeNode In e.Node.Nodes
                cn.Checked = e.Node.Checked
            Next
        End If
    End Sub
#End Region

#Region "Charges"

    Private Sub Clear_tvCharges()
        For Each n As TreeNode In tvCharges.Nodes
            n.Tag = Nothing
            For Each cn As TreeNode In n.Nodes
                cn.Tag = Nothing
            Next
            n.Nodes.Clear()
        Next
        tvCharges.Nodes.Clear()
    End Sub

    ''' <summary>
    ''' Uses the same tree layout as dockets. On the first load only charges whose ChargeIsDisposed
    ''' is False are pre-checked, so disposed charges start unselected but can still be checked by
    ''' hand.
    ''' </summary>
    Public Sub LoadCharges()
        Clear_tvCharges()
        If Not ConsolidationCases Is Nothing Then
            Dim CaseNode As TreeNode = Nothing
            Dim ChargeNode As TreeNode = Nothing
            For Each c As Court.Business.cCase In ConsolidationCases
                CaseNode = New TreeNode(c.ToString)
                CaseNode.Name = c.ID.ToString
                CaseNode.Text = c.CaseNumber
                CaseNode.Tag = c
                tvCharges.Nodes.Add(CaseNode)
                CaseNode.Checked = False
                For Each cch As Court.Business.cCaseCharge In c.CaseCharges
                    ChargeNode = New TreeNode(cch.ToString)
                    ChargeNode.Name = cch.ID.ToString
                    ChargeNode.Text = cch.ToString
                    CaseNode.Nodes.Add(ChargeNode)
                    ChargeNode.Checked = False
                    ChargeNode.Tag = cch
                Next
            Next
            If LoadFirstTime Then
                Dim chg As Business.cCaseCharge = Nothing
                For Each node As TreeNode In tvCharges.Nodes
                    For Each childnode As TreeNode In node.Nodes
                        chg = TryCast(childnode.Tag, Business.cCaseCharge)
                        If Not chg Is Nothing AndAlso Not chg.ChargeIsDisposed Then
                            childnode.Checked = True
                            tvCharges_AfterCheck(Me, New TreeViewEventArgs(childnode))
                        End If
                    Next
                Next
            End If

            tvCharges.ExpandAll()
            tvCharges.SelectedNode = tvCharges.Nodes(0)
        End If

    End Sub
    ''' <summary>
    ''' Handles charges the same way dockets are handled, keeping ConsolidationCaseChargeIDs up to
    ''' date.
    ''' </summary>
    Private Sub tvCharges_AfterCheck(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles tvCharges.AfterCheck
        If e.Node Is Nothing Then Exit Sub
        If TypeOf e.Node.Tag Is Business.cCaseCharge Then
            Dim c As Business.cCase = Nothing
            Dim id As Integer = 0
            If Not e.Node.Parent Is Nothing AndAlso TypeOf e.Node.Parent.Tag Is Business.cCase Then
                c = CType(e.Node.Parent.Tag, Business.cCase)
                id = CType(e.Node.Tag, Business.cCaseCharge).ID
                If e.Node.Checked Then
                    If Not c.ConsolidationCaseChargeIDs.Contains(id) Then
                        c.ConsolidationCaseChargeIDs.Add(id)
                    End If
                Else
                    If c.ConsolidationCaseChargeIDs.Contains(id) Then
                        c.ConsolidationCaseChargeIDs.Remove(id)
                    End If
                End If
            End If
        End If
        If TypeOf e.Node.Tag Is Business.cCase Then
            For Each cn As TreeNode In e.Node.Nodes
                cn.Checked = e.Node.Checked
            Next
        End If
    End Sub
#End Region

#Region "BondS"

    Private Sub Clear_tvBonds()
        For Each n As TreeNode In tvBonds.Nodes
            n.Tag = Nothing
            For Each cn As TreeNode In n.Nodes
                cn.Tag = Nothing
            Next
            n.Nodes.Clear()
        Next
        tvBonds.Nodes.Clear()
    End Sub

    ''' <summary>
    ''' On the first load a bond is pre-checked when its available amount is above zero, or when its
    ''' current status description does not contain "release" in any letter case. Example: amount 0
    ''' with status "Released" stays unchecked, amount 500 with the same status is checked, and
    ''' amount 0 with no current status stays unchecked.
    ''' </summary>
    Public Sub LoadBonds()
        Clear_tvBonds()
        If Not ConsolidationCases Is Nothing Then
            Dim CaseNode As TreeNode = Nothing
            Dim BondNode As TreeNode = Nothing
            For Each c As Court.Business.cCase In ConsolidationCases
                CaseNode = New TreeNode(c.ToString)
                CaseNode.Name = c.ID.ToString
                CaseNode.Text = c.CaseNumber
                CaseNode.Tag = c
                tvBonds.Nodes.Add(CaseNode)
                CaseNode.Checked = False
                For Each bnd As Court.Business.cCaseBond In c.CaseBonds
                    BondNode = New TreeNode(bnd.ToString)
                    BondNode.Name = bnd.ID.ToString
                    BondNode.Text = bnd.ToString
                    CaseNode.Nodes.Add(BondNode)
                    BondNode.Checked = False
                    BondNode.Tag = bnd
                Next
            Next
            If LoadFirstTime Then
                Dim bond As Business.cCaseBond = Nothing
                For Each node As TreeNode In tvBonds.Nodes
                    For Each childnode As TreeNode In node.Nodes
                        bond = TryCast(childnode.Tag, Business.cCaseBond)
                        If bond.BondAmountAvailable > 0 OrElse (Not bond.CurrentBondStatus Is Nothing AndAlso Not bond.CurrentBondStatus.StatusDescription.ToLower.Contains("release")) Then
                            childnode.Checked = True
                            tvBonds_AfterCheck(Me, New TreeViewEventArgs(childnode))
                        End If
                    Next
                Next
            End If
            tvBonds.ExpandAll()
            tvBonds.SelectedNode = tvBonds.Nodes(0)
        End If
    End Sub
    ''' <summary>
    ''' Keeps ConsolidationCaseBondIDs matched to bond node checks.
    ''' </summary>
    Private Sub tvBonds_AfterCheck(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles tvBonds.AfterCheck
        If e.Node Is Nothing Then Exit Sub
        If TypeOf e.Node.Tag Is Business.cCaseBond Then
            Dim c As Business.cCase = Nothing
            Dim id As Integer = 0
            If Not e.Node.Parent Is Nothing AndAlso TypeOf e.Node.Parent.Tag Is Business.cCase Then
                c = CType(e.Node.Parent.Tag, Business.cCase)
                id = CType(e.Node.Tag, Business.cCaseBond).ID

                If e.Node.Checked Then
                    If Not c.ConsolidationCaseBondIDs.Contains(id) Then
                        c.ConsolidationCaseBondIDs.Add(id)
                    End If
                Else
                    If c.ConsolidationCaseBondIDs.Contains(id) Then
                        c.ConsolidationCaseBondIDs.Remove(id)
                    End If
                End If
            End If
        End If
        If TypeOf e.Node.Tag Is Business.cCase Then
            For Each cn As TreeNode In e.Node.Nodes
                cn.Checked = e.Node.Checked
            Next
        End If
    End Sub
#End Region

#Region "Warrants"

    Private Sub Clear_tvWarrants()
        For Each n As TreeNode In tvWarrants.Nodes
            n.Tag = Nothing
            For Each cn As TreeNode In n.Nodes
                cn.Tag = Nothing
            Next
            n.Nodes.Clear()
        Next
        tvWarrants.Nodes.Clear()
    End Sub

    ''' <summary>
    ''' Fills the warrant tree from the cases' process actions. On the first load an action is
    ''' pre-checked only when it has a process action type and its ExecuteStatusCode differs from
    ''' that type's FinalizeStatus, so finalized actions and actions without a type start unchecked.
    ''' </summary>
    Public Sub LoadWarrants()
        Clear_tvWarrants()
        If Not ConsolidationCases Is Nothing Then
            Dim CaseNode As TreeNode = Nothing
            Dim WarrantNode As TreeNode = Nothing
            For Each c As Court.Business.cCase In ConsolidationCases
                CaseNode = New TreeNode(c.ToString)
                CaseNode.Name = c.ID.ToString
                CaseNode.Text = c.CaseNumber
                CaseNode.Tag = c
                tvWarrants.Nodes.Add(CaseNode)
                CaseNode.Checked = False
                For Each cpa As Court.Business.cCaseProcessAction In c.CaseProcessActions
                    WarrantNode = New TreeNode(cpa.ToString)
                    WarrantNode.Name = cpa.ID.ToString
                    WarrantNode.Text = cpa.ToString
                    CaseNode.Nodes.Add(WarrantNode)
                    WarrantNode.Checked = False
                    WarrantNode.Tag = cpa
                Next
            Next
            If LoadFirstTime Then
                Dim pa As Business.cCaseProcessAction = Nothing

                For Each node As TreeNode In tvWarrants.Nodes
                    For Each childnode As TreeNode In node.Nodes
                        pa = TryCast(childnode.Tag, Business.cCaseProcessAction)
                        If Not pa Is Nothing AndAlso Not pa.ProcessActionType Is Nothing AndAlso Not pa.ExecuteStatusCode = pa.ProcessActionType.FinalizeStatus Then
                            childnode.Checked = True
                            tvWarrants_AfterCheck(Me, New TreeViewEventArgs(childnode))
                        End If
                    Next
                Next
            End If
            tvWarrants.ExpandAll()
            tvWarrants.SelectedNode = tvWarrants.Nodes(0)
        End If

    End Sub
    ''' <summary>
    ''' Keeps ConsolidationCaseProcessActionIDs matched to warrant node checks.
    ''' </summary>
    Private Sub tvWarrants_AfterCheck(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles tvWarrants.AfterCheck
        If e.Node Is Nothing Then Exit Sub
        If TypeOf e.Node.Tag Is Business.cCaseProcessAction Then
            Dim c As Business.cCase = Nothing
            Dim id As Integer = 0
            If Not e.Node.Parent Is Nothing AndAlso TypeOf e.Node.Parent.Tag Is Business.cCase Then
                c = CType(e.Node.Parent.Tag, Business.cCase)
                id = CType(e.Node.Tag, Business.cCaseProcessAction).ID

                If e.Node.Checked Then
                    If Not c.ConsolidationCaseProcessActionIDs.Contains(id) Then
                        c.ConsolidationCaseProcessActionIDs.Add(id)
                    End If
                Else
                    If c.ConsolidationCaseProcessActionIDs.Contains(id) Then
                        c.ConsolidationCaseProcessActionIDs.Remove(id)
                    End If
                End If
            End If
        End If
        If TypeOf e.Node.Tag Is Business.cCase Then
            For Each cn As TreeNode In e.Node.Nodes
                cn.Checked = e.Node.Checked
            Next
        End If
    End Sub
#End Region

#Region "Start Page and Site Defaults"

    ''' <summary>
    ''' Lists each source case as "number - style" in the group box and shows the target case the
    ''' same way. It also sets the defaults: all four disable boxes checked, and the docket date
    ''' option taken from the site setting.
    ''' </summary>
    Private Sub LoadStartPage()
        Dim lbl As Label = Nothing
        lbl = New Label
        lbl.Text = "  "
        lbl.BackColor = Color.Transparent
        lbl.Dock = DockStyle.Top
        Me.ugbConsolidateCases.Controls.Add(lbl)
        ' With Top docking, bringing each new label to the front makes it dock after the earlier
        ' ones, so labels stack downward in list order below the blank spacer label.
        lbl.BringToFront()
        For Each c As Business.cCase In Me.ConsolidationCases
            lbl = New Label()
            lbl.AutoEllipsis = True
            lbl.BackColor = Color.Transparent
            lbl.Text = c.CaseNumber & " - " & c.CaseStyle
            lbl.Dock = DockStyle.Top
            Me.ugbConsolidateCases.Controls.Add(lbl)
            lbl.BringToFront()
        Next
        If Not Me.TargetCase Is Nothing Then
            Me.lblTargetCase.Text = Me.TargetCase.CaseNumber & " - " & Me.TargetCase.CaseStyle
        End If
        Me.chkDisableAutoAlerts.Checked = True
        Me.chkDisableAutoCompliances.Checked = True
        Me.chkDisableAutoDockets.Checked = True
        Me.chkDisableAutoTasks.Checked = True
        ' A setting of 1 selects the new-date option; any other value selects the original docket
        ' date.
        If CourtGlobal.Globals.Settings.CaseConsolidationDocketDateDefault = 1 Then
            Me.radUseThisDate.Checked = True
        Else
            Me.radUseOriginalDocketDate.Checked = True
        End If
        ' Users without this right still see the site default but cannot change it.
        Dim canEverSelect As Boolean = CourtGlobal.CurrentUser.Rights.CanAccess("SelectDefaultConsolidationDocketDate")
        Me.radUseOriginalDocketDate.Enabled = canEverSelect
        Me.radUseThisDate.Enabled = canEverSelect
    End Sub
    ''' <summary>
    ''' Releases what the control holds: tree node Tags, the target, the case list and the party
    ''' type list. Clearing ConsolidationCases also empties the caller's list object.
    ''' </summary>
    Private Sub PreDispose()
        Clear_tvParties()
        Clear_tvDockets()
        Clear_tvCharges()
        Clear_tvBonds()
        Clear_tvWarrants()
        TargetCase = Nothing
        If Not ConsolidationCases Is Nothing Then
            ConsolidationCases.Clear()
            ConsolidationCases = Nothing
        End If
        If Not DestinationCasePartyTypes Is Nothing Then
            DestinationCasePartyTypes.Clear()
            DestinationCasePartyTypes = Nothing
        End If
    End Sub
#End Region

#Region "Constructors"
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        'See Above for Destruct
    End Sub

    ''' <summary>
    ''' Me.New runs InitializeComponent first, so the grid exists before CreateGridStyles writes its
    ''' combo list. Each source case's consolidation ID lists are cleared so selections from an
    ''' earlier run do not carry over; the Load handler then fills them again.
    ''' </summary>
    Public Sub New(ptargetCase As Business.cCase, pconsolidationCases As List(Of Business.cCase))
        Me.New()
        Me.TargetCase = ptargetCase
        Me.ConsolidationCases = pconsolidationCases
        For Each c As Business.cCase In Me.ConsolidationCases
            c.ClearConsolidationIDS()
        Next
        If Not TargetCase Is Nothing Then
            CreateGridStyles()
        End If
    End Sub

    ''' <summary>
    ''' Fills the start page and the five trees in wizard order. The Finally sets LoadFirstTime to
    ''' False even if a loader throws, so only this first pass pre-checks items.
    ''' </summary>
    Private Sub ucCaseConsolidation_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Try
            LoadStartPage()
            LoadParties()
            LoadDockets()
            LoadCharges()
            LoadBonds()
            LoadWarrants()
        Finally
            LoadFirstTime = False
        End Try
    End Sub
#End Region

#Region "Consolidate Selected Cases"

    Private Sub btnConsolidate_Click(sender As Object, e As System.EventArgs) Handles btnConsolidate.Click
        ConsolidateCases()
    End Sub


    ''' <summary>
    ''' Runs the consolidation synchronously on the UI thread. The four global auto flags come from
    ''' the disable boxes, and each source case gets progress handlers, its docket date mode and
    ''' Consolidating set before ConsolidateTo runs for each case in list order. The Finally always
    ''' unhooks the handlers, clears Consolidating, saves each case, sets the flags back to True and
    ''' raises ConsolidationComplete, even when ConsolidateTo throws; the exception then still
    ''' propagates.
    ''' </summary>
    Private Sub ConsolidateCases()
        If Me.TargetCase Is Nothing Then
            MessageBox.Show("No Target Case Selected !", "Cannot Consolidate", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        'move all of our checks over
        SetConsolidationIDs()

        Try
            CourtGlobal.Globals.EnableAutoDocketing = Not Me.chkDisableAutoDockets.Checked
            CourtGlobal.Globals.EnableAutoAlerting = Not chkDisableAutoAlerts.Checked
            CourtGlobal.Globals.EnableAutoCompliancing = Not chkDisableAutoCompliances.Checked
            CourtGlobal.Globals.EnableAutoTasking = Not chkDisableAutoTasks.Checked
            For Each c As Business.cCase In Me.ConsolidationCases
                AddHandler c.StartProgress, AddressOf HandleStartProgress
                AddHandler c.IncrementConsolidation, AddressOf HandleIncrement
                ' The same radio choice is copied to every case, so all source cases share one
                ' docket date mode.
                If Me.radUseOriginalDocketDate.Checked Then
                    c.ConsolidationDocketDateToUse = Business.cCase.ConsolidationDocketdate.Original
                Else
                    c.ConsolidationDocketDateToUse = Business.cCase.ConsolidationDocketdate.[New]
                End If
                c.Consolidating = True
            Next
            For Each c As Business.cCase In ConsolidationCases
                c.ConsolidateTo(TargetCase)
            Next
        Finally
            For Each c As Business.cCase In ConsolidationCases
                RemoveHandler c.StartProgress, AddressOf HandleStartProgress
                RemoveHandler c.IncrementConsolidation, AddressOf HandleIncrement
                c.Consolidating = False
                c.Save()
            Next
            ' The flags are set to True, not restored to whatever they held before this method
            ' ran.
            CourtGlobal.Globals.EnableAutoDocketing = True
            CourtGlobal.Globals.EnableAutoAlerting = True
            CourtGlobal.Globals.EnableAutoCompliancing = True
            CourtGlobal.Globals.EnableAutoTasking = True
            RaiseEvent ConsolidationComplete(Me, EventArgs.Empty)
        End Try

    End Sub

    ''' <summary>
    ''' Adds the ID of each checked item in the docket, charge, bond and warrant trees to the
    ''' matching list on its case, skipping IDs already present. Unchecked items are not removed
    ''' here, because the AfterCheck handlers already do that. Items are read through their shared
    ''' base type to get the ID.
    ''' </summary>
    Private Sub SetConsolidationIDs()
        Dim tv As TreeView = Nothing
        Dim item As FENRIZA.SharedRemoting.FENRIZABaseClassItem = Nothing
        Dim li As List(Of Integer) = Nothing
        Dim c As Business.cCase = Nothing

        ' 2 to 5 are the WizardStep values Dockets through Warrants and match the cases in
        ' GetTreeView and GetListFromCase. Parties (1) is outside this range, so party IDs come
        ' only from tvParties_AfterCheck.
        For index As Integer = 2 To 5
            tv = GetTreeView(index)

            For Each n As TreeNode In tv.Nodes
                c = TryCast(n.Tag, Business.cCase)
                If Not c Is Nothing Then
                    li = GetListFromCase(index, c)
                    For Each cn As TreeNode In n.Nodes
                        If cn.Checked Then
                            item = TryCast(cn.Tag, FENRIZA.SharedRemoting.FENRIZABaseClassItem)
                            If Not item Is Nothing AndAlso Not li.Contains(item.ID) Then
                                li.Add(item.ID)
                            End If
                        End If
                    Next
                End If
            Next

        Next
    End Sub
    ''' <summary>
    ''' Returns Nothing for any index other than 2 to 5.
    ''' </summary>
    Private Function GetTreeView(index As Integer) As TreeView
        Dim tv As TreeView = Nothing
        Select Case index
            Case 2
                tv = tvDockets
            Case 3
                tv = tvCharges
            Case 4
                tv = tvBonds
            Case 5
                tv = tvWarrants
        End Select
        Return tv
    End Function
    ''' <summary>
    ''' Uses the same index as GetTreeView to pick the case's ID list for that step; returns Nothing
    ''' outside 2 to 5.
    ''' </summary>
    Private Function GetListFromCase(index As Integer, c As Business.cCase) As List(Of Integer)
        Dim li As List(Of Integer) = Nothing
        Select Case index
            Case 2
                li = c.ConsolidationCaseDocketIDs
            Case 3
                li = c.ConsolidationCaseChargeIDs
            Case 4
                li = c.ConsolidationCaseBondIDs
            Case 5
                li = c.ConsolidationCaseProcessActionIDs
        End Select
        Return li
    End Function
    ''' <summary>
    ''' Called when a case starts a consolidation phase. It shows the phase message and resets the
    ''' bar to 0 with pCount as its maximum, so 40 items fill the bar after 40 increments. DoEvents
    ''' lets the label and bar repaint while consolidation blocks the UI thread.
    ''' </summary>
    Private Sub HandleStartProgress(message As String, pCount As Integer)
        Me.lblProgressMessage.Text = message
        Me.pbProgress.Maximum = pCount
        Me.pbProgress.Value = 0
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Advances the bar by one for each item the case reports; DoEvents repaints it during the
    ''' blocking run.
    ''' </summary>
    Private Sub HandleIncrement(sender As Object, e As EventArgs)
        Me.pbProgress.Increment(1)
        Application.DoEvents()
    End Sub
#End Region
End Class
