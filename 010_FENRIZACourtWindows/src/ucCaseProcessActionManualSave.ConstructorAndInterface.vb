' A user control edits a single case process action and takes a snapshot of its stored state when
' it is built. If the action has a warrant number, the snapshot covers every action with that
' warrant number; otherwise it covers only this action, and only if it is already saved.
' RestoreUnchangedCPA writes those snapshots back, including their charge links, and deletes the
' links listed in UnsavedCPACCs. SaveCaseCharges stamps the related charges with an action id,
' choosing a single-case or multi-case path. The parent case and the available action types are
' both derived from the collection that owns the bound object.
Imports FENRIZA.Core
Imports FENRIZA.Core.FENRIZAHelper
Imports C1.Win.C1FlexGrid.CellStyleEnum
Imports FENRIZA.Court.Business
Imports FENRIZALib

Imports FENRIZA.Court.Windows.CourtHearingHelper
Imports Court.CivilTraffic
Partial Public Class ucCaseProcessActionManualSave
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC


    Implements ICaseProcessAction

    ''' <summary>
    ''' Declaring these group boxes WithEvents lets Handles clauses in the class attach to their
    ''' events.
    ''' </summary>
    Private WithEvents ugbIssueInfo As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbExecuteInfo As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbBondInfo As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbRearrest As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbCharges As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbCases As Infragistics.Win.Misc.UltraGroupBox

    ''' <summary>
    ''' Shadows gives the interface name its own storage, separate from the Windows Forms control
    ''' Name.
    ''' </summary>
    Public Shadows Property Name As String Implements ICaseProcessAction.Name

    ''' <summary>
    ''' Interface visibility reads and writes the base Control.Visible directly.
    ''' </summary>
    Public Property VisibleState As Boolean Implements ICaseProcessAction.VisibleState
        Get
            Return MyBase.Visible
        End Get
        Set(value As Boolean)
            MyBase.Visible = value
        End Set
    End Property

    Public Sub BringToFrontCall() Implements ICaseProcessAction.BringToFrontCall
        Me.BringToFront()
    End Sub
    ''' <summary>
    ''' Auto docketing is switched off for the whole restore and switched back on at the end, so
    ''' every restore save below runs with it disabled.
    ''' </summary>
    Public Sub RestoreUnchangedCPA()
        Me.CaseProcessAction.EnableAutoDocket = False

        'Find the original data and restore the cpa back there.
        If Me.UnchangedCPAs IsNot Nothing AndAlso Me.UnchangedCPAs.Count > 0 Then
            ' Snapshot copies and ids are paired by index, so they are used only when both lists
            ' have the same length; otherwise this block leaves them untouched.
            If Me.UnchangedCpaIds IsNot Nothing AndAlso Me.UnchangedCpaIds.Count = Me.UnchangedCPAs.Count Then
                Dim index As Integer
                For index = 0 To Me.UnchangedCPAs.Count - 1
                    Dim restoreCPA As cCaseProcessAction = Nothing
                    ' The bound live action is overwritten in place so the control sees the
                    ' restored values. Every other action is loaded fresh by its id.
                    If Me.UnchangedCpaIds.Item(index) = Me.CaseProcessAction.CaseProcessActionID Then
                        restoreCPA = Me.CaseProcessAction
                    Else
                        restoreCPA = New cCaseProcessAction(CourtGlobal.Globals.Database, CourtGlobal.Globals)
                        restoreCPA.Load(Me.UnchangedCpaIds.Item(index))
                    End If
                    ' The suppress flag is set only around CopyTo, matching how the constructor
                    ' took the snapshot.
                    restoreCPA.SuppressDirtyButAllowFieldChangedCollectionToBeModified = True
                    Me.UnchangedCPAs.Item(index).CopyTo(restoreCPA, Nothing)
                    restoreCPA.SuppressDirtyButAllowFieldChangedCollectionToBeModified = False
                    ' Each restored action is saved on its own, once per snapshot entry.
                    restoreCPA.SaveSingleCaseCPA(True)
                    Me.UnchangedCPAs.Item(index).Dispose()
                    Me.UnchangedCPAs.Item(index) = Nothing
                    ' Only separately loaded actions are disposed; the bound live action stays
                    ' alive.
                    If restoreCPA.CaseProcessActionID <> Me.CaseProcessAction.CaseProcessActionID Then
                        restoreCPA.Dispose()
                        restoreCPA = Nothing
                    End If
                Next
                ' Clearing the lists and setting them to Nothing makes a second call skip this
                ' block.
                Me.UnchangedCPAs.Clear()
                Me.UnchangedCPAs = Nothing
                Me.UnchangedCpaIds.Clear()
                Me.UnchangedCpaIds = Nothing
            End If
        End If

        If Me.UnchangedCpaCaseCharges IsNot Nothing AndAlso Me.UnchangedCpaCaseCharges.Count > 0 Then
            If Me.UnchangedCpaCaseChargeIds IsNot Nothing AndAlso Me.UnchangedCpaCaseChargeIds.Count = Me.UnchangedCpaCaseCharges.Count Then
                ' Each charge link is reloaded by its recorded id, and the snapshot is copied over
                ' it before saving. Using disposes the loaded object on every pass.
                For index As Integer = 0 To Me.UnchangedCpaCaseCharges.Count - 1
                    Using cpac As New cCaseProcessActionCaseCharge(CourtGlobal.Globals.Database, CourtGlobal.Globals)
                        cpac.Load(Me.UnchangedCpaCaseChargeIds.Item(index))
                        cpac.SuppressDirtyButAllowFieldChangedCollectionToBeModified = True
                        Me.UnchangedCpaCaseCharges.Item(index).CopyTo(cpac, Nothing)
                        cpac.SuppressDirtyButAllowFieldChangedCollectionToBeModified = False
                        cpac.Save()
                        Me.UnchangedCpaCaseCharges.Item(index).Dispose()
                        Me.UnchangedCpaCaseCharges.Item(index) = Nothing
                    End Using
                Next
                Me.UnchangedCpaCaseCharges.Clear()
                Me.UnchangedCpaCaseCharges = Nothing
                Me.UnchangedCpaCaseChargeIds.Clear()
                Me.UnchangedCpaCaseChargeIds = Nothing
            End If

        End If

        'Remove any new CPACC elements
        If Me.UnsavedCPACCs IsNot Nothing AndAlso Me.UnsavedCPACCs.Count > 0 Then
            ' These links are not copied back from any snapshot; each one is deleted with
            ' Delete(True) and then disposed.
            For Each item As cCaseProcessActionCaseCharge In Me.UnsavedCPACCs
                item.Delete(True)
                item.Dispose()
            Next
            Me.UnsavedCPACCs.Clear()
            Me.UnsavedCPACCs = Nothing
        End If


        Me.CaseProcessAction.EnableAutoDocket = True
        ' The parent case refreshes its active-process flag after the restore; this step is
        ' skipped when the control is not inside a case's collection.
        If Me.ParentCase IsNot Nothing Then Me.ParentCase.SetActiveProcessFlag()
    End Sub


    Public Sub SaveCaseCharges() Implements ICaseProcessAction.SaveCaseCharges
        ' Both the global setting and the action type's EnableMultiCase must be True to take the
        ' multi-case path. If the type is Nothing, the single-case path runs. For example, with
        ' the setting on and EnableMultiCase False, the single-case path runs.
        If CourtGlobal.Globals.Settings.AllowMultiCaseActiveProcesses = True AndAlso CaseProcessAction.ProcessActionType IsNot Nothing AndAlso CaseProcessAction.ProcessActionType.EnableMultiCase = True Then
            SaveCaseCharges_MultiCase()
        Else
            SaveCaseCharges_SingleCase()
        End If
    End Sub
    ''' <summary>
    ''' Only charge-grid rows whose Related cell converts to True and whose UserData is a
    ''' cCaseCharge are stamped with this action's id and saved. Unchecked rows are left unchanged
    ''' rather than cleared.
    ''' </summary>
    Public Sub SaveCaseCharges_SingleCase()
        For Each oRow As C1.Win.C1FlexGrid.Row In fgCharges.Rows
            If FENRIZALib.Conversion.CBoolFromObj(oRow.Item("Related")) = True Then
                Dim cc As cCaseCharge = TryCast(oRow.UserData, cCaseCharge)
                If cc IsNot Nothing Then
                    cc.CaseProcessActionID = Me.CaseProcessAction.CaseProcessActionID
                    cc.Save()
                End If
            End If
        Next
    End Sub
    Public Sub SaveCaseCharges_MultiCase()

        ' Each cases-grid row carrying UserData is treated as a case.
        ' RetrieveRelatedCaseProcessActionForCase supplies that case's action, falling back to the
        ' bound action when the case is the bound action's own case.
        For Each row As C1.Win.C1FlexGrid.Row In fgCases.Rows
            If row.UserData IsNot Nothing Then
                Dim aCase As cCase = TryCast(row.UserData, cCase)
                Dim relatedCPA As cCaseProcessAction = RetrieveRelatedCaseProcessActionForCase(aCase.CaseID)
                If relatedCPA Is Nothing And aCase.CaseID = Me.CaseProcessAction.CaseID Then
                    relatedCPA = Me.CaseProcessAction
                End If
                'Go through each charge associated with the case.
                For Each charge As cCaseCharge In aCase.CaseCharges
                    Dim IsRelated As Boolean = False
                    If relatedCPA IsNot Nothing Then
                        ' A charge is saved only if the chosen action's link collection already
                        ' contains it, so charges in other cases are stamped with their own case's
                        ' action id.
                        IsRelated = relatedCPA.CaseProcessActionCaseCharges.ContainsCaseCharge(charge)
                    ElseIf aCase.CaseID = Me.CaseProcessAction.CaseID Then
                        IsRelated = Me.CaseProcessAction.CaseProcessActionCaseCharges.ContainsCaseCharge(charge)
                    End If

                    If IsRelated Then
                        'If we need to save it...
                        charge.CaseProcessActionID = relatedCPA.CaseProcessActionID
                        charge.Save()
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Dock is forwarded to the base control so the interface can set it.
    ''' </summary>
    Public Overrides Property Dock As System.Windows.Forms.DockStyle Implements ICaseProcessAction.Dock
        Get
            Return MyBase.Dock
        End Get
        Set(ByVal value As System.Windows.Forms.DockStyle)
            MyBase.Dock = value
        End Set
    End Property

    ''' <summary>
    ''' The parent case is the ParentItem of the collection that owns the bound object. The result
    ''' is Nothing if the object, the collection or the item is missing, and CType throws if the
    ''' item is not a cCase.
    ''' </summary>
    Public ReadOnly Property ParentCase() As cCase
        Get
            Dim palCase As cCase = Nothing

            If Me.ClassObject IsNot Nothing AndAlso Me.ClassObject.ParentCollection IsNot Nothing AndAlso Me.ClassObject.ParentCollection.ParentItem IsNot Nothing Then
                palCase = CType(Me.ClassObject.ParentCollection.ParentItem, cCase)
            End If

            Return palCase
        End Get
    End Property
    ''' <summary>
    ''' Types come from the parent case's court type, or from the global list when there is no
    ''' parent case. A parent case without a court type yields Nothing, not the global list.
    ''' </summary>
    Public ReadOnly Property ProcessActionTypes() As cProcessActionTypes
        Get
            Dim palcProcessActionTypes As cProcessActionTypes = Nothing

            If Me.ParentCase IsNot Nothing Then
                If Me.ParentCase.CourtType IsNot Nothing Then
                    palcProcessActionTypes = Me.ParentCase.CourtType.ProcessActionTypes
                End If
            Else
                palcProcessActionTypes = CourtGlobal.Globals.ProcessActionTypes
            End If

            Return palcProcessActionTypes
        End Get
    End Property

    Public Sub New(ByRef pcCaseProcessAction As cCaseProcessAction)
        MyBase.New(pcCaseProcessAction)

        ''This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        'If we have something, lets init a few things and dont let it override
        Dim oServerDate As DateTime = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime()
        ' Order and issue dates default to the database server's current time only when unset
        ' (MinValue), so dates already stored are kept.
        If pcCaseProcessAction.OrderDate = DateTime.MinValue Then pcCaseProcessAction.OrderDate = oServerDate

        If pcCaseProcessAction.IssueDate = DateTime.MinValue Then pcCaseProcessAction.IssueDate = oServerDate

        Me.SetupOrRefreshUI()
        Me.SetRequireEventInfo()

        ' None of the three date pickers can go beyond the server's current date and time.
        Me.ptgdbIssueDate.MaxDate = oServerDate
        Me.ptgdbOrderDate.MaxDate = oServerDate
        Me.ptgdbExecuteDate.MaxDate = oServerDate

        Dim oCPAIdsToClone As List(Of Int32) = Nothing
        ' A new, unsaved action with no warrant number gets no ids, so UnchangedCpaIds stays
        ' Nothing and UnchangedCPAs ends up empty. RestoreUnchangedCPA then skips the action
        ' restore.
        If String.IsNullOrEmpty(Me.CaseProcessAction.WarrantNumber) = False Then
            oCPAIdsToClone = CourtGlobal.Globals.GetCaseProcessActionIDsByWarrantNumber(Me.CaseProcessAction.WarrantNumber)
        ElseIf Me.CaseProcessAction.CaseProcessActionID > 0 Then
            oCPAIdsToClone = New List(Of Int32)
            oCPAIdsToClone.Add(Me.CaseProcessAction.CaseProcessActionID)
        End If

        If Me.UnchangedCPAs Is Nothing Then Me.UnchangedCPAs = New List(Of cCaseProcessAction)

        Dim oList As New List(Of cCaseProcessAction)

        If oCPAIdsToClone IsNot Nothing AndAlso oCPAIdsToClone.Count > 0 Then
            For Each oCPAid As Int32 In oCPAIdsToClone
                ' Each id is loaded into a fresh object, independent of the bound action.
                Dim oCPA As New cCaseProcessAction(CourtGlobal.Globals.Database, CourtGlobal.Globals)
                oCPA.Load(oCPAid)
                oList.Add(oCPA)
                oCPA = Nothing
            Next
            ' The id list is kept in load order, and oList follows the same order, so snapshot
            ' copies line up index by index with these ids.
            Me.UnchangedCpaIds = oCPAIdsToClone
        End If

        If Me.UnchangedCpaCaseCharges Is Nothing Then Me.UnchangedCpaCaseCharges = New List(Of cCaseProcessActionCaseCharge)
        If Me.UnchangedCpaCaseChargeIds Is Nothing Then Me.UnchangedCpaCaseChargeIds = New List(Of Int32)

        ' Every loaded action is copied into a new object kept as its snapshot. Its charge links
        ' are copied the same way, with their ids recorded in a parallel list for pairing during
        ' restore.
        For Each oCPA As cCaseProcessAction In oList
            Dim oCloneCPA As New cCaseProcessAction(CourtGlobal.Globals.Database, CourtGlobal.Globals)
            oCloneCPA.SuppressDirtyButAllowFieldChangedCollectionToBeModified = True
            oCPA.CopyTo(oCloneCPA, Nothing)
            oCloneCPA.SuppressDirtyButAllowFieldChangedCollectionToBeModified = False
            Me.UnchangedCPAs.Add(oCloneCPA)
            oCloneCPA = Nothing
            If oCPA.CaseProcessActionCaseCharges IsNot Nothing AndAlso oCPA.CaseProcessActionCaseCharges.Count > 0 Then
                For Each oCpac As cCaseProcessActionCaseCharge In oCPA.CaseProcessActionCaseCharges
                    Dim ocCpac As New cCaseProcessActionCaseCharge(CourtGlobal.Globals.Database, CourtGlobal.Globals)
                    ocCpac.SuppressDirtyButAllowFieldChangedCollectionToBeModified = True
                    oCpac.CopyTo(ocCpac, Nothing)
                    ocCpac.SuppressDirtyButAllowFieldChangedCollectionToBeModified = False
                    Me.UnchangedCpaCaseCharges.Add(ocCpac)
                    Me.UnchangedCpaCaseChargeIds.Add(oCpac.CaseProcessActionCaseChargeID)
                    ocCpac = Nothing
                Next
            End If
        Next

        ' The loaded originals are disposed; only the copies are kept.
        For Each oCPA As cCaseProcessAction In oList
            oCPA.Dispose()
        Next
        oList.Clear()
        oList = Nothing
    End Sub

    ''' <summary>
    ''' A change of action type rebuilds the UI, prefills the defaults and recomputes the required
    ''' fields, in that order. Changes to party and address ids are pushed into the matching combo
    ''' boxes.
    ''' </summary>
    Private Sub ClassObjectChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles MyBase.ClassValueChanged
        Select Case e.PropertyName
            Case "ProcessActionTypeID"
                Me.SetupOrRefreshUI()
                Me.PrepopulateDefaultFields()
                Me.SetRequireEventInfo()
            Case "IssuedToPartyID"
                Me.cboIssuedToParty.SelectedValue = Me.CaseProcessAction.IssuedToPartyID
            Case "IssuedToPartyAddressID"
                Me.cboIssuedToPartyAddressID.SelectedValue = Me.CaseProcessAction.IssuedToPartyAddressID
            Case "RequestedByPartyID"
                Me.cboRequestedByParty.SelectedValue = Me.CaseProcessAction.RequestedByPartyID
            Case "RequestedByAddressID"
                Me.cboRequestedByPartyAddress.SelectedValue = Me.CaseProcessAction.RequestedByAddressID
        End Select
    End Sub

    ''' <summary>
    ''' The bound object held by the base class, cast to a case process action.
    ''' </summary>
    Public ReadOnly Property CaseProcessAction As cCaseProcessAction Implements ICaseProcessAction.CaseProcessAction
        Get
            Return CType(_ClassObject, cCaseProcessAction)
        End Get
    End Property

    Public ReadOnly Property CaseParties As cCaseParties
        Get
            ' The parties come from the action's own parent case, filtered to exclude judges.
            Return CaseProcessAction.ParentCase.CaseParties.GetNonJudgeParties()
        End Get
    End Property


    ''' <summary>
    ''' Each control instance creates its own case bond object against the global database.
    ''' </summary>
    Private mcCaseBond As New cCaseBond(CourtGlobal.Database, CourtGlobal.Globals)

    Private _loadingChargeGrid As Boolean = False
    Private _loadingissueaddr As Boolean = False
    Private _loadingExecuteStatus As Boolean = False

    Public ReadOnly Property MultipleCasesListed As Boolean Implements ICaseProcessAction.MultipleCasesListed
        Get
            ' Returns True only for two or more cases; a count of 0 or 1 gives False.
            Return Me.CaseCount > 1
        End Get
    End Property
    Private Property CaseCount As Integer
        Get
            Return _caseCount
        End Get
        Set(value As Integer)
            _caseCount = value
        End Set
    End Property


    ''' <summary>
    ''' Snapshot copies of actions, index-aligned with UnchangedCpaIds.
    ''' </summary>
    Private Property UnchangedCPAs As List(Of cCaseProcessAction)
        Get
            Return _unchangedCPAs
        End Get
        Set(value As List(Of cCaseProcessAction))
            _unchangedCPAs = value
        End Set
    End Property

    Private Property UnchangedCpaIds As List(Of Int32)
        Get
            Return _unchangedCpaIds
        End Get
        Set(value As List(Of Int32))
            _unchangedCpaIds = value
        End Set
    End Property


    ''' <summary>
    ''' Snapshot copies of charge links, index-aligned with UnchangedCpaCaseChargeIds.
    ''' </summary>
    Private Property UnchangedCpaCaseCharges As List(Of cCaseProcessActionCaseCharge)
        Get
            Return _unchangedCpaCaseCharges
        End Get
        Set(value As List(Of cCaseProcessActionCaseCharge))
            _unchangedCpaCaseCharges = value
        End Set
    End Property

    Private Property UnchangedCpaCaseChargeIds As List(Of Int32)
        Get
            Return _unchangedCpaCaseChargeIds
        End Get
        Set(value As List(Of Int32))
            _unchangedCpaCaseChargeIds = value
        End Set
    End Property

    ''' <summary>
    ''' Charge links that RestoreUnchangedCPA deletes outright instead of restoring.
    ''' </summary>
    Private Property UnsavedCPACCs As List(Of cCaseProcessActionCaseCharge)
        Get
            Return _unsavedCPACCs
        End Get
        Set(value As List(Of cCaseProcessActionCaseCharge))
            _unsavedCPACCs = value
        End Set
    End Property
End Class
