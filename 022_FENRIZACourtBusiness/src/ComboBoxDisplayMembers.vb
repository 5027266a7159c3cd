' What the main program's (010) copy and transfer case dialogs show of a court type and a case
' type in their lists (DisplayMember "ComboBoxDisplayMember").
Namespace FENRIZA.Court.Business

    Partial Public Class cCourtType
        Public ReadOnly Property ComboBoxDisplayMember As String
            Get
                Return CourtTypeCode & " - " & CourtTypeDescription
            End Get
        End Property
    End Class

    Partial Public Class cCaseType
        Public ReadOnly Property ComboBoxDisplayMember As String
            Get
                Return CaseType & " - " & CaseTypeDescription
            End Get
        End Property
    End Class

End Namespace
