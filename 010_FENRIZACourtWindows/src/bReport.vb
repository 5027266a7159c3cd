' Chooses the report class for a query: a query with WordForm set gets a cWordReport, any other
' gets a cReport, and both are returned as IReport. The three overloads differ only in which extra
' arguments they pass on.
Imports CourtConstants
Imports FENRIZA.Court
Imports FENRIZA.Court.Business
Public NotInheritable Class bReport
    Private Sub New()

    End Sub

    Public Shared Function CreateReport(ByVal pcQuery As cQuery) As IReport


        If pcQuery.WordForm = True Then
            Return New cWordReport(pcQuery)

        Else

            Return New cReport(pcQuery)

        End If


    End Function

    Public Shared Function CreateReport(ByVal pcQuery As cQuery, ByVal pQSH As cQuerySaveHeader) As IReport


        If pcQuery.WordForm = True Then
            Return New cWordReport(pcQuery)

        Else

            Return New cReport(pcQuery, Nothing, pquerysaveheader:=pQSH)

        End If


    End Function
    Public Shared Function CreateReport(ByVal pcQuery As cQuery, ByVal pDestinationObject As SharedRemoting.FENRIZABaseClassItem, Optional activeProcess As cCaseProcessAction = Nothing, Optional pQuerySaveHeader As cQuerySaveHeader = Nothing) As IReport


        If pcQuery.WordForm = True Then
            ' In this overload, activeProcess goes only to the Word report and pQuerySaveHeader
            ' goes only to cReport; both default to Nothing.
            Return New cWordReport(pcQuery, pDestinationObject, activeProcess:=activeProcess)

        Else

            Return New cReport(pcQuery, pDestinationObject, pQuerySaveHeader:=pQuerySaveHeader)

        End If


    End Function
End Class
