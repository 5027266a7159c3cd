' Generated: the child collections (loaded by CaseComplianceID) and the referenced objects of cCaseCompliance.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseCompliance

        ''' <summary>The cCaseCompliances that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCaseCompliances As cCaseCompliances
            Get
                Return TryCast(ParentCollection, cCaseCompliances)
            End Get
        End Property

        Private _ParentCase As cCase

        ''' <summary>The case that holds this object, else the case of CaseID (loaded once).</summary>
        Public ReadOnly Property ParentCase As cCase
            Get
                Dim lCase As cCase = GetParentOfType(Of cCase)()
                If lCase IsNot Nothing Then Return lCase
                If _ParentCase Is Nothing OrElse _ParentCase.CaseID <> CaseID Then
                    _ParentCase = New cCase(_DB)
                    If CaseID <= 0 OrElse _ParentCase.Load(CaseID) = 0 Then _ParentCase = Nothing
                End If
                Return _ParentCase
            End Get
        End Property

    End Class

End Namespace
