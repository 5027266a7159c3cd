' What the main program's (010) case and party screens call of the case and party lists and
' types: the parents of a case's child lists, a defendant's other cases, the special uses of a
' case party type, a case type's access right, agencies and users looked up by code and login,
' a party's relations and tests.
Namespace FENRIZA.Court.Business

    ''' <summary>The special use of a case party type (tblCasePartyType.SpecialUseCode).</summary>
    Public Enum CasePartyTypeSpecialUseEnum
        None = 0
        Defendant = 1
        Plaintiff = 2
        Judge = 3
        Attorney = 4
        Interpreter = 5
    End Enum

    ''' <summary>A party's security (tblCaseParty.PartySecurity), as the check screens name it.</summary>
    Public Enum PartySecurityLevelID
        Normal = Global.CourtConstants.CaseSecurity.Normal
        Sealed = Global.CourtConstants.CaseSecurity.Sealed
        Expunged = Global.CourtConstants.CaseSecurity.Expunged
        Confidential = Global.CourtConstants.CaseSecurity.Confidential
    End Enum

    ' The child lists and parents as the generated layer's callers reach them.
    Partial Public Class cBaseCaseType
        Public ReadOnly Property CasePartyTypes As cCasePartyTypes
            Get
                Return DirectCast(Me, cCaseType).CasePartyTypes
            End Get
        End Property
    End Class

    Partial Public Class cBaseParty
        Public ReadOnly Property PartyNames As cPartyNames
            Get
                Return DirectCast(Me, cParty).PartyNames
            End Get
        End Property
    End Class

    Partial Public Class cBaseCaseDockets
        Public ReadOnly Property ParentCase As cCase
            Get
                Return TryCast(ParentItem, cCase)
            End Get
        End Property
    End Class

    Partial Public Class cBaseCaseFees
        Public ReadOnly Property ParentCase As cCase
            Get
                Return TryCast(ParentItem, cCase)
            End Get
        End Property
    End Class

    Partial Public Class cBaseCaseCompliances
        Public ReadOnly Property ParentCase As cCase
            Get
                Return TryCast(ParentItem, cCase)
            End Get
        End Property
    End Class

    Partial Public Class cCases
        Private _IsDisposed As Boolean

        Public ReadOnly Property IsDisposed As Boolean
            Get
                Return _IsDisposed
            End Get
        End Property

        Public Overrides Sub Dispose()
            MyBase.Dispose()
            _IsDisposed = True
        End Sub

        ''' <summary>
        ''' Takes the case out of the list and leaves the case as it is: a list of cases holds the
        ''' shared open cases (the report queue, the cashier, appeals), which stay on file.
        ''' </summary>
        Public Overrides Sub Remove(ByVal pItem As cCase)
            MyBase.Remove(pItem)
            If pItem IsNot Nothing AndAlso _Removed.Remove(pItem) Then pItem.IsDeleted = False
        End Sub

        Private Shared Function LoadCases(ByVal pSQL As String, ByVal pID As Integer) As List(Of cCase)
            Dim lCases As New cCases(DB(), CourtDataLayer.GlobalsShared)
            lCases.LoadBySQL(pSQL, DB().Param("@ID", pID))
            Return lCases.ToList
        End Function

        ''' <summary>The other cases that share a party with the case.</summary>
        Public Shared Function GetCasesWithSamePartyToCase(ByVal pCaseID As Integer) As List(Of cCase)
            Return LoadCases("SELECT * FROM tblCase WHERE CaseID <> @ID AND CaseID IN (SELECT CaseID FROM tblCaseParty WHERE PartyID IN (SELECT PartyID FROM tblCaseParty WHERE CaseID = @ID AND PartyID > 0)) ORDER BY CaseID", pCaseID)
        End Function

        ''' <summary>The cases whose first defendant, or a defendant party, is the party.</summary>
        Public Shared Function GetCasesWithDefendant(ByVal pPartyID As Integer) As List(Of cCase)
            Return LoadCases("SELECT * FROM tblCase WHERE FirstDefendantID = @ID OR CaseID IN (SELECT CaseID FROM tblCaseParty WHERE PartyID = @ID AND CasePartyType = 'DEF') ORDER BY CaseID", pPartyID)
        End Function
    End Class

    Partial Public Class cCaseType
        ''' <summary>The right that gives access to the case type: AccessCaseType_ and its code.</summary>
        Public Function GetRightName() As String
            Return "AccessCaseType_" & If(CaseType, "").Trim
        End Function
    End Class

    Partial Public Class cPartyAgencies
        ''' <summary>The agencies that fit the filter (DataView RowFilter syntax, e.g. "PrimaryPartySubType='COLL'"), sorted by the field.</summary>
        Public Function GetFilteredSortedArray(ByVal pSortField As String, ByVal pRowFilter As String) As cPartyAgency()
            Dim lView As DataView = GetDataViewSorted(pSortField, pRowFilter, False)
            Return lView.Cast(Of DataRowView).Select(Function(r) GetByID(CIntFromObj(r("PartyID")))).Where(Function(a) a IsNot Nothing).ToArray
        End Function
    End Class

    Partial Public Class cPartyAgency
        Public Sub New()
        End Sub

        Public Sub New(ByVal pDataBase As FENRIZADataBase, Optional ByVal pGlobals As cGlobal = Nothing)
            MyBase.New(pDataBase, pGlobals)
        End Sub

        ''' <summary>Loads the agency (party type AGCY) of that code; its ID, 0 when there is none.</summary>
        Public Function LoadByPartyCode(ByVal pPartyCode As String) As Integer
            Return If(LoadByPrimaryPartyTypePartyCode("AGCY", pPartyCode), ID, 0)
        End Function
    End Class

    Partial Public Class cPartyUser
        ''' <summary>Loads another party (not pExceptPartyID) that uses the login; the rows loaded (0: the login is free).</summary>
        Public Function LoadByUserLoginButNotXID(ByVal pUserLogin As String, ByVal pExceptPartyID As Integer) As Integer
            Dim lID As Integer = CIntFromObj(Scalar(_DB, "SELECT TOP 1 PartyID FROM tblParty WHERE UserLogin = @Login AND PartyID <> @ID ORDER BY PartyID", "@Login", If(pUserLogin, "").Trim, "@ID", pExceptPartyID))
            Return If(lID > 0, Load(lID), 0)
        End Function
    End Class

    Partial Public Class cPartyRelationship
        Private _RelatedParty As cParty

        ''' <summary>The party the relationship is with; Nothing when none is set.</summary>
        Public ReadOnly Property RelatedParty As cParty
            Get
                If RelatedPartyID <= 0 Then Return Nothing
                If _RelatedParty Is Nothing OrElse _RelatedParty.ID <> RelatedPartyID Then
                    _RelatedParty = New cParty(_DB)
                    If _RelatedParty.Load(RelatedPartyID) = 0 Then _RelatedParty = Nothing
                End If
                Return _RelatedParty
            End Get
        End Property

        Public ReadOnly Property DisplayName As String
            Get
                Return If(RelatedParty Is Nothing, "", RelatedParty.DisplayName)
            End Get
        End Property
    End Class

    Partial Public Class cPartyTest
        ''' <summary>The summary the probation officer writes of the test.</summary>
        <DBColumn("nvarchar")>
        Public Property Summary As String
            Get
                Return CStrFromObj(GetValue("Summary"))
            End Get
            Set(ByVal value As String)
                SetValue("Summary", value)
            End Set
        End Property
    End Class

End Namespace
