Imports Court.ServiceLibrary

' A caller of 002's ServiceFactory: logs an exception with its inner exception to the error-logging
' service that App.config's FENRIZAErrorServiceUrl names, and prints the id that the service answers.
Module ServiceFactoryExample
    Sub Main()
        Try
            Try
                Throw New TimeoutException("The case database did not answer.")
            Catch inner As TimeoutException
                Throw New InvalidOperationException("Saving case 2026-CT-900001 failed.", inner)
            End Try
        Catch ex As InvalidOperationException
            Console.WriteLine("Logged error " & ServiceFactory.LogExceptionToService(ex, "2.7.0.0", "Example County"))
        End Try
    End Sub
End Module
