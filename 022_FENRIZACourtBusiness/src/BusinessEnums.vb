' The codes that the business objects store as numbers: check, docket, registry and
' finalization states.
Namespace FENRIZA.Court.Business

    Public Enum eCheckStatus
        Pending = 0
        Printed = 1
        Mailed = 2
        Cleared = 3
        Reconciled = 4
        Void = 5
        NonNativeProcessing = 6
    End Enum

    ''' <summary>Who may see a docket entry and its image (tblCaseDocket.HideCode).</summary>
    Public Enum eHideCode
        NotSet = 0
        NotUsed = NotSet
        Hidden = 1
        HideDocket = Hidden
        HiddenDocket = Hidden
        All = Hidden
        HideImage = 2
        HiddenImage = HideImage
        HiddeImage = HideImage
        ImageOnly = HideImage
        AlwaysShow = 3
        AlwaysShown = AlwaysShow
        AlwaysShowDocketAndImageOnWeb = AlwaysShow
        HideImagePartial = 4
        PartiallyHidden = HideImagePartial
        NotHidden = 5
        NoHide = NotHidden
        HideNone = NotHidden
    End Enum

    ''' <summary>What a docket does to the registry of the court (tblCaseDocket.RegistryFlag).</summary>
    Public Enum eRegistryFlag
        None = 0
        Add = 1
        DisburseFunds = 2
        RegistryTx = 3
    End Enum

    Public Enum eGarnishmentFlag
        None = 0
        Disbursed = 1
    End Enum

    Public Enum eVORStatus
        None = 0
        VORSUBMITTED = 1
        VORSERVED = 2
    End Enum

    ''' <summary>
    ''' How far a saved query (report) has come toward being final. A new one waits for its
    ''' signatures (1); once they are complete it waits to be finalized (2): the screens take 1 and 2
    ''' for a document not finalized, and the report viewer offers Finalize for either.
    ''' </summary>
    Public Enum enumFinalizeStatus
        Created = 1
        Draft = 1
        WaitingForSignature = 1
        Pending = 2
        NeedsReview = 2
        WaitingForFinalize = 2
        Finalized = 6
        eFinalized = Finalized
    End Enum

    Public Enum eActionTaken
        Other = 0
        CallJudge = 1
        SeeJudge = 2
        ConsultAttorney = 3
    End Enum

    Public Enum eDocActionMode
        Delete = 1
    End Enum

End Namespace
