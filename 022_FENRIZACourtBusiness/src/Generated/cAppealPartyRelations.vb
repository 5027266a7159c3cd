' Generated: the child collections (loaded by AppealPartyID) and the referenced objects of cAppealParty.
Namespace FENRIZA.Court.Business

    Partial Public Class cAppealParty
        Private _Party As cParty

        ''' <summary>The cParty of PartyID, loaded on first use.</summary>
        Public ReadOnly Property Party As cParty
            Get
                If _Party Is Nothing OrElse _Party.ID <> PartyID Then
                    _Party = New cParty(_DB)
                    If PartyID <= 0 OrElse _Party.Load(PartyID) = 0 Then _Party = Nothing
                End If
                Return _Party
            End Get
        End Property

        ''' <summary>The cAppealPartys that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentAppealPartys As cAppealPartys
            Get
                Return TryCast(ParentCollection, cAppealPartys)
            End Get
        End Property

    End Class

End Namespace
