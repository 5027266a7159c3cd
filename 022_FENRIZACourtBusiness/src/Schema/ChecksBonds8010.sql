-- Seed rows of the bond and issued-bond screens (session 8): the bond statuses that the bond
-- screens and cCaseBond look up by code (EnumBondStatus is cCaseBond.eBondStatus: a bond is
-- editable below FilingPending, posted from Posted on), the payment type that Issued Bonds posts
-- each bond with, and the bondsman's payment on the seeded pending receipt of issued bonds.
INSERT INTO tblBondStatus (EnumBondStatus, BondStatus, BondStatusDescription) VALUES
    (0, 'NOTREADYTOPOST', 'Not Ready To Post'), (0, 'READYTOPOST', 'Ready To Post'), (2, 'ISSUED', 'Issued'),
    (4, 'POSTED', 'Posted'), (5, 'FORFEITED', 'Forfeited'), (5, 'ESTREATUREUNPAID', 'Estreature Unpaid'),
    (5, 'ESTREATUREPAID', 'Estreature Paid'), (7, 'RELEASED', 'Released')
GO
INSERT INTO tblPaymentType (PaymentType, PaymentTypeDescription, PaymentCategory, EnableNSF) VALUES ('CASH BOND DEPOSIT', 'Cash Bond Deposit', 'CASH', 0)
GO
INSERT INTO tblTransactionPayment (TransactionID, PaymentTypeID, PaymentAmount, ReferenceNumber)
    SELECT t.TransactionID, p.PaymentTypeID, 500, '' FROM tblTransaction t, tblPaymentType p WHERE t.Status = 'PENDINGTRANS' AND t.TransactionName = 'Quick Bail' AND p.PaymentType = 'CASH'
GO
-- Bond Management's actions on cash bonds (ucBondManagement): each toolbar and Options item
-- needs the rights <bond type code><item name without btn> and <code>_<name>; the actions (tblBondAction, named
-- as the items) show where the bond's type and status allow them (tblBondStatusBondAction).
INSERT INTO tblRight (RightName, RightDescription) SELECT 'CASH' + n.Name, 'Cash bonds: ' + n.Name FROM (VALUES ('mnuAddOptions'), ('StartNewBond'), ('AddBond'), ('EditCharge'), ('AddExistingBond'), ('Delete'), ('RemoveBond'), ('SplitBond'), ('Post'), ('Forfeit'), ('Estreat'), ('PayEstreature'), ('Release'), ('Motion'), ('ReleasePaidAmount'), ('Revoke'), ('Surrender'), ('Issue'), ('UndoPost'), ('UndoForfeit'), ('UndoEstreat'), ('UndoPayEstreature'), ('UndoRelease'), ('UndoMotion'), ('UndoReleasePaidAmount'), ('UndoRevoke'), ('UndoSurrender'), ('UndoIssue'), ('Search'), ('PostAll'), ('Scan'), ('AddCreate'), ('Assign'), ('UnAssign'), ('PayEstreated'), ('Bonds')) n (Name) UNION SELECT 'CASH_' + n.Name, 'Cash bonds: ' + n.Name FROM (VALUES ('mnuAddOptions'), ('StartNewBond'), ('AddBond'), ('EditCharge'), ('AddExistingBond'), ('Delete'), ('RemoveBond'), ('SplitBond'), ('Post'), ('Forfeit'), ('Estreat'), ('PayEstreature'), ('Release'), ('Motion'), ('ReleasePaidAmount'), ('Revoke'), ('Surrender'), ('Issue'), ('UndoPost'), ('UndoForfeit'), ('UndoEstreat'), ('UndoPayEstreature'), ('UndoRelease'), ('UndoMotion'), ('UndoReleasePaidAmount'), ('UndoRevoke'), ('UndoSurrender'), ('UndoIssue'), ('Search'), ('PostAll'), ('Scan')) n (Name)
GO
INSERT INTO tblRoleRight (RoleID, RightID, RightPermission) SELECT 1, RightID, 5 FROM tblRight WHERE RightDescription LIKE 'Cash bonds: %'
GO
INSERT INTO tblBondAction (BondAction, BondActionDescription, UndoBondAction, UndoBondActionDescription, PromptForActionDate) VALUES
    ('Post', 'Post', 'UndoPost', 'Undo Post', 0), ('Forfeit', 'Forfeit', 'UndoForfeit', 'Undo Forfeit', 0),
    ('Release', 'Release', 'UndoRelease', 'Undo Release', 0), ('Delete', 'Delete Bond', '', '', 0)
