' What the admin screen's fee validation (010's ucFeeValidation) shows of a fee as its heading.
Namespace FENRIZA.Court.Business

    Partial Public Class cFee
        Public Overrides Function ToString() As String
            Return FeeCode & " - " & FeeDescription
        End Function
    End Class

End Namespace
