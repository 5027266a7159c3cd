' Shows a dialog that asks for a user's login and password and an override reason before an action
' that needs a named right, then saves the approval as a cOverride record. The constructor takes
' the record being acted on, the override type and the right name. Load fills the display fields
' and clears any wait cursor. The OK handler validates the entry, saves the override and sets
' DialogResult so the caller can read OverrideID, EnteredDate and OverrideReason. Cursor state
' captured in Load is restored when the form is disposed.
Imports FENRIZA.Shared.Utilities
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business

Public Class frmOverrideRights

    Private _BaseClassItem As FENRIZABaseClassItem = Nothing
    Private _OverrideType As String = ""
    Private _Right As String = ""
    ''' <summary>
    ''' EnteredDate and OverrideID are set only after a successful save in btnOK_Click, and keep
    ''' their defaults when the dialog is cancelled.
    ''' </summary>
    Public EnteredDate As Date = Nothing
    Public OverrideID As Integer = 0

    ''' <summary>
    ''' pcBaseClassItem may be Nothing, in which case the saved override gets SourceTableID 0 and
    ''' SourceTableName "DebugMode".
    ''' </summary>
    Public Sub New(ByRef pcBaseClassItem As FENRIZABaseClassItem, _
               ByVal psOverrideType As String, ByVal psRight As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _BaseClassItem = pcBaseClassItem
        _OverrideType = psOverrideType
        _Right = psRight
    End Sub
    Public ReadOnly Property OverrideReason() As String
        Get
            Return txtOverrideReason.Text
        End Get
    End Property

    ''' <summary>
    ''' Restores the cursor values captured in Load. If Load never ran, these are the field
    ''' defaults: the default cursor and no wait cursor.
    ''' </summary>
    Private Sub frmOverride_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        _BaseClassItem = Nothing
        Me.Cursor = _HoldCursor
        Application.UseWaitCursor = _UsingWaitCursor
    End Sub

    Public Property HoldCursor() As Cursor
        Get
            Return _HoldCursor
        End Get
        Set(value As Cursor)
            _HoldCursor = value
        End Set
    End Property
    Public Property UsingWaitCursor() As Boolean
        Get
            Return _UsingWaitCursor
        End Get
        Set(value As Boolean)
            _UsingWaitCursor = value
        End Set
    End Property
    Private _HoldCursor As System.Windows.Forms.Cursor = Cursors.Default
    Private _UsingWaitCursor As Boolean = False
    Private Sub frmOverride_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lCurrent As New cParty(CourtGlobal.Database, CourtGlobal.Globals)
        lCurrent.Load(CourtGlobal.CurrentUser.PartyID)
        ' For a signed-in user whose role ID is 1, the login and password boxes are filled from
        ' that user's own record and locked, so the approval is entered under that account.
        If lCurrent.UserRoleID = 1 Then         'FENRIZA Administrator
            With txtUserLogin
                .Text = lCurrent.UserLogin
                .ReadOnly = True
                .TabStop = False
            End With
            With txtUserPassword
                .Text = lCurrent.UserPassword
                .ReadOnly = True
                .TabStop = False
            End With
        End If
        txtOverrideType.Text = _OverrideType
        ' Appends the right's description when the right is known, and otherwise the raw right
        ' name.
        If CourtGlobal.Globals.Rights.GetByRightName(_Right) Is Nothing Then
            With lblRight
                .Text &= vbNewLine & _Right
            End With
        Else
            With lblRight
                .Text &= vbNewLine & CourtGlobal.Globals.Rights.GetByRightName(_Right).RightDescription
            End With
        End If
        ' The current state is captured before it is cleared, because the Disposed handler
        ' restores these values.
        UsingWaitCursor = Application.UseWaitCursor
        HoldCursor = Me.Cursor
        Application.UseWaitCursor = False
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) _
                            Handles btnOK.Click
        Dim lCurrent As cParty = Nothing
        'Check the user/password. Must have rights to the current Override Type.

        lCurrent = CourtGlobal.Globals.PartyUsers.GetByUserLogin(txtUserLogin.Text.Trim)
        ' A failed lookup and a party ID of zero or less both count as an unknown login.
        If lCurrent Is Nothing OrElse lCurrent.PartyID <= 0 Then
            MessageBox.Show("You have entered an invalid user login.", "Invalid User Code", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtUserLogin.Focus()
            Exit Sub
        End If

        Dim HashedPassword As String
        ' When the signed-in user's role is named Administrator, the password, active and rights
        ' checks are skipped, and only the reason is required.
        If CourtGlobal.Globals.Roles.GetByRoleID(CourtGlobal.CurrentUser.RoleID).RoleName <> "Administrator" Then
            HashedPassword = String.Empty
            ' For accounts with a GUID, the typed password is salted-hashed with that GUID.
            ' HashedPassword stays empty unless the hash matches, so the comparison below fails.
            ' Accounts without a GUID are compared as plain text.
            If lCurrent.UserGUID <> Nothing Then
                Dim cUserPassword As New Password(txtUserPassword.Text, lCurrent.UserGUID)
                If cUserPassword.ComputeSaltedHash = lCurrent.UserPassword Then
                    HashedPassword = cUserPassword.ComputeSaltedHash
                End If
            Else
                HashedPassword = txtUserPassword.Text
            End If
            If lCurrent.UserPassword <> HashedPassword Then
                MessageBox.Show("You have entered an invalid password.", "Invalid Password", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtUserPassword.Focus()
                Exit Sub
            End If

            If Not lCurrent.UserActive Then
                MessageBox.Show("You have entered an inactive user login.", "Inactive User Code", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtUserLogin.Focus()
                Exit Sub
            End If

            ' The right is checked against the entered user, not the signed-in one.
            If Not lCurrent.Rights.CanAccess(_Right) Then
                MessageBox.Show("The user login you entered does not have rights to: " & _Right, "Insufficient Permissions", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtUserLogin.Focus()
                Exit Sub
            End If
        End If


        ' A reason made only of spaces is rejected, but the untrimmed text is what gets saved.
        If txtOverrideReason.Text.Trim = String.Empty Then
            MessageBox.Show("You must enter an override reason.", "Invalid Override Reason", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtOverrideReason.Focus()
            Exit Sub
        End If

        Dim lOverride As New cOverride(CourtGlobal.Database, CourtGlobal.Globals)

        If _BaseClassItem IsNot Nothing Then
            lOverride.SourceTableID = _BaseClassItem.ID
            lOverride.SourceTableName = _BaseClassItem.GetTableName
        Else
            lOverride.SourceTableID = 0
            lOverride.SourceTableName = "DebugMode"
        End If
        lOverride.OverrideByUserID = lCurrent.PartyID
        ' The override is linked to the signed-in session, while OverrideByUserID records the user
        ' who approved it.
        lOverride.LoginHistoryID = CourtGlobal.CurrentUser.LoginHistoryID
        lOverride.OverrideType = _OverrideType
        lOverride.OverrideReason = txtOverrideReason.Text
        lOverride.Save()
        ' CreateDate and OverrideID are read back only after Save.
        EnteredDate = lOverride.CreateDate
        OverrideID = lOverride.OverrideID
        lOverride = Nothing
        lCurrent = Nothing
        ' Setting DialogResult closes a form shown modally. Each failed check above exits before
        ' this line, so the dialog stays open for correction.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                                Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

End Class
