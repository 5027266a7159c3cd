' Sets up the new-case form: it declares the form's tab, group-box, label and masked-edit
' controls, builds the form in its constructor, and holds the fields that track the form's state.
' The constructor first creates the controls, then restores saved label text, records whether a
' pending case is wanted, prepares the charge grid's drug type dropdown, and hides several
' options. The boolean flags, IDs and index fields below are state shared with the form's other
' members.
Imports System.Runtime.InteropServices
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid
Imports FENRIZA.BMDTOs
Imports FENRIZA.Core.Extensions
Imports FENRIZA.Court.CourtControls.FieldConstants
Imports FENRIZA.eRecord
Imports FENRIZA.DradaNo
Imports FENRIZA.SharedRemoting

Partial Public Class frmNewCase
    Inherits FENRIZA.DradaNo.FENRIZAForm

    Private WithEvents lblNumberDefendants As System.Windows.Forms.Label
    Private WithEvents lblNumberPages As System.Windows.Forms.Label
    Private WithEvents lblNumberSummons As System.Windows.Forms.Label
    Private WithEvents utcNewCase As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Private WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Private WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Private WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Private WithEvents UltraTabPageControl3 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Private WithEvents UltraTabPageControl4 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Private WithEvents ugNewCaseInformation As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbStep1 As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbPlaintiffs As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbCaseCharges As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbCaseEvents As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents UltraTabPageControlCitation As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Private WithEvents ugbCitation As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbCaseDockets As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbDefendants As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents UltraTabPageControl5 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Private WithEvents ugbCaseFees As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents txtClaimAmount As Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit
    Private WithEvents ugbForeclosure As Infragistics.Win.Misc.UltraGroupBox

    ''' <summary>
    ''' InitializeComponent has to run before any control is touched, because until then the control
    ''' fields are Nothing. CreatePendingCase defaults to False when the caller leaves it out.
    ''' </summary>
    Public Sub New(Optional ByVal CreatePendingCase As Boolean = False)
        MyBase.New()
        InitializeComponent()
        ' Runs after InitializeComponent, so any saved text replaces the label text the designer
        ' set.
        SetTextOn_lblReplaceCodefendantWithThisText()
        _PendingCase = CreatePendingCase
        SetupDrugTypeDropDownInCasechargeGrid()
        ' These controls always start hidden, whatever the designer set.
        lblAddPreviousDEF.Visible = False
        picCopyPrevious.Visible = False
        chkDirectFile.Visible = False
        pnlChildCaseSelectionOptions.Visible = False
    End Sub

    ''' <summary>
    ''' Fetches the saved text entries for this form by its Name and takes the first one whose
    ''' ControlName matches this label. NameOf keeps the match in step if the label is renamed. With
    ''' no match, the label keeps its designer text.
    ''' </summary>
    Private Sub SetTextOn_lblReplaceCodefendantWithThisText()
        Dim persistTextList = PersistUI.GetTextPersistData(Name, "")
        Dim persistText = persistTextList.Where(Function(x) x.ControlName = NameOf(lblReplaceCodefendantWithThisText)).FirstOrDefault()
        If persistText IsNot Nothing Then
            lblReplaceCodefendantWithThisText.Text = persistText.TextReplacement
        End If
    End Sub

    Private _bCreatingNewCase As Boolean = False
    Private _bLoading As Boolean = False
    Private _sChar As String = String.Empty
    Private _iChargePreviousRow As Integer = 0
    Private _iChargePreviousCol As Integer = 0
    Private _bSearchedBonds As Boolean = False
    ''' <summary>
    ''' Codefendant lettering starts at "A" unless changed later.
    ''' </summary>
    Private _StartUpCodefendantLetter As String = "A"
    Private _CodefendentBaseCaseID As Int32 = 0
    Private _CreatedCase As Boolean = False
    Private _FinishedOrCanceled As Boolean = False
    Private _PendingCase As Boolean = False
    Private _caseTypeID As Integer = 0
    Private _courtTypeID As Integer = 0
    Private _mailingListImported As Boolean = False

    Private _quickEventEntryMode As Boolean = False

    ''' <summary>
    ''' Fixed positions 0 to 6 for the event attributes, in the order declared. They are fields, not
    ''' constants, so any reassignment shifts every lookup that uses them.
    ''' </summary>
    Private miEventIndicator As Integer = 0
    Private miEventTypeCode As Integer = 1
    Private miEventDate As Integer = 2
    Private miEventTime As Integer = 3
    Private miEventJudge As Integer = 4
    Private miEventLocation As Integer = 5
    Private miEventAppearanceReason As Integer = 6

    ''' <summary>
    ''' Positions 0 to 4 for the party attributes, counted the same way as the event positions
    ''' above.
    ''' </summary>
    Private miPartyIndicator As Integer = 0
    Private miPartyType As Integer = 1
    Private miPartyName As Integer = 2
    Private miAttorney As Integer = 3
    Private miAttorneyType As Integer = 4

    Private _previousDefendantID As Integer = 0

    ''' <summary>
    ''' All three counters start at zero for each new form.
    ''' </summary>
    Private _caseEventRequiredSpeed As Integer = 0
    Private _caseEventRequiredSerious As Integer = 0
    Private _caseEventRequiredFatal As Integer = 0
    Private _formClosing As Boolean = False
    ''' <summary>
    ''' -1 stands for no previous tab, since real tab indexes start at 0.
    ''' </summary>
    Private previoustabindex As Integer = -1
    Private _CanPasteImages As Boolean = False

End Class
