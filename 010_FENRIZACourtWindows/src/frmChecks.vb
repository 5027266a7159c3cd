Imports FENRIZA.Court.Business
Imports FENRIZA.Court.Business.Process
Imports FENRIZA.Court.Business.Utilities
Imports System.ComponentModel
Imports FENRIZA.Court.Utilities
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinGrid
Imports FENRIZA.Interfaces
Imports CourtDataLayer
Imports CourtConstants.Enumerations
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmChecks
    Inherits FENRIZA.DradaNo.FENRIZAForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form still releases its own handle and controls
        ' even when disposing the component container throws.
        Try
            ' The container is touched only on an explicit Dispose; when called with disposing
            ' False, other managed objects may already have been finalized. It stays Nothing if
            ' the designer never created any components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents lblTooManyResults As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents lblCheckAccount As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnApproveDisapprove As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnApprove As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDisapprove As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuPrintApprovals As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btnSequenceNumber As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuImportExport As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btnIFASExport As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnImport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnAccept As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnReject As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnHold As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSplitCheck As System.Windows.Forms.ToolStripMenuItem

#Region " Declarations "

    ''' <summary>
    ''' _checks and _printedchecks are separate cChecks collections, so filling or clearing one does
    ''' not change the other.
    ''' </summary>
    Private _checks As cChecks
    Private _data As DataTable
    Private _CheckType As cCheck.CheckType
    'will hold current ucCheckItem so it faster when reloading
    Private _CurrentucCheckItem As ucCheckItem

    'this boolean is added to suppress the grid refresh when we are just updating
    'the # of checks and $ totals
    'added to capture a count of the rows for select all refresh

    'these are defined once so less objects have to be created

#End Region

#Region " Events "
    ''' <summary>
    ''' Because the event is Shared, handlers attach to the class rather than to one form. The event
    ''' keeps every subscriber reachable until it removes its handler, so a closed form that never
    ''' unsubscribes is not collected and keeps receiving notifications.
    ''' </summary>
    Public Shared Event CheckModified As CheckModifiedEventHandler
#End Region
#Region " Search Criteria Declarations "
    Private arySearchInfo As String()
#End Region

End Class
