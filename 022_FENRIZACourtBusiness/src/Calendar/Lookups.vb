' Lists and settings that the docket, scanning, process action and calendar screens look up:
' the free-typed docket code, codes by their default image, batch types the user may work,
' process action types' flags, judges' docket highlights and a party's personal calendar.
Namespace FENRIZA.Court.Business

    Partial Public Class cDocketCodes

        ''' <summary>The docket code of free-typed docket text (code FREETYPE); 0 when there is none.</summary>
        Public Function GetFreeTypeID() As Integer
            Dim lCode As cDocketCode = Me.FirstOrDefault(Function(c) String.Equals(c.DocketCode, "FREETYPE", StringComparison.OrdinalIgnoreCase))
            Return If(lCode Is Nothing, 0, lCode.DocketCodeID)
        End Function

        ''' <summary>The active code of that default image, the court type's own before one for all court types.</summary>
        Public Function GetByDefaultImage(ByVal pDefaultImage As String, ByVal pCourtTypeCode As String) As cDocketCode
            Dim lGlobals As cGlobal = TryCast(FENRIZABaseClassItem.GlobalClass, cGlobal)
            Dim lCourtType As cCourtType = If(lGlobals Is Nothing, Nothing, lGlobals.CourtTypes.FirstOrDefault(Function(t) String.Equals(t.CourtTypeCode, pCourtTypeCode, StringComparison.OrdinalIgnoreCase)))
            Dim lCodes = Me.Where(Function(c) c.Active AndAlso String.Equals(If(c.DefaultImage, "").Trim, If(pDefaultImage, "").Trim, StringComparison.OrdinalIgnoreCase)).ToList
            Return If(lCodes.FirstOrDefault(Function(c) lCourtType IsNot Nothing AndAlso CIntFromObj(c.CourtTypeID) = lCourtType.CourtTypeID), lCodes.FirstOrDefault(Function(c) CIntFromObj(c.CourtTypeID) = 0))
        End Function

    End Class

    Partial Public Class cBaseProcessActionType
        <DBColumn("bit")>
        Public Property EnableMultiCase As Boolean
            Get
                Return CBoolFromObj(GetValue("EnableMultiCase"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("EnableMultiCase", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property RequireCaseEvent As Boolean
            Get
                Return CBoolFromObj(GetValue("RequireCaseEvent"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("RequireCaseEvent", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property ActiveProcess As Boolean
            Get
                Return CBoolFromObj(GetValue("ActiveProcess"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("ActiveProcess", value)
            End Set
        End Property

    End Class

    Partial Public Class cScanBatchType
        <DBColumn("nvarchar")>
        Public Property DocketCodeGroup As String
            Get
                Return CStrFromObj(GetValue("DocketCodeGroup"))
            End Get
            Set(ByVal value As String)
                SetValue("DocketCodeGroup", value)
            End Set
        End Property

        <DBColumn("bit")>
        Public Property EnableTimeStamp As Boolean
            Get
                Return CBoolFromObj(GetValue("EnableTimeStamp"))
            End Get
            Set(ByVal value As Boolean)
                SetValue("EnableTimeStamp", value)
            End Set
        End Property

        ''' <summary>Whether the batch type has a queue of that key and the user holds its right.</summary>
        Public Function QueueTypeExistsAndUserHasRights(ByVal pQueueTypeKey As String) As Boolean
            Dim lQueue As cScanBatchQueueType = ScanBatchQueueTypes.GetByScanBatchQueueTypeKey(pQueueTypeKey)
            If lQueue Is Nothing Then Return False
            Return String.IsNullOrEmpty(lQueue.RightName) OrElse (_DB.CurrentUser IsNot Nothing AndAlso _DB.CurrentUser.Rights.CanAccess(lQueue.RightName))
        End Function

    End Class

    Partial Public Class cScanBatchTypes

        Public Function ItemByID(ByVal pScanBatchTypeID As Integer) As cScanBatchType
            Return GetByID(pScanBatchTypeID)
        End Function

        ''' <summary>The batch types the user may work (their right, where they name one).</summary>
        Public Function GetByPermissions() As cScanBatchTypes
            Dim lUser As FENRIZALib.FENRIZAUser = _DB.CurrentUser
            Return Subset(Of cScanBatchTypes)(Me.Where(Function(t) String.IsNullOrEmpty(t.RightName) OrElse (lUser IsNot Nothing AndAlso lUser.Rights.CanAccess(t.RightName))))
        End Function

    End Class

    Partial Public Class cJudgeDocketHighlight
        <DBColumn("int")>
        Public Property JudgeID As Integer
            Get
                Return CIntFromObj(GetValue("JudgeID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("JudgeID", value)
            End Set
        End Property

    End Class

    Partial Public Class cJudgeDocketHighlights

        ''' <summary>The first position of a highlight whose field holds the value; -1 when none.</summary>
        Public Function FindFirstIndexOf(ByVal pFieldName As String, ByVal pValue As Object) As Integer
            Return Items.FindIndex(Function(h) CStrFromObj(h.FieldByName(pFieldName)) = CStrFromObj(pValue))
        End Function

        Public Function FindLastIndexOf(ByVal pFieldName As String, ByVal pValue As Object) As Integer
            Return Items.FindLastIndex(Function(h) CStrFromObj(h.FieldByName(pFieldName)) = CStrFromObj(pValue))
        End Function

    End Class

    Partial Public Class cPersonalEvents

        ''' <summary>The days on which the party has personal events.</summary>
        Public Shared Function GetDatesWithPersonalEvents(ByVal pPartyID As Integer) As List(Of Date)
            Return Table(DB, "SELECT StartDateTime FROM tblPersonalEvent WHERE PartyID = @PartyID AND StartDateTime IS NOT NULL", "@PartyID", pPartyID).Rows.Cast(Of DataRow).Select(Function(r) CDateFromObj(r(0)).Date).Distinct.OrderBy(Function(d) d).ToList
        End Function

        ''' <summary>Loads the party's personal events of that day, by start time; their number is returned.</summary>
        Public Function GetPersonalEventsForPartyForDate(ByVal pPartyID As Integer, ByVal pDate As Date) As Integer
            LoadBySQL("SELECT * FROM tblPersonalEvent WHERE PartyID = @PartyID AND StartDateTime >= @Day AND StartDateTime < @NextDay ORDER BY StartDateTime",
                      _DB.Param("@PartyID", pPartyID), _DB.Param("@Day", pDate.Date), _DB.Param("@NextDay", pDate.Date.AddDays(1)))
            Return Count
        End Function

    End Class

    Partial Public Class cCaseCompliances
        Public ReadOnly Property ParentCase As cCase
            Get
                Return TryCast(ParentItem, cCase)
            End Get
        End Property
    End Class

    Partial Public Class cCaseTasks
        Public ReadOnly Property ParentCase As cCase
            Get
                Return TryCast(ParentItem, cCase)
            End Get
        End Property
    End Class

    Partial Public Class cCaseEmails
        Public ReadOnly Property ParentCase As cCase
            Get
                Return TryCast(ParentItem, cCase)
            End Get
        End Property
    End Class

End Namespace
