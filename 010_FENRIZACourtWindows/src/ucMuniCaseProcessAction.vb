' Provides the editor control for one case process action, which the base single-item control
' holds as its class object and which this code reads through CaseProcessAction. The constructor
' defaults the order and issue dates to the database clock and lays out the charge and event
' panels. Load then builds the print menu, applies type-based defaults, links the case's first
' charge and sets whether the warrant number can be typed. Choosing a party rebuilds that party's
' address combo, with _loadingissueaddr stopping the rebinding from writing a value back. Printing
' runs from the toolbar: report items go through PrintReport, and the process action item saves
' first, then links the charge, then prints. The shared PrintDocument resumes or discards a report
' save header already tied to the action's auto docket entry.
Imports FENRIZA.DradaNo
Imports CourtConstants
Imports FENRIZALib
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Shared.WinForms


Imports System.ComponentModel
Imports FENRIZA.GalsaLix
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports System.Text

<ToolboxItem(False)>
Partial Public Class ucMuniCaseProcessAction
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC
    Implements ICaseProcessAction

    ''' <summary>
    ''' Cache behind AutoCaseDocket. It stays Nothing until first read and is set back to Nothing
    ''' when the lookup returns a docket that was never saved, so the next read repeats the lookup.
    ''' </summary>
    Private mcAutoDocketCaseDocket As cCaseDocket = Nothing
    ''' <summary>
    ''' Created with the control. The Disposed handler disposes it only when it is not attached to a
    ''' collection.
    ''' </summary>
    Private mcCaseBond As cCaseBond = New cCaseBond(CourtGlobal.Database, CourtGlobal.Globals)
    Private _loadingChargeGrid As Boolean = False
    ''' <summary>
    ''' Set for the whole time either address combo is being rebuilt and rebound. Both
    ''' SelectedValueChanged handlers check it, so a selection made while the list is being refilled
    ''' never reaches the process action.
    ''' </summary>
    Private _loadingissueaddr As Boolean = False
    ''' <summary>
    ''' When True, SetDefaultProcessActionValues and the type-change handler do nothing.
    ''' </summary>
    Private _Loading As Boolean = False

    ''' <summary>
    ''' Always False, because this control shows a single process action rather than a list of
    ''' cases.
    ''' </summary>
    Public ReadOnly Property MultipleCasesListed As Boolean Implements ICaseProcessAction.MultipleCasesListed
        Get
            Return False
        End Get
    End Property

    Public Property Name As String Implements ICaseProcessAction.Name


    ''' <summary>
    ''' Maps the interface's visibility onto the control's own Visible property.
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
        MyBase.BringToFront()
    End Sub

    ''' <summary>
    ''' Links the case charge whose charge count is 1 to this action by stamping the action's ID on
    ''' it and saving it. When the case has no such charge, nothing changes. toolClick calls this
    ''' right after saving the action, so the stamped ID is the saved one.
    ''' </summary>
    Public Sub SaveCaseCharges() Implements ICaseProcessAction.SaveCaseCharges
        If (CaseProcessAction IsNot Nothing) AndAlso (CaseProcessAction.ParentCase IsNot Nothing) AndAlso (CaseProcessAction.ParentCase.CaseCharges IsNot Nothing) Then
            Dim pcAllCaseCharges As cCaseCharges = CaseProcessAction.ParentCase.CaseCharges
            If pcAllCaseCharges.Count > 0 AndAlso pcAllCaseCharges.GetByChargeCount(1) IsNot Nothing Then
                Dim pcCaseCharge As cCaseCharge = pcAllCaseCharges.GetByChargeCount(1)
                pcCaseCharge.CaseProcessActionID = CaseProcessAction.CaseProcessActionID
                pcCaseCharge.Save()
            End If
        End If
    End Sub

    Public Overrides Property Dock() As System.Windows.Forms.DockStyle Implements ICaseProcessAction.Dock
        Get
            Return MyBase.Dock
        End Get
        Set(value As System.Windows.Forms.DockStyle)
            MyBase.Dock = value
        End Set
    End Property

    ''' <summary>
    ''' Walks from the class object to its parent collection and then to that collection's parent
    ''' item. The result is Nothing when the action is not held in a collection or the collection
    ''' has no parent item.
    ''' </summary>
    Public ReadOnly Property ParentCase() As cCase
        Get
            Dim pcCase As cCase = Nothing
            If ClassObject IsNot Nothing AndAlso ClassObject.ParentCollection IsNot Nothing AndAlso ClassObject.ParentCollection.ParentItem IsNot Nothing Then
                pcCase = ClassObject.ParentCollection.ParentItem
            End If
            Return pcCase
        End Get
    End Property

    ''' <summary>
    ''' With a parent case, the list comes from the case's court type, or is Nothing when the case
    ''' has no court type. Without a parent case, the global list is used.
    ''' </summary>
    Public ReadOnly Property ProcessActionTypes As cProcessActionTypes
        Get
            Dim pcProcessActionTypes As cProcessActionTypes = Nothing
            If ParentCase IsNot Nothing Then
                If ParentCase.CourtType IsNot Nothing Then
                    pcProcessActionTypes = ParentCase.CourtType.ProcessActionTypes
                End If
            Else
                pcProcessActionTypes = Globals.ProcessActionTypes
            End If
            Return pcProcessActionTypes
        End Get
    End Property

    ''' <summary>
    ''' Creates the control for the given process action.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByRef pcCaseProcessAction As cCaseProcessAction)
        ' The action handed to the base becomes _ClassObject, which is what CaseProcessAction
        ' casts back, so every later member works on this same object.
        MyBase.New(pcCaseProcessAction)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim pdtCurDateTime As DateTime = DataLayer.DataBase.GetCurrentDateTime()
        ' Date.MinValue marks a date that was never set. Only such dates get the current database
        ' time, so existing dates are kept.
        If pcCaseProcessAction.OrderDate = Date.MinValue Then pcCaseProcessAction.OrderDate = pdtCurDateTime
        If pcCaseProcessAction.IssueDate = Date.MinValue Then pcCaseProcessAction.IssueDate = pdtCurDateTime

        ' Both routines touch designer controls, so they must run after InitializeComponent.
        SetChargeInfo()
        SetRequireEventInfo()


        ' All three pickers are capped at the time the control was built, so no date later than
        ' that moment can be chosen.
        ptgdbIssueDate.MaxDate = pdtCurDateTime
        ptgdbOrderDate.MaxDate = pdtCurDateTime
        ptgdbExecuteDate.MaxDate = pdtCurDateTime

        _toolstripHandler = AddressOf Me.toolClick

    End Sub

    ''' <summary>
    ''' Only a change of process action type matters here, because the type decides whether the
    ''' case-event link is shown. The charge panel is refreshed in the same step.
    ''' </summary>
    Private Sub ClassObjectChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles MyBase.ClassValueChanged
        Dim sPropName As String = e.PropertyName
        Select Case sPropName
            Case "ProcessActionTypeID"
                SetRequireEventInfo()
                SetChargeInfo()
        End Select
    End Sub

    Public ReadOnly Property CaseProcessAction() As cCaseProcessAction Implements ICaseProcessAction.CaseProcessAction
        Get
            ' DirectCast throws an InvalidCastException if the base holds an object of any other
            ' type.
            Return DirectCast(_ClassObject, cCaseProcessAction)
        End Get
    End Property

    Public ReadOnly Property CaseParties As cCaseParties
        Get
            Return CaseProcessAction.ParentCase.CaseParties.GetNonJudgeParties
        End Get
    End Property

    ''' <summary>
    ''' Looks up the case's auto docket for this action only once, then caches it. A result whose
    ''' CaseDocketID is 0 counts as no docket: it is disposed and Nothing is returned.
    ''' </summary>
    Private ReadOnly Property AutoCaseDocket() As cCaseDocket
        Get
            If mcAutoDocketCaseDocket Is Nothing Then
                mcAutoDocketCaseDocket = CaseProcessAction.ParentCase.CaseDockets.FindAutoDocket(CType(CaseProcessAction, FENRIZABaseClassItem))
                If mcAutoDocketCaseDocket.CaseDocketID = 0 Then
                    mcAutoDocketCaseDocket.Dispose()
                    mcAutoDocketCaseDocket = Nothing
                End If
            End If
            Return mcAutoDocketCaseDocket
        End Get
    End Property

    ''' <summary>
    ''' Always returns 0.
    ''' </summary>
    Public Function GetCaseChargesCount() As Integer Implements ICaseProcessAction.GetCaseChargesCount
        Return 0
    End Function

    ''' <summary>
    ''' Runs only when the case's court type presents charges. If the action has no linked charges,
    ''' it links charge number 1. It then fills any blank reason code, zero bond amount or blank
    ''' release options with computed defaults and mirrors them into the controls. If the action
    ''' already has linked charges, the routine exits before this default-filling step.
    ''' </summary>
    Public Sub SetCharges() Implements ICaseProcessAction.SetCharges
        If CaseProcessAction.ParentCaseProcessActions.ParentCase.CourtType.CourtTypePresentation.Charges Then

            If CaseProcessAction IsNot Nothing AndAlso CaseProcessAction.ParentCase IsNot Nothing AndAlso CaseProcessAction.ParentCase.CaseCharges IsNot Nothing Then
                Dim pcAllCaseCharges As cCaseCharges = CaseProcessAction.ParentCase.CaseCharges
                If CaseProcessAction.CaseProcessActionCaseCharges IsNot Nothing AndAlso CaseProcessAction.CaseProcessActionCaseCharges.Count > 0 Then
                    ' Leaving here also skips the reason code, bond and release option defaults
                    ' below, so an action with linked charges keeps its values untouched.
                    Exit Sub
                ElseIf pcAllCaseCharges.Count > 0 AndAlso pcAllCaseCharges.GetByChargeCount(1) IsNot Nothing Then
                    Dim pcCaseCharge As cCaseCharge = pcAllCaseCharges.GetByChargeCount(1)
                    'get the first charge only.
                    CaseProcessAction.AddCPACaseCharge(pcCaseCharge)
                End If
            End If


            If CaseProcessAction.ProcessActionReasonCode.Trim.Length = 0 Then
                CaseProcessAction.ProcessActionReasonCode = CaseProcessAction.Parse()
            End If

            txtProcessActionReasonCode.Text = CaseProcessAction.ProcessActionReasonCode
            ' If SetBondAmount is 0 and GetMinBondAmount returns 500, both the action and the text
            ' box get 500. A non-zero amount such as 250 is left alone.
            If CaseProcessAction.SetBondAmount = 0D Then CaseProcessAction.SetBondAmount = CaseProcessAction.GetMinBondAmount()
            ptgtxtBondAmount.Text = CaseProcessAction.SetBondAmount

            If CaseProcessAction.ReleaseOptions.Trim.Length = 0 Then CaseProcessAction.ReleaseOptions = CaseProcessAction.GetDefaultBondReleaseOptions()
            luReleaseOptions.SelectedText = CaseProcessAction.ReleaseOptions
            ' Only an action that already has a database ID is saved here. A new action is not
            ' written by this routine.
            If CaseProcessAction.CaseProcessActionID > 0 Then
                CaseProcessAction.Save()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does its work only when the action's parent item is a case. It shows the charges group when
    ''' the court type presents charges. The label gets the current-phase statute description of
    ''' charge number 1, or empty text when that charge is missing.
    ''' </summary>
    Private Sub SetChargeInfo()
        If CaseProcessAction.ParentCollection IsNot Nothing AndAlso TypeOf CaseProcessAction.ParentCollection.ParentItem Is cCase Then
            Dim pcCase As cCase = CType(CaseProcessAction.ParentCollection.ParentItem, cCase)
            If pcCase.CourtType.CourtTypePresentation.Charges = True Then
                ugbCharges.Visible = True
                If pcCase.CaseCharges.Count > 0 AndAlso pcCase.CaseCharges.GetByChargeCount(1) IsNot Nothing Then
                    lblCharge.Text = pcCase.CaseCharges.GetByChargeCount(1).CurrentPhaseStatuteDescription
                Else
                    lblCharge.Text = ""
                End If
            Else
                ugbCharges.Visible = False
            End If
        End If
        ' Invalidate followed by Update repaints the group at once, and this runs even when the
        ' parent item is not a case.
        ugbCharges.Invalidate()
        ugbCharges.Update()
    End Sub

    ''' <summary>
    ''' The event link is shown only when all three conditions hold: the type ID is positive, the
    ''' type is in the global list, and that type requires a case event. Each of the other three
    ''' branches hides the link and restores the taller notes box.
    ''' </summary>
    Private Sub SetRequireEventInfo()
        ' need to set the require case event
        If CaseProcessAction IsNot Nothing AndAlso CaseProcessAction.ProcessActionTypeID > 0 Then
            ' The Contains check keeps the indexer on the next line from being reached with an
            ' unknown ID.
            If Globals.ProcessActionTypes.Contains(CaseProcessAction.ProcessActionTypeID) Then
                If Globals.ProcessActionTypes(CaseProcessAction.ProcessActionTypeID).RequireCaseEvent Then
                    lblCaseEvent.Visible = True
                    ' With an event already chosen, the label shows that event. Otherwise it shows
                    ' a prompt, and clicking the label opens the event picker in
                    ' lblCaseEvent_Click.
                    If CaseProcessAction.CaseEventID > 0 Then
                        lblCaseEvent.Text = CaseProcessAction.CaseEvent.ToString()
                    Else
                        lblCaseEvent.Text = "Click here to choose an associated event"
                    End If
                    ' The notes box is shortened to 68 when the event link shows and set to 87
                    ' when it is hidden, including for a type that needs no event.
                    txtIssuanceNotes.Height = 68
                    ugbIssueInfo.Invalidate()
                    ugbIssueInfo.Update()
                Else
                    lblCaseEvent.Visible = False
                    txtIssuanceNotes.Height = 87
                    ugbIssueInfo.Invalidate()
                    ugbIssueInfo.Update()
                End If
            Else
                lblCaseEvent.Visible = False
                txtIssuanceNotes.Height = 87
                ugbIssueInfo.Invalidate()
                ugbIssueInfo.Update()
            End If
        Else
            lblCaseEvent.Visible = False
            txtIssuanceNotes.Height = 87
            ugbIssueInfo.Invalidate()
            ugbIssueInfo.Update()
        End If
    End Sub

    ''' <summary>
    ''' Does nothing, and IsCaseInList always answers False, because this control lists no cases.
    ''' </summary>
    Public Sub LoadCases(Optional id As List(Of Integer) = Nothing) Implements ICaseProcessAction.LoadCases

    End Sub

    Public Function IsCaseInList(id As Integer) As Boolean Implements ICaseProcessAction.IsCaseInList
        Return False
    End Function

