' Collects a weapons license application in a ucPrintWeaponsLicense control and submits it to an
' external service through WeaponsLicenseProvider. The constructor takes the submission type and
' the case, uses the case's first defendant as the applicant and its uniform case number as the
' license number, builds the provider from stored settings, and then hosts the control. When
' Submit is confirmed, SubmitApplication reads the image, signature and data table from that
' control. It returns either a confirmation number or a message beginning with "Error", and the
' click handler tells the two apart by that prefix. Only a successful submission closes the form
' with DialogResult.OK.
Imports System.Windows.Forms
Imports FENRIZA.Court.Business
Imports FENRIZA

Public Class frmSubmitWeaponsLicense

    Public Property WeaponsLicenseSubmissionType() As String = Nothing

    Private Property C() As cCase = Nothing
    Private Property CaseParty() As cCaseParty = Nothing
    Private Property Provider As WeaponsLicenseProvider = Nothing
    Private Property LicenseNumber As String = Nothing

    ''' <summary>
    ''' Leaves the case, party and provider as Nothing and adds no license control.
    ''' </summary>
    Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal submitType As String, ByVal caseObj As cCase)
        InitializeComponent()

        Me.WeaponsLicenseSubmissionType = submitType
        Me.C = caseObj
        Me.CaseParty = caseObj.FirstDefendant
        Me.LicenseNumber = caseObj.UniformCaseNumber
        ' The endpoint, credentials and county code are read from the global settings store by
        ' key.
        Dim serviceEndpoint = CourtGlobal.Globals.Settings.GetBySettingKey("WLServiceEndpoint").SettingValue
        Dim username = CourtGlobal.Globals.Settings.GetBySettingKey("WLServiceUsername").SettingValue
        Dim password = CourtGlobal.Globals.Settings.GetBySettingKey("WLServicePassword").SettingValue
        Dim countyCode = CourtGlobal.Globals.Settings.GetBySettingKey("WLCountyCode").SettingValue

        Me.Provider = New WeaponsLicenseProvider(serviceEndpoint, username, password, countyCode)

        Me.SetupWeaponsApplicationData()
    End Sub


    Public Sub SetupWeaponsApplicationData()
        Dim isNewLicense As Boolean = True
        ' Maps the name of the button that opened the form to a new license or a reprint. Any
        ' other value keeps the default of True, meaning a new license.
        Select Case WeaponsLicenseSubmissionType
            Case "btnPrintLicense"
                isNewLicense = True
            Case "btnReprintLicense"
                isNewLicense = False
        End Select

        Dim ucp = New ucPrintWeaponsLicense(Me.CaseParty, Me.LicenseNumber, Me.C.Remark, isNewLicense)
        ucp.Dock = DockStyle.Fill
        Me.pnlGrid.Controls.Add(ucp)
    End Sub


    Private Function SubmitApplication() As String
        Dim serviceEndpoint = CourtGlobal.Globals.Settings.GetBySettingKey("WLServiceEndpoint").SettingValue
        Dim username = CourtGlobal.Globals.Settings.GetBySettingKey("WLServiceUsername").SettingValue
        Dim password = CourtGlobal.Globals.Settings.GetBySettingKey("WLServicePassword").SettingValue
        Dim appOut As String
        ' Training mode stays on unless the setting parses as a Boolean. For example, "False"
        ' turns it off, but an unparsable value such as "no" leaves it on.
        Dim UseTrainingMode As Boolean = True
        Dim parsedTrainingMode As Boolean
        If Boolean.TryParse(CourtGlobal.Globals.Settings.GetBySettingKey("WLServiceUseTrainingMode").SettingValue, parsedTrainingMode) Then UseTrainingMode = parsedTrainingMode

        ' Controls.Item with a string looks the control up by Name, so the control added in
        ' SetupWeaponsApplicationData must carry that name.
        Dim licenseControl As ucPrintWeaponsLicense = Me.pnlGrid.Controls.Item("ucPrintWeaponsLicense")
        Dim img As Image = licenseControl.AppImage
        Dim signature As Image = licenseControl.AppSig
        Dim dt As DataTable = licenseControl.AppDataTable

        Dim resp As GAWeaponsLicenseProvider.SubmitGeorgiaWCLResponse = Me.Provider.SubmitApplication(WeaponsLicenseSubmissionType, dt, img, signature, UseTrainingMode)
        ' A missing RequestCompleted value counts as failure. Every service error is then appended
        ' with its number, description and recommendation.
        If resp.RequestCompleted Is Nothing Then
            appOut = "Error(s) submitting license application."
            For Each err As GAWeaponsLicenseProvider.SubmitGeorgiaWCLResponseError In resp.ServiceErrors
                appOut &= vbCrLf & vbCrLf & err.ErrorNumber & ": " & err.ErrorDescription & vbCrLf & " " & err.ErrorRecommendation
            Next
        Else
            appOut = resp.ConfirmationNumber
        End If

        Return appOut
    End Function

    Private Sub btnSubmit_Click(sender As System.Object, e As System.EventArgs) Handles btnSubmit.Click
        Dim res As DialogResult = MessageBox.Show("Ready to submit license application?", "Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If res = DialogResult.Yes Then
            Dim resp As String = Me.SubmitApplication
            ' This check depends on the failure text starting with "Error(s)", compared
            ' case-insensitively. The response must also be at least five characters long for
            ' Substring to succeed.
            If resp.Substring(0, 5).ToLower = "error" Then
                MessageBox.Show(resp, "Weapons license submission error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Submitted successfully!" & vbCrLf & "Confirmation number: " & resp, "Success!", MessageBoxButtons.OK, MessageBoxIcon.Information)
                DialogResult = System.Windows.Forms.DialogResult.OK
                Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closes the form without setting DialogResult explicitly.
    ''' </summary>
    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
