' What the civil and traffic citation entry (013) calls of the business library beside
' CivilTraffic/: the progress of a document's download.
Namespace FENRIZA.Court.Business

    ''' <summary>How far the download of a document's file has come, in bytes.</summary>
    Public Class ProgressUpdateEventArgs
        Inherits EventArgs
        Public Property AmountRetrieved As Long
        Public Property TotalAmount As Long
    End Class

End Namespace
