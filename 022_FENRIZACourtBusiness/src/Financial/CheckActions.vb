' What the check screens do with a check: its amount from its valid details, voiding (details
' made invalid) and reissuing, combining checks of one account and approval status, bonds told of a void,
' and the search for a payer's earlier NSF checks.
Namespace FENRIZA.Court.Business

    Partial Public Class cCheck

        <DBColumn("int")>
        Public Overridable Property VoidByUserID As Integer
            Get
                Return CIntFromObj(GetValue("VoidByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("VoidByUserID", If(value = 0, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>The check's amount becomes what its valid details come to.</summary>
        Public Sub SetCheckAmount()
            CheckAmount = CheckDetails.Where(Function(d) d.Valid).Sum(Function(d) d.InvoiceAmount)
        End Sub

        ''' <summary>Makes a detail invalid (a voided check's), storing it when pSave.</summary>
        Public Sub InvalidateDetail(ByVal pCheckDetailID As Integer, ByVal pSave As Boolean)
            Dim lDetail As cCheckDetail = CheckDetails.GetByID(pCheckDetailID)
            If lDetail Is Nothing Then Exit Sub
            lDetail.Valid = False
            If pSave Then lDetail.Save()
        End Sub

        ''' <summary>A new pending check to the same payee from the same account, for the same details; stored.</summary>
        Public Function Reissue() As cCheck
            Dim lNew As New cCheck(_DB) With {.CheckAccountID = CheckAccountID, .Status = eCheckStatus.Pending, .CheckNumber = "0", .CheckDate = _DB.GetCurrentDateTime, .Description = Description,
                .CheckName = CheckName, .Address1 = Address1, .Address2 = Address2, .City = City, .State = State, .Zip = Zip, .PartyID = PartyID}
            For Each lDetail As cCheckDetail In CheckDetails
                lNew.AddDetail(lDetail.CaseID, lDetail.BondID, lDetail.RestitutionDetailID, lDetail.InvoiceAmount, lDetail.Description, lDetail.OriginatingTransactionID, lDetail.CaseDocketID, lDetail.CaseHoldingAccountID, lDetail.RefundReason)
            Next
            lNew.Save()
            Return lNew
        End Function

        ''' <summary>Whether the check can take in others or go into another; pMessage tells why not.</summary>
        Public Function IsCombinable(ByRef pMessage As String) As Boolean
            pMessage = ""
            If VoidDate <> Date.MinValue OrElse Status = eCheckStatus.Void Then
                pMessage = "Check " & CheckNumberString & " is void."
            ElseIf Status <> eCheckStatus.Pending Then
                pMessage = "Check " & CheckNumberString & " is already printed."
            End If
            Return pMessage = ""
        End Function

        ''' <summary>Whether pCheck can be combined into this one: same account and approval status (the combined check is made out to this one's payee).</summary>
        Public Function IsMatchApprovalStatus(ByVal pCheck As cCheck, ByRef pMessage As String) As Boolean
            pMessage = ""
            If pCheck.CheckAccountID <> CheckAccountID Then
                pMessage = "Check " & pCheck.CheckNumberString & " is from another account."
            ElseIf pCheck.StatusWithPrintApproval <> StatusWithPrintApproval Then
                pMessage = "Check " & pCheck.CheckNumberString & " does not match the approval status of this check."
            End If
            Return pMessage = ""
        End Function

        ''' <summary>Moves pCheck's details to this check and voids pCheck; both are stored.</summary>
        Public Sub CombineCheckIntoThisCheck(ByVal pCheck As cCheck)
            _DB.PushTrans("CombineCheck")
            Try
                For Each lDetail As cCheckDetail In pCheck.CheckDetails
                    AddDetail(lDetail.CaseID, lDetail.BondID, lDetail.RestitutionDetailID, lDetail.InvoiceAmount, lDetail.Description, lDetail.OriginatingTransactionID, lDetail.CaseDocketID, lDetail.CaseHoldingAccountID, lDetail.RefundReason)
                    lDetail.Valid = False
                Next
                pCheck.CheckAmount = 0D
                pCheck.Status = eCheckStatus.Void
                pCheck.VoidDate = _DB.GetCurrentDateTime
                pCheck.VoidByUserID = If(_DB.CurrentUser Is Nothing, 0, _DB.CurrentUser.PartyID)
                pCheck.Save()
                Save()
                _DB.PopTrans()
            Catch
                _DB.RollbackTransNow()
                Throw
            End Try
        End Sub

        ''' <summary>The bonds of the open cases that the check pays out of see it again: their checks are read anew.</summary>
        Public Sub NotifyBonds()
            Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
            For Each lBondID As Integer In CheckDetails.Where(Function(d) d.BondID > 0).Select(Function(d) d.BondID).Distinct
                For Each lOpen As cGlobal.OpenCaseInfo In If(lGlobals Is Nothing, Enumerable.Empty(Of cGlobal.OpenCaseInfo), lGlobals.OpenCases.Values)
                    Dim lBond As cCaseBond = lOpen.CaseObject.CaseBonds.GetByID(lBondID)
                    If lBond IsNot Nothing Then lBond.UnloadChecks()
                Next
            Next
        End Sub

        ''' <summary>
        ''' Whether the NSF check search (a stored query with @PartyID and @CheckName) finds checks
        ''' of the payer: by party or by name.
        ''' </summary>
        Public Shared Function CheckForNSFChecks(ByVal pQuery As cQuery, ByVal pSearchType As NSFSearchType, ByVal pPartyID As Integer, ByVal pName As String, Optional ByVal pDB As FENRIZADataBase = Nothing) As Boolean
            If pQuery Is Nothing Then Return False
            Dim lDB As FENRIZADataBase = DB(pDB)
            Dim lTable As DataTable = Table(lDB, pQuery.GetQueryText, "@PartyID", If(pSearchType = NSFSearchType.ByPartyName, pPartyID, 0), "@CheckName", If(pSearchType = NSFSearchType.ByName, If(pName, "").Trim, ""))
            Return lTable.Rows.Count > 0
        End Function

    End Class

End Namespace
