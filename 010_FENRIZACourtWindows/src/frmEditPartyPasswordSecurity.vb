' Shows a party's password rules in a dialog so the user can edit them: which character kinds are
' required, the length bounds, the expiry days and the duplicate count. The edited values are
' exposed through read-only properties that parse the controls each time they are read. On Load,
' the controls are filled from the party given to the constructor, or from defaults when that
' party is Nothing. Save closes with OK only when validation passes, and Cancel closes with
' Cancel. Nothing here writes to the party, so a caller reads the properties after an OK result.
Imports FENRIZA.Court.Business

Public Class frmEditPartyPasswordSecurity

    Private _party As cParty = Nothing

    ReadOnly Property IsDigitRequired() As Boolean
        Get
            Return rbtYesDigitRequired.Checked
        End Get
    End Property

    ReadOnly Property IsLetterRequired() As Boolean
        Get
            Return rbtYesLetterRequired.Checked
        End Get
    End Property

    ReadOnly Property IsSpecialCharRequired() As Boolean
        Get
            Return rbtYesSpecialCharRequired.Checked
        End Get
    End Property

    ''' <summary>
    ''' Int32.TryParse assigns 0 when parsing fails, so unreadable text yields 0 here rather than
    ''' 50. ValidateSettings rejects that case before OK is returned.
    ''' </summary>
    ReadOnly Property MaxLength() As Integer
        Get
            Dim parsedMaxLength As Integer = 50
            Int32.TryParse(mtxMaximumLength.Text, parsedMaxLength)
            Return parsedMaxLength
        End Get
    End Property

    ReadOnly Property MinLength() As Integer
        Get
            Dim parsedMinLength As Integer = 1
            Int32.TryParse(mtxMinimumLength.Text, parsedMinLength)
            Return parsedMinLength
        End Get
    End Property

    ''' <summary>
    ''' An empty or unreadable box yields 0, which is also a legal value here. Validation still
    ''' rejects such text because it checks the parse itself.
    ''' </summary>
    ReadOnly Property ExpiredDays() As Integer
        Get
            Dim parsedExpiredDays As Integer = 0
            Int32.TryParse(mtxPasswordExpiredDays.Text, parsedExpiredDays)
            Return parsedExpiredDays
        End Get
    End Property

    ReadOnly Property DuplicateControlCount() As Integer
        Get
            Dim parsedDuplicateControlCount As Integer = 0
            Int32.TryParse(mtxPasswordDuplicateCount.Text, parsedDuplicateControlCount)
            Return parsedDuplicateControlCount
        End Get
    End Property

    ''' <summary>
    ''' The party may be Nothing, in which case LoadPartySettings falls back to its defaults.
    ''' </summary>
    Public Sub New(ByVal party As cParty)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _party = party

    End Sub

    Private Sub frmEditPartyPasswordSecurity_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadPartySettings()
    End Sub

    ''' <summary>
    ''' On failure the dialog stays open, and every failed rule is listed at once in a single
    ''' message box.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim errorMsg As String = String.Empty

        If ValidateSettings(errorMsg) Then
            DialogResult = System.Windows.Forms.DialogResult.OK
            Close()
        Else
            MessageBox.Show(errorMsg, "Invalid Settings", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    ''' <summary>
    ''' Runs all four checks rather than stopping at the first failure. It returns True only when no
    ''' message was appended. For example, minimum 10 with maximum 8 fails both length checks and
    ''' yields two lines.
    ''' </summary>
    Private Function ValidateSettings(ByRef errorMsg As String) As Boolean
        Dim tempMsg As New System.Text.StringBuilder()

        Dim enteredMinLength As Integer = 0
        ' MinLength and MaxLength reparse the same text boxes, so they hold the entered values
        ' here. Because of that, a minimum above the maximum is reported even when each number is
        ' valid alone.
        If ((Not Int32.TryParse(mtxMinimumLength.Text, enteredMinLength)) OrElse (MinLength <= 0 OrElse MinLength > MaxLength)) Then
            tempMsg.AppendLine("Minimum # of characters must be a valid number greater than 0.")
        End If

        Dim enteredMaxLength As Integer = 0
        ' The upper limit of 50 matches the default maximum used by LoadPartySettings. A maximum
        ' of 60 fails, while 50 passes.
        If ((Not Int32.TryParse(mtxMaximumLength.Text, enteredMaxLength)) OrElse (MaxLength <= 0 OrElse MaxLength < MinLength OrElse MaxLength > 50)) Then
            tempMsg.AppendLine("Maximum # of characters must be a valid number greater than or equal to the minimum and less than or equal to 50.")
        End If

        Dim enteredExpiredDays As Integer = 0
        If ((Not Int32.TryParse(mtxPasswordExpiredDays.Text, enteredExpiredDays)) OrElse (enteredExpiredDays < 0)) Then
            tempMsg.AppendLine("Password expiration days must be a valid number greater than or equal to 0.")
        End If

        Dim enteredDuplicateControlCount As Integer = 0
        ' The count must lie between 0 and 32 inclusive, so 33 or -1 is rejected.
        If ((Not Int32.TryParse(mtxPasswordDuplicateCount.Text, enteredDuplicateControlCount)) OrElse (enteredDuplicateControlCount < 0 OrElse enteredDuplicateControlCount > 32)) Then
            tempMsg.AppendLine("Password duplicate count must be a valid number greater than or equal to 0 and less than or equal to 32.")
        End If

        errorMsg = tempMsg.ToString()
        Return String.IsNullOrEmpty(errorMsg)
    End Function

    ''' <summary>
    ''' Each setting comes from the party when one exists, otherwise from the constant beside it.
    ''' The defaults of 1 to 50 characters, 0 days and 0 duplicates pass ValidateSettings.
    ''' </summary>
    Private Sub LoadPartySettings()
        Dim currentIsDigitRequired As Boolean = If(_party IsNot Nothing, _party.PasswordDigitRequired, False)
        Dim currentIsLetterRequired As Boolean = If(_party IsNot Nothing, _party.PasswordLetterRequired, False)
        Dim currentIsSpecialCharRequired As Boolean = If(_party IsNot Nothing, _party.PasswordSpecialCharacterRequired, False)

        Const defaultMaxLength As Integer = 50
        Dim currentMaxLength As Integer = If(_party IsNot Nothing, _party.PasswordMaximumLength, defaultMaxLength)

        Const defaultMinLength As Integer = 1
        Dim currentMinLength As Integer = If(_party IsNot Nothing, _party.PasswordMinimumLength, defaultMinLength)

        Const defaultExpiredDays As Integer = 0
        Dim currentExpiredDays As Integer = If(_party IsNot Nothing, _party.PasswordExpiredDays, defaultExpiredDays)

        Const DefaultPasswordDuplicateControlCount As Integer = 0
        Dim currentPasswordDuplicateControlCount As Integer = If(_party IsNot Nothing, _party.PasswordDuplicateControlCount, DefaultPasswordDuplicateControlCount)

        ' Both buttons of each pair are set explicitly, so the pair shows the loaded value
        ' whatever the designer checked initially.
        rbtYesDigitRequired.Checked = currentIsDigitRequired
        rbtNoDigitRequired.Checked = (currentIsDigitRequired = False)

        rbtYesLetterRequired.Checked = currentIsLetterRequired
        rbtNoLetterRequired.Checked = (currentIsLetterRequired = False)

        rbtYesSpecialCharRequired.Checked = currentIsSpecialCharRequired
        rbtNoSpecialCharRequired.Checked = (currentIsSpecialCharRequired = False)

        mtxMaximumLength.Text = currentMaxLength.ToString()
        mtxMinimumLength.Text = currentMinLength.ToString()
        mtxPasswordDuplicateCount.Text = currentPasswordDuplicateControlCount.ToString()
        mtxPasswordExpiredDays.Text = currentExpiredDays.ToString()

        ' The masked boxes parse their text as Integer when they validate. This is set after the
        ' text has been filled.
        mtxMaximumLength.ValidatingType = GetType(Integer)
        mtxMinimumLength.ValidatingType = GetType(Integer)
        mtxPasswordDuplicateCount.ValidatingType = GetType(Integer)
        mtxPasswordExpiredDays.ValidatingType = GetType(Integer)

    End Sub
End Class