#Region "Combo Box Handling"

#Region "Dispose"

    ''' <summary>
    ''' A case bond that belongs to a collection is left for its owner to dispose. The cached docket
    ''' reference is dropped without disposing it.
    ''' </summary>
    Private Sub ucMuniCaseProcessAction_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed

        If mcCaseBond IsNot Nothing AndAlso mcCaseBond.ParentCollection Is Nothing Then
            mcCaseBond.Dispose()
        End If
        mcCaseBond = Nothing
        mcAutoDocketCaseDocket = Nothing

    End Sub

#End Region

#Region "IssuedByParty"

    ''' <summary>
    ''' Rebuilds the issued-to address list for the party now selected.
    ''' </summary>
    Private Sub cboIssuedToParty_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboIssuedToParty.SelectedIndexChanged
        Dim lPartyID As Integer = Conversion.CIntFromObj(cboIssuedToParty.SelectedValue)
        PopulatecboPartyAddressID(lPartyID)
    End Sub

    ''' <summary>
    ''' Binds a blank entry with value 0, then one single-line entry for each address of the party.
    ''' It then selects the stored IssuedToPartyAddressID if that address belongs to the party, or 0
    ''' if not. Example: a party with addresses 11 and 12 and a stored 12 selects 12. A stored 99
    ''' selects the blank entry, and 99 stays on the action, because a selection of 0 is never
    ''' written back.
    ''' </summary>
    Private Sub PopulatecboPartyAddressID(partyID As Integer)
        Try
            _loadingissueaddr = True

            Dim alItems As New List(Of cComboItem)
            Dim pcItem As cComboItem = Nothing
            ' The blank entry gives the combo a target when SelectedValue is set to 0 and lets the
            ' user choose no address.
            alItems.Add(New cComboItem("", 0))

            Dim pcParty As New cParty(CourtGlobal.Database, CourtGlobal.Globals)

            ' With no party selected, the party is never loaded and only the blank entry is bound.
            If partyID > 0 Then
                pcParty.Load(partyID)
                Dim fenrizaNewDropDownWidth As Integer = 0
                For Each pcPartyAddress As cPartyAddress In pcParty.PartyAddresses
                    Dim mailingAddress As String = pcPartyAddress.DisplayAddress
                    ' Line breaks are turned into spaces so a multi-line address fits one combo
                    ' row. For "A" CR LF "B", the first Replace gives "A" CR space "B" and the
                    ' vbCr Replace then gives "A  B" with two spaces.
                    mailingAddress = mailingAddress.Replace(vbLf, " ")
                    mailingAddress = mailingAddress.Replace(vbCrLf, " ")
                    mailingAddress = mailingAddress.Replace(vbCr, " ")
                    mailingAddress = mailingAddress.Replace(vbLf, " ")
                    ' Each address is measured in pixels using the combo's own font. The drop-down
                    ' is widened to the widest one, but only when at least one address was
                    ' measured.
                    Dim fenrizaTextLength As Integer = TextRenderer.MeasureText(mailingAddress, cboIssuedToPartyAddressID.Font).Width
                    If fenrizaTextLength > fenrizaNewDropDownWidth Then fenrizaNewDropDownWidth = fenrizaTextLength
                    pcItem = New cComboItem(mailingAddress, pcPartyAddress.PartyAddressID)
                    alItems.Add(pcItem)
                Next
                If fenrizaNewDropDownWidth > 0 Then cboIssuedToPartyAddressID.DropDownWidth = fenrizaNewDropDownWidth
            End If

            With cboIssuedToPartyAddressID
                .DisplayMember = "Display"
                .ValueMember = "Value"
                ' Assigning DataSource can raise SelectedValueChanged. The flag set above keeps
                ' that from overwriting the stored address.
                .DataSource = alItems
            End With

            If partyID > 0 AndAlso CaseProcessAction.ParentCase IsNot Nothing AndAlso pcParty IsNot Nothing Then
                If pcParty.PartyAddresses.GetByPartyAddressID(CaseProcessAction.IssuedToPartyAddressID) IsNot Nothing Then
                    cboIssuedToPartyAddressID.SelectedValue = CaseProcessAction.IssuedToPartyAddressID
                Else
                    cboIssuedToPartyAddressID.SelectedValue = 0
                End If
            End If
            ' Copies a positive combo selection back only when the stored address is 0 or does not
            ' belong to the party.
            If CaseProcessAction.IssuedToPartyAddressID = 0 OrElse pcParty.PartyAddresses.Contains(CaseProcessAction.IssuedToPartyAddressID) = False Then
                If Conversion.CIntFromObj(cboIssuedToPartyAddressID.SelectedValue) > 0 Then
                    CaseProcessAction.IssuedToPartyAddressID = Conversion.CIntFromObj(cboIssuedToPartyAddressID.SelectedValue)
                End If
            End If

        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        Finally
            ' Cleared in Finally, so a failure while loading cannot leave the address combos
            ' ignoring user changes.
            _loadingissueaddr = False
        End Try
    End Sub

    ''' <summary>
    ''' Stores the user's pick as IssuedToPartyAddressID. Despite its name, the local variable holds
    ''' an address ID.
    ''' </summary>
    Private Sub cboPartyAddressID_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles cboIssuedToPartyAddressID.SelectedValueChanged
        If Not _loadingissueaddr Then
            Dim lPartyID As Integer = Conversion.CIntFromObj(cboIssuedToPartyAddressID.SelectedValue)
            CaseProcessAction.IssuedToPartyAddressID = lPartyID
        End If
    End Sub

