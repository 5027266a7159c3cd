' A dialog that applies one disposition (code, judge and date) to several parties of a case at
' once. The constructor stores the case. The Load event runs SetupDisplay, which fills the judge
' list, preselects the case's judge, sets the default date and calls BindData to fill the grid
' with eligible parties. The select-all checkbox ticks or clears every row. OK writes the chosen
' values into each ticked party and saves it.
#Region " Imports Statements "

Imports CourtConstants
Imports FENRIZA.DradaNo

#End Region

Public Class frmMultiEditPartyDisposition

#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' The case whose parties are shown; set in the constructor and read during load and by
    ''' BindData.
    ''' </summary>
    Private _case As Business.cCase
    Private _loading As Boolean
    Public Sub New(ByVal ccase As Business.cCase)
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        CourtGlobal.SetGridColors(Me.fg, "")
        Me.fg.Enabled = True
        _case = ccase
    End Sub

#End Region
    ''' <summary>
    ''' Returns only the date part, dropping any time of day held by the picker.
    ''' </summary>
    ReadOnly Property DispositionDate As Date
        Get
            Return Me.ptdDispositionDate.Value.Date
        End Get
    End Property
    ''' <summary>
    ''' Returns an empty string when no disposition is selected.
    ''' </summary>
    ReadOnly Property DispositionCode As String
        Get
            Dim Result As String = String.Empty

            If Not luDisposition.SelectedItem Is Nothing Then
                Result = luDisposition.SelectedCode
            End If
            Return Result
        End Get
    End Property
    ''' <summary>
    ''' Returns 0 when no judge is selected or the selected item is Nothing.
    ''' </summary>
    ReadOnly Property DispositionJudgeID As Integer
        Get
            Dim result As Integer = 0
            If cboJudges.SelectedIndex > -1 Then
                Dim judge As Business.cPartyJudge = CType(cboJudges.SelectedItem, Business.cPartyJudge)
                If Not judge Is Nothing Then
                    result = judge.PartyID
                End If
            End If
            Return result
        End Get
    End Property

    ''' <summary>
    ''' The judge, code and date are read once, then the same values are copied into every row whose
    ''' Select cell is true. Each party is saved as it is updated, so parties earlier in the grid
    ''' have already had Save called if a later one fails.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim dispCode As String = ""
        Dim dispJudgeID As Integer = 0
        Dim dispDate As Date = Nothing

        If cboJudges.SelectedIndex > -1 Then
            Dim judge As Business.cPartyJudge = CType(cboJudges.SelectedItem, Business.cPartyJudge)
            If Not judge Is Nothing Then
                dispJudgeID = judge.PartyID
            End If
        End If
        If Not luDisposition.SelectedItem Is Nothing Then
            dispCode = luDisposition.SelectedCode
        End If
        dispDate = Me.ptdDispositionDate.Value

        ' Row 0 is the grid's header row, so data rows start at 1.
        For i As Integer = 1 To Me.fg.Rows.Count - 1
            If CBool(Me.fg.Rows.Item(i).Item("Select")) = True Then
                Dim party As Business.cCaseParty = CType(Me.fg.Rows.Item(i).UserData, Business.cCaseParty)
                party.DispositionCode = dispCode
                party.DispositionJudgeID = dispJudgeID
                party.DispositionDate = dispDate
                party.Save()
            End If
        Next

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmMultiEditPartyDisposition_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetupDisplay()
    End Sub
    Private Sub SetupDisplay()
        Dim judges As Business.cPartyJudges = CourtGlobal.Globals.PartyJudges_Active

        cboJudges.DataSource = judges
        cboJudges.DisplayMember = "DisplayName"
        cboJudges.ValueMember = "PartyID"
        ' The selection starts empty. If the case has no judge (JudgeID 0) or no list item matches
        ' it, the selection stays at -1 and no judge ID is applied on OK.
        cboJudges.SelectedIndex = -1

        If _case.JudgeID <> 0 Then
            For i As Integer = 0 To cboJudges.Items.Count - 1
                If CType(cboJudges.Items(i), Business.cPartyJudge).ID = _case.JudgeID Then
                    cboJudges.SelectedIndex = i
                    Exit For
                End If
            Next
        End If

        ' The default date comes from the database clock rather than the local machine.
        Me.ptdDispositionDate.Value = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime
        BindData()

        ' The lookup group is "PartyDisposition" followed by the court type code, so code "CR"
        ' gives "PartyDispositionCR". It is applied only if that group exists; otherwise
        ' luDisposition keeps its existing group.
        If Not _case Is Nothing AndAlso _case.CourtTypeCode.Length > 0 Then
            Dim lookupGroup As String = String.Format("PartyDisposition{0}", _case.CourtTypeCode)
            If CourtGlobal.Globals.Lookups.GetByLookupGroup(lookupGroup) IsNot Nothing Then
                luDisposition.LookupGroup = lookupGroup
            End If
        End If
    End Sub
    Private Sub BindData()
        ' Cutting the grid back to the header row stops a second call from adding duplicate rows.
        Me.fg.Rows.Count = 1
        For i As Integer = 0 To _case.CaseParties.Count - 1
            Dim cp As Business.cCaseParty = _case.CaseParties.Items(i)
            ' Only parties that allow a disposition get a row. UserData keeps the party object so
            ' btnOk_Click can map a ticked row back to it.
            If cp.AllowDisposition Then
                Dim nr As C1.Win.C1FlexGrid.Row = fg.Rows.Add
                nr.UserData = cp
                nr.Item("PartyType") = cp.CasePartyTypeDescription
                nr.Item("PartyName") = cp.DisplayName
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sets the Select cell of every data row to match the checkbox.
    ''' </summary>
    Private Sub chkParties_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkParties.CheckedChanged
        If _loading = False Then
            If chkParties.Checked Then
                For i As Integer = 1 To Me.fg.Rows.Count - 1
                    Me.fg.Rows.Item(i).Item("Select") = CBool(True)
                Next
            Else
                For i As Integer = 1 To Me.fg.Rows.Count - 1
                    Me.fg.Rows.Item(i).Item("Select") = CBool(False)
                Next
            End If
        End If
    End Sub
End Class
