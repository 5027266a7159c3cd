' The officers' calendar of the main program (010): the spans of time an officer is available
' (tblPartyAvailability), saved without overlaps, shown as an officer's tree node with a child
' node for each span, and asked whether a court time falls inside them.
Imports System.Windows.Forms

Namespace FENRIZA.Court.Business

    Partial Public Class FENRIZAPartyAvailability

        Public Sub New(ByVal pStartDateTime As Date, ByVal pEndDateTime As Date, ByVal pPartyAvailabilityID As Integer, ByVal pPartyID As Integer)
            StartDateTime = pStartDateTime
            EndDateTime = pEndDateTime
            PartyAvailabilityID = pPartyAvailabilityID
            PartyID = pPartyID
            MarkClean()
        End Sub

        ''' <summary>
        ''' Adds the span (or changes it, when it has an ID) for its party, on the database of the
        ''' connection; -1, and nothing saved, when it overlaps another span of the party; else its ID.
        ''' </summary>
        Public Overloads Function Save(ByVal pConnectionString As String, ByVal pUserID As Integer) As Integer
            Using lDB As New FENRIZADataBase(pConnectionString, FENRIZADataBase.PTGDBPlatform.MSSQL, pAsDefault:=False)
                Dim lOverlaps As Integer = CIntFromObj(Scalar(lDB, "SELECT COUNT(*) FROM tblPartyAvailability WHERE PartyID = @PartyID AND PartyAvailabilityID <> @ID AND StartDateTime < @EndDateTime AND EndDateTime > @StartDateTime",
                                                             "@PartyID", PartyID, "@ID", PartyAvailabilityID, "@EndDateTime", EndDateTime, "@StartDateTime", StartDateTime))
                If lOverlaps > 0 Then Return -1
                If PartyAvailabilityID > 0 Then
                    lDB.ExecuteNonQuery(Command(lDB, "UPDATE tblPartyAvailability SET PartyID = @PartyID, StartDateTime = @StartDateTime, EndDateTime = @EndDateTime, ModifyByUserID = @UserID, ModifyDate = GETDATE() WHERE PartyAvailabilityID = @ID",
                                                "@PartyID", PartyID, "@StartDateTime", StartDateTime, "@EndDateTime", EndDateTime, "@UserID", pUserID, "@ID", PartyAvailabilityID))
                Else
                    PartyAvailabilityID = CIntFromObj(Scalar(lDB, "INSERT INTO tblPartyAvailability (PartyID, StartDateTime, EndDateTime, CreateByUserID, CreateDate) VALUES (@PartyID, @StartDateTime, @EndDateTime, @UserID, GETDATE()); SELECT SCOPE_IDENTITY()",
                                                              "@PartyID", PartyID, "@StartDateTime", StartDateTime, "@EndDateTime", EndDateTime, "@UserID", pUserID))
                End If
                MarkClean()
                Return PartyAvailabilityID
            End Using
        End Function

    End Class

    ''' <summary>A party's spans of availability, by day.</summary>
    Partial Public Class cPartyAvailability

        ''' <summary>Loads the spans of the party from the database of the connection.</summary>
        Public Sub New(ByVal pPartyID As Integer, ByVal pConnectionString As String)
            Using lDB As New FENRIZADataBase(pConnectionString, FENRIZADataBase.PTGDBPlatform.MSSQL, pAsDefault:=False)
                Fill(pPartyID, lDB)
            End Using
        End Sub

        Friend Sub New(ByVal pPartyID As Integer, ByVal pDB As FENRIZADataBase, ByVal pGlobals As cGlobal)
            MyBase.New(pDB, pGlobals)
            Fill(pPartyID, pDB)
        End Sub

        Private Sub Fill(ByVal pPartyID As Integer, ByVal pDB As FENRIZADataBase)
            PartyID = pPartyID
            For Each lRow As DataRow In Table(pDB, "SELECT PartyAvailabilityID, StartDateTime, EndDateTime FROM tblPartyAvailability WHERE PartyID = @PartyID ORDER BY StartDateTime", "@PartyID", pPartyID).Rows
                Dim lSpan As New FENRIZAPartyAvailability(CDateFromObj(lRow("StartDateTime")), CDateFromObj(lRow("EndDateTime")), CIntFromObj(lRow("PartyAvailabilityID")), pPartyID)
                If Not DateCol.ContainsKey(lSpan.StartDateTime.Date) Then DateCol(lSpan.StartDateTime.Date) = New List(Of FENRIZAPartyAvailability)
                DateCol(lSpan.StartDateTime.Date).Add(lSpan)
            Next
        End Sub

        ''' <summary>The spans by the day they start.</summary>
        Public ReadOnly Property DateCol As New SortedDictionary(Of Date, List(Of FENRIZAPartyAvailability))

        ''' <summary>Whether the time from pStart to pEnd lies within one of the spans.</summary>
        Public Function Contains(ByVal pStart As Date, ByVal pEnd As Date) As Boolean
            Return DateCol.Values.Any(Function(l) l.Any(Function(s) s.StartDateTime <= pStart AndAlso s.EndDateTime >= pEnd))
        End Function

    End Class

    Partial Public Class cParty

        Private _PartyAvailability As cPartyAvailability

        ''' <summary>The officer's spans of availability (loaded once; ResetDateRangeNodes reads them again).</summary>
        Public ReadOnly Property PartyAvailability As cPartyAvailability
            Get
                If _PartyAvailability Is Nothing Then _PartyAvailability = New cPartyAvailability(PartyID, _DB, TryCast(GlobalClass, cGlobal))
                Return _PartyAvailability
            End Get
        End Property

        Private _TreeNode As TreeNode

        ''' <summary>The officer's node in the calendar's tree ("badge - name"), with a node for each span.</summary>
        Public ReadOnly Property TreeNode As TreeNode
            Get
                If _TreeNode Is Nothing Then
                    _TreeNode = New TreeNode(String.Format("{0} - {1}", BadgeNumber, DisplayName)) With {.Tag = Me}
                    _TreeNode.Nodes.AddRange(DateRangeNodes.ToArray)
                End If
                Return _TreeNode
            End Get
        End Property

        ''' <summary>A node for each of the officer's spans, its span as Tag.</summary>
        Public Function DateRangeNodes() As List(Of TreeNode)
            Return PartyAvailability.DateCol.Values.SelectMany(Function(l) l).Select(Function(s) New TreeNode(String.Format("{0:d} {0:hh:mm tt} - {1:hh:mm tt}", s.StartDateTime, s.EndDateTime)) With {.Tag = s}).ToList
        End Function

        ''' <summary>Reads the officer's spans again, rebuilds its node's children and raises PartyAvailabilityChanged.</summary>
        Public Sub ResetDateRangeNodes()
            If _PartyAvailability IsNot Nothing Then _PartyAvailability.Dispose()
            _PartyAvailability = Nothing
            If _TreeNode IsNot Nothing Then
                _TreeNode.Nodes.Clear()
                _TreeNode.Nodes.AddRange(DateRangeNodes.ToArray)
            End If
            RaiseEvent PartyAvailabilityChanged(Me, EventArgs.Empty)
        End Sub

    End Class

End Namespace
