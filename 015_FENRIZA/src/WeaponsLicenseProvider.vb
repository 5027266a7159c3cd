' Requests new weapon carry license numbers and submits license print or reprint applications to a
' SOAP web service over HTTP POST, authenticating each call with Basic credentials. The
' constructor stores the endpoint, credentials and county code, and every request reads them.
' GetLicenseNumber and SubmitApplication each build an envelope object, serialize it as UTF-8 XML
' with a "soap" prefix, post it to a method path under the endpoint, and deserialize the reply.
' License number failures come back as readable text. Submission failures come back as Nothing.
Imports System.Drawing
Imports FENRIZA.GAWeaponsLicenseProvider

Public Class WeaponsLicenseProvider

#Region " Constructors "

    ''' <summary>
    ''' Leaves the endpoint, credentials and county code unset. The setters are private and only the
    ''' other constructor assigns them, so an instance built this way builds its URLs and
    ''' Authorization header from empty values.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Stores the service endpoint (without a trailing method name), the Basic auth user and
    ''' password, and the county code that is stamped on every request.
    ''' </summary>
    Public Sub New(ByVal wSEndpoint As String, ByVal wSUsername As String, ByVal wSPassword As String, ByVal countyCodeSetting As String)
        Endpoint = wSEndpoint
        Username = wSUsername
        Password = wSPassword
        CountyCode = countyCodeSetting
    End Sub

