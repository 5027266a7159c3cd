' Designer half of the scan batch form: it declares the toolbar and menu controls, the private
' state for scanning, grid editing, cut and paste and date stamping, and the Dispose override.
' Dispose first takes both docket text boxes off the main form's active spell checking, then
' releases the component container, and finally runs the base form's disposal. The base call sits
' in a Finally block, so it runs even when an earlier step throws.
#Region " Imports "

Imports System.Drawing.Printing
Imports System.Threading
Imports System.Runtime.InteropServices
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.CourtControls.Utility
Imports FENRIZA.DradaNo
Imports FENRIZA.ScannerController
Imports C1.Win.C1FlexGrid
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.Misc
Imports FENRIZA.Court.Constants
Imports CourtDataLayer
Imports FENRIZA.Shared.Bussiness
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTree
Imports FENRIZA.Court.CitationScanTransmitterInternal

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmScanBatch
	Inherits FENRIZA.DradaNo.FENRIZAForm

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			' The spell-checker call is skipped when either the shared main form handle or this
			' docket text box is Nothing, so disposing a form whose text box was never assigned
			' does not fail.
			If Not CourtGlobal.HandleToMainForm Is Nothing AndAlso Not Me._docketTextBox Is Nothing Then
				CourtGlobal.HandleToMainForm.SpellChecker_SetActiveSpellChecking(Me._docketTextBox, False)
			End If

			' The second docket text box gets the same guarded removal, so each box is handled on
			' its own and one missing box does not skip the other.
			If Not CourtGlobal.HandleToMainForm Is Nothing AndAlso Not Me._docketTextBox2 Is Nothing Then
				CourtGlobal.HandleToMainForm.SpellChecker_SetActiveSpellChecking(Me._docketTextBox2, False)
			End If

			' The component container is released only on explicit disposal (disposing True), not
			' when the call comes from finalization.
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			' Being in Finally, base disposal still happens if a spell-checker call throws; the
			' exception then continues to the caller.
			MyBase.Dispose(disposing)
		End Try
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	Friend WithEvents Scan1 As Scan
	Friend WithEvents mnuScan As ToolStripDropDownButton
	Friend WithEvents btnAddToBatch As ToolStripMenuItem
	Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
	Friend WithEvents btnRescanPage As ToolStripMenuItem
	Friend WithEvents btnRescanDocument As ToolStripMenuItem
	Friend WithEvents btnDeletePage As ToolStripMenuItem
	Friend WithEvents btnInsertPage As ToolStripMenuItem
	Friend WithEvents btnAppendPage As ToolStripMenuItem
	Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
	Friend WithEvents btnChangeBatchFileDate As ToolStripMenuItem
	Friend WithEvents ToolStripSeparator9 As ToolStripSeparator
	Friend WithEvents btnSelectScanner As ToolStripMenuItem
	Friend WithEvents ToolStripSeparator10 As ToolStripSeparator
	Friend WithEvents btnBatchInfo As ToolStripButton
	Friend WithEvents ToolStripSeparator11 As ToolStripSeparator
	Friend WithEvents btnCaseAlerts As ToolStripDropDownButton
	Friend WithEvents btnCaseStyle As ToolStripButton
	Friend WithEvents lblCheckedOutStatus As ToolStripLabel
	Friend WithEvents lblPageCount As ToolStripLabel
	Friend WithEvents btnShowUI As ToolStripButton
	Friend WithEvents ToolStripSeparator12 As ToolStripSeparator
	Friend WithEvents btnImport As ToolStripMenuItem

#Region " Declarations "

#Region "Properties"
	Private _gridLoading As Boolean
	Private _scanMode As ScanMode
	Private _editing As Boolean
	Private _hasErrors As Boolean
	''' <summary>
	''' Both counters are declared on one line and start at zero.
	''' </summary>
	Private _pagesToBeScanned, _pagesScanned As Integer
	Private _case As cCase
	Private _newDocument As Boolean
	Private _okStyle As CellStyle
	Private _errorStyle As CellStyle
	Private _noEditStyle As CellStyle
	Private _refreshImages As Boolean
	Private _Scanning As Boolean
#End Region

	Private _ViewStyle As eViewStyle
	Private _AllowEditDocketInfo As Boolean
	Private _AfterSelChange As Boolean

#End Region

#Region "Controls"

	''' <summary>
	''' The list is created with the form, so it is never Nothing unless it is reassigned elsewhere.
	''' </summary>
	Private _globalCases As New List(Of cCase)
	Private _sendKeyDownEventForDatebox As Boolean
	Private _autoPrintDocketLabels As Boolean

	Private _scanDuplex As Boolean
	Private _newbatch As Boolean
	Private _typed As String
	Private _cellX As Integer
	Private _cellY As Integer
	Private _oldCaseID As Integer
	Private _isEditing As Boolean
	Private _oldvalue As String
	Private _StampingFileDate As Boolean
	Private _previewScan As Boolean
	Public Shared Event OpenSingleCase As OpenSingleCaseEventHandler
	Private _allowContinuousScanStamping As Boolean
	Private _assignDateThread As System.Threading.Thread
	''' <summary>
	''' Declared together on one line, both positions start at zero until they are assigned.
	''' </summary>
	Private _StartInsertingAtSequence, _StartInsertingAtRow As Integer
	Private StartingCaseDocketPageCount As Integer
	Private _messageForm As frmProgress
	Private totalcaseDocketsToStamp As Integer
	Private nowstampingcasedocketnumber As Integer
	''' <summary>
	''' Created with the form and never Nothing until reassigned; values are dequeued in the order
	''' they were enqueued.
	''' </summary>
	Private ImprintRemainingQueue As New Queue(Of Integer)
	''' <summary>
	''' Documents come out first in, first out, in the order they were queued, alongside the integer
	''' queue above.
	''' </summary>
	Private ImprintDocuments As New Queue(Of cDocument)
	Private _showUI As Boolean

	Private _PreviousRow As Integer
	'allow navigation by left/right arrow key press in expandable grids
	Private FinishEditAndIncrementRow As Boolean

	'allow temporary show of docs in viewer and release/drop back to document logic
	Private _allowShowDocumentInViewer As Boolean

	Private _docketGroupDockets As cDocketCodes

	'cut/paste container
	Private insertRowIndex As Integer
	Private _CutPasteObject As CutPasetRows

	'latest case for the case alerts

	'thread to watch scanner events
	Private _autoResetEvent As AutoResetEvent
	''' <summary>
	''' Unlike the queues, this thread and the AutoResetEvent above are not created here and stay
	''' Nothing until assigned.
	''' </summary>
	Private _workerThread As Thread

	''' <summary>
	''' Starts as an empty Size, and the two splitter positions below start at zero, until values
	''' are stored.
	''' </summary>
	Private sizeBeforeFlyout As System.Drawing.Size
	Private splitterPositionBeforeFlyout As Integer
	Private splitterPositionAfterFlyout As Integer
	Private flyoutForm As frmGeneric

#End Region
End Class
