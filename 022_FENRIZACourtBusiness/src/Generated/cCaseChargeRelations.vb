' Generated: the child collections (loaded by CaseChargeID) and the referenced objects of cCaseCharge.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseCharge
        ''' <summary>
        ''' Backing field for CaseBonds, handed to ChildList together with this charge on every
        ''' read; the ForeignKeyTable attribute names the child table.
        ''' </summary>
        Private _CaseBonds As cCaseBonds

        <ForeignKeyTable("tblCaseBond")>
        Public ReadOnly Property CaseBonds As cCaseBonds
            Get
                Return ChildList(_CaseBonds, Me)
            End Get
        End Property

        Private _CaseChargeProbationConditions As cCaseChargeProbationConditions

        <ForeignKeyTable("tblCaseChargeProbationCondition")>
        Public ReadOnly Property CaseChargeProbationConditions As cCaseChargeProbationConditions
            Get
                Return ChildList(_CaseChargeProbationConditions, Me)
            End Get
        End Property

        Private _CaseChargeRecommendations As cCaseChargeRecommendations

        <ForeignKeyTable("tblCaseChargeRecommendation")>
        Public ReadOnly Property CaseChargeRecommendations As cCaseChargeRecommendations
            Get
                Return ChildList(_CaseChargeRecommendations, Me)
            End Get
        End Property

        Private _CaseChargeSentenceProvisions As cCaseChargeSentenceProvisions

        <ForeignKeyTable("tblCaseChargeSentenceProvision")>
        Public ReadOnly Property CaseChargeSentenceProvisions As cCaseChargeSentenceProvisions
            Get
                Return ChildList(_CaseChargeSentenceProvisions, Me)
            End Get
        End Property

        Private _CaseChargeSentenceStatuses As cCaseChargeSentenceStatuses

        <ForeignKeyTable("tblCaseChargeSentenceStatus")>
        Public ReadOnly Property CaseChargeSentenceStatuses As cCaseChargeSentenceStatuses
            Get
                Return ChildList(_CaseChargeSentenceStatuses, Me)
            End Get
        End Property

        Private _CaseChargeSpecialSentenceProvisions As cCaseChargeSpecialSentenceProvisions

        <ForeignKeyTable("tblCaseChargeSpecialSentenceProvision")>
        Public ReadOnly Property CaseChargeSpecialSentenceProvisions As cCaseChargeSpecialSentenceProvisions
            Get
                Return ChildList(_CaseChargeSpecialSentenceProvisions, Me)
            End Get
        End Property

        ''' <summary>
        ''' Cache for Citation, checked against CitationID on every read.
        ''' </summary>
        Private _Citation As cCitation

        ''' <summary>The cCitation of CitationID, loaded on first use.</summary>
        Public ReadOnly Property Citation As cCitation
            Get
                ' The cache is dropped whenever its ID no longer matches CitationID, so changing
                ' CitationID makes the next read load the new citation.
                If _Citation Is Nothing OrElse _Citation.ID <> CitationID Then
                    _Citation = New cCitation(_DB)
                    ' OrElse skips Load for IDs of zero or less, and a Load result of 0 also gives
                    ' Nothing. For example, CitationID = 0 returns Nothing without a database
                    ' call. CitationID = 42 with no row also returns Nothing, and because the
                    ' field is then Nothing, the next read tries Load again.
                    If CitationID <= 0 OrElse _Citation.Load(CitationID) = 0 Then _Citation = Nothing
                End If
                Return _Citation
            End Get
        End Property

        Private _Restitution As cRestitution

        ''' <summary>The cRestitution of RestitutionID, loaded on first use.</summary>
        Public Property Restitution As cRestitution
            Get
                If _Restitution Is Nothing OrElse _Restitution.ID <> RestitutionID Then
                    _Restitution = New cRestitution(_DB)
                    If RestitutionID <= 0 OrElse _Restitution.Load(RestitutionID) = 0 Then _Restitution = Nothing
                End If
                Return _Restitution
            End Get
            Set(ByVal value As cRestitution)
                ' Storing the object first lets the getter return it without a load, provided its
                ' ID equals the RestitutionID written next. Assigning Nothing sets RestitutionID
                ' to 0, and the next read then returns Nothing.
                _Restitution = value
                RestitutionID = If(value Is Nothing, 0, value.RestitutionID)
            End Set
        End Property

        ''' <summary>The cCaseCharges that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCaseCharges As cCaseCharges
            Get
                ' TryCast yields Nothing when there is no owning collection or it is of another
                ' type.
                Return TryCast(ParentCollection, cCaseCharges)
            End Get
        End Property

        Private _ParentCase As cCase

        ''' <summary>The case that holds this object, else the case of CaseID (loaded once).</summary>
        Public ReadOnly Property ParentCase As cCase
            Get
                ' A case returned by GetParentOfType takes precedence, so CaseID is ignored, even
                ' if it differs, whenever one is found.
                Dim lCase As cCase = GetParentOfType(Of cCase)()
                If lCase IsNot Nothing Then Return lCase
                ' The cached case is compared by CaseID, so it reloads after CaseID changes. A
                ' CaseID of zero or less, or a Load result of 0, yields Nothing.
                If _ParentCase Is Nothing OrElse _ParentCase.CaseID <> CaseID Then
                    _ParentCase = New cCase(_DB)
                    If CaseID <= 0 OrElse _ParentCase.Load(CaseID) = 0 Then _ParentCase = Nothing
                End If
                Return _ParentCase
            End Get
        End Property

    End Class

End Namespace
