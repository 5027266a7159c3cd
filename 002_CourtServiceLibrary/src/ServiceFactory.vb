' Builds an error report from an exception and optional details, sends it to a remote
' error-logging service, and returns that service's answer. One shared function fills a
' FENRIZAError with application, version, customer and error-type fields. It attaches a
' FENRIZAErrorInfo chain for the exception and each inner exception, then posts the report through
' a service client.
Imports Court.ServiceLibrary.FENRIZAErrorService

Public Class ServiceFactory
    Public Shared Function LogExceptionToService(ByVal pEx As Exception, ByVal version As String, ByVal countyName As String, _
                                                        Optional ByVal psMessage As String = "", _
                                                        Optional ByVal pErrorType As System.Diagnostics.TraceEventType = TraceEventType.Critical, _
                                                        Optional psErrorSource As String = "", _
                                                        Optional psErrorURL As String = "", _
                                                        Optional psStackTrace As String = "", _
                                                        Optional pErrorID As String = "") As [String]
        ' result is what the error-logging service answers.
        Dim result As [String] = [String].Empty

        Dim FENRIZAErr As New FENRIZAError()

        Dim FENRIZAErrInfo As New FENRIZAErrorInfo()

        ' A blank source falls back to the process command line, and a blank stack trace falls
        ' back to the current call stack, which is the stack of this call rather than of the
        ' exception.
        If psErrorSource = "" Then
            psErrorSource = Environment.CommandLine
        End If
        If psStackTrace = "" Then
            psStackTrace = Environment.StackTrace
        End If
        FENRIZAErr.ApplicationName = "Benchmark"
        FENRIZAErr.ApplicationVersion = version
        FENRIZAErr.CustomerName = countyName
        ' Stores the enum member's name, so TraceEventType.Critical is sent as "Critical".
        FENRIZAErr.ErrorType = [Enum].GetName(pErrorType.[GetType](), pErrorType)
        FENRIZAErr.ErrorID = pErrorID
        FENRIZAErr.ErrorRequest = psErrorURL

        With FENRIZAErrInfo
            If pEx IsNot Nothing Then
                ' The exception's ToString text (inner exceptions included), then CR LF, then the
                ' caller's message, which may be empty.
                .Message = pEx.ToString() + vbCr & vbLf & psMessage
            Else
                ' With no exception and an empty message, "N/A" is sent.
                .Message = IIf(psMessage <> "", psMessage, "N/A").ToString()
            End If
            .Source = psErrorSource
            .StackTrace = psStackTrace
        End With


        ' Builds one linked FENRIZAErrorInfo per inner exception, outermost first, each hung on
        ' its parent's InnerErrorInfo.
        If pEx IsNot Nothing Then
            Dim tmpParentIEI As FENRIZAErrorInfo = FENRIZAErrInfo
            Dim tmpChildIEI As FENRIZAErrorInfo = Nothing
            Dim tmpEI As Exception = pEx
            ' pEx and tmpEI advance together, so the loop stops at the innermost exception: A with
            ' inner B with inner C yields A → B → C.
            Do While pEx.InnerException IsNot Nothing
                tmpChildIEI = New Court.ServiceLibrary.FENRIZAErrorService.FENRIZAErrorInfo()
                tmpChildIEI.Message = tmpEI.InnerException.Message
                tmpChildIEI.Source = tmpEI.InnerException.Source
                tmpChildIEI.StackTrace = tmpEI.InnerException.StackTrace
                tmpParentIEI.InnerErrorInfo = tmpChildIEI
                tmpParentIEI = tmpChildIEI
                tmpChildIEI = Nothing
                tmpEI = tmpEI.InnerException
                pEx = pEx.InnerException
            Loop
        End If

        FENRIZAErr.ErrorInfo = FENRIZAErrInfo

        ' The Using block disposes the client after LogError returns, and also when it throws;
        ' that exception reaches the caller.
        Using client As New FENRIZAErrorServiceClient()
            result = client.LogError(FENRIZAErr)
        End Using

        Return result
    End Function

End Class
