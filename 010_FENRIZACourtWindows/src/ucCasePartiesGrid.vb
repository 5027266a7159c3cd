' A user control that lists a case's parties in a tree and shows the selected party's details in
' two grids. Loading builds a plaintiffs header and a defendants header from the case passed to
' the constructor, and hangs one node per party beneath them, each tagged with its cCaseParty.
' Selecting a node raises AfterSelect, which feeds the tagged party into fgParty and its names
' into fgPartyNames. The Delete row key deletes the selected party and removes its node.
Imports FENRIZA.Court.Windows.WinGlobal
Imports FENRIZA.Court.Business
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.CourtControls

Public Class ucCasePartiesGrid

    ''' <summary>
    ''' Case whose parties are listed; set in the constructor and read when the control loads.
    ''' </summary>
    Private _Case As cCase

#Region " Constructors "
    Public Sub New(ByRef pcCase As FENRIZA.Court.Business.cCase)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        _Case = pcCase
    End Sub
#End Region

#Region " Properties "
    ''' <summary>
    ''' Returns Nothing when no node is selected or a header node is selected, since only party
    ''' nodes carry a Tag.
    ''' </summary>
    Public ReadOnly Property CaseParty() As cCaseParty
        Get
            If tvCaseParties.SelectedNode Is Nothing OrElse tvCaseParties.SelectedNode.Tag Is Nothing Then
                Return Nothing
            Else
                Return DirectCast(tvCaseParties.SelectedNode.Tag, cCaseParty)
            End If
        End Get
    End Property
#End Region

#Region " Event Handlers "
    Private Sub ucCasePartiesGrid_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' load control
        LoadPartiesTreeView()
    End Sub
    Private Sub tvCaseParties_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvCaseParties.AfterSelect
        ' tvCasePartiesAfterSelect: Loads party's related information

        ' freeze painting
        CourtGlobal.FreezePainting(Me, True)

        ' display party information
        DisplayCaseParty()

        ' un-freeze painting
        CourtGlobal.FreezePainting(Me, False)
    End Sub
    Private Sub tvCaseParties_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvCaseParties.BeforeSelect
    End Sub
    Private Sub tvCaseParties_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tvCaseParties.KeyDown
        ' tvCaseParties: Delete a case party

        ' validate input parameters
        Dim eNode As System.Windows.Forms.TreeNode = tvCaseParties.SelectedNode
        ' Header nodes have no Tag, so only party nodes can be deleted this way.
        If e.KeyData <> CourtGlobal.CourtKeys.DeleteRow OrElse eNode.Tag Is Nothing Then Exit Sub

        ' ensure the selected item is a case party
        Select Case eNode.Tag.GetType.ToString.ToLower
            Case "fenriza.court.business.ccaseparty"
                With DirectCast(eNode.Tag, cCaseParty)
                    .Delete(True)
                    ' remove case party node
                    eNode.Remove()
                    e.Handled = True
                End With
        End Select
    End Sub
#End Region

#Region " Private Methods "
    Private Sub LoadPartiesTreeView()
        ' gf.LoadPartiesTreeView: Load the party information in the party tree view

        ' clear tree view
        tvCaseParties.Nodes.Clear()

        ' add party type nodes
        tvCaseParties.Nodes.Add("plaintiff", "Plaintiffs(" & _Case.CaseParties.PlaintiffCount.ToString & ")", "plaintiffs", "plaintiffs")
        tvCaseParties.Nodes.Add("defendant", "Defendants (" & _Case.CaseParties.DefendantCount.ToString & ")", "defendants", "defendants")

        Dim ePlaintiffNode As System.Windows.Forms.TreeNode = tvCaseParties.Nodes("plaintiff")
        Dim eDefendantNode As System.Windows.Forms.TreeNode = tvCaseParties.Nodes("defendant")

        ' add case party nodes
        For Each oCaseParty As cCaseParty In _Case.CaseParties
            Dim eParentNode As System.Windows.Forms.TreeNode = Nothing
            ' Image key for a plaintiff of unknown gender; each branch below overwrites it.
            Dim sImageIndex As String = "plaintiff"

            ' "PLTF" goes under plaintiffs and "DEF" under defendants, and any other type is
            ' skipped, so eParentNode is set whenever the Add below runs. Gender then picks the
            ' image, e.g. a "DEF" party with Gender "M" gets "defendantmale" and "N" gets
            ' "business".
            Select Case oCaseParty.Party.PrimaryPartyType
                Case "PLTF"
                    eParentNode = ePlaintiffNode
                    Select Case oCaseParty.Party.Gender
                        Case "F" : sImageIndex = "plaintifffemale"
                        Case "M" : sImageIndex = "plaintiffmale"
                        Case "N" : sImageIndex = "business"
                        Case Else : sImageIndex = "plaintiff"
                    End Select
                Case "DEF"
                    eParentNode = eDefendantNode
                    If oCaseParty.Party Is Nothing Then
                        sImageIndex = "defendant"
                    Else
                        Select Case oCaseParty.Party.Gender
                            Case "F" : sImageIndex = "defendantfemale"
                            Case "M" : sImageIndex = "defendantmale"
                            Case "N" : sImageIndex = "business"
                            Case Else : sImageIndex = "defendant"
                        End Select
                    End If
                Case Else
                    Continue For
            End Select
            ' The key joins a prefix with the ID, e.g. ID 42 gives "caseParty|42"; the Tag is what
            ' CaseParty and DisplayCaseParty read back.
            eParentNode.Nodes.Add("caseParty|" & oCaseParty.CasePartyID.ToString,
                                  oCaseParty.DisplayName, sImageIndex, sImageIndex).Tag = oCaseParty
        Next
        ' expand all nodes
        tvCaseParties.Nodes("plaintiff").ExpandAll()
        tvCaseParties.Nodes("defendant").ExpandAll()

        ' Setting SelectedNode raises AfterSelect, so the first defendant is shown on load; with
        ' no defendants the header is selected and DisplayCaseParty exits on its Nothing Tag.
        If eDefendantNode.Nodes.Count > 0 Then
            tvCaseParties.SelectedNode = eDefendantNode.Nodes(0)
        Else
            tvCaseParties.SelectedNode = eDefendantNode
        End If
    End Sub
    ''' <summary>
    ''' Reads the selected node's Tag and returns early for header nodes, leaving the grids as they
    ''' were.
    ''' </summary>
    Private Sub DisplayCaseParty()
        ' DisplayCaseParty: Displays the related party information

        Dim oCaseParty As cCaseParty = Nothing
        If tvCaseParties.SelectedNode.Tag IsNot Nothing Then
            oCaseParty = DirectCast(tvCaseParties.SelectedNode.Tag, cCaseParty)
        End If
        If oCaseParty Is Nothing Then Exit Sub

        ' display party information
        With fgParty
            ' set content
            Dim oList As System.Collections.ArrayList = .SourceObjects
            ' Cleared first so fgParty holds only the current party before RebuildQA redraws it.
            oList.Clear()
            oList.Add(CObj(oCaseParty.Party))
            .RebuildQA(False)

            ' load party's names
            fgPartyNames.DataSource = oCaseParty.Party.PartyNames
        End With
    End Sub
#End Region

End Class