#End Region

    Private Property Endpoint As String
    Private Property Username As String
    Private Property Password As String
    Private Property CountyCode As String

    ''' <summary>
    ''' Returns either the new license number or a human-readable error message as a String, so
    ''' callers cannot tell success from failure by type alone. Network and serialization exceptions
    ''' propagate to the caller.
    ''' </summary>
    Public Function GetLicenseNumber(ByVal useTrainingMode As Boolean) As String

        Try
            ' Get License Number Request
            Dim requestObject As WCLGetLicenseNumberRequest = CreateGetLicenseNumberRequest(useTrainingMode)

            ' Serialize Request
            Dim namespaces As New Xml.Serialization.XmlSerializerNamespaces()
            namespaces.Add("soap", "http://www.w3.org/2003/05/soap-envelope")
            ' The "soap" prefix is bound to the SOAP 1.2 envelope namespace, which matches the
            ' application/soap+xml content type set below.
            Dim requestString As String = FENRIZA.Shared.Serialization.FENRIZAXmlSerialization.SerializeUtf8(Of WCLGetLicenseNumberRequest)(requestObject, namespaces)

            ' Create web reqest
            Dim request As Net.HttpWebRequest = TryCast(Net.HttpWebRequest.Create(Endpoint & "/GetNewGeorgiaLicenseNumber"), Net.HttpWebRequest)
            request.Method = "POST"
            ' Basic auth encodes "user:password" as ISO-8859-1 bytes and then Base64. For example,
            ' user "u" and password "p" give "u:p", which is sent as "Basic dTpw". The body itself
            ' is sent as UTF-8.
            Dim Encoding As System.Text.Encoding = System.Text.Encoding.GetEncoding("ISO-8859-1")
            Dim encoded As String = Convert.ToBase64String(Encoding.GetBytes(Username & ":" & Password))
            request.Headers.Add("Authorization", "Basic " & encoded)
            request.Accept = "application/xml"
            request.ContentType = "application/soap+xml"

            ' Write request to stream
            Dim data As Byte() = New System.Text.UTF8Encoding().GetBytes(requestString)
            ' HttpWebRequest needs ContentLength set before GetRequestStream is called. It is the
            ' UTF-8 byte count, not the character count.
            request.ContentLength = data.Length
            Dim newStream As IO.Stream = request.GetRequestStream()
            newStream.Write(data, 0, data.Length)
            newStream.Close()

            ' Get the response.
            Dim response As Net.HttpWebResponse = request.GetResponse()
            Dim responseStream As IO.Stream = response.GetResponseStream()
            Dim responseString As String = New IO.StreamReader(responseStream, System.Text.Encoding.UTF8).ReadToEnd()
            ' Closing the response releases the connection for the next call.
            response.Close()

            ' Deserialize Response
            Dim responseObject As GetNewGeorgiaLicenseNumberLResponse = Nothing
            ' A reply that does not match the response type, such as an HTML error page, falls
            ' through to the generic message below instead of throwing.
            If FENRIZA.Shared.Serialization.FENRIZAXmlSerialization.CanDeserialize(Of GetNewGeorgiaLicenseNumberLResponse)(responseString) Then
                responseObject = FENRIZA.Shared.Serialization.FENRIZAXmlSerialization.Deserialize(Of GetNewGeorgiaLicenseNumberLResponse)(responseString)

                ' A missing RequestCompleted element is the service's failure signal. In that case
                ' the ServiceErrors list is expected to describe why.
                If responseObject.RequestCompleted Is Nothing Then
                    ' Errors

                    Dim errors As String = "Error(s) getting license number."

                    For Each rError In responseObject.ServiceErrors
                        ' Each error adds a blank line, then "number: description", then a new
                        ' line with a space before the recommendation. For example, error 12 "Bad
                        ' county" with "Check code" appends CRLF CRLF "12: Bad county" CRLF "
                        ' Check code".
                        errors &= vbCrLf & vbCrLf & rError.ErrorNumber & ": " & rError.ErrorDescription & vbCrLf & " " & rError.ErrorRecommendation
                    Next

                    Return errors

                Else

                    Return responseObject.NewLicenseNumber

                End If

            Else
                ' The reply could not be read as a license number response, so only this fixed
                ' message is returned.
                Return "Error getting license number."
            End If

        Catch ex As Exception
            ' Rethrows the original exception unchanged, keeping its stack trace.
            Throw
        End Try

    End Function

#Region " License Number Gen Support "

    ''' <summary>
    ''' Builds the license number request from the stored station and county settings. The version
    ''' fields map the assembly version onto the library's version object, and training mode
    ''' controls whether a card is printed.
    ''' </summary>
    Private Function CreateGetLicenseNumberRequest(ByVal useTrainingMode As Boolean) As WCLGetLicenseNumberRequest

        Dim returnValue As New WCLGetLicenseNumberRequest
        returnValue.Body = New WCLGetLicenseNumberRequestBody
        returnValue.Body.GetNewGeorgiaLicenseNumber = New GetNewGeorgiaLicenseNumber
        returnValue.Body.GetNewGeorgiaLicenseNumber.ClientSoftwareName = "Benchmark"
        Dim fenrizaV As New FENRIZALib.fenrizaVersion
        fenrizaV.Major = My.Application.Info.Version.Major
        fenrizaV.Minor = My.Application.Info.Version.Minor
        fenrizaV.Revision = My.Application.Info.Version.Build
        fenrizaV.DBRevision = My.Application.Info.Version.Revision
        returnValue.Body.GetNewGeorgiaLicenseNumber.ClientSoftwareVersion = fenrizaV.VersionString
        ' The Basic auth username also serves as the client station name.
        returnValue.Body.GetNewGeorgiaLicenseNumber.ClientStationName = Username
        returnValue.Body.GetNewGeorgiaLicenseNumber.CountyNumber = CountyCode

        ' Training mode sends PrintCard "N" so the service does not print a physical card. Live
        ' mode sends "Y".
        If useTrainingMode Then
            returnValue.Body.GetNewGeorgiaLicenseNumber.PrintCard = "N"
        Else
            returnValue.Body.GetNewGeorgiaLicenseNumber.PrintCard = "Y"
        End If

        Return returnValue

    End Function

