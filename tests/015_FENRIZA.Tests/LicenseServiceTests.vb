' Drives the weapons licence provider against a running licence service at a fixed local address.
' One test asks for two numbers, then prints and reprints a card for the first. The other asks to
' print a number the service does not know and expects a refusal that carries the service's error.
Imports FENRIZA
Imports Xunit

' Runs against the weapons licence stand-in of stubs/CourtWebServices on 127.0.0.1:8730 (.ci/run starts it).
Public Class LicenseServiceTests
    ''' <summary>
    ''' Fixed address of the running licence service; both tests fail if nothing is listening there.
    ''' </summary>
    Private Const Endpoint As String = "http://127.0.0.1:8730/weaponslicense"

    <Fact>
    Public Sub ALicenseNumberIsIssuedAndItsCardPrinted()
        Dim provider As New WeaponsLicenseProvider(Endpoint, "clerk", "pw", "060")
        Dim number = provider.GetLicenseNumber(False)
        ' The expected form is the county number given to the provider, 060, followed by nine
        ' digits. A second call must return a different number.
        Assert.Matches("^060\d{9}$", number)
        Assert.NotEqual(number, provider.GetLicenseNumber(False))

        Dim data As New DataTable
        data.Columns.Add("Field", GetType(String))
        data.Columns.Add("Value", GetType(String))
        data.Rows.Add("License Number", number)
        data.Rows.Add("Last Name", "DOE")
        Dim printed = provider.SubmitApplication("btnPrintLicense", data, Nothing, Nothing, False)
        Assert.Equal("Y", printed.RequestCompleted)
        ' The confirmation is the licence number plus a print count: -1 for the first print and -2
        ' for the reprint that follows it.
        Assert.Equal(number & "-1", printed.ConfirmationNumber)
        Assert.Equal(number & "-2", provider.SubmitApplication("btnReprintLicense", data, Nothing, Nothing, False).ConfirmationNumber)
    End Sub

    <Fact>
    Public Sub APrintOfAnUnknownNumberIsRefusedWithTheServiceError()
        Dim data As New DataTable
        data.Columns.Add("Field", GetType(String))
        data.Columns.Add("Value", GetType(String))
        data.Rows.Add("License Number", "999")
        Dim refused = New WeaponsLicenseProvider(Endpoint, "clerk", "pw", "060").SubmitApplication("btnPrintLicense", data, Nothing, Nothing, False)
        ' A refusal leaves RequestCompleted unset and carries exactly one service error.
        Assert.Null(refused.RequestCompleted)
        Assert.Equal("21", refused.ServiceErrors.Single().ErrorNumber)
    End Sub
End Class
