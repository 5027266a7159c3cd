' Fetches party lists from the data layer filtered by a type code: agencies with "AGCY" and
' officers with "OFF". Each call opens and disposes its own data object on the connection string
' from CSTModule.Database.
Imports CitationScanTransmitter.Core

Public NotInheritable Class bParty

#Region "  Constructors/Destructors  "

    Private Sub New()

    End Sub

#End Region

#Region "  Methods  "

    Public Shared Function GetAgents() As cPartys

        Using db As CitationScanTransmitter.Data.dParty = New CitationScanTransmitter.Data.dParty(CSTModule.Database.GetConnectionStringFull())
            Return db.GetPartiesByType("AGCY")
        End Using

    End Function

    Public Shared Function GetOfficers() As cPartys

        Using db As CitationScanTransmitter.Data.dParty = New CitationScanTransmitter.Data.dParty(CSTModule.Database.GetConnectionStringFull())
            Return db.GetPartiesByType("OFF")
        End Using

    End Function

#End Region

End Class
