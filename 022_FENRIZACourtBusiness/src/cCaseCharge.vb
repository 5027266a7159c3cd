' A charge of a case: the statute as charged at arrest (Initial), as filed by the prosecutor and
' as decided by the court; the charge is in the phase of the latest of the three that is set.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseCharge

        ''' <summary>Set while fees are added by other code, so that statute fees are not added twice.</summary>
        Public Property SuppressAddFees As Boolean

        ''' <summary>The phase as set ("I", "P", "C" or blank); never set, "C" when the court's statute is set, else "P" for the prosecutor's, else "I".</summary>
        <DBColumn("nvarchar")>
        Public Property ChargePhase As String
            Get
                If GetValue("ChargePhase") IsNot Nothing Then Return CStr(GetValue("ChargePhase"))
                If CourtStatuteID > 0 Then Return "C"
                If ProsecutorStatuteID > 0 Then Return "P"
                Return "I"
            End Get
            Set(ByVal value As String)
                SetValue("ChargePhase", value)
            End Set
        End Property

        ''' <summary>The number of the charge's case; a charge saved without one shows its case's.</summary>
        Public Overrides Property CaseNumber As String
            Get
                If MyBase.CaseNumber = "" AndAlso ParentCase IsNot Nothing Then Return ParentCase.CaseNumber
                Return MyBase.CaseNumber
            End Get
            Set(ByVal value As String)
                MyBase.CaseNumber = value
            End Set
        End Property

        Public ReadOnly Property CurrentPhaseStatuteID As Integer
            Get
                Select Case ChargePhase
                    Case "C" : Return CourtStatuteID
                    Case "P" : Return ProsecutorStatuteID
                    Case Else : Return InitialStatuteID
                End Select
            End Get
        End Property

        Private Function StatuteOf(ByVal pStatuteID As Integer) As cStatute
            Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
            If pStatuteID <= 0 OrElse lGlobals Is Nothing Then Return Nothing
            Return lGlobals.Statutes.GetByID(pStatuteID)
        End Function

        Public ReadOnly Property InitialStatute As cStatute
            Get
                Return StatuteOf(InitialStatuteID)
            End Get
        End Property

        Public ReadOnly Property ProsecutorStatute As cStatute
            Get
                Return StatuteOf(ProsecutorStatuteID)
            End Get
        End Property

        Public ReadOnly Property CourtStatute As cStatute
            Get
                Return StatuteOf(CourtStatuteID)
            End Get
        End Property

        Public ReadOnly Property CurrentPhaseStatute As cStatute
            Get
                Return StatuteOf(CurrentPhaseStatuteID)
            End Get
        End Property

        ''' <summary>A charge is disposed once the court decided it (a decision date or an action taken).</summary>
        Public ReadOnly Property ChargeIsDisposed As Boolean
            Get
                Return CourtDecisionDate <> Date.MinValue OrElse Not String.IsNullOrWhiteSpace(CourtActionTaken)
            End Get
        End Property

        ''' <summary>"number - short description" of the current statute; "(Charge Not Filed)" when there is none.</summary>
        Public ReadOnly Property SummaryText As String
            Get
                Dim lStatute As cStatute = CurrentPhaseStatute
                If lStatute Is Nothing Then Return "(Charge Not Filed)"
                Return lStatute.StatuteNumber.Trim & " - " & lStatute.StatuteShortDescription.Trim
            End Get
        End Property

        Public ReadOnly Property SummaryTextWithCount As String
            Get
                Return ChargeCount.ToString & ". " & SummaryText
            End Get
        End Property

        Public ReadOnly Property SummaryDescription As String
            Get
                Dim lStatute As cStatute = CurrentPhaseStatute
                Return If(lStatute Is Nothing, "", lStatute.StatuteDescription)
            End Get
        End Property

        ''' <summary>Stores the current statute's description with the charge (CurrentPhaseStatuteDescription), which screens and queries read.</summary>
        Public Overrides Sub Save()
            If CurrentPhaseStatute IsNot Nothing AndAlso CurrentPhaseStatuteDescription <> SummaryDescription Then CurrentPhaseStatuteDescription = SummaryDescription
            MyBase.Save()
        End Sub

        ''' <summary>Links the charge to its citation.</summary>
        Public Sub SetCitation(ByVal pCitation As cCitation)
            CitationID = If(pCitation Is Nothing, 0, pCitation.CitationID)
        End Sub

        Public Overrides Function ToString() As String
            Return SummaryTextWithCount
        End Function

    End Class

    Partial Public Class cCaseCharges

        ''' <summary>The charge of that ID (CaseChargeID), as the screens read it after Contains(ID); Nothing if there is none.</summary>
        Default Public Shadows ReadOnly Property Item(ByVal pCaseChargeID As Integer) As cCaseCharge
            Get
                Return GetByID(pCaseChargeID)
            End Get
        End Property

        ''' <summary>The charge of that count; Nothing if there is none.</summary>
        Public Function GetByChargeCount(ByVal pChargeCount As Integer) As cCaseCharge
            Return Me.FirstOrDefault(Function(c) c.ChargeCount = pChargeCount)
        End Function

        ''' <summary>The date a case of these charges closes on: the latest court decision; empty when none is decided.</summary>
        Public Function GetDateForCaseClosing() As Date
            Return If(Count = 0, Date.MinValue, Me.Max(Function(c) c.CourtDecisionDate))
        End Function

    End Class

    Partial Public Class cStatute
        Private _StatuteFees As cStatuteFees

        ''' <summary>The fees the statute brings to a charge.</summary>
        <ForeignKeyTable("tblStatuteFee")>
        Public ReadOnly Property StatuteFees As cStatuteFees
            Get
                Return ChildList(_StatuteFees, Me)
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return StatuteNumber & " - " & StatuteShortDescription
        End Function

    End Class

End Namespace