GO
INSERT INTO tblBondTypeBondStatus (BondTypeID, BondStatusID) SELECT t.BondTypeID, s.BondStatusID FROM tblBondType t, tblBondStatus s WHERE t.BondTypeCode = 'CASH'
GO
INSERT INTO tblBondStatusBondAction (BondTypeBondStatusID, BondActionID, AllowAction, AllowUndoAction)
    SELECT ts.BondTypeBondStatusID, a.BondActionID, CASE WHEN s.BondStatus IN ('NOTREADYTOPOST', 'READYTOPOST') OR a.BondAction <> 'Post' AND s.BondStatus = 'POSTED' THEN 1 ELSE 0 END,
        CASE WHEN (s.BondStatus = 'POSTED' AND a.BondAction = 'Post') OR (s.BondStatus = 'FORFEITED' AND a.BondAction = 'Forfeit') OR (s.BondStatus = 'RELEASED' AND a.BondAction = 'Release') THEN 1 ELSE 0 END
    FROM tblBondTypeBondStatus ts JOIN tblBondStatus s ON s.BondStatusID = ts.BondStatusID, tblBondAction a
    WHERE (s.BondStatus IN ('NOTREADYTOPOST', 'READYTOPOST') AND a.BondAction IN ('Post', 'Delete')) OR (s.BondStatus = 'POSTED' AND a.BondAction IN ('Post', 'Forfeit', 'Release'))
       OR (s.BondStatus = 'FORFEITED' AND a.BondAction = 'Forfeit') OR (s.BondStatus = 'RELEASED' AND a.BondAction = 'Release')
GO
-- A cash bond pays the case's fees and fines when it is released (cCaseBond.GetFeesToPay).
UPDATE tblBondType SET UseForFeesFines = 1 WHERE BondTypeCode = 'CASH'
GO
-- The check that Checks > Print prints (the check account's ReportID; its layout
-- 010_FENRIZACourtWindows/src/Reports/BankCheck.rpt): payee, address, number, date and amount.
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, HideOnMainMenu, QueryText) VALUES (1, 'Bank check', 'BankCheck', 'Report', 1,
    'SELECT CheckNumber, CheckDate, CheckName, Address1, Address2, City, State, Zip, CheckAmount, Description FROM tblCheck WHERE CheckID = @CheckID')
GO
INSERT INTO tblQueryField (QueryID, FieldName, FieldType, FieldDBType, FieldQuestion, Required)
    SELECT QueryID, 'CheckID', 'Integer', '11', 'Check', 1 FROM tblQuery WHERE QueryKey = 'BankCheck'
GO
UPDATE tblCheckAccount SET ReportID = (SELECT QueryID FROM tblQuery WHERE QueryKey = 'BankCheck') WHERE AccountName = 'Agency Disbursement'
GO
-- Payment plan statuses: a new plan is ACTIVE and takes payments; the action CANCEL (its name
-- becomes the plan's status) is offered on an active plan, its undo on a cancelled one.
INSERT INTO tblPaymentPlanStatus (Status, Description, AllowPayment) VALUES ('ACTIVE', 'Active', 1), ('CANCEL', 'Cancelled', 0)
GO
INSERT INTO tblPaymentPlanAction (Action, Description, UndoAction, UndoDescription, PromptForDate, ExtendPlan, RightName) VALUES ('CANCEL', 'Cancel Plan', 'UNDOCANCEL', 'Undo Cancel Plan', 0, 0, '')
GO
INSERT INTO tblPaymentPlanStatusAction (PaymentPlanStatusID, PaymentPlanActionID)
    SELECT s.PaymentPlanStatusID, a.PaymentPlanActionID FROM tblPaymentPlanStatus s, tblPaymentPlanAction a WHERE a.Action = 'CANCEL'
GO
-- Case search by payment plan (contract #) or installment (coupon #): the cases the plan holds;
-- the search screen appends its WHERE on tblPaymentPlan.PaymentPlanID or
-- tblPaymentPlanSchedule.PaymentPlanScheduleID and the court and case type rights.
INSERT INTO tblQuery (Active, Description, QueryKey, QueryType, HideOnMainMenu, QueryText) VALUES
    (1, 'Cases of a payment plan', 'PaymentPlan', 'CaseSearch', 1,
     'SELECT DISTINCT tblCase.CaseNumber, pn.LastOrBusinessName, pn.FirstName, pn.MiddleName, tblCase.CaseID FROM tblCase JOIN tblPaymentPlanCase ppc ON ppc.CaseID = tblCase.CaseID JOIN tblPaymentPlan ON tblPaymentPlan.PaymentPlanID = ppc.PaymentPlanID LEFT JOIN tblPartyName pn ON pn.PartyID = tblCase.FirstDefendantID'),
    (1, 'Cases of a payment plan installment', 'PaymentPlanSchedule', 'CaseSearch', 1,
     'SELECT DISTINCT tblCase.CaseNumber, pn.LastOrBusinessName, pn.FirstName, pn.MiddleName, tblCase.CaseID FROM tblCase JOIN tblPaymentPlanCase ppc ON ppc.CaseID = tblCase.CaseID JOIN tblPaymentPlanSchedule ON tblPaymentPlanSchedule.PaymentPlanID = ppc.PaymentPlanID LEFT JOIN tblPartyName pn ON pn.PartyID = tblCase.FirstDefendantID')
GO
