' Lets the user pick one of a case bond's active release actions to undo, shown as a tree. Setting
' CaseBond rebuilds the tree: each action named RELEASE with no undo date becomes a top-level node
' tagged with its action, its transactions become child nodes, and credit detail lines of
' non-check transactions become fee grandchildren. Only the top-level nodes carry a Tag, so both
' selection handlers climb to the tagged ancestor and SelectedAction reads that node's Tag. OK
' asks for confirmation before closing with DialogResult.OK, after which the caller reads
' SelectedAction.
Imports FENRIZA.Court.Business

Public Class frmSelectRelease

#Region "Private Fields"
    Private _caseBond As Business.cCaseBond = Nothing
    Private _loading As Boolean = False
    Private _selectedNode As TreeNode = Nothing
#End Region
#Region "Constructors"
    Public Sub New(ByVal pcasebond As Business.cCaseBond)
        InitializeComponent()
        ' Going through the property rather than the field triggers SetupDisplay, because the
        ' field is still Nothing and any non-null bond counts as a change.
        Me.CaseBond = pcasebond
    End Sub
#End Region
    Private Property SelectedNode() As TreeNode
        Get
            Return _selectedNode
        End Get
        Set(ByVal value As TreeNode)
            _selectedNode = value
        End Set
    End Property
#Region "Properties"
    Public ReadOnly Property SelectedAction() As Business.cCaseBondActionTaken
        Get
            ' Read this only after a node has been selected, such as after an OK result, because
            ' SelectedNode is Nothing until then.
            Return TryCast(Me.SelectedNode.Tag, Business.cCaseBondActionTaken)
        End Get
    End Property
    Public Property CaseBond() As Business.cCaseBond
        Get
            Return _caseBond
        End Get
        Set(ByVal value As Business.cCaseBond)
            ' This is a reference comparison, so assigning the same bond object again does not
            ' rebuild the tree.
            If value IsNot _caseBond Then
                _caseBond = value
                SetupDisplay()
            End If
        End Set
    End Property
#End Region
#Region "Methods"
    Private Sub SetupDisplay()
        Try
            ' The Finally block clears the flag even if loading throws.
            _loading = True
            ClearTV()
            LoadTV()
        Finally
            _loading = False
        End Try
    End Sub
    Private Sub ClearTV()
        ClearNodes(tvRelease.Nodes)
    End Sub
    Private Sub ClearNodes(ByVal pNodes As System.Windows.Forms.TreeNodeCollection)
        Dim node As TreeNode
        For Each node In pNodes
            ' Each Tag is dropped, children first, before the collection is emptied, so removed
            ' nodes keep no business objects.
            node.Tag = Nothing
            Me.ClearNodes(node.Nodes)
        Next
        pNodes.Clear()
    End Sub
#End Region

#Region "load"
    Private Sub LoadTV()
        For Each cBondAction As Business.cCaseBondActionTaken In CaseBond.CaseBondActionTakens
            ' The match ignores case, so "Release" matches. An UndoDate of MinValue marks a
            ' release that has not been undone.
            If (String.Compare(cBondAction.BondAction.BondAction, "RELEASE", True) = 0 AndAlso _
                cBondAction.UndoDate = DateTime.MinValue) Then
                LoadAction(cBondAction)
            End If
        Next
    End Sub
    Private Sub LoadAction(ByVal pCBAT As cCaseBondActionTaken)
        Dim tn As TreeNode

        tn = tvRelease.Nodes.Add(pCBAT.ID.ToString, pCBAT.TreeViewText)
        tn.Name = pCBAT.ID.ToString
        tn.Tag = pCBAT
        For Each cbatt As cCaseBondActionTakenTransaction In pCBAT.CaseBondActionTakenTransactions
            Me.LoadTransaction(cbatt, tn)
        Next cbatt

    End Sub
    Private Sub LoadTransaction(ByVal pCBATT As cCaseBondActionTakenTransaction, ByVal parentNode As TreeNode)
        Dim tn As TreeNode
        tn = parentNode.Nodes.Add(pCBATT.ID.ToString, pCBATT.TreeViewText)
        tn.Name = pCBATT.ID.ToString

        ' Transactions paid by check (CheckID > 0) get no fee children.
        If pCBATT.CheckID <= 0 Then
            'add transaction detail as children nodes
            AddFeeNodes(pCBATT, tn)
        End If
    End Sub
    Public Sub AddFeeNodes(ByVal pCBATT As cCaseBondActionTakenTransaction, ByVal parentNode As TreeNode)
        Dim strNodeText As String = String.Empty
        Dim AppliedToFee As String = String.Empty
        For Each TD As cTransactionDetail In pCBATT.Transaction.TransactionDetails
            'Only add fees if deposit
            If TD.eEntryType = eEntryType.Credit Then
                ' A detail tied to a case fee also shows the case number, e.g. "FeeCode (Case#: n)
                ' Amount:x". Otherwise only the fee code and amount are shown.
                If TD.CaseFeeID > 0 Then

                    AppliedToFee = String.Format("{0} (Case#: {1})", CourtGlobal.Globals.Fees.GetByFeeID(TD.FeeID).FeeCode, cCase.CaseNumberFromCaseID(TD.CaseID))
                Else
                    AppliedToFee = CourtGlobal.Globals.Fees.GetByFeeID(TD.FeeID).FeeCode

                End If

                strNodeText = String.Format("{0}  Amount:{1}", AppliedToFee, TD.AmountPaid)
                parentNode.Nodes.Add(TD.ID.ToString, strNodeText).Name = TD.ID.ToString

            End If
        Next
    End Sub

#End Region
#Region "EventProcedure"
    Private Sub tvRelease_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvRelease.AfterSelect
        Dim tn As TreeNode = e.Node
        ' Fee and transaction nodes have no Tag, so this climbs fee to transaction to action, the
        ' first tagged node.
        While tn.Tag Is Nothing
            tn = tn.Parent
        End While
        SelectedNode = tn
    End Sub
    Private Sub tvRelease_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvRelease.NodeMouseClick
        Dim tn As TreeNode = e.Node
        While tn.Tag Is Nothing
            tn = tn.Parent
        End While
        SelectedNode = tn
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Me.SelectedNode Is Nothing Then
            System.Windows.Forms.MessageBox.Show("Please select which release you would like to undo.", "No Release Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' Any answer other than No accepts. On No the dialog stays open for another choice.
            If System.Windows.Forms.MessageBox.Show(String.Format("Undo Release on '{0}'?", Me.SelectedNode.Text), "Confirm Selection", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> System.Windows.Forms.DialogResult.No Then
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub
#End Region
End Class
