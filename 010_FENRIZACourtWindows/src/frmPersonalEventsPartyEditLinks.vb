' Lets a user pick an editor party and maintain that party's personal-event party edit links,
' shown one link per row in a flex grid. The constructor empties the grid and loads the links for
' the current user's party. The toolbar can then switch the editor party through a search dialog,
' add a link for a searched editing party, or delete the selected row; the Delete key also
' deletes. Each row keeps its link object in UserData, and RefreshRow fills the visible cells from
' it, so a row must get its UserData before RefreshRow is called.
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business

Public Class frmPersonalEventsPartyEditLinks


    ''' <summary>
    ''' Despite the Row suffix, these are grid column keys, and RefreshRow writes each link's values
    ''' into them.
    ''' </summary>
    Private Const PartyRow As String = "Party"
    Private Const CreatedByRow As String = "CreatedBy"
    Private Const CreatedRow As String = "Created"
    Private Const ModifiedByRow As String = "ModifiedBy"
    Private Const ModifiedRow As String = "Modified"

    ''' <summary>
    ''' Zero or below means no editor party is loaded, and adding a link is refused in that state.
    ''' </summary>
    Private _currentEditorPartyId As Int32 = 0

#Region " Constructors/Destructor "
    Public Sub New()
        InitializeComponent()
        Me.MainUltraToolbarsManager.Tools("EditorParty").SharedProps.Caption = String.Empty
        ' This removes every row from the first non-fixed one onward. For example, with one fixed
        ' row and five rows in all, it removes four rows from index 1, leaving only the header.
        Me.MainC1FlexGrid.Rows.RemoveRange(Me.MainC1FlexGrid.Rows.Fixed, Me.MainC1FlexGrid.Rows.Count - 1)
        Me.LoadEditorPartyCalendarEdits(CourtGlobal.CurrentUser.PartyID)
    End Sub

#End Region

#Region " Methods "

    ''' <summary>
    ''' Returns the single selected party id, or 0 when the dialog is cancelled or nothing is
    ''' chosen.
    ''' </summary>
    Private Function SearchForParty() As Int32

        Dim partyId As Int32 = 0

        Using rSearchPartyForm As New frmSearchParty()
            rSearchPartyForm.SelectType = Infragistics.Win.UltraWinGrid.SelectType.[Single]
            If rSearchPartyForm.ShowDialog = System.Windows.Forms.DialogResult.OK AndAlso rSearchPartyForm.SelectedParties.Count > 0 Then
                partyId = rSearchPartyForm.SelectedParties.Item(0)
            End If
        End Using
        Return partyId
    End Function

    Private Sub LoadEditorPartyCalendarEdits(ByVal partyId As Int32)

        ' This is stored even when partyId is 0 from a cancelled search, which leaves the grid
        ' empty and blocks adding until a real party is chosen.
        Me._currentEditorPartyId = partyId
        Me.MainUltraToolbarsManager.Tools("EditorParty").SharedProps.Caption = cParty.GetPartyDisplayName(partyId)

        Me.MainC1FlexGrid.Rows.RemoveRange(Me.MainC1FlexGrid.Rows.Fixed, Me.MainC1FlexGrid.Rows.Count - 1)

        Dim pePartyLinks As New cPersonalEventPartyLinks(CourtGlobal.DataLayer.DataBase, CourtGlobal.DataLayer.Globals)

        ' The return value is used as a count, so zero or less leaves only the fixed rows.
        If pePartyLinks.LoadByEditorPartyID(partyId) > 0 Then
            For Each link As cPersonalEventPartyLink In pePartyLinks
                Dim linkRow As Row
                linkRow = Me.MainC1FlexGrid.Rows.Add()
                linkRow.UserData = link
                Me.RefreshRow(linkRow.Index)
                linkRow = Nothing
            Next
        End If
    End Sub

    Private Sub RefreshRow(ByVal rowIndex As Int32)
        ' Index 0 is rejected as the header row, and rows without a link in UserData are left
        ' unchanged.
        If rowIndex > 0 AndAlso rowIndex < Me.MainC1FlexGrid.Rows.Count AndAlso TypeOf Me.MainC1FlexGrid.Rows(rowIndex).UserData Is cPersonalEventPartyLink Then
            Dim link As cPersonalEventPartyLink = DirectCast(Me.MainC1FlexGrid.Rows(rowIndex).UserData, cPersonalEventPartyLink)
            Me.MainC1FlexGrid.Rows(rowIndex).Item(PartyRow) = link.GetEditingPartyDisplayName()
            Me.MainC1FlexGrid.Rows(rowIndex).Item(CreatedByRow) = link.GetCreatedByDisplayName
            Me.MainC1FlexGrid.Rows(rowIndex).Item(CreatedRow) = link.CreateDate
            Me.MainC1FlexGrid.Rows(rowIndex).Item(ModifiedByRow) = link.GetModifiedByDisplayName
            Me.MainC1FlexGrid.Rows(rowIndex).Item(ModifiedRow) = link.ModifyDate
            link = Nothing
        End If
    End Sub

    Private Sub AddPersonalEventPartyEditLink(ByVal editingPartyId As Int32)

        If Me._currentEditorPartyId <= 0 Then
            MessageBox.Show("Please choose a valid Editor Party!", "Add Personal Event Party Edit Link", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        If editingPartyId <= 0 Then
            MessageBox.Show("Please choose a valid Editing Party!", "Add Personal Event Party Edit Link", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        Dim peLink As New cPersonalEventPartyLink(CourtGlobal.DataLayer.DataBase, CourtGlobal.DataLayer.Globals)
        peLink.EditorPartyID = Me._currentEditorPartyId
        peLink.EditingPartyID = editingPartyId
        ' The link is saved before its row is shown, so the grid holds only saved links. This
        ' method does not look for an existing row with the same editing party.
        peLink.Save

        Dim linkRow As Row
        linkRow = Me.MainC1FlexGrid.Rows.Add()
        linkRow.UserData = peLink
        Me.RefreshRow(linkRow.Index)
        linkRow = Nothing
    End Sub

    Private Sub DeletePersonalEventpartyEditLink()
        Dim gotValueToDelete As Boolean = False
        ' Row is the grid's cursor row; when nothing is selected it is -1, which this test rejects
        ' along with the header.
        If Me.MainC1FlexGrid.Row > 0 _
            AndAlso Me.MainC1FlexGrid.Row < Me.MainC1FlexGrid.Rows.Count Then
            If Not Me.MainC1FlexGrid.Rows(Me.MainC1FlexGrid.Row).UserData Is Nothing _
                AndAlso TypeOf Me.MainC1FlexGrid.Rows(Me.MainC1FlexGrid.Row).UserData Is cPersonalEventPartyLink Then
                Dim peLink As cPersonalEventPartyLink = DirectCast(Me.MainC1FlexGrid.Rows(Me.MainC1FlexGrid.Row).UserData, cPersonalEventPartyLink)
                ' The stored link is deleted first, then its grid row is removed.
                peLink.Delete(True)
                Me.MainC1FlexGrid.Rows.Remove(Me.MainC1FlexGrid.Row)
            Else
                ' The flag is set True when no valid link row is selected, and that triggers the
                ' warning below.
                gotValueToDelete = True
            End If
        Else
            gotValueToDelete = True
        End If

        If gotValueToDelete Then
            MessageBox.Show("Please select a valid row to delete!", "Delete Party Calendar Edit", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

#End Region

#Region " Events "

    Private Sub MainUltraToolbarsManager_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles MainUltraToolbarsManager.ToolClick

        Select Case e.Tool.Key
            Case "ChangeEditor"
                Me.LoadEditorPartyCalendarEdits(Me.SearchForParty)
            Case "AddPartyCalendarEdit"
                ' The check is repeated here so the search dialog is not opened when no editor
                ' party is loaded.
                If Me._currentEditorPartyId > 0 Then
                    Me.AddPersonalEventPartyEditLink(Me.SearchForParty)
                Else
                    MessageBox.Show("Please choose a valid Editor Party!", "Add Personal Event Party Edit Link", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return
                End If
            Case "DeletePartyCalendarEdit"
                Me.DeletePersonalEventpartyEditLink()
        End Select

    End Sub

    Private Sub MainC1FlexGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MainC1FlexGrid.KeyDown
        Select Case e.KeyCode
            Case Keys.Delete
                ' The Delete key runs the same deletion as the toolbar button, including its
                ' warning when no link row is selected.
                Me.DeletePersonalEventpartyEditLink()
        End Select

    End Sub


#End Region


End Class
