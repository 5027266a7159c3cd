' Shows a dialog that hosts a case consolidation control for one target case and a set of source
' cases. Assigning the source IDs opens each case through CourtGlobal.Globals and keeps those that
' come back with a positive ID. The control is built from the target and those cases the first
' time it is read, which the Load handler does. Completion relabels the cancel button, and
' disposal closes each opened case.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.DataAccessLayer
Imports System.Collections.Generic

''' <summary>
''' Handles consolidation of cases
''' </summary>
Public Class frmConsolidateMultipleCase_New


    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Me.New runs InitializeComponent first, so pnlMain exists. Assigning the IDs opens their
    ''' cases at once, before Load builds the control from them.
    ''' </summary>
    Public Sub New(ByVal pCase As cCase, ByVal fromCases As List(Of Integer))
        Me.New()
        Me.TargetCase = pCase
        Me.ConsolidateCaseIDs = fromCases
    End Sub


    Private _consolidationControl As ucCaseConsolidation = Nothing
    Public ReadOnly Property ConsolidationControl() As ucCaseConsolidation
        Get
            ' The control is created once and docked in pnlMain. It receives the cases opened by
            ' the time of this first read.
            If _consolidationControl Is Nothing Then
                _consolidationControl = New ucCaseConsolidation(Me.TargetCase, Me.ConsolidationCases)
                _consolidationControl.Dock = DockStyle.Fill

                AddHandler _consolidationControl.ConsolidationComplete, AddressOf HandleConsolidationComplete

                Me.pnlMain.Controls.Add(_consolidationControl)
            End If
            Return _consolidationControl
        End Get
    End Property

    Private Property TargetCase() As cCase = Nothing
    Private Property ConsolidationCases() As List(Of FENRIZA.Court.Business.cCase) = New List(Of FENRIZA.Court.Business.cCase)

    Private _consolidationcaseIDs As List(Of Integer) = Nothing
    Private Property ConsolidateCaseIDs() As List(Of Integer)
        Set(ByVal value As List(Of Integer))
            _consolidationcaseIDs = value

            OpenGlobalCases()
        End Set
        Get
            Return _consolidationcaseIDs
        End Get
    End Property

    Private Sub HandleConsolidationComplete(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.btnCancel.Text = "OK"
    End Sub

    Private Sub OpenGlobalCases()
        If Me.ConsolidateCaseIDs IsNot Nothing Then
            Dim consolidateCase As FENRIZA.Court.Business.cCase = Nothing
            For Each Id As Integer In Me.ConsolidateCaseIDs
                consolidateCase = CourtGlobal.Globals.OpenGlobalCase(Id)
                ' IDs that open as Nothing or with an ID of zero or less are skipped. A duplicate
                ' ID is opened and added again.
                If consolidateCase Is Nothing = False AndAlso _
                    consolidateCase.ID > 0 Then
                    ConsolidationCases.Add(consolidateCase)
                End If
            Next
        End If

    End Sub
#Region " Form Events "

    ''' <summary>
    ''' Only the cases this form opened are closed. The target case is only released, because the
    ''' form did not open it.
    ''' </summary>
    Private Sub frmConsolidateMultipleCase_New_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        If Me.ConsolidationCases IsNot Nothing Then
            For Each pCase As FENRIZA.Court.Business.cCase In Me.ConsolidationCases
                CourtGlobal.Globals.CloseGlobalCase(pCase, False)
            Next
            Me.ConsolidationCases.Clear()
            Me.ConsolidationCases = Nothing
        End If
        Me.TargetCase = Nothing
    End Sub

    Private Sub frmConsolidateMultipleCase_New_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.ConsolidationControl IsNot Nothing Then
            RemoveHandler Me.ConsolidationControl.ConsolidationComplete, AddressOf HandleConsolidationComplete
        End If
    End Sub
    Private Sub frmConsolidateMultipleCase_New_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.ConsolidationControl.Visible = True
    End Sub

#End Region

    Private _openCases As New List(Of cCase)
    ''' <summary>
    ''' DialogResult stays Cancel even after the button reads OK.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

End Class
