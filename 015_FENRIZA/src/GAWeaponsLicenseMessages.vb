' The SOAP 1.2 messages of the state weapons carry license service that WeaponsLicenseProvider
' builds and reads (missing from the first commit, written from WeaponsLicenseProvider and its
' callers). Each message is a whole envelope; the replies give their results straight from
' the envelope (RequestCompleted, NewLicenseNumber, ConfirmationNumber, ServiceErrors).
Imports System.Xml.Serialization

Namespace GAWeaponsLicenseProvider

    ''' <summary>
    ''' Namespaces used by the attributes below. Every Envelope and its Body are in the SOAP 1.2
    ''' envelope namespace, and the operation element inside Body is in the service namespace.
    ''' Changing either constant changes both what is sent and which reply elements are matched.
    ''' </summary>
    Friend Module WCLNamespaces
        Public Const Soap As String = "http://www.w3.org/2003/05/soap-envelope"
        Public Const Service As String = "http://tempuri.org/"
    End Module

#Region " License number "

    ''' <summary>
    ''' Serializes as a SOAP Envelope whose only child is Body. The caller must set Body and its
    ''' operation element before serializing; a Body left as Nothing is left out of the XML rather
    ''' than written empty.
    ''' </summary>
    <XmlRoot("Envelope", Namespace:=Soap)>
    Public Class WCLGetLicenseNumberRequest
        <XmlElement(Namespace:=Soap)>
        Public Property Body As WCLGetLicenseNumberRequestBody
    End Class

    Public Class WCLGetLicenseNumberRequestBody
        <XmlElement(Namespace:=Service)>
        Public Property GetNewGeorgiaLicenseNumber As GetNewGeorgiaLicenseNumber
    End Class

    ''' <summary>
    ''' Every field is a string, so the caller formats the county number and flags as the service
    ''' expects; nothing here checks them.
    ''' </summary>
    Public Class GetNewGeorgiaLicenseNumber
        Public Property ClientSoftwareName As String
        Public Property ClientSoftwareVersion As String
        Public Property ClientStationName As String
        Public Property CountyNumber As String
        ''' <summary>"Y" to print the card, "N" (training mode) not to.</summary>
        Public Property PrintCard As String
    End Class

    <XmlRoot("Envelope", Namespace:=Soap)>
    Public Class GetNewGeorgiaLicenseNumberLResponse
        <XmlElement(Namespace:=Soap)>
        Public Property Body As GetNewGeorgiaLicenseNumberResponseBody

        ''' <summary>Set when the service completed the request; Nothing when it refused it.</summary>
        <XmlIgnore()>
        Public ReadOnly Property RequestCompleted As String
            Get
                ' The null-conditional chain returns Nothing instead of throwing when the reply
                ' has no Body or no result element, so a reply without them reads as not
                ' completed.
                Return Body?.Result?.RequestCompleted
            End Get
        End Property

        <XmlIgnore()>
        Public ReadOnly Property NewLicenseNumber As String
            Get
                Return Body?.Result?.NewLicenseNumber
            End Get
        End Property

        <XmlIgnore()>
        Public ReadOnly Property ServiceErrors As List(Of SubmitGeorgiaWCLResponseError)
            Get
                ' When the reply sends no errors, each read builds a new empty list, so callers
                ' can count or loop without a null check, but items added to that list are not
                ' kept.
                Return If(Body?.Result?.ServiceErrors, New List(Of SubmitGeorgiaWCLResponseError))
            End Get
        End Property
    End Class

    Public Class GetNewGeorgiaLicenseNumberResponseBody
        ''' <summary>
        ''' The element name differs from the property name, so the response element is matched by
        ''' this name in the service namespace. If the name does not match, the element is skipped
        ''' and Result stays Nothing with no error raised.
        ''' </summary>
        <XmlElement("GetNewGeorgiaLicenseNumberResponse", Namespace:=Service)>
        Public Property Result As GetNewGeorgiaLicenseNumberResult
    End Class

    Public Class GetNewGeorgiaLicenseNumberResult
        Public Property RequestCompleted As String
        Public Property NewLicenseNumber As String
        ''' <summary>
        ''' The errors arrive inside a ServiceErrors element with one ServiceError child for each
        ''' error; XmlArrayItem names those children.
        ''' </summary>
        <XmlArrayItem("ServiceError")>
        Public Property ServiceErrors As List(Of SubmitGeorgiaWCLResponseError)
    End Class

#End Region

#Region " Print and reprint "

    ''' <summary>
    ''' The reply to a print or reprint request. It is read the same way as the license number
    ''' reply, with ConfirmationNumber in place of the new license number.
    ''' </summary>
    <XmlRoot("Envelope", Namespace:=Soap)>
    Public Class SubmitGeorgiaWCLResponse
        <XmlElement(Namespace:=Soap)>
        Public Property Body As SubmitGeorgiaWCLResponseBody

        <XmlIgnore()>
        Public ReadOnly Property RequestCompleted As String
            Get
                Return Body?.Result?.RequestCompleted
            End Get
        End Property

        <XmlIgnore()>
        Public ReadOnly Property ConfirmationNumber As String
            Get
                Return Body?.Result?.ConfirmationNumber
            End Get
        End Property

        <XmlIgnore()>
        Public ReadOnly Property ServiceErrors As List(Of SubmitGeorgiaWCLResponseError)
            Get
                Return If(Body?.Result?.ServiceErrors, New List(Of SubmitGeorgiaWCLResponseError))
            End Get
        End Property
    End Class

    Public Class SubmitGeorgiaWCLResponseBody
        ''' <summary>
        ''' As with the license number reply, a different response element name here would leave
        ''' Result as Nothing without an error.
        ''' </summary>
        <XmlElement("SubmitGeorgiaWCLResponse", Namespace:=Service)>
        Public Property Result As SubmitGeorgiaWCLResult
    End Class

    Public Class SubmitGeorgiaWCLResult
        Public Property RequestCompleted As String
        Public Property ConfirmationNumber As String
        <XmlArrayItem("ServiceError")>
        Public Property ServiceErrors As List(Of SubmitGeorgiaWCLResponseError)
    End Class

    ''' <summary>An error the service reports, with what it recommends.</summary>
    Public Class SubmitGeorgiaWCLResponseError
        ''' <summary>
        ''' Number, description and recommendation are kept as the text the service sent, with no
        ''' parsing.
        ''' </summary>
        Public Property ErrorNumber As String
        Public Property ErrorDescription As String
        Public Property ErrorRecommendation As String
    End Class

