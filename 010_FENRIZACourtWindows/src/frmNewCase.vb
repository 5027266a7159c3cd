Imports FENRIZA.Court.Business
Imports CourtConstants
Imports FENRIZA.Court.CourtControls
Imports System.Configuration.ConfigurationManager
Imports System.IO.Compression

''' <summary>
''' New Case Form
''' </summary>
''' <remarks>Very large form.
''' Partway through using the form the user can cause it to become a different type of case
''' Users have been known to change juristiction several times</remarks>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNewCase
    Inherits FENRIZA.DradaNo.FENRIZAForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False when this runs from the finalizer, and other managed objects must not
        ' be touched then. components stays Nothing when the designer added no component that
        ' needs disposing, so it is checked first.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs even when components is Nothing, so the base form always releases its own
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cboCountyBranch As System.Windows.Forms.ComboBox
    Friend WithEvents lblCountyBranch As System.Windows.Forms.Label
    Friend WithEvents txtNumberDefendants As System.Windows.Forms.TextBox
    Friend WithEvents txtNumberPages As System.Windows.Forms.TextBox
    Friend WithEvents txtNumberSummons As System.Windows.Forms.TextBox
    Friend WithEvents btnAddSpecialEvent As System.Windows.Forms.Button
    Friend WithEvents lblAddPreviousDEF As System.Windows.Forms.Label
    Friend WithEvents pdbCaseOpenDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents pnlAppeal_Civil As System.Windows.Forms.Panel
    Friend WithEvents lblLowerTrib_Civil As System.Windows.Forms.Label
    Friend WithEvents txtLowerTrib_Civil As System.Windows.Forms.TextBox
    Friend WithEvents pnlAppeal_Criminal As System.Windows.Forms.Panel
    Friend WithEvents lblLowerTribunal_Criminal As System.Windows.Forms.Label
    Friend WithEvents txtLowerTribunal_Criminal As System.Windows.Forms.TextBox
    Friend WithEvents lblRecusals As System.Windows.Forms.Label
    Friend WithEvents picCopyPrevious As System.Windows.Forms.PictureBox
    Friend WithEvents chkDirectFile As System.Windows.Forms.CheckBox
    Friend WithEvents pnlChildCaseSelectionOptions As System.Windows.Forms.Panel
    Friend WithEvents btnSelectEvents As System.Windows.Forms.Button
    Friend WithEvents btnSelectDockets As System.Windows.Forms.Button
    Friend WithEvents btnSelectParties As System.Windows.Forms.Button
    Friend WithEvents pittCaseType As FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox
    Friend WithEvents lblReplaceCodefendantWithThisText As System.Windows.Forms.Label
    Friend WithEvents UltraTabPageControl6 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents lblImportMailList As Label

#Region " Declarations "

#Region " Public Declarations "
    Private _CurrentCharge As cCaseCharge

    ''' <summary>
    ''' List of court types that are allowed to create new cases
    ''' </summary>
    Private _AllowedCourtTypes As cCourtTypes

    ''' <summary>
    ''' Version of the _CourtTypes that contains case types
    ''' </summary>
    Private _AllowedCaseTypes As cCaseTypes
    Private _Citation As cCitation

#End Region ' Public Declarations

#Region " Private Declarations "

    ''' <summary>
    ''' Used to set a more user-friendly charge column reference
    ''' </summary>
    Private Const miChargeIndicator As Integer = 0
    ''' <summary>
    ''' These charge column indexes are Const and fixed at compile time, so any reordering of the
    ''' charge grid columns must be matched here. The event and party indexes below are ordinary
    ''' fields instead.
    ''' </summary>
    Private Const miChargeUserDefinedCode As Integer = 1
    Private Const miChargeDescription As Integer = 2
    Private Const miChargeStatus As Integer = 3
    Private Const miChargeOBTSNumber As Integer = 4
    Private Const miChargeOffenseDate As Integer = 5
    Private Const miChargeArrestDate As Integer = 6
    Private Const miChargeArrestingAgency As Integer = 7
    Private Const miChargeArrestingCaseNumber As Integer = 8
    Private Const miChargeDrugType As Integer = 9

    Private _DelayAssigningCaseNumber As Boolean

    Private _previousCitation As cCitation
    Private _previousCharge As cCaseCharge
    Private _currentChargeForCopyPrevious As cCaseCharge

#End Region ' Private Declarations

#End Region

End Class