#End Region

#Region "RequestedByParty"

    ''' <summary>
    ''' Rebuilds the requested-by address list for the party now selected.
    ''' </summary>
    Private Sub cboRequestedByParty_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboRequestedByParty.SelectedIndexChanged
        Dim lPartyID As Integer = Conversion.CIntFromObj(cboRequestedByParty.SelectedValue)

        PopulateRequestingPartyAddressID(lPartyID)

    End Sub

    ''' <summary>
    ''' Works the same way as PopulatecboPartyAddressID, but for RequestedByAddressID and the
    ''' requested-by combo. It shares the same _loadingissueaddr flag.
    ''' </summary>
    Private Sub PopulateRequestingPartyAddressID(partyID As Integer)
        Try
            _loadingissueaddr = True
            Dim alItems As New List(Of cComboItem)
            Dim pcItem As cComboItem = Nothing
            alItems.Add(New cComboItem("", 0))

            Dim pcRqstParty As New cParty(CourtGlobal.Database, CourtGlobal.Globals)

            If partyID > 0 Then
                pcRqstParty.Load(partyID)
                Dim fenrizaNewDropDownWidth As Integer = 0
                For Each pcPartyAddress As cPartyAddress In pcRqstParty.PartyAddresses
                    Dim mailingAddress As String = pcPartyAddress.DisplayAddress
                    mailingAddress = mailingAddress.Replace(vbLf, " ")
                    mailingAddress = mailingAddress.Replace(vbCrLf, " ")
                    mailingAddress = mailingAddress.Replace(vbCr, " ")
                    mailingAddress = mailingAddress.Replace(vbLf, " ")
                    Dim fenrizaTextLength As Integer = TextRenderer.MeasureText(mailingAddress, cboRequestedByPartyAddress.Font).Width
                    If fenrizaTextLength > fenrizaNewDropDownWidth Then fenrizaNewDropDownWidth = fenrizaTextLength
                    pcItem = New cComboItem(mailingAddress, pcPartyAddress.PartyAddressID)
                    alItems.Add(pcItem)

                Next
                If fenrizaNewDropDownWidth > 0 Then cboRequestedByPartyAddress.DropDownWidth = fenrizaNewDropDownWidth
            End If

            With cboRequestedByPartyAddress
                .DisplayMember = "Display"
                .ValueMember = "Value"
                .DataSource = alItems
            End With


            ' The stored address is selected only when it belongs to the loaded party. Otherwise
            ' the blank entry is selected.
            If partyID > 0 AndAlso CaseProcessAction.ParentCase IsNot Nothing Then
                If pcRqstParty.PartyAddresses.GetByPartyAddressID(CaseProcessAction.RequestedByAddressID) Is Nothing Then
                    cboRequestedByPartyAddress.SelectedValue = 0
                Else
                    cboRequestedByPartyAddress.SelectedValue = CaseProcessAction.RequestedByAddressID
                End If
            End If
            ' Here the test is on RequestedByPartyID being 0, or on the stored address not being
            ' among the party's addresses. A positive combo selection is then copied to
            ' RequestedByAddressID.
            If CaseProcessAction.RequestedByPartyID = 0 OrElse pcRqstParty.PartyAddresses.Contains(CaseProcessAction.RequestedByAddressID) = False Then
                If Conversion.CIntFromObj(cboRequestedByPartyAddress.SelectedValue) > 0 Then CaseProcessAction.RequestedByAddressID = Conversion.CIntFromObj(cboRequestedByPartyAddress.SelectedValue)
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        Finally
            _loadingissueaddr = False
        End Try
    End Sub

    ''' <summary>
    ''' Stores the user's pick as RequestedByAddressID, except while the list is being rebuilt.
    ''' </summary>
    Private Sub cboRequestedByPartyAddress_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles cboRequestedByPartyAddress.SelectedValueChanged
        If Not _loadingissueaddr Then
            Dim lPartyID As Integer = Conversion.CIntFromObj(cboRequestedByPartyAddress.SelectedValue)
            CaseProcessAction.RequestedByAddressID = lPartyID
        End If
    End Sub


