Imports C1.Win.C1FlexGrid
Imports Infragistics.Win.UltraWinChart
Imports FENRIZA.DradaNo
Imports FENRIZA.FENRIZALib
Imports ABCpdf
Imports FENRIZA.Court
Imports FENRIZA.Court.Business
Imports FENRIZA.COI
Imports FENRIZA.Core.Deployment
Imports IG = Infragistics.Win


Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Diagnostics
Imports System.IO.Compression
Imports System.Windows
Imports AutoMapper
Imports FENRIZA.COI.Business
Imports FENRIZA.Court.ucCalcTXCaseFees

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmAdmin
    Inherits FENRIZAForm
    Implements ICourtWinForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents dsAdmin As System.Data.DataSet
    Friend WithEvents bsAdmin As System.Windows.Forms.BindingSource
    Friend WithEvents bnAdmin As System.Windows.Forms.BindingNavigator
    Friend WithEvents lblCount As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnMoveFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnMovePrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txtItemNumber As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BindingNavigatorSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnMoveNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnMoveLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents pnlGrid As System.Windows.Forms.Panel
    Friend WithEvents pnlQA As System.Windows.Forms.Panel
    Friend WithEvents splChildTableSplitter As System.Windows.Forms.Splitter
    Friend WithEvents btnAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents ViewAuditRow As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlChildren As System.Windows.Forms.Panel
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents fgChildren As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents dsChildren As System.Data.DataSet
    Friend WithEvents bsChildren As System.Windows.Forms.BindingSource
    Friend WithEvents bnChildren As System.Windows.Forms.BindingNavigator
    Friend WithEvents lblCountChild As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnDeleteChild As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnMoveFirstChild As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnMovePreviousChild As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txtItemNumberChild As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnMoveNextChild As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnMoveLastChild As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnAddChild As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnEditChild As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnResetLayout As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnChildLinks As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents splCategorySplitter As System.Windows.Forms.Splitter
    Friend WithEvents pnlCategoryFilter As System.Windows.Forms.Panel
    Friend WithEvents tvCategoryFilter As ucCategoryTree
    Friend WithEvents btnCopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCopyChild As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtFind As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btnFind As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnUpdateFeesPerStatute As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnValidateFee As System.Windows.Forms.ToolStripButton
    Friend WithEvents EditTemplateButton As System.Windows.Forms.ToolStripButton

    Friend WithEvents AddTemplateButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnEditNotificationType As System.Windows.Forms.ToolStripButton

    Private _ActiveQuery As FENRIZA.Court.Business.cQuery
    Private _bLoading As Boolean
    Private _dvChildFieldDefaults As System.Data.DataView
    Private _dvFieldDefaults As System.Data.DataView


End Class
