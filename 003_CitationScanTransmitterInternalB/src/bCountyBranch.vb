' Loads the county branch list. It opens a data-layer object on the full connection string from
' CSTModule.Database and returns that object's result. The private constructor leaves this shared
' method as the class's only entry point.
Imports CitationScanTransmitter.Core

Public NotInheritable Class bCountyBranch

#Region "  Variables  "
#End Region

#Region "  Constructors/Disposal  "

    Private Sub New()

    End Sub
#End Region

#Region "  Begin Methods  "

#Region "  File System  "
#End Region

#Region "  Log File  "
#End Region

#Region "  Conversion  "
#End Region

#Region "  Printing  "
#End Region

#Region "  Reporting  "
#End Region

#Region "  Scanning  "
#End Region

#Region "  Data  "

    Public Shared Function GetCountyBranches() As cCountyBranches

        Using db As CitationScanTransmitter.Data.dCountyBranch = New CitationScanTransmitter.Data.dCountyBranch(CSTModule.Database.GetConnectionStringFull())
            Return db.GetCountyBranches()
        End Using

    End Function

#End Region

#End Region

End Class
