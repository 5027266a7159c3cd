' Shows a party's email addresses in a grid, one row per cPartyEMail kept in the row's UserData,
' with a trailing blank row for new entries. When a case-party email collection is passed in, the
' second column marks whether each email is linked to the case and an opt-out column is shown;
' without one, that column edits the email's Active flag and the opt-out column is hidden.
' LoadPartyEmails must run after construction to build the EmailType editor and fill the rows.
' Cell edits are written back in AfterEdit, and case links are saved at once, while changes to the
' emails themselves wait for SavePartyEmails. Deleting asks for confirmation, then removes the
' case links before the email and its grid row.
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business
Imports FENRIZALib.Conversion

Public Class ucCasePartyEmailGrid
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

#Region "Declarations"

    ''' <summary>
    ''' Values are used directly as grid column indexes, so they must follow the column order in the
    ''' grid. Column 0 is skipped by SetupEditor and AfterEdit.
    ''' </summary>
    Private Enum ePartyEmailCol
        RowIndex = 0
        RowCase = 1
        EmailType = 2
        Email = 3
        OptOutFromCase = 4
        UnsubscribeDate = 5
        CreatedBy = 6
        CreateDate = 7
        ModifiedBy = 8
        ModifyDate = 9
    End Enum

    ''' <summary>
    ''' Nothing puts the control in party-only mode, where the RowCase column means Active. When
    ''' set, the control links emails to a case. Every branch below tests this field to choose
    ''' between the two modes.
    ''' </summary>
    Private _casePartyEmailAddresses As cCasePartyEmailAddresss = Nothing

    Private mbLoading As Boolean = False
    Private miPreviousRow As Integer = 0
    Private miPreviousCol As Integer = 0

#End Region

#Region "CTORS"
    ''' <summary>
    ''' The party email collection goes to the base class, which stores it as ClassObject for the
    ''' PartyEmails property. In party-only mode the RowCase column is relabelled and the opt-out
    ''' column is hidden before any rows exist.
    ''' </summary>
    Public Sub New(ByRef pcPartyEmails As cPartyEMails, Optional ByVal pCasePartyEmails As cCasePartyEmailAddresss = Nothing)
        MyBase.New(pcPartyEmails)
        InitializeComponent()

        _casePartyEmailAddresses = pCasePartyEmails

        If _casePartyEmailAddresses Is Nothing Then
            fgEmail.Cols(ePartyEmailCol.RowCase).Caption = "Active"
            fgEmail.Cols(ePartyEmailCol.OptOutFromCase).Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Scans every row and skips rows with no cPartyEMail, such as the trailing blank row. It makes
    ''' the first row whose ID matches the current row and returns True. If no row matches, it
    ''' returns False and leaves the selection unchanged.
    ''' </summary>
    Public Overrides Function SelectByID(ByVal piPartyEmailId As Integer) As Boolean
        Dim lRow As C1.Win.C1FlexGrid.Row

        For Each lRow In fgEmail.Rows
            If TypeOf (lRow.UserData) Is cPartyEMail Then
                If CType(lRow.UserData, cPartyEMail).ID = piPartyEmailId Then
                    fgEmail.Row = lRow.Index
                    Return True
                End If
            End If
        Next
        Return False
    End Function

    Public Property PartyEmails() As cPartyEMails
        Get
            ' Reads back the collection handed to the base constructor. A failed cast would throw
            ' here.
            Return CType(ClassObject, cPartyEMails)
        End Get
        Set(ByVal value As cPartyEMails)
            ClassObject = value
        End Set
    End Property

#End Region
#Region "Events"

    Public Event AfterPhoneChanged()

    ''' <summary>
    ''' Drops the reference to the case collection when the control is disposed.
    ''' </summary>
    Private Sub ucCasePartyEmailGrid_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        _casePartyEmailAddresses = Nothing
    End Sub

#End Region

