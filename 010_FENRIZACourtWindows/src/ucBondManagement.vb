' Holds the designer-side part of a bond management user control: its Dispose override and the
' fields the rest of the class shares, such as the linked case, lists of case bonds, charges and
' cases, two template data tables, and the toolbar and menu items. Dispose runs the class's own
' cleanup calls first, then disposes the designer component container, and hands off to the base
' collection control last. The current case bond and the case bond sub-control are declared
' WithEvents, so Handles clauses in the class can bind to their events.
Imports fenriza.Court.Business
Imports FENRIZA.Court.Constants
Imports Infragistics.Win.UltraWinGrid
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
<Global.System.ComponentModel.ToolboxItem(False)>
Partial Public Class ucBondManagement
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Both cleanup calls sit inside Try, so MyBase.Dispose in the Finally block still runs if
        ' either of them throws.
        Try
            CloseGlobalCases()
            CleanUpLooseEnds()
            ' components is disposed only on an explicit Dispose (disposing True), not from a
            ' finalizer, and is skipped when it was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnUndoSurrender As ToolStripMenuItem
    Friend WithEvents btnUndoIssue As ToolStripMenuItem
    Friend WithEvents btnSearch As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents btnPostAll As ToolStripButton
    Friend WithEvents btnScan As ToolStripButton
    Friend WithEvents msUndoMotion As ToolStripMenuItem
    Friend WithEvents msUndoReleasePaidAmount As ToolStripMenuItem

#Region "Module Level Variables"

    ''' <summary>
    ''' _LinkCase and _Case are both WithEvents cCase fields, so events from either case object can
    ''' be handled by this control.
    ''' </summary>
    Private WithEvents _LinkCase As cCase
    Private _CaseBonds As List(Of cCaseBond)
    Private _RelatedCaseBonds As List(Of cCaseBond) 'bonds from other cases to add to this case
    Private _NewCasebonds As List(Of cCaseBond)
    Private _CaseCharges As List(Of cCaseCharge)
    Private _GlobalCases As List(Of cCase)
    Private _TemplateDataTable As DataTable
    Private _TemplateRelatedDataTable As DataTable

    Private WithEvents _CurrentCaseBond As cCaseBond
    Private WithEvents _ucCaseBond As ucCaseBond
    Private _CaseBondIDs1 As List(Of Integer)
    Private _CaseBondIDs2 As List(Of Integer)
    Private _CaseBondNumbers2 As List(Of String)
    Private _CaseIDsFromtblCase As List(Of Integer)

    Private _StatuteLookupForm As DradaNo.frmLookup
    Friend WithEvents _Case As cCase

    Private ScanDocket As cCaseDocket
    Private LastHandleDisplayed As Integer

    'WE MAY RETIRE THESE
    Private _LastDepositor As cParty
    Private _LastDepositorFields As cPartyFields
    Private _LastDefendant As cParty
    Private _LastDefendantFields As cPartyFields
    Private _LastInsurer As cParty
    Private _LastInsurerFields As cPartyFields
    Private _LastAssignedTo As cParty
    Private _LastAssignedToFields As cPartyFields

#End Region

#Region "Grid Code - 051317"
    Private _splitter As System.Windows.Forms.SplitContainer
    Private _ucCaseDocketGridControl As ucCaseDocketGridControl
    Private WithEvents _frmImageSelect As Form
    Private WithEvents _btnAttachImage As Button
    Private _ucRelatedCaseBonds As ucRelatedCaseBond
#End Region

End Class
