' Generated: the child collections (loaded by CaseFeeID) and the referenced objects of cCaseFee.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseFee
        Private _CaseFeeDisbursements As cCaseFeeDisbursements

        <ForeignKeyTable("tblCaseFeeDisbursement")>
        Public ReadOnly Property CaseFeeDisbursements As cCaseFeeDisbursements
            Get
                Return ChildList(_CaseFeeDisbursements, Me)
            End Get
        End Property

        Private _CaseFeeInterests As cCaseFeeInterests

        <ForeignKeyTable("tblCaseFeeInterest")>
        Public ReadOnly Property CaseFeeInterests As cCaseFeeInterests
            Get
                Return ChildList(_CaseFeeInterests, Me)
            End Get
        End Property

        Private _CaseFeeWaives As cCaseFeeWaives

        <ForeignKeyTable("tblCaseFeeWaive")>
        Public ReadOnly Property CaseFeeWaives As cCaseFeeWaives
            Get
                Return ChildList(_CaseFeeWaives, Me)
            End Get
        End Property

        ''' <summary>The cFee of FeeID, from the global list.</summary>
        Public ReadOnly Property Fee As cFee
            Get
                ' Not cached: each read looks FeeID up again in the Fees list of GlobalClass, and
                ' CType throws if GlobalClass is set but is not a cGlobal.
                Return CType(GlobalClass, cGlobal).Fees.GetByID(FeeID)
            End Get
        End Property

        Private _Restitution As cRestitution

        ''' <summary>The cRestitution of RestitutionID, loaded on first use.</summary>
        Public ReadOnly Property Restitution As cRestitution
            Get
                ' The cache is rebuilt when it is empty or when RestitutionID no longer matches
                ' the loaded object; for example, changing RestitutionID from 5 to 7 makes the
                ' next read load 7. A failed load leaves Nothing here, so every read tries again.
                If _Restitution Is Nothing OrElse _Restitution.ID <> RestitutionID Then
                    _Restitution = New cRestitution(_DB)
                    ' A zero or negative ID never reaches the database, and a Load result of 0
                    ' counts as not found; both cases return Nothing.
                    If RestitutionID <= 0 OrElse _Restitution.Load(RestitutionID) = 0 Then _Restitution = Nothing
                End If
                Return _Restitution
            End Get
        End Property

        Private _RestitutionDetail As cRestitutionDetail

        ''' <summary>The cRestitutionDetail of RestitutionDetailID, loaded on first use.</summary>
        Public ReadOnly Property RestitutionDetail As cRestitutionDetail
            Get
                ' Same reload rule as Restitution: an empty cache or a changed RestitutionDetailID
                ' triggers a fresh load.
                If _RestitutionDetail Is Nothing OrElse _RestitutionDetail.ID <> RestitutionDetailID Then
                    _RestitutionDetail = New cRestitutionDetail(_DB)
                    If RestitutionDetailID <= 0 OrElse _RestitutionDetail.Load(RestitutionDetailID) = 0 Then _RestitutionDetail = Nothing
                End If
                Return _RestitutionDetail
            End Get
        End Property

        ''' <summary>The cCaseFees that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCaseFees As cCaseFees
            Get
                Return TryCast(ParentCollection, cCaseFees)
            End Get
        End Property

        Private _ParentCase As cCase

        ''' <summary>The case that holds this object, else the case of CaseID (loaded once).</summary>
        Public ReadOnly Property ParentCase As cCase
            Get
                ' A case found above this fee takes priority over CaseID, even when the two
                ' differ, and the cache field is left untouched.
                Dim lCase As cCase = GetParentOfType(Of cCase)()
                If lCase IsNot Nothing Then Return lCase
                ' The cached case is compared by its CaseID, so moving CaseID from 10 to 12
                ' reloads case 12 on the next read.
                If _ParentCase Is Nothing OrElse _ParentCase.CaseID <> CaseID Then
                    _ParentCase = New cCase(_DB)
                    ' When CaseID is not positive or the case is not found, the result is Nothing
                    ' and the lookup is tried again on the next read.
                    If CaseID <= 0 OrElse _ParentCase.Load(CaseID) = 0 Then _ParentCase = Nothing
                End If
                Return _ParentCase
            End Get
        End Property

    End Class

End Namespace
