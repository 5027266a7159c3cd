' Decides which list actions on the case-information form are shown for the query program that
' produced the current list. A single method lowercases the program key and makes two settings
' that depend on it before the branch. It then picks one Select Case arm that turns each named
' list action on or off through SetVisibiltyInListActions. Finally it sets the pending-document
' buttons and ToolStripLabel1 depending on whether the key is the attorney-registration one. Every
' arm other than the two that call helper methods writes an explicit True or False for each entry
' in the same roster of action names, so for those entries the result does not depend on which
' program was shown before. The payment amount argument is read only by the transaction-posting
' arm, where it is formatted into a label.
Imports C1.Win.C1FlexGrid.Classic
Imports System.Resources
Imports FENRIZA.Controls
Imports Infragistics
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinSchedule
Imports Infragistics.Win
Imports FENRIZA.DradaNo
Imports FENRIZA.Core
Imports CourtConstants

Partial Public Class frmCaseInformation
    Inherits FENRIZA.DradaNo.FENRIZAForm

    ''' <summary>
    ''' The key must not be Nothing, because ToLower is called on it before any branch and would
    ''' throw. Matching uses the lowercased key, so "PostTransactionsInList" and
    ''' "posttransactionsinlist" take the same arm. An empty or unknown key falls to Case Else.
    ''' Order matters: the two steps before the Select run first, so an arm can overwrite them, as
    ''' the TCATS arm does with the remove menu. The closing If runs last, so it decides the
    ''' pending-document buttons whatever the arm did.
    ''' </summary>
    Private Sub SetToolVisibilityForQueryProgramControl(ByVal queryProgramControl As String, ByVal paymentAmount As Decimal)
        ' Every other program gives the remove-from-TCATS menu back the court type's setting,
        ' which the resend button carries; the case's flags decide the TCATS labels. The
        ' pending-email buttons are hidden for every program other than the one that shows them.
        If queryProgramControl.ToLower <> "sendcitationstotcats" Then mnuRemoveFromTCATS.Visible = btnResendToTCATS.Available
        ' Both pending-email actions are hidden up front for any key but pendingemails. The
        ' pendingemails arm is the only place they are turned back on, so no other arm needs to
        ' mention them. Each call passes the control's Name rather than a typed-out string.
        If queryProgramControl.ToLower <> "pendingemails" Then
            SetVisibiltyInListActions(btnSendPendingEmail.Name, False)
            SetVisibiltyInListActions(btnCancelPendingEmail.Name, False)
        End If
        ' ToLower is evaluated again here and in the closing If. Every Case label is written in
        ' lower case; a label containing a capital letter could never match and its key would fall
        ' to Case Else.
        Select Case queryProgramControl.ToLower
            ' For this key the roster is left to SetToolVisibility_D6CasesInList. This method sets
            ' none of the roster entries itself here; only the steps before the Select and the
            ' closing If apply.
            Case "d6casesinlist"
                SetToolVisibility_D6CasesInList()
            ' As with the previous key, the roster is left to
            ' SetToolVisibility_FailedToCompleteSchool, and only the surrounding steps of this
            ' method apply.
            Case "failedtocompleteschool"
                SetToolVisibility_FailedToCompleteSchool()
            ' TCATS-sending program: the two citation-sending pairs and the un-approve pair are
            ' shown and everything else in the roster is hidden. The remove-from-TCATS menu and
            ' both TCATS flag labels are also made visible.
            Case "sendcitationstotcats"
                ' Each full arm gives every roster entry an explicit value. A new list action
                ' added to the roster needs a line in every arm, or it keeps whatever visibility
                ' an earlier call left it with whenever that arm runs.
                SetVisibiltyInListActions("btnD6CasesInList", False)
                SetVisibiltyInListActions("btnD6CasesInList2", False)
                SetVisibiltyInListActions("btnFailedToCompleteSchool", False)
                SetVisibiltyInListActions("btnFailedToCompleteSchool2", False)
                SetVisibiltyInListActions("btnSendCitationsToTCATS", True)
                SetVisibiltyInListActions("btnSendCitationsToTCATS2", True)
                ' Both the send-all and the send-selected citation pairs are shown together in
                ' this arm, and neither appears in any other arm of this method.
                SetVisibiltyInListActions("btnSendSelectedCitationsToTCATS", True)
                SetVisibiltyInListActions("btnSendSelectedCitationsToTCATS2", True)
                SetVisibiltyInListActions("btnUnApproveSelectedCitations", True)
                SetVisibiltyInListActions("btnUnApproveSelectedCitations2", True)
                SetVisibiltyInListActions("btnCreatePaymentPlan", False)
                SetVisibiltyInListActions("btnCreatePaymentPlan2", False)
                SetVisibiltyInListActions("btnSendAllToCollections", False)
                SetVisibiltyInListActions("btnSendAllToCollections2", False)
                SetVisibiltyInListActions("btnPostTransactionsInList", False)
                SetVisibiltyInListActions("btnPostTransactionsInList2", False)
                SetVisibiltyInListActions("btnAutoPostTransactionsInList", False)
                SetVisibiltyInListActions("btnAutoPostTransactionsInList2", False)
                SetVisibiltyInListActions("btnOpenTransaction", False)
                SetVisibiltyInListActions("btnOpenTransaction2", False)
                SetVisibiltyInListActions("btnReapplyToCase", False)
                SetVisibiltyInListActions("btnReapplyToCase2", False)
                ' This entry has no btn prefix and no twin ending in 2, unlike most of the roster.
                ' The literal is repeated in every full arm, so renaming the action means updating
                ' it in each one.
                SetVisibiltyInListActions("ImportPaymentAmount", False)
                ' Overrides the Available-based value that other keys get before the Select, since
                ' this key skipped that line.
                mnuRemoveFromTCATS.Visible = True
                ' Both flag labels are set only here, and only to True. No other arm or step in
                ' this method hides them, so when another program is shown they keep whatever
                ' state an earlier call or other code left.
                lblTCATSFlags.Visible = True
                lblTCATSFlags2.Visible = True
                ' The officer-schedule and statute-fee entries are single names with no twin, like
                ' the payment amount entry above.
                SetVisibiltyInListActions("btnImportOfficerSchedule", False)
                SetVisibiltyInListActions("btnAddStatuteFees", False)
                SetVisibiltyInListActions("btnCompleteVORRequests", False)
                SetVisibiltyInListActions("btnCompleteVORRequests2", False)
                SetVisibiltyInListActions("btnAcceptRegistration", False)
                SetVisibiltyInListActions("btnAcceptRegistration2", False)
                SetVisibiltyInListActions("btnRejectRegistration", False)
                SetVisibiltyInListActions("btnRejectRegistration2", False)
            ' Overdue-compliance program: only the send-all-to-collections pair is shown, and
            ' every other roster entry is hidden.
            Case "overduecompliances"
                SetVisibiltyInListActions("btnD6CasesInList", False)
                SetVisibiltyInListActions("btnD6CasesInList2", False)
                SetVisibiltyInListActions("btnFailedToCompleteSchool", False)
                SetVisibiltyInListActions("btnFailedToCompleteSchool2", False)
                SetVisibiltyInListActions("btnSendCitationsToTCATS", False)
                SetVisibiltyInListActions("btnSendCitationsToTCATS2", False)
                SetVisibiltyInListActions("btnSendSelectedCitationsToTCATS", False)
                SetVisibiltyInListActions("btnSendSelectedCitationsToTCATS2", False)
                SetVisibiltyInListActions("btnUnApproveSelectedCitations", False)
                SetVisibiltyInListActions("btnUnApproveSelectedCitations2", False)
                SetVisibiltyInListActions("btnCreatePaymentPlan", False)
                SetVisibiltyInListActions("btnCreatePaymentPlan2", False)
                SetVisibiltyInListActions("btnSendAllToCollections", True)
                SetVisibiltyInListActions("btnSendAllToCollections2", True)
                SetVisibiltyInListActions("btnPostTransactionsInList", False)
                SetVisibiltyInListActions("btnPostTransactionsInList2", False)
                SetVisibiltyInListActions("btnAutoPostTransactionsInList", False)
                SetVisibiltyInListActions("btnAutoPostTransactionsInList2", False)
                SetVisibiltyInListActions("btnOpenTransaction", False)
                SetVisibiltyInListActions("btnOpenTransaction2", False)
                SetVisibiltyInListActions("btnReapplyToCase", False)
                SetVisibiltyInListActions("btnReapplyToCase2", False)
                ' This arm does not touch lblImportPaymentAmount, so the label keeps the state an
                ' earlier call gave it.
                SetVisibiltyInListActions("ImportPaymentAmount", False)
                SetVisibiltyInListActions("btnImportOfficerSchedule", False)
                SetVisibiltyInListActions("btnAddStatuteFees", False)
                SetVisibiltyInListActions("btnCompleteVORRequests", False)
                SetVisibiltyInListActions("btnCompleteVORRequests2", False)
                SetVisibiltyInListActions("btnAcceptRegistration", False)
                SetVisibiltyInListActions("btnAcceptRegistration2", False)
                SetVisibiltyInListActions("btnRejectRegistration", False)
                SetVisibiltyInListActions("btnRejectRegistration2", False)
            ' Services-export program: every roster entry is hidden. The outcome matches Case Else
            ' but is written out explicitly for this key.
            Case "scservicesexport"
                SetVisibiltyInListActions("btnD6CasesInList", False)
                SetVisibiltyInListActions("btnD6CasesInList2", False)
                SetVisibiltyInListActions("btnFailedToCompleteSchool", False)
                SetVisibiltyInListActions("btnFailedToCompleteSchool2", False)
                SetVisibiltyInListActions("btnSendCitationsToTCATS", False)
                SetVisibiltyInListActions("btnSendCitationsToTCATS2", False)
                SetVisibiltyInListActions("btnSendSelectedCitationsToTCATS", False)
                SetVisibiltyInListActions("btnSendSelectedCitationsToTCATS2", False)
                SetVisibiltyInListActions("btnUnApproveSelectedCitations", False)
                SetVisibiltyInListActions("btnUnApproveSelectedCitations2", False)
                SetVisibiltyInListActions("btnCreatePaymentPlan", False)
                SetVisibiltyInListActions("btnCreatePaymentPlan2", False)
                SetVisibiltyInListActions("btnSendAllToCollections", False)
                SetVisibiltyInListActions("btnSendAllToCollections2", False)
                SetVisibiltyInListActions("btnPostTransactionsInList", False)
                SetVisibiltyInListActions("btnPostTransactionsInList2", False)
                SetVisibiltyInListActions("btnAutoPostTransactionsInList", False)
                SetVisibiltyInListActions("btnAutoPostTransactionsInList2", False)
                SetVisibiltyInListActions("btnOpenTransaction", False)
                SetVisibiltyInListActions("btnOpenTransaction2", False)
                SetVisibiltyInListActions("btnReapplyToCase", False)
                SetVisibiltyInListActions("btnReapplyToCase2", False)
                SetVisibiltyInListActions("ImportPaymentAmount", False)
                SetVisibiltyInListActions("btnImportOfficerSchedule", False)
                SetVisibiltyInListActions("btnAddStatuteFees", False)
                SetVisibiltyInListActions("btnCompleteVORRequests", False)
                SetVisibiltyInListActions("btnCompleteVORRequests2", False)
                SetVisibiltyInListActions("btnAcceptRegistration", False)
                SetVisibiltyInListActions("btnAcceptRegistration2", False)
                SetVisibiltyInListActions("btnRejectRegistration", False)
                SetVisibiltyInListActions("btnRejectRegistration2", False)
            ' Custom program: only the payment-plan pair is shown, and every other roster entry is
            ' hidden.
            Case "custom"
                SetVisibiltyInListActions("btnD6CasesInList", False)
                SetVisibiltyInListActions("btnD6CasesInList2", False)
                SetVisibiltyInListActions("btnFailedToCompleteSchool", False)
                SetVisibiltyInListActions("btnFailedToCompleteSchool2", False)
                SetVisibiltyInListActions("btnSendCitationsToTCATS", False)
                SetVisibiltyInListActions("btnSendCitationsToTCATS2", False)
                SetVisibiltyInListActions("btnSendSelectedCitationsToTCATS", False)
                SetVisibiltyInListActions("btnSendSelectedCitationsToTCATS2", False)
                SetVisibiltyInListActions("btnUnApproveSelectedCitations", False)
                SetVisibiltyInListActions("btnUnApproveSelectedCitations2", False)
                SetVisibiltyInListActions("btnCreatePaymentPlan", True)
                SetVisibiltyInListActions("btnCreatePaymentPlan2", True)
                SetVisibiltyInListActions("btnSendAllToCollections", False)
                SetVisibiltyInListActions("btnSendAllToCollections2", False)
                SetVisibiltyInListActions("btnPostTransactionsInList", False)
                SetVisibiltyInListActions("btnPostTransactionsInList2", False)
                SetVisibiltyInListActions("btnAutoPostTransactionsInList", False)
                SetVisibiltyInListActions("btnAutoPostTransactionsInList2", False)
                SetVisibiltyInListActions("btnOpenTransaction", False)
                SetVisibiltyInListActions("btnOpenTransaction2", False)
                SetVisibiltyInListActions("btnReapplyToCase", False)
                SetVisibiltyInListActions("btnReapplyToCase2", False)
                SetVisibiltyInListActions("ImportPaymentAmount", False)
                SetVisibiltyInListActions("btnImportOfficerSchedule", False)
                SetVisibiltyInListActions("btnAddStatuteFees", False)
                SetVisibiltyInListActions("btnCompleteVORRequests", False)
                SetVisibiltyInListActions("btnCompleteVORRequests2", False)
                SetVisibiltyInListActions("btnAcceptRegistration", False)
                SetVisibiltyInListActions("btnAcceptRegistration2", False)
                SetVisibiltyInListActions("btnRejectRegistration", False)
                SetVisibiltyInListActions("btnRejectRegistration2", False)
            ' Transaction-posting program: shows the post, open-transaction and reapply pairs plus
            ' the payment amount entry and its label. The auto-post pair depends on a rights
            ' check.
            Case "posttransactionsinlist"
                SetVisibiltyInListActions("btnD6CasesInList", False)
                SetVisibiltyInListActions("btnD6CasesInList2", False)
                SetVisibiltyInListActions("btnFailedToCompleteSchool", False)
                SetVisibiltyInListActions("btnFailedToCompleteSchool2", False)
                SetVisibiltyInListActions("btnSendCitationsToTCATS", False)
                SetVisibiltyInListActions("btnSendCitationsToTCATS2", False)
                SetVisibiltyInListActions("btnSendSelectedCitationsToTCATS", False)
                SetVisibiltyInListActions("btnSendSelectedCitationsToTCATS2", False)
                SetVisibiltyInListActions("btnUnApproveSelectedCitations", False)
                SetVisibiltyInListActions("btnUnApproveSelectedCitations2", False)
                SetVisibiltyInListActions("btnCreatePaymentPlan", False)
                SetVisibiltyInListActions("btnCreatePaymentPlan2", False)
                SetVisibiltyInListActions("btnSendAllToCollections", False)
                SetVisibiltyInListActions("btnSendAllToCollections2", False)
                SetVisibiltyInListActions("btnPostTransactionsInList", True)
                SetVisibiltyInListActions("btnPostTransactionsInList2", True)
                ' The auto-post pair is shown only when Rights.OnlyCanAccess returns True for this
                ' key. The check is called once per button, so each twin takes its own result.
                SetVisibiltyInListActions("btnAutoPostTransactionsInList", Rights.OnlyCanAccess("AutoPostTransactionsInList"))
                SetVisibiltyInListActions("btnAutoPostTransactionsInList2", Rights.OnlyCanAccess("AutoPostTransactionsInList"))
                SetVisibiltyInListActions("btnOpenTransaction", True)
                SetVisibiltyInListActions("btnOpenTransaction2", True)
                SetVisibiltyInListActions("btnReapplyToCase", True)
                SetVisibiltyInListActions("btnReapplyToCase2", True)
                ' Shows the amount entry among the list actions. The label that carries the figure
                ' is a separate control, set on the next two lines.
                SetVisibiltyInListActions("ImportPaymentAmount", True)
                ' The custom pattern adds a dollar sign, digit grouping and two decimals. Under a
                ' culture with comma grouping and a point, 1234.5 gives "Import Payment Amount:
                ' $1,234.50" and 0 gives "$0.00". -12.3 gives "-$12.30", because a one-section
                ' pattern puts the minus sign in front. This arm is the only reader of
                ' paymentAmount.
                lblImportPaymentAmount.Text = "Import Payment Amount:  " + paymentAmount.ToString("$#,##0.00")
                ' Only this arm shows the label. The officer-schedule and statute-fee arms hide
                ' it, and the other arms leave it as it was.
                lblImportPaymentAmount.Visible = True
                SetVisibiltyInListActions("btnImportOfficerSchedule", False)
                SetVisibiltyInListActions("btnAddStatuteFees", False)
                SetVisibiltyInListActions("btnCompleteVORRequests", False)
                SetVisibiltyInListActions("btnCompleteVORRequests2", False)
                SetVisibiltyInListActions("btnAcceptRegistration", False)
                SetVisibiltyInListActions("btnAcceptRegistration2", False)
                SetVisibiltyInListActions("btnRejectRegistration", False)
                SetVisibiltyInListActions("btnRejectRegistration2", False)
            ' Officer-schedule import: only btnImportOfficerSchedule is shown from the roster. The
            ' auto-post pair is still gated on the same rights check as in the posting arm.
            Case "importofficerschedule"
                SetVisibiltyInListActions("btnD6CasesInList", False)
                SetVisibiltyInListActions("btnD6CasesInList2", False)
                SetVisibiltyInListActions("btnFailedToCompleteSchool", False)
                SetVisibiltyInListActions("btnFailedToCompleteSchool2", False)
                SetVisibiltyInListActions("btnSendCitationsToTCATS", False)
                SetVisibiltyInListActions("btnSendCitationsToTCATS2", False)
                SetVisibiltyInListActions("btnSendSelectedCitationsToTCATS", False)
                SetVisibiltyInListActions("btnSendSelectedCitationsToTCATS2", False)
                SetVisibiltyInListActions("btnUnApproveSelectedCitations", False)
                SetVisibiltyInListActions("btnUnApproveSelectedCitations2", False)
                SetVisibiltyInListActions("btnCreatePaymentPlan", False)
                SetVisibiltyInListActions("btnCreatePaymentPlan2", False)
                SetVisibiltyInListActions("btnSendAllToCollections", False)
                SetVisibiltyInListActions("btnSendAllToCollections2", False)
                SetVisibiltyInListActions("btnPostTransactionsInList", False)
                SetVisibiltyInListActions("btnPostTransactionsInList2", False)
                ' The post pair itself is hidden in this arm, so auto-post can be the only
                ' transaction action on the list when the rights check allows it.
                SetVisibiltyInListActions("btnAutoPostTransactionsInList", Rights.OnlyCanAccess("AutoPostTransactionsInList"))
                SetVisibiltyInListActions("btnAutoPostTransactionsInList2", Rights.OnlyCanAccess("AutoPostTransactionsInList"))
                SetVisibiltyInListActions("btnOpenTransaction", False)
                SetVisibiltyInListActions("btnOpenTransaction2", False)
                SetVisibiltyInListActions("btnReapplyToCase", False)
                SetVisibiltyInListActions("btnReapplyToCase2", False)
                SetVisibiltyInListActions("ImportPaymentAmount", False)
                ' Hides the amount label that the posting arm may have shown during an earlier
                ' call.
                lblImportPaymentAmount.Visible = False
                SetVisibiltyInListActions("btnImportOfficerSchedule", True)
                SetVisibiltyInListActions("btnAddStatuteFees", False)
                SetVisibiltyInListActions("btnCompleteVORRequests", False)
                SetVisibiltyInListActions("btnCompleteVORRequests2", False)
                SetVisibiltyInListActions("btnAcceptRegistration", False)
                SetVisibiltyInListActions("btnAcceptRegistration2", False)
                SetVisibiltyInListActions("btnRejectRegistration", False)
                SetVisibiltyInListActions("btnRejectRegistration2", False)
            ' Statute-fee program: only btnAddStatuteFees is shown. As before, the rights check
            ' decides the auto-post pair and the amount label is hidden.
            Case "addstatutefees"
                SetVisibiltyInListActions("btnD6CasesInList", False)
                SetVisibiltyInListActions("btnD6CasesInList2", False)
                SetVisibiltyInListActions("btnFailedToCompleteSchool", False)
                SetVisibiltyInListActions("btnFailedToCompleteSchool2", False)
                SetVisibiltyInListActions("btnSendCitationsToTCATS", False)
                SetVisibiltyInListActions("btnSendCitationsToTCATS2", False)
                SetVisibiltyInListActions("btnSendSelectedCitationsToTCATS", False)
                SetVisibiltyInListActions("btnSendSelectedCitationsToTCATS2", False)
                SetVisibiltyInListActions("btnUnApproveSelectedCitations", False)
                SetVisibiltyInListActions("btnUnApproveSelectedCitations2", False)
                SetVisibiltyInListActions("btnCreatePaymentPlan", False)
                SetVisibiltyInListActions("btnCreatePaymentPlan2", False)
                SetVisibiltyInListActions("btnSendAllToCollections", False)
                SetVisibiltyInListActions("btnSendAllToCollections2", False)
                SetVisibiltyInListActions("btnPostTransactionsInList", False)
                SetVisibiltyInListActions("btnPostTransactionsInList2", False)
                ' As in the officer-schedule arm, auto-post may be the only transaction action
                ' shown here.
                SetVisibiltyInListActions("btnAutoPostTransactionsInList", Rights.OnlyCanAccess("AutoPostTransactionsInList"))
                SetVisibiltyInListActions("btnAutoPostTransactionsInList2", Rights.OnlyCanAccess("AutoPostTransactionsInList"))
                SetVisibiltyInListActions("btnOpenTransaction", False)
                SetVisibiltyInListActions("btnOpenTransaction2", False)
                SetVisibiltyInListActions("btnReapplyToCase", False)
                SetVisibiltyInListActions("btnReapplyToCase2", False)
                SetVisibiltyInListActions("ImportPaymentAmount", False)
                lblImportPaymentAmount.Visible = False
                SetVisibiltyInListActions("btnImportOfficerSchedule", False)
                SetVisibiltyInListActions("btnAddStatuteFees", True)
                SetVisibiltyInListActions("btnCompleteVORRequests", False)
                SetVisibiltyInListActions("btnCompleteVORRequests2", False)
                SetVisibiltyInListActions("btnAcceptRegistration", False)
                SetVisibiltyInListActions("btnAcceptRegistration2", False)
                SetVisibiltyInListActions("btnRejectRegistration", False)
                SetVisibiltyInListActions("btnRejectRegistration2", False)
            ' VOR-request program: only the complete-VOR pair is shown. The auto-post pair is
            ' hidden outright here, with no rights check.
            Case "vorrequests"
                SetVisibiltyInListActions("btnD6CasesInList", False)
                SetVisibiltyInListActions("btnD6CasesInList2", False)
                SetVisibiltyInListActions("btnFailedToCompleteSchool", False)
                SetVisibiltyInListActions("btnFailedToCompleteSchool2", False)
                SetVisibiltyInListActions("btnSendCitationsToTCATS", False)
                SetVisibiltyInListActions("btnSendCitationsToTCATS2", False)
                SetVisibiltyInListActions("btnSendSelectedCitationsToTCATS", False)
                SetVisibiltyInListActions("btnSendSelectedCitationsToTCATS2", False)
                SetVisibiltyInListActions("btnUnApproveSelectedCitations", False)
                SetVisibiltyInListActions("btnUnApproveSelectedCitations2", False)
                SetVisibiltyInListActions("btnCreatePaymentPlan", False)
                SetVisibiltyInListActions("btnCreatePaymentPlan2", False)
                SetVisibiltyInListActions("btnSendAllToCollections", False)
                SetVisibiltyInListActions("btnSendAllToCollections2", False)
                SetVisibiltyInListActions("btnPostTransactionsInList", False)
                SetVisibiltyInListActions("btnPostTransactionsInList2", False)
                SetVisibiltyInListActions("btnAutoPostTransactionsInList", False)
                SetVisibiltyInListActions("btnAutoPostTransactionsInList2", False)
                SetVisibiltyInListActions("btnOpenTransaction", False)
                SetVisibiltyInListActions("btnOpenTransaction2", False)
                SetVisibiltyInListActions("btnReapplyToCase", False)
                SetVisibiltyInListActions("btnReapplyToCase2", False)
                SetVisibiltyInListActions("ImportPaymentAmount", False)
                SetVisibiltyInListActions("btnImportOfficerSchedule", False)
                SetVisibiltyInListActions("btnAddStatuteFees", False)
                SetVisibiltyInListActions("btnCompleteVORRequests", True)
                SetVisibiltyInListActions("btnCompleteVORRequests2", True)
                SetVisibiltyInListActions("btnAcceptRegistration", False)
                SetVisibiltyInListActions("btnAcceptRegistration2", False)
                SetVisibiltyInListActions("btnRejectRegistration", False)
                SetVisibiltyInListActions("btnRejectRegistration2", False)
            ' Attorney-registration program: only the accept and reject pairs are shown. The
            ' closing If below also hides the pending-document and waiting-finalize buttons for
            ' this same key.
            Case "attorneyregistration"
                SetVisibiltyInListActions("btnD6CasesInList", False)
                SetVisibiltyInListActions("btnD6CasesInList2", False)
                SetVisibiltyInListActions("btnFailedToCompleteSchool", False)
                SetVisibiltyInListActions("btnFailedToCompleteSchool2", False)
                SetVisibiltyInListActions("btnSendCitationsToTCATS", False)
                SetVisibiltyInListActions("btnSendCitationsToTCATS2", False)
                SetVisibiltyInListActions("btnSendSelectedCitationsToTCATS", False)
                SetVisibiltyInListActions("btnSendSelectedCitationsToTCATS2", False)
                SetVisibiltyInListActions("btnUnApproveSelectedCitations", False)
                SetVisibiltyInListActions("btnUnApproveSelectedCitations2", False)
                SetVisibiltyInListActions("btnCreatePaymentPlan", False)
                SetVisibiltyInListActions("btnCreatePaymentPlan2", False)
                SetVisibiltyInListActions("btnSendAllToCollections", False)
                SetVisibiltyInListActions("btnSendAllToCollections2", False)
                SetVisibiltyInListActions("btnPostTransactionsInList", False)
                SetVisibiltyInListActions("btnPostTransactionsInList2", False)
                SetVisibiltyInListActions("btnAutoPostTransactionsInList", False)
                SetVisibiltyInListActions("btnAutoPostTransactionsInList2", False)
                SetVisibiltyInListActions("btnOpenTransaction", False)
                SetVisibiltyInListActions("btnOpenTransaction2", False)
                SetVisibiltyInListActions("btnReapplyToCase", False)
                SetVisibiltyInListActions("btnReapplyToCase2", False)
                SetVisibiltyInListActions("ImportPaymentAmount", False)
                SetVisibiltyInListActions("btnImportOfficerSchedule", False)
                SetVisibiltyInListActions("btnAddStatuteFees", False)
                SetVisibiltyInListActions("btnCompleteVORRequests", False)
                SetVisibiltyInListActions("btnCompleteVORRequests2", False)
                SetVisibiltyInListActions("btnAcceptRegistration", True)
                SetVisibiltyInListActions("btnAcceptRegistration2", True)
                SetVisibiltyInListActions("btnRejectRegistration", True)
                SetVisibiltyInListActions("btnRejectRegistration2", True)
            ' Pending-email program: hides the whole roster, then shows the two pending-email
            ' actions that the step before the Select hid for every other key.
            Case "pendingemails"
                ' Pending Email
                SetVisibiltyInListActions("btnD6CasesInList", False)
                SetVisibiltyInListActions("btnD6CasesInList2", False)
                SetVisibiltyInListActions("btnFailedToCompleteSchool", False)
                SetVisibiltyInListActions("btnFailedToCompleteSchool2", False)
                SetVisibiltyInListActions("btnSendCitationsToTCATS", False)
                SetVisibiltyInListActions("btnSendCitationsToTCATS2", False)
                SetVisibiltyInListActions("btnSendSelectedCitationsToTCATS", False)
                SetVisibiltyInListActions("btnSendSelectedCitationsToTCATS2", False)
                SetVisibiltyInListActions("btnUnApproveSelectedCitations", False)
                SetVisibiltyInListActions("btnUnApproveSelectedCitations2", False)
                SetVisibiltyInListActions("btnCreatePaymentPlan", False)
                SetVisibiltyInListActions("btnCreatePaymentPlan2", False)
                SetVisibiltyInListActions("btnSendAllToCollections", False)
                SetVisibiltyInListActions("btnSendAllToCollections2", False)
                SetVisibiltyInListActions("btnPostTransactionsInList", False)
                SetVisibiltyInListActions("btnPostTransactionsInList2", False)
                SetVisibiltyInListActions("btnAutoPostTransactionsInList", False)
                SetVisibiltyInListActions("btnAutoPostTransactionsInList2", False)
                SetVisibiltyInListActions("btnOpenTransaction", False)
                SetVisibiltyInListActions("btnOpenTransaction2", False)
                SetVisibiltyInListActions("btnReapplyToCase", False)
                SetVisibiltyInListActions("btnReapplyToCase2", False)
                SetVisibiltyInListActions("ImportPaymentAmount", False)
                SetVisibiltyInListActions("btnImportOfficerSchedule", False)
                SetVisibiltyInListActions("btnAddStatuteFees", False)
                SetVisibiltyInListActions("btnCompleteVORRequests", False)
                SetVisibiltyInListActions("btnCompleteVORRequests2", False)
                SetVisibiltyInListActions("btnAcceptRegistration", False)
                SetVisibiltyInListActions("btnAcceptRegistration2", False)
                SetVisibiltyInListActions("btnRejectRegistration", False)
                SetVisibiltyInListActions("btnRejectRegistration2", False)
                ' The only place either pending-email action is set to True. The step before the
                ' Select skipped them for this key, and the roster calls above do not name them,
                ' so nothing in this call hides them again.
                SetVisibiltyInListActions(btnSendPendingEmail.Name, True)
                SetVisibiltyInListActions(btnCancelPendingEmail.Name, True)
            ' Any other key ends here with every roster entry hidden, including an empty string or
            ' a label spelled differently. The remove menu keeps the value copied before the
            ' Select. The amount label and the TCATS labels are left untouched.
            Case Else
                SetVisibiltyInListActions("btnD6CasesInList", False)
                SetVisibiltyInListActions("btnD6CasesInList2", False)
                SetVisibiltyInListActions("btnFailedToCompleteSchool", False)
                SetVisibiltyInListActions("btnFailedToCompleteSchool2", False)
                SetVisibiltyInListActions("btnSendCitationsToTCATS", False)
                SetVisibiltyInListActions("btnSendCitationsToTCATS2", False)
                SetVisibiltyInListActions("btnSendSelectedCitationsToTCATS", False)
                SetVisibiltyInListActions("btnSendSelectedCitationsToTCATS2", False)
                SetVisibiltyInListActions("btnUnApproveSelectedCitations", False)
                SetVisibiltyInListActions("btnUnApproveSelectedCitations2", False)
                SetVisibiltyInListActions("btnCreatePaymentPlan", False)
                SetVisibiltyInListActions("btnCreatePaymentPlan2", False)
                SetVisibiltyInListActions("btnSendAllToCollections", False)
                SetVisibiltyInListActions("btnSendAllToCollections2", False)
                SetVisibiltyInListActions("btnPostTransactionsInList", False)
                SetVisibiltyInListActions("btnPostTransactionsInList2", False)
                SetVisibiltyInListActions("btnAutoPostTransactionsInList", False)
                SetVisibiltyInListActions("btnAutoPostTransactionsInList2", False)
                SetVisibiltyInListActions("btnOpenTransaction", False)
                SetVisibiltyInListActions("btnOpenTransaction2", False)
                SetVisibiltyInListActions("btnReapplyToCase", False)
                SetVisibiltyInListActions("btnReapplyToCase2", False)
                SetVisibiltyInListActions("ImportPaymentAmount", False)
                SetVisibiltyInListActions("btnImportOfficerSchedule", False)
                SetVisibiltyInListActions("btnAddStatuteFees", False)
                SetVisibiltyInListActions("btnCompleteVORRequests", False)
                SetVisibiltyInListActions("btnCompleteVORRequests2", False)
                SetVisibiltyInListActions("btnAcceptRegistration", False)
                SetVisibiltyInListActions("btnAcceptRegistration2", False)
                SetVisibiltyInListActions("btnRejectRegistration", False)
                SetVisibiltyInListActions("btnRejectRegistration2", False)
        End Select

        ' Runs after every arm, including the two helper calls, so within this method these button
        ' names take the value set here. btnShowWaitingFinalize has a third variant, while the
        ' pending-documents action has only a pair.
        If queryProgramControl.ToLower = "attorneyregistration" Then
            SetVisibiltyInListActions("btnPendingDocuments", False)
            SetVisibiltyInListActions("btnPendingDocuments2", False)
            SetVisibiltyInListActions("btnShowWaitingFinalize", False)
            SetVisibiltyInListActions("btnShowWaitingFinalize2", False)
            SetVisibiltyInListActions("btnShowWaitingFinalize3", False)
            ' The label text is cleared for this key and set back to "Case:" for every other key,
            ' so switching programs in either direction puts it right.
            ToolStripLabel1.Text = ""
        Else
            ' Every key but attorneyregistration, including unknown ones, shows these buttons
            ' again. This undoes a hide from an earlier attorney-registration call.
            SetVisibiltyInListActions("btnPendingDocuments", True)
            SetVisibiltyInListActions("btnPendingDocuments2", True)
            SetVisibiltyInListActions("btnShowWaitingFinalize", True)
            SetVisibiltyInListActions("btnShowWaitingFinalize2", True)
            SetVisibiltyInListActions("btnShowWaitingFinalize3", True)
            ' Restores the caption that an attorney-registration call clears.
            ToolStripLabel1.Text = "Case:"
        End If

    End Sub

End Class
