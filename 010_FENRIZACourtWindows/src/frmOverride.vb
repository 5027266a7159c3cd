' A dialog that records a supervisor override against a data item. On load it may fill in and lock
' the current user's login when that user has role ID 1 or the SupervisorOverride right. On OK it
' checks the entered login, password, active flag, override right and reason. Only when all of
' these pass does it save a cOverride that ties the approving party and the current login session
' to the item. The caller then reads EnteredDate and OverridePartyID after DialogResult OK.
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Shared
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.DataAccess
''' <summary>
''' This Class is for the Force Supervisor Override
''' </summary>
Public Class frmOverride
    ''' <summary>
    ''' Supplies the ID and table name of the saved override; when Nothing, the override is saved
    ''' with ID 0 and table name "DebugMode". It is cleared when the form is disposed.
    ''' </summary>
    Private _BaseClassItem As FENRIZA.SharedRemoting.FENRIZABaseClassItem = Nothing
    Private _OverrideType As String = ""
    ''' <summary>
    ''' These keep their defaults unless a save succeeds, so the caller should read them only after
    ''' DialogResult OK.
    ''' </summary>
    Public EnteredDate As Date = Nothing
    Public OverridePartyID As Integer = 0

    ''' <summary>
    ''' pcBaseClassItem may be Nothing; psOverrideType is both shown to the user and stored on the
    ''' override.
    ''' </summary>
    Public Sub New(ByRef pcBaseClassItem As FENRIZA.SharedRemoting.FENRIZABaseClassItem, ByVal psOverrideType As String)

        InitializeComponent()

        _BaseClassItem = pcBaseClassItem
        _OverrideType = psOverrideType

    End Sub

    Public ReadOnly Property OverrideReason() As String
        Get
            Return txtOverrideReason.Text
        End Get
    End Property

    Private Sub frmOverride_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        _BaseClassItem = Nothing
    End Sub

    ''' <summary>
    ''' The override type box only displays the type; btnOK saves the value passed to the
    ''' constructor.
    ''' </summary>
    Private Sub frmOverride_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim oParty As New cParty(CourtGlobal.Database, CourtGlobal.Globals)

        oParty.Load(CourtGlobal.CurrentUser.PartyID)

        If oParty.UserRoleID = 1 OrElse oParty.Rights.CanAccess("SupervisorOverride") Then
            With txtUserLogin
                .Text = oParty.UserLogin
                .ReadOnly = True
                .TabStop = False
            End With
        End If

        If oParty.UserRoleID = 1 Then
            With txtUserPassword
                .Text = oParty.UserPassword
                .ReadOnly = True
                .TabStop = False
            End With
        End If

        txtOverrideType.Text = _OverrideType

    End Sub

    ''' <summary>
    ''' Each check shows an error, focuses the box at fault and returns without closing, in this
    ''' order: login exists, password, active, right, reason. A failed check saves nothing.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim oParty As cParty = Nothing

        'Validate that the User Code is legitimate and in the database.
        oParty = CourtGlobal.Globals.PartyUsers.GetByUserLogin(txtUserLogin.Text.Trim)
        If oParty Is Nothing OrElse oParty.PartyID <= 0 Then
            MessageBox.Show("You have entered an invalid user login.", "Invalid User Code", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtUserLogin.Focus()
            Return
        End If

        'now validate the password
        'Password Encryption
        Dim sEncryptPassword As String = String.Empty
        ' With a nonzero GUID, the typed password is salted with the GUID and hashed, and only a
        ' hash equal to the stored password is kept. If both users have role ID 1 or the GUID is
        ' 0, the typed text is used unchanged.
        If oParty.UserGUID <> 0 And Not (oParty.UserRoleID = 1 AndAlso CourtGlobal.CurrentUser.RoleID = 1) Then
            Dim oPassword As New FENRIZA.Shared.Utilities.Password(txtUserPassword.Text, oParty.UserGUID)
            If oPassword.ComputeSaltedHash = oParty.UserPassword Then
                sEncryptPassword = oPassword.ComputeSaltedHash()
            End If
        Else
            sEncryptPassword = txtUserPassword.Text
        End If
        'End Password Encryption

        If oParty.UserRoleID <> 1 OrElse CourtGlobal.CurrentUser.RoleID <> 1 Then
            If oParty.UserPassword <> sEncryptPassword Then
                MessageBox.Show("You have entered an invalid password.", "Invalid Password", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtUserPassword.Focus()
                Return
            End If
        End If

        'then check if the party entered is active
        If oParty.UserActive = False Then
            MessageBox.Show("You have entered an inactive user login.", "Inactive User Code", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtUserLogin.Focus()
            Return
        End If

        'now check if the Login entered has rights to Override...
        If oParty.Rights.CanAccess("SupervisorOverride") = False Then
            MessageBox.Show("The user login you entered does not have rights to ""Supervisor Override"".", "Insufficient Permissions", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtUserLogin.Focus()
            Return
        End If

        If txtOverrideReason.Text.Trim = String.Empty Then
            MessageBox.Show("You must enter an override reason.", "Invalid Override Reason", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtOverrideReason.Focus()
            Return
        End If

        Dim oOverride As New cOverride(CourtGlobal.Database, CourtGlobal.Globals)
        If _BaseClassItem IsNot Nothing Then
            oOverride.SourceTableID = _BaseClassItem.ID
            oOverride.SourceTableName = _BaseClassItem.GetTableName
        Else
            oOverride.SourceTableID = 0
            oOverride.SourceTableName = "DebugMode"
        End If

        oOverride.OverrideByUserID = oParty.PartyID
        oOverride.LoginHistoryID = CourtGlobal.CurrentUser.LoginHistoryID
        oOverride.OverrideType = _OverrideType
        oOverride.OverrideReason = txtOverrideReason.Text

        oOverride.Save()

        ' These are read from the override object after Save, so the caller receives the date and
        ' party held on the saved record.
        EnteredDate = oOverride.CreateDate
        OverridePartyID = oOverride.OverrideByUserID

        oOverride = Nothing
        oParty = Nothing

        ' Setting DialogResult closes a form shown with ShowDialog and returns OK to the caller.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel saves nothing and leaves EnteredDate and OverridePartyID at their defaults.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

End Class
