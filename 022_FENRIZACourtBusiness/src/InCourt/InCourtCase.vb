' What the in-court window (005) calls of a case: its name, defendant and attorneys, the hearing
' it is being heard at, its motions' lists, and the recording of the changes made to it in court
' (kept until finalized, or undone).
Namespace FENRIZA.Court.Business

    Partial Public Class cCase

#Region "Parties and hearing"
        ''' <summary>The case's name: its style.</summary>
        Public ReadOnly Property Name As String
            Get
                Return If(CaseStyle, "")
            End Get
        End Property

        ''' <summary>The party ID of the first defendant; 0 when there is none.</summary>
        Public ReadOnly Property DefendantID As Integer
            Get
                Return If(FirstDefendant Is Nothing, 0, FirstDefendant.PartyID)
            End Get
        End Property

        Public ReadOnly Property DefendantAttorney As cParty
            Get
                Return CType(GlobalClass, cGlobal).PartyAttorneys.GetByPartyID(DefendantAttorneyID)
            End Get
        End Property

        Public ReadOnly Property PlaintiffAttorney As cParty
            Get
                Return CType(GlobalClass, cGlobal).PartyAttorneys.GetByPartyID(PlaintiffAttorneyID)
            End Get
        End Property

        Public ReadOnly Property DefendantAttorneyName As String
            Get
                Dim lAttorney As cParty = DefendantAttorney
                Return If(lAttorney Is Nothing, "", lAttorney.DisplayName)
            End Get
        End Property

        ''' <summary>The court type kept with the case (read without going to the lists again off the screen's thread).</summary>
        Public ReadOnly Property MemoryCourtType As cCourtType
            Get
                Return CourtType
            End Get
        End Property

        ''' <summary>The hearing (event) the in-court window shows the case at; 0 when none.</summary>
        Public Property ICPEventID As Integer
        ''' <summary>The hearing and the case's place on it, for the forms printed in court.</summary>
        Public Property ICPEvent As cEvent
        Public Property ICPCaseEvent As cCaseEvent

        ''' <summary>The minutes of the hearing: the text of the dockets entered at it, one a line.</summary>
        Public Function CourtMinutes(ByVal pEventID As Integer) As String
            Return String.Join(vbCrLf, CaseDockets.Where(Function(d) Not d.IsDeleted AndAlso pEventID > 0 AndAlso d.ICPEventID = pEventID).OrderBy(Function(d) d.DocketSequenceNumber).Select(Function(d) If(d.DocketText, "")))
        End Function
#End Region

#Region "Motions"
        Public Function GetMotionTypes() As List(Of cMotionType)
            Using lTypes As New cMotionTypes With {._DB = _DB}
                lTypes.LoadBySQL("SELECT * FROM tblMotionType ORDER BY Description")
                Return lTypes.ToList
            End Using
        End Function

        Public Function GetMotionBys() As List(Of cMotionBy)
            Using lBys As New cMotionBys With {._DB = _DB}
                lBys.LoadBySQL("SELECT * FROM tblMotionBy ORDER BY Description")
                Return lBys.ToList
            End Using
        End Function

        ''' <summary>The case's hearings to pick from: the date and time and the event's description, by CaseEventID.</summary>
        Public ReadOnly Property CaseEventComboItems As List(Of cComboItem)
            Get
                Return CaseEvents.Where(Function(c) Not c.IsDeleted).OrderBy(Function(c) c.ParentEventStartDateTime).
                    Select(Function(c) New cComboItem(c.ParentEventStartDateTime.ToString("MM/dd/yyyy hh:mm tt") & If(c.ParentEvent Is Nothing, "", " " & c.ParentEvent.EventTypeDescription), c.CaseEventID)).ToList
            End Get
        End Property
#End Region

#Region "Recording the changes made in court"
        Private _Recorded As List(Of Tuple(Of FENRIZABaseClassItem, String, Object))
        Private _RecordedNew As List(Of FENRIZABaseClassItem)

        Public ReadOnly Property IsRecording As Boolean
            Get
                Return _Recorded IsNot Nothing
            End Get
        End Property

        ''' <summary>While held, changes are not recorded (and so not undone).</summary>
        Public Property HoldRecordings As Boolean

        ''' <summary>From now on each change to the case and its children is recorded with the value it replaced.</summary>
        Public Sub StartRecording()
            If IsRecording Then Exit Sub
            _Recorded = New List(Of Tuple(Of FENRIZABaseClassItem, String, Object))
            _RecordedNew = New List(Of FENRIZABaseClassItem)
            HoldRecordings = False
            AddHandler PropertyChanged, AddressOf RecordOwnChange
            AddHandler ChildChanged, AddressOf RecordChildChange
            AddHandler ChildAdded, AddressOf RecordChildAdded
        End Sub

        Private Sub RecordOwnChange(ByVal sender As Object, ByVal e As ComponentModel.PropertyChangedEventArgs)
            Record(Me, e.PropertyName)
        End Sub

        Private Sub RecordChildChange(ByVal sender As Object, ByVal e As BaseItemChangedEventArgs)
            Record(e.Item, e.PropertyName)
        End Sub

        Private Sub RecordChildAdded(ByVal sender As Object, ByVal e As ItemAddedEventArgs)
            If Not HoldRecordings AndAlso e.ItemAdded IsNot Nothing AndAlso Not _RecordedNew.Contains(e.ItemAdded) Then _RecordedNew.Add(e.ItemAdded)
        End Sub

        ''' <summary>The first change of a field keeps the value that was there before it.</summary>
        Private Sub Record(ByVal pItem As FENRIZABaseClassItem, ByVal pField As String)
            If HoldRecordings OrElse pItem Is Nothing OrElse String.IsNullOrEmpty(pField) OrElse _RecordedNew.Contains(pItem) Then Exit Sub
            If _Recorded.Any(Function(r) r.Item1 Is pItem AndAlso String.Equals(r.Item2, pField, StringComparison.OrdinalIgnoreCase)) Then Exit Sub
            _Recorded.Add(Tuple.Create(pItem, pField, pItem.GetFieldOriginalValue(pField)))
        End Sub

        ''' <summary>Ends the recording: the changes stay.</summary>
        Public Sub FinalizeRecording()
            If Not IsRecording Then Exit Sub
            RemoveHandler PropertyChanged, AddressOf RecordOwnChange
            RemoveHandler ChildChanged, AddressOf RecordChildChange
            RemoveHandler ChildAdded, AddressOf RecordChildAdded
            _Recorded = Nothing
            _RecordedNew = Nothing
            HoldRecordings = False
        End Sub

        ''' <summary>Puts back every recorded value and removes what was added, saved; the recording goes on.</summary>
        Public Sub UndoRecordings()
            If Not IsRecording Then Exit Sub
            Dim lHold As Boolean = HoldRecordings
            HoldRecordings = True
            Try
                For i As Integer = _Recorded.Count - 1 To 0 Step -1
                    _Recorded(i).Item1.FieldByName(_Recorded(i).Item2) = _Recorded(i).Item3
                Next
                For Each lItem As FENRIZABaseClassItem In _Recorded.Select(Function(r) r.Item1).Distinct.ToList
                    If Not lItem.IsDeleted Then lItem.Save()
                Next
                For Each lItem As FENRIZABaseClassItem In Enumerable.Reverse(_RecordedNew).ToList
                    lItem.Delete(True)
                Next
                _Recorded.Clear()
                _RecordedNew.Clear()
            Finally
                HoldRecordings = lHold
            End Try
        End Sub
