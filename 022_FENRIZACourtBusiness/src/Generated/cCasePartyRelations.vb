' Generated: the child collections (loaded by CasePartyID) and the referenced objects of cCaseParty.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseParty
        ''' <summary>
        ''' Backing field for CasePartyAddresses. The getter passes it to ChildList with Me, and the
        ''' three collections below follow the same pattern.
        ''' </summary>
        Private _CasePartyAddresses As cCasePartyAddresses

        <ForeignKeyTable("tblCasePartyAddress")>
        Public ReadOnly Property CasePartyAddresses As cCasePartyAddresses
            Get
                Return ChildList(_CasePartyAddresses, Me)
            End Get
        End Property

        Private _CasePartyAlerts As cCasePartyAlerts

        <ForeignKeyTable("tblCasePartyAlert")>
        Public ReadOnly Property CasePartyAlerts As cCasePartyAlerts
            Get
                Return ChildList(_CasePartyAlerts, Me)
            End Get
        End Property

        Private _CasePartyAttributes As cCasePartyAttributes

        <ForeignKeyTable("tblCasePartyAttribute")>
        Public ReadOnly Property CasePartyAttributes As cCasePartyAttributes
            Get
                Return ChildList(_CasePartyAttributes, Me)
            End Get
        End Property

        Private _CasePartyEmailAddresss As cCasePartyEmailAddresss

        <ForeignKeyTable("tblCasePartyEmailAddress")>
        Public ReadOnly Property CasePartyEmailAddresss As cCasePartyEmailAddresss
            Get
                Return ChildList(_CasePartyEmailAddresss, Me)
            End Get
        End Property

        Private _Party As cParty

        ''' <summary>The cParty of PartyID, loaded on first use.</summary>
        Public Property Party As cParty
            Get
                ' Reload when nothing is cached or when the cached party's ID no longer matches
                ' PartyID. For example, if PartyID changes from 12 to 15, the next read drops the
                ' party of 12 and loads 15.
                If _Party Is Nothing OrElse _Party.ID <> PartyID Then
                    _Party = New cParty(_DB)
                    ' The PartyID <= 0 test short-circuits, so Load is never called for 0 or a
                    ' negative ID. A Load result of 0 also clears the field, so the getter returns
                    ' Nothing and tries again on the next read.
                    If PartyID <= 0 OrElse _Party.Load(PartyID) = 0 Then _Party = Nothing
                End If
                Return _Party
            End Get
            Set(ByVal value As cParty)
                _Party = value
                ' Keeps PartyID in step with the assigned object. Assigning Nothing sets PartyID
                ' to 0, and the getter then returns Nothing.
                PartyID = If(value Is Nothing, 0, value.PartyID)
            End Set
        End Property

        ''' <summary>The cCaseParties that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentCaseParties As cCaseParties
            Get
                Return TryCast(ParentCollection, cCaseParties)
            End Get
        End Property

        Private _ParentCase As cCase

        ''' <summary>The case that holds this object, else the case of CaseID (loaded once).</summary>
        Public ReadOnly Property ParentCase As cCase
            Get
                ' An enclosing cCase takes precedence over a database load, so a party read
                ' through a case's CaseParties does not need a copy loaded by CaseID. The cached
                ' lookup below runs only when GetParentOfType returns Nothing.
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
