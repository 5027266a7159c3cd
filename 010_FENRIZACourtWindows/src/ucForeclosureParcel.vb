' Holds the designer-declared part of a user control for editing a foreclosure parcel, derived
' from FENRIZABaseSingleUC. It declares event-bound controls for sale dates, publication, a
' written bid, a publisher, a bankruptcies grid with add and delete buttons, and a legal-document
' toolbar. Private fields hold the case parcel, foreclosure, deed-of-trust recording and a
' compliances control, plus one current re-recording, publication and bankruptcy. Dispose runs the
' control's own cleanup before releasing designer components and the base class.
Option Explicit On

Imports FENRIZA.GalsaLix
Imports Infragistics
Imports FENRIZA.DradaNo
Imports Infragistics.Win.UltraWinToolbars
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports System.ComponentModel
Imports System.Windows.Forms
Imports FENRIZA.DradaNo.FENRIZABaseSingleUC

Imports BMDTOs.Classes.DTO



<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Public Class ucForeclosureParcel
    Inherits DradaNo.FENRIZABaseSingleUC

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure MyBase.Dispose still runs if DisposeMyStuff or the components
        ' cleanup throws.
        Try
            DisposeMyStuff()
            ' Components are released only on an explicit Dispose call, not during finalization,
            ' and only if the designer created a container, so a Nothing container is skipped.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are declared WithEvents, Handles clauses can bind to them, and the
    ''' bindings follow the field if it is reassigned.
    ''' </summary>
    Friend WithEvents pdbCurrentSaleDate As GalsaLix.CourtDateBox
    Friend WithEvents lblMaxSaleDate As Label
    Friend WithEvents pdbMaxSaleDate As GalsaLix.CourtDateBox
    Friend WithEvents pnlPublishDates As Panel
    Friend WithEvents cbProofOfPublication As CheckBox
    Friend WithEvents lblWrittenBid As Label
    Friend WithEvents tbWrittenBid As TextBox
    Friend WithEvents lblDeficiency As Label
    Friend WithEvents lblTotalDue As Label
    Friend WithEvents lblPurchaseAmount As Label
    Friend WithEvents lblWinningBidder As Label
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents pnlMid As Panel
    Friend WithEvents Splitter2 As Splitter
    Friend WithEvents pnlBankruptcies As Panel
    Friend WithEvents fgBankruptcies As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents tsBankruptcies As ToolStrip
    Friend WithEvents ToolStripLabel3 As ToolStripLabel
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents btnAddBankruptcy As ToolStripButton
    Friend WithEvents btnDeleteBankruptcy As ToolStripButton
    Friend WithEvents Splitter3 As Splitter
    Friend WithEvents cboBreachStatement As GalsaLix.CourtComboBox
    Friend WithEvents CourtComboBox1 As GalsaLix.CourtComboBox
    Friend WithEvents pdbIntentToRedeemDeadline As GalsaLix.CourtDateBox
    Friend WithEvents lblIntentToRedeemDeadline As Label
    Friend WithEvents tsLegal As ToolStrip
    Friend WithEvents btnUpload As ToolStripButton
    Friend WithEvents btnViewLegal As ToolStripButton
    Friend WithEvents btnClearLegal As ToolStripButton
    Friend WithEvents CourtDateBox1 As GalsaLix.CourtDateBox
    Friend WithEvents lblIntentToCureDeadline As Label
    Friend WithEvents lblPublisher As Label
    Friend WithEvents cboPublisher As GalsaLix.CourtComboBox

#Region "Properties"
    ''' <summary>
    ''' These fields start as Nothing, so code that reads them must first check that they have been
    ''' assigned.
    ''' </summary>
    Private _CaseParcel As cCaseParcel
    Private _CaseForeclosure As cCaseForeclosure
    Private _DeedOfTrust As cCaseRecording

    Private _ucCompliances As ucGeneralCompliances


    ''' <summary>
    ''' Each of these holds one current item of its kind and is Nothing until it is assigned.
    ''' </summary>
    Private _SelectedReRecordDOT As cCaseRecording
    Private _SelectedPublication As cCasePublication
    Private _SelectedBankruptcy As cCaseBankruptcy


#End Region
End Class
