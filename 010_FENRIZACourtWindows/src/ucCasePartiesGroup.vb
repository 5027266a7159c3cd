' Holds one group of case parties of a single party type for its parent parties control, keeping
' the party collection, case, header grid and paging state. The constructor links the parent,
' builds the designer controls, hides the page label and creates row styles, then sets the party
' type and finally the party collection.
Imports FENRIZA.Court.Business
Imports Court.Constants.CourtConstants
Imports FENRIZA.CommonBusinessConstants
Imports FENRIZA.Constants
Imports FENRIZA.CommonBusinessClasses
Imports FENRIZA.Constants.Media

Partial Public Class ucCasePartiesGroup
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

#Region "Controls"
#End Region

#Region "Variables"
    Private WithEvents _caseParties As cCaseParties = Nothing
    Private WithEvents _case As cCase = Nothing
    Private _priorRow As Integer = -1
    Private WithEvents ttbCourtAttorneyAndJudgeEditor As New CourtControls.FENRIZAIndTranslatedTextBox
    Friend ParentHasDetails As Boolean = True
#End Region

#Region "Properties"
    Private _index As Integer = -1

    ''' <summary>
    ''' Each key holds a list of parties, and the keys stay sorted by the default string comparer.
    ''' </summary>
    Private casePartiesPage As SortedList(Of String, List(Of cCaseParty)) = New SortedList(Of String, List(Of cCaseParty))
    Private _lastKey As String = String.Empty
    Private _pages As Integer = 0
    Private _countPerPage As Integer = 0

    Private _selectingAttorney As Boolean = False
    Private keysdownup As Boolean = False
    Private _readonly As Boolean = False
    Private xstart As Integer = 0
    Private xend As Integer = 0
    ''' <summary>
    ''' Starts as True, so the control begins in its loading state.
    ''' </summary>
    Private _loading As Boolean = True
#End Region

#Region "Events"
#End Region

#Region "New"
    Public Sub New(ByVal pcCaseParties As FENRIZA.Court.Business.cCaseParties,
                    ByVal pcasePartyType As FENRIZA.Court.Business.cCasePartyType,
                    ByVal parentControl As ucCaseParties2)

        _parentControl = parentControl
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        'Hide page number label
        lblPage.Visible = False

        'Create row styles
        CreateStyles()

        'Set the case party type
        Me.CasePartyType = pcasePartyType
        ' The party type and row styles are already set when the collection is assigned.
        Me.CaseParties = pcCaseParties

        ' Users can resize the header grid's columns but not its rows.
        fgHeader.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Columns
    End Sub
#End Region
End Class
