' Declares part of a cashier form: its menu and toolbar controls, its private state and three
' progress events, with Option Strict and Option Explicit requiring declared variables and
' explicit narrowing conversions everywhere.
Option Strict On
Option Explicit On

Imports System.IO
Imports CourtDataLayer
Imports System.Threading
Imports System.Environment
Imports C1.Win.C1FlexGrid
Imports CourtConstants

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCashier2
    Inherits FENRIZA.DradaNo.FENRIZAForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' As Friend WithEvents fields, these controls can be wired to handlers in any part of this
    ''' partial class through Handles clauses.
    ''' </summary>
    Friend WithEvents btnSearchNSF As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnPendingTransactionCreatedBy As System.Windows.Forms.ToolStripButton
    Friend WithEvents msCashier2 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddCase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddFee As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddPayment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReceipt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveTrans As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnAddPaymentFromRorG As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblReplacePaymentPlanWithThisText As System.Windows.Forms.Label

#Region "   DECLARATIONS   "
    Private _reportStream As Stream
    Private _transactionParty As Business.cCaseParty
    ''' <summary>
    ''' With WithEvents, assigning a new instance moves any Handles-bound handlers onto it and off
    ''' the old one.
    ''' </summary>
    Private WithEvents _transaction As Business.cTransaction
    Private WithEvents _MasterFinancial As Business.cMasterFinancial
    Private _NonCase As Business.cCase

    Private _ImportFile As cImportPaymentFile
    Private _ImportDocument As Business.cDocument
    ''' <summary>
    ''' Public, so outside code can assign it; it is Nothing until then.
    ''' </summary>
    Public HandleToMainForm As frmMain

    ''' <summary>
    ''' Starts False, the default for a Boolean field.
    ''' </summary>
    Private _externalPaymentConfirmed As Boolean

    ''' <summary>
    ''' RaiseEvent on these does nothing when no listener has subscribed.
    ''' </summary>
    Public Event UpdateProgress As UpdateProgressEventHandler
    Public Event UpdateMessage As UpdateMessageEventHandler
    Public Event RestartProgress As RestartProgressEventHandler

#End Region
End Class
