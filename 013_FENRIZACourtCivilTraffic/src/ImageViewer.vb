Option Strict On
Option Explicit On
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.IO
Imports System.Collections.Generic
Imports Microsoft.VisualBasic.FileIO
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports Drarivan.ImagXpressSDK
Imports Drarivan.NotateXpressSDK

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Public Class ImageViewer
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents utmMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents ImageViewer_Fill_Panel As System.Windows.Forms.Panel
    Friend WithEvents _ImageViewer_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ImageViewer_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ImageViewer_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ImageViewer_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents IXView As Drarivan.ImagXpressSdk.ImageXView
    Friend WithEvents btnMoveFirst As ToolStripButton
    Friend WithEvents btnMovePrevious As ToolStripButton
    Friend WithEvents txtPosition As ToolStripTextBox
    Friend WithEvents btnMoveNext As ToolStripButton
    Friend WithEvents btnMoveLast As ToolStripButton
    Friend WithEvents IXNotate As Drarivan.NotateXpressSdk.NotateXpress
    Friend WithEvents lblError As System.Windows.Forms.Label
    Friend WithEvents pnlMedia As System.Windows.Forms.Panel
    Friend WithEvents picMedia As System.Windows.Forms.PictureBox
    Friend WithEvents lblFileType As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblAmountRetrieved As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents btnCancelStreamGetImage As System.Windows.Forms.Button
    Friend WithEvents pb As System.Windows.Forms.ProgressBar
    Friend WithEvents IXXP As Drarivan.ImagXpressSdk.ImagXpress

    Private _pdfBrowser As CefBrowser
    ''' <summary>
    ''' This starts at 0 and is an Integer, so it counts up to Integer.MaxValue before overflowing.
    ''' </summary>
    Private _pdfDocumentCount As Integer

    ''' <summary>
    ''' The FENRIZA cDocuments.
    ''' </summary>
    Private _documents As cDocuments

    ''' <summary>
    ''' Is the rubberband mode on?
    ''' </summary>
    Private _rubberbandEnabled As Boolean
    ''' <summary>
    ''' Is the hold rubberband mode on?
    ''' </summary>
    Private _holdRubberbandEnabled As Boolean

    ''' <summary>
    ''' Is the image viewer currently redacting?
    ''' </summary>
    Private _redacting As Boolean

    ''' <summary>
    ''' Is the image viewer currently highlighting?
    ''' </summary>
    Private _highlighting As Boolean

    ''' <summary>
    ''' Stream to store the current redacted document.
    ''' </summary>
    Private _redactionStream As Stream

    ''' <summary>
    ''' Last position of the mouse.
    ''' </summary>
    Private _lastMousePoint As Point

    ''' <summary>
    ''' The current page of the document whose image is currently displayed.
    ''' </summary>
    Private _pageNumber As Integer

    ''' <summary>
    ''' Delegate to get an impending override, if not instantiated, no override will be asked for.
    ''' </summary>
    Private _delGetOverridePrompt As GetOverridePrompt

    ''' <summary>
    ''' Event to fire when the page number change.
    ''' </summary>
    Public Event PageNumberChanged As PageNumberChangedEventHandler
    ''' <summary>
    ''' Event to fire when the redaction has been completed.
    ''' </summary>
    Public Event FinishedRedaction As FinishedRedactionEventHandler

    'Are all the pages deleted?

    'Is the form opened from CourtClerk when the mode is ScanBatch 


    Private _settingSignature As Boolean

    Private m_PrintDocument As cDocument ' The document to print

#Region " Windows Form Designer generated code "
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private _HighlightChanged As Boolean
    Private _HighlightX As Integer
    Private _HighlightY As Integer
    Private _HighlightH As Integer
    Private _HighlightW As Integer

    Private _viewOriginal As Boolean

    ''' <summary>
    ''' RaiseEvent does nothing when no host has subscribed, so the viewer can raise these events
    ''' without checking for handlers.
    ''' </summary>
    Public Event ImageDespeckled_Deskewed As ImageDespeckled_DeskewedEventHandler
    Public Event BeforeImageDespeckled_Deskewed As BeforeImageDespeckled_DeskewedEventHandler
    Public Event ImageChanged As ImageChangedEventHandler

#End Region

    ''' <summary>
    ''' The body stays empty because DllImport binds this declaration to the kernel32 export named
    ''' in EntryPoint. Win32 GlobalFree returns IntPtr.Zero when it frees the handle and returns the
    ''' same handle when it fails, so a caller must test for a nonzero result.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("kernel32.dll", EntryPoint:="GlobalFree")> _
    Private Shared Function GlobalFree(ByVal hMem As IntPtr) As IntPtr
    End Function
End Class
