' Declares the main form's designer-created controls (menu strip, menu items, tabbed MDI manager,
' spell checker) together with private fields for support-form, loading-indicator, case, document,
' e-mail attachment, background-image, font and tab-skipping state.
Imports System.ComponentModel
Imports System.Net.Mail
Imports System.Threading
Imports BMDTOs.clsTrailer
Imports CitationScanTransmitterInternal
Imports Court.CivilTraffic
Imports Court.CivilTraffic.Resources
Imports Court.eRecord
Imports Court.InCourt
Imports CourtConstants
Imports CourtDataLayer
Imports CourtDataLayer.xUsersData
Imports CourtDataLayer.xUSERS_UserData
Imports FENRIZA.Court.DataLayer
Imports FENRIZA.DradaNo
Imports FENRIZA.Shared.WinForms
Imports GalsaLix
Imports FENRIZALib
Imports FENRIZASharedRemoting

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmMain
    Inherits FENRIZAForm

    ''' <summary>
    ''' WithEvents lets methods attach to these members' events through Handles clauses, and
    ''' assigning a new object to a member moves those handlers to it.
    ''' </summary>
    Friend WithEvents MdiClientController1 As FENRIZA.Shared.WinForms.MdiClientController
    Friend WithEvents btn640 As ToolStripMenuItem
    Friend WithEvents btnViewUserGuide As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As ToolStripSeparator
    Friend WithEvents btnAbout As ToolStripMenuItem
    Friend WithEvents btnSearch As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As ToolStripSeparator
    Friend WithEvents btnPaymentPlans As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator21 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator22 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator23 As ToolStripSeparator
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents msCaseMenu As ToolStripMenuItem
    Friend WithEvents msmnuFile As ToolStripMenuItem
    Friend WithEvents msmnuAccounting As ToolStripMenuItem
    Friend WithEvents msmnuReports As ToolStripMenuItem
    Friend WithEvents msmnuaDmin As ToolStripMenuItem
    Friend WithEvents msmnuTools As ToolStripMenuItem
    Friend WithEvents msmnuHelp As ToolStripMenuItem
    Friend WithEvents msmnuPrint As ToolStripMenuItem
    Friend WithEvents msmnuTracking As ToolStripMenuItem
    Friend WithEvents btnOldCaseFileTracking As ToolStripMenuItem
    Friend WithEvents btnOfficerCalendar As ToolStripMenuItem
    Friend WithEvents btnVORRequired As ToolStripMenuItem
    Friend WithEvents btnWhatsNew As ToolStripMenuItem
    ''' <summary>
    ''' Infragistics types are written with their full namespace because none of the Imports above
    ''' covers them.
    ''' </summary>
    Friend WithEvents utMDI As Infragistics.Win.UltraWinTabbedMdi.UltraTabbedMdiManager
    Friend WithEvents UltraSpell As Infragistics.Win.UltraWinSpellChecker.UltraSpellChecker
    Friend WithEvents btnCopyCase As ToolStripMenuItem

#Region "Declarations & Enums"

    Private _fSupport As frmSupport
    Private _LoadIndicatorUp As Boolean
    Private _mroCases As MROCases
    Private _CaseDocketID As Integer
    Private _DocumentSequence As Integer
    ''' <summary>
    ''' ListDictionary is a linked-list dictionary suited to few entries: each lookup scans the
    ''' entries in turn, so its cost grows with the number of attachments.
    ''' </summary>
    Private _CurrentEmailAttachments As Collections.Specialized.ListDictionary
    Private _AllowClearAttachments As Boolean

    ''' <summary>
    ''' Uses the KeyEventHandler signature, so subscribers receive the sender and a KeyEventArgs; it
    ''' fires only where code in the class calls RaiseEvent on it.
    ''' </summary>
    Public Event CustomKeyEvent As KeyEventHandler

    Private _BackgroundImage As Image
    Private _CustomBackgroundImage As Boolean
    Private _mdiClient As MdiClient

    Private _verFont As Font
    Private _textFont As Font
    ''' <summary>
    ''' VB names ignore case, yet these three fields remain distinct from _CurrentEmailAttachments
    ''' because of their suffixes; they are Lists, not the ListDictionary.
    ''' </summary>
    Private _currentEmailAttachments_DocketDescription As List(Of String)
    Private _currentEmailAttachments_CaseDocketIDs As List(Of Integer)
    Private _currentEmailAttachments_Redacted As List(Of String)
    Private _SkipTab As Boolean

#End Region
End Class
