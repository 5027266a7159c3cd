' What the main program's (010) case screens call of a case: its school election, reopening,
' judge assignment, the state's citation flags, the file room's location of its file, and its
' active processes.
Imports System.Reflection

Namespace FENRIZA.Court.Business

    Partial Public Class cCase

#Region "Columns"
        ''' <summary>The code (lookup group SchoolElection) of the school the defendant elected; a change raises SchoolElectionChanged.</summary>
        <DBColumn("nvarchar")>
        Public Property SchoolElection As String
            Get
                Return CStrFromObj(GetValue("SchoolElection"))
            End Get
            Set(ByVal value As String)
                If value = SchoolElection Then Exit Property
                SetValue("SchoolElection", value)
                RaiseEvent SchoolElectionChanged(Me, EventArgs.Empty)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Property ReOpenDate As Date
            Get
                Return CDateFromObj(GetValue("ReOpenDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("ReOpenDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property ReOpenReason As String
            Get
                Return CStrFromObj(GetValue("ReOpenReason"))
            End Get
            Set(ByVal value As String)
                SetValue("ReOpenReason", value)
            End Set
        End Property

        <DBColumn("datetime")>
        Public Property ReOpenCloseDate As Date
            Get
                Return CDateFromObj(GetValue("ReOpenCloseDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("ReOpenCloseDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        ''' <summary>Why the judge was assigned (e.g. "User Selected", "Co-Defendant Case"); a change raises JudgeAssignedReason_Changed.</summary>
        <DBColumn("nvarchar")>
        Public Property JudgeAssignReason As String
            Get
                Return CStrFromObj(GetValue("JudgeAssignReason"))
            End Get
            Set(ByVal value As String)
                If value = JudgeAssignReason Then Exit Property
                SetValue("JudgeAssignReason", value)
                RaiseEvent JudgeAssignedReason_Changed(Me, EventArgs.Empty)
            End Set
        End Property

        <DBColumn("nvarchar")>
        Public Property BookingNumber As String
            Get
                Return CStrFromObj(GetValue("BookingNumber"))
            End Get
            Set(ByVal value As String)
                SetValue("BookingNumber", value)
            End Set
        End Property
#End Region

#Region "Screens"
        ''' <summary>Set while a school election is made without asking the clerk.</summary>
        Public Property SilentSchoolElect As Boolean

        ''' <summary>Set while a screen shows the case without letting it be changed.</summary>
        Public Property BaseObjectReadOnly As Boolean

        ''' <summary>The case a co-defendant case is being copied from; 0 when none.</summary>
        Public Property BaseCaseIDForCodefendant As Integer

        Public ReadOnly Property FirstPlaintiffCaseParty As cCaseParty
            Get
                Return FirstPlaintiff
            End Get
        End Property

        ''' <summary>The open date the case had when it was loaded (before this edit).</summary>
        Public ReadOnly Property PreviousCaseOpenDate As Date
            Get
                Return CDateFromObj(GetFieldOriginalValue("CaseOpenDate"))
            End Get
        End Property

        Public ReadOnly Property Division As cDivision
            Get
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                If lGlobals Is Nothing OrElse DivisionID <= 0 Then Return Nothing
                Return lGlobals.Divisions.GetByID(DivisionID)
            End Get
        End Property

        ''' <summary>The case's child lists that are loaded (the ones a screen has used).</summary>
        Public Function ChildCollections() As List(Of IPTGBaseClassCollection)
            Dim lLists As New List(Of IPTGBaseClassCollection)
            Dim lType As Type = Me.GetType
            Do While lType IsNot Nothing AndAlso lType IsNot GetType(FENRIZABaseClassItem)
                For Each lField As FieldInfo In lType.GetFields(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
                    Dim lList As IPTGBaseClassCollection = TryCast(lField.GetValue(Me), IPTGBaseClassCollection)
                    If lList IsNot Nothing AndAlso Not lLists.Contains(lList) Then lLists.Add(lList)
                Next
                lType = lType.BaseType
            Loop
            Return lLists
        End Function

        ''' <summary>The party types a new party of the case may take: the active ones of its court type for its case type (or for all case types).</summary>
        Public Function NewCasePartyTypes(Optional ByVal pReset As Boolean = False) As cCasePartyTypes
            Dim lTypes As New cCasePartyTypes()
            If CourtType Is Nothing Then Return lTypes
            For Each lType As cCasePartyType In CourtType.CasePartyTypes.Where(Function(t) t.Active AndAlso (t.CaseTypeID <= 0 OrElse t.CaseTypeID = CaseTypeID)).OrderBy(Function(t) t.PresentationOrder)
                lTypes.Items.Add(lType)
            Next
            Return lTypes
        End Function
#End Region

