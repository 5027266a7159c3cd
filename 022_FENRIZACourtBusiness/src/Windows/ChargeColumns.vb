' Columns of a charge that the main program's (010) charge screens read and write (in Schema/Court.sql),
' and its citation's removal.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseCharge
        ''' <summary>
        ''' Stored as an int column: CIntFromObj converts the stored value on read, and SetValue
        ''' records the change under the column's name.
        ''' </summary>
        <DBColumn("int")>
        Public Property ImpoundmentOwnerID As Integer
            Get
                Return CIntFromObj(GetValue("ImpoundmentOwnerID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ImpoundmentOwnerID", value)
            End Set
        End Property

        ''' <summary>
        ''' Builds and loads a new cParty on every read, with no cache, so callers should keep the
        ''' result. An ID of zero or below gives Nothing without a query, and a Load result that is
        ''' not above zero also gives Nothing.
        ''' </summary>
        Public ReadOnly Property ImpoundmentOwner As cParty
            Get
                If ImpoundmentOwnerID <= 0 Then Return Nothing
                Dim lParty As New cParty(_DB)
                Return If(lParty.Load(ImpoundmentOwnerID) > 0, lParty, Nothing)
            End Get
        End Property

        <DBColumn("int")>
        Public Property ImpoundmentLienHolderID As Integer
            Get
                Return CIntFromObj(GetValue("ImpoundmentLienHolderID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("ImpoundmentLienHolderID", value)
            End Set
        End Property

        ''' <summary>
        ''' Read the same way as ImpoundmentOwner: a fresh load on each read, and Nothing for an
        ''' unset ID or a party that is not found.
        ''' </summary>
        Public ReadOnly Property ImpoundmentLienHolder As cParty
            Get
                If ImpoundmentLienHolderID <= 0 Then Return Nothing
                Dim lParty As New cParty(_DB)
                Return If(lParty.Load(ImpoundmentLienHolderID) > 0, lParty, Nothing)
            End Get
        End Property

        <DBColumn("nvarchar")>
        Public Property CourtChargeWeapons As String
            Get
                Return CStrFromObj(GetValue("CourtChargeWeapons"))
            End Get
            Set(ByVal value As String)
                SetValue("CourtChargeWeapons", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property InitialChargeWeapons As String
            Get
                Return CStrFromObj(GetValue("InitialChargeWeapons"))
            End Get
            Set(ByVal value As String)
                SetValue("InitialChargeWeapons", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property ProsecutorChargeWeapons As String
            Get
                Return CStrFromObj(GetValue("ProsecutorChargeWeapons"))
            End Get
            Set(ByVal value As String)
                SetValue("ProsecutorChargeWeapons", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property SentenceStatus As Integer
            Get
                Return CIntFromObj(GetValue("SentenceStatus"))
            End Get
            Set(ByVal value As Integer)
                SetValue("SentenceStatus", value)
            End Set
        End Property

        ''' <summary>
        ''' An integer column like SentenceStatus; CIntFromObj turns the stored value into the
        ''' count.
        ''' </summary>
        <DBColumn("int")>
        Public Property SentenceStatusChargeCount As Integer
            Get
                Return CIntFromObj(GetValue("SentenceStatusChargeCount"))
            End Get
            Set(ByVal value As Integer)
                SetValue("SentenceStatusChargeCount", value)
            End Set
        End Property

        ''' <summary>
        ''' Its second argument is a Boolean flag, not EventArgs.
        ''' </summary>
        Public Event CitationRemoved(ByVal sender As Object, ByVal pDelete As Boolean)

        ''' <summary>Whether the charge's restitution fees are on the case.</summary>
        Public ReadOnly Property RestitutionFeesAreCreated As Boolean
            Get
                ' The charge finds its case through the collection it sits in, so a charge outside
                ' a case's charge list gives False. A fee counts only when it is not deleted,
                ' names this charge and has a RestitutionID above zero. For charge 12, a fee with
                ' CaseChargeID 12 and RestitutionID 5 makes this True, while one with
                ' RestitutionID 0 does not.
                Dim lCase As cCase = TryCast(ParentCollection?.ParentItem, cCase)
                Return lCase IsNot Nothing AndAlso lCase.CaseFees.Any(Function(f) Not f.IsDeleted AndAlso f.CaseChargeID = CaseChargeID AndAlso f.RestitutionID > 0)
            End Get
        End Property
    End Class

End Namespace
