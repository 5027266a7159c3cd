' Holds the state and public settings of a case search form and builds its lookup lists when it is
' created. The constructor chooses the global, database and settings objects, either from its
' argument or from CourtGlobal. It then fills the subdivision, document type and law firm combo
' boxes, and drops the property search panel unless some court type uses foreclosure parcels. The
' Activated handler shows one of two sets of buttons depending on the search mode. Shown turns off
' the wait cursor and, for AutoSearch, selects a tab. FormClosed marks the form closed and saves
' its layouts, and Disposed releases the result objects, the grid and the party type list.
Imports System.ComponentModel
Imports System.Threading
Imports System.Collections.ObjectModel
Imports Infragistics.Win.UltraWinGrid
Imports FENRIZA.DradaNo.FENRIZAUltraWinGridHelper
Imports System.Data.SqlClient
Imports FENRIZA.Court.Business

Partial Public Class frmSearchCase
    Inherits FENRIZA.DradaNo.FENRIZAForm

    Private NoRecordsPopUpIsOpen As Boolean = False

#Region "Declarations"
    'Mode to define tab and UG layouts and system prompts.
    Private _searchMode As eSearchMode = eSearchMode.Standard

    ''' <summary>
    ''' Together with _searchSubType this sets SearchGridLayoutKey, so each search type and subtype
    ''' pair keeps its own saved grid layout.
    ''' </summary>
    Private _searchType As String = "CaseNumberSearch"

    Private _searchSubType As String = "CaseNumber"

    Private _newSearch As Boolean = True

    Private _usesPaging As Boolean = False

    Private _showPropertySearch As Boolean = False

    Protected _SearchStopwatch As New Stopwatch

    Protected _LastSQL As String = ""

    Protected _bLoading As Boolean = False

    Protected WithEvents mbs As New BindingSource

    ''' <summary>
    ''' SelectedCases returns this same collection object, so callers read and change the form's own
    ''' list of selected case IDs.
    ''' </summary>
    Protected _caseIds As New Collection(Of Integer)

    Protected _TopMax As Integer = 0

    Private _SelectType As SelectType = SelectType.Single


#End Region