#End Region

End Namespace

Namespace GAWeaponsLicenseProvider.Entities

    ''' <summary>
    ''' This type is in the Entities namespace but still uses the Soap and Service constants from
    ''' the module in the enclosing namespace, so both requests share one pair of namespaces.
    ''' </summary>
    <XmlRoot("Envelope", Namespace:=Soap)>
    Public Class WCLPrintReprintRequest
        <XmlElement(Namespace:=Soap)>
        Public Property Body As WCLPrintReprintRequestEnvelopeBody
    End Class

    Public Class WCLPrintReprintRequestEnvelopeBody
        <XmlElement(Namespace:=Service)>
        Public Property SubmitGeorgiaWCL As SubmitGeorgiaWCL
    End Class

    Public Class SubmitGeorgiaWCL
        Public Property ClientSoftwareName As String
        Public Property ClientSoftwareVersion As String
        Public Property ClientStationName As String
        Public Property PrintCard As String
        Public Property WeaponCarryLicense As SubmitGeorgiaWCLWeaponCarryLicense
        ''' <summary>The signature as base64 JPEG; empty when there is none.</summary>
        Public Property Signature As String
        ''' <summary>The photo as base64 JPEG; empty when there is none.</summary>
        Public Property Photo As String
    End Class

    Public Class SubmitGeorgiaWCLWeaponCarryLicense
        Public Property LicenseNumber As String
        Public Property FirstName As String
        Public Property MiddleName As String
        Public Property LastName As String
        ''' <summary>
        ''' Dates are strings here, so the caller chooses their format and nothing checks it.
        ''' </summary>
        Public Property DateOfBirth As String
        Public Property Sex As String
        Public Property Height As String
        Public Property Weight As String
        Public Property EyeColor As String
        Public Property StreetAddress As String
        Public Property CityStateZip As String
        Public Property IssueDate As String
        Public Property ExpirationDate As String
        Public Property CountyNumber As String
        ''' <summary>"0" for a first print, "1" for a reprint.</summary>
        Public Property Reprint As String
    End Class

End Namespace
