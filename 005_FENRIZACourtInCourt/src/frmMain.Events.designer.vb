Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Declarations "
    Event Override As OverrideEventHandler
    Event SelectRelease As SelectReleaseEventHandler
    Event ShowAddSpecialCaseEvent As ShowAddSpecialCaseEventEventHandler
    Event ShowProcessAction As ShowProcessActionEventHandler
    Event ShowDocketLookups As ShowDocketLookupsEventHandler
    Event PrintCPA_Type As PrintCPA_TypeEventHandler
    Event PrintInCourtFormWithItems As PrintInCourtFormWithItemsEventHandler
    Event ClearAttachments As ClearAttachmentsEventHandler
    Event SendEmail As SendEmailEventHandler
    Event AddCaseToDocket As AddCaseToDocketEventHandler
    Event RemoveCaseFromDocket As RemoveCaseFromDocketEventHandler
    Event ShowCaseHistory As ShowCaseHistoryEventHandler
    Event EmailSummary As EmailSummaryEventHandler
    Event ShowAddLien As ShowAddLienEventHandler
    Event ShowCaseNotes As ShowCaseNotesEventHandler
    Event ShowCaseChargeFees As ShowCaseChargeFeesEventHandler
    Event OpenSingleCase As OpenSingleCaseEventHandler
    Event ShowPendingDocuments As ShowPendingDocumentsEventHandler
#End Region

End Class
