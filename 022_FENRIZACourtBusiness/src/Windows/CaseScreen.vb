' What the main program's (010) case screen asks of a case: its first reopening, whether it has
' a change history, its pre-sentence investigations, what its assessed fees have been paid, and
' its refresh; the case list a party works, and a charge's first statute description.
Namespace FENRIZA.Court.Business

    Partial Public Class cCase

        ''' <summary>Raised when the case is read from the database again, so that screens show it anew.</summary>
        Public Event CaseRefreshed(ByVal sender As Object, ByVal e As EventArgs)

        ''' <summary>A change of the first plaintiff or defendant changes the style made from them (MyCaseStyleChanged).</summary>
        Private Sub RaiseMyCaseStyleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.FirstPlaintiffIDChanged, Me.FirstDefendantIDChanged
            RaiseEvent MyCaseStyleChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>The case's first reopening; Nothing when it was never reopened.</summary>
        Public ReadOnly Property OriginalCaseReopen As cCaseReopen
            Get
                Return CaseReopens.Where(Function(r) Not r.IsDeleted).OrderBy(Function(r) r.ReopenDate).ThenBy(Function(r) r.CaseReopenID).FirstOrDefault
            End Get
        End Property

        ''' <summary>Whether the audit holds changes of the case.</summary>
        Public ReadOnly Property HasCaseHistory As Boolean
            Get
                Return Not IsNew AndAlso CIntFromObj(Scalar(_DB, "SELECT COUNT(*) FROM tblAudit WHERE SourceTable = 'tblCase' AND SourceTableID = @CaseID", "@CaseID", CaseID)) > 0
            End Get
        End Property

        ''' <summary>What the case's assessed fees have been paid.</summary>
        Public ReadOnly Property TotalAssessedAmountPaid As Decimal
            Get
                Return CaseFees.Where(Function(f) Not f.IsDeleted AndAlso f.Assessed).Sum(Function(f) f.AmountPaid)
            End Get
        End Property

        Private _CasePsis As cCasePsis

        ''' <summary>The case's pre-sentence investigations (tblCasePsi by CaseID).</summary>
        <ForeignKeyTable("tblCasePsi")>
        Public ReadOnly Property CasePsis As cCasePsis
            Get
                Return ChildList(_CasePsis, Me)
            End Get
        End Property

    End Class

    Partial Public Class cCasePsi
        <DBColumn("int")>
        Public Property CaseID As Integer
            Get
                Return CIntFromObj(GetValue("CaseID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseID", value)
            End Set
        End Property
    End Class

    Partial Public Class cCaseListPartyTracker
        ''' <summary>The case of the list that the party works.</summary>
        <DBColumn("int")>
        Public Property CaseID As Integer
            Get
                Return CIntFromObj(GetValue("CaseID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseID", value)
            End Set
        End Property
    End Class

    Partial Public Class cBaseCaseCharge
        ''' <summary>The description of the statute the charge was first filed under.</summary>
        <DBColumn("nvarchar")>
        Public Property InitialStatuteDescription As String
            Get
                Return CStrFromObj(GetValue("InitialStatuteDescription"))
            End Get
            Set(ByVal value As String)
                SetValue("InitialStatuteDescription", value)
            End Set
        End Property
    End Class

End Namespace

Namespace FENRIZA.Court.Business

    Partial Public Class cCase
        ''' <summary>Set while a reopening of the case is being made (its screens then leave the reopen fields alone).</summary>
        Public Property ReopeningCase As Boolean

        ''' <summary>Set while a closed case is being set back to open.</summary>
        Public Property SettingClosedCaseBackToOpen As Boolean

        ''' <summary>Marks the case as having an active process (a warrant or summons still out) when one of its process actions has no execute status yet.</summary>
        Public Sub SetActiveProcessFlag()
            ActiveProcess = CaseProcessActions.Any(Function(p) Not p.IsDeleted AndAlso p.ActiveProcess)
        End Sub

        ''' <summary>A process action's type or execute status changed (as the General tab's warrant screen sets them): the case's flag follows its process actions.</summary>
        Private Sub FollowProcessActions(ByVal sender As Object, ByVal e As BaseItemChangedEventArgs) Handles Me.ChildChanged
            If TypeOf e.Item Is cCaseProcessAction AndAlso (e.PropertyName = "ExecuteStatusCode" OrElse e.PropertyName = "ProcessActionTypeID") Then SetActiveProcessFlag()
        End Sub

        ''' <summary>A process action deleted (or a new one cancelled): the case's flag follows the actions left.</summary>
        Private Sub FollowRemovedProcessAction(ByVal sender As Object, ByVal e As ItemRemovedEventArgs) Handles Me.ChildRemoved
            If TypeOf e.ItemRemoved Is cCaseProcessAction Then SetActiveProcessFlag()
        End Sub
    End Class

End Namespace

Namespace FENRIZA.Court.Business

    Partial Public Class cCase
        ''' <summary>Whether accepting the pending case asks for its next court event first (setting PendingCaseRequireFutureCourtEvent).</summary>
        Public ReadOnly Property PendingCaseRequireFutureCourtEvent As Boolean
            Get
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                Return lGlobals IsNot Nothing AndAlso CBoolFromObj(lGlobals.Settings.GetSettingValue("PendingCaseRequireFutureCourtEvent"))
            End Get
        End Property

        ''' <summary>Accepts a pending case (filed pending, by e-filing, a booking or a warrant): it becomes OPEN and is stored.</summary>
        Public Sub AcceptPendingCase()
            If Not {"PEND", "EFILEP", "BOOKINGP", "WARRANTP"}.Contains(If(CaseStatus, "").Trim.ToUpper) Then Exit Sub
            CaseStatus = "OPEN"
            Save()
        End Sub

        ''' <summary>A numbered case's number follows its year, sequence, court type and defendant letter as they change (Edit Case Number reads it from its copy of the case).</summary>
        Protected Overrides Sub OnValueChanged(ByVal pPropertyName As String, ByVal pFieldName As String)
            MyBase.OnValueChanged(pPropertyName, pFieldName)
            If {"CaseOpenYear", "CaseSequenceNumber", "CourtTypeID", "DefendantIdentifier"}.Contains(pFieldName) AndAlso Not String.IsNullOrEmpty(CaseNumber) AndAlso CaseSequenceNumber > 0 AndAlso
                TypeOf GlobalClass Is cGlobal AndAlso CourtType IsNot Nothing Then CaseNumber = CourtType.AssignCaseNumber(Me, False)
        End Sub
    End Class

    Partial Public Class cValidation
        ''' <summary>The messages of the validation's findings of that type, one a line; empty when there are none.</summary>
        Public Function Message(ByVal pType As String) As String
            Return String.Join(vbCrLf, Validations.Where(Function(v) String.Equals(v.Type, pType, StringComparison.OrdinalIgnoreCase)).Select(Function(v) v.Message))
        End Function
    End Class

End Namespace
