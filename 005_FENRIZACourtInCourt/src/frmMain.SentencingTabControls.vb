' Declares, as part of the main form, the sentencing tab's controls: a tab page, a fees panel, a
' nested tab control, a charge-code lookup button, and touch-style glass buttons for liens, fees,
' bonds, case history, case notes and licence suspension dates. Every field is WithEvents, so
' Handles clauses on form methods can wire their events, though the event handler region here is
' empty. Nothing here creates these controls, so each field stays Nothing until assigned.
Imports CourtConstants
Imports FENRIZA.Core
Imports FENRIZA.DataLayer
Imports FENRIZA.Common

Partial Public Class frmMain
    Inherits Form


#Region "Event Handlers"
#Region "Sentencing"

#End Region
#End Region

#Region "Designer Code"
#Region "Sentencing"
#Region "Sentencing "
    Private WithEvents UltraTabPageControl38 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl

    ''' <summary>
    ''' This is the only Public field here, so code outside the form can reach the fees panel
    ''' directly.
    ''' </summary>
    Public WithEvents pnlSentencingFees As System.Windows.Forms.Panel
    Private WithEvents btnSentencingAddLien As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents btnSentencingManageLiens As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents btnSentencingWaiveFees As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents btnSentencingAssessAllFees As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents btnSentencingAddFeeGroup As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents btnSentencingAddFee As FENRIZA.Court.CourtControls.Touch.GlassButton
    ''' <summary>
    ''' A second tab control sits inside the sentencing area, giving it its own set of pages.
    ''' </summary>
    Private WithEvents utcSentencing As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Private WithEvents UltraTabPageControl39 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Private WithEvents ChargeCode As FENRIZA.Court.CourtControls.Touch.LookupButton
    Private WithEvents btnAddBond As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents btnEditBond As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents btnCaseHistory As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents btnCaseNotes As FENRIZA.Court.CourtControls.Touch.GlassButton
    ''' <summary>
    ''' Start and end dates of the suspension each get their own button.
    ''' </summary>
    Private WithEvents btnDLSuspensionStartDate As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents btnDLSuspensionEndDate As FENRIZA.Court.CourtControls.Touch.GlassButton
#End Region
#End Region
#End Region
End Class
