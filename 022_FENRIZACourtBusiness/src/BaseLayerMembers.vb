' Members that 010's callers read through the generated (cBase) layer of a class, moved there
' from the derived class so both reach them.
Imports System.Windows.Forms

Namespace FENRIZA.Court.Business

    Partial Public Class cBaseCourtType
        <DBColumn("bit")>
        Public Property WarningCourtTypeStatute As Boolean
            Get
                Return CBoolFromObj(GetValue("WarningCourtTypeStatute"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("WarningCourtTypeStatute", value)
            End Set
        End Property

        ''' <summary>The court type's code (the name the callers use for it).</summary>
        Public ReadOnly Property CourtType As String
            Get
                Return CourtTypeCode
            End Get
        End Property
    End Class

    Partial Public Class cBaseCourtTypePresentation
        <DBColumn("bit")>
        Public Property PartyImages As Boolean
            Get
                Return CBoolFromObj(GetValue("PartyImages"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("PartyImages", value)
            End Set
        End Property
    End Class

    Partial Public Class cBaseCaseCompliance
        ''' <summary>The compliance's type: a code of the ComplianceType lookups.</summary>
        <DBColumn("nvarchar", 255)>
        Public Property ComplianceType As String
            Get
                Return CStrFromObj(GetValue("ComplianceType"))
            End Get
            Set(ByVal value As String)
                SetValue("ComplianceType", value)
            End Set
        End Property
    End Class

    Partial Public Class cBaseProsecutorFinalActions
        Public Function GetByProsecutorCode(ByVal pValue As String) As cProsecutorFinalAction
            Return Me.FirstOrDefault(Function(i) String.Equals(If(i.ProsecutorCode, "").Trim, If(pValue, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Partial Public Class cBaseCommandMaps
        Public ReadOnly Property DoLookup As Keys
            Get
                Return DirectCast(Me, cCommandMaps).KeysOf("DoLookup")
            End Get
        End Property
    End Class

End Namespace
