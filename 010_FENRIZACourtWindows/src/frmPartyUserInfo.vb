''' <summary>
''' Edits the login and password-policy settings of the cParty that the caller assigns to Party
''' before showing the form. On Load it copies the party's current values into the _Start fields,
''' then hosts a ucPartyUserInfo built on the same party object, so every edit changes the party
''' directly. Cancel writes the copied values back, while OK runs the validation checks in order and
''' closes with OK only when all of them pass. Ctrl+H opens a modal login history grid for the
''' party.
''' </summary>
Public Class frmPartyUserInfo
    Protected _Party As Business.cParty
    ''' <summary>
    ''' The _Start fields hold the party's values as they were at Load, and btnCancel_Click restores
    ''' them.
    ''' </summary>
    Protected _StartLogin As String = ""
    Protected _StartRoleID As Integer = 0
    ''' <summary>
    ''' Kept so that btnOK_Click can ask the hosted control for a password, and cleared again when
    ''' the form is disposed.
    ''' </summary>
    Protected _UserInfoCtrl As ucPartyUserInfo = Nothing
    Protected _StartActive As Boolean = False
    Protected _StartPasswordMin As Integer = 0
    Protected _StartPasswordMax As Integer = 0
    Protected _StartPasswordDigitRequired As Boolean = False
    Protected _StartPasswordLetterRequired As Boolean = False
    Protected _StartPasswordSpecialCharacterRequired As Boolean = False
    Protected _StartPasswordExpiredDays As Integer = 0
    Protected _StartPasswordDuplicateControlCount As Integer = 0

#Region " Public Properties "

    Public Property Party() As Business.cParty
        Get
            Return _Party
        End Get
        Set(value As Business.cParty)
            _Party = value
        End Set
    End Property

#End Region

#Region "u/i events form"

    Private Shadows Sub frmPartyUserInfo_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        '
        _UserInfoCtrl = Nothing
        '
    End Sub

    Private Sub frmPartyUserInfo_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyData
            ' KeyData carries the modifier flags, so this case matches only Ctrl+H, not
            ' Ctrl+Shift+H.
            Case Keys.H Or Keys.Control
                'Show the party login history
                Dim f As New frmGeneric
                f.Name = "frmLoginHistoryGrid"
                f.Text = "Login History For " & Party.UserLogin & " (" & Party.DisplayName & ")"
                Dim u As New ucLoginHistoryGrid
                u.PartyID = Party.ID
                u.Dock = DockStyle.Fill
                f.Name = "fLoginHistoryUnderEditParty"
                f.Controls.Add(u)
                f.ShowDialog(Me)
                ' A form shown with ShowDialog is hidden rather than disposed when it closes, so
                ' it is disposed here.
                f.Dispose()

        End Select

    End Sub

    ''' <summary>
    ''' Party must already be set here; the values are copied before the control is created, so they
    ''' reflect the party before any edits.
    ''' </summary>
    Private Sub frmPartyUserInfo_Load(sender As Object, e As EventArgs) Handles Me.Load

        _StartLogin = Party.UserLogin
        _StartRoleID = Party.UserRoleID
        _StartActive = Party.UserActive
        _StartPasswordDigitRequired = Party.PasswordDigitRequired
        _StartPasswordLetterRequired = Party.PasswordLetterRequired
        _StartPasswordSpecialCharacterRequired = Party.PasswordSpecialCharacterRequired
        _StartPasswordDuplicateControlCount = Party.PasswordDuplicateControlCount
        _StartPasswordExpiredDays = Party.PasswordExpiredDays
        _StartPasswordMin = Party.PasswordMinimumLength
        _StartPasswordMax = Party.PasswordMaximumLength

        Dim u As New ucPartyUserInfo(Party)
        pnlUserInfo.Controls.Add(u)
        u.Dock = DockStyle.Fill
        _UserInfoCtrl = u

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click

        Party.UserActive = _StartActive
        Party.UserLogin = _StartLogin
        Party.UserRoleID = _StartRoleID

        Party.PasswordDigitRequired = _StartPasswordDigitRequired
        Party.PasswordLetterRequired = _StartPasswordLetterRequired
        Party.PasswordSpecialCharacterRequired = _StartPasswordSpecialCharacterRequired
        Party.PasswordDuplicateControlCount = _StartPasswordDuplicateControlCount
        Party.PasswordExpiredDays = _StartPasswordExpiredDays
        Party.PasswordMinimumLength = _StartPasswordMin
        Party.PasswordMaximumLength = _StartPasswordMax

        Me.DialogResult = DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        '
        'Validation
        If Party.UserActive AndAlso Party.UserLogin.Trim() <> "" AndAlso _
            (Not CourtGlobal.Globals.Roles.Contains(Party.UserRoleID)) Then
            'Active users must have a role
            Me.DialogResult = DialogResult.None
            MessageBox.Show("You must choose a valid role for an active login user.", "Invalid Role", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' For example, an active party with a login of "  " passes the role check above but is
        ' stopped here.
        If (Party.UserActive) AndAlso (Party.UserLogin.Trim() = String.Empty) Then
            'an active login would not have a role without a user login
            Me.DialogResult = DialogResult.None
            MessageBox.Show("You must choose a valid role and user login for an active login user.", "Cannot be Active Logon without a User Login", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' This compares the untrimmed login, so an inactive party with a non-empty login is still
        ' checked for duplicates.
        If (Not Party.UserLogin = String.Empty) Then
            'logins must be unique
            Dim p As New Business.cPartyUser(CourtGlobal.Globals.Database, CourtGlobal.Globals)
            ' The party's own ID is excluded, so re-saving an unchanged login does not count as a
            ' clash; p.ID > 0 means another party already uses it.
            p.LoadByUserLoginButNotXID(Party.UserLogin, Party.ID)
            If (p.ID > 0) Then
                'bad login!  This login already used
                Party.UserLogin = _StartLogin
                MessageBox.Show("User Login  """ & p.UserLogin & """ already exists. " & _
                    "  Used by PID#" & p.ID & _
                    " (" & p.ToString & ")", _
                    "Login Already Used", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.DialogResult = DialogResult.None
                p.Dispose()
                Exit Sub
            End If
            p.Dispose()
        End If


        If (Party.UserActive) AndAlso
            (Party.UserLogin.Trim <> "") AndAlso
            (Party.UserPassword.Trim = "") Then

            ' The control prompts for a password, and the check below confirms that one was
            ' actually set before OK can proceed.
            _UserInfoCtrl.ResetPassword("Please set a Password for this user")

            If (Party.UserPassword = "") Then
                MessageBox.Show("You must set a password for this user", "Password not Supplied", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

        End If
        ''END VALDIATION 

        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

#End Region

End Class
