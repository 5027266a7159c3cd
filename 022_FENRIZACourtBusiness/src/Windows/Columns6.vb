' Columns of a charge that the main program's (010) charge screens read and write (added in Schema/Windows.sql),
' and its citation's removal.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseCharge
        <DBColumn("nvarchar")>
        Public Property ImpoundmentOwner As String
            Get
                Return CStrFromObj(GetValue("ImpoundmentOwner"))
            End Get
            Set(ByVal value As String)
                SetValue("ImpoundmentOwner", value)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property ImpoundmentLienHolder As String
            Get
                Return CStrFromObj(GetValue("ImpoundmentLienHolder"))
            End Get
            Set(ByVal value As String)
                SetValue("ImpoundmentLienHolder", value)
            End Set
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

        <DBColumn("int")>
        Public Property SentenceStatusChargeCount As Integer
            Get
                Return CIntFromObj(GetValue("SentenceStatusChargeCount"))
            End Get
            Set(ByVal value As Integer)
                SetValue("SentenceStatusChargeCount", value)
            End Set
        End Property

        Public Event CitationRemoved(ByVal sender As Object, ByVal pDelete As Boolean)

        ''' <summary>Whether the charge's restitution fees are on the case.</summary>
        Public ReadOnly Property RestitutionFeesAreCreated As Boolean
            Get
                Dim lCase As cCase = TryCast(ParentCollection?.ParentItem, cCase)
                Return lCase IsNot Nothing AndAlso lCase.CaseFees.Any(Function(f) Not f.IsDeleted AndAlso f.CaseChargeID = CaseChargeID AndAlso f.RestitutionID > 0)
            End Get
        End Property
    End Class

End Namespace
