' Members that the main program's (010) screens call: the parents of child lists, a case's
' parties by type and count, a bond's parties typed in, a printed document's record, a party's
' names.
Namespace FENRIZA.Court.Business

    Partial Public Class cBaseCaseCharges
        Public ReadOnly Property ParentCase As cCase
            Get
                Return TryCast(ParentItem, cCase)
            End Get
        End Property
    End Class

    Partial Public Class cCaseCharges
        ''' <summary>Whether every charge of the case is decided, as the case judges it.</summary>
        Public ReadOnly Property AllChargesDisposed As Boolean
            Get
                Return Me.All(Function(c) c.ChargeIsDisposed)
            End Get
        End Property
    End Class

    Partial Public Class cCasePartyAddresses
        Public ReadOnly Property ParentCaseParty As cCaseParty
            Get
                Return TryCast(ParentItem, cCaseParty)
            End Get
        End Property
    End Class

    Partial Public Class cCaseEvidences
        Public ReadOnly Property ParentCase As cCase
            Get
                Return TryCast(ParentItem, cCase)
            End Get
        End Property
    End Class

    Partial Public Class cCaseNotes
        Public ReadOnly Property ParentCaseDocket As cCaseDocket
            Get
                Return TryCast(ParentItem, cCaseDocket)
            End Get
        End Property
    End Class

    Partial Public Class cCaseParties
        Public Function ContainsPartyID(ByVal pPartyID As Integer) As Boolean
            Return Me.Any(Function(p) Not p.IsDeleted AndAlso p.PartyID = pPartyID)
        End Function

        ''' <summary>The case's parties of the type, in their sequence.</summary>
        Public Function GetPartiesByCasePartyType(ByVal pCasePartyType As String) As List(Of cCaseParty)
            Return Me.Where(Function(p) Not p.IsDeleted AndAlso String.Equals(If(p.CasePartyType, "").Trim, If(pCasePartyType, "").Trim, StringComparison.OrdinalIgnoreCase)).OrderBy(Function(p) p.PartySequence).ToList
        End Function

        Private ReadOnly Property CaseCourtType As cCourtType
            Get
                Return TryCast(ParentItem, cCase)?.CourtType
            End Get
        End Property

        Public ReadOnly Property DefendantCount As Integer
            Get
                Return CountByPartyType(If(CaseCourtType?.CasePartyTypeDEF, "DEF"))
            End Get
        End Property

        Public ReadOnly Property PlaintiffCount As Integer
            Get
                Return CountByPartyType(If(CaseCourtType?.CasePartyTypePLTF, "PLTF"))
            End Get
        End Property

        ''' <summary>The case's parties other than its judges.</summary>
        Public Function GetNonJudgeParties() As cCaseParties
            Dim lJudge As String = If(CaseCourtType?.CasePartyTypeJDG, "JDG")
            Return Subset(Of cCaseParties)(Me.Where(Function(p) Not p.IsDeleted AndAlso Not String.Equals(If(p.CasePartyType, "").Trim, lJudge, StringComparison.OrdinalIgnoreCase)))
        End Function

        ''' <summary>Numbers the parties of the type 1, 2, ... in their order, the given party keeping its place.</summary>
        Public Sub ResequencePartiesByCasePartyType(ByVal pCaseParty As cCaseParty, ByVal pCasePartyType As String)
            Dim lSequence As Integer = 0
            For Each lParty As cCaseParty In GetPartiesByCasePartyType(pCasePartyType).OrderBy(Function(p) If(p.PartySequence > 0, p.PartySequence, Integer.MaxValue)).ThenBy(Function(p) p Is pCaseParty)
                lSequence += 1
                If lParty.PartySequence <> lSequence Then lParty.PartySequence = lSequence
            Next
        End Sub
    End Class

    Partial Public Class cCaseParty
        ''' <summary>The party's own primary type (e.g. ATT for an attorney).</summary>
        Public ReadOnly Property PrimaryPartyType As String
            Get
                Return If(Party Is Nothing, "", If(Party.PrimaryPartyType, ""))
            End Get
        End Property
    End Class

    Partial Public Class cParty
        Public ReadOnly Property PrimaryEmailAddress As String
            Get
                Return EMailAddress
            End Get
        End Property

        ''' <summary>The display name of the user who changed the party last.</summary>
        Public ReadOnly Property ModifiedByDisplayName As String
            Get
                Return If(ModifyByUserID > 0, GetPartyDisplayName(ModifyByUserID, _DB), "")
            End Get
        End Property

        ''' <summary>"PIN - name" of the party, as messages about it show it.</summary>
        Public ReadOnly Property PINWithName As String
            Get
                Return String.Format("{0} - {1}", PartyID, DisplayName)
            End Get
        End Property
    End Class

    Partial Public Class cPartyName
        ''' <summary>"Last, First Middle" (a business's name alone).</summary>
        Public ReadOnly Property DisplayName As String
            Get
                If String.IsNullOrWhiteSpace(FirstName) Then Return If(LastOrBusinessName, "").Trim
                Return (If(LastOrBusinessName, "").Trim & ", " & FirstName.Trim & " " & If(MiddleName, "").Trim).Trim
            End Get
        End Property
    End Class

    Partial Public Class cCaseBond
        ''' <summary>Puts a defendant's name and address typed in a screen on the bond; with pNameAndParty also the name and party.</summary>
        Public Sub ImportDefendantAddressInfo(ByVal pFields As cPartyFields, ByVal pNameAndParty As Boolean)
            If pFields Is Nothing Then Exit Sub
            If pNameAndParty Then DefendantPartyID = pFields.PartyID
            DefendantAddress1 = pFields.Address1 : DefendantAddress2 = pFields.Address2 : DefendantCity = pFields.City
            DefendantState = pFields.State : DefendantZip = pFields.Zip : DefendantCountry = pFields.Country
        End Sub

        Public Sub ImportDepositorAddressInfo(ByVal pFields As cPartyFields, ByVal pNameAndParty As Boolean)
            If pFields Is Nothing Then Exit Sub
            If pNameAndParty Then
                DepositorPartyID = pFields.PartyID
                DepositorName = pFields.Name
            End If
            DepositorAddress1 = pFields.Address1 : DepositorAddress2 = pFields.Address2 : DepositorCity = pFields.City
            DepositorState = pFields.State : DepositorZip = pFields.Zip : DepositorCountry = pFields.Country
        End Sub

        Public Sub ImportAssignedToAddressInfo(ByVal pFields As cPartyFields, ByVal pNameAndParty As Boolean)
            If pFields Is Nothing Then Exit Sub
            If pNameAndParty Then
                AssignedToPartyID = pFields.PartyID
                AssignedToName = pFields.Name
            End If
            AssignedToAddress1 = pFields.Address1 : AssignedToAddress2 = pFields.Address2 : AssignedToCity = pFields.City
            AssignedToState = pFields.State : AssignedToZip = pFields.Zip : AssignedToCountry = pFields.Country
        End Sub
    End Class

    Partial Public Class cQuerySaveHeader
        ''' <summary>The document (tblDocument) the printed report was saved as.</summary>
        <DBColumn("int")>
        Public Property DocumentID As Integer
            Get
                Return CIntFromObj(GetValue("DocumentID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DocumentID", value)
            End Set
        End Property

        Private _Document As cDocument

        ''' <summary>The document the report was saved as; Nothing before it is saved.</summary>
        Public Property Document As cDocument
            Get
                If _Document Is Nothing AndAlso DocumentID > 0 Then
                    Dim lDocument As New cDocument(_DB)
                    If lDocument.Load(DocumentID) Then _Document = lDocument
                End If
                Return _Document
            End Get
            Set(ByVal value As cDocument)
                _Document = value
            End Set
        End Property
    End Class

    Partial Public Class cQueries
        ''' <summary>The court type's query of that special use (lookup group QuerySpecialUseCodes, e.g. a continuance notice); Nothing when it has none.</summary>
        Public Function GetByCourtTypeSpecialUseCode(ByVal pCourtTypeID As Integer, ByVal pSpecialUseCode As Integer) As cQuery
            Dim lQueryID As Integer = CIntFromObj(Scalar(_DB, "SELECT TOP 1 QueryID FROM tblCourtTypeQuery WHERE CourtTypeID = @CourtTypeID AND SpecialUseCode = @SpecialUseCode ORDER BY DisplayOrder", "@CourtTypeID", pCourtTypeID, "@SpecialUseCode", pSpecialUseCode))
            Return If(lQueryID > 0, GetByID(lQueryID), Nothing)
        End Function
    End Class

    Partial Public Class cCaseType
        <DBColumn("nvarchar")>
        Public Property CaseTypeDescription As String
            Get
                Return CStrFromObj(GetValue("CaseTypeDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("CaseTypeDescription", value)
            End Set
        End Property
    End Class

    Partial Public Class cCaseCharge
        ''' <summary>Set while a charge is shown before it is added to the case (it has no restitution yet).</summary>
        Public Property Temporary As Boolean
    End Class

End Namespace
