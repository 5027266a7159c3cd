' Declares the designer-managed parts of a fees user control: grids for fees and transactions, a
' toolstrip of fee actions, labels for the totals, and fields for the bound case and two report
' objects. Dispose handles teardown in a fixed order. It first detaches five handlers from the
' case and its CaseFees collection. It then releases the report objects and the designer component
' container, and always finishes with the base class. Unhooking matters because an event source
' keeps a reference to each subscriber, so an attached case would keep this control reachable and
' call into it after disposal.
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Court.Business
Imports FENRIZA.DisplayUtilities
Imports FENRIZA.DisplayUtilities.Printing
Imports FENRIZA.DradaNo
Imports System.IO.Compression
Imports CivilFeeCode = CourtConstants.cModFees.CivilFeeCode
Imports CivilOtherFeeCode = CourtConstants.cModFees.CivilOtherFeeCode
Imports TrafficFeeCode = CourtConstants.cModFees.TrafficFeeCode


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Public Class ucCaseFeesGrid
    Inherits FENRIZABaseCollectionUC

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The guard covers a control that was never given a case, where there is nothing to
            ' detach.
            If Not _Case Is Nothing Then
                ' Each AddressOf must name the same method used when subscribing, because removal
                ' matches delegates by target and method.
                RemoveHandler _Case.CaseFees.NewChildSaved, AddressOf HandleNewChildSaved
                RemoveHandler _Case.CaseFees.ItemRemoved, AddressOf HandleItemRemoved
                RemoveHandler _Case.ChildChanged, AddressOf HandleChildChanged
                RemoveHandler _Case.CaseFees.ItemAdded, AddressOf HandleItemAdded
                RemoveHandler _Case.PropertyChanged, AddressOf Case_PropertyChanged
            End If
            ' The report objects are released on every Dispose call, including when disposing is
            ' False, unlike the component container below.
            DisposeFrmShowReport()
            DisposeCustomQueryReport()
            ' When disposing is False, managed objects must not be touched, so the container is
            ' skipped.
            If disposing AndAlso (components IsNot Nothing) Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base class still cleans up even if unhooking or report
            ' disposal throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets this class handle these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents pnlWorkArea As System.Windows.Forms.Panel
    Friend WithEvents fgFees As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents FenrizaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner
    Friend WithEvents pnlFeeDisbursements As System.Windows.Forms.Panel
    Friend WithEvents splFees As System.Windows.Forms.Splitter
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTotalAssessedFineAmount As System.Windows.Forms.Label
    Friend WithEvents lblAssessedTotals As System.Windows.Forms.Label
    Friend WithEvents lblTotalAssessedAmountOutstanding As System.Windows.Forms.Label
    Friend WithEvents lblTotalAssessedAmountPaid As System.Windows.Forms.Label
    Friend WithEvents lblTotalAssessedFee As System.Windows.Forms.Label
    Friend WithEvents lblLine As System.Windows.Forms.Label
    Friend WithEvents lblTotals As System.Windows.Forms.Label
    Friend WithEvents lblTotalAmountOutstanding As System.Windows.Forms.Label
    Friend WithEvents lblTotalAmountPaid As System.Windows.Forms.Label
    Friend WithEvents lblTotalFee As System.Windows.Forms.Label
    Friend WithEvents lblTotalFineAmount As System.Windows.Forms.Label
    Friend WithEvents fgTransactions As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lblTotalWaivedAmount As System.Windows.Forms.Label
    Friend WithEvents lblInterestDue As System.Windows.Forms.Label
    Friend WithEvents lblTotalAssessedWaivedAmount As System.Windows.Forms.Label
    Friend WithEvents lblTotalAssessedLienAmount As System.Windows.Forms.Label
    Friend WithEvents lblTotalLienAmount As System.Windows.Forms.Label
    Friend WithEvents lblTotalAssessedInterestDue As System.Windows.Forms.Label
    Friend WithEvents utmMain As System.Windows.Forms.ToolStrip
    Friend WithEvents mnuAddFees As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents DeleteSelectedFee As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AssessFees As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RecalculateDisbursements As System.Windows.Forms.ToolStripButton
    Friend WithEvents Interest As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPayoffCalculator As System.Windows.Forms.ToolStripButton
    Friend WithEvents managewaives As System.Windows.Forms.ToolStripButton
    Friend WithEvents Lien As System.Windows.Forms.ToolStripButton
    Friend WithEvents UpdateFees As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTransactions As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblHoldingPaid As System.Windows.Forms.Label
    Friend WithEvents lblHoldingWaived As System.Windows.Forms.Label
    Friend WithEvents lblHoldingAccounts As System.Windows.Forms.Label
    Friend WithEvents lblHoldingOutstanding As System.Windows.Forms.Label
    Friend WithEvents lblHoldingTotal As System.Windows.Forms.Label
    Friend WithEvents btnFeesCustomReport As ToolStripButton

    ''' <summary>
    ''' Fixed key text for the custom fees query; as a Const it cannot change at run time.
    ''' </summary>
    Private Const customFeesQueryKey As String = "CustomFeesReport"


    ''' <summary>
    ''' The field shares its name with its type, and VB resolves each use by context.
    ''' </summary>
    Private frmShowReport As frmShowReport
    ''' <summary>
    ''' Held through the IReport interface and released in Dispose by DisposeCustomQueryReport.
    ''' </summary>
    Private customQueryReport As IReport
    ''' <summary>
    ''' Dispose reads this to detach handlers, so it must still refer to the same instance that was
    ''' subscribed to.
    ''' </summary>
    Private _Case As Business.cCase

    ''' <summary>
    ''' Not declared WithEvents, so no Handles clause can attach to this grid's events.
    ''' </summary>
    Private _CaseFeeDisbursmentsGrid As ucCaseFeeDisbursementsGrid

End Class
