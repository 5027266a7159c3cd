' Generated: the child collections (loaded by PartyID) and the referenced objects of cParty.
Namespace FENRIZA.Court.Business

    Partial Public Class cParty
        Private _PartyAttributes As cPartyAttributes

        <ForeignKeyTable("tblPartyAttribute")>
        Public ReadOnly Property PartyAttributes As cPartyAttributes
            Get
                Return ChildList(_PartyAttributes, Me)
            End Get
        End Property

        Private _PartyNotifications As cPartyNotifications

        <ForeignKeyTable("tblPartyNotification")>
        Public ReadOnly Property PartyNotifications As cPartyNotifications
            Get
                Return ChildList(_PartyNotifications, Me)
            End Get
        End Property

        Private _PartyRelationships As cPartyRelationships

        <ForeignKeyTable("tblPartyRelationship")>
        Public ReadOnly Property PartyRelationships As cPartyRelationships
            Get
                Return ChildList(_PartyRelationships, Me)
            End Get
        End Property

        Private _QueueJudgeWarrants As cQueueJudgeWarrants

        <ForeignKeyTable("tblQueueJudgeWarrant")>
        Public ReadOnly Property QueueJudgeWarrants As cQueueJudgeWarrants
            Get
                Return ChildList(_QueueJudgeWarrants, Me)
            End Get
        End Property

        ''' <summary>The cParties that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentParties As cParties
            Get
                Return TryCast(ParentCollection, cParties)
            End Get
        End Property

        ''' <summary>The cPartys that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentPartys As cPartys
            Get
                Return TryCast(ParentCollection, cPartys)
            End Get
        End Property

    End Class

End Namespace
