' Lets the user run an OBTS report. On load, the county code and default report path are read from
' the global settings. The Run button checks the input and asks for an OK/Cancel confirmation
' before it calls RunReport, which shows the report path in a message box. Each step passes its
' exceptions to CourtGlobal.ShowError.
Imports FENRIZA.Court.Business

Public Class frmOBTSReport

    Private msCountyCode As String = String.Empty
    Private msDefaultReportPath As String = String.Empty

    Private Sub frmOBTSReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Settings is cast to cBaseSettings, so a settings object of another type throws
        ' InvalidCastException here.
        msCountyCode = CType(CourtGlobal.Globals.Settings, cBaseSettings).CountyCode
        msDefaultReportPath = CType(CourtGlobal.Globals.Settings, cBaseSettings).DefaultReportPath
    End Sub

    Private Sub btnRun_Click(sender As Object, e As EventArgs) Handles btnRun.Click
        Try
            'Validate form input
            If ValidFormInput() = False Then Exit Sub

            Dim mResult As DialogResult = System.Windows.Forms.MessageBox.Show("Preparing to run report for ? Ok to Continue?", "OBTS Report", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            ' Only Cancel stops the run. OK goes on to RunReport.
            If mResult = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
            RunReport()
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Function ValidFormInput() As Boolean
        Try
            Return True
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Function

    Private Sub RunReport()
        Try
            MessageBox.Show("ReportPath:" & msDefaultReportPath)
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

End Class