#End Region

#End Region


    ''' <summary>
    ''' Builds the report menu for "CaseProcessActions" and applies the type defaults. It then
    ''' repopulates both party combos, links the first charge and fills blanks, and sets whether the
    ''' warrant number can be edited. Any exception is shown to the user, and the remaining steps
    ''' are skipped.
    ''' </summary>
    Private Sub ucMuniCaseProcessAction_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            PopulateFormsOnToolbar(ToolStrip1, "CaseProcessActions", Print, AddressOf toolClick, 0)
            SetDefaultProcessActionValues()
            cboIssuedToParty.Repopulate()
            cboRequestedByParty.Repopulate()
            SetCharges()
            CheckToDisableWarrantNumber()
            ' The originating case label appears only when that number is not blank after
            ' trimming.
            If CaseProcessAction IsNot Nothing AndAlso CaseProcessAction.OriginatingCaseNumber.Trim <> "" Then
                lblOrigCaseNum.Visible = True
                lblOrigCaseNum.Text = "Originating Case #: " & CaseProcessAction.OriginatingCaseNumber
            Else
                lblOrigCaseNum.Visible = False
            End If

        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Calls the action's own SetDefaultValues. For an unsaved action (ID 0 or less), it also
    ''' overwrites the reason code, bond amount and release options with computed values, even when
    ''' they are not blank. Because this also runs on a type change, a new action's values follow
    ''' its current type, while a saved action keeps its own.
    ''' </summary>
    Private Sub SetDefaultProcessActionValues()
        If Not _Loading AndAlso CaseProcessAction IsNot Nothing Then
            CaseProcessAction.SetDefaultValues()
            If CaseProcessAction.CaseProcessActionID <= 0 Then
                CaseProcessAction.ProcessActionReasonCode = CaseProcessAction.Parse
                CaseProcessAction.SetBondAmount = CaseProcessAction.GetMinBondAmount()
                CaseProcessAction.ReleaseOptions = CaseProcessAction.GetDefaultBondReleaseOptions()
            End If
            txtProcessActionReasonCode.Text = CaseProcessAction.ProcessActionReasonCode
            ptgtxtBondAmount.Text = CaseProcessAction.SetBondAmount
            luReleaseOptions.SelectedText = CaseProcessAction.ReleaseOptions
        End If
    End Sub

    ''' <summary>
    ''' Starts from enabled, so changing the type can switch the box back on. The box is disabled
    ''' only when the type and the court type are both set and the action reports that it uses a
    ''' sequence number.
    ''' </summary>
    Private Sub CheckToDisableWarrantNumber()
        txtWarrantNumber.Enabled = True
        If CaseProcessAction IsNot Nothing AndAlso
           CaseProcessAction.ParentCase IsNot Nothing AndAlso
           CaseProcessAction.ProcessActionTypeID > 0 AndAlso CaseProcessAction.ParentCase.CourtTypeID > 0 Then

            If CaseProcessAction.CheckToUseSequenceNumber(False) Then
                txtWarrantNumber.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the report built by CreateReport in a viewer at 50% zoom, titled with the type's
    ''' description. A missing report or one that is not ready gets a message instead. The Using
    ''' blocks dispose both the report and the viewer form.
    ''' </summary>
    Private Sub btnView_Click(sender As Object, e As EventArgs)
        Try
            Using p As IReport = CreateReport()
                If p IsNot Nothing AndAlso p.IsReady Then
                    Using v As New frmShowReport(p, Globals.ProcessActionTypes(CaseProcessAction.ProcessActionTypeID).ProcessActionTypeDescription)
                        v.crvReportViewer.Zoom(50)
                        v.ShowDialog()
                    End Using
                Else
                    Dim sMessage As New System.Text.StringBuilder
                    sMessage.Append("The report could not be generated." & vbLf)
                    sMessage.Append("One or more of the query values were not set.")
                    MessageBox.Show(sMessage.ToString(), "Query Not Ready", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End Using

        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Saves the action and makes sure charges are linked where the court type uses them. It then
    ''' finds the query keyed by the action type's code. An existing save header for the auto docket
    ''' and query can be resumed, or discarded together with the docket's images. The report is then
    ''' built, its items are filled and it is printed.
    ''' </summary>
    Public Shared Sub PrintDocument(processAction As cCaseProcessAction)
        If processAction Is Nothing Then
            MessageBox.Show("Please select a process action before printing.", "No Process Action Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Saving first means the charge comparison below uses the action's stored ID.
        processAction.Save()
        Dim chargeCount As Integer = 0

        ' Example: a case with three charges, two of which carry this action's ID, gives
        ' chargeCount 2.
        For Each pcCharge As cCaseCharge In processAction.ParentCase.CaseCharges
            If pcCharge.CaseProcessActionID = processAction.CaseProcessActionID Then
                chargeCount += 1
            End If
        Next
        ' Zero linked charges stops printing only when the case's court type presentation has
        ' charges turned on.
        If chargeCount = 0 AndAlso processAction.ParentCase IsNot Nothing AndAlso processAction.ParentCase Is Nothing = False AndAlso processAction.ParentCase.CourtTypePresentation Is Nothing = False AndAlso processAction.ParentCase.CourtTypePresentation.Charges Then
            MessageBox.Show("There are no charges selected for this Process Action.", "Select Charges", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' This method is Shared, so this local is separate from the instance cache field that has
        ' the same name.
        Dim mcAutoDocketCaseDocket As cCaseDocket = processAction.ParentCase.CaseDockets.FindAutoDocket(processAction.ToBaseItem, processAction.ProcessActionType.ProcessActionTypeCode)
        '***************************************************************************************************
        ' Next test to see if a report has already been printed and saved to the Page.  If not then we can
        ' either load the Query Save Header and resume printing (image will not be saved yet) or we create
        ' a new one.
        Dim queryKey As String = processAction.ProcessActionType.ProcessActionTypeCode
        Dim pcQuery As cQuery = Globals.Queries.GetQueryByKey(processAction.ProcessActionType.ProcessActionTypeCode)
        If pcQuery Is Nothing Then
            MessageBox.Show("This Report has not been configured.", "Report Not Available", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The current user's party is added to the report as CLKPartyID. The action's judge is
        ' added as JDGPartyID, or the case's judge when the action names none.
        Dim processingParty As New cParty(CourtDataLayer.DataBaseShared, CourtDataLayer.GlobalsShared)
        processingParty.Load(CourtDataLayer.DataBaseShared.CurrentUser.PartyID)

        Dim partyJudge As New cParty(CourtGlobal.Database, CourtGlobal.Globals)

        If (processAction.PartyJudgeID > 0) Then
            partyJudge.Load(processAction.PartyJudgeID)
        Else
            partyJudge.Load(processAction.ParentCase.JudgeID)
        End If

        Dim querySaveHeader As cQuerySaveHeader = Nothing
        ' The header is matched on the docket's table name, the docket ID and the query ID.
        ' Without a docket, no header is found and the session counts as new.
        If mcAutoDocketCaseDocket IsNot Nothing Then
            querySaveHeader = processAction.ParentCase.QuerySaveHeaders.GetBySourceTableNameSourceTableIDQueryID(mcAutoDocketCaseDocket.GetTableName, mcAutoDocketCaseDocket.ID, pcQuery.QueryID)
        End If
        Dim isQuerySaveNew As Boolean = querySaveHeader Is Nothing
        If querySaveHeader IsNot Nothing Then
            Dim sbMessage As New StringBuilder
            sbMessage.AppendLine(String.Format("This report has already been started and has a status of {0}.", querySaveHeader.eFinalizeStatus.ToString))
            sbMessage.AppendLine("Would you like to continue using this report?")
            sbMessage.AppendLine("Choosing 'No' will delete all current information (including signatures)")
            sbMessage.AppendLine("AND delete any images on the docket.")

            Dim result As DialogResult = MessageBox.Show(sbMessage.ToString(), "Report Already Exists", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = System.Windows.Forms.DialogResult.No Then
                ' Negating both IDs, so 345 becomes -345, takes the header out of lookups by the
                ' real docket and case IDs. The header is then saved with these negated values.
                querySaveHeader.SourceTableID = querySaveHeader.SourceTableID * -1
                querySaveHeader.CaseID = querySaveHeader.CaseID * -1
                If querySaveHeader.ParentCollection Is Nothing = False Then
                    If TypeOf querySaveHeader.ParentCollection.ParentItem Is cCase Then
                        Dim pcCase As cCase = CType(querySaveHeader.ParentCollection.ParentItem, cCase)
                        If pcCase.QuerySaveHeaders.Contains(querySaveHeader) Then
                            pcCase.QuerySaveHeaders.Remove(querySaveHeader)
                        End If
                    End If
                End If
                querySaveHeader.Save()
                ' A header is only found when a docket exists, so the docket is available here.
                ' Its first document collection has its items deleted and is saved and cleared,
                ' and the docket is saved with DocumentCount -1.
                mcAutoDocketCaseDocket.Documents(0).DeleteAllItemsInCollection(True)
                mcAutoDocketCaseDocket.Documents(0).Save()
                mcAutoDocketCaseDocket.Documents(0).Clear()
                mcAutoDocketCaseDocket.DocumentCount = -1
                mcAutoDocketCaseDocket.Save()
                querySaveHeader = Nothing
                isQuerySaveNew = True
            Else
                isQuerySaveNew = False
            End If
        End If


        Dim hasCaseEvent As Boolean = False
        ' For a new session, the event picker is offered only when some query field's FieldObject
        ' contains "caseevent" in any letter case and no header exists yet for this docket and
        ' query. A resumed session instead reloads the saved field values.
        If isQuerySaveNew Then
            If mcAutoDocketCaseDocket IsNot Nothing Then
                For Each pcQueryField As cQueryField In pcQuery.QueryFields
                    If pcQueryField.FieldObject.ToLower.IndexOf("caseevent") >= 0 AndAlso processAction.ParentCase.QuerySaveHeaders.HasQuerySaveHeader(mcAutoDocketCaseDocket.ToBaseItem, pcQuery.QueryID) = False Then
                        hasCaseEvent = True
                        Exit For
                    End If
                Next
            End If
        Else
            hasCaseEvent = False
            pcQuery.QueryFields.LoadQueryFieldsFromQuerySaves(querySaveHeader.QuerySaves)
        End If

        ' The docket passed here may be Nothing.
        Dim p As IReport = bReport.CreateReport(pcQuery, mcAutoDocketCaseDocket, processAction, Nothing)
        p.QuerySaveHeader = querySaveHeader


        ' The wait cursor is turned off while the event dialog is open and back on after it
        ' closes. A chosen event is added to the report.
        If hasCaseEvent Then
            Using v As New frmCaseEvents(processAction.ParentCase)
                Application.UseWaitCursor = False
                If v.ShowDialog() = DialogResult.OK Then
                    If v.SelectedEvent IsNot Nothing Then
                        p.AddBaseItem(v.SelectedEvent.ToBaseItem, True)
                    End If
                End If
                Application.UseWaitCursor = True
            End Using
        End If

        Dim pcCaseEvent As cCaseEvent
        Dim pcEvent As cEvent
        pcCaseEvent = Nothing
        pcEvent = Nothing

        Dim hasRequiredSignature As Boolean
        Try
            ' Any failure in this lookup, including no matching court-type entry, is swallowed and
            ' leaves the value False.
            hasRequiredSignature = Globals.CourtTypeProcessActionTypes.GetByCourtTypeIDProcessActionTypeID(processAction.ParentCase.CourtTypeID, processAction.ProcessActionTypeID).RequiredSignature
        Catch
        End Try

        ' Only a new session adds the action, the case, the clerk and the judge, and looks up the
        ' case event tied to this action. A resumed session relies on its saved values and prints
        ' with no event.
        If isQuerySaveNew = True Then
            p.AddBaseItem(processAction.ToBaseItem, False)
            p.AddBaseItem(processAction.ParentCase.ToBaseItem, False)
            p.AddBaseItem(processingParty.ToBaseItem, "CLKPartyID", True, True)
            p.AddBaseItem(partyJudge.ToBaseItem, "JDGPartyID", True, True)
            pcCaseEvent = processAction.ParentCase.CaseEvents.GetByCaseProcessAction(processAction)
            If pcCaseEvent IsNot Nothing Then pcEvent = pcCaseEvent.ParentEvent
        End If
        Printing.ClearPrintVariables()
        Printing.Print(p, processAction.ParentCase, pcEvent, True, Nothing, False)

        mcAutoDocketCaseDocket = Nothing
        processingParty = Nothing
        pcQuery = Nothing
        partyJudge = Nothing
        pcCaseEvent = Nothing
        pcEvent = Nothing
        ' Reloads the case's save headers so that headers created, resumed or detached above are
        ' seen afterwards.
        processAction.ParentCase.QuerySaveHeaders.Refresh()
    End Sub

    ''' <summary>
    ''' Looks up a query of type "Report" keyed by the type code. It fills the query's fields from,
    ''' in this order, the case, the first defendant's party, the current user's party and the
    ''' action, then builds the report. When the query is missing, it logs a warning, shows it to
    ''' the user and returns Nothing. After an exception that is shown to the user, the function
    ''' also returns Nothing.
    ''' </summary>
    Private Function CreateReport() As IReport
        Try
            Dim pcParentCase As cCase = CaseProcessAction.ParentCase
            Dim queryKey As String = CaseProcessAction.ProcessActionType.ProcessActionTypeCode
            ' Example: a type code of "CP" looks up "Capias". Every other code is used unchanged.
            If queryKey = "CP" Then queryKey = "Capias"
            Dim cQuery = Globals.Queries.GetQueryByKeyAndType(queryKey, "Report")
            If cQuery IsNot Nothing Then
                cQuery.LoadQueryFieldsFromItem(pcParentCase, "", True)
                Dim p As cParty = pcParentCase.FirstDefendant.Party
                cQuery.LoadQueryFieldsFromItem(p, "", True)
                p = Globals.PartyUsers(CourtGlobal.Database.CurrentUser.PartyID)
                cQuery.LoadQueryFieldsFromItem(p, "", True)
                cQuery.LoadQueryFieldsFromItem(CaseProcessAction, "", True)
                Return bReport.CreateReport(cQuery)
            Else
                Dim s As String = CaseProcessAction.ProcessActionType.ProcessActionTypeCode & " Report does not exist." & vbCrLf & _
                                        "Could Not find QueryKey " & CaseProcessAction.ProcessActionType.ProcessActionTypeCode & " under QueryType Report"
                LogMessage(s, Nothing, TraceEventType.Warning, False)
                MessageBox.Show(s, "Missing Query Key", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return Nothing
            End If

        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Function

    ''' <summary>
    ''' For each formula whose name starts with "_", it finds the lookup with that code in the
    ''' "ReportVariables" group. The formula text becomes that description wrapped in double quotes,
    ''' making it a string literal. Formulas with no matching lookup keep their text.
    ''' </summary>
    Private Shared Sub AddReportVariables(ByRef poReport As CrystalDecisions.CrystalReports.Engine.ReportDocument)
        Try
            For Each oFormula As CrystalDecisions.CrystalReports.Engine.FormulaFieldDefinition In poReport.DataDefinition.FormulaFields
                If String.Compare(oFormula.Name.Substring(0, 1), "_") = 0 Then
                    Dim pcReportVariable As cLookup = Globals.Lookups.GetByCodeLookupGroup(oFormula.Name, "ReportVariables")
                    If pcReportVariable IsNot Nothing Then
                        oFormula.Text = Chr(34) & pcReportVariable.Description & Chr(34)
                    End If
                End If
            Next

        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Exports the report as a PDF and files it as a new document on the auto docket's first
    ''' document collection. The document takes the next document sequence, page 1, and the docket's
    ''' table name and ID as its source. Having no auto docket or no query ends the routine, the
    ''' first through the shown error and the second quietly.
    ''' </summary>
    Private Sub CreatePDFForDocketEntry()
        Try
            Dim pcParentCase As cCase = CaseProcessAction.ParentCase
            Dim pcQuery As cQuery = Globals.Queries.GetQueryByKey(CaseProcessAction.ProcessActionType.ProcessActionTypeCode)
            If pcQuery Is Nothing Then
                Exit Sub
            End If
            pcQuery.LoadQueryFieldsFromItem(pcParentCase, "", True)
            Dim p As cParty = pcParentCase.CaseParties.Item(pcParentCase.FirstDefendantID).Party
            pcQuery.LoadQueryFieldsFromItem(p, "", True)

            Using oReport As IReport = CreateReport()
                Dim oStream As System.IO.Stream = oReport.ExportToStream(IReport.ExportFormatType.PortableDocFormat)
                Dim newDocument As cDocument = AutoCaseDocket.Documents(0).CreateNew()
                newDocument.DocumentSequence = AutoCaseDocket.Documents(0).GetNextDocSequence.ToString
                newDocument.DocumentExtension = "pdf"
                newDocument.PageSequence = 1
                newDocument.SourceTableName = AutoCaseDocket.GetTableName
                newDocument.SourceTableID = AutoCaseDocket.CaseDocketID
                ' The record is saved once before SaveImage and once after, so a null stream still
                ' leaves a saved PDF entry with no image.
                newDocument.Save()
                If oStream IsNot Nothing Then
                    newDocument.SaveImage(oStream, True, 0, True, "", True, True)
                End If
                newDocument.Save()
                newDocument = Nothing
            End Using
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Saves the action, then runs SetCharges, which may link charge number 1, fill defaults and
    ''' save again. The base Save result is returned.
    ''' </summary>
    Public Overrides Function Save() As Integer Implements ICaseProcessAction.Save
        CaseProcessAction.Save()
        SetCharges()


        Return MyBase.Save
    End Function

    ''' <summary>
    ''' With no event chosen yet, the picker opens at once. Replacing an existing event needs a Yes
    ''' first. The picker lists the case's events. On OK, the cached CaseEvent is cleared before the
    ''' new ID is set, and then the label is refreshed.
    ''' </summary>
    Private Sub lblCaseEvent_Click(sender As Object, e As EventArgs) Handles lblCaseEvent.Click
        Dim lReset As Boolean = False
        If CaseProcessAction.CaseEventID <= 0 Then
            lReset = True
        Else
            If MessageBox.Show("Are you sure you wish to change this event?", "Confirm Change", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                lReset = True
            End If
        End If
        If lReset Then
            Using pcFormSelectItem As New frmSelectItem(CaseProcessAction.ParentCaseProcessActions.ParentCase.CaseEvents, "", False)
                pcFormSelectItem.Text = "Select a Case Event"
                If pcFormSelectItem.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    CaseProcessAction.CaseEvent = Nothing
                    CaseProcessAction.CaseEventID = pcFormSelectItem.Selection.ID
                    SetRequireEventInfo()

                End If
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Appends each reason chosen in the dialog, each followed by CR LF, after a CR LF separator
    ''' when text already exists. Example: existing "A" plus reasons X and Y gives "A", X and Y on
    ''' separate lines, with a trailing break.
    ''' </summary>
    Private Sub picSearch_Click(sender As Object, e As EventArgs)
        Using pfProcessActionReasons As New frmProcessActionReason
            If pfProcessActionReasons.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Dim sActionReason As String = CaseProcessAction.ProcessActionReasonCode
                If sActionReason.Length > 0 Then sActionReason += vbCrLf
                For Each sReason As String In pfProcessActionReasons.Reasons
                    sActionReason += sReason & vbCrLf
                Next
                CaseProcessAction.ProcessActionReasonCode = sActionReason

                txtProcessActionReasonCode.Text = sActionReason
                txtProcessActionReasonCode.Refresh()
            End If
        End Using
    End Sub

    Private Sub txtArrestOBTSNumber_Leave(sender As Object, e As EventArgs) Handles txtArrestOBTSNumber.Leave
        ' The trimmed text must be empty or exactly 10 characters. For example, "12345" is
        ' rejected, and focus goes back to the box with nothing stored.
        If txtArrestOBTSNumber.Text.Trim.Length <> 0 AndAlso txtArrestOBTSNumber.Text.Trim.Length <> 10 Then
            MessageBox.Show("OBTS Number must be 10 characters in length", "Invalid Length", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtArrestOBTSNumber.Focus()
            Exit Sub
        End If
        ' Changing a number the action already holds needs an override. OK stores and saves the
        ' new number, and any other result puts the old number back in the box. When the action
        ' held no number, this handler stores nothing.
        If CaseProcessAction.ArrestOBTSNumber.Length > 0 AndAlso txtArrestOBTSNumber.Text.Trim <> CaseProcessAction.ArrestOBTSNumber.Trim Then
            Using pfOverride As New frmOverride(CaseProcessAction.ToBaseItem, "Edit OBTS Number")
                If pfOverride.ShowDialog() = DialogResult.OK Then
                    CaseProcessAction.ArrestOBTSNumber = txtArrestOBTSNumber.Text.Trim
                    CaseProcessAction.Save()
                Else
                    txtArrestOBTSNumber.Text = CaseProcessAction.ArrestOBTSNumber.Trim
                End If
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Copies the notes onto the action each time the box validates, before focus leaves it.
    ''' </summary>
    Private Sub SaveDataOnValidating(sender As Object, e As CancelEventArgs) Handles txtIssuanceNotes.Validating
        CaseProcessAction.IssuanceNotes = txtIssuanceNotes.Text
    End Sub

#Region "Other Screen Handling"

    ''' <summary>
    ''' Cancels every request to make this control editable. Requests to make it read-only go
    ''' through.
    ''' </summary>
    Private Sub HandleReadOnlyBeingSetBySingleUC(sender As Object, e As ReadOnlyBeingSetEventArgs) Handles MyBase.ReadOnlyBeingSet
        If e.ReadOnly = False Then
            e.Cancel = True
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Items whose AccessibleName is "report" are handled first and the method then returns.
    ''' Otherwise the item's Name is matched. PreserveUserEnteredValues is reset in Finally on both
    ''' paths.
    ''' </summary>
    Private Sub toolClick(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked, mnuPrint.DropDownItemClicked, Print.DropDownItemClicked

        Select Case CStrFromObj(e.ClickedItem.AccessibleName).ToLower
            Case "report"
                ' The third underscore-separated part of the item name is the query ID. For
                ' example, "rpt_a_42" prints query 42. A name with fewer parts, or a part that is
                ' not a number, throws, and the error is shown to the user.
                Dim sTestName As String() = e.ClickedItem.Name.Split("_"c)
                Try
                    Printing.ClearPrintVariables()
                    Globals.PreserveUserEnteredValues = True
                    PrintReport(CType(sTestName(2), Integer), True, False)
                Catch ex As Exception
                    CourtGlobal.ShowError(ex, "")
                Finally
                    Globals.PreserveUserEnteredValues = False
                End Try
                Exit Sub
        End Select


        Select Case e.ClickedItem.Name.ToLower
            Case "processaction"
                Try
                    Application.UseWaitCursor = True
                    ' The action is saved before SaveCaseCharges so the charge receives the saved
                    ' action ID.
                    CaseProcessAction.Save()
                    SaveCaseCharges()
                    Globals.PreserveUserEnteredValues = True
                    PrintDoc.PrintDocument(CaseProcessAction, True)
                    Globals.PreserveUserEnteredValues = False
                Catch ex As Exception
                    ' A failed save or print is logged and reported to the user, and the wait cursor is
                    ' always cleared.
                    CourtGlobal.LogMessage("Printing ProcessAction Failed", ex, TraceEventType.Error, False)
                    MessageBox.Show("The process action could not be saved or printed. Related charges may not have been linked.", "Printing Process Action Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    Globals.PreserveUserEnteredValues = False
                    Application.UseWaitCursor = False
                End Try

        End Select
    End Sub

    ''' <summary>
    ''' Prints the query with this ID against the action. When the type requires a case event, the
    ''' event chosen in a dialog is added; cancelling prints without an event. The case and its auto
    ''' docket for the query key are passed only when the action has a positive CaseID. The save
    ''' header returned by Printing.Print is returned, or Nothing when no action or type is set.
    ''' </summary>
    Public Function PrintReport(piQueryID As Integer, Optional showDialog As Boolean = True, Optional printWithoutDialog As Boolean = False) As cQuerySaveHeader Implements ICaseProcessAction.PrintReport
        If CaseProcessAction Is Nothing OrElse CaseProcessAction.ProcessActionType Is Nothing Then
            MessageBox.Show("Please select a process action before printing.", "No Process Action Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return Nothing
        End If
        Dim pcQuery As cQuery = Globals.Queries(piQueryID)
        Dim plQueryBaseItems As New List(Of FENRIZABaseClassItem)
        plQueryBaseItems.Add(CaseProcessAction.ToBaseItem)


        If CaseProcessAction.ProcessActionType.RequireCaseEvent = True Then
            Using pfCaseEvents As New frmCaseEvents(CaseProcessAction.ParentCase)

                If pfCaseEvents.ShowDialog = DialogResult.OK Then
                    If pfCaseEvents.SelectedEvent IsNot Nothing Then
                        plQueryBaseItems.Add(pfCaseEvents.SelectedEvent.ToBaseItem)
                    End If
                End If
            End Using
        End If

        Dim pcCase As cCase = Nothing
        If CaseProcessAction.CaseID > 0 Then
            pcCase = CaseProcessAction.ParentCase
        End If
        Dim pcCaseDocket As cCaseDocket = Nothing
        If pcCase IsNot Nothing Then pcCaseDocket = pcCase.CaseDockets.FindAutoDocket(CType(CaseProcessAction, FENRIZABaseClassItem), pcQuery.QueryKey)

        Printing.ClearPrintVariables()
        Dim pcNewQuerySaveHeader As cQuerySaveHeader = Printing.Print(pcQuery, plQueryBaseItems.ToArray, pcCase, Nothing, pcCaseDocket, "", 1, showDialog, printWithoutDialog, False, Nothing)
        plQueryBaseItems.Clear()
        plQueryBaseItems = Nothing
        pcQuery = Nothing
        pcCase = Nothing
        pcCaseDocket = Nothing
        Return pcNewQuerySaveHeader
    End Function

    ''' <summary>
    ''' Members take the values 0 through 6 in declaration order.
    ''' </summary>
    Private Enum eCol
        ChargeCount
        Statute
        Description
        BondAmount
        ReleaseOptions
        ExtraditionRadius
        Related
    End Enum

    ''' <summary>
    ''' Writes the newly chosen type onto the action. It then reapplies type-based defaults, which
    ''' for an unsaved action recomputes the reason code, bond and release options, and rechecks the
    ''' warrant number box.
    ''' </summary>
    Private Sub ttbProcessActionTypeID_ValueChanged(sender As Object, e As EventArgs) Handles ttbProcessActionTypeID.ValueChanged
        If _Loading Then Exit Sub
        CaseProcessAction.ProcessActionTypeID = CIntFromObj(ttbProcessActionTypeID.Value)
        'Do both
        SetDefaultProcessActionValues()
        CheckToDisableWarrantNumber()

    End Sub

End Class
