' Generated: the child collections (loaded by PaymentPlanID) and the referenced objects of cPaymentPlan.
Namespace FENRIZA.Court.Business

    Partial Public Class cPaymentPlan
        ''' <summary>
        ''' Backing field for CaseFees, passed to ChildList together with this plan as the owner of
        ''' the list; the other child collections below follow the same pattern.
        ''' </summary>
        Private _CaseFees As cCaseFees

        ''' <summary>
        ''' The attribute names the table whose rows make up this child collection, which the file
        ''' header says are matched by PaymentPlanID.
        ''' </summary>
        <ForeignKeyTable("tblCaseFee")>
        Public ReadOnly Property CaseFees As cCaseFees
            Get
                Return ChildList(_CaseFees, Me)
            End Get
        End Property

        Private _PaymentPlanCaseFees As cPaymentPlanCaseFees

        <ForeignKeyTable("tblPaymentPlanCaseFee")>
        Public ReadOnly Property PaymentPlanCaseFees As cPaymentPlanCaseFees
            Get
                Return ChildList(_PaymentPlanCaseFees, Me)
            End Get
        End Property

        Private _PaymentPlanCases As cPaymentPlanCases

        <ForeignKeyTable("tblPaymentPlanCase")>
        Public ReadOnly Property PaymentPlanCases As cPaymentPlanCases
            Get
                Return ChildList(_PaymentPlanCases, Me)
            End Get
        End Property

        Private _PaymentPlanSchedules As cPaymentPlanSchedules

        <ForeignKeyTable("tblPaymentPlanSchedule")>
        Public ReadOnly Property PaymentPlanSchedules As cPaymentPlanSchedules
            Get
                Return ChildList(_PaymentPlanSchedules, Me)
            End Get
        End Property

        ''' <summary>The name of the plan's type (the cPaymentPlanType's PaymentPlanType).</summary>
        <DBColumn("nvarchar")>
        Public Property PaymentPlanType As String
            Get
                ' The column value is read by name through GetValue and converted to a String by
                ' CStrFromObj.
                Return CStrFromObj(GetValue("PaymentPlanType"))
            End Get
            Set(ByVal value As String)
                SetValue("PaymentPlanType", value)
            End Set
        End Property

        Private _Transactions As cTransactions

        <ForeignKeyTable("tblTransaction")>
        Public ReadOnly Property Transactions As cTransactions
            Get
                Return ChildList(_Transactions, Me)
            End Get
        End Property

        ''' <summary>The cPaymentPlans that holds this object; Nothing if it is in none.</summary>
        Public ReadOnly Property ParentPaymentPlans As cPaymentPlans
            Get
                Return TryCast(ParentCollection, cPaymentPlans)
            End Get
        End Property

        Private _ParentCase As cCase

        ''' <summary>The case that holds this object, else the case of CaseID (loaded once).</summary>
        Public ReadOnly Property ParentCase As cCase
            Get
                ' A cCase found among this object's parents wins over CaseID, and the cached
                ' _ParentCase is then neither read nor refreshed.
                Dim lCase As cCase = GetParentOfType(Of cCase)()
                If lCase IsNot Nothing Then Return lCase
                ' The cache is rebuilt when it is empty or stale; e.g. if CaseID changes from 10
                ' to 12, the cached case's CaseID of 10 no longer matches, so case 12 is loaded.
                If _ParentCase Is Nothing OrElse _ParentCase.CaseID <> CaseID Then
                    _ParentCase = New cCase(_DB)
                    ' OrElse skips Load when CaseID is zero or negative. A failed lookup leaves
                    ' the field Nothing, so the next read builds a new cCase and tries again.
                    If CaseID <= 0 OrElse _ParentCase.Load(CaseID) = 0 Then _ParentCase = Nothing
                End If
                Return _ParentCase
            End Get
        End Property

    End Class

End Namespace
