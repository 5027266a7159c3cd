' A process action of a case (warrant, summons, capias...): the charges it is issued on, each
' with its bond amount, release option and extradition radius; its bond is their sum.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseProcessAction

        Private Function ChargeLink(ByVal pCaseChargeID As Integer) As cCaseProcessActionCaseCharge
            Return CaseProcessActionCaseCharges.FirstOrDefault(Function(c) c.CaseChargeID = pCaseChargeID)
        End Function

        ''' <summary>Issues the action on the charge too (once), with the charge's bond amount.</summary>
        Public Function AddCPACaseCharge(ByVal pCharge As cCaseCharge) As cCaseProcessActionCaseCharge
            Dim lLink As cCaseProcessActionCaseCharge = ChargeLink(pCharge.CaseChargeID)
            If lLink Is Nothing Then
                lLink = New cCaseProcessActionCaseCharge(_DB) With {.CaseChargeID = pCharge.CaseChargeID, .BondAmount = pCharge.SetBondAmount}
                CaseProcessActionCaseCharges.Add(lLink)
                ComputeSetBondAmount()
            End If
            Return lLink
        End Function

        Public Sub RemoveCPACaseCharge(ByVal pCaseChargeID As Integer)
            Dim lLink As cCaseProcessActionCaseCharge = ChargeLink(pCaseChargeID)
            If lLink Is Nothing Then Exit Sub
            CaseProcessActionCaseCharges.Remove(lLink)
            ComputeSetBondAmount()
        End Sub

        Public Sub RemoveCPACaseCharge(ByVal pCharge As cCaseCharge)
            RemoveCPACaseCharge(pCharge.CaseChargeID)
        End Sub

        Public Sub SetBondAmountOnCPACC(ByVal pCharge As cCaseCharge, ByVal pAmount As Decimal)
            Dim lLink As cCaseProcessActionCaseCharge = ChargeLink(pCharge.CaseChargeID)
            If lLink Is Nothing Then Exit Sub
            lLink.BondAmount = pAmount
            ComputeSetBondAmount()
        End Sub

        Public Sub SetReleaseOptionOnCPACC(ByVal pCharge As cCaseCharge, ByVal pReleaseOptionCode As String)
            Dim lLink As cCaseProcessActionCaseCharge = ChargeLink(pCharge.CaseChargeID)
            If lLink IsNot Nothing Then lLink.ReleaseOptionCode = pReleaseOptionCode
        End Sub

        Public Sub SetExtraditionRadiusOnCPACC(ByVal pCharge As cCaseCharge, ByVal pExtraditionRadiusCode As String)
            Dim lLink As cCaseProcessActionCaseCharge = ChargeLink(pCharge.CaseChargeID)
            If lLink IsNot Nothing Then lLink.ExtraditionRadiusCode = pExtraditionRadiusCode
        End Sub

        ''' <summary>The action's bond becomes the sum of its charges' bond amounts.</summary>
        Public Sub ComputeSetBondAmount()
            SetBondAmount = CaseProcessActionCaseCharges.Sum(Function(c) c.BondAmount)
        End Sub

        Public ReadOnly Property ProcessActionTypeDescription As String
            Get
                Return If(ProcessActionType Is Nothing, "", ProcessActionType.ProcessActionTypeDescription)
            End Get
        End Property

        ''' <summary>The docket entry of the action's current status; Nothing if it has none.</summary>
        Public ReadOnly Property CurrentStatusDocket As cCaseDocket
            Get
                If StatusCaseDocketID <= 0 Then Return Nothing
                Dim lDocket As New cCaseDocket(_DB)
                Return If(lDocket.Load(StatusCaseDocketID), lDocket, Nothing)
            End Get
        End Property

        ''' <summary>The case of a process action; 0 when there is none.</summary>
        Public Shared Function CaseIDByCaseProcessActionID(ByVal pCaseProcessActionID As Integer, Optional ByVal pDB As FENRIZADataBase = Nothing) As Integer
            Return CIntFromObj(Scalar(DB(pDB), "SELECT CaseID FROM tblCaseProcessAction WHERE CaseProcessActionID = @ID", "@ID", pCaseProcessActionID))
        End Function

    End Class

End Namespace
