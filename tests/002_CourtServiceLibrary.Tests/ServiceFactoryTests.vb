' Logs exceptions through ServiceFactory.LogExceptionToService and checks what the error service
' stored. It fetches the service's list of logged errors as XML and picks the one entry whose
' LoggedID attribute equals the id the call returned. Every element is read in the data-contract
' namespace Ns. Each inner exception appears as an InnerErrorInfo nested inside the one for its
' outer exception.
Imports System.Xml.Linq
Imports Court.ServiceLibrary
Imports Xunit

' Runs against the error-logging stand-in of stubs/CourtWebServices on 127.0.0.1:8730 (.ci/run starts it).
Public Class ServiceFactoryTests
    Private Shared ReadOnly Ns As XNamespace = "http://schemas.datacontract.org/2004/07/FENRIZAErrorService"

    Private Shared Function LoggedError(ByVal id As String) As XElement
        Dim xml = New Net.WebClient().DownloadString("http://127.0.0.1:8730/FENRIZAErrorService.svc/errors")
        Return XElement.Parse(xml).Elements().Single(Function(e) CStr(e.Attribute("LoggedID")) = id)
    End Function

    <Fact>
    Public Sub AnExceptionIsLoggedWithItsChainOfInnerExceptions()
        Dim ex As New InvalidOperationException("outer", New ArgumentException("middle", New TimeoutException("inner")))
        Dim id = ServiceFactory.LogExceptionToService(ex, "2.7", "Test County", "while saving", TraceEventType.Error, "src", "url", "stack", "E-1")

        Dim logged = LoggedError(id)
        Assert.Equal("Test County", logged.Element(Ns + "CustomerName").Value)
        Assert.Equal("Error", logged.Element(Ns + "ErrorType").Value)
        Dim info = logged.Element(Ns + "ErrorInfo")
        Assert.Contains("outer", info.Element(Ns + "Message").Value)
        ' The message holds the outer exception's text and ends with the extra text passed in.
        Assert.EndsWith("while saving", info.Element(Ns + "Message").Value)
        Dim middle = info.Element(Ns + "InnerErrorInfo")
        Assert.Equal("middle", middle.Element(Ns + "Message").Value)
        Dim inner = middle.Element(Ns + "InnerErrorInfo")
        Assert.Equal("inner", inner.Element(Ns + "Message").Value)
        ' The chain ends with an empty InnerErrorInfo below the innermost exception.
        Assert.True(inner.Element(Ns + "InnerErrorInfo").IsEmpty)
    End Sub

    <Fact>
    Public Sub AMessageWithoutAnExceptionTakesTheDefaults()
        Dim id = ServiceFactory.LogExceptionToService(Nothing, "2.7", "Test County")
        Dim info = LoggedError(id).Element(Ns + "ErrorInfo")
        ' With no exception, the message is "N/A" and the source is the process's command line.
        Assert.Equal("N/A", info.Element(Ns + "Message").Value)
        Assert.Equal(Environment.CommandLine, info.Element(Ns + "Source").Value)
    End Sub
End Class
