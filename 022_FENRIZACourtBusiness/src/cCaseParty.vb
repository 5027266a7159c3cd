' A party's place in a case: its type there (DEF, PLTF, ATT, JDG...), sequence and disposition.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseParty

        Public Enum CasePartyTypeClassification
            NotSet = 0
            DefendantPartyType = 1
            PlaintiffAttorney = 2
            DefendantAttorney = 3
        End Enum

        ''' <summary>How a screen classed the party for the moment (not stored).</summary>
        Public Property MemoryCasePartyTypeClassification As CasePartyTypeClassification = CasePartyTypeClassification.NotSet

        Public ReadOnly Property IsSealed As Boolean
            Get
                Return PartySecurity = Global.CourtConstants.CaseSecurity.Sealed
            End Get
        End Property

        Public ReadOnly Property IsExpunged As Boolean
            Get
                Return PartySecurity = Global.CourtConstants.CaseSecurity.Expunged
            End Get
        End Property

        Public ReadOnly Property IsConfidential As Boolean
            Get
                Return PartySecurity = Global.CourtConstants.CaseSecurity.Confidential
            End Get
        End Property

        ''' <summary>The party type of CasePartyType in the global list; Nothing if it is not there.</summary>
        Public ReadOnly Property CasePartyTypeClass As cCasePartyType
            Get
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                If lGlobals Is Nothing Then Return Nothing
                Return lGlobals.CasePartyTypes.FirstOrDefault(Function(t) String.Equals(t.CasePartyType, CasePartyType, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

#Region "Attorneys and security"
        ''' <summary>The name a screen shows for the party before it is stored.</summary>
        Public Property MemoryDisplayName As String = ""

        ''' <summary>The attorneys of the party in the case (case parties whose parent is this one), primary first.</summary>
        Public ReadOnly Property Attorneys As List(Of cCaseParty)
            Get
                Dim lParties As cCaseParties = ParentCaseParties
                If lParties Is Nothing OrElse CasePartyID = 0 Then Return New List(Of cCaseParty)
                Return lParties.Where(Function(p) p.ParentCasePartyID = CasePartyID AndAlso Not p.IsDeleted).OrderBy(Function(p) p.PartySequence).ThenBy(Function(p) p.CasePartyID).ToList
            End Get
        End Property

        Public Function GetAttorneyByPartyID(ByVal pPartyID As Integer) As cCaseParty
            Return Attorneys.FirstOrDefault(Function(a) a.PartyID = pPartyID)
        End Function

        ''' <summary>Adds the party as this party's attorney in the case (type ATT), last in order.</summary>
        Public Function AddAttorney(ByVal pPartyID As Integer) As cCaseParty
            Dim lAttorney As cCaseParty = GetAttorneyByPartyID(pPartyID)
            If lAttorney IsNot Nothing Then Return lAttorney
            lAttorney = New cCaseParty(_DB) With {.PartyID = pPartyID, .CasePartyType = "ATT", .CaseID = CaseID}
            Return AddAttorney(lAttorney)
        End Function

        Public Function AddAttorney(ByVal pAttorney As cCaseParty) As cCaseParty
            pAttorney.ParentCasePartyID = CasePartyID
            pAttorney.PartySequence = Attorneys.Count + 1
            If ParentCaseParties IsNot Nothing AndAlso Not ParentCaseParties.Contains(pAttorney) Then ParentCaseParties.Add(pAttorney)
            Return pAttorney
        End Function

        ''' <summary>Puts the attorney first; the others keep their order behind it.</summary>
        Public Sub MakeAttorneyPrimaryAttorney(ByVal pAttorney As cCaseParty)
            Dim lOrder As New List(Of cCaseParty) From {pAttorney}
            lOrder.AddRange(Attorneys.Where(Function(a) a IsNot pAttorney))
            For i As Integer = 0 To lOrder.Count - 1
                lOrder(i).PartySequence = i + 1
            Next
        End Sub

        ''' <summary>Takes all attorneys of the party out of the case (deleted when the case is saved).</summary>
        Public Sub ClearAllAttorneys()
            For Each lAttorney As cCaseParty In Attorneys
                ParentCaseParties.Remove(lAttorney)
            Next
        End Sub

        Public Sub Seal(Optional ByVal pDocket As Object = Nothing)
            PartySecurity = Global.CourtConstants.CaseSecurity.Sealed
        End Sub

        Public Sub Expunge(Optional ByVal pDocket As Object = Nothing)
            PartySecurity = Global.CourtConstants.CaseSecurity.Expunged
        End Sub

        Public Sub SetConfidential(Optional ByVal pDocket As Object = Nothing)
            PartySecurity = Global.CourtConstants.CaseSecurity.Confidential
        End Sub

        Public Sub UnSeal()
            If IsSealed Then PartySecurity = Global.CourtConstants.CaseSecurity.Normal
        End Sub

        Public Sub UnExpunge()
            If IsExpunged Then PartySecurity = Global.CourtConstants.CaseSecurity.Normal
        End Sub

        Public Sub UnSetConfidential()
            If IsConfidential Then PartySecurity = Global.CourtConstants.CaseSecurity.Normal
        End Sub
#End Region

        Public ReadOnly Property IsADefendant As Boolean
            Get
                Return String.Equals(CasePartyType, "DEF", StringComparison.OrdinalIgnoreCase)
            End Get
        End Property

        Public ReadOnly Property IsAPlaintiff As Boolean
            Get
                Return String.Equals(CasePartyType, "PLTF", StringComparison.OrdinalIgnoreCase)
            End Get
        End Property

        Public ReadOnly Property DisplayName As String
            Get
                Return If(Party Is Nothing, "", Party.DisplayName)
            End Get
        End Property

        Public ReadOnly Property ProperName As String
            Get
                Return If(Party Is Nothing, "", Party.ProperName)
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return DisplayName
        End Function

        ''' <summary>The CaseID of a case party; 0 when there is none.</summary>
        Public Shared Function CaseIDByCasePartyID(ByVal pCasePartyID As Integer, Optional ByVal pDB As FENRIZADataBase = Nothing) As Integer
            Return CIntFromObj(Scalar(DB(pDB), "SELECT CaseID FROM tblCaseParty WHERE CasePartyID = @CasePartyID", "@CasePartyID", pCasePartyID))
        End Function

    End Class

End Namespace