#End Region

    ''' <summary>
    ''' Builds the full application request, then submits it only when submitType names the print or
    ''' reprint button. Any other submitType still builds the request but sends nothing and returns
    ''' Nothing.
    ''' </summary>
    Public Function SubmitApplication(ByVal submitType As String, ByVal appData As DataTable, ByVal appImage As Image, ByVal appSig As Image, ByVal useTrainingMode As Boolean) As SubmitGeorgiaWCLResponse

        Dim submitRequest As Entities.WCLPrintReprintRequest = CreateRequest(appData, appImage, appSig)
        Dim returnValue As SubmitGeorgiaWCLResponse = Nothing

        Select Case submitType

            Case "btnPrintLicense"
                ' Reprint is "0" for a first print and "1" for a reprint. The PrintCard training
                ' rule is the same in both branches.
                submitRequest.Body.SubmitGeorgiaWCL.WeaponCarryLicense.Reprint = "0"
                If useTrainingMode Then
                    submitRequest.Body.SubmitGeorgiaWCL.PrintCard = "N"
                Else
                    submitRequest.Body.SubmitGeorgiaWCL.PrintCard = "Y"
                End If
                returnValue = SubmitToWS(submitRequest)

            Case "btnReprintLicense"
                submitRequest.Body.SubmitGeorgiaWCL.WeaponCarryLicense.Reprint = "1"
                If useTrainingMode Then
                    submitRequest.Body.SubmitGeorgiaWCL.PrintCard = "N"
                Else
                    submitRequest.Body.SubmitGeorgiaWCL.PrintCard = "Y"
                End If
                returnValue = SubmitToWS(submitRequest)

        End Select

        Return returnValue

    End Function

    ''' <summary>
    ''' Turns the field/value table and the optional photo and signature images into a print or
    ''' reprint request envelope.
    ''' </summary>
    Private Function CreateRequest(ByVal appData As DataTable, ByVal appImage As Image, ByVal appSig As Image) As Entities.WCLPrintReprintRequest

        Dim RequestObject As New Entities.WCLPrintReprintRequest
        RequestObject.Body = New Entities.WCLPrintReprintRequestEnvelopeBody

        Dim Main As New Entities.SubmitGeorgiaWCL

        Dim fenrizaV As New FENRIZALib.fenrizaVersion
        fenrizaV.Major = My.Application.Info.Version.Major
        fenrizaV.Minor = My.Application.Info.Version.Minor
        fenrizaV.Revision = My.Application.Info.Version.Build
        fenrizaV.DBRevision = My.Application.Info.Version.Revision
        Main.ClientSoftwareName = "Benchmark"
        Main.ClientSoftwareVersion = fenrizaV.VersionString
        Main.ClientStationName = Username

        ' Add Weapon Carry License node
        Dim WeaponCarryLicense As New Entities.SubmitGeorgiaWCLWeaponCarryLicense
        ' Process LP Passed DataTable for individual field values
        For Each row As DataRow In appData.Rows
            ' Each row must have string columns named "Field" and "Value". A DBNull value reads as
            ' Nothing.
            Dim fieldName As String = row.Field(Of String)("Field")
            Dim fieldValue As String = row.Field(Of String)("Value")
            ' Unrecognized field names are ignored. If a field name appears more than once, the
            ' last row wins.
            Select Case fieldName
                Case "License Number"
                    WeaponCarryLicense.LicenseNumber = fieldValue
                Case "First Name"
                    WeaponCarryLicense.FirstName = fieldValue
                Case "Middle Name"
                    WeaponCarryLicense.MiddleName = fieldValue
                Case "Last Name"
                    WeaponCarryLicense.LastName = fieldValue
                Case "Date of Birth"
                    WeaponCarryLicense.DateOfBirth = fieldValue
                Case "Gender"
                    WeaponCarryLicense.Sex = fieldValue
                Case "Height"
                    WeaponCarryLicense.Height = fieldValue
                Case "Weight"
                    WeaponCarryLicense.Weight = fieldValue
                Case "Eye Color"
                    WeaponCarryLicense.EyeColor = fieldValue
                Case "Street Address"
                    WeaponCarryLicense.StreetAddress = fieldValue
                Case "City, State ZIP"
                    WeaponCarryLicense.CityStateZip = fieldValue
                Case "License Issue Date"
                    WeaponCarryLicense.IssueDate = fieldValue
                Case "License Expiration Date"
                    WeaponCarryLicense.ExpirationDate = fieldValue
                Case Else
            End Select
        Next

        ' The county always comes from the constructor setting, because the table loop has no case
        ' for it.
        WeaponCarryLicense.CountyNumber = CountyCode

        ' Add node to Main
        Main.WeaponCarryLicense = WeaponCarryLicense

        ' Add Signature node
        If appSig IsNot Nothing Then
            ' Images are re-encoded as JPEG whatever their source format, then sent as Base64 text
            ' inside the XML.
            Using ms As New IO.MemoryStream()
                appSig.Save(ms, Drawing.Imaging.ImageFormat.Jpeg)
                Dim byteArray() As Byte = ms.ToArray
                Dim encSig As String = Convert.ToBase64String(byteArray)
                Main.Signature = encSig
            End Using
        Else
            ' A missing signature or photo is sent as an empty element rather than left out.
            Main.Signature = ""
        End If

        ' Add Photo node
        If appImage IsNot Nothing Then
            Using ms2 As New IO.MemoryStream()
                appImage.Save(ms2, Drawing.Imaging.ImageFormat.Jpeg)
                Dim byteArray2() As Byte = ms2.ToArray
                Dim encPhoto As String = Convert.ToBase64String(byteArray2)
                Main.Photo = encPhoto
            End Using
        Else
            Main.Photo = ""
        End If

        RequestObject.Body.SubmitGeorgiaWCL = Main

        Return RequestObject

    End Function

    ''' <summary>
    ''' Posts the print or reprint envelope to the SubmitGeorgiaWCL method, using the same auth and
    ''' encoding steps as GetLicenseNumber. It returns the parsed response, or Nothing when the
    ''' reply does not match the response type.
    ''' </summary>
    Private Function SubmitToWS(requestObject As Entities.WCLPrintReprintRequest) As SubmitGeorgiaWCLResponse

        Try
            ' Serialize Request
            Dim namespaces As New Xml.Serialization.XmlSerializerNamespaces()
            namespaces.Add("soap", "http://www.w3.org/2003/05/soap-envelope")
            Dim requestString As String = FENRIZA.Shared.Serialization.FENRIZAXmlSerialization.SerializeUtf8(Of Entities.WCLPrintReprintRequest)(requestObject, namespaces)

            ' Create web request
            Dim request As Net.HttpWebRequest = TryCast(Net.HttpWebRequest.Create(Endpoint & "/SubmitGeorgiaWCL"), Net.HttpWebRequest)
            request.Method = "POST"
            ' Credentials are encoded exactly as in GetLicenseNumber, ISO-8859-1 then Base64.
            Dim Encoding As System.Text.Encoding = System.Text.Encoding.GetEncoding("ISO-8859-1")
            Dim encoded As String = Convert.ToBase64String(Encoding.GetBytes(Username & ":" & Password))
            request.Headers.Add("Authorization", "Basic " & encoded)
            request.Accept = "application/xml"
            request.ContentType = "application/soap+xml"

            ' Write request to stream
            Dim data As Byte() = New System.Text.UTF8Encoding().GetBytes(requestString)
            request.ContentLength = data.Length
            Dim newStream As IO.Stream = request.GetRequestStream()
            newStream.Write(data, 0, data.Length)
            newStream.Close()

            ' Get the response.
            Dim response As Net.HttpWebResponse = request.GetResponse()
            Dim responseStream As IO.Stream = response.GetResponseStream()
            Dim responseString As String = New IO.StreamReader(responseStream, System.Text.Encoding.UTF8).ReadToEnd()
            ' Closing the response releases the connection for the next call.
            response.Close()
            ' Every apostrophe in the reply, including any inside text values, becomes a double
            ' quote before parsing.
            responseString = responseString.Replace("'", Chr(34))

            ' Deserialize Response
            Dim responseObject = FENRIZA.Shared.Serialization.FENRIZAXmlSerialization.Deserialize(Of SubmitGeorgiaWCLResponse)(responseString)
            ' Only a reply that matches SubmitGeorgiaWCLResponse is returned. A non-matching reply
            ' yields Nothing, which SubmitApplication passes on to its caller.
            If FENRIZA.Shared.Serialization.FENRIZAXmlSerialization.CanDeserialize(Of SubmitGeorgiaWCLResponse)(responseString) Then
                Return FENRIZA.Shared.Serialization.FENRIZAXmlSerialization.Deserialize(Of SubmitGeorgiaWCLResponse)(responseString)
            Else
                Return Nothing
            End If

        Catch ex As Exception
            ' Rethrows unchanged, so HTTP errors such as a 401 from a bad password reach the
            ' caller as WebException.
            Throw
        End Try

    End Function

End Class