#Region "Properties"

    Private _bLoadingUG As Boolean = False

    Protected _ChargesVisible As Boolean = True

    Protected _Closed As Boolean = False

    Private _showFamilyID As Boolean = False

    ''' <summary>
    ''' Setting the value shows or hides the label, text box and combo box for the family code
    ''' together, then repaints the form.
    ''' </summary>
    Private Property ShowFamilyID() As Boolean
        Get
            Return _showFamilyID
        End Get
        Set(ByVal value As Boolean)
            _showFamilyID = value
            FamilyCodeLabel.Visible = _showFamilyID
            txtFamilyCode.Visible = _showFamilyID
            cboFamilyCode.Visible = _showFamilyID
            Me.Refresh()
        End Set
    End Property

    Private ReadOnly Property SearchGridLayoutKey() As String
        Get
            ' With the default fields the key is "CaseSearchGrid|CaseNumberSearch|CaseNumber".
            Return String.Format("CaseSearchGrid|{0}|{1}", _searchType, _searchSubType)
        End Get
    End Property

    Public Property SingleReturnOnClose() As Boolean = False

    ''' <summary>
    ''' These are Shared, so every new form assigns them again in its constructor, and the most
    ''' recently built form's objects then apply to all open instances.
    ''' </summary>
    Private Shared Globals As cGlobal
    Private Shared Database As SharedRemoting.FENRIZADataBase
    Private Shared Settings As cSettings

    ''' <summary>
    ''' CourtTypeID for search.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CourtTypeID() As Integer = 0

    ''' <summary>
    ''' Gets or sets the search mode
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SearchMode() As eSearchMode
        Get
            Return _searchMode
        End Get
        Set(ByVal value As eSearchMode)
            _searchMode = value

            ' Only Workspace mode changes other properties. Setting Standard afterwards leaves
            ' ReturnOnOne, SelectType and ListMode as Workspace set them.
            Select Case _searchMode
                Case eSearchMode.Workspace
                    ReturnOnOne = True
                    SelectType = SelectType.Extended
                    ListMode = True
            End Select

        End Set
    End Property

    <DefaultValue(True)> _
    Public Property ChargesVisible() As Boolean
        Get
            Return _ChargesVisible
        End Get
        Set(ByVal value As Boolean)
            _ChargesVisible = value
            ' Hiding the charges collapses the second panel of spcGrids, and showing them restores
            ' it.
            spcGrids.Panel2Collapsed = Not _ChargesVisible
        End Set
    End Property

    Public ReadOnly Property CaseFile() As cCase
        Get
            Return _Case
        End Get
    End Property

    Public Property ReturnOnOne As Boolean = True

    Public ReadOnly Property SelectedCases() As Collection(Of Integer)
        Get
            Return _caseIds
        End Get
    End Property

    <DefaultValue(SelectType.Single)> _
    Public Property SelectType As SelectType
        Get
            Return _SelectType
        End Get
        Set(ByVal value As SelectType)
            ' The grid's row selection type is set before the field is stored, so the grid must
            ' already exist; the designer creates it in InitializeComponent.
            ug.DisplayLayout.Override.SelectTypeRow = value
            _SelectType = value
        End Set
    End Property


    Public Property ListMode As Boolean = False

    ''' <summary>
    ''' When opening, automatically perform the search, and then click OK (return the row values)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property AutoSearch As Boolean = False

    Public Property AutoSearchType As CaseSearchType = CaseSearchType.Number

    ''' <summary>
    ''' Null, empty or whitespace values are ignored; any other value is passed on to fill the case
    ''' number fields.
    ''' </summary>
    Public WriteOnly Property CaseNumber As String
        Set(value As String)
            If (Not CourtGlobal.IsNullEmptyOrWhiteSpace(value)) Then
                AutoPopulateCaseNumberFields(value)
            End If
        End Set
    End Property

    Public Property PartyPIN As Integer
        Get
            Dim intPin As Integer = 0
            ' TryParse leaves intPin at 0 when the text is not a whole number, so empty text or
            ' "12a" both give 0.
            Integer.TryParse(PINTextBox.Text, intPin)
            Return intPin
        End Get
        Set(value As Integer)
            PINTextBox.Text = value.ToString
        End Set
    End Property
#End Region

#Region " Notes "
#End Region

#Region " Events "

#End Region

    Private _clicking As Boolean = False
    Private _searchCaseNumberOnLoad As Boolean = False
    Private _searchCaseNumberOnLoadCourtType As String = String.Empty
    Private _searchCaseNumberOnLoadCaseType As String = String.Empty
    Private _searchNameOnLoad As Boolean = False
#Region " Event Handlers "

