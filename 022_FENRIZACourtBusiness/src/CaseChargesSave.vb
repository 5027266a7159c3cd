Namespace FENRIZA.Court.Business

    Partial Public Class cCaseCharges

        ''' <summary>Saves the charges, as every collection does, and hands back how many the case holds (the charge grid's result).</summary>
        Public Shadows Function Save() As Integer
            MyBase.Save()
            Return Count()
        End Function

    End Class

End Namespace
