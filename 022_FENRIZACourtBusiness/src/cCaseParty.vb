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
                Return lGlobals.CasePartyTypes.FirstOrDefault(Function(t) String.Equals(t.CasePartyTypeCode, CasePartyType, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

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
