' Collects and checks a new password for the party user whose ID the caller puts in PartyID,
' optionally judging it against an unsaved PartyInMemory copy instead. Load uses the ID to name
' the user in the caption and prompt. OK runs the checks in a fixed order: strength, confirmation
' match, not equal to the login. Only after all pass does it read the encryption setting and store
' the confirmed text. The caller should read NewPassword and EncryptPassword only when the dialog
' returns OK.
Imports FENRIZA.Court.Business

Public Class frmResetPassword


    Dim _mPartyInMemory As cParty = Nothing
    Dim _mUserID As Integer = 0
    Dim _mbEncryptPassword As Boolean = True
    Dim _NewPassword As String = ""
    Dim _msUserCode As String = String.Empty

    


    Public Property EncryptPassword() As Boolean
        Get
            Return _mbEncryptPassword
        End Get
        Set(ByVal value As Boolean)
            _mbEncryptPassword = value
        End Set
    End Property

    Public Property PartyID() As Integer
        Get
            Return _mUserID
        End Get
        Set(ByVal value As Integer)
            _mUserID = value
        End Set
    End Property

    Public Property PartyInMemory As cParty
        Get
            Return _mPartyInMemory
        End Get
        Set(value As cParty)
            _mPartyInMemory = value
        End Set
    End Property

    Public Property NewPassword() As String
        Get
            Return _NewPassword
        End Get
        Set(ByVal value As String)
            _NewPassword = value
        End Set
    End Property

    Private Sub frmResetPassword_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If Me.PartyID > 0 Then
            Dim objParty As cPartyUser = CType(Globals.PartyUsers(Me.PartyID), cPartyUser)
            If Not objParty Is Nothing Then
                Me.Text = Me.Text & " - " & objParty.DisplayName & " (" & objParty.UserLogin & ")"
                Me.lblEnterNew1.Text = "Enter a new password for " & objParty.DisplayName & "."
            End If
        End If
    End Sub

    Private Sub frmResetPassword_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Application.UseWaitCursor = False
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim isValidPassword As Boolean = False

        ' The regex result is only the default; when enforcement is on and a party is found, the
        ' party's own rule check overwrites it.
        isValidPassword = System.Text.RegularExpressions.Regex.IsMatch(Me.txtPassword.Text, Settings.PasswordRegEx)

        If Settings.EnforceNewPasswordSecurity Then

            ' Make the "validity check" process of the new password happens recuded on the "PartyInMemory" rather the original "User".

            Dim objParty As cPartyUser = CType(Globals.PartyUsers(Me.PartyID), cPartyUser)
            ' Prefers the in-memory party so that edits not yet saved, and not the stored user,
            ' decide validity.
            Dim partyNew As cParty = If(PartyInMemory IsNot Nothing, PartyInMemory, objParty)

            If Not partyNew Is Nothing Then
                Dim sError As String = ""
                isValidPassword = partyNew.IsNewPasswordValid(Me.txtPassword.Text, sError)

                If isValidPassword = False Then
                    MessageBox.Show("The password you entered does not meet the security requirements." & vbCrLf & vbCrLf & sError, "Invalid Password", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If


        End If

        ' Reached with the regex result when enforcement is off or no party was found, so the
        ' generic requirement text is shown.
        If Not isValidPassword Then
            MessageBox.Show("The password you entered does not meet the security requirements." & vbCrLf & vbCrLf & Settings.PasswordSecurityRequirement, "Invalid Password", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If Me.txtPasswordConfirm.Text <> Me.txtPassword.Text Then
            MessageBox.Show("Passwords do not match.", "Invalid Password", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If Not Globals.PartyUsers(_mUserID) Is Nothing Then
            ' Comparison ignores case: login "JSmith" with password "jsmith" is rejected.
            If CType(Globals.PartyUsers(_mUserID), cBaseParty).UserLogin.ToLower = Me.txtPassword.Text.ToLower Then
                MessageBox.Show("Password cannot be the same as the user login name.", "Invalid Password", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If

        ' Yields 'True' when the EncryptPassword key is absent or its value is NULL, otherwise the
        ' stored value, so encryption is the default.
        Me.EncryptPassword = FENRIZALib.Conversion.CBoolFromObj(Database.ExecuteScalar("SELECT CASE WHEN NOT EXISTS (SELECT 1 FROM tblSetting WHERE SettingKey = 'EncryptPassword') THEN 'True' ELSE (SELECT ISNULL(SettingValue,'True') FROM tblSetting WHERE SettingKey = 'EncryptPassword') END"))

        ' Equals txtPassword here because the mismatch check above has already passed.
        Me.NewPassword = Me.txtPasswordConfirm.Text

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
