' Lets the user choose which parties a case note is shared with. The constructor stores the note
' and fills fgUsers with one row per selectable party. Each row carries its CaseNoteSelectParty in
' UserData, and its Share cell starts from the note's current sharing. The select-all checkbox
' only changes grid cells. Choices reach the note only when the form closes, where the checked
' rows' party IDs are passed to SyncShareParties.
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports FENRIZALib.Conversion

Public Class frmSelectCaseNoteParties

   ''' <summary>
   ''' Each value is used as a grid column index, so RowIndex maps to column 0 and User to column 3.
   ''' </summary>
   Private Enum eShareNoteCol
      RowIndex
      Share
      Role
      User
   End Enum

#Region "Constructor and Loading Form"
   Public Sub New(ByVal pCaseNote As cCaseNote)
      ' This call is required by the Windows Form Designer.
      InitializeComponent()
      ' Add any initialization after the InitializeComponent() call.
      CaseNote = pCaseNote
      SetupDisplay()
   End Sub

   Private Sub SetupDisplay()
      Call LoadFgUsers()
   End Sub

   Private Sub LoadFgUsers()
      Dim PartyUsers As List(Of CaseNoteSelectParty) = CaseNoteSelectParty.GetPartySelectList
      If Not PartyUsers Is Nothing AndAlso PartyUsers.Count > 0 Then
         For Each User As CaseNoteSelectParty In PartyUsers
            Dim lRow As Row
            lRow = fgUsers.Rows.Add
            lRow.UserData = User
            ' Rows.Add returns the new row, and its Index is passed on so that the row's cells are
            ' filled from its UserData.
            RefreshRowForFgUsers(lRow.Index)
         Next
      End If
   End Sub

   Private Sub RefreshRowForFgUsers(ByVal index As Int32)
      ' Row 0 is excluded here, as in the closing and select-all loops, which treat it as the
      ' header row.
      If index > 0 AndAlso index < fgUsers.Rows.Count Then
         Dim lRow As Row = fgUsers.Rows(index)
         If Not lRow Is Nothing AndAlso Not lRow.UserData Is Nothing Then
            Dim User As CaseNoteSelectParty = TryCast(lRow.UserData, CaseNoteSelectParty)
            If Not User Is Nothing Then
               lRow(CInt(eShareNoteCol.Share)) = CaseNote.IsSharedWithParty(User.PartyID)
               lRow(CInt(eShareNoteCol.Role)) = Globals.Roles.GetByID(User.UserRoleID).RoleName
               lRow(CInt(eShareNoteCol.User)) = User.DisplayName
            End If
         End If
      End If
   End Sub

#End Region


#Region "CaseNoteUser Declaration"
   Private Property CaseNote As cCaseNote = Nothing
#End Region


   Private Sub frmSelectCaseNoteParties_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
      ' Collecting and syncing happen only while the form is not disposed or disposing.
      If Not Me.IsDisposed AndAlso Not Me.Disposing Then
         Dim PartyIDList As New List(Of Int32)
         For index As Int32 = 1 To fgUsers.Rows.Count - 1
            Dim lRow As Row = fgUsers.Rows(index)
            If Not lRow Is Nothing AndAlso Not lRow.UserData Is Nothing Then
               Dim User As CaseNoteSelectParty = TryCast(lRow.UserData, CaseNoteSelectParty)
               If Not User Is Nothing Then
                  ' Only rows whose Share cell converts to True add their PartyID, and the
                  ' complete list is handed to SyncShareParties in one call.
                  If CBool(lRow(CInt(eShareNoteCol.Share))) Then
                     PartyIDList.Add(User.PartyID)
                  End If
               End If
            End If
         Next
         CaseNote.SyncShareParties(PartyIDList)
      End If
   End Sub

   Private Sub cbSelectAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSelectAll.CheckedChanged
      For Each lRow As Row In fgUsers.Rows
         ' Row 0 and hidden rows keep their current Share value.
         If lRow.Index >= 1 AndAlso lRow.Visible Then
            lRow(CInt(eShareNoteCol.Share)) = cbSelectAll.Checked
         End If
      Next
   End Sub
End Class

Public Class CaseNoteSelectParty
   Public Property PartyID As Int32
   Public Property DisplayName As String
   Public Property UserRoleID As Int32
   Public Shared Function GetPartySelectList() As List(Of CaseNoteSelectParty)
      Dim UserList As New List(Of CaseNoteSelectParty)
      ' Only the first table of the procedure's result set is read.
      Using UserTable As DataTable = Database.GetDataSetFromProcedure("win_GetUsersForCaseNoteSharing_2_7", Nothing).Tables(0)
         For Each lDataRow As DataRow In UserTable.Rows
            Dim PartyID As Int32 = CIntFromObj(lDataRow("PartyID"))
            ' Rows with a PartyID of zero or less, and the current user's own party, are left out
            ' of the list.
            If PartyID > 0 AndAlso PartyID <> CurrentUser.PartyID Then
               Dim User As New CaseNoteSelectParty
               User.PartyID = PartyID
               User.DisplayName = CStrFromObj(lDataRow("DisplayName"))
               User.UserRoleID = CIntFromObj(lDataRow("UserRoleID"))
               UserList.Add(User)
            End If
         Next
      End Using
      Return UserList
   End Function

End Class
