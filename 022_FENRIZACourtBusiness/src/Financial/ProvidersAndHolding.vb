' A payment provider's settings (tblPaymentProviderSetting: the card reader and the like), a
' restitution fee's outstanding part, and the receipt that takes a holding account's money out
' for a check.
Namespace FENRIZA.Court.Business

    ''' <summary>One setting of a payment provider.</summary>
    Public Class cPaymentProviderSetting
        Public Property SettingName As String = ""
        Public Property SettingValue As String = ""
    End Class

    Partial Public Class cPaymentProvider
        Public ReadOnly Property PaymentProviderSettings As List(Of cPaymentProviderSetting)
            Get
                Return Table(_DB, "SELECT SettingName, SettingValue FROM tblPaymentProviderSetting WHERE PaymentProviderID = @ID", "@ID", PaymentProviderID).Rows.Cast(Of DataRow).
                    Select(Function(r) New cPaymentProviderSetting With {.SettingName = CStrFromObj(r("SettingName")), .SettingValue = CStrFromObj(r("SettingValue"))}).ToList
            End Get
        End Property
    End Class

    Partial Public Class cCaseFee
        ''' <summary>Sets what is outstanding of the restitution from its total less what was paid.</summary>
        Public Sub SetRestitutionAmountOutstanding()
            RestitutionAmountOutstanding = RestitutionTotalFee - RestitutionAmountPaid
        End Sub
    End Class

    Partial Public Class cCaseHoldingAccount
        ''' <summary>
        ''' The receipt (stored) that takes pAmount out of the holding account's fee for the
        ''' check's detail: a reversing entry on the fee (in the holding account's GL), dated now.
        ''' </summary>
        Public Function CreateCheckTransaction(ByVal pCheck As cCheck, ByVal pDetail As cCheckDetail, ByVal pFee As cFee, ByVal pHoldingAccount As cCheckAccount, ByVal pAmount As Decimal) As cTransaction
            Dim lTrans As New cTransaction(_DB, TryCast(GlobalClass, cGlobal)) With {.Comment = pDetail.Description, .TransactionName = pCheck.CheckName}
            Dim lDetail As cTransactionDetail = lTrans.AddFeeDetail(pFee, 1, pAmount, eEntryType.Reverse, Nothing, If(pHoldingAccount Is Nothing, 0, pHoldingAccount.MasterGLID))
            lDetail.CaseID = pDetail.CaseID
            lTrans.SaveTransaction(False)
            Return lTrans
        End Function
    End Class

End Namespace