#End Region

    End Class

    Partial Public Class cCourtDocketManager
        ''' <summary>The case's first case event on one of the session's events; 0 when it has none.</summary>
        Public Function GetFirstCaseEventIDForCase(ByVal pCase As cCase) As Integer
            If pCase Is Nothing Then Return 0
            Dim lIDs As List(Of Integer) = AllEvents.Select(Function(e) e.EventID).ToList
            Dim lCaseEvent As cCaseEvent = pCase.CaseEvents.Where(Function(c) Not c.IsDeleted AndAlso lIDs.Contains(c.EventID)).OrderBy(Function(c) c.CaseEventID).FirstOrDefault
            Return If(lCaseEvent Is Nothing, 0, lCaseEvent.CaseEventID)
        End Function
    End Class

    Partial Public Class cGlobal
        ''' <summary>The party the user picks in the program's party search; Nothing when cancelled or of the excluded type.</summary>
        Public Function ShowSearchParty(ByVal pPartyTypeToExclude As String) As cParty
            Dim lPartyID As Integer
            If Not ShowSearchParty(lPartyID) OrElse lPartyID <= 0 Then Return Nothing
            Dim lParty As New cParty(Database, Me)
            If lParty.Load(lPartyID) = 0 Then Return Nothing
            If Not String.IsNullOrEmpty(pPartyTypeToExclude) AndAlso String.Equals(lParty.PrimaryPartyType, pPartyTypeToExclude, StringComparison.OrdinalIgnoreCase) Then Return Nothing
            Return lParty
        End Function
    End Class

    Partial Public Class cBaseCase
        ''' <summary>The case's compliances (cCase's), for callers that hold it as cBaseCase.</summary>
        Public ReadOnly Property CaseCompliances As cCaseCompliances
            Get
                Return TryCast(Me, cCase)?.CaseCompliances
            End Get
        End Property
    End Class

    Public Class cMotionTypes
        Inherits FENRIZABaseClassCollection(Of cMotionType)
    End Class

    Public Class cMotionBys
        Inherits FENRIZABaseClassCollection(Of cMotionBy)
    End Class

    Partial Public Class cCaseMotions
        Public ReadOnly Property ParentCase As cCase
            Get
                Return TryCast(ParentItem, cCase)
            End Get
        End Property
    End Class

    Partial Public Class cCaseParties
        Public ReadOnly Property ParentCase As cCase
            Get
                Return TryCast(ParentItem, cCase)
            End Get
        End Property
    End Class

    Partial Public Class cCaseMotion
        <DBColumn("datetime")>
        Public Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property

        <DBColumn("datetime")>
        Public Property ModifyDate As Date
            Get
                Return CDateFromObj(GetValue("ModifyDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("ModifyDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property
    End Class

    Partial Public Class cCaseFeeWaive
        <DBColumn("datetime")>
        Public Property CreateDate As Date
            Get
                Return CDateFromObj(GetValue("CreateDate"))
            End Get
            Set(ByVal value As Date)
                SetValue("CreateDate", If(value = Date.MinValue, Nothing, CObj(value)))
            End Set
        End Property
    End Class

    Partial Public Class cParty
        ''' <summary>The court's attorneys (the global list).</summary>
        Public Shared ReadOnly Property PartyAttorneys As cPartyAttorneys
            Get
                Return CType(GlobalClass, cGlobal).PartyAttorneys
            End Get
        End Property
    End Class

    Partial Public Class cPartyAttorneys
        Public Function GetByPartyCode(ByVal pPartyCode As String) As cParty
            Return Me.FirstOrDefault(Function(p) String.Equals(If(p.PartyCode, "").Trim, If(pPartyCode, "").Trim, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

End Namespace
