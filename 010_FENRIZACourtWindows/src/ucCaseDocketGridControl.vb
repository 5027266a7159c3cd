' Declares the state of a collection user control built on FENRIZABaseCollectionUC: a case, an
' image control, a print bitmap and document, eight events for image, attachment and email
' actions, and fields for a floating pane and a flyout form.
Imports System.ComponentModel
Imports System.Runtime
Imports System.Data.SqlClient
Imports FENRIZA.utility
Imports FENRIZA.eRecord
Imports FENRIZA.DradaNo
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.Shared
Imports FENRIZA.Court.BusinessServices
Imports FENRIZA.Shared.WinForms
Imports FENRIZA.Excellence
Imports FENRIZA.Shared
Imports FENRIZA.Shared.Text
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinDock
Imports Infragistics.Win.UltraWinTabControl
Imports FENRIZA.Windows.UserControls
Imports CourtConstants.enums
Imports FENRIZA.Windows.eRecordWorkFlow
Imports Infragistics.Win.UltraWinToolbars

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucCaseDocketGridControl
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets Handles clauses bind to this controller, and assigning a new instance moves
    ''' those handlers to it.
    ''' </summary>
    Friend WithEvents MdiClientController1 As FENRIZA.Shared.WinForms.MdiClientController

    Private mcCase As FENRIZA.Court.Business.cCase
    Private _ImageControl As ucImage
    Private m_PrintBitmap As Bitmap
    Private m_PrintDocument As FENRIZA.Court.Business.cDocument

    ''' <summary>
    ''' Raising any of these events with no subscribers does nothing.
    ''' </summary>
    Public Event LastImageOperation As LastImageOperationEventHandler
    Public Event ImageOperationsCompleted As ImageOperationsCompletedEventHandler
    Public Event DeletingImage As DeletingImageEventHandler
    Public Event CopyImages As CopyImagesEventHandler
    Public Event PasteImages As PasteImagesEventHandler
    Public Event AddAttachment As AddAttachmentEventHandler
    Public Event ClearAttachments As ClearAttachmentsEventHandler
    Public Event SendEmail As SendEmailEventHandler

    ''' <summary>
    ''' Public field, so any caller can replace it without the control being told.
    ''' </summary>
    Public CurrentFloatingPane As DockablePaneBase
    ''' <summary>
    ''' Class-level Dim is Private; these start as an empty Size and zero until assigned.
    ''' </summary>
    Dim sizeBeforeFlyout As Size
    Dim splitterPositionBeforeFlyout As Integer
    Dim splitterPositionAfterFlyout As Integer
    Dim flyoutForm As frmGeneric
End Class
