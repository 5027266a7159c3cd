' Holds the child controls, events and charge state of a sentencing detail user control, and the
' DesignerGenerated attribute marks the class as maintained by the Windows Forms designer. Option
' Strict On forbids implicit narrowing conversions, so values read from the text boxes need
' explicit conversion before numeric use.
Option Explicit On
Option Strict On

Imports System.Data.SqlClient
Imports FENRIZA.Court.CourtControls.Touch

Imports Court.CtofcConstantsMod

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucMuniSentencingDetail_Touch
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Container for non-control components by designer convention; it stays Nothing until
    ''' something assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets methods subscribe to these controls' events through Handles clauses, and
    ''' Friend keeps the fields reachable from anywhere in the same assembly.
    ''' </summary>
    Friend WithEvents chkForfeitBond As System.Windows.Forms.CheckBox
    Friend WithEvents lblExistingBondsLabel As System.Windows.Forms.Label
    Friend WithEvents lblTotalFeeAmount As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents chkApplyBond As System.Windows.Forms.CheckBox
    Friend WithEvents txtBondAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtSentenceNotes As System.Windows.Forms.TextBox
    Friend WithEvents lblNotes As System.Windows.Forms.Label
    Friend WithEvents lkpSpecialProvisions As FENRIZA.Court.CourtControls.LookupPanel_Button
    Friend WithEvents lkpProvisions As FENRIZA.Court.CourtControls.LookupPanel_Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents chkADISchool As System.Windows.Forms.CheckBox
    Friend WithEvents chkBDISchool As System.Windows.Forms.CheckBox
    Friend WithEvents chkIDISchool As System.Windows.Forms.CheckBox
    Friend WithEvents chkDLReExam As System.Windows.Forms.CheckBox
    Friend WithEvents chkChildRestraintSchool As System.Windows.Forms.CheckBox
    Friend WithEvents lblDLSuspension As System.Windows.Forms.Label
    Friend WithEvents lblDLRestriction As System.Windows.Forms.Label
    Friend WithEvents pbLicenseSuspended As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The suspension length is split across days, months and years boxes; each holds a string, so
    ''' any arithmetic on them needs an explicit conversion under Option Strict.
    ''' </summary>
    Friend WithEvents txtLicenseSuspendedDays As System.Windows.Forms.TextBox
    Friend WithEvents txtLicenseSuspendedMonths As System.Windows.Forms.TextBox
    Friend WithEvents txtLicenseSuspendedYears As System.Windows.Forms.TextBox
    Friend WithEvents pbLicenseRestricted As System.Windows.Forms.PictureBox
    Friend WithEvents txtLicenseRestrictedDays As System.Windows.Forms.TextBox
    Friend WithEvents txtLicenseRestrictedMonths As System.Windows.Forms.TextBox
    Friend WithEvents txtLicenseRestrictedYears As System.Windows.Forms.TextBox
    Friend WithEvents lblDLYears As System.Windows.Forms.Label
    Friend WithEvents lblDLMonths As System.Windows.Forms.Label
    Friend WithEvents lblDLDays As System.Windows.Forms.Label
    Friend WithEvents chkVictimImpactPanel As System.Windows.Forms.CheckBox
    Friend WithEvents pbTrafficSchoolHours As System.Windows.Forms.PictureBox
    Friend WithEvents txtSentencingSchoolHours As System.Windows.Forms.TextBox
    Friend WithEvents lblSchoolHours As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents pnlRequiredByDate As System.Windows.Forms.Panel
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents txtRequiredBy As System.Windows.Forms.TextBox
    Friend WithEvents lblComplianceDate As System.Windows.Forms.Label
    Friend WithEvents chkLicenseReceived As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel10 As System.Windows.Forms.Panel

    ''' <summary>
    ''' Listeners attach with AddHandler or Handles, and nothing fires until a RaiseEvent call;
    ''' raising it with no listeners does nothing.
    ''' </summary>
    Public Event PropertyChanged As PropertyChangedEventHandler

    ''' <summary>
    ''' There is no initializer, so the list is Nothing until assigned and must be checked before
    ''' enumerating.
    ''' </summary>
    Private _Charges As List(Of Business.cCaseCharge)
    ''' <summary>
    ''' Because of WithEvents, assigning a new charge detaches Handles-bound methods from the
    ''' previous object and attaches them to the new one; assigning Nothing detaches them all.
    ''' </summary>
    Private WithEvents _currentCharge As Business.cCaseCharge

    ''' <summary>
    ''' Follows the same pattern as PropertyChanged, with the ShowSearchCaseEventHandler delegate
    ''' fixing the handler signature.
    ''' </summary>
    Public Event ShowSearchCase As ShowSearchCaseEventHandler
End Class
