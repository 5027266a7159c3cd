Imports C1.Win.C1FlexGrid
''' <summary>
''' This control edits the cure parties of one case. The grid lists the cures, and the group boxes
''' below are bound to the selected cure and its party.
''' </summary>
Public Class ucForeclosureCure
    Inherits DradaNo.FENRIZABaseSingleUC
#Region "Constructors"

    Public Sub New(ByVal pCase As Business.cCase)
        MyBase.New(pCase.ToBaseItem)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        CaseObject = pCase
    End Sub
    'Declare the private variable
    Private WithEvents _case As Business.cCase
    Private WithEvents _CaseCure As Business.cCaseCure
    Private WithEvents _CaseCureParty As Business.cParty


#End Region

#Region "Properties"

    ''' <summary>
    ''' These values are used as grid column indexes: RowIndex = 0 up to FundsReceived = 5. They
    ''' must match the column layout in ColumnInfo.
    ''' </summary>
    Private Enum eCureCol
        RowIndex
        CaseCureID
        EntityType
        PartyName
        IntentToCureDate
        FundsReceived
    End Enum


    Private _fgCurePartiesLoading As Boolean = False
    Private _fgLienRecordInfoLoading As Boolean = False

    'Property for setting the members of this class
    Public Property CaseObject() As Business.cCase
        Get
            Return _case
        End Get
        Set(ByVal value As Business.cCase)
            ' The current case is saved on every assignment, even when the same case is assigned
            ' again. The display is rebuilt only when the case object changes.
            If _case IsNot Nothing Then _case.Save()
            If _case IsNot value Then
                CaseCure = Nothing
                _case = value
                SetupDisplay()
            End If
        End Set
    End Property

    Public Property CaseCure() As Business.cCaseCure
        Get
            Return _CaseCure
        End Get
        Set(ByVal value As Business.cCaseCure)
            If _CaseCure IsNot value Then
                ' Only cures with a CaseCureID above 0 are saved when the selection moves away.
                ' AddCureParty saves a new cure at once so that it passes this check.
                If _CaseCure IsNot Nothing AndAlso _CaseCure.CaseCureID > 0 Then
                    _CaseCure.Save()
                End If
                _CaseCure = value
                ' The party must be set before ReloadAll, because the name, address, phone and
                ' email boxes are bound to CaseCureParty. A Nothing cure also clears the party.
                CaseCureParty = If(_CaseCure IsNot Nothing, _CaseCure.Party, Nothing)
                FenrizaClassAssigner1.ReloadAll()
            End If
        End Set
    End Property

    Public Property CaseCureParty() As Business.cParty
        Get
            Return _CaseCureParty
        End Get
        Set(ByVal value As Business.cParty)
            If _CaseCureParty IsNot value Then
                _CaseCureParty = value

            End If
        End Set
    End Property
#End Region

