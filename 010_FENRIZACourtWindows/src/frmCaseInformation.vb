Imports FENRIZA.Shared
Imports FENRIZA.Shared.WinForms
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo
Imports System.Threading

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmCaseInformation
	Inherits FENRIZAForm

#Region " Windows Form Designer generated code "

	Private components As System.ComponentModel.IContainer
	Friend WithEvents MdiClientController1 As FENRIZA.Shared.WinForms.MdiClientController
	Friend WithEvents MdiClientController2 As FENRIZA.Shared.WinForms.MdiClientController
	Friend WithEvents pnlCasePrograms As System.Windows.Forms.Panel
	Friend WithEvents pnlSupremecourtReport As System.Windows.Forms.Panel
	Friend WithEvents btnSendPendingEmail As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents btnCancelPendingEmail As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents btnSendPendingNotification As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents btnCancelPendingNotification As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents UltraTabPageControl33 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
	Friend WithEvents UltraTabPageControl34 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
	Friend WithEvents pnlUniformCaseReporting As System.Windows.Forms.Panel
	Friend WithEvents btnRefreshCase As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents lblCaseConfidential As System.Windows.Forms.ToolStripLabel
	Friend WithEvents btnFinalizeDocument As System.Windows.Forms.ToolStripButton
	Friend WithEvents btnOtherImages As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents btnExportToExcel As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents btnExportImages As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents pnl_utbActiveCaseUsers As System.Windows.Forms.Panel
	Friend WithEvents utbActiveCaseUsers As System.Windows.Forms.ToolStrip
	Friend WithEvents lblActiveCaseUsers As System.Windows.Forms.ToolStripLabel
	''' <summary>
	''' Its Tick also runs on the UI thread, so any work done in the handler blocks the whole
	''' form until it returns.
	''' </summary>
	Friend WithEvents OtherUsersTimer As System.Windows.Forms.Timer

#End Region

#Region " Events "

	''' <summary>
	''' These two Private events are raised and handled only inside this class. RaiseEvent on one
	''' with no handler attached does nothing, so raising it needs no null check. The others are
	''' handled by the main window, the cashier and the charge controls.
	''' </summary>
	Private Event SelectionChanged As SelectionChangedEventHandler
	Private Event ShowReleaseDialog As ShowReleaseDialogEventHandler
	''' <summary>
	''' Event to call CashierMe function by sending Me
	''' </summary>
	''' <remarks></remarks>
	Public Shared Event CashierMe As CashierMeEventHandler
	''' <summary>
	''' Occurs when called from ucSingleCaseDocketGridControl when copy doc button is clicked
	''' </summary>
	''' <remarks></remarks>
	Public Event CopyFromThisCaseDocket As CopyFromThisCaseDocketEventHandler
	Public Event PasteToThisCaseDocket As PasteToThisCaseDocketEventHandler
	Public Event PasteToThisCaseNote As PasteToThisCaseNoteEventHandler
	Public Event AddAttachment As AddAttachmentEventHandler
	Public Event ClearAttachments As ClearAttachmentsEventHandler
	Public Event SendEmail As SendEmailEventHandler

#End Region

#Region " Variables "

	Private _imageViewer As ucImage
	Private _citationVerify As ucCitationVerfication
	''' <summary>
	''' List of cases to display if you want a custom list.
	''' </summary>
	''' <remarks></remarks>
	Private _dt As DataTable
	''' <summary>
	''' Nothing until assigned. Reading Length or an element before then throws
	''' NullReferenceException.
	''' </summary>
	Private _QueryValues() As String

	Private _newWarrantQueryText As String

#End Region

#Region " Static Events "

	''' <summary>
	''' Event is triggered to focus a citation field on a child form
	''' </summary>
	Public Shared Event FocusCitationField As FocusCitationFieldEventHandler

#End Region

#Region " To Attempt Only Once "

#End Region

#Region " Formatting "

	''' <summary>
	''' A C1FlexGrid CellStyle is shared by every cell, row or column it is applied to. Changing
	''' a property on it changes all of them at once.
	''' </summary>
	Private _timecellstyle As C1.Win.C1FlexGrid.CellStyle

#End Region

#Region " Variables "

	''' <summary>
	''' Holds a cEvent without WithEvents. Once _selectedEvent is replaced, anything the earlier
	''' selection raises reaches no Handles clause here.
	''' </summary>
	Private _previousSelectedEvent As cEvent
	Private _searchGrid As FENRIZA.Court.InCourt.ucSearchGrid
	Private _ViewMode As eViewMode
	Private _OpenMode As eOpenMode
	''' <summary>
	''' To be used with tabbed functions and keep track of the last scan event
	''' </summary>
	''' <remarks></remarks>
	Private _eventLastImageOperation As LastImageOperationEventArgs
	''' <summary>
	''' A ListDictionary searches its linked list from the start on every lookup, so it only
	''' suits a handful of entries. A key of Nothing throws ArgumentNullException, and adding a
	''' key that already exists throws ArgumentException.
	''' </summary>
	Private mCurrentImageControls As System.Collections.Specialized.ListDictionary

	''' <summary>
	''' The user controls declared without WithEvents (this one and the divorce, foreclosure,
	''' petitions, marriage, programs and alerts controls below) cannot be named in a Handles
	''' clause. Their events reach the form only through AddHandler, and a handler added that
	''' way stays attached until RemoveHandler is called on the same instance.
	''' </summary>
	Private _ucCharges As ucCharges
	Private mCurrentTab As Infragistics.Win.UltraWinTabControl.UltraTab

	Private _relatedCases As DataTable
	Private _AllowClearAttachments As Boolean
	Private _courtType As cCourtType
	Private _efileId As Integer
	Private _bookingId As Integer
	''' <summary>
	''' A Thread object runs only once. Calling Start again after it has started or finished
	''' throws ThreadStateException, so each run needs a new Thread. Code on this thread must
	''' not touch the form's controls directly: Windows Forms requires those calls to go to the
	''' UI thread through Invoke or BeginInvoke.
	''' </summary>
	Private _workerThread As Thread

#Region "Close with Active Fields "

#End Region

	Private _ucCaseAlerts As ucCaseAlerts

	Private _LastButtonClicked As String = String.Empty
	Private _incourtCaseList As List(Of Integer)
	''' <summary>
	''' Not declared WithEvents, so no Handles clause receives events from this case. Only the
	''' instance held in _case is wired that way.
	''' </summary>
	Private _emailCase As cCase

	Private _flasherTurnedOn As Boolean
	Private _skipFlasherTillLater As Boolean

	Private _mouseListIndexes As IEnumerable(Of Integer)

	''' <summary>
	''' Size is a structure, so until it is set this holds 0 by 0 rather than Nothing.
	''' </summary>
	Private sizeBeforeFlyout As Size
	Private flyoutForm As frmGeneric

#End Region

End Class
