' A user control that lists a case's emails in a flex grid, oldest first, and shows the selected
' email in a detail panel. Each rebuild clears the current email and removes all non-fixed rows.
' It then adds one row per email, keeping the email object in the row's UserData, and shows the
' oldest email in the detail panel. Changing the grid selection swaps the detail control and
' enables the send and cancel buttons for unsent emails. Collection change events and both buttons
' all end in RefreshFgCaseEmails, and a loading flag stops selection and button handling while
' rows are being added.
Imports FENRIZA.Court.Business

Public Class ucCaseEmails
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

    ''' <summary>
    ''' Grid column positions. Column 0 (RowIndex) is where the progress icon for pending emails is
    ''' drawn.
    ''' </summary>
    Private Enum eCaseEmailCol
        RowIndex = 0
        ID
        FromAddress
        ToAddress
        Subject
        SendDate
        SentBy
    End Enum
    Private Enum eEmailDocCol
        RowIndex = 0
        ID
        PageCount
        Source
    End Enum
    Private WithEvents _case As cCase
    Private _caseEmail As cCaseEmail
    ''' <summary>
    ''' True only while LoadFgCaseEmails adds rows, so selection events raised by adding rows are
    ''' ignored.
    ''' </summary>
    Private _fgCaseEmailsLoading As Boolean = False
    Private _fgEmailDocsLoading As Boolean = False
    Private _imageControl As ucImageWithGrid = Nothing

    Public Sub New(ByVal pCase As cCase)
        MyBase.New(pCase.CaseEmails.ToBaseCollection)
        InitializeComponent()
        ' This style is applied to every cell of an unsent email's row in RefreshFgCaseEmailsRow.
        fgCaseEmails.Styles.Add("Pending").ForeColor = Color.SlateGray

        ' On first assignment _case is Nothing, so nothing is saved and the grid is built before
        ' the change handlers below are attached.
        Me.CaseObject = pCase
        AddHandler Me.CaseObject.CaseEmails.BaseItemChanged, AddressOf UpdateCaseEmailsControl
        AddHandler Me.CaseObject.CaseEmails.ChildChanged, AddressOf UpdateCaseEmailsControl
    End Sub
    Public Property CaseObject() As cCase
        Get
            Return _case
        End Get
        Set(ByVal Value As cCase)
            ' The outgoing case is saved even when the same object is assigned again. The display
            ' is rebuilt only when the object actually changes.
            If _case IsNot Nothing Then
                _case.Save()
            End If
            If _case IsNot Value Then
                _case = Value
                SetupDisplay()
            End If
        End Set
    End Property
    Public Overloads Property CaseEmail() As cCaseEmail
        Get
            Return _caseEmail
        End Get
        Set(ByVal value As cCaseEmail)
            _caseEmail = value
            ' Every assignment rebuilds the detail panel, including assigning Nothing, which just
            ' empties it.
            LoadCaseEmail()
        End Set
    End Property
    Private Sub SetupDisplay()
        RefreshFgCaseEmails()
    End Sub
    Private Sub LoadCaseEmail()
        Try
            CourtGlobal.FreezePainting(Me, True)
            MyBase.SuspendLayout()

            ' The controls are copied to an array first, so disposing them does not change the
            ' live collection while it is being looped over.
            If Me.pnlCaseEmail.Controls.Count > 0 Then
                Dim oldCtls(Me.pnlCaseEmail.Controls.Count - 1) As Control
                Me.pnlCaseEmail.Controls.CopyTo(oldCtls, 0)
                Me.pnlCaseEmail.Controls.Clear()
                For Each oldCtl As Control In oldCtls
                    oldCtl.Dispose()
                Next
            End If
            If Me.CaseEmail IsNot Nothing Then
                Dim ctl As New ucCaseEmail(Me.CaseEmail)
                ctl.Dock = DockStyle.Fill
                Me.pnlCaseEmail.AutoSizeMode = AutoSizeMode.GrowOnly
                Me.pnlCaseEmail.Controls.Add(ctl)
            End If
        Finally
            MyBase.ResumeLayout(True)
            CourtGlobal.FreezePainting(Me, False)
        End Try
    End Sub
    Private Sub UpdateCaseEmailsControl(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.BaseItemChangedEventArgs)
        RefreshFgCaseEmails()
    End Sub
    Private Sub DisposeMyStuff()

        ' Undoes the two AddHandler calls made in the constructor.
        RemoveHandler Me.CaseObject.CaseEmails.BaseItemChanged, AddressOf UpdateCaseEmailsControl
        RemoveHandler Me.CaseObject.CaseEmails.ChildChanged, AddressOf UpdateCaseEmailsControl
        If Me.pnlCaseEmail.Controls.Count > 0 Then
            Me.pnlCaseEmail.Controls.Clear()
        End If
    End Sub
    Private Sub ClearRowsForFgCaseEmails()
        ' Fixed rows are the header rows. Only data rows are removed, and nothing happens when the
        ' grid holds headers only.
        If Me.fgCaseEmails.Rows.Count > Me.fgCaseEmails.Rows.Fixed Then
            Me.fgCaseEmails.Rows.RemoveRange(Me.fgCaseEmails.Rows.Fixed, Me.fgCaseEmails.Rows.Count - Me.fgCaseEmails.Rows.Fixed)
        End If
    End Sub
    Private Sub LoadFgCaseEmails()
        Try
            _fgCaseEmailsLoading = True
            ' Emails are added in ascending CreateDate order.
            For Each cEmail As cCaseEmail In Me.CaseObject.CaseEmails.OrderBy(Function(x) x.CreateDate)
                Dim newRow As C1.Win.C1FlexGrid.Row = Me.fgCaseEmails.Rows.Add
                newRow.UserData = cEmail
                RefreshFgCaseEmailsRow(newRow)
                ' Because RefreshFgCaseEmails clears CaseEmail first, the first (oldest) email
                ' becomes the one shown in the detail panel.
                If Me.CaseEmail Is Nothing Then
                    Me.CaseEmail = cEmail
                End If
            Next
            ' With no emails, only fixed rows remain and the detail panel is hidden.
            SetEmailDetailVisibility()
        Catch ex As Exception
            ' Errors are shown rather than rethrown. The Finally block still clears the loading
            ' flag so selection handling resumes.
            CourtGlobal.ShowError(ex, "")
        Finally
            _fgCaseEmailsLoading = False
        End Try
    End Sub
    Private Sub RefreshFgCaseEmailsRow(ByVal row As C1.Win.C1FlexGrid.Row)
        If row IsNot Nothing AndAlso row.UserData IsNot Nothing Then
            Dim cEmailAlertRecipient As cCaseEmail = TryCast(row.UserData, cCaseEmail)
            If cEmailAlertRecipient IsNot Nothing Then
                row.Item(eCaseEmailCol.ID) = cEmailAlertRecipient.CaseEmailID
                row.Item(eCaseEmailCol.FromAddress) = cEmailAlertRecipient.FromAddress
                row.Item(eCaseEmailCol.ToAddress) = cEmailAlertRecipient.ToAddresses_SemiDelimited
                row.Item(eCaseEmailCol.Subject) = cEmailAlertRecipient.Subject
                ' An unset SentDate equals the default Date and marks a pending email. For
                ' example, an email never sent shows "(PENDING)" instead of a short date.
                row.Item(eCaseEmailCol.SendDate) = If(cEmailAlertRecipient.SentDate = Nothing, "(PENDING)", cEmailAlertRecipient.SentDate.ToShortDateString)
                ' A party is loaded from the database for each row. A PartyID that is not positive
                ' is treated as no sender yet.
                Dim party As New cParty(CourtGlobal.Globals.Database, CourtGlobal.Globals)
                party.Load(cEmailAlertRecipient.SentByUserID)
                row.Item(eCaseEmailCol.SentBy) = If(party.PartyID > 0, party.DisplayName, "(PENDING)")
                ' Unsent rows get the progress icon in column 0 and the grey Pending style across
                ' all columns.
                If cEmailAlertRecipient.SentDate = Nothing Then
                    Me.fgCaseEmails.SetCellImage(row.Index, 0, My.Resources.Email_4_Progress)
                    For Each col As C1.Win.C1FlexGrid.Column In Me.fgCaseEmails.Cols
                        Dim style As C1.Win.C1FlexGrid.CellStyle = Me.fgCaseEmails.Styles("Pending")
                        Me.fgCaseEmails.SetCellStyle(row.Index, col.Index, style)
                    Next
                End If
            End If
        End If
    End Sub
    Public Sub RefreshFgCaseEmails()
        ' Clearing the current email first lets the reload pick the oldest email. Calling the
        ' selection handler with Nothing then syncs the detail panel and buttons to the grid's
        ' selected row, skipping the row-change test.
        Me.CaseEmail = Nothing
        ClearRowsForFgCaseEmails()
        LoadFgCaseEmails()
        fgCaseEmails_AfterSelChange(Nothing, Nothing)
    End Sub
    Private Sub SetEmailDetailVisibility()
        Dim bVisible As Boolean = Me.fgCaseEmails.Rows.Count > Me.fgCaseEmails.Rows.Fixed
        Me.pnlCaseEmail.Visible = bVisible
    End Sub

    Private Sub fgCaseEmails_AfterSelChange(sender As Object, e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgCaseEmails.AfterSelChange
        If Not _fgCaseEmailsLoading Then
            Dim nRowSel As Integer = Me.fgCaseEmails.RowSel
            ' Row 0 is taken as the fixed header. The upper bound guards against a selection left
            ' past the end after rows are removed.
            If nRowSel > 0 AndAlso nRowSel < Me.fgCaseEmails.Rows.Count Then
                ' A real event only acts when the selected row changes, so moving between columns
                ' of the same row does not reload the detail.
                If e Is Nothing OrElse e.NewRange.r1 <> e.OldRange.r1 Then
                    Dim row As C1.Win.C1FlexGrid.Row = Me.fgCaseEmails.Rows(nRowSel)
                    If row IsNot Nothing Then
                        CaseEmail = TryCast(row.UserData, cCaseEmail)
                        If CaseEmail IsNot Nothing Then
                            ' Both buttons are enabled only for an email that has not been sent.
                            btnCancelPendingEmail.Enabled = CaseEmail.SentDate = Nothing
                            btnSendPendingEmail.Enabled = CaseEmail.SentDate = Nothing
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub btnSendPendingEmail_Click(sender As Object, e As EventArgs) Handles btnSendPendingEmail.Click
        If Not _fgCaseEmailsLoading Then
            If MessageBox.Show("Are you sure you want to send the pending email?", "Send Pending Email", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                Dim nRowSel As Integer = Me.fgCaseEmails.RowSel
                If nRowSel > 0 AndAlso nRowSel < Me.fgCaseEmails.Rows.Count Then
                    Dim row As C1.Win.C1FlexGrid.Row = Me.fgCaseEmails.Rows(nRowSel)
                    If row IsNot Nothing Then
                        CaseEmail = TryCast(row.UserData, cCaseEmail)
                        ' After sending, the grid is rebuilt so the row shows its sent date and
                        ' sender and loses the pending style.
                        CaseEmail.SendEmail()
                        RefreshFgCaseEmails()
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub btnCancelPendingEmail_Click(sender As Object, e As EventArgs) Handles btnCancelPendingEmail.Click
        If Not _fgCaseEmailsLoading Then
            If MessageBox.Show("Are you sure you want to cancel the pending email?", "Cancel Pending Email", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                Dim nRowSel As Integer = Me.fgCaseEmails.RowSel
                If nRowSel > 0 AndAlso nRowSel < Me.fgCaseEmails.Rows.Count Then
                    Dim row As C1.Win.C1FlexGrid.Row = Me.fgCaseEmails.Rows(nRowSel)
                    If row IsNot Nothing Then
                        CaseEmail = TryCast(row.UserData, cCaseEmail)
                        ' After deleting, the rebuild drops the row and the oldest remaining email
                        ' becomes current.
                        CaseEmail.Delete(True)
                        RefreshFgCaseEmails()
                    End If
                End If
            End If
        End If
    End Sub
End Class
