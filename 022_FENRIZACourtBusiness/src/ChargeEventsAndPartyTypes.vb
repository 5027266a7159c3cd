' The charge events the main program's (010) charge screens handle (a citation needed, added or
' removed, a field that fails validation), and the party-type, division and party lists'
' members its party screens call.
Namespace CourtConstants
    ''' <summary>A case party type as the party screens name it.</summary>
    Public Interface ICasePartyType
        ReadOnly Property Description As String
    End Interface
End Namespace

Namespace FENRIZA.Court.Business

    Partial Public Class cCaseCharge
        ''' <summary>The charge's citation; setting one raises CitationAdded, clearing it CitationRemoved.</summary>
        Public Overrides Property CitationID As Integer
            Get
                Return MyBase.CitationID
            End Get
            Set(ByVal value As Integer)
                Dim lOld As Integer = MyBase.CitationID
                If value = lOld Then Exit Property
                MyBase.CitationID = value
                If value > 0 Then
                    If Citation IsNot Nothing Then RaiseEvent CitationAdded(Me, New CitationAddedEventArgs(Citation, Nothing))
                ElseIf lOld > 0 Then
                    RaiseEvent CitationRemoved(Me, False)
                End If
            End Set
        End Property

        ''' <summary>A statute that requires a citation, on a charge that has none, raises CitationNeeded.</summary>
        Private Sub CheckCitationNeeded(ByVal sender As Object, ByVal e As EventArgs) Handles Me.CourtStatuteIDChanged
            If CitationID <= 0 AndAlso CurrentPhaseStatute IsNot Nothing AndAlso CurrentPhaseStatute.CitationRequired Then RaiseEvent CitationNeeded(Me, EventArgs.Empty)
        End Sub

        ''' <summary>A changed field that breaks its field default's rule raises ValidationError with the rule's message.</summary>
        Private Sub CheckChangedField(ByVal sender As Object, ByVal e As ComponentModel.PropertyChangedEventArgs) Handles Me.PropertyChanged
            If String.IsNullOrEmpty(e.PropertyName) Then Exit Sub
            For Each lField As cValidationField In Me.Validate(Nothing, "Charge").Validations.Where(Function(v) v.ValidationLevel = eValidationLevel.Error AndAlso String.Equals(v.FieldName, e.PropertyName, StringComparison.OrdinalIgnoreCase))
                RaiseEvent ValidationError("Charge", Me, lField.Message)
            Next
        End Sub
    End Class

    Partial Public Class cCasePartyType
        Implements Global.CourtConstants.ICasePartyType

        Public Enum enumSpecialUseCode
            eNone = CasePartyTypeSpecialUseEnum.None
            eDefendant = CasePartyTypeSpecialUseEnum.Defendant
            ePlaintiff = CasePartyTypeSpecialUseEnum.Plaintiff
            eJudge = CasePartyTypeSpecialUseEnum.Judge
            eAttorney = CasePartyTypeSpecialUseEnum.Attorney
            eInterpreter = CasePartyTypeSpecialUseEnum.Interpreter
        End Enum

        Private ReadOnly Property ICasePartyType_Description As String Implements Global.CourtConstants.ICasePartyType.Description
            Get
                Return Description
            End Get
        End Property

        ''' <summary>Parties of the type may be owed restitution (the restitution screen's victims).</summary>
        <DBColumn("bit")>
        Public Property AllowRestitution As Boolean
            Get
                Return CBoolFromObj(GetValue("AllowRestitution"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AllowRestitution", value)
            End Set
        End Property
    End Class

    Partial Public Class cDivision
        Private _DivisionJudges As cDivisionJudges

        ''' <summary>The judges of the division with their case load shares (tblDivisionJudge by DivisionID).</summary>
        <ForeignKeyTable("tblDivisionJudge")>
        Public ReadOnly Property DivisionJudges As cDivisionJudges
            Get
                Return ChildList(_DivisionJudges, Me)
            End Get
        End Property
    End Class

    Partial Public Class cPartyAddresses
        Public ReadOnly Property ParentParty As cParty
            Get
                Return TryCast(ParentItem, cParty)
            End Get
        End Property
    End Class

    Partial Public Class cPartyPhone
        <DBColumn("int")>
        Public Property CreateByUserID As Integer
            Get
                Return CIntFromObj(GetValue("CreateByUserID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CreateByUserID", value)
            End Set
        End Property

        ''' <summary>The name of the user who entered the number.</summary>
        Public ReadOnly Property CreatedBy As String
            Get
                Return If(CreateByUserID > 0, cParty.GetPartyDisplayName(CreateByUserID, _DB), "")
            End Get
        End Property

        Public ReadOnly Property ModifiedBy As String
            Get
                Return If(ModifiedByDisplayName, "")
            End Get
        End Property
    End Class

End Namespace
