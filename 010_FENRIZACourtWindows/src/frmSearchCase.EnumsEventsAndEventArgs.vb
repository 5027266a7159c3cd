' Handles the case search form's controls and defines the types it exposes to callers: search
' kinds, search modes, delegates for failed, opened and shown searches, and an event argument that
' carries case IDs. The clear button empties every search panel and the result grids. Court type
' combo boxes refill their paired case type lists unless _bLoading is set. Warrant and statute
' text boxes set a default operator in a matching combo box. Paging and the AKA checkbox feed back
' into Search and BindResults.
#Region " Imports "

Imports CourtDataLayer
Imports CourtConstants
Imports System.IO

#End Region

#Region " Enumerations "
Partial Public Class frmSearchCase
    Inherits FENRIZA.DradaNo.FENRIZAForm

#Region " Enumerations "

    ''' <summary>
    ''' The values are pinned to 0 through 3, so code that stores or compares the numbers keeps
    ''' working if members are reordered.
    ''' </summary>
    Public Enum CaseSearchType
        Number = 0
        Party = 1
        PaymentPlan = 2
        Address = 3
    End Enum

    ''' <summary>
    ''' Workspace is 1. eSearchWithoutSelecting is a second name for Standard and has the same value
    ''' 0, so a test against either name matches the other.
    ''' </summary>
    Public Enum eSearchMode
        Standard = 0
        Workspace = 1
        ' The standard search, where Enter closes the form with the case found.
        eSearchWithoutSelecting = Standard
    End Enum

#End Region

#Region " Delegates "

    Public Delegate Sub delTypeFailedSearch(ByVal pEX As Exception)

    ''' <summary>
    ''' Both handlers have the same signature, so each receives the chosen case IDs through a
    ''' CaseSearchEventArgs.
    ''' </summary>
    Public Delegate Sub OpenCasesEventHandler(ByVal sender As Object, ByVal e As CaseSearchEventArgs)
    Public Delegate Sub ShowCasesEventHandler(ByVal sender As Object, ByVal e As CaseSearchEventArgs)

#End Region

#Region " Member Variables "

#Disable Warning CS0436 ' Type conflicts with imported type
#Enable Warning CS0436 ' Type conflicts with imported type