#Region "Subs & Functions"

    Private Sub SetupDisplay()
        'If the case is not Nothing then setup display and load Data
        If _case IsNot Nothing Then
            InitProperties()
            RefreshfgCureParties()

            'set the cure uc to somethign that allows the find party from list form to show
            fgCureParties.Cols(eCureCol.PartyName).ComboList = "..."
            fgCureParties.CellButtonImage = My.Resources.Menu_Edit_16

            'set the entity type combobox
            Dim combo As New System.Windows.Forms.ComboBox
            combo.DisplayMember = "Description"
            combo.ValueMember = "Code"
            For Each itm As Business.cLookup In Globals.Lookups.GetComboList("EntityType").OrderBy(Function(x) x.Description)
                combo.Items.Add(itm)
            Next
            ' Lookups are sorted by Description. AfterEdit reads the chosen cLookup back from this
            ' editor.
            fgCureParties.Cols(eCureCol.EntityType).Editor = combo

            SetSizing()

            'now set the readonly status of the controls 
            SetReadOnlyForControls()
        End If
    End Sub

    Private Sub InitProperties()
        ClassObject = _case.ToBaseItem
    End Sub

    Private Sub SetSizing()
        If Parent IsNot Nothing Then
            SuspendLayout()
            Dim iHeight As Integer = Parent.Height
            Dim iWidth As Integer = Parent.Width

            'Set the left group boxes to be 1/3 of the width
            ugbCurePartyDetails.Width = iWidth / 3
            ugbCureDates.Width = iWidth / 3
            ResumeLayout()
        End If
    End Sub

    Private Sub SetReadOnlyForControls()
        ' Add and delete follow the control's ReadOnly state. They are reapplied on every
        ' ReadOnlyChanged.
        btnAddCure.Enabled = Not [ReadOnly]
        btnDeleteCure.Enabled = Not [ReadOnly]
    End Sub

    ''' <summary>
    ''' Keeps the ICUREF case parties in step with the cure parties. It does nothing unless the cure
    ''' now has a positive PartyID that differs from oldPartyID. The cure already carries its new
    ''' PartyID here, so it no longer counts as a reference to the old party.
    ''' </summary>
    Private Sub CheckToSyncCureCaseParty(caseCure As Business.cCaseCure, oldPartyID As Integer)
        'if the caseCure.PartyID and oldPartyID are different then we need to make sure there is still a cure party there if the old party is no longer being referenced by a cascure object.
        If CaseObject IsNot Nothing AndAlso caseCure IsNot Nothing AndAlso caseCure.PartyID > 0 AndAlso caseCure.PartyID <> oldPartyID Then
            If oldPartyID > 0 AndAlso (From c As Business.cCaseCure In CaseObject.CaseCures Where c.PartyID = oldPartyID).FirstOrDefault Is Nothing Then

                'The old cure is missing from the cases therefore a case party needs to be deleted
                Dim delCP As Business.cCaseParty = (From cp As Business.cCaseParty In CaseObject.CaseParties Where cp.PartyID = oldPartyID AndAlso cp.CasePartyType = "ICUREF").FirstOrDefault
                If delCP IsNot Nothing Then delCP.Delete(True)
            End If

            'now that we have made sure ther old party is accounted for we need to make sure the current party is in the list
            If (From cp As Business.cCaseParty In CaseObject.CaseParties Where cp.PartyID = caseCure.PartyID AndAlso cp.CasePartyType = "ICUREF").FirstOrDefault Is Nothing Then
                Dim newCP = CaseObject.CaseParties.CreateNew
                ' This type code must match the one the delete and sync queries look for.
                newCP.CasePartyType = "ICUREF"
                newCP.PartyID = caseCure.PartyID
                newCP.Save()
            End If


        End If
    End Sub


#Region "fgCureParties Subs & Functions"

    Private Sub ClearfgCureParties()
        ' Only data rows are removed. The fixed header rows stay.
        If fgCureParties.Rows.Count > fgCureParties.Rows.Fixed Then
            fgCureParties.Rows.RemoveRange(fgCureParties.Rows.Fixed, fgCureParties.Rows.Count - fgCureParties.Rows.Fixed)
        End If
    End Sub

    Private Sub LoadfgCureParties(Optional ByVal selectedRow As Integer = 1)
        Try
            ' This flag makes AfterSelChange ignore the row additions, so the current cure changes
            ' only through the explicit check below.
            _fgCurePartiesLoading = True

            'Loop through the case cures
            For Each oCaseCure As Business.cCaseCure In CaseObject.CaseCures.OrderBy(Function(x) x.IntentToCureDate)
                Dim r As C1.Win.C1FlexGrid.Row = fgCureParties.Rows.Add
                r.UserData = oCaseCure
                RefreshfgRow(r.Index)

                ' The first cure in date order becomes current only when none is selected yet.
                If CaseCure Is Nothing Then
                    CaseCure = oCaseCure
                    FenrizaClassAssigner1.ReloadAll()
                End If
            Next

            'show unshow the group boxes with the cure info
            SetCurePartyDetailsVisibility(selectedRow)

        Catch ex As Exception
            ShowError(ex, "")
        Finally
            _fgCurePartiesLoading = False
        End Try
    End Sub
    Private Sub SetCurePartyDetailsVisibility(Optional ByVal selectedRow As Integer = 1)
        'show unshow the group boxes with the cure info
        Dim visible As Boolean = fgCureParties.Rows.Count > fgCureParties.Rows.Fixed

        ' With no data rows, the detail group boxes and their splitters are hidden.
        ugbCurePartyDetails.Visible = visible
        ugbCureComments.Visible = visible
        ugbCureDates.Visible = visible
        ugbCureStatement.Visible = visible
        splTopMid.Visible = visible
        splPartyDetailsStatement.Visible = visible
        splDatesComments.Visible = visible
        splMidBottom.Visible = visible
        If fgCureParties.Rows.Count > 1 Then
            ' Going through -1 first makes the selection change even when selectedRow is already
            ' current, so AfterSelChange still loads that row's cure.
            fgCureParties.Row = -1
            fgCureParties.Row = selectedRow
        End If
    End Sub

    Private Sub RefreshfgCureParties(Optional ByVal selectedRow As Integer = 1)
        ClearfgCureParties()
        LoadfgCureParties(selectedRow)
    End Sub

    Private Sub RefreshfgRow(ByVal index As Integer)
        If fgCureParties IsNot Nothing AndAlso index >= 0 AndAlso index < fgCureParties.Rows.Count Then
            Dim r As Row = fgCureParties.Rows(index)
            If r IsNot Nothing Then
                Dim oCaseCure As Business.cCaseCure = TryCast(r.UserData, Business.cCaseCure)
                If oCaseCure IsNot Nothing Then
                    r.Item(eCureCol.CaseCureID) = oCaseCure.CaseCureID
                    r.Item(eCureCol.EntityType) = oCaseCure.EntityType
                    ' The name is written only for a party with a positive ID. Otherwise the cell
                    ' keeps whatever it held.
                    If oCaseCure.Party IsNot Nothing AndAlso oCaseCure.Party.PartyID > 0 Then
                        r.Item(eCureCol.PartyName) = oCaseCure.Party.DisplayName
                    End If
                    ' Date.MinValue stands for no date and is shown as an empty cell.
                    If oCaseCure.IntentToCureDate = Date.MinValue Then
                        r.Item(eCureCol.IntentToCureDate) = Nothing
                    Else
                        r.Item(eCureCol.IntentToCureDate) = oCaseCure.IntentToCureDate
                    End If
                    r.Item(eCureCol.FundsReceived) = oCaseCure.FundsReceived
                End If
            End If
        End If
    End Sub

    Private Sub AddCureParty()
        'Can't add a cure party without a case.
        If CaseObject IsNot Nothing Then
            Dim oCaseCure As Business.cCaseCure = CaseObject.CaseCures.CreateNew
            oCaseCure.Save()
            Dim r As C1.Win.C1FlexGrid.Row = fgCureParties.Rows.Add
            r.UserData = oCaseCure
            RefreshfgRow(r.Index)

            'Select the last row
            fgCureParties.Row = fgCureParties.Rows.Count - 1
            SetCurePartyDetailsVisibility(r.Index)
        End If
    End Sub

    Private Sub CheckToDeleteCureCaseParty(cure As Business.cCaseCure)
        'If there is only 1 cure with the same party id as the cure beeing deleted then the case party object with the type ICUREF
        'and with the same party id is deleted
        If cure.PartyID > 0 AndAlso (From c As Business.cCaseCure In CaseObject.CaseCures Where c.PartyID = cure.PartyID).Count = 1 Then
            Dim delCP As Business.cCaseParty = (From cp As Business.cCaseParty In CaseObject.CaseParties Where cp.PartyID = cure.PartyID AndAlso cp.CasePartyType = "ICUREF").FirstOrDefault
            If delCP IsNot Nothing Then delCP.Delete(True)
        End If
    End Sub

    Private Sub DeleteCureParty()

        If CaseCure Is Nothing Then
            MessageBox.Show("Please selected a cure party to delete.", "Cure Party not Selected!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim res As DialogResult = MessageBox.Show("Are you sure you want to delete this cure party?", _
                                                  "Delete Cure Party?", _
                                                  MessageBoxButtons.YesNo)
        If res = DialogResult.Yes Then
            CheckToDeleteCureCaseParty(CaseCure)
            CaseCure.Delete(True)
            ' Clearing the current cure lets the reload choose the first remaining cure by date.
            CaseCure = Nothing
            RefreshfgCureParties()
        End If

    End Sub

    Private Sub fgCureParties_CellButtonClick1(ByVal sender As Object, _
                                              ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) _
                                              Handles fgCureParties.CellButtonClick
        'If the control is disposing or disposed then do nothing
        If fgCureParties.IsDisposed OrElse fgCureParties.Disposing Then
            Exit Sub
        End If

        'Check if the row index is greater than or equal to 0
        'This event fires when any row is clicked - including the fixed rows
        If e.Row >= 0 Then
            Dim oCaseCure As Business.cCaseCure = Nothing
            oCaseCure = TryCast(fgCureParties.Rows(e.Row).UserData, Business.cCaseCure)
            If oCaseCure IsNot Nothing Then
                'work with the caseCure object
                Using frmFindParty As New frmSearchParty("")
                    If frmFindParty.ShowDialog() = DialogResult.OK Then
                        If frmFindParty.Party IsNot Nothing Then
                            ' The old ID is captured before it is overwritten, so the case party
                            ' sync can remove the old ICUREF entry.
                            Dim oldPartyID = oCaseCure.PartyID
                            oCaseCure.PartyID = frmFindParty.Party.PartyID
                            oCaseCure.Save()
                            CheckToSyncCureCaseParty(oCaseCure, oldPartyID)
                            CaseCureParty = oCaseCure.Party
                            FenrizaClassAssigner1.ReloadAll()
                            RefreshfgRow(fgCureParties.Row)
                        End If
                    End If
                End Using
            End If
        End If
    End Sub
    Public Sub fgCureParties_AfterSelChange(ByVal sender As Object, _
                                            ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgCureParties.AfterSelChange
        If Not _fgCurePartiesLoading Then
            ' RowSel is the row selected after the change, not the one before it.
            Dim oldIndex As Integer = fgCureParties.RowSel
            If oldIndex >= 0 AndAlso oldIndex < fgCureParties.Rows.Count Then
                ' Only a change of the top selected row swaps the current cure. Column moves
                ' within the same row are ignored.
                If e.NewRange.r1 <> e.OldRange.r1 Then
                    Dim r As Row = fgCureParties.Rows(oldIndex)
                    If r IsNot Nothing Then
                        CaseCure = TryCast(r.UserData, Business.cCaseCure)
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub Me_ReadOnlyChanged(sender As Object, e As EventArgs) Handles Me.ReadOnlyChanged
        SetReadOnlyForControls()
    End Sub

    Public Sub fgCureParties_CellButtonClick(ByVal sender As Object, _
                                                ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCureParties.CellButtonClick
        'If the control is disposing or disposed then do nothing
        If fgCureParties.IsDisposed OrElse fgCureParties.Disposing Then
            Exit Sub
        End If

        'Check if the row index is greater than or equal to 0
        'This event fires when any row is clicked - including the fixed rows
        If e.Row >= 0 Then
            Dim oLien As Business.cCaseCure = Nothing
            oLien = TryCast(fgCureParties.Rows(e.Row).UserData, Business.cCaseCure)
            If oLien IsNot Nothing Then
                'work with the find party form
                Using frmFindParty As New frmSearchParty("")
                    If frmFindParty.ShowDialog() = DialogResult.OK Then
                        If frmFindParty.Party IsNot Nothing Then
                            oLien.PartyID = frmFindParty.Party.PartyID
                            oLien.Save()
                            CaseObject.RefreshCaseRedemptions()
                            RefreshfgRow(e.Row)
                        End If
                    End If
                End Using
            End If
        End If
    End Sub

    Public Sub fgCureParties_AfterEdit(ByVal sender As Object, _
                                     ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCureParties.AfterEdit
        Dim oLien As Business.cCaseCure = Nothing
        Dim r As Row = fgCureParties.Rows(e.Row)
        If r IsNot Nothing AndAlso r.UserData IsNot Nothing Then
            oLien = TryCast(r.UserData, Business.cCaseCure)
            If oLien IsNot Nothing Then
                'load the selected row into the control
                oLien.IntentToCureDate = FENRIZALib.Conversion.CDateFromObj(r.Item(eCureCol.IntentToCureDate))
                ' Only the EntityType column is given a ComboBox editor, so edits to other columns
                ' leave EntityType unchanged.
                Dim cb As ComboBox = TryCast(fgCureParties.Cols(e.Col).Editor, ComboBox)
                If cb IsNot Nothing Then
                    Dim ccode As Business.cLookup = TryCast(cb.SelectedItem, Business.cLookup)
                    If ccode IsNot Nothing Then oLien.EntityType = ccode.Code
                End If

                oLien.FundsReceived = CBool(r.Item(eCureCol.FundsReceived))
                oLien.Save()
            End If
        End If
    End Sub

    Public Sub tsMain_ToolClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMain.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "btnAddCure"
                    AddCureParty()
                Case "btnDeleteCure"
                    DeleteCureParty()
            End Select
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub
#End Region

#End Region


#Region "Cure Subs and Functions"

    Public Sub _CaseCure_PropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles _CaseCure.PropertyChanged
        If TypeOf sender Is Business.cCaseCure Then

            Select Case e.PropertyName
                ' Fields shown in the grid refresh the selected row. This assumes the selected row
                ' holds the current cure.
                Case "EntityType", "IntentToCureDate", "ITCFiledDate", "ITCFilingDeadline"
                    RefreshfgRow(fgCureParties.Row)
                ' These fields are saved as soon as they change, rather than waiting for the
                ' selection to move.
                Case "FundsReceived", "EstimatedPTFeeAmount", "CureAmountDue", "DateFiguresReceivedFromAttorney"
                    _CaseCure.Save()
            End Select
        End If
    End Sub

    Private Sub ucForeclusoreCure_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        SetSizing()
    End Sub

    Private Sub ucForeclusoreCure_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        SetSizing()
    End Sub

#End Region

End Class
