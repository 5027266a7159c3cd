' Drives a user control for foreclosure redemption: it shows a case's redemption parties, the
' selected redeemer's party details, lien records and holder fees, and lets a user finalize or
' reopen a redeemer's amount due. Assigning CaseObject saves the prior case and runs SetupDisplay,
' which binds the base control, refreshes the grids and fills the detail fields. Setting
' SelectedRedeemer restyles the finalize button, and that step also locks or unlocks the fee and
' lien editors. SetSelectedRedeemerParty resolves the redeemer's party, address, email and phone
' into four properties that are kept in step and then reloaded into the bound fields.
Imports FENRIZA.Court.Business
Imports FENRIZA.GalsaLix

Partial Public Class ucForeclosureRedemption
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

#Region "Controls"

#End Region

#Region "Properties"

    Private WithEvents _case As Business.cCase = Nothing

    Private WithEvents _selectedRedeemer As Business.cCaseRedemption = Nothing

    Private _fgRedemptionPartiesLoading As Boolean = False
    Private _fgLienRecordInfoLoading As Boolean = False
    Private _fgHolderFeesLoading As Boolean = False

    ''' <summary>
    ''' One editor instance is shared by all three date columns of fgRedemptionParties through the
    ''' DateEdit style built in SetFgRedemptionPartiesStyles.
    ''' </summary>
    Private _dateboxeditor As CourtDateBox = New CourtDateBox()

#End Region

#Region "Constructors"

    ''' <summary>
    ''' The case goes only to the base constructor; _case stays Nothing, so no grid or field is
    ''' filled until CaseObject is assigned.
    ''' </summary>
    Public Sub New(ByVal pCase As Business.cCase)
        MyBase.New(pCase.ToBaseItem())

        ' This call is required by the designer.
        InitializeComponent()

        ' Runs after InitializeComponent because the styles attach editors to grid columns that
        ' must already exist.
        SetStyles()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#End Region

#Region "Objects Property"

#Region "Case"

    Public Property CaseObject As Business.cCase
        Get
            Return _case
        End Get

        Set(value As Business.cCase)
            ' The current case is saved before the identity check, so assigning the same case
            ' again still saves it but returns without rebuilding the display. Assigning Nothing
            ' saves the old case and then lets go of it in SetupDisplay.
            If Not _case Is Nothing Then
                _case.Save()
            End If

            If _case Is value Then
                Return
            End If

            _case = value

            ' Do want to do a SetupDisplay

            SetupDisplay()
        End Set
    End Property

#End Region

#Region "Selected Redeemer"

    Public Property SelectedRedeemer As Business.cCaseRedemption
        Get
            Return _selectedRedeemer
        End Get
        Set(ByVal value As Business.cCaseRedemption)
            ' SetFinalizeButtonStyle reads SelectedRedeemer.IsFinalized, so it is only called for
            ' a non-null redeemer; clearing the redeemer leaves the button and field states as
            ' they were.
            _selectedRedeemer = value

            If Not _selectedRedeemer Is Nothing Then
                SetFinalizeButtonStyle()
            End If
        End Set
    End Property

#End Region

#End Region

#Region "Selected Redeemer X Properties"

#Region "SelectedRedeemerParty"

    ''' <summary>
    ''' SelectedRedeemerParty and the address, phone and email properties below are plain holders;
    ''' SetSelectedRedeemerParty always assigns or clears them as a group.
    ''' </summary>
    Public Property SelectedRedeemerParty() As Business.cParty
        Get
            Return _SelectedRedeemerParty
        End Get
        Set(ByVal value As Business.cParty)
            _SelectedRedeemerParty = value
        End Set
    End Property

#End Region

#Region "SelectedRedeemerPartyCurrentAddress"

    Public Property SelectedRedeemerPartyCurrentAddress() As Business.cPartyAddress
        Get
            Return _SelectedRedeemerPartyCurrentAddress
        End Get
        Set(ByVal value As Business.cPartyAddress)
            _SelectedRedeemerPartyCurrentAddress = value
        End Set
    End Property

#End Region

#Region "SelectedRedeemerPartyCurrentPhone"

    Public Property SelectedRedeemerPartyCurrentPhone() As Business.cPartyPhone
        Get
            Return _SelectedRedeemerPartyCurrentPhone
        End Get
        Set(ByVal value As Business.cPartyPhone)
            _SelectedRedeemerPartyCurrentPhone = value
        End Set
    End Property

