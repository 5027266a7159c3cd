' Manages a case's bonds in a user control: it deletes the current bond, assigns unassigned bonds
' to the open case, saves bonds and passes read-only state on to child controls, plus two
' event-argument classes that each carry one bond. When assigning bonds, each chosen bond may
' first bring its linked case event into this case, then is tied to a charge (automatically or
' through a picker), merged into the case and added before the grid reloads. Deleting removes the
' bond from the new-bond list, raises CaseBondDeleted, then either reselects the first data row or
' disposes the detail control when no rows remain.
Imports System.Text
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1SpellChecker
Imports CourtGlobal
Imports FENRIZA.Court.Business

Partial Public Class ucBondManagement
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

    Public Enum eMode
        NotSet = 0
        BondEntry = 1
        InCase = 2
    End Enum

    Private Enum eColumn
        Fixed = 0
        CaseNumber = 1
        BondAmount = 2
        BondStatus = 3
        Charge = 4
        CaseBond = 5
        CaseBondID = 6
    End Enum

    Public Delegate Sub CaseBondDeletedEventHandler(ByVal sender As Object, ByVal e As CaseBondsDeletedEventArgs)
    Public Delegate Sub CaseBondsAddedEventHandler(ByVal sender As Object, ByVal e As CaseBondsAddedEventArgs)



    ''' <summary>
    ''' Does nothing without a current bond; with bShowConfirm the dialog defaults to No, so
    ''' pressing Enter keeps the bond.
    ''' </summary>
    Public Overloads Sub DeleteBond(ByVal bShowConfirm As Boolean)
        If CurrentCaseBond Is Nothing Then Exit Sub

        If bShowConfirm Then
            If MessageBox.Show("Are you sure you wish to delete this Bond?", "Delete Bond Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then Exit Sub
        End If

        RemoveFromNewBonds(CurrentCaseBond)

        RaiseEvent CaseBondDeleted(Me, New CaseBondsDeletedEventArgs(CurrentCaseBond))

        ' Setting Row to -1 first makes the next assignment a real change, so row-change handling
        ' runs even if the first data row was already selected.
        If fgCaseBonds.Rows.Count > fgCaseBonds.Rows.Fixed Then
            fgCaseBonds.Row = -1
            fgCaseBonds.Row = fgCaseBonds.Rows.Fixed
        Else
            ' With only fixed rows left there is no bond to show, so the detail control is
            ' released and the field cleared.
            _ucCaseBond.Dispose()
            _ucCaseBond = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Runs only for a saved case (CaseID above zero); shows a message and returns if no unassigned
    ''' bonds are found.
    ''' </summary>
    Private Sub ShowUnassignedBonds()
        Try
            If _Case Is Nothing OrElse _Case.CaseID <= 0 Then Exit Sub

            Dim CaseBonds As New cCaseBonds(Globals.Database, Globals)

            CaseBonds.LoadUnassignedBonds()

            Dim sbMsg As New StringBuilder

            If CaseBonds.Count() = 0 Then
                MessageBox.Show("There are no unassigned bonds.", "No Unassigned Bonds", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            Using frm As New frmSearchCaseBonds()
                frm.CaseBonds = CaseBonds
                ' ListBox selection mode lets the user pick several bonds in one dialog.
                frm.SelectionMode = Global.C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
                frm.Text = "Please select the bonds you wish to assign to this case."
                frm.AllowSearchCase = False
                If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    'We have to evaluate bonds one by one because of the charge selection dialog y/n
                    For Each CaseBond As cCaseBond In frm.SelectedBonds
                        'If a case event is already associated to this existing bond - it's part of a schedule - 
                        'we need to add this case event to the current case
                        If CaseBond.CaseEventID > 0 Then
                            Dim MyCaseEvent As New cCaseEvent(Database, Globals)
                            ' The event is moved only if it loads and the bond already has a
                            ' CaseID. The event is saved before the current case's event
                            ' collection.
                            If (MyCaseEvent.Load(CaseBond.CaseEventID) > 0) AndAlso CaseBond.CaseID > 0 Then
                                MyCaseEvent.CaseID = _Case.CaseID
                                _Case.CaseEvents.Add(MyCaseEvent)
                                MyCaseEvent.Save()
                                _Case.CaseEvents.Save()
                            End If
                        End If

                        ' Charge linking is required by the bond type but switched off when the
                        ' case's court type presentation hides charges.
                        Dim iCharges As Integer = 0
                        Dim bLinkCharges As Boolean = CaseBond.BondType.RequireChargeLink

                        'This is because the new interface may not yet be in use
                        If Not _Case.CourtType Is Nothing Then
                            If Not _Case.CourtType.CourtTypePresentation.Charges Then
                                bLinkCharges = False
                            End If
                        End If

                        If bLinkCharges Then
                            If Not CaseBond.CaseCharge Is Nothing Then
                                ' ContainsCharge counts the case charges matching the bond
                                ' charge's CurrentPhaseStatuteID; iCharges stays 0 when the bond
                                ' has no charge.
                                iCharges = _Case.CaseCharges.ContainsCharge(CaseBond.CaseCharge.CurrentPhaseStatuteID)
                            End If
                            ' Only an exact count of 1 links automatically; 0 or 2 matches, for
                            ' example, fall through to the charge picker sorted by CaseChargeID.
                            If iCharges = 1 Then
                                CaseBond.MergeWithExistingCase(_Case, _Case.CaseCharges.GetChargeByInitialStatuteID(CaseBond.CaseCharge.CurrentPhaseStatuteID).CaseChargeID)
                            Else
                                ' bChargePicked records only that the picker returned OK; OK with
                                ' nothing selected still adds the bond, just without a merge.
                                Dim bChargePicked As Boolean = False
                                Dim lstCharges As List(Of cCaseCharge) = _Case.CaseCharges.OrderBy(Function(x As cCaseCharge) x.CaseChargeID).ToList()
                                Using frmChargeSelect As New frmSearchCaseCharges(lstCharges)
                                    frmChargeSelect.Text = String.Format("Please choose the charge to which bond# {0} (${1}) should be associated.", CaseBond.BondNumber, Format(CaseBond.BondAmount, "N"))
                                    frmChargeSelect.SelectionMode = frmSearchCaseCharges.eSelectionMode.Single
                                    frmChargeSelect.AllowSearchCase = False
                                    If frmChargeSelect.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                                        bChargePicked = True
                                        If frmChargeSelect.SelectedCharges.Count > 0 Then
                                            CaseBond.MergeWithExistingCase(_Case, frmChargeSelect.SelectedCharges(0).CaseChargeID)
                                        End If
                                    End If
                                    lstCharges.Clear()
                                End Using
                                ' Cancelling the picker skips this bond entirely, since Continue
                                ' For bypasses AddCaseBond.
                                If Not bChargePicked Then
                                    MessageBox.Show("This bond will be skipped", "Skipping Bond", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    Continue For
                                End If
                            End If
                        Else
                            ' Bonds needing no charge link are merged with charge ID 0.
                            CaseBond.MergeWithExistingCase(_Case, 0)
                        End If

                        Me.AddCaseBond(CaseBond)
                    Next

                    ' After all bonds are handled the grid reloads once and the last row is
                    ' selected, using the same -1 step to force a row change.
                    LoadFG()
                    fgCaseBonds.Row = -1
                    fgCaseBonds.Row = fgCaseBonds.Rows.Count - 1
                End If
            End Using
        Catch ex As Exception
            ' Any failure is rethrown with the case's text and ID in the message and the original
            ' exception kept as inner exception.
            Throw New ApplicationException("Unable to Show Unassigned Bonds For Case " & _Case.ToString() & " (ID: " & CStr(_Case.ID) & "): " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Returns True only when a bond in NewCaseBonds has this exact number and its NewBond flag
    ''' set; a matching number alone is not enough.
    ''' </summary>
    Public Function NewBondsContainsBondNumber(ByVal pBondNumber As String) As Boolean
        For Each oCaseBond As cCaseBond In NewCaseBonds
            If oCaseBond.BondNumber = pBondNumber AndAlso oCaseBond.NewBond = True Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Bonds whose status is the same object returned for NOTREADYTOPOST are left unsaved, since
    ''' IsNot compares references; the base class result is returned.
    ''' </summary>
    Public Overrides Function Save() As Integer
        For Each cb As cCaseBond In CaseBonds
            If cb.CurrentBondStatus IsNot Globals.BondStatuses.GetByBondStatus("NOTREADYTOPOST") Then
                cb.Save()
            End If
        Next
        Return MyBase.Save()
    End Function
    ''' <summary>
    ''' Setting the value pushes it to the toolbar, both grids and, when present, the detail control
    ''' and its toolbar.
    ''' </summary>
    Public Overrides Property [ReadOnly] As Boolean
        Get
            Return MyBase.[ReadOnly]
        End Get
        Set(value As Boolean)
            MyBase.[ReadOnly] = value
            utmMain.Enabled = Not value
            fgCaseBonds.AllowEditing = Not value
            fgRelatedCaseBonds.AllowEditing = Not value
            If _ucCaseBond IsNot Nothing Then
                _ucCaseBond.[ReadOnly] = value
                _ucCaseBond.utmMain.Enabled = Not value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Only the toolbar follows ReadOnly here; grid editing is set by the ReadOnly setter.
    ''' </summary>
    Public Sub SetToolPermissions()
        utmMain.Enabled = Not [ReadOnly]
    End Sub

    ''' <summary>
    ''' Re-applies toolbar enablement whenever the read-only state changes.
    ''' </summary>
    Private Sub ucBondManagement_ReadOnlyChanged(sender As Object, e As EventArgs)
        SetToolPermissions()
    End Sub
End Class

''' <summary>
''' Carries the one bond that was added to listeners of the add event.
''' </summary>
Public Class CaseBondsAddedEventArgs
    Inherits EventArgs

    Private _AddedCaseBond As cCaseBond = Nothing

    Public Sub New(ByVal pcCaseBond As cCaseBond)
        _AddedCaseBond = pcCaseBond
    End Sub

    Public ReadOnly Property AddedCaseBond() As cCaseBond
        Get
            Return _AddedCaseBond
        End Get
    End Property
End Class

''' <summary>
''' Carries the one bond removed, as raised by DeleteBond before the grid selection changes.
''' </summary>
Public Class CaseBondsDeletedEventArgs
    Inherits EventArgs

    Private _DeletedCaseBond As cCaseBond = Nothing

    Public Sub New(ByVal pcCaseBond As cCaseBond)
        _DeletedCaseBond = pcCaseBond
    End Sub

    Public ReadOnly Property DeletedCaseBond() As cCaseBond
        Get
            Return _DeletedCaseBond
        End Get
    End Property
End Class
