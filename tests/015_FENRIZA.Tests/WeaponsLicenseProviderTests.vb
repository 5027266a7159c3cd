' Checks the SOAP requests the weapons licence provider sends, and how it reads the replies,
' without a real service. Serve opens an HttpListener on a free loopback port and answers exactly
' one request with a reply envelope built by Envelope. It then returns the provider's result along
' with the request path, Authorization header and body it received. Each test parses that captured
' body with the same two namespaces to check the elements the provider wrote.
Imports System.Net
Imports System.Xml.Linq
Imports FENRIZA
Imports Xunit

Public Class WeaponsLicenseProviderTests

    ''' <summary>
    ''' The SOAP 1.2 envelope namespace. Svc is the namespace of the service's own elements, used in
    ''' both requests and replies.
    ''' </summary>
    Private Shared ReadOnly Soap As XNamespace = "http://www.w3.org/2003/05/soap-envelope"
    Private Shared ReadOnly Svc As XNamespace = "http://tempuri.org/"

    ''' <summary>Answers one request on 127.0.0.1 with pReply and hands back what was asked.</summary>
    Private Shared Function Serve(ByVal pReply As String, ByVal pCall As Func(Of String, Object)) As Tuple(Of Object, String, String, String)
        Dim lPort As Integer
        ' Listening on port 0 lets the system choose a free port. The port is read and released at
        ' once so the HttpListener can bind it.
        Dim lProbe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        lProbe.Start()
        lPort = CType(lProbe.LocalEndpoint, IPEndPoint).Port
        lProbe.Stop()
        Dim lBase As String = "http://127.0.0.1:" & lPort
        Using lListener As New HttpListener
            lListener.Prefixes.Add(lBase & "/")
            lListener.Start()
            Dim lPath As String = Nothing, lAuth As String = Nothing, lBody As String = Nothing
            ' The listener answers on a background task because pCall blocks until its reply
            ' arrives. The task writes what it received into locals that are returned once it
            ' ends.
            Dim lServer = Threading.Tasks.Task.Run(Sub()
                                                       Dim lContext = lListener.GetContext
                                                       lPath = lContext.Request.Url.AbsolutePath
                                                       lAuth = lContext.Request.Headers("Authorization")
                                                       ' The whole request body is read before the reply is
                                                       ' written, so Item4 holds the complete request.
                                                       lBody = New IO.StreamReader(lContext.Request.InputStream).ReadToEnd
                                                       Dim lBytes = Text.Encoding.UTF8.GetBytes(pReply)
                                                       lContext.Response.ContentType = "application/soap+xml"
                                                       lContext.Response.OutputStream.Write(lBytes, 0, lBytes.Length)
                                                       lContext.Response.Close()
                                                   End Sub)
            ' pCall receives the base address to point the provider at, and its return value
            ' becomes Item1.
            Dim lResult As Object = pCall(lBase)
            ' Waits up to five seconds for the server task, so the captured path, header and body
            ' are filled in before they are returned.
            lServer.Wait(5000)
            Return Tuple.Create(lResult, lPath, lAuth, lBody)
        End Using
    End Function

    Private Shared Function Envelope(ByVal pBody As XElement) As String
        ' Wraps one reply element in an Envelope and a Body of the SOAP namespace, the shape the
        ' provider parses.
        Return New XElement(Soap + "Envelope", New XElement(Soap + "Body", pBody)).ToString
    End Function

    <Fact>
    Public Sub GetLicenseNumber_SendsSoapRequestAndReadsNumber()
        Dim lReply = Envelope(New XElement(Svc + "GetNewGeorgiaLicenseNumberResponse",
                                           New XElement(Svc + "RequestCompleted", "Y"), New XElement(Svc + "NewLicenseNumber", "123456789012")))
        Dim r = Serve(lReply, Function(b) New WeaponsLicenseProvider(b, "clerk", "pw", "060").GetLicenseNumber(True))
        Assert.Equal("123456789012", r.Item1)
        ' The operation name is sent as the request path.
        Assert.Equal("/GetNewGeorgiaLicenseNumber", r.Item2)
        ' Basic authentication is user:password in Base64, built here from clerk and pw.
        Assert.Equal("Basic " & Convert.ToBase64String(Text.Encoding.ASCII.GetBytes("clerk:pw")), r.Item3)
        Dim lCall = XDocument.Parse(r.Item4).Root.Element(Soap + "Body").Element(Svc + "GetNewGeorgiaLicenseNumber")
        ' The request is expected to carry PrintCard N, the county number given to the provider,
        ' and the user name as ClientStationName.
        Assert.Equal("N", lCall.Element(Svc + "PrintCard").Value)
        Assert.Equal("060", lCall.Element(Svc + "CountyNumber").Value)
        Assert.Equal("clerk", lCall.Element(Svc + "ClientStationName").Value)
    End Sub

    <Fact>
    Public Sub GetLicenseNumber_RefusedRequest_ListsServiceErrors()
        Dim lReply = Envelope(New XElement(Svc + "GetNewGeorgiaLicenseNumberResponse",
                                           New XElement(Svc + "ServiceErrors", New XElement(Svc + "ServiceError",
                                               New XElement(Svc + "ErrorNumber", "17"), New XElement(Svc + "ErrorDescription", "Bad county"), New XElement(Svc + "ErrorRecommendation", "Check it")))))
        Dim r = Serve(lReply, Function(b) New WeaponsLicenseProvider(b, "u", "p", "999").GetLicenseNumber(False))
        ' The error text is a header line and a blank line. Then comes number: description, and on
        ' the next line a space and the recommendation, here "17: Bad county" followed by " Check
        ' it".
        Assert.Equal("Error(s) getting license number." & vbCrLf & vbCrLf & "17: Bad county" & vbCrLf & " Check it", r.Item1)
    End Sub

    <Fact>
    Public Sub SubmitApplication_SendsLicenseFieldsAndReadsConfirmation()
        Dim lData As New DataTable
        lData.Columns.Add("Field", GetType(String))
        lData.Columns.Add("Value", GetType(String))
        lData.Rows.Add("Last Name", "DOE")
        lData.Rows.Add("City, State ZIP", "TOWN, GA 30000")
        ' This row's name matches no licence field, yet the request must still be built and sent.
        lData.Rows.Add("Unknown", "ignored")
        Dim lReply = Envelope(New XElement(Svc + "SubmitGeorgiaWCLResponse",
                                           New XElement(Svc + "RequestCompleted", "Y"), New XElement(Svc + "ConfirmationNumber", "C-42")))
        Dim r = Serve(lReply, Function(b) New WeaponsLicenseProvider(b, "u", "p", "060").SubmitApplication("btnReprintLicense", lData, Nothing, Nothing, False))
        Assert.Equal("C-42", CType(r.Item1, GAWeaponsLicenseProvider.SubmitGeorgiaWCLResponse).ConfirmationNumber)
        Assert.Equal("/SubmitGeorgiaWCL", r.Item2)
        Dim lCall = XDocument.Parse(r.Item4).Root.Element(Soap + "Body").Element(Svc + "SubmitGeorgiaWCL")
        Dim lLicense = lCall.Element(Svc + "WeaponCarryLicense")
        ' For btnReprintLicense the request asks for a card (PrintCard Y) and marks the licence as
        ' a reprint (Reprint 1).
        Assert.Equal("Y", lCall.Element(Svc + "PrintCard").Value)
        Assert.Equal("1", lLicense.Element(Svc + "Reprint").Value)
        Assert.Equal("DOE", lLicense.Element(Svc + "LastName").Value)
        ' The row "City, State ZIP" fills the CityStateZip element. The provider's county number
        ' is copied into the licence as well.
        Assert.Equal("TOWN, GA 30000", lLicense.Element(Svc + "CityStateZip").Value)
        Assert.Equal("060", lLicense.Element(Svc + "CountyNumber").Value)
        ' No image is passed, so the Photo element is present but empty.
        Assert.Equal("", lCall.Element(Svc + "Photo").Value)
    End Sub

End Class
