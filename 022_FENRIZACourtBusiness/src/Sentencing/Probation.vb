' What 010's charge, probation, sentencing-presentation, storage and batch screens call: a
' charge's probation dosages and sanctions, a sanction's officer, the current prosecutor
' recommendation with its template, a presentation's provision groups, a child container's
' container, and a batch type's queue of a sequence.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseCharge
        Private _CaseChargeProbationDosages As cCaseChargeProbationDosages

        <ForeignKeyTable("tblCaseChargeProbationDosage")>
        Public ReadOnly Property CaseChargeProbationDosages As cCaseChargeProbationDosages
            Get
                Return ChildList(_CaseChargeProbationDosages, Me)
            End Get
        End Property

        Private _CaseChargeProbationSanctions As cCaseChargeProbationSanctions

        <ForeignKeyTable("tblCaseChargeProbationSanction")>
        Public ReadOnly Property CaseChargeProbationSanctions As cCaseChargeProbationSanctions
            Get
                Return ChildList(_CaseChargeProbationSanctions, Me)
            End Get
        End Property
    End Class

    Partial Public Class cCaseChargeProbationDosage
        <DBColumn("int")>
        Public Property CaseChargeID As Integer
            Get
                Return CIntFromObj(GetValue("CaseChargeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseChargeID", value)
            End Set
        End Property
    End Class

    Partial Public Class cCaseChargeProbationSanction
        <DBColumn("int")>
        Public Property CaseChargeID As Integer
            Get
                Return CIntFromObj(GetValue("CaseChargeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseChargeID", value)
            End Set
        End Property

        ''' <summary>The probation officer's name as shown; "" when none is set.</summary>
        Public ReadOnly Property ProbationOfficerProperName As String
            Get
                If ProbationOfficerID <= 0 Then Return ""
                Dim lParty As New cParty(_DB)
                Return If(lParty.Load(ProbationOfficerID) = 0, "", lParty.ProperName)
            End Get
        End Property
    End Class

    Partial Public Class cCaseChargeRecommendations
        ''' <summary>The charge's current (newest active) recommendation; a new active one when it has none.</summary>
        Public Function GetCurrentRecommendation() As cCaseChargeRecommendation
            Dim lCurrent As cCaseChargeRecommendation = Me.Where(Function(r) r.Active AndAlso Not r.IsDeleted).OrderByDescending(Function(r) r.CaseChargeRecommendationID).FirstOrDefault
            If lCurrent Is Nothing Then
                lCurrent = CreateNew()
                lCurrent.Active = True
            End If
            Return lCurrent
        End Function
    End Class

    Partial Public Class cCaseChargeRecommendation
        ''' <summary>Saves the recommendation's sentence as a template "Prosecutor Recommendation - charge" of the charge's statute; False when there is one of that name already.</summary>
        Public Function CreateSentenceTemplate() As Boolean
            Dim lCharge As cCaseCharge = If(ParentCaseChargeRecommendations Is Nothing, Nothing, TryCast(ParentCaseChargeRecommendations.ParentItem, cCaseCharge))
            If lCharge Is Nothing Then Return False
            Dim lName As String = "Prosecutor Recommendation - " & lCharge.SummaryText
            If CIntFromObj(Scalar(_DB, "SELECT COUNT(*) FROM tblSentenceTemplate WHERE TemplateName = @Name AND ISNULL(StatuteID, 0) = @StatuteID AND ISNULL(JudgeID, 0) = 0",
                                  "@Name", lName, "@StatuteID", lCharge.CurrentPhaseStatuteID)) > 0 Then Return False
            Dim lTemplate As New cSentenceTemplate(_DB)
            lTemplate.FieldByName("TemplateName") = lName
            lTemplate.FieldByName("StatuteID") = lCharge.CurrentPhaseStatuteID
            lTemplate.FieldByName("CourtTypeID") = If(lCharge.ParentCase Is Nothing, 0, lCharge.ParentCase.CourtTypeID)
            For Each lField As String In cCaseCharge.SentencingFields
                Dim lValue As Object = If(FieldExists(lField), FieldByName(lField), Nothing)
                If lValue IsNot Nothing AndAlso Not TypeOf lValue Is DBNull Then lTemplate.FieldByName(lField) = lValue
            Next
            lTemplate.Save()
            Return True
        End Function

        ''' <summary>Takes the sentence values the template holds and saves the recommendation.</summary>
        Public Sub ApplyTemplate(ByVal pTemplate As cSentenceTemplate)
            If pTemplate Is Nothing Then Exit Sub
            For Each lField As String In cCaseCharge.SentencingFields
                If pTemplate.FieldExists(lField) Then FieldByName(lField) = pTemplate.FieldByName(lField)
            Next
            Save()
        End Sub
    End Class

    Partial Public Class cSentencingPresentation
        ''' <summary>The lookup group of the sentence provisions offered.</summary>
        <DBColumn("nvarchar")>
        Public Property Provisions As String
            Get
                Return CStrFromObj(GetValue("Provisions"))
            End Get
            Set(ByVal value As String)
                SetValue("Provisions", value)
            End Set
        End Property

        ''' <summary>The lookup group of the special sentence provisions offered.</summary>
        <DBColumn("nvarchar")>
        Public Property SpecialProvisions As String
            Get
                Return CStrFromObj(GetValue("SpecialProvisions"))
            End Get
            Set(ByVal value As String)
                SetValue("SpecialProvisions", value)
            End Set
        End Property
    End Class

    Partial Public Class cChildContainer
        ''' <summary>Makes the container the one held.</summary>
        Public Sub SetContainer(ByVal pContainer As cStorageContainer)
            SubContainerID = If(pContainer Is Nothing, 0, pContainer.StorageContainerID)
        End Sub
    End Class

    Partial Public Class cScanBatchQueueTypes
        ''' <summary>The queue type of that batch type at that place in its sequence; Nothing when there is none.</summary>
        Public Function GetByScanBatchTypeIDSequence(ByVal pScanBatchTypeID As Integer, ByVal pSequence As Integer) As cScanBatchQueueType
            Return Me.FirstOrDefault(Function(q) q.ScanBatchTypeID = pScanBatchTypeID AndAlso q.Sequence = pSequence)
        End Function
    End Class

End Namespace
