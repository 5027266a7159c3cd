' Designer-side partial of the frmManagePaymentPlan2 form: it disposes the designer component
' container, declares the radNumberMonths and txtMonths controls, and holds a selected cCase with
' a list of cPaymentPlan objects as state shared with the rest of the class.
Imports FENRIZA.Court.Business
Imports Infragistics.Win.UltraWinToolbars

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmManagePaymentPlan2
    Inherits FENRIZA.DradaNo.FENRIZAForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose call, when disposing is True,
            ' and not during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Running in Finally means the base form is still disposed even if disposing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents radNumberMonths As System.Windows.Forms.RadioButton
    Friend WithEvents txtMonths As System.Windows.Forms.TextBox

#Region "Private Variables"

    Private _selectedCase As cCase
    Private _paymentPlans As List(Of cPaymentPlan)

#End Region

End Class
