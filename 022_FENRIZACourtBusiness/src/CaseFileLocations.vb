Namespace FENRIZA.Court.Business

    Partial Public Class cCaseFileLocation
        ''' <summary>The text that the case file tracker's location list shows.</summary>
        Public ReadOnly Property CodeLocationDescription As String
            Get
                Return LocationDescription.Trim
            End Get
        End Property
    End Class

End Namespace
