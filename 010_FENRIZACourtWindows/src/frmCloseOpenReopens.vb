' Collects disposition details from the user: a disposition code, a judge, a reopen-close date, a
' disposition date, comments and two overwrite flags. The constructor stores the court type and
' default judge, and the Load handler uses them to pick the disposition lookup group and preselect
' the judge. OK and Cancel only set DialogResult, so the caller reads the read-only properties
' once the dialog returns.
Option Strict On
Option Explicit On


Imports FENRIZA.Court.Business
Public Class frmCloseOpenReopens
    Private _JudgeID As Integer = 0
    Private _CourtType As cCourtType = Nothing
    Private _CaseReopen As cCaseReopen = Nothing

    Public Sub New(ByRef CourtType As cCourtType, ByVal JudgeID As Integer)
        Me.InitializeComponent()
        Me._JudgeID = JudgeID
        Me._CourtType = CourtType
    End Sub

    Public ReadOnly Property OverWriteDispositionInfo() As Boolean
        Get
            Return Me.chkOverWrite.Checked
        End Get
    End Property
    Public ReadOnly Property OverWriteComment() As Boolean
        Get
            Return Me.chkOverwriteComment.Checked
        End Get
    End Property
    ''' <summary>
    ''' Returns the judge picked in the combo, or the value passed to the constructor when none is selected.
    ''' </summary>
    Public ReadOnly Property JudgeID() As Integer
        Get
            ' SelectedValue is Nothing when no judge is selected, so the judge passed to the
            ' constructor is returned instead.
            If Me.cboDispositionJudge.SelectedValue IsNot Nothing Then
                Return CInt(Me.cboDispositionJudge.SelectedValue)
            End If
            Return Me._JudgeID
        End Get
    End Property
    Public ReadOnly Property DispositionCode() As String
        Get
            Return Me.luDisposition.SelectedValue
        End Get
    End Property
    Public ReadOnly Property ReopenCloseDate() As Date
        Get
            Return Me.dtmReopenCloseDate.Value
        End Get
    End Property
    Public ReadOnly Property DispositionDate() As Date
        Get
            Return Me.dtmDispositionDate.Value
        End Get
    End Property
    Public ReadOnly Property Comments() As String
        Get
            Return Me.txtComments.Text
        End Get
    End Property

    Private Sub SetupDisplay()
        'Set the codes in the Lookup control
        If Me._CourtType IsNot Nothing Then
            ' A group named for the exact court type wins, then the civil group for civil-category
            ' courts, then the general group. For example, type "X" with no "CourtActionTakenX"
            ' group and category "Civil" gets "CourtActionTakenCivil".
            If CourtGlobal.Globals.Lookups.LookupGroupExists("CourtActionTaken" & Me._CourtType.CourtType) = True Then
                Me.luDisposition.LookupGroup = "CourtActionTaken" & Me._CourtType.CourtType
            ElseIf String.Equals(Me._CourtType.Category, "civil", StringComparison.CurrentCultureIgnoreCase) = True Then
                Me.luDisposition.LookupGroup = "CourtActionTakenCivil"
            Else
                Me.luDisposition.LookupGroup = "CourtActionTaken"
            End If
        End If
        Me.cboDispositionJudge.DataSource = CourtGlobal.Globals.PartyJudges_Active
        Me.cboDispositionJudge.ValueMember = "PartyID"
        Me.cboDispositionJudge.DisplayMember = "DisplayName"
        ' A judge ID of zero or less is not preselected; -1 is assigned instead.
        If Me._JudgeID > 0 Then
            Me.cboDispositionJudge.SelectedValue = Me._JudgeID
        Else
            Me.cboDispositionJudge.SelectedValue = -1
        End If

    End Sub

    Private Sub frmCloseOpenReopens_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.SetupDisplay()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Setting DialogResult on a modal form closes it and hands this result to the caller.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
End Class
