' Case columns that the main program's (010) case screens set (in Schema/Court.sql), and a case's
' access by court type, its consolidation target, its loading by number.
Namespace FENRIZA.Court.Business

    Partial Public Class cCase
        <DBColumn("bit")>
        Public Property Contested As Boolean
            Get
                Return CBoolFromObj(GetValue("Contested"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Contested", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property Jury As Boolean
            Get
                Return CBoolFromObj(GetValue("Jury"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("Jury", value)
            End Set
        End Property

        <DBColumn("decimal")>
        Public Property ClaimAmount As Decimal
            Get
                Return CDecFromObj(GetValue("ClaimAmount"))
            End Get
            Set(ByVal value As Decimal)
                SetValue("ClaimAmount", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Property PIAFormsSentDate As Date
            Get
                Return CDateFromObj(GetValue("PIAFormsSentDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("PIAFormsSentDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Property PIACallDate As Date
            Get
                Return CDateFromObj(GetValue("PIACallDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("PIACallDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Property ProbationEndDate As Date
            Get
                Return CDateFromObj(GetValue("ProbationEndDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("ProbationEndDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("bit")>
        Public Property WaiveSpeedyTrial As Boolean
            Get
                Return CBoolFromObj(GetValue("WaiveSpeedyTrial"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("WaiveSpeedyTrial", value)
            End Set
        End Property

        ''' <summary>Set when a change calls for the case's documents to be redacted (Flag For Redaction); scanning onto the case warns of it.</summary>
        <DBColumn("bit")>
        Public Property RedactionNeeded As Boolean
            Get
                Return CBoolFromObj(GetValue("RedactionNeeded"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("RedactionNeeded", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property D6ClearanceFormPrinted As Boolean
            Get
                Return CBoolFromObj(GetValue("D6ClearanceFormPrinted"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("D6ClearanceFormPrinted", value)
            End Set
        End Property

        ''' <summary>The case type's code.</summary>
        Public ReadOnly Property CaseTypeCode As String
            Get
                Return If(CaseType?.CaseType, "")
            End Get
        End Property

        ''' <summary>When the defendant elected a driving school in this case; MinValue when not.</summary>
        Public Function ElectedDrivingSchoolDate() As Date
            Return SchoolElectionDate
        End Function

        ''' <summary>The case this one was consolidated into; Nothing when it was not.</summary>
        Public ReadOnly Property ConsolidatedToCase As cCase
            Get
                If ConsolidatedToCaseID <= 0 Then Return Nothing
                Dim lCase As New cCase(_DB, TryCast(GlobalClass, cGlobal))
                Return If(lCase.Load(ConsolidatedToCaseID) > 0, lCase, Nothing)
            End Get
        End Property

        ''' <summary>Loads the case of that number; False when there is none.</summary>
        Public Function LoadByCaseNumber(ByVal pCaseNumber As String) As Boolean
            Dim lCaseID As Integer = CaseIDByCaseNumber(pCaseNumber, _DB)
            Return lCaseID > 0 AndAlso Load(lCaseID) > 0
        End Function

        Private Function CourtTypeRight() As String
            Return "AccessCourtType_" & If(CourtType?.CourtType, "")
        End Function

        ''' <summary>Whether the user may open cases of the case's court type (its AccessCourtType_ right).</summary>
        Public Function CanAccess() As Boolean
            Return CourtTypeID <= 0 OrElse (_DB.CurrentUser IsNot Nothing AndAlso _DB.CurrentUser.Rights.CanAccess(CourtTypeRight))
        End Function

        ''' <summary>Whether the user may add cases of the case's court type.</summary>
        Public Function CanAdd() As Boolean
            Return CourtTypeID <= 0 OrElse (_DB.CurrentUser IsNot Nothing AndAlso _DB.CurrentUser.Rights.CanAdd(CourtTypeRight))
        End Function
    End Class

End Namespace