#End Region

#Region "SelectedRedeemerPartyCurrentEmail"

    Public Property SelectedRedeemerPartyCurrentEmail() As Business.cPartyEMail
        Get
            Return _SelectedRedeemerPartyCurrentEmail
        End Get
        Set(ByVal value As Business.cPartyEMail)
            _SelectedRedeemerPartyCurrentEmail = value
        End Set
    End Property

#End Region

#Region "SelectedLien"

    Public Property SelectedLien() As Business.cCaseRecording
        Get
            Return _SelectedLien
        End Get
        Set(ByVal value As Business.cCaseRecording)
            _SelectedLien = value
        End Set
    End Property

#End Region

#Region "SelectedHolderFee"

    Public Property SelectedHolderFee() As Business.cCaseRedemptionHolderFee
        Get
            Return _SelectedHolderFee
        End Get
        Set(ByVal value As Business.cCaseRedemptionHolderFee)
            _SelectedHolderFee = value
        End Set
    End Property

#End Region

#End Region

#Region "Private Functions"

#Region "Setting Styles"

    ''' <summary>
    ''' Builds the editor styles for the party and holder-fee grids once, at construction.
    ''' </summary>
    Private Sub SetStyles()
        SetFgRedemptionPartiesStyles()
        SetFgHolderFeesStyles()
    End Sub

    Private Sub SetFgHolderFeesStyles()
        SetStyleForFgHolderFeesPartyType()
        SetStyleForFgHolderFeesFeeType()
    End Sub

    Private Sub SetStyleForFgHolderFeesPartyType()
        ' A DropDownList combo limits the cell to values from the lookup list, and because
        ' DisplayMember and ValueMember are both Code, the cell stores the same code it shows.
        Dim tCbo As ComboBox = New ComboBox

        tCbo.DisplayMember = "Code"
        tCbo.ValueMember = "Code"
        tCbo.DataSource = CourtGlobal.Globals.Lookups.GetComboList("RedemptionPartyType")
        tCbo.DropDownStyle = ComboBoxStyle.DropDownList

        ' The new style is based on the grid's Normal style, so only the editor differs from
        ' ordinary cells.
        Dim cs2 As C1.Win.C1FlexGrid.CellStyle = fgHolderFees.Styles.Add("RedemptionPartyType", "Normal")
        cs2.Editor = tCbo

        fgHolderFees.Cols(eHolderFeeCol.PartyType).Style = cs2
    End Sub

    Private Sub SetStyleForFgHolderFeesFeeType()
        Dim tCbo As ComboBox = New ComboBox

        tCbo.DisplayMember = "Code"
        tCbo.ValueMember = "Code"
        tCbo.DataSource = CourtGlobal.Globals.Lookups.GetComboList("RedemptionFeeType")
        tCbo.DropDownStyle = ComboBoxStyle.DropDownList

        Dim cs2 As C1.Win.C1FlexGrid.CellStyle = fgHolderFees.Styles.Add("RedemptionFeeType", "Normal")
        cs2.Editor = tCbo

        fgHolderFees.Cols(eHolderFeeCol.FeeType).Style = cs2
    End Sub

    ''' <summary>
    ''' Columns 7, 6 and 4 get DateTime typing and the short date format "d", and they are edited
    ''' with the shared CourtDateBox.
    ''' </summary>
    Private Sub SetFgRedemptionPartiesStyles()
        ' Set edit style for EstimatedIntentFiledDate, FirstRedemptionDate, RedemptionEndDate
        Dim csDateEdit As C1.Win.C1FlexGrid.CellStyle = fgRedemptionParties.Styles.Add("DateEdit", "Normal")
        csDateEdit.Editor = _dateboxeditor
        csDateEdit.DataType = GetType(System.DateTime)
        csDateEdit.Format = "d"
        fgRedemptionParties.Cols(7).Style = csDateEdit 'EstimatedIntentFiledDate
        fgRedemptionParties.Cols(6).Style = csDateEdit 'FirstRedemptionDate
        fgRedemptionParties.Cols(4).Style = csDateEdit 'RedemptionEndDate

    End Sub

#End Region

#Region "Setup Display X"

    ''' <summary>
    ''' Order matters: the base control is pointed at the case first, then the party grid, the
    ''' detail fields and the lien grid are filled, and sizing is done last.
    ''' </summary>
    Private Sub SetupDisplay()

        ' ClassObject is set before the grids are refreshed so the base control works against the
        ' current case. With no case there is nothing to display.
        Me.ClassObject = _case?.ToBaseItem
        If _case Is Nothing Then Return

        RefreshFgRedemptionParties(1)

        ' In C1FlexGrid a ComboList of "..." shows an ellipsis button in each cell of column 3
        ' instead of a drop-down; CellButtonImage replaces that button's picture with the edit
        ' icon.
        fgRedemptionParties.Cols(3).ComboList = "..."
        fgRedemptionParties.CellButtonImage = My.Resources.Menu_Edit_16

        dtpREDPaymentReceivedTime.Visible = False

        SetTableLayoutPanelFieldsForSelectedRedeemer()

        RefreshFgLienRecordInfo()

        SetSizing()

    End Sub

    ''' <summary>
    ''' Does nothing until the control has a parent, so a SetupDisplay run before the control is
    ''' placed leaves the details group at its designed width.
    ''' </summary>
    Private Sub SetSizing()
        If (Me.Parent Is Nothing) Then
            Return
        End If

        Me.SuspendLayout()

        Dim Hieght As Integer = Me.Parent.Height
        Dim Width As Integer = Me.Parent.Width

        ' Width / 3 is a Double that is rounded when stored into the Integer width; a parent 1000
        ' pixels wide gives 333.33, so the group becomes 333 pixels.
        ugbRedemptionPartyDetails.Width = (Width / 3)

        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Every detail text box is emptied and every date box is set to Date.MinValue, so no value
    ''' from a previous redeemer stays on screen.
    ''' </summary>
    Private Sub ClearTableLayoutPanelItems()
        'Redemption Party Details
        tbLienor.Text = String.Empty
        tbLienorAddress.Text = String.Empty
        tbLienorPhone.Text = String.Empty
        tbLienorEmail.Text = String.Empty
        tbLienAmount.Text = String.Empty
        tbCORReceptionNumber.Text = String.Empty
        tbInterestPerDiem.Text = String.Empty
        tbREDAmountBalance.Text = String.Empty
        tbREDAmountPaid.Text = String.Empty

        pdbCORRecordDate.Value = Date.MinValue
        pdbFirstRedemptionDate.Value = Date.MinValue
        pdbIntentFiledDate.Value = Date.MinValue
        pdbRedemptionEndDate.Value = Date.MinValue
        pdbREDPaymentReceivedDate.Value = Date.MinValue
    End Sub

    ''' <summary>
    ''' The fields are always cleared first; party details are resolved only when a redeemer is
    ''' selected.
    ''' </summary>
    Private Sub SetTableLayoutPanelFieldsForSelectedRedeemer()
        ClearTableLayoutPanelItems()

        'Foreclosure Redemption Parties
        If Not SelectedRedeemer Is Nothing Then
            'PartyDBInfo is based on PartyID
            SetSelectedRedeemerParty()
            'If CasePartyDBInfo is NOT null, then set cases specific items.
            '   1) Address should be CasePartyAddress.PartyAddressID
            '   2) Email should be CasePartyEmailAddress.PartyEmailID
        End If
    End Sub

    ''' <summary>
    ''' The party held before is saved, the four party properties are cleared, and only then is it
    ''' disposed, so none of them still points at the disposed object.
    ''' </summary>
    Private Sub SetSelectedRedeemerParty()
        'Admin System would render PartyDBInfo as NOT part of the object structure
        '        as saving CasePartyDBInfo, would save the party record stuff
        Dim tParty As cParty = Nothing

        If Not SelectedRedeemerParty Is Nothing Then
            tParty = SelectedRedeemerParty
            tParty.Save()

            SelectedRedeemerParty = Nothing
            SelectedRedeemerPartyCurrentAddress = Nothing
            SelectedRedeemerPartyCurrentPhone = Nothing
            SelectedRedeemerPartyCurrentEmail = Nothing

            tParty.Dispose()
            tParty = Nothing
        End If

        ' A PartyID of zero or less counts as no party, and all four properties are cleared in the
        ' last Else branch.
        If Not SelectedRedeemer Is Nothing AndAlso SelectedRedeemer.PartyID > 0 Then
            'Find CaseParty Object

            Dim tCP As cCaseParty = (From x As cCaseParty In SelectedRedeemer.ParentCaseRedemptions.ParentCase.CaseParties
                                   Where x.PartyID = SelectedRedeemer.PartyID
                                   Select x).FirstOrDefault

            If Not tCP Is Nothing Then
                tParty = tCP.Party
            Else
                tParty = New cParty(CourtGlobal.Database, CourtGlobal.Globals)
                tParty.Load(SelectedRedeemer.PartyID)
            End If

            ' If the load found nothing, PartyID stays at zero or less and the four properties are
            ' cleared instead of holding an empty party.
            If tParty.PartyID > 0 Then
                SelectedRedeemerParty = tParty

                ' Case-linked addresses take priority: with links whose PartyAddressIDs are 0 and
                ' 12, the address with id 12 is picked. If no link has a positive id, this step
                ' assigns no address. The party's CurrentAddress is used only when the case party
                ' is missing or has no address links.
                If Not tCP Is Nothing AndAlso tCP.CasePartyAddresses.Count > 0 Then
                    Dim tCPA As cCasePartyAddress = (From x As cCasePartyAddress In tCP.CasePartyAddresses
                                                        Where x.PartyAddressID > 0
                                                        Select x).FirstOrDefault

                    If Not tCPA Is Nothing Then
                        SelectedRedeemerPartyCurrentAddress = tCPA.PartyAddress
                    End If
                Else
                    SelectedRedeemerPartyCurrentAddress = tParty.CurrentAddress
                End If

                ' Emails follow the same order, case-linked first, then the party's first email
                ' with a positive id, else Nothing; the phone is always the party's PrimaryPhone.
                If Not tCP Is Nothing AndAlso tCP.CasePartyEmailAddresss.Count > 0 Then
                    Dim tCPEM As cCasePartyEmailAddress = (From x As cCasePartyEmailAddress In tCP.CasePartyEmailAddresss
                                                                    Where x.PartyEMailID > 0
                                                                    Select x).FirstOrDefault

                    If Not tCPEM Is Nothing Then
                        SelectedRedeemerPartyCurrentEmail = tCPEM.PartyEmail
                    End If
                ElseIf tParty.PartyEMails.Count > 0 Then
                    SelectedRedeemerPartyCurrentEmail = (From x As cPartyEMail In tParty.PartyEMails
                                                         Where x.PartyEMailID > 0
                                                         Select x).FirstOrDefault
                Else
                    SelectedRedeemerPartyCurrentEmail = Nothing
                End If

                SelectedRedeemerPartyCurrentPhone = tParty.PrimaryPhone
            Else
                SelectedRedeemerParty = Nothing
                SelectedRedeemerPartyCurrentAddress = Nothing
                SelectedRedeemerPartyCurrentPhone = Nothing
                SelectedRedeemerPartyCurrentEmail = Nothing
            End If
        Else
            SelectedRedeemerParty = Nothing
            SelectedRedeemerPartyCurrentAddress = Nothing
            SelectedRedeemerPartyCurrentPhone = Nothing
            SelectedRedeemerPartyCurrentEmail = Nothing
        End If

        ' Runs on every path, so the bound fields reflect the new values or the cleared ones.
        FenrizaClassAssigner1.ReloadAll()
    End Sub

    ''' <summary>
    ''' The detail and worksheet panels appear only when the grid has a row beyond its fixed rows;
    ''' with one fixed row and a Count of 1, all three are hidden. The default of 1 selects the
    ''' first row below a single fixed header row.
    ''' </summary>
    Private Sub SetRedeemerPartyDetailsVisibility(Optional ByVal selectedRow As Integer = 1)
        Dim AreRowsAvailableForSelection As Boolean = (fgRedemptionParties.Rows.Count > fgRedemptionParties.Rows.Fixed)

        ugbRedemptionPartyDetails.Visible = AreRowsAvailableForSelection
        ugbRedemptionFiguresWorksheet.Visible = AreRowsAvailableForSelection
        splBottom.Visible = AreRowsAvailableForSelection

        SetSelectedRowForFg(fgRedemptionParties, selectedRow)
    End Sub

