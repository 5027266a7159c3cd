Imports System.Configuration
Imports System.Runtime.Serialization
Imports System.ServiceModel

Namespace FENRIZAErrorService

    ''' <summary>
    ''' One error as the error-logging service takes it.
    ''' </summary>
    <DataContract(Name:="FENRIZAError", [Namespace]:="http://schemas.datacontract.org/2004/07/FENRIZAErrorService")>
    Public Class FENRIZAError
        <DataMember()> Public Property ApplicationName As String
        <DataMember()> Public Property ApplicationVersion As String
        <DataMember()> Public Property CustomerName As String
        <DataMember()> Public Property ErrorID As String
        <DataMember()> Public Property ErrorInfo As FENRIZAErrorInfo
        <DataMember()> Public Property ErrorRequest As String
        <DataMember()> Public Property ErrorType As String
    End Class

    ''' <summary>
    ''' An exception's message, source and stack, with its inner exception hung on InnerErrorInfo.
    ''' </summary>
    <DataContract(Name:="FENRIZAErrorInfo", [Namespace]:="http://schemas.datacontract.org/2004/07/FENRIZAErrorService")>
    Public Class FENRIZAErrorInfo
        <DataMember()> Public Property InnerErrorInfo As FENRIZAErrorInfo
        <DataMember()> Public Property Message As String
        <DataMember()> Public Property Source As String
        <DataMember()> Public Property StackTrace As String
    End Class

    <ServiceContract([Namespace]:="http://tempuri.org/", ConfigurationName:="FENRIZAErrorService.IFENRIZAErrorService")>
    Public Interface IFENRIZAErrorService
        <OperationContract()> Function LogError(ByVal pError As FENRIZAError) As String
    End Interface

    ''' <summary>
    ''' SOAP client of the error-logging service. Its address is the appSetting
    ''' FENRIZAErrorServiceUrl of the program's config file.
    ''' </summary>
    Public Class FENRIZAErrorServiceClient
        Inherits ClientBase(Of IFENRIZAErrorService)
        Implements IFENRIZAErrorService

        Public Sub New()
            MyBase.New(New BasicHttpBinding(), New EndpointAddress(If(ConfigurationManager.AppSettings("FENRIZAErrorServiceUrl"), "http://127.0.0.1:8730/FENRIZAErrorService.svc")))
        End Sub

        Public Function LogError(ByVal pError As FENRIZAError) As String Implements IFENRIZAErrorService.LogError
            Return Channel.LogError(pError)
        End Function
    End Class

End Namespace
