' Holds the field declarations for the main form. WithEvents on the designer-created controls lets
' handler methods attach to their events with Handles clauses. Alongside the controls sit fields
' typed by the form's delegate types, cached case and query lists, per-tab user controls,
' selection trackers and a Win32 SendMessage import. Every field starts as Nothing until code
' assigns it, so any member that reads one must tolerate that state or run after the assignment.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.Text.StringBuilder
Imports FENRIZA.Court.Business
Imports FENRIZA.Shared
Imports FENRIZA.Shared.Extensions
Imports FENRIZA.Shared.Constants
Imports FENRIZA.Shared.ExecutionContext
Imports FENRIZA.Shared.ExtensionMethods
Imports FENRIZA.Shared.WinForms
Imports FENRIZA.Shared.Collections
Imports FENRIZA.Court
Imports FENRIZA.Court.Data
Imports FENRIZA.Court.CourtConstants
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.CourtControls.Touch
Imports FENRIZA.Court.Business.Utils
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Interop
Imports FENRIZA.Shared.Session

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Thirty-one separate controller fields are declared, numbered 1 to 31. Being WithEvents, each
    ''' one rewires its Handles-bound handlers whenever a new instance is assigned to it.
    ''' </summary>
    Friend WithEvents MdiClientController1 As FENRIZA.Shared.WinForms.MdiClientController
    Friend WithEvents MdiClientController2 As FENRIZA.Shared.WinForms.MdiClientController
    Friend WithEvents MdiClientController3 As FENRIZA.Shared.WinForms.MdiClientController
    Friend WithEvents MdiClientController4 As FENRIZA.Shared.WinForms.MdiClientController
    Friend WithEvents MdiClientController5 As FENRIZA.Shared.WinForms.MdiClientController
    Friend WithEvents MdiClientController6 As FENRIZA.Shared.WinForms.MdiClientController
    Friend WithEvents MdiClientController7 As FENRIZA.Shared.WinForms.MdiClientController
    Friend WithEvents MdiClientController8 As FENRIZA.Shared.WinForms.MdiClientController
    Friend WithEvents MdiClientController9 As FENRIZA.Shared.WinForms.MdiClientController
    Friend WithEvents MdiClientController10 As FENRIZA.Shared.WinForms.MdiClientController
    Friend WithEvents MdiClientController11 As FENRIZA.Shared.WinForms.MdiClientController
    Friend WithEvents MdiClientController12 As FENRIZA.Shared.WinForms.MdiClientController
    Friend WithEvents MdiClientController13 As FENRIZA.Shared.WinForms.MdiClientController
    Friend WithEvents MdiClientController14 As FENRIZA.Shared.WinForms.MdiClientController
    Friend WithEvents MdiClientController15 As FENRIZA.Shared.WinForms.MdiClientController
    Friend WithEvents MdiClientController16 As FENRIZA.Shared.WinForms.MdiClientController
    Friend WithEvents MdiClientController17 As FENRIZA.Shared.WinForms.MdiClientController
    Friend WithEvents MdiClientController18 As FENRIZA.Shared.WinForms.MdiClientController
    Friend WithEvents MdiClientController19 As FENRIZA.Shared.WinForms.MdiClientController
    Friend WithEvents MdiClientController20 As FENRIZA.Shared.WinForms.MdiClientController
    Friend WithEvents MdiClientController21 As FENRIZA.Shared.WinForms.MdiClientController
    Friend WithEvents MdiClientController22 As FENRIZA.Shared.WinForms.MdiClientController
    Friend WithEvents MdiClientController23 As FENRIZA.Shared.WinForms.MdiClientController
    Friend WithEvents MdiClientController24 As FENRIZA.Shared.WinForms.MdiClientController
    Friend WithEvents MdiClientController25 As FENRIZA.Shared.WinForms.MdiClientController
    Friend WithEvents MdiClientController26 As FENRIZA.Shared.WinForms.MdiClientController
    Friend WithEvents MdiClientController27 As FENRIZA.Shared.WinForms.MdiClientController
    Friend WithEvents MdiClientController28 As FENRIZA.Shared.WinForms.MdiClientController
    Friend WithEvents MdiClientController29 As FENRIZA.Shared.WinForms.MdiClientController
    Friend WithEvents MdiClientController30 As FENRIZA.Shared.WinForms.MdiClientController
    Friend WithEvents MdiClientController31 As FENRIZA.Shared.WinForms.MdiClientController
    ''' <summary>
    ''' The sentencing-fees toolbar and grid use the C1FlexGrid control from the C1.Win.C1FlexGrid
    ''' library, imported at the top of the file.
    ''' </summary>
    Friend WithEvents pnlSentencingFeesToolbar As System.Windows.Forms.Panel
    Friend WithEvents fgSentencingFees As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblBalanceDueAmt As System.Windows.Forms.Label
    Friend WithEvents Panel24 As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    ''' <summary>
    ''' Declared next to the charge degree and level combo boxes; the fields alone do not show how
    ''' the check box affects them.
    ''' </summary>
    Friend WithEvents chkOverride As System.Windows.Forms.CheckBox
    Friend WithEvents cboCourtChargeDegree As System.Windows.Forms.ComboBox
    Friend WithEvents cboCourtChargeLevel As System.Windows.Forms.ComboBox
    Friend WithEvents Panel30 As System.Windows.Forms.Panel
    Friend WithEvents Panel27 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Each suspension date (start, then end) gets a label, a group of panels, a DateTimePicker and
    ''' a TextBox, so changes to one date's controls usually need a matching change to the other's.
    ''' </summary>
    Friend WithEvents pnlSuspensionStartDate As System.Windows.Forms.Panel
    Friend WithEvents lblSuspensionStartDate As System.Windows.Forms.Label
    Friend WithEvents Panel32 As System.Windows.Forms.Panel
    Friend WithEvents Panel33 As System.Windows.Forms.Panel
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Panel34 As System.Windows.Forms.Panel
    Friend WithEvents txtDLSuspensionStartDate As System.Windows.Forms.TextBox
    Friend WithEvents Panel31 As System.Windows.Forms.Panel
    Friend WithEvents lblDLSuspensionEndDate As System.Windows.Forms.Label
    Friend WithEvents Panel35 As System.Windows.Forms.Panel
    Friend WithEvents Panel36 As System.Windows.Forms.Panel
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Panel37 As System.Windows.Forms.Panel
    Friend WithEvents txtDLSuspensionEndDate As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Each field holds an instance of one of the form's delegate types. Invoking a field that is
    ''' still Nothing throws a NullReferenceException, so it must be assigned before its first call.
    ''' </summary>
    Private _delPopulateStateAsync As PopulateStateAsync
    Private _delLoadSummaryForChargesAsync As LoadSummaryForChargesAsync
    Private _delShowPrintFormsOnFormsTab As ShowPrintFormsAsync
    Private _delUpdateHeader As UpdateHeaderAsync
    Private _delDisplayButtonsPerIcpPresentation As DisplayButtonsPerIcpPresentationAsync
    Private _delSelectionChanged As SelectionChangedAsync
    Private _delCheckIfTabsUpdated As CheckIfTabsUpdatedAsync
    Private _delPopulateChargesList As PopulateChargesListAsync
    Private _delUpdateDefendantMenu As UpdateDefendantMenuAsync
    Private _delLoadAvailableForms As PopulateAvailableFormsAsync
    Private _delSetTabText As SetTabText


    ''' <summary>
    ''' Typed as IEnumerable, so if a deferred LINQ query is assigned here, every enumeration
    ''' evaluates the query again rather than reading a stored list.
    ''' </summary>
    Private _tabButtons As IEnumerable(Of CourtControls.Touch.GlassButton)

    ''' <summary>
    ''' Cases held by the form as a List, so their order and any duplicates are kept exactly as
    ''' added.
    ''' </summary>
    Private _caseList As List(Of cCase)


    ''' <summary>
    ''' Tab user controls kept as fields so an instance can be reused rather than rebuilt; each
    ''' stays Nothing until it is created.
    ''' </summary>
    Private _ucDockets As ucDockets
    Private _ucMotions As ucMotions
    Private _ucCompliances As ucCompliances

    Private _ucEvents As ucEvents
    Private _ucProcessActions As ucProcessActions

    ''' <summary>
    ''' _updateSentencingTab is a parameterless Action; calling it with ?.Invoke skips the call
    ''' safely while it is Nothing.
    ''' </summary>
    Private _copyCharge As FENRIZA.Court.Business.cCaseCharge
    Private _previousCase As FENRIZA.Court.Business.cCase
    Private _updateSentencingTab As Action


    ''' <summary>
    ''' Kept as a cCases collection, while the query list below is a List of cQuery.
    ''' </summary>
    Private _CasesWithFormsToPrint As cCases

    Private _caseListByCaseQueries As List(Of cQuery)


    'Part of fix to make multiple copies of a form print.
    Private DefaultPrinterName As String

    ''' <summary>
    ''' Set of ICP buttons currently in effect, stored so later code can compare against it or reuse
    ''' it.
    ''' </summary>
    Private _currentICPButtons As ICPButtons

    ''' <summary>
    ''' Single button reference, stored apart from the _tabButtons sequence.
    ''' </summary>
    Private _firstVisibleTabButton As GlassButton

    ''' <summary>
    ''' Previous event and current charge selections, kept so selection changes can refer back to
    ''' the earlier item.
    ''' </summary>
    Private _previousSelectedEvent As FENRIZA.Court.Business.cEvent

    Private _selectedCharge As cCaseCharge

    ''' <summary>
    ''' Binds to the Win32 SendMessage function in User32, which returns only after the target
    ''' window has processed the message. Shared lets callers use it without a form instance. wParam
    ''' and lParam are declared as 32-bit Integer, so arguments are passed as Integer values.
    ''' </summary>
    <DllImport("User32", EntryPoint:="SendMessage")>
    Friend Shared Function SendMessage(
        ByVal hWnd As IntPtr,
        ByVal msg As Integer,
        ByVal wParam As Integer,
        ByVal lParam As Integer) _
        As Integer
    End Function
End Class
