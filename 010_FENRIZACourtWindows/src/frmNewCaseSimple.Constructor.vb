' Holds the new-case form's shared state fields and its constructor, which builds the designer
' controls, stores whether a pending case is requested and which court type applies, and hides the
' add-previous-defendant label.
Imports FENRIZA.Court.CourtControls
Imports CourtDataLayer
Imports CourtConstants
Imports System.Data.SqlClient
Imports System.Reflection.FieldInfo
Imports System.Reflection.Assembly
Imports LNFI = Court.Forms.frmLookupNameForInsert
Imports FENRIZA.DradaNo

Partial Public Class frmNewCaseSimple
	Inherits DradaNo.FENRIZAForm

#Region "Controls"


#End Region
#Region "Member Variables"

    Private _bCreatingNewCase As Boolean = False
    Private _bLoading As Boolean = False
    Private _sChar As String = String.Empty
    Private _iChargePreviousRow As Integer = 0
    Private _iChargePreviousCol As Integer = 0
    Private _bSearchedBonds As Boolean = False
    Private _StartUpCodefendantLetter As String = "A"
    Private _CodefendentBaseCaseID As Integer = 0
    Private _CreatedCase As Boolean = False
    Private _FinishedOrCanceled As Boolean = False
    Private _PendingCase As Boolean = False
	Private _CourtTypeID As Integer = 0
    Private _onlyShowPartySearchOneAtATime As Boolean = False

	'For Initial Charge loading
    Private WithEvents ttbInitialCaseCharge As FENRIZA.Court.CourtControls.FENRIZALabel = Nothing
    Private WithEvents ttbInitialCaseChargeTextBox As FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox = Nothing


	'Events Grid:
	Private miEventIndicator As System.Int32 = 0
	Private miEventTypeCode As System.Int32 = 1
	Private miEventDate As System.Int32 = 2
	Private miEventTime As System.Int32 = 3
	Private miEventJudge As System.Int32 = 4
	Private miEventLocation As System.Int32 = 5

	'Parties Grid:
	Private miPartyIndicator As System.Int32 = 0
	Private miPartyType As System.Int32 = 1
	Private miPartyName As System.Int32 = 2
	Private miDLNumber As System.Int32 = 3
    Private miAttorney As System.Int32 = 4
    Private miAttorneyType As System.Int32 = 5
    Private miPartyInfo As System.Int32 = 6
    Private _previousDefendantID As Integer = 0
    Private _changingCheckBoxes As Boolean = False

    Private _SelectingParty As Boolean = False

#End Region
#Region " Public Properties "

#End Region
#Region " Constructor "
    ''' <summary>
    ''' Both parameters are optional, so calling New() with no arguments creates a non-pending form
    ''' with court type 0.
    ''' </summary>
    Public Sub New(Optional ByVal CreatePendingCase As Boolean = False, Optional ByVal CourtTypeID As Integer = 0)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me._PendingCase = CreatePendingCase
		Me._CourtTypeID = CourtTypeID

        ' Must stay after InitializeComponent, since the designer creates the label there and
        ' before that call the field would be Nothing.
        lblAddPreviousDEF.Visible = False

    End Sub
#End Region

End Class
