' What the main program's (010) report and list screens ask of a query: whether the user may open,
' add to, change or delete through it (its AccessRightName), its fields by name, saved answers'
' header and signatures, queries by special use; and a few statute, task, restitution and payment
' members.
Namespace FENRIZA.Court.Business

    Partial Public Class cQuery
        Private Function UserRights() As FENRIZALib.FENRIZARights
            Return If(_DB?.CurrentUser Is Nothing, Nothing, _DB.CurrentUser.Rights)
        End Function

        ''' <summary>Whether the user may open the query: it names no right, or the user has it.</summary>
        Public Function CanAccess() As Boolean
            Return String.IsNullOrWhiteSpace(AccessRightName) OrElse (UserRights() IsNot Nothing AndAlso UserRights.CanAccess(AccessRightName))
        End Function

        Public Function CanAdd() As Boolean
            Return String.IsNullOrWhiteSpace(AccessRightName) OrElse (UserRights() IsNot Nothing AndAlso UserRights.CanAdd(AccessRightName))
        End Function

        Public Function CanUpdate() As Boolean
            Return String.IsNullOrWhiteSpace(AccessRightName) OrElse (UserRights() IsNot Nothing AndAlso UserRights.CanUpdate(AccessRightName))
        End Function

        Public Function CanDelete() As Boolean
            Return String.IsNullOrWhiteSpace(AccessRightName) OrElse (UserRights() IsNot Nothing AndAlso UserRights.CanDelete(AccessRightName))
        End Function
    End Class

    Partial Public Class cQueries
        ''' <summary>The query of that special use (lookup group QuerySpecialUseCodes); Nothing when none.</summary>
        Public Function GetBySpecialUseCode(ByVal pSpecialUseCode As Integer) As cQuery
            Return Me.FirstOrDefault(Function(q) q.SpecialUseCode = pSpecialUseCode)
        End Function
    End Class

    Partial Public Class cQueryFields
        Public Function GetQueryFieldByFieldName(ByVal pFieldName As String) As cQueryField
            Return Me.FirstOrDefault(Function(f) String.Equals(If(f.FieldName, "").Trim, If(pFieldName, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cQuerySaves
        Public ReadOnly Property ParentQuerySaveHeader As cQuerySaveHeader
            Get
                Return TryCast(ParentItem, cQuerySaveHeader)
            End Get
        End Property
    End Class

    Partial Public Class cQuerySaveHeader
        ''' <summary>Whether every saved answer that expects a signature is signed.</summary>
        Public Function AllRequiredSignaturesPresent() As Boolean
            Return QuerySaves.IsComplete
        End Function
    End Class

    Partial Public Class cRestitution
        ''' <summary>What has been paid of the restitution's details.</summary>
        Public ReadOnly Property TotalAmountPaid As Decimal
            Get
                Return RestitutionDetails.Where(Function(d) Not d.IsDeleted).Sum(Function(d) d.AmountPaid)
            End Get
        End Property
    End Class

    Partial Public Class cTransactionPayments
        Public Function ContainsItem(ByVal pTransactionPaymentID As Integer) As Boolean
            Return Me.Any(Function(p) p.ID = pTransactionPaymentID)
        End Function
    End Class

End Namespace