#End Region

#Region "Set Finalize Button Style X"

    ''' <summary>
    ''' A finalized redeemer turns the button into Edit and needs the EditFinalizedRedemptionAmount
    ''' right; otherwise it is Finalize and needs FinalizeRedemptionAmountDue. It requires
    ''' SelectedRedeemer to be set.
    ''' </summary>
    Private Sub SetFinalizeButtonStyle()
        If SelectedRedeemer.IsFinalized Then
            BaseTooltip.SetToolTip(btnFinalize, "Edit")
            btnFinalize.Image = My.Resources.Edit_16
            btnFinalize.Enabled = CourtGlobal.CurrentUser.Rights.CanAccess("EditFinalizedRedemptionAmount")
        Else
            BaseTooltip.SetToolTip(btnFinalize, "Finalize")
            btnFinalize.Image = My.Resources.Check_16
            btnFinalize.Enabled = CourtGlobal.CurrentUser.Rights.CanAccess("FinalizeRedemptionAmountDue")
        End If

        EnableFieldsBasedOnFinalizeStatus()
    End Sub

#End Region

#Region "Enable Fields X"

    ''' <summary>
    ''' Finalizing locks the interest rate, the Public Trustee funds, and the holder-fee and lien
    ''' grids with their add and delete buttons; reopening unlocks them all.
    ''' </summary>
    Private Sub EnableFieldsBasedOnFinalizeStatus()

        tbInterestRate.Enabled = Not SelectedRedeemer.IsFinalized
        tbPublicTrusteeFunds.Enabled = Not SelectedRedeemer.IsFinalized

        fgHolderFees.AllowEditing = Not SelectedRedeemer.IsFinalized
        btnAddHolderFee.Enabled = Not SelectedRedeemer.IsFinalized
        btnDeleteHolderFee.Enabled = Not SelectedRedeemer.IsFinalized

        fgLienRecordInfo.AllowEditing = Not SelectedRedeemer.IsFinalized
        btnAddLien.Enabled = Not SelectedRedeemer.IsFinalized
        btnDeleteLien.Enabled = Not SelectedRedeemer.IsFinalized
    End Sub

#End Region

#Region "Finalize Amount X"

    ''' <summary>
    ''' Toggles the finalized state after a Yes/No prompt, and saves only on Yes. Reopening sets
    ''' FinalizeByUserID to 0, FinalizeDate to Nothing and FinalRedemptionAmountDue to 0. Finalizing
    ''' records the current user's PartyID and the current time, and copies
    ''' EstimatedRedemptionAmountDue into FinalRedemptionAmountDue.
    ''' </summary>
    Private Sub FinalizeAmount()
        If SelectedRedeemer.IsFinalized Then
            'If amount has already been finalized, have user confirm that they want to change their mind
            Dim confirm = System.Windows.Forms.MessageBox.Show("This redeemer's amount due is already finalized. Are you sure you want to edit the amount due for this redeemer?", "Edit Redemption Amount Due?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If confirm = DialogResult.Yes Then
                SelectedRedeemer.FinalizeByUserID = 0
                SelectedRedeemer.FinalizeDate = Nothing
                SelectedRedeemer.FinalRedemptionAmountDue = 0

                SelectedRedeemer.Save()
            End If
        Else
            Dim confirm = System.Windows.Forms.MessageBox.Show("Are you sure you want to finalize the amount due for this redeemer?", "Finalize Redemption Amount Due?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If confirm = DialogResult.Yes Then
                SelectedRedeemer.FinalizeByUserID = CourtGlobal.CurrentUser.PartyID
                SelectedRedeemer.FinalizeDate = CourtGlobal.Globals.GetCurrentDateTime
                SelectedRedeemer.FinalRedemptionAmountDue = SelectedRedeemer.EstimatedRedemptionAmountDue

                SelectedRedeemer.Save()
            End If
        End If

        ' Runs whatever the answer was, so the button and field states always match IsFinalized
        ' after the call.
        SetFinalizeButtonStyle()
    End Sub

#End Region

#End Region

#Region "Funds Recieved Tab"

    ''' <summary>
    ''' Without a selected redeemer nothing is done, since there is no redeemer to add the party
    ''' for.
    ''' </summary>
    Private Sub UpdateSelectedRedeemerForFundsReceived()
        If Not SelectedRedeemer Is Nothing Then
            AddCorCasePartyForSelectedRedeemer()
        End If
    End Sub

#End Region

End Class
