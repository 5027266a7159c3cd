' The statute's text that the charge panel's statute boxes (010: ucChargeDetails) show and take.
Namespace FENRIZA.Court.Business

    Partial Public Class cStatute
        Public ReadOnly Property UserDefinedCodeAndDescriptionEx As String
            Get
                Return UserDefinedCodeAndDescription & If(String.IsNullOrWhiteSpace(StatuteNumber), "", " (" & StatuteNumber.Trim & ")")
            End Get
        End Property
    End Class

End Namespace
