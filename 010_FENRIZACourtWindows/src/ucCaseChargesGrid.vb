''' <summary>
''' A user control that lists a case's charges in a tree and shows the selected charge on the right.
''' When a node is selected, one handler rebuilds a ucCaseChargeGrid in pnlCaseCharge and another
''' loads the charge into fgCaseCharges. Each node's Tag carries its cCaseCharge, which is how the
''' tree, the panel and the grid share the current charge. The tree is rebuilt on load, when a
''' statute or sequence property changes on a base item, and when the toolbar adds a charge. Plain
''' Left and Right arrow keys in the grid move the tree selection.
''' </summary>
Public Class ucCaseChargesGrid
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC
    ''' <summary>
    ''' Filled by both constructors, either from the collection's ParentCase or straight from the
    ''' case passed in.
    ''' </summary>
    Private _case As Business.cCase = Nothing
    Private _ChildGrid As ucCaseChargeGrid

    ''' <summary>
    ''' The value is kept in the base class's _ClassObject, so the tree, the toolbar and the add
    ''' count all read the collection that was handed to MyBase.New.
    ''' </summary>
    Public Overloads Property CaseCharges() As Business.cCaseCharges
        Get
            Return _ClassObject
        End Get
        Set(ByVal value As Business.cCaseCharges)
            _ClassObject = value
        End Set
    End Property
    ''' <summary>
    ''' This is read from the collection's ParentCase on every call rather than from _case.
    ''' </summary>
    Public ReadOnly Property CaseFile() As Business.cCase
        Get
            Return CaseCharges.ParentCase
        End Get
    End Property
#Region " Initialization "
    Public Sub New(ByRef pcCaseCharges As Business.cCaseCharges)
        MyBase.New(pcCaseCharges)

        Call InitializeComponent()
        ' By this point MyBase.New has stored the collection, so CaseCharges already returns it.
        _case = CaseCharges.ParentCase
    End Sub
    Public Sub New(ByRef pcCase As Business.cCase)
        ' The base class gets the case's charge collection, while _case keeps the case object
        ' itself.
        MyBase.New(pcCase.CaseCharges)

        Call InitializeComponent()
        _case = pcCase
    End Sub
#End Region
#Region " Events "
    Private Sub ucCaseChargesGrid_BaseItemChanged(ByVal sender As Object, ByVal e As SharedRemoting.BaseItemChangedEventArgs) Handles Me.BaseItemChanged
        ' These properties decide node labels and order. The rebuild clears all nodes and selects
        ' none, so the panel and grid keep showing the old charge until the user picks a node.
        Select Case e.PropertyName
            Case "InitialStatuteID", "ProsecutorStatuteID", "CourtStatuteID", _
                    "InitialSequenceNumber", "CourtSequenceNumber", _
                    "ProsecutorSequenceNumber"
                Me.LoadCaseChargesTreeView()
        End Select
    End Sub
    Private Sub ucCaseChargesGrid_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Selecting the first node fires both AfterSelect handlers, so the panel and the grid are
        ' filled as soon as the control loads.
        LoadCaseChargesTreeView()
        If tvCaseCharges.Nodes.Count > 0 Then
            tvCaseCharges.SelectedNode = tvCaseCharges.Nodes(0)
        End If
    End Sub
    ''' <summary>
    ''' Both AfterSelect handlers run on every selection. This one disposes any child control in the
    ''' panel and builds a new one for the charge just selected.
    ''' </summary>
    Private Sub tvCharges_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvCaseCharges.AfterSelect
        Dim lCaseCharge As Business.cCaseCharge
        If tvCaseCharges.SelectedNode Is Nothing = False Then
            If tvCaseCharges.SelectedNode.Tag Is Nothing = False Then
                lCaseCharge = CType(tvCaseCharges.SelectedNode.Tag, Business.cCaseCharge)
                Call CourtGlobal.FreezePainting(Me, True)
                Me.SuspendLayout()
                ' Disposing a child removes it from its parent's Controls, so Count drops on each
                ' pass and the loop ends once the panel is empty.
                Do While pnlCaseCharge.Controls.Count > 0
                    pnlCaseCharge.Controls(0).Dispose()
                Loop
                If Me.pnlCaseCharge.Controls.Count = 0 Then
                    pnlCaseCharge.Controls.Clear()
                    Dim lControl As New ucCaseChargeGrid(lCaseCharge, "I")
                    lControl.Dock = DockStyle.Top
                    pnlCaseCharge.AutoScroll = True
                    pnlCaseCharge.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowOnly
                    pnlCaseCharge.VerticalScroll.Visible = True
                    pnlCaseCharge.VerticalScroll.Enabled = True
                    ' This leaves 20 pixels of extra scroll room to the right and 400 below the
                    ' docked child.
                    Me.pnlCaseCharge.SetAutoScrollMargin(20, 400)
                    pnlCaseCharge.Controls.Add(lControl)
                End If
                ' Layout runs while painting is still frozen, so the new child appears only after
                ' it is fully arranged.
                Me.ResumeLayout(True)
                Call CourtGlobal.FreezePainting(Me, False)
            End If
        End If

    End Sub
    Private Sub tvCharges_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvCaseCharges.BeforeSelect
        If tvCaseCharges.SelectedNode Is Nothing = False Then
            If tvCaseCharges.SelectedNode.Tag Is Nothing = False Then
                Dim lCaseCharge As Business.cCaseCharge = CType(tvCaseCharges.SelectedNode.Tag, Business.cCaseCharge)
            End If
        End If
    End Sub
    Private Sub utmMain_ToolClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick
        Select Case e.Tool.Key
            Case "Add Charge"
                ' The sequence number is the collection count read after CreateNew returns. The
                ' charge is saved before the tree is rebuilt, and the rebuild selects the first
                ' node, not the new one.
                Dim lCharge As Business.cCaseCharge = Me.CaseCharges.CreateNew
                lCharge.InitialSequenceNumber = _ClassObject.Count
                lCharge.Save()
                Call LoadChargesTreeView()
            Case "Delete Charge"

            Case "Charge Qualifiers"
        End Select
    End Sub
#End Region
    ''' <summary>
    ''' Unlike LoadCaseChargesTreeView, this labels nodes with StatuteNumber and selects the first
    ''' node at the end, which reloads the panel and grid.
    ''' </summary>
    Private Sub LoadChargesTreeView()
        tvCaseCharges.Nodes.Clear()
        For Each lCC As Business.cCaseCharge In Me.CaseCharges
            With lCC
                Dim lStatute As Business.cStatute
                If .CourtStatuteID = Nothing Then
                ElseIf .ProsecutorStatuteID = Nothing Then
                ElseIf .InitialStatuteID = Nothing Then
                End If
                ' The label always comes from InitialStatute. For example, number 12-3 with
                ' description Theft gives "12-3:  Theft", and a charge with no initial statute
                ' shows "Charge Not Filed".
                lStatute = .InitialStatute
                Dim lNode As TreeNode = Nothing
                If lStatute Is Nothing = True Then
                    ' The node key is the charge ID as a string, and the Tag set below is what
                    ' every selection handler reads.
                    lNode = tvCaseCharges.Nodes.Add(lCC.CaseChargeID.ToString, "Charge Not Filed", "charge", "charge")
                Else
                    lNode = tvCaseCharges.Nodes.Add(lCC.CaseChargeID.ToString, lStatute.StatuteNumber & ":  " & lStatute.StatuteShortDescription, "charge", "charge")

                End If
                lNode.Tag = lCC
            End With
        Next

        If tvCaseCharges.Nodes.Count > 0 Then
            tvCaseCharges.SelectedNode = tvCaseCharges.Nodes(0)
        End If
    End Sub
    ''' <summary>
    ''' This is the second handler for the same event. It refreshes the grid, while the other
    ''' handler rebuilds the panel.
    ''' </summary>
    Private Sub tvCaseCharges_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvCaseCharges.AfterSelect
        Call CourtGlobal.FreezePainting(Me, True)
        Me.LoadCharge()
        Call CourtGlobal.FreezePainting(Me, False)
    End Sub
    Private Sub DisplayCaseCharge()
        If tvCaseCharges.SelectedNode Is Nothing = False Then
            If tvCaseCharges.SelectedNode.Tag Is Nothing = False Then
                fgCaseCharges.Tag = tvCaseCharges.SelectedNode.Tag
                Me.LoadCharge()
            End If
        End If
    End Sub
    Private Sub LoadCaseChargesTreeView()
        tvCaseCharges.Nodes.Clear()
        For Each lCC As Business.cCaseCharge In Me.CaseCharges
            With lCC
                Dim lStatute As Business.cStatute
                If .CourtStatuteID = Nothing Then
                ElseIf .ProsecutorStatuteID = Nothing Then
                ElseIf .InitialStatuteID = Nothing Then
                End If
                lStatute = .InitialStatute
                Dim lNode As TreeNode = Nothing
                If lStatute Is Nothing = True Then
                    lNode = tvCaseCharges.Nodes.Add(lCC.CaseChargeID.ToString, "Charge Not Filed", "charge", "charge")
                Else
                    lNode = tvCaseCharges.Nodes.Add(lCC.CaseChargeID.ToString, lStatute.UserDefinedCode & ":  " & lStatute.StatuteShortDescription, "charge", "charge")

                End If
                lNode.Tag = lCC
            End With
        Next
    End Sub
    ''' <summary>
    ''' The grid is refilled from a one-item SourceObjects list and rebuilt with RebuildQA(False).
    ''' SelectedNode is used without a null check, so this needs a node to be selected.
    ''' </summary>
    Private Sub LoadCharge()
        fgCaseCharges.SourceObjects.Clear()
        Dim lChargeQA As Business.cCaseCharge
        lChargeQA = Nothing
        If tvCaseCharges.SelectedNode.Tag Is Nothing = False Then
            lChargeQA = CType(tvCaseCharges.SelectedNode.Tag, Business.cCaseCharge)

        End If
        ' When the node has no Tag, Nothing is still added as the single source object.
        fgCaseCharges.SourceObjects.Add(lChargeQA)
        fgCaseCharges.RebuildQA(False)
    End Sub

    Private Sub fgCaseCharges_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgCaseCharges.KeyDown
        Select Case e.KeyCode
            ' Codes 37 and 39 are Keys.Left and Keys.Right. Changing SelectedNode fires the
            ' AfterSelect handlers, so the grid jumps to the previous or next charge. Handled
            ' keeps the grid from also acting on the key.
            Case 37 'Left
                ' The combined value is False only when none of Ctrl, Shift or Alt is held.
                If (e.Control Or e.Shift Or e.Alt) = False Then
                    If tvCaseCharges.SelectedNode Is Nothing = False AndAlso tvCaseCharges.SelectedNode.PrevVisibleNode Is Nothing = False Then
                        tvCaseCharges.SelectedNode = tvCaseCharges.SelectedNode.PrevVisibleNode
                        e.Handled = True
                    End If
                End If
            Case 39 'Right
                If (e.Control Or e.Shift Or e.Alt) = False Then
                    If tvCaseCharges.SelectedNode Is Nothing = False AndAlso tvCaseCharges.SelectedNode.NextVisibleNode Is Nothing = False Then
                        tvCaseCharges.SelectedNode = tvCaseCharges.SelectedNode.NextVisibleNode
                        e.Handled = True
                    End If
                End If
        End Select
    End Sub
End Class
