' What the in-court window (005) calls of the court's lists and settings: the in-court reports
' and their court types, court results at disposition, restitution fees, the fees of a charge,
' the viewable notes, lookups built in memory, and the columns these read.
Namespace FENRIZA.Court.Business

    Partial Public Class cBaseEvent
        <DBColumn("int")>
        Public Overridable Property JudgeID As Integer
            Get
                Return CIntFromObj(GetValue("JudgeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("JudgeID", value)
            End Set
        End Property
    End Class

    Partial Public Class cBaseBondType
        <DBColumn("int")>
        Public Overridable Property SequenceNumberID As Integer
            Get
                Return CIntFromObj(GetValue("SequenceNumberID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("SequenceNumberID", value)
            End Set
        End Property
    End Class

    Partial Public Class cBaseCourtType
        ''' <summary>The court type's results (cCourtType's), for callers that hold it as cBaseCourtType.</summary>
        Public ReadOnly Property CourtTypeCourtResults As cCourtTypeCourtResults
            Get
                Return TryCast(Me, cCourtType)?.CourtTypeCourtResults
            End Get
        End Property
    End Class

    Partial Public Class cBaseCourtTypeCourtResult
        ''' <summary>Whether the result disposes of the case (its charges are then disposed at the hearing).</summary>
        <DBColumn("bit")>
        Public Property AtDisposition As Boolean
            Get
                Return CBoolFromObj(GetValue("AtDisposition"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("AtDisposition", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property DisplayOrder As Integer
            Get
                Return CIntFromObj(GetValue("DisplayOrder"))
            End Get
            Set(ByVal value As Integer)
                SetValue("DisplayOrder", value)
            End Set
        End Property
    End Class

    Partial Public Class cQuery
        ''' <summary>Whether the query is a form or report offered in court.</summary>
        <DBColumn("bit")>
        Public Property ICPReport As Boolean
            Get
                Return CBoolFromObj(GetValue("ICPReport"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ICPReport", value)
            End Set
        End Property

        ''' <summary>Whether the query is set up for the court type.</summary>
        Public Function HasCourtType(ByVal pCourtTypeID As Integer) As Boolean
            Return CourtTypeQueries.Any(Function(q) Not q.IsDeleted AndAlso q.CourtTypeID = pCourtTypeID)
        End Function

        ''' <summary>Whether the query serves the court type: it names none, or names that one.</summary>
        Public Function CourtTypeEnabled(ByVal pCourtTypeID As Integer) As Boolean
            Return Not CourtTypeQueries.Any(Function(q) Not q.IsDeleted) OrElse HasCourtType(pCourtTypeID)
        End Function
    End Class

    Partial Public Class cQueryFields
        ''' <summary>Whether every answer saved under the header is to a field the query still has.</summary>
        Public Function QuerySavesAreCompatibleWithQueryFields(ByVal pHeader As cQuerySaveHeader) As Boolean
            Return pHeader.QuerySaves.Where(Function(s) Not s.IsDeleted).All(Function(s) Me.Any(Function(f) f.QueryFieldID = s.QueryFieldID))
        End Function
    End Class

    Partial Public Class cQuerySaves
        ''' <summary>Whether an answer expects a signature.</summary>
        Public ReadOnly Property RequiresSignature As Boolean
            Get
                Return Me.Any(Function(q) Not q.IsDeleted AndAlso q.ExpectedSignature IsNot Nothing AndAlso q.ExpectedSignature.Length > 0)
            End Get
        End Property
    End Class

    Partial Public Class cBaseSettings
        ''' <summary>The docket codes of the fee tab's quick buttons, separated by commas (each "code" or "code|hearing").</summary>
        Public ReadOnly Property ICPQuickDocketCodes As String
            Get
                Return CStrFromObj(GetSettingValue("ICPQuickDocketCodes"))
            End Get
        End Property
    End Class

    Partial Public Class cCourtTypeFees
        ''' <summary>Whether the fee is the court type's restitution fee.</summary>
        Public Function IsRestitutionFeeID(ByVal pFeeID As Integer, ByVal pCourtTypeID As Integer) As Boolean
            Dim lCourtType As cCourtType = CType(FENRIZABaseClassItem.GlobalClass, cGlobal).CourtTypes.GetByID(pCourtTypeID)
            Return pFeeID > 0 AndAlso lCourtType IsNot Nothing AndAlso lCourtType.RestitutionFeeID = pFeeID
        End Function
    End Class

    Partial Public Class cRestitution
        <DBColumn("decimal")>
        Public Property TotalRestitutionAmount As Decimal
            Get
                Return CDecFromObj(GetValue("TotalRestitutionAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("TotalRestitutionAmount", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Property TotalAmountOutstanding As Decimal
            Get
                Return CDecFromObj(GetValue("TotalAmountOutstanding"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("TotalAmountOutstanding", value)
            End Set
        End Property
    End Class

    ''' <summary>A charge a fee was assessed for (tblCaseFeeCharge).</summary>
    <FENRIZATableInfo("tblCaseFeeCharge")>
    Public Class cCaseFeeCharge
        Inherits FENRIZABaseClassItem

        <DBColumn("int")>
        Public Property CaseFeeID As Integer
            Get
                Return CIntFromObj(GetValue("CaseFeeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseFeeID", value)
            End Set
        End Property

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

    Public Class cCaseFeeCharges
        Inherits FENRIZABaseClassCollection(Of cCaseFeeCharge)

        Public Sub New()
        End Sub

        Public Sub New(ByVal pParentItem As FENRIZABaseClassItem)
            MyBase.New(pParentItem)
        End Sub
    End Class

    Partial Public Class cCaseFee
        Private _CaseFeeCharges As cCaseFeeCharges

        <ForeignKeyTable("tblCaseFeeCharge")>
        Public ReadOnly Property CaseFeeCharges As cCaseFeeCharges
            Get
                Return ChildList(_CaseFeeCharges, Me)
            End Get
        End Property
    End Class

    Partial Public Class cCaseNotes
        ''' <summary>The notes the user may read: public ones, and private ones of his own.</summary>
        Public Function GetViewableNotesAsList() As List(Of cCaseNote)
            Dim lUserID As Integer = If(_DB.CurrentUser Is Nothing, 0, _DB.CurrentUser.PartyID)
            Return Me.Where(Function(n) Not n.IsDeleted AndAlso (n.ePrivateNote <> NoteType.PrivateNote OrElse n.CreateByUserID = lUserID)).ToList
        End Function
    End Class

    Partial Public Class cLookup
        ''' <summary>A lookup made in memory for a pick list, never saved.</summary>
        Public Property BaseObjectReadOnly As Boolean

        Public Overrides Sub Save()
            If Not BaseObjectReadOnly Then MyBase.Save()
        End Sub

        ''' <summary>The code and description a pick list built from other objects matches on.</summary>
        Public ReadOnly Property PrimaryId As String
            Get
                Return If(Code, "")
            End Get
        End Property

        Public ReadOnly Property SecondaryId As String
            Get
                Return If(Description, "")
            End Get
        End Property

        Public ReadOnly Property StringKey As String
            Get
                Return If(Description, "")
            End Get
        End Property
    End Class

    Partial Public Class cUserPreference
        ''' <summary>Loads the first row the query returns; False when it returns none.</summary>
        Public Overloads Function Load(ByVal pSQL As String) As Boolean
            Dim lTable As DataTable = _DB.GetDataSet(pSQL, True).Tables(0)
            If lTable.Rows.Count = 0 Then Return False
            LoadFromRow(lTable.Rows(0))
            Return True
        End Function
    End Class

End Namespace
