''' <summary>
''' A serializable list of batch summaries that adds nothing to List(Of cBatchSummary) beyond a
''' parameterless constructor calling the base one.
''' </summary>
<Serializable()> _
Public Class cSummarys
    Inherits List(Of CitationScanTransmitter.Core.cBatchSummary)

#Region "  Variables  "
#End Region

#Region "  Constructors/Destructors  "

    Public Sub New()
        MyBase.New()
    End Sub

#Region "  Methods  "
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

#End Region

#End Region

End Class
