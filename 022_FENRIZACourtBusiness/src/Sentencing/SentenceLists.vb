' The lists of a charge sentence's provisions and probation conditions (child rows by CaseChargeSentenceID),
' edited from the sentencing screens of 010 the way the charge's own lists are.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseChargeSentence
        ''' <summary>
        ''' This backing field is handed to ChildList together with Me as the parent each time the
        ''' property is read. The property returns whatever ChildList gives back.
        ''' </summary>
        Private _CaseChargeSentenceSentenceProvisions As cCaseChargeSentenceSentenceProvisions

        ''' <summary>
        ''' ForeignKeyTable names the child table whose rows this list holds. Each of the three
        ''' lists on this class names a different table.
        ''' </summary>
        <ForeignKeyTable("tblCaseChargeSentenceSentenceProvision")>
        Public ReadOnly Property CaseChargeSentenceSentenceProvisions As cCaseChargeSentenceSentenceProvisions
            Get
                Return ChildList(_CaseChargeSentenceSentenceProvisions, Me)
            End Get
        End Property

        Private _CaseChargeSentenceSpecialSentenceProvisions As cCaseChargeSentenceSpecialSentenceProvisions

        <ForeignKeyTable("tblCaseChargeSentenceSpecialSentenceProvision")>
        Public ReadOnly Property CaseChargeSentenceSpecialSentenceProvisions As cCaseChargeSentenceSpecialSentenceProvisions
            Get
                Return ChildList(_CaseChargeSentenceSpecialSentenceProvisions, Me)
            End Get
        End Property

        ''' <summary>
        ''' The probation conditions list follows the same ChildList pattern as the two provision
        ''' lists. It is tied to its own child table.
        ''' </summary>
        Private _CaseChargeSentenceProbationConditions As cCaseChargeSentenceProbationConditions

        <ForeignKeyTable("tblCaseChargeSentenceProbationCondition")>
        Public ReadOnly Property CaseChargeSentenceProbationConditions As cCaseChargeSentenceProbationConditions
            Get
                Return ChildList(_CaseChargeSentenceProbationConditions, Me)
            End Get
        End Property

    End Class

    Partial Public Class cCaseChargeSentenceSentenceProvision
        ''' <summary>
        ''' This links a provision row to its parent sentence. A row whose value differs from the
        ''' sentence's ID belongs to another sentence's list.
        ''' </summary>
        <DBColumn("int")>
        Public Property CaseChargeSentenceID As Integer
            Get
                Return CIntFromObj(GetValue("CaseChargeSentenceID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseChargeSentenceID", value)
            End Set
        End Property
    End Class

    Partial Public Class cCaseChargeSentenceSentenceProvisions
        Inherits FENRIZABaseClassCollection(Of cCaseChargeSentenceSentenceProvision)

        ''' <summary>
        ''' This parameterless constructor builds the collection with no parent item, unlike the
        ''' overload below.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            ' The owning item is handed to FENRIZABaseClassCollection, which is how the list is
            ' tied to its sentence.
            MyBase.New(pParentItem)
        End Sub

        ''' <summary>Makes the sentence's list the codes given (the keys of pValues).</summary>
        Public Sub EditSentenceProvisions(ByVal pValues As System.Collections.Specialized.NameValueCollection)
            ' All three edit methods delegate to CodeListEdits.EditCodes, passing this collection,
            ' a field name and the incoming values. The field name is the only thing that differs
            ' between them.
            CodeListEdits.EditCodes(Me, "SentenceProvision", pValues)
        End Sub
    End Class

    Partial Public Class cCaseChargeSentenceSpecialSentenceProvision
        <DBColumn("int")>
        Public Property CaseChargeSentenceID As Integer
            Get
                Return CIntFromObj(GetValue("CaseChargeSentenceID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseChargeSentenceID", value)
            End Set
        End Property
    End Class

    Partial Public Class cCaseChargeSentenceSpecialSentenceProvisions
        Inherits FENRIZABaseClassCollection(Of cCaseChargeSentenceSpecialSentenceProvision)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

        ''' <summary>Makes the sentence's list the codes given (the keys of pValues).</summary>
        Public Sub EditSpecialSentenceProvisions(ByVal pValues As System.Collections.Specialized.NameValueCollection)
            ' The special provisions list passes SpecialSentenceProvision, so EditCodes works on
            ' that field of these rows.
            CodeListEdits.EditCodes(Me, "SpecialSentenceProvision", pValues)
        End Sub
    End Class

    Partial Public Class cCaseChargeSentenceProbationCondition
        <DBColumn("int")>
        Public Property CaseChargeSentenceID As Integer
            Get
                Return CIntFromObj(GetValue("CaseChargeSentenceID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseChargeSentenceID", value)
            End Set
        End Property
    End Class

    Partial Public Class cCaseChargeSentenceProbationConditions
        Inherits FENRIZABaseClassCollection(Of cCaseChargeSentenceProbationCondition)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub

        ''' <summary>Makes the sentence's list the codes given (the keys of pValues).</summary>
        Public Sub EditProbationConditions(ByVal pValues As System.Collections.Specialized.NameValueCollection)
            ' Unlike the two provision lists, this call passes a name ending in Code. Copying a
            ' call between lists therefore needs the matching field name.
            CodeListEdits.EditCodes(Me, "ProbationConditionCode", pValues)
        End Sub
    End Class

End Namespace
