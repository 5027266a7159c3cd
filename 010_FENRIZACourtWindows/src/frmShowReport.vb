Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class frmShowReport
    Private _Report As IReport

    ''' <summary>
    ''' ByRef is only read here; the caller's variable is never reassigned.
    ''' </summary>
    Public Sub New(ByRef poReport As IReport, ByVal psTitle As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _Report = poReport
        Me.Text = psTitle
    End Sub

    Private Sub frmShowReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Bound on Load, after the constructor has stored the report.
            Me.crvReportViewer.ReportSource = _Report
            Me.crvReportViewer.CreateGraphics().Dispose()
            Me.crvReportViewer.Show()
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

End Class
