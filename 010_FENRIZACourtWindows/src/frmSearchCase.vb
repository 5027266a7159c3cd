Option Strict On

Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Threading
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo
Imports Infragistics.Win.UltraWinGrid
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Shared.WinForms
Imports FENRIZA.Court.CourtControls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSearchCase
    Inherits FENRIZAForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MdiClientController1 As FENRIZA.Shared.WinForms.MdiClientController
    Friend WithEvents lblZip As System.Windows.Forms.Label
    Friend WithEvents lblSubdivision As System.Windows.Forms.Label
    Friend WithEvents lblElectionDemandDate As System.Windows.Forms.Label
    Friend WithEvents lblLawFirm As System.Windows.Forms.Label
    Friend WithEvents lblUnpaidPrincipalBalance As System.Windows.Forms.Label
    Friend WithEvents txtStreetAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents txtZipCode As System.Windows.Forms.TextBox
    Friend WithEvents cboSubdivision As System.Windows.Forms.ComboBox
    Friend WithEvents cboLawFirm As System.Windows.Forms.ComboBox
    Friend WithEvents txtElectionDemandDate1 As System.Windows.Forms.TextBox
    Friend WithEvents dtpElectionDemandDate1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtElectionDemandDate2 As System.Windows.Forms.TextBox
    Friend WithEvents dtpElectionDemandDate2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtUnpaidPrincipalBalance1 As System.Windows.Forms.TextBox
    Friend WithEvents txtUnpaidPrincipalBalance2 As System.Windows.Forms.TextBox
    Friend WithEvents cboStreetAddress As System.Windows.Forms.ComboBox
    Friend WithEvents cboCity As System.Windows.Forms.ComboBox
    Friend WithEvents cboZipCode As System.Windows.Forms.ComboBox
    Friend WithEvents cboRecordDocumentType As System.Windows.Forms.ComboBox
    Friend WithEvents lblRecordingDateOptionalTo As System.Windows.Forms.Label
    Friend WithEvents lblUnpaidPrincipalBalanceOptionalTo As System.Windows.Forms.Label
    Friend WithEvents txtComplaintNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblComplaintNumber As System.Windows.Forms.Label
    Friend WithEvents lblComplaintNumberOR As System.Windows.Forms.Label
    Friend WithEvents cboComplaintNumber As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' It is Protected so derived search forms can reach it. It stays Nothing until a thread is
    ''' created and assigned.
    ''' </summary>
    Protected _RetrieveThread As System.Threading.Thread

    'this represents the most recent sql command executed and used to populate the fgCharge grid

    'this is the cCase type object
    Protected _Case As Business.cCase

    'this is used to tell if the persons controls are loading
    ''' <summary>
    ''' This is Nothing until assigned, so code that reads it has to allow for the state before any
    ''' results exist.
    ''' </summary>
    Protected _Results As DataSet

    'these are used in hte asymchronous callback for getting the data

    ''' <summary>
    ''' This is used to store a class level variable that can hold the results of the search
    ''' </summary>
    ''' <remarks></remarks>
    Protected _SourcePartyTypeList As DataTable

    'Subject property overrides should return true when the search has no results and therefore are not charge searches 
    '(frmSearchCaseWithParty, frmSearchCasesWithPIA and any other search form that does not have to select charges)

    ''' <summary>
    ''' RaiseEvent on these events does nothing when no handler is attached. A form opened without
    ''' subscribers gets no error from raising them, and no effect either.
    ''' </summary>
    Public Event ShowCases As ShowCasesEventHandler
    Public Event OpenCases As OpenCasesEventHandler

    ''' <summary>
    ''' This is separate from _Results, and assigning one does not change the other.
    ''' </summary>
    Private _Results2 As System.Data.DataTable
End Class
