' A case's reopenings (which are still open, closing them all, the latest dates, how often a
' charge was reopened) and the judge's warrant queue entries with the docket, process action,
' case and query they stand for.
Namespace FENRIZA.Court.Business

    Partial Public Class cCaseReopens

        Private ReadOnly Property Unclosed As IEnumerable(Of cCaseReopen)
            Get
                Return Me.Where(Function(r) Not r.IsDeleted AndAlso r.ReopenCloseDate = Date.MinValue)
            End Get
        End Property

        Public ReadOnly Property UnclosedReopensCount As Integer
            Get
                Return Unclosed.Count
            End Get
        End Property

        ''' <summary>The reopening not yet closed (the latest when there are several); Nothing when all are closed.</summary>
        Public Function FindUnclosedRecord() As cCaseReopen
            Return Unclosed.OrderByDescending(Function(r) r.ReopenDate).FirstOrDefault
        End Function

        ''' <summary>The latest reopening, closed or not.</summary>
        Public Function CaseReopenHistory() As cCaseReopen
            Return Me.Where(Function(r) Not r.IsDeleted).OrderByDescending(Function(r) r.ReopenDate).ThenByDescending(Function(r) r.CaseReopenID).FirstOrDefault
        End Function

        ''' <summary>The date of the open reopening (the latest); Date.MinValue when none is open.</summary>
        Public ReadOnly Property ReopenDate As Date
            Get
                Dim lOpen As cCaseReopen = FindUnclosedRecord()
                Return If(lOpen Is Nothing, Date.MinValue, lOpen.ReopenDate)
            End Get
        End Property

        Public ReadOnly Property MaxReopenClosedDate As Date
            Get
                Return Me.Where(Function(r) Not r.IsDeleted).Select(Function(r) r.ReopenCloseDate).DefaultIfEmpty(Date.MinValue).Max
            End Get
        End Property

        Public Sub CloseAllReopens(ByVal pCloseDate As Date)
            For Each lReopen As cCaseReopen In Unclosed.ToList
                lReopen.ReopenCloseDate = pCloseDate
            Next
        End Sub

        ''' <summary>How many of the reopenings concern the charge.</summary>
        Public Function CaseChargeCount(ByVal pCaseChargeID As Integer) As Integer
            Return Me.Where(Function(r) Not r.IsDeleted).Count(Function(r) r.CaseReopenCaseCharges.Any(Function(c) c.CaseChargeID = pCaseChargeID))
        End Function

    End Class

    Partial Public Class cCaseReopen

        ''' <summary>The rearrest that led to the reopening; Nothing when there was none.</summary>
        Public ReadOnly Property Rearrest As cCaseRearrest
            Get
                If IsNew Then Return Nothing
                If ParentCase IsNot Nothing Then Return ParentCase.CaseRearrests.FirstOrDefault(Function(r) r.CaseReopenID = CaseReopenID)
                Dim lRearrests As New cCaseRearrests(_DB)
                lRearrests.LoadBySQL("SELECT * FROM tblCaseRearrest WHERE CaseReopenID = @ID", _DB.Param("@ID", CaseReopenID))
                Return lRearrests.FirstOrDefault
            End Get
        End Property

        ''' <summary>The reopening concerns exactly the charges given (links are added and removed, then stored).</summary>
        Public Sub EditCaseCharges(ByVal pCharges As List(Of cCaseCharge))
            Dim lIDs As List(Of Integer) = pCharges.Select(Function(c) c.CaseChargeID).ToList
            For Each lLink As cCaseReopenCaseCharge In CaseReopenCaseCharges.ToList
                If Not lIDs.Contains(lLink.CaseChargeID) Then CaseReopenCaseCharges.Remove(lLink)
            Next
            For Each lID As Integer In lIDs.Distinct
                If Not CaseReopenCaseCharges.Any(Function(l) l.CaseChargeID = lID) Then CaseReopenCaseCharges.Add(New cCaseReopenCaseCharge(_DB) With {.CaseReopenID = CaseReopenID, .CaseChargeID = lID})
            Next
            CaseReopenCaseCharges.Save()
        End Sub

        ''' <summary>The reopening concerns exactly the case parties given.</summary>
        Public Sub EditCaseParties(ByVal pParties As List(Of cCaseParty))
            Dim lIDs As List(Of Integer) = pParties.Select(Function(p) p.CasePartyID).ToList
            For Each lLink As cCaseReopenCaseParty In CaseReopenCasePartys.ToList
                If Not lIDs.Contains(lLink.CasePartyID) Then CaseReopenCasePartys.Remove(lLink)
            Next
            For Each lID As Integer In lIDs.Distinct
                If Not CaseReopenCasePartys.Any(Function(l) l.CasePartyID = lID) Then CaseReopenCasePartys.Add(New cCaseReopenCaseParty(_DB) With {.CaseReopenID = CaseReopenID, .CasePartyID = lID})
            Next
            CaseReopenCasePartys.Save()
        End Sub

    End Class

    Partial Public Class cQueueJudgeWarrant

        <DBColumn("int")>
        Public Property CaseDocketID As Integer
            Get
                Return CIntFromObj(GetValue("CaseDocketID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseDocketID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property CaseProcessActionID As Integer
            Get
                Return CIntFromObj(GetValue("CaseProcessActionID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("CaseProcessActionID", value)
            End Set
        End Property

        <DBColumn("int")>
        Public Property QueryID As Integer
            Get
                Return CIntFromObj(GetValue("QueryID"))
            End Get
            Set(ByVal value As Integer)
                SetValue("QueryID", value)
            End Set
        End Property

        Private Function LoadItem(Of T As {FENRIZABaseClassItem, New})(ByVal pID As Integer) As T
            If pID <= 0 Then Return Nothing
            Dim lItem As New T With {._DB = _DB}
            Return If(lItem.Load(pID), lItem, Nothing)
        End Function

        ''' <summary>The docket of the warrant waiting for the judge.</summary>
        Public ReadOnly Property CaseDocket As cCaseDocket
            Get
                Return LoadItem(Of cCaseDocket)(CaseDocketID)
            End Get
        End Property

        Public ReadOnly Property CaseProcessAction As cCaseProcessAction
            Get
                Return LoadItem(Of cCaseProcessAction)(CaseProcessActionID)
            End Get
        End Property

        Public ReadOnly Property CaseFile As cCase
            Get
                Return LoadItem(Of cCase)(CaseID)
            End Get
        End Property

        ''' <summary>The query (report) that made the warrant.</summary>
        Public ReadOnly Property Query As cQuery
            Get
                Return LoadItem(Of cQuery)(QueryID)
            End Get
        End Property

    End Class

End Namespace
