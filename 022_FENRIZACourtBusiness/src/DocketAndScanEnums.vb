' The stored codes that 010's docket, scan, retention and restitution screens name, for the
' integer columns of cCaseDocket, cDocument and the image viewer.
Namespace FENRIZA.Court.Business

    ''' <summary>cCaseDocket.DocketIcon: 5 marks a docket whose uploaded document needs no icon refresh.</summary>
    Public Enum eDocketIcon
        NoDocketIconUploadedDocument = 5
    End Enum

    ''' <summary>cCaseDocket.DocketIcon of an e-recorded docket.</summary>
    Public Enum eImageStatus
        Erecord = 4
    End Enum

    ''' <summary>RedactStatus of a docket or page: 1 is fully redacted.</summary>
    Public Enum eRedactState
        Redacted = 1
    End Enum

    ''' <summary>cCaseDocket.ActionTaken: 0 is no action taken yet.</summary>
    Public Enum eDocketActionTaken
        None = 0
    End Enum

    Public Enum enumActionTakenType
        Yes = 1
    End Enum

    ''' <summary>cCaseDocket.DocumentAction when sent to the judge: 1 is review, 2 a signature on paper.</summary>
    Public Enum eDocumentAction
        SignOnPaper = 2
    End Enum

    ''' <summary>The scan's action mode (ucImage.eActionMode) that e-records: a new document.</summary>
    Public Enum eScanMode
        eRecord = 1
    End Enum

    ''' <summary>cDocument.BatchMode of a page inserted or added to a scan batch by hand.</summary>
    Public Enum eCourtDocumentBatchMode
        Insert = 1
    End Enum

    Public Enum BatchMode
        Add = 1
    End Enum

    ''' <summary>The image viewer's DocumentSequence: single-page TIFF documents are sequence 1.</summary>
    Public Enum enumDocumentSequence
        SinglePageTiff = 1
    End Enum

    ''' <summary>The SpecialUseCode of a court type's fee (tblCourtTypeFee).</summary>
    Public Enum AccountCodeType
        Restitution
    End Enum

End Namespace