#Region "Functions"

    Private Sub ucCasePartyEmailGrid_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Editing is switched off as a whole when the control is read-only. Deleting is also
        ' blocked in fgEmail_KeyDown.
        fgEmail.AllowEditing = Not Me.ReadOnly

    End Sub

    Private Sub ucCasePartyEmailGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter is turned into Tab, so pressing Enter moves to the next field instead of being
        ' handled as Enter.
        Select Case e.KeyData
            Case Keys.Enter
                SendKeys.Send("{Tab}")
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' The order matters. DisplayEmails applies the "EmailType" style, which only SetEmailGrid
    ''' creates.
    ''' </summary>
    Public Sub LoadPartyEmails()
        SetEmailGrid()
        DisplayEmails()
    End Sub

    ''' <summary>
    ''' A save failure is shown to the user and not rethrown, so the caller cannot tell that it
    ''' failed.
    ''' </summary>
    Public Sub SavePartyEmails()
        Try
            PartyEmails.Save()
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    Private Sub SetEmailGrid()

        Dim lStyle As C1.Win.C1FlexGrid.CellStyle
        Try
            mbLoading = True
            ' The "NoCell" style gives a cell no border and the same fore and back colour, so any
            ' text in it is invisible.
            lStyle = fgEmail.Styles.Add("NoCell")
            lStyle.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None
            lStyle.BackColor = Color.AliceBlue
            lStyle.ForeColor = Color.AliceBlue

            ' The EmailType editor takes its allowed translations from the field defaults of the
            ' party email table and forces upper case.
            Dim ctlEmailType As New CourtControls.FENRIZAIndTranslatedTextBox
            With ctlEmailType
                .FENRIZAValueFieldName = "EMailType"
                .SetTranslationFromFieldDefaults(PartyEmails.GetTableName)
                .BorderStyle = BorderStyle.None
                .CharacterCasing = CharacterCasing.Upper
                .Height = 20
                .Init()
            End With

            ' The editor is attached both to a named style and to the column, so any cell given
            ' the "EmailType" style also gets it.
            fgEmail.Styles.Add("EmailType").Editor = ctlEmailType
            fgEmail.Cols("EmailType").Editor = ctlEmailType

        Catch ex As Exception
            ShowError(ex, "")
        Finally
            mbLoading = False
        End Try
    End Sub

    Private Sub DisplayEmails()
        Dim aRowRange As New C1.Win.C1FlexGrid.CellRange
        Dim lRow As C1.Win.C1FlexGrid.Row = Nothing

        Try

            ' Each email becomes a row linked through UserData. After the loop, AddEmailRow
            ' appends the blank entry row.
            For Each emailPhone As cPartyEMail In PartyEmails
                lRow = fgEmail.Rows.Add
                lRow.UserData = emailPhone
                aRowRange = fgEmail.GetCellRange(lRow.Index(), ePartyEmailCol.EmailType)
                aRowRange.Style = fgEmail.Styles("EmailType")
                UpdateEmailRow(lRow)
            Next
            AddEmailRow()

        Catch ex As Exception
            ShowError(ex, "")
        End Try

    End Sub

    Private Sub AddEmailRow()
        Try
            ' A new row is added only when the last row already has a non-empty EmailType. For
            ' example, if the last row holds "HOME", a blank row is appended and selected at
            ' EmailType; if the last row is still blank, nothing happens, so repeated AddRow keys
            ' never stack blank rows.
            If Not fgEmail.Rows(fgEmail.Rows.Count - 1).Item(ePartyEmailCol.EmailType) Is Nothing Then
                If fgEmail.Rows(fgEmail.Rows.Count - 1).Item(ePartyEmailCol.EmailType).ToString <> String.Empty Then
                    Dim lRow = fgEmail.Rows.Add

                    fgEmail.SetCellStyle(lRow.Index, ePartyEmailCol.EmailType, "EmailType")
                    fgEmail.Select(fgEmail.Rows.Count() - 1, ePartyEmailCol.EmailType)
                    fgEmail.Focus()

                End If
            End If

        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Copies one email's fields into its grid row and reapplies the EmailType style. A row with no
    ''' email gets an unchecked RowCase and an empty Email.
    ''' </summary>
    Private Sub UpdateEmailRow(ByVal pRow As C1.Win.C1FlexGrid.Row)
        Dim lRowRange As C1.Win.C1FlexGrid.CellRange
        Dim emailAddress As cPartyEMail
        Dim bIsCasePartyEmail As Boolean

        Try
            If pRow.UserData Is Nothing Then
                pRow.Item(ePartyEmailCol.RowCase) = 0
                pRow.Item(ePartyEmailCol.Email) = String.Empty
                Exit Sub
            End If

            emailAddress = CType(pRow.UserData, cPartyEMail)

            ' In case mode the checkbox shows whether the email has a link in the case collection,
            ' not its Active flag.
            If _casePartyEmailAddresses Is Nothing Then
                pRow.Item(ePartyEmailCol.RowCase) = emailAddress.Active
            Else
                bIsCasePartyEmail = IsCasePartyEmail(emailAddress)
                pRow.Item(ePartyEmailCol.RowCase) = bIsCasePartyEmail
            End If

            pRow.Item(ePartyEmailCol.EmailType) = emailAddress.EMailType
            pRow.Item(ePartyEmailCol.Email) = emailAddress.EMailAddress

            If _casePartyEmailAddresses Is Nothing Then
                pRow.Item(ePartyEmailCol.OptOutFromCase) = False
            Else
                pRow.Item(ePartyEmailCol.OptOutFromCase) = IsOptOutFromCase(emailAddress)
            End If

            pRow.Item(ePartyEmailCol.CreatedBy) = CourtGlobal.Globals.CreatedBy(emailAddress)
            pRow.Item(ePartyEmailCol.CreateDate) = emailAddress.CreateDate
            pRow.Item(ePartyEmailCol.ModifiedBy) = CourtGlobal.Globals.ModifiedBy(emailAddress)
            pRow.Item(ePartyEmailCol.ModifyDate) = emailAddress.ModifyDate
            ' #12:00:00 AM# is the default Date value, so an email that was never unsubscribed
            ' shows a blank cell instead of that date.
            If emailAddress.UnsubscribeDate = #12:00:00 AM# Then
                pRow.Item(ePartyEmailCol.UnsubscribeDate) = vbNullString
            Else
                pRow.Item(ePartyEmailCol.UnsubscribeDate) = emailAddress.UnsubscribeDate
            End If

            'adjust the row types
            lRowRange = fgEmail.GetCellRange(pRow.Index(), ePartyEmailCol.EmailType)
            lRowRange.Style = fgEmail.Styles("EmailType")

        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    Private Function IsCasePartyEmail(partyEmail As cPartyEMail) As Boolean
        If _casePartyEmailAddresses Is Nothing OrElse partyEmail Is Nothing Then Return False

        ' True when any case link has this email's PartyEMailID. A null email or a missing
        ' collection gives False.
        Return _casePartyEmailAddresses.Where(Function(x) x.PartyEMailID = partyEmail.PartyEMailID).FirstOrDefault() IsNot Nothing
    End Function

    Private Function IsOptOutFromCase(partyEmail As cPartyEMail) As Boolean
        If _casePartyEmailAddresses Is Nothing OrElse partyEmail Is Nothing Then Return False

        ' Reads the opt-out flag from the first matching case link. An email with no link counts
        ' as not opted out.
        Dim optOutEmail = _casePartyEmailAddresses.Where(Function(x) x.PartyEMailID = partyEmail.PartyEMailID).FirstOrDefault()
        If optOutEmail Is Nothing Then Return False

        Return optOutEmail.OptOutFromCase
    End Function

    ''' <summary>
    ''' Works on the row at RowSel. Before asking for confirmation it counts, directly in the
    ''' database, how many case links use the address, so the prompt can warn when the address is in
    ''' use.
    ''' </summary>
    Private Sub DeleteEmailRow()

        Dim lRow As C1.Win.C1FlexGrid.Row
        Dim partyEmail As cPartyEMail
        Dim iClientEMailCount As Integer
        Dim strSQL As String
        Dim messageBoxText As System.Text.StringBuilder

        Try
            lRow = fgEmail.Rows(fgEmail.RowSel)
            partyEmail = CType(lRow.UserData, cPartyEMail)
            If partyEmail Is Nothing Then Exit Sub

            ' Checking EMail address is used or not

            strSQL = String.Format("SELECT COUNT(*) FROM tblCasePartyEmailAddress WITH (NOLOCK) WHERE PartyEMailID = {0}", partyEmail.ID)
            ' CIntFromObj turns the COUNT(*) scalar into an Integer.
            iClientEMailCount = CIntFromObj(CourtGlobal.Globals.Database.ExecuteScalar(strSQL))

            ' Checking EMail address is used for Client or not
            messageBoxText = New System.Text.StringBuilder

            If iClientEMailCount > 0 Then
                messageBoxText.AppendFormat("This address occurs on {0} case party emails.{1}", iClientEMailCount, ControlChars.NewLine)
                messageBoxText.AppendFormat("Are you sure you want to delete the address {0}?", partyEmail.EMailAddress)
            Else
                messageBoxText.AppendFormat("Do You Want to Delete the Address {0}?", partyEmail.EMailAddress)
            End If

            ' Yes is the default button. Answering No returns before anything is deleted.
            If MessageBox.Show(messageBoxText.ToString, "Court", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.No Then Exit Sub

            ' The in-memory link for this case is deleted first, matched on the email's ID.
            If _casePartyEmailAddresses IsNot Nothing Then
                Dim partyEmailAddress As cCasePartyEmailAddress = _casePartyEmailAddresses.Where(Function(x) x.PartyEMailID = partyEmail.ID).FirstOrDefault()

                If partyEmailAddress IsNot Nothing Then
                    partyEmailAddress.Delete(True)
                End If
            End If

            ' Removes every link row for this email in the table, including any not held in the
            ' loaded collection, before the email itself is deleted.
            If iClientEMailCount > 0 Then
                strSQL = String.Format("DELETE FROM tblCasePartyEmailaddress WHERE PartyEMailID = {0}", partyEmail.ID)
                CourtGlobal.Globals.Database.ExecuteNonQuery(strSQL)
            End If

            partyEmail.Delete(True)
            fgEmail.RemoveItem(fgEmail.RowSel)

        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

#End Region

#Region "Grid Events"

    ''' <summary>
    ''' Rows added by the grid itself also get the EmailType style, so their type cells use the
    ''' translated editor.
    ''' </summary>
    Private Sub fgEmail_AfterAddRow(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgEmail.AfterAddRow
        Dim lRowRange As C1.Win.C1FlexGrid.CellRange

        Try
            lRowRange = fgEmail.GetCellRange(e.Row, ePartyEmailCol.EmailType)
            lRowRange.Style = fgEmail.Styles("EmailType")

        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Editing a row with no email, which is the blank entry row, creates a new cPartyEMail from
    ''' the collection and attaches it. This gives AfterEdit an object to write to. Row 0 and below
    ''' are ignored.
    ''' </summary>
    Private Sub fgCasePhones_StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgEmail.StartEdit
        Dim lRow As C1.Win.C1FlexGrid.Row
        Dim lEmail As cPartyEMail = Nothing

        Try
            If e.Row <= 0 Then Return

            lRow = fgEmail.Rows(e.Row)

            If lRow.UserData Is Nothing Then
                lEmail = PartyEmails.CreateNew
                lRow.UserData = lEmail
            Else
                lEmail = CType(lRow.UserData, cPartyEMail)
            End If
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Rows still without an email are ignored. Otherwise the edited column decides which property,
    ''' or which case link, is updated.
    ''' </summary>
    Private Sub fgEmail_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgEmail.AfterEdit
        Dim email As cPartyEMail

        Try
            If fgEmail.Rows(e.Row).UserData Is Nothing Then Return

            email = CType(fgEmail.Rows(e.Row).UserData, cPartyEMail)
            Select Case e.Col
                Case ePartyEmailCol.RowIndex 'do nothing
                Case ePartyEmailCol.RowCase
                    If _casePartyEmailAddresses Is Nothing Then
                        email.Active = CBoolFromObj(fgEmail.Rows(e.Row)(e.Col))
                    Else
                        Dim isCaseEmail = CBoolFromObj(fgEmail.Rows(e.Row)(e.Col))
                        ' Linking an email to the case also makes it active, while unlinking
                        ' leaves Active as it is.
                        If isCaseEmail Then email.Active = True
                        ' The current opt-out cell is passed along, so an opt-out ticked before
                        ' linking is saved when the link is created.
                        UpdateCasePartyEmails(email, isCaseEmail, CBoolFromObj(fgEmail.Rows(e.Row)(ePartyEmailCol.OptOutFromCase)))
                    End If
                Case ePartyEmailCol.EmailType
                    email.EMailType = DirectCast(fgEmail.Rows(e.Row)(e.Col), String)
                Case ePartyEmailCol.Email
                    email.EMailAddress = CStrFromObj(fgEmail.Rows(e.Row)(e.Col))
                Case ePartyEmailCol.UnsubscribeDate
                    email.UnsubscribeDate = CDateFromObj(fgEmail.Rows(e.Row)(e.Col))
                Case ePartyEmailCol.OptOutFromCase
                    ' On a row that is not linked, the opt-out change stays only in the cell until
                    ' RowCase is checked. For example, ticking opt-out and then linking creates a
                    ' link with OptOutFromCase = True.
                    If _casePartyEmailAddresses Is Nothing = False Then
                        ' update "opt-out" flag only for case emails
                        Dim isCaseEmail = CBoolFromObj(fgEmail.Rows(e.Row)(ePartyEmailCol.RowCase))

                        If isCaseEmail Then
                            UpdateCasePartyEmails(email, isCaseEmail, CBoolFromObj(fgEmail.Rows(e.Row)(e.Col)))
                        End If
                    End If
            End Select
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Has three outcomes: linked with no existing link creates one, linked with an existing link
    ''' updates its opt-out, and unlinked deletes the existing link. The party email is saved first,
    ''' so a new email is stored before a link refers to it by PartyEMailID.
    ''' </summary>
    Private Sub UpdateCasePartyEmails(partyEmail As cPartyEMail, isCaseEmail As Boolean, optOutFromCase As Boolean)
        If _casePartyEmailAddresses Is Nothing OrElse partyEmail Is Nothing Then Return

        partyEmail.Save()
        Dim partyEmailAddress As cCasePartyEmailAddress = _casePartyEmailAddresses.Where(Function(x) x.PartyEMailID = partyEmail.PartyEMailID).FirstOrDefault()

        If isCaseEmail Then
            If partyEmailAddress Is Nothing Then
                partyEmailAddress = _casePartyEmailAddresses.CreateNew()
                partyEmailAddress.PartyEMailID = partyEmail.PartyEMailID

                partyEmailAddress.OptOutFromCase = optOutFromCase

                partyEmailAddress.Save()
            Else
                partyEmailAddress.OptOutFromCase = optOutFromCase

                partyEmailAddress.Save()
            End If
        Else
            If partyEmailAddress IsNot Nothing Then
                partyEmailAddress.Delete(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every text editor beyond column 0 types in upper case. The test uses the grid's current
    ''' column.
    ''' </summary>
    Private Sub fgEmail_SetupEditor(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgEmail.SetupEditor

        Dim txtEditor As TextBox

        Try
            If fgEmail.Col <= ePartyEmailCol.RowIndex Then Return

            txtEditor = TryCast(fgEmail.Editor, TextBox)
            If txtEditor IsNot Nothing Then txtEditor.CharacterCasing = CharacterCasing.Upper

        Catch ex As Exception
            ShowError(ex, "")
        End Try

    End Sub

    Private Sub fgEmail_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fgEmail.KeyDown
        Select Case e.KeyData
            ' The CourtKeys values map grid keys to row adding, deleting, moving on and lookup.
            ' Deleting is blocked when the control is read-only.
            Case CourtKeys.AddRow
                AddEmailRow()
            Case CourtKeys.DeleteRow
                If Not Me.ReadOnly Then DeleteEmailRow()
            Case CourtKeys.StartEdit
                SendKeys.Send("{Tab}")
                e.SuppressKeyPress = True
            Case CourtKeys.DoLookup
                ' The lookup opens only from the EmailType column.
                If fgEmail.Col = ePartyEmailCol.EmailType Then DoEmailTypeLookup()
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Writes the picked type to both the email object and the cell, because the cell is set
    ''' directly here and not through an edit. An empty result, such as a cancelled lookup, changes
    ''' nothing, and rows with no email are skipped.
    ''' </summary>
    Private Sub DoEmailTypeLookup()

        Dim sType As String

        Try
            If fgEmail.Rows(fgEmail.Row).UserData Is Nothing Then Exit Sub

            sType = CStr(LaunchLookup("tblPartyEmail", "EmailType", "Lookup Value"))
            If sType = "" Then Exit Sub

            CType(fgEmail.Rows(fgEmail.Row).UserData, cPartyEMail).EMailType = sType
            fgEmail.Rows(fgEmail.Row).Item("EmailType") = sType

        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Deletes only when the current row holds an email. For the blank entry row, or when no row is
    ''' current, it shows a message instead.
    ''' </summary>
    Public Overrides Sub DeleteCurrentEntry()
        If fgEmail.Row >= 0 AndAlso fgEmail.Rows(fgEmail.Row).UserData IsNot Nothing Then
            DeleteEmailRow()
        Else
            MessageBox.Show("Please select an item to delete.", "Party Email Addresses", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

#End Region


End Class