#End Region

    ''' <summary>
    ''' Each ClearSearchFields call empties one container. Setting Rows.Count to 1 keeps only the
    ''' first row of each grid. The main grid is then rebound to the binding source, which now has
    ''' no data.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Try
            Me.ClearSearchFields(Me.pnlSearchParty)
            Me.ClearSearchFields(Me.pnlSearchCase)
            Me.ClearSearchFields(Me.UltraTabPageControl1)
            Me.ClearSearchFields(Me.pnlSearchProperty)
            Me.fgCaseEvents.Rows.Count = 1
            Me.fgCharges.Rows.Count = 1
            mbs.DataSource = Nothing
            ug.DataSource = mbs
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cboCourtType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCourtType.SelectedIndexChanged
        ' Nothing is reloaded while _bLoading is True, so filling the court type list does not
        ' also rebuild the case type list.
        If Not _bLoading Then
            Me.LoadCaseTypeByCourtType(Me.cboCourtType, Me.cboCaseType)
        End If
    End Sub

    Private Sub cboCourtType2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCourtType2.SelectedIndexChanged
        If Not _bLoading Then
            Me.LoadCaseTypeByCourtType(Me.cboCourtType2, Me.cboCaseType2)
        End If
    End Sub

    ''' <summary>
    ''' When a court type row is selected, its CourtTypeID picks that court's case types. For
    ''' example, an ID of 3 lists only the case types of court type 3. With no selection, every case
    ''' type is listed. In both cases the list is sorted by CaseType, and the index and text are
    ''' then reset so no case type starts out chosen.
    ''' </summary>
    Private Sub LoadCaseTypeByCourtType(ByVal ddCourtType As ComboBox, ByVal ddCaseType As ComboBox)
        If Not ddCourtType.SelectedItem Is Nothing Then
            Dim nCourtTypeID As Integer = Convert.ToInt32(CType(ddCourtType.SelectedItem, DataRowView).Item("CourtTypeID"))
            Dim ct As Business.cCourtType = Globals.CourtTypes.Item(nCourtTypeID)
            ct.CaseTypes.Sort("CaseType")
            ddCaseType.DisplayMember = "CaseType"
            ddCaseType.ValueMember = "CaseTypeID"
            ddCaseType.DataSource = ct.CaseTypes
            ddCaseType.SelectedIndex = -1
            ddCaseType.Text = ""
        Else
            CourtGlobal.Globals.CaseTypes.Sort("CaseType")
            ddCaseType.DisplayMember = "CaseType"
            ddCaseType.ValueMember = "CaseTypeID"
            ddCaseType.DataSource = CourtGlobal.Globals.CaseTypes
            ddCaseType.SelectedIndex = -1
            ddCaseType.Text = ""
        End If
    End Sub

    Private Sub chkCheckAkaNames_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCheckAkaNames.CheckedChanged
        'If the search results exist and the search is not currently running 
        'do a new search.
        If Not _Results Is Nothing Then
            ' BindResults only runs when results already exist and _newSearch is False.
            If Not _newSearch Then
                BindResults()
            End If
        End If
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ug.PrintPreview()

    End Sub

    Private Sub txtWarrantNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWarrantNumber.TextChanged
        Dim txtWarrantNumber As TextBox = CType(sender, TextBox)
        ' The combo box name comes from swapping the first three characters for "cbo", so
        ' txtWarrantNumber maps to cboWarrantNumber. That combo box must be in the same parent
        ' container.
        Dim ddWarrant As ComboBox = CType(txtWarrantNumber.Parent.Controls("cbo" & txtWarrantNumber.Name.Substring(3)), ComboBox)

        ' Empty text clears the operator and takes the combo box out of the tab order. Typed text
        ' with no operator chosen shows "Starts With".
        If txtWarrantNumber.Text.Trim = String.Empty Then
            ddWarrant.SelectedIndex = -1
            ddWarrant.TabStop = False
        Else
            If ddWarrant.SelectedIndex = -1 Then
                ddWarrant.Text = "Starts With"
            End If
        End If
    End Sub

    Private Sub txtStatuteNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStatuteNumber.TextChanged
        Dim txtStatuteNumber As TextBox = CType(sender, TextBox)
        ' Uses the same "cbo" naming rule as the warrant box, so txtStatuteNumber maps to
        ' cboStatuteNumber.
        Dim ddStatute As ComboBox = CType(txtStatuteNumber.Parent.Controls("cbo" & txtStatuteNumber.Name.Substring(3)), ComboBox)

        If txtStatuteNumber.Text.Trim = String.Empty Then
            ddStatute.SelectedIndex = -1
            ddStatute.TabStop = False
        Else
            If ddStatute.SelectedIndex = -1 Then
                ddStatute.Text = "Starts With"
            End If
        End If
    End Sub

    Private Sub GridPagingTrackerControl1_PageChanged(ByVal sender As Object) Handles GridPagingTrackerControl1.PageChanged
        ' Each page change runs a full Search for the new page.
        Search()
    End Sub

    Private Sub FocusOnYearOrCaseNumberTextBox()

        ' Focuses the single case number box when it is visible, and otherwise the year box.
        If Me.CaseNumberSingleTextBox.Visible = True Then
            Me.CaseNumberSingleTextBox.Focus()
        Else
            Me.txtYear.Focus()
        End If
    End Sub

    Private Sub ug_BeforeRowRegionScroll(sender As Object, e As Infragistics.Win.UltraWinGrid.BeforeRowRegionScrollEventArgs) Handles ug.BeforeRowRegionScroll

    End Sub

    Private Sub ug_Error(sender As Object, e As Infragistics.Win.UltraWinGrid.ErrorEventArgs) Handles ug.Error

    End Sub

    Private Sub fgCharges_BeforeEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCharges.BeforeEdit
        ' Every edit is cancelled, so the charges grid can only be viewed.
        e.Cancel = True
    End Sub

#Region "Designer"


#End Region

End Class

#Region " Event Args "

Public Class CaseSearchEventArgs
    Inherits EventArgs

#Region " Members "
    Private _caseIds As New List(Of Integer)
#End Region

#Region " Properties "

    Public ReadOnly Property CaseIDs() As List(Of Integer)
        Get
            Return Me._caseIds
        End Get
    End Property

#End Region

#Region " Constructors "

#End Region

#Region " Methods "
    Public Sub AddCaseId(ByVal id As Integer)

        Me._caseIds.Capacity += 1
        ' Inserting at index Count appends the ID, so IDs stay in the order they were added, and
        ' duplicates are kept.
        Me._caseIds.Insert(Me._caseIds.Count, id)

    End Sub

#End Region

End Class
#End Region

#End Region
