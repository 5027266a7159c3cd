' The in-court dialogs that the screens open and the first commit did not hold: each hosts one of
' this part's controls in the court's touch pop-up (frmTouch, with its Done and Cancel buttons).
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls

''' <summary>The remark for the selected cases' event (ucCaseInfo, frmMain's Court Comment).</summary>
Public Class frmCourtComment
    Inherits frmTouch

    Public ReadOnly CourtCommentTextBox As New TextBox With {.Multiline = True, .Dock = DockStyle.Fill, .Font = New Font("Microsoft Sans Serif", 14)}

    Public Sub New()
        Me.New("Court Comment")
    End Sub

    Public Sub New(ByVal title As String)
        Me.New(New UserControl, title)
    End Sub

    Private Sub New(ByVal host As UserControl, ByVal title As String)
        MyBase.New(host, False)
        host.Controls.Add(CourtCommentTextBox)
        Text = title
    End Sub
End Class

''' <summary>The case's notes (the sentencing detail's Notes button).</summary>
Public Class frmCaseNotes
    Inherits frmTouch

    Private ReadOnly _control As ucCaseNotes

    Public Sub New()
        Me.New(New ucCaseNotes)
    End Sub

    Private Sub New(ByVal control As ucCaseNotes)
        MyBase.New(control, True)
        _control = control
        Text = "Case Notes"
    End Sub

    Public Property CaseNotes As List(Of cCaseNote)
        Get
            Return _control.CaseNotes
        End Get
        Set(value As List(Of cCaseNote))
            _control.CaseNotes = value
        End Set
    End Property
End Class

''' <summary>The sentence statuses of a case's charges (the sentencing detail's statuses button).</summary>
Public Class frmSentenceStatuses
    Inherits frmTouch

    Public ReadOnly SentenceStatusesControl As ucSentenceStatuses

    Public Sub New()
        Me.New(New ucSentenceStatuses)
    End Sub

    Private Sub New(ByVal control As ucSentenceStatuses)
        MyBase.New(control, True)
        SentenceStatusesControl = control
        Text = "Sentence Statuses"
    End Sub

    Public WriteOnly Property CaseCharges As IEnumerable(Of cCaseCharge)
        Set(value As IEnumerable(Of cCaseCharge))
            SentenceStatusesControl.CaseCharges = value.ToList
        End Set
    End Property
End Class

''' <summary>One sentence status, added or edited (ucSentenceStatuses); Done saves it.</summary>
Public Class frmSentenceStatus
    Inherits frmTouch

    Public Event ShowSearchCase(ByVal partyid As Integer, ByRef listResults As List(Of Integer))

    Private WithEvents _control As ucSentenceStatus_Touch

    Public Sub New()
        Me.New(New ucSentenceStatus_Touch)
    End Sub

    Private Sub New(ByVal control As ucSentenceStatus_Touch)
        MyBase.New(control, False)
        _control = control
    End Sub

    Public Property CaseChargeSentenceStatus As cCaseChargeSentenceStatus
        Get
            Return _control.CaseChargeSentenceStatus
        End Get
        Set(value As cCaseChargeSentenceStatus)
            _control.CaseChargeSentenceStatus = value
        End Set
    End Property

    Private Sub HandleShowSearchCase(ByVal partyid As Integer, ByRef listResults As List(Of Integer)) Handles _control.ShowSearchCase
        RaiseEvent ShowSearchCase(partyid, listResults)
    End Sub
End Class

''' <summary>The check-in of the selected cases at the docket's event (ucCaseInfo's check-in column).</summary>
Public Class frmCourtAppearance
    Inherits frmTouch

    Public Sub New(ByVal firstEvent As cEvent, ByVal cases As List(Of cCase), ByVal control As ucCourtAppearance)
        MyBase.New(control, False)
        control.Cases = cases
        Text = "Court Appearance" & If(firstEvent Is Nothing, "", " - " & firstEvent.ToString)
    End Sub
End Class

''' <summary>The cases that a case-list query finds (frmMain's case list queries); Done opens the chosen one.</summary>
Public Class frmCaseListQueryResult
    Inherits frmTouch

    Private ReadOnly _grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
                                                     .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False}

    Public Sub New(ByVal query As cQuery)
        Me.New(New UserControl, query)
    End Sub

    Private Sub New(ByVal host As UserControl, ByVal query As cQuery)
        MyBase.New(host, False)
        host.Controls.Add(_grid)
        Text = query.ToString
        Dim results As DataSet = query.RunQuery(Nothing, Nothing)
        If results IsNot Nothing AndAlso results.Tables.Count > 0 Then _grid.DataSource = results.Tables(0)
        AddHandler _grid.CellDoubleClick, Sub(sender, e) If e.RowIndex >= 0 Then DialogResult = DialogResult.OK
    End Sub

    ''' <summary>The CaseID of the chosen row; 0 when none is chosen or the query returns no CaseID.</summary>
    Public ReadOnly Property SelectedCaseID As Integer
        Get
            Dim row As DataGridViewRow = _grid.CurrentRow
            If row Is Nothing OrElse Not _grid.Columns.Contains("CaseID") Then Return 0
            Return CIntFromObj(row.Cells("CaseID").Value)
        End Get
    End Property
End Class
