''' <summary>
''' A user control that lists every party of a case beside a flag saying whether that party takes
''' part in one case event, and sends the flagged party IDs back to the event. The constructor
''' stores the event and the parties. Load calls BindData, which fills one table row per party and
''' binds it to fgCaseParties. SaveParticipants later reads the IsParticipant column of that same
''' table, so it does nothing until Load has run.
''' </summary>
Public Class ucCaseEventCasePartiesGrid

#Region " Private Members "

    ''' <summary>
    ''' Built once by CreateDataTable, refilled by BindData, read by SaveParticipants and emptied
    ''' when the control is disposed.
    ''' </summary>
    Private mdtParticipants As DataTable = Nothing
    Private _caseParties As FENRIZA.Court.Business.cCaseParties = Nothing
    Private _caseEvent As FENRIZA.Court.Business.cCaseEvent = Nothing
#End Region

    ''' <summary>
    ''' Both arguments are only stored here; rows are built on Load, so both must be set by then.
    ''' </summary>
    Public Sub New(ByVal caseEvent As FENRIZA.Court.Business.cCaseEvent, ByVal caseParties As FENRIZA.Court.Business.cCaseParties)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Me._caseEvent = caseEvent
        Me._caseParties = caseParties
    End Sub

    Private Sub ucCaseEventCasePartiesGrid_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The CasePartyID column exists in the grid only after binding, so hiding it must come
            ' after BindData.
            Me.BindData()

            '-- Hide the CasePartyID
            Me.fgCaseParties.Cols("CasePartyID").Visible = False

        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Sub BindData()
        Try
            ' On later calls the same table is reused and only its rows are cleared.
            If mdtParticipants Is Nothing Then
                mdtParticipants = CreateDataTable()
            Else
                mdtParticipants.Clear()
            End If

            '-- Load the participants for the event.

            For Each caseParty As FENRIZA.Court.Business.cCaseParty In _caseParties
                Dim isParticipant As Boolean = False

                ' A party counts as a participant if any entry of the event has its CasePartyID;
                ' the search stops at the first match.
                For Each ce As FENRIZA.Court.Business.cCaseEventCaseParty In _caseEvent.CaseEventCaseParties
                    If ce.CasePartyID = caseParty.CasePartyID Then
                        isParticipant = True
                        Exit For
                    End If
                Next

                Dim participantRow As DataRow = mdtParticipants.NewRow

                participantRow("CasePartyID") = caseParty.CasePartyID
                participantRow("IsParticipant") = isParticipant
                ' IIf evaluates both branches, so ToShortDateString runs even for active parties;
                ' a deactivated party shows its name followed by " (Deactivated " and the short
                ' date.
                participantRow("Name") = IIf(caseParty.DeactivateDate = Nothing, caseParty.DisplayName, _
                                             caseParty.DisplayName & String.Format(" (Deactivated {0})", caseParty.DeactivateDate.ToShortDateString))
                participantRow("PartyType") = caseParty.CasePartyType

                mdtParticipants.Rows.Add(participantRow)
            Next

            Me.fgCaseParties.DataSource = mdtParticipants

            Me.fgCaseParties.Cols(0).Style = Me.fgCaseParties.Styles.Fixed
            ' This runs only when a data row exists below the fixed rows; Row is set to -1 first
            ' so that moving to the first data row is a real change.
            If Me.fgCaseParties.Rows.Count > Me.fgCaseParties.Rows.Fixed Then
                Me.fgCaseParties.Row = -1
                Me.fgCaseParties.Row = Me.fgCaseParties.Rows.Fixed
            End If

        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Function CreateDataTable() As DataTable
        Dim dtTable As New DataTable

        Try
            With dtTable
                .Columns.Add("CasePartyID", GetType(Integer))
                .Columns.Add("IsParticipant", GetType(Boolean))
                .Columns.Add("Name", GetType(String))
                .Columns.Add("PartyType", GetType(String))
            End With

        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
            ' After an error the function returns Nothing, and BindData then reports its own error
            ' at NewRow.
            dtTable = Nothing
        End Try

        Return dtTable
    End Function

    Public Sub SaveParticipants()
        If mdtParticipants IsNot Nothing Then
            Dim participantIDs As New List(Of Integer)

            ' Checked rows add their IDs in table order, and the list is passed even when it is
            ' empty.
            For Each participantRow As DataRow In mdtParticipants.Rows
                If CBool(participantRow("IsParticipant")) = True Then
                    participantIDs.Add(CInt(participantRow("CasePartyID")))
                End If
            Next

            _caseEvent.SaveParticipants(participantIDs)
        End If
    End Sub

    ''' <summary>
    ''' Drops both references and empties the table so it holds no data after disposal.
    ''' </summary>
    Private Sub ucCaseEventCasePartiesGrid_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        _caseParties = Nothing
        _caseEvent = Nothing

        If mdtParticipants IsNot Nothing Then
            mdtParticipants.Clear()
            mdtParticipants.Dispose()
            mdtParticipants = Nothing
        End If

    End Sub

End Class
