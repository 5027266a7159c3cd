' A control for viewing and changing a party's login credentials, working on the cParty held by
' the base class. Resetting opens a password dialog and writes the new password, date and GUID
' back to the party. A settings flag decides whether the expire-password button shows, and a
' second dialog supplies the password rules copied onto the party.
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting

Partial Public Class ucPartyUserInfo
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

    Public Sub New(ByRef pcParty As cParty)
        MyBase.New(pcParty)
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Wraps the base class's ClassObject, so edits apply to the object given to the constructor.
    ''' </summary>
    Public Property Party() As FENRIZA.Court.Business.cParty
        Get
            Return MyBase.ClassObject
        End Get
        Set(ByVal value As FENRIZA.Court.Business.cParty)
            MyBase.ClassObject = value
        End Set
    End Property

    Private Sub btnResetPassword_Click(sender As Object, e As EventArgs) Handles btnResetPassword.Click
        ResetPassword()
    End Sub

    ''' <summary>
    ''' A non-empty psCaption replaces the dialog title; the button passes none.
    ''' </summary>
    Public Sub ResetPassword(Optional ByVal psCaption As String = "")
        Dim loFrmResetPassword As New frmResetPassword
        loFrmResetPassword.PartyID = Party.PartyID
        loFrmResetPassword.PartyInMemory = Party
        If psCaption <> "" Then
            loFrmResetPassword.Text = psCaption
        End If
        If loFrmResetPassword.ShowDialog() = DialogResult.OK Then
            Dim lsNewPassword As String = loFrmResetPassword.NewPassword
            ' Stays 0 unless encryption runs, so an unencrypted reset stores GUID 0 and the plain
            ' text.
            Dim lnNewGUID As Integer = 0
            If loFrmResetPassword.EncryptPassword Then
                lsNewPassword = cPartyUser.EncryptPassword(loFrmResetPassword.NewPassword, lnNewGUID)
            End If
            ' Must run before UserPassword is overwritten, or the previous password would be lost.
            Party.PushCurrentPasswordToOld()
            Party.PasswordLastModified = CourtGlobal.Database.GetCurrentDateTime
            Party.UserGUID = lnNewGUID
            Party.UserPassword = lsNewPassword
        End If
        ' Runs whether the dialog returned OK or was cancelled.
        loFrmResetPassword.Dispose()
    End Sub

    Private Sub ucPartyUserInfo_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Appends to the existing group-box caption with the party's display name.
        ugbPartyUser.Text &= " for " & Party.DisplayName
        btnExpirePassword.Visible = CourtGlobal.Settings.EnforceNewPasswordSecurity
    End Sub

    Private Sub btnExpirePassword_Click(sender As Object, e As EventArgs) Handles btnExpirePassword.Click
        Party.ExpirePassword()
    End Sub

    Private Sub btnSetPasswordSecurity_Click(sender As Object, e As EventArgs) Handles btnSetPasswordSecurity.Click
        Using lFrm As New frmEditPartyPasswordSecurity(Party)
            ' Rules are copied only on OK; cancelling leaves the party unchanged.
            If lFrm.ShowDialog() = DialogResult.OK Then
                Party.PasswordMaximumLength = lFrm.MaxLength
                Party.PasswordMinimumLength = lFrm.MinLength
                Party.PasswordDigitRequired = lFrm.IsDigitRequired
                Party.PasswordLetterRequired = lFrm.IsLetterRequired
                Party.PasswordSpecialCharacterRequired = lFrm.IsSpecialCharRequired
                Party.PasswordExpiredDays = lFrm.ExpiredDays
                Party.PasswordDuplicateControlCount = lFrm.DuplicateControlCount
            End If
        End Using
    End Sub
End Class