#End Region

    Public Sub New(Optional ByVal icpGlobal As cGlobal = Nothing)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Settings is read straight after this block, so whichever source is used must supply it.
        If (icpGlobal IsNot Nothing) Then
            Globals = icpGlobal
            Database = icpGlobal.Database
            Settings = icpGlobal.Settings
        Else
            Globals = CourtGlobal.Globals
            Database = CourtGlobal.Database
            Settings = CourtGlobal.Settings
        End If
        ' Exactly one of the two case number entry styles is visible: either the single text box
        ' or the split panel.
        CaseNumberSingleTextBox.Visible = Settings.CaseSearchSingleCaseNumberEntry
        CaseNumberSplitPanel.Visible = (Not Settings.CaseSearchSingleCaseNumberEntry)
        Dim dteToday As Date = DataLayer.DataBase.GetCurrentDateTime()

        Dim dsZip As DataSet
        Dim lookups As cLookups
        Dim docTypes As List(Of String)
        Dim dsLawFirm As DataSet
        Dim courtTypes As cCourtTypePresentations


        dsZip = GetSubdivisions()
        If Not dsZip Is Nothing Then
            For Each row As DataRow In dsZip.Tables(0).Rows
                cboSubdivision.Items.Add(row(0).ToString)
            Next
        End If

        ' The blank first item lets the user choose no document type.
        cboRecordDocumentType.Items.Add("")
        lookups = Globals.Lookups
        docTypes = New List(Of String)
        If Not lookups Is Nothing Then
            For Each lookup As cLookup In lookups
                ' Only lookups in the "RecordDocumentType" group are kept; their codes are sorted
                ' alphabetically before being added after the blank item.
                If lookup.LookupGroup = "RecordDocumentType" Then
                    docTypes.Add(lookup.Code)
                End If
            Next
            If docTypes.Count > 0 Then

                docTypes.Sort()
                For Each dt As String In docTypes
                    cboRecordDocumentType.Items.Add(dt)
                Next

            End If
        End If
        ' If no document types were found, only the blank item is left, so the list is cleared and
        ' the combo box stays empty.
        If cboRecordDocumentType.Items.Count = 1 Then
            cboRecordDocumentType.Items.Clear()
        End If

        dsLawFirm = GetLawFirms()
        If Not dsLawFirm Is Nothing Then
            For Each row As DataRow In dsLawFirm.Tables(0).Rows
                cboLawFirm.Items.Add(row(0).ToString)
            Next
        End If


        courtTypes = Globals.CourtTypePresentations
        If Not courtTypes Is Nothing Then
            For Each oCourtType As cCourtTypePresentation In courtTypes

                ' One court type with ForeclosureParcel is enough to keep the property search, so
                ' the loop stops at the first match.
                If oCourtType.ForeclosureParcel Then
                    _showPropertySearch = True
                    Exit For
                End If
            Next
        End If

        If Not _showPropertySearch Then
            ' Removing the panel from the tab control's controls takes the property search inputs
            ' off the form for this instance.
            utcSearchCase.Controls.Remove(pnlSearchProperty)
        End If

    End Sub

    Private Sub frmSearchCase_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated

        If _searchMode = eSearchMode.Workspace Then

            ' In Workspace mode the MDI parent must be a frmMain, because DirectCast throws for
            ' any other parent or for none.
            Dim tab = DirectCast(MdiParent, frmMain).utMDI.TabFromForm(Me)

            ' The search icon is set only when the tab has no image, so an image already on the
            ' tab is kept.
            If Not tab Is Nothing AndAlso tab.Settings.TabAppearance.Image Is Nothing Then
                tab.Settings.TabAppearance.Image = My.Resources.Window_Search_16
            End If

            ' In Workspace mode, cases are opened directly, so the dialog-style OK and Cancel
            ' buttons and the list buttons are hidden.
            btnCancel.Visible = False
            btnOK.Visible = False

            btnAddToList.Visible = False
            btnDone.Visible = False
            btnOpenCase.Visible = True

        Else

            btnCancel.Visible = True
            btnOK.Visible = True
            btnOpenCase.Visible = False

        End If

    End Sub

    Private Sub frmSearchCase_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed

        ' Each result object is disposed only if it was created; the grid is disposed in every
        ' case.
        If Not _Results Is Nothing Then
            _Results.Dispose()
        End If

        If Not _Results2 Is Nothing Then
            _Results2.Dispose()
        End If

        ug.Dispose()

        If Not _SourcePartyTypeList Is Nothing Then
            _SourcePartyTypeList.Dispose()
            _SourcePartyTypeList = Nothing
        End If

        _Case = Nothing

    End Sub

    Private Sub frmSearchCase_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown

        System.Windows.Forms.Application.UseWaitCursor = False

        If AutoSearch Then
            ' For an automatic search, the tab that AutoSearchType identifies is selected once the
            ' form is first displayed.
            utcSearchCase.SelectedTab = utcSearchCase.Tabs.Item(AutoSearchType)
        End If

    End Sub

    Private Sub frmSearchCase_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' The closed flag is set before the layouts are saved.
        _Closed = True

        'Save UG Layout
        SaveLayout()
        SaveGridLayout()

    End Sub

    Private Sub frmSearchCase_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    
End Class