#Region "Judge"
        ''' <summary>Why the last judge asked of CanAssignJudge can't be assigned; empty when it can.</summary>
        Public ReadOnly Property JudgeRecusalReason As String = ""

        ''' <summary>The judges the case can't be assigned to, with why; a change raises RecusalText_Changed.</summary>
        Public ReadOnly Property RecusalText As String = ""

        ''' <summary>Whether the judge (a judge party) may be assigned to the case: an active judge who is not a party to the case.</summary>
        Public Function CanAssignJudge(ByVal pJudgeID As Integer) As Boolean
            Dim lReason As String = ""
            If pJudgeID > 0 Then
                Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
                Dim lJudge As cPartyJudge = If(lGlobals Is Nothing, Nothing, lGlobals.PartyJudges.GetByID(pJudgeID))
                If lJudge Is Nothing OrElse Not lJudge.Active Then
                    lReason = "The judge is not an active judge."
                ElseIf CaseParties.Any(Function(p) Not p.IsDeleted AndAlso p.PartyID = pJudgeID AndAlso Not String.Equals(p.CasePartyType, If(CourtType?.CasePartyTypeJDG, "JDG"), StringComparison.OrdinalIgnoreCase)) Then
                    lReason = String.Format("{0} is a party to case {1} and can't be its judge.", lJudge.DisplayName, CaseNumber)
                End If
            End If
            _JudgeRecusalReason = lReason
            If lReason <> RecusalText Then
                _RecusalText = lReason
                RaiseEvent RecusalText_Changed(Me, EventArgs.Empty)
            End If
            Return lReason.Length = 0
        End Function
#End Region

#Region "The state's citation flags"
        ''' <summary>The case's citations flagged to be sent to the state's traffic system: "number (Add|Update)", comma separated.</summary>
        Public Function TCATSFlags() As String
            Return String.Join(", ", Citations.Where(Function(c) Not c.IsDeleted AndAlso CIntFromObj(c.TCATSFlag) > 0).Select(Function(c) String.Format("{0} ({1})", c.CitationNumber, If(CIntFromObj(c.TCATSFlag) = 1, "Add", "Update"))))
        End Function

        ''' <summary>Tells the screens that a citation's flag changed.</summary>
        Public Sub TCATSFlagChanged()
            RaiseEvent TCATSFlags_Changed(Me, EventArgs.Empty)
        End Sub
#End Region

#Region "Case file location"
        ''' <summary>Where the case's file is (the destination of its last move); Nothing when it has not been moved.</summary>
        Public ReadOnly Property CurrentCaseFileLocation As cCaseFileLocation
            Get
                Return LocationOf(CaseFileTrails.Where(Function(t) Not t.IsDeleted))
            End Get
        End Property

        ''' <summary>Where the volume of the case's file is.</summary>
        Public Function CurrentCaseFileLocationByVolume(ByVal pVolume As String) As cCaseFileLocation
            Return LocationOf(CaseFileTrails.Where(Function(t) Not t.IsDeleted AndAlso String.Equals(If(t.Volume, "").Trim, If(pVolume, "").Trim, StringComparison.OrdinalIgnoreCase)))
        End Function

        Private Function LocationOf(ByVal pTrails As IEnumerable(Of cCaseFileTrail)) As cCaseFileLocation
            Dim lLast As cCaseFileTrail = pTrails.OrderBy(Function(t) t.CreateDate).ThenBy(Function(t) t.CaseFileTrailID).LastOrDefault
            Dim lGlobals As cGlobal = TryCast(GlobalClass, cGlobal)
            If lLast Is Nothing OrElse lGlobals Is Nothing Then Return Nothing
            Return lLast.ToLocation
        End Function

        Public ReadOnly Property CaseFileTrailsContainsAtLeastOneEntryWithAVloume As Boolean
            Get
                Return CaseFileTrails.Any(Function(t) Not t.IsDeleted AndAlso Not String.IsNullOrWhiteSpace(t.Volume))
            End Get
        End Property

        ''' <summary>The first of the volumes the case's file was moved in (by name); empty when none.</summary>
        Public Function GetLowestVolumeNumberForCase() As String
            Return If(CaseFileTrails.Where(Function(t) Not t.IsDeleted AndAlso Not String.IsNullOrWhiteSpace(t.Volume)).Select(Function(t) t.Volume.Trim).OrderBy(Function(v) v.PadLeft(10)).FirstOrDefault, "")
        End Function

        ''' <summary>Moves the case's file (a volume of it) from one location to another and keeps the move in its trail.</summary>
        Public Sub Tracker_TransferCase(ByVal pFromLocationID As Integer, ByVal pToLocationID As Integer, ByVal pComment As String, Optional ByVal pVolume As String = "")
            Dim lTrail As cCaseFileTrail = CaseFileTrails.CreateNew
            lTrail.CaseID = CaseID
            lTrail.CreateDate = Now
            lTrail.FromCaseLocation = TryCast(GlobalClass, cGlobal).CaseFileLocations.GetByID(pFromLocationID)
            lTrail.ToLocation = TryCast(GlobalClass, cGlobal).CaseFileLocations.GetByID(pToLocationID)
            lTrail.Comment = pComment
            lTrail.Volume = If(pVolume, "").Trim
            lTrail.Save()
            RaiseEvent CaseFileLocation_Changed(Me, EventArgs.Empty)
            Dim lLocation As cCaseFileLocation = CurrentCaseFileLocation
            RaiseEvent CaseFileLocation_Changed2(If(lLocation Is Nothing, "NOT SET", lLocation.LocationDescription), EventArgs.Empty)
        End Sub
#End Region

#Region "Active processes"
        ''' <summary>The case's processes (warrants, summonses) still out, by their type's description; empty when none.</summary>
        Public ReadOnly Property ActiveProcessText As String
            Get
                Return String.Join(", ", CaseProcessActions.Where(Function(p) Not p.IsDeleted AndAlso p.ActiveProcess AndAlso p.ProcessActionType IsNot Nothing).Select(Function(p) p.ProcessActionType.ProcessActionTypeDescription).Distinct)
            End Get
        End Property
#End Region

    End Class

    Partial Public Class cCaseFileTrail
        ''' <summary>The volume of the case's file that was moved; empty for the whole file.</summary>
        <DBColumn("nvarchar")>
        Public Property Volume As String
            Get
                Return CStrFromObj(GetValue("Volume"))
            End Get
            Set(ByVal value As String)
                SetValue("Volume", value)
            End Set
        End Property
    End Class

End Namespace
