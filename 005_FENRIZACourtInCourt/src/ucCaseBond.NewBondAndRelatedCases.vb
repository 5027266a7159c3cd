' Manages one bond inside the bond editor: which fields can be edited, new-bond creation, copying
' data from existing bonds that share a bond number, party lookup and the related-cases grid. Most
' methods read and change the shared CaseBond and _Case, and CheckBonds1 writes the CaseBondIDs
' list. bUpdatingCasebond is raised while fields are copied into CaseBond, so that
' BeforeBondNumberChanged does not run the bond-number lookup again during those assignments.
' StartNewBond saves the current bond, builds the new one with its status, type, parties,
' charge-based amount and dates, and only then assigns it to CaseBond. LoadRelatedCasesGrid fills
' the grid with anonymous rows, and the remove handler casts the selected row back to that same
' anonymous shape.
Imports TpWizard
Imports FENRIZA.Controls
Imports FENRIZA.Controls.MaskEdit
Imports FENRIZA.Core
Imports FENRIZA.SharedRemoting
Imports FENRIZA.Common
Imports FENRIZA.DradaNo
Imports CourtEntities = FENRIZA.Court.Business
Partial Public Class ucCaseBond
    Inherits FENRIZABaseSingleUC

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Applies edit locks based on the bond's status. When CaseBond or its current status is
    ''' Nothing, nothing is changed and the controls keep whatever state they already had.
    ''' </summary>
    Public Sub SetReadOnlyAndUnEnabledControls()
        'Start Read only UI
        If Not Me.CaseBond Is Nothing AndAlso Not Me.CaseBond.CurrentBondStatus Is Nothing Then
            Dim CurrentStatusID As Integer = CType(Me.CaseBond.CurrentBondStatus, CourtEntities.cBaseBondStatus).EnumBondStatus
            ' Status values of 2 and above lock every field except the status lookup, so the
            ' status can still be moved on. For example, status 3 leaves only lkbBondStatus
            ' enabled.
            If CurrentStatusID >= 2 Then
                'disable amount when posted
                'disable all
                Me.txtBondNumber.ReadOnly = True
                Me.txtAmount.ReadOnly = True
                Me.txtBookingNumber.ReadOnly = True
                Me.txtIssuedDate.ReadOnly = True
                Me.btnIssuedDate.Enabled = False
                Me.lkbBondType.Enabled = False
                Me.lkbBondStatus.Enabled = True
            Else
                If Not (Not Me.CaseBond.NewBond AndAlso CType(Me.CaseBond.CurrentBondStatus, CourtEntities.cBaseBondStatus).EnumBondStatus > 1) OrElse
                       Me.CaseBond.BondNumberSiblingCount(False) = 0 Then
                    ' Bond types with a SequenceNumberID take their numbers from a sequence, so
                    ' the number box is locked for them. StartNewBond shows "PENDING" in the
                    ' number for these same types.
                    If Me.CaseBond.BondType IsNot Nothing AndAlso CType(Me.CaseBond.BondType, CourtEntities.cBaseBondType).SequenceNumberID > 0 Then
                        Me.txtBondNumber.ReadOnly = True
                    Else
                        Me.txtBondNumber.ReadOnly = False
                    End If
                    Me.txtAmount.ReadOnly = False
                    Me.txtBookingNumber.ReadOnly = False
                    Me.txtIssuedDate.ReadOnly = False
                    Me.btnIssuedDate.Enabled = True
                    Me.lkbBondType.Enabled = True
                    Me.lkbBondStatus.Enabled = True
                Else
                    'we have more than one account on this bond number.
                    Me.txtBondNumber.ReadOnly = True
                    Me.txtAmount.ReadOnly = False
                    Me.lkbBondType.Enabled = False
                    Me.lkbBondStatus.Enabled = False
                    Me.txtBookingNumber.ReadOnly = True
                    Me.txtIssuedDate.ReadOnly = True
                    Me.btnIssuedDate.Enabled = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs the existing-bond lookup only for new bonds, and skips it while CheckBonds1 is copying
    ''' fields into the bond, which stops the copy from triggering another lookup.
    ''' </summary>
    Private Sub BeforeBondNumberChanged()
        If Me.bUpdatingCasebond = False Then
            If Me.CaseBond.NewBond Then
                Me.CheckBonds1()
            End If
        End If

    End Sub

#Region " Check for existing bonds "

    ''' <summary>
    ''' When other bonds carry the same bond number, copies defendant, depositor, insurer, issue
    ''' date and booking number from one of them into the current bond. An empty number box ends the
    ''' method at once, but the lookup itself uses CaseBond.BondNumber.
    ''' </summary>
    Private Sub CheckBonds1()
        Dim sBondNumber As String

        sBondNumber = Me.txtBondNumber.Text
        If sBondNumber.Length = 0 Then Exit Sub

        Dim sb As New Text.StringBuilder
        If Me.CheckForExistingCaseBonds1(Me.CaseBond.BondNumber) > 0 Then
            Dim bFound As Boolean = False
            For lCounter As Integer = 0 To Me.CaseBondIDs.Count - 1
                ' Takes the first matching ID, in CaseBondIDs order, that is also in the parent
                ' case's bond collection. That in-memory copy is used so its unsaved edits are
                ' carried over instead of the stored values.
                If Me.CaseBond.ParentCase.CaseBonds.Contains(Me.CaseBondIDs(lCounter)) Then
                    'Case is in this same user interface. Use the copy in memory
                    Me.bUpdatingCasebond = True
                    Dim existingBond As CourtEntities.cCaseBond = Me.CaseBond.ParentCase.CaseBonds(Me.CaseBondIDs(lCounter))
                    Me.CaseBond.Defendant = existingBond.Defendant
                    Me.CaseBond.Depositor = existingBond.Depositor
                    Me.CaseBond.Insurer = existingBond.Insurer
                    Me.CaseBond.DateIssued = existingBond.DateIssued
                    Me.CaseBond.BookingNumber = existingBond.BookingNumber
                    existingBond = Nothing
                    Me.bUpdatingCasebond = False
                    bFound = True
                    Exit For
                End If
            Next
            ' None of the matches is loaded in this case, so the first ID returned is loaded from
            ' the database and used as the source.
            If Not bFound Then
                'need to load the case bond
                Dim tBond As CourtEntities.cCaseBond = New CourtEntities.cCaseBond(Globals.Database, Globals)
                tBond.Load(Me.CaseBondIDs(0))
                Me.bUpdatingCasebond = True
                With tBond
                    Me.CaseBond.Defendant = .Defendant
                    Me.CaseBond.Depositor = .Depositor
                    Me.CaseBond.Insurer = .Insurer
                    Me.CaseBond.DateIssued = .DateIssued
                    Me.CaseBond.BookingNumber = .BookingNumber
                End With
                Me.bUpdatingCasebond = False
            End If
        End If

    End Sub

    Private Sub ClearNumbers()
        Me.CaseBondIDs.Clear()
    End Sub

    ''' <summary>
    ''' Clears CaseBondIDs before the lookup, so a blank or whitespace-only number leaves the list
    ''' empty and returns 0. Otherwise the list is replaced by the IDs found and their count is
    ''' returned.
    ''' </summary>
    Private Function CheckForExistingCaseBonds1(ByVal psBondNumber As String) As Integer
        Me.ClearNumbers()
        If psBondNumber.Trim.Length > 0 Then
            Me.CaseBondIDs = CourtEntities.cCaseBond.CaseBondIDsByBondNumber(psBondNumber)
            Return Me.CaseBondIDs.Count
        End If
        Return 0
    End Function

#End Region

    ''' <summary>
    ''' Date.MinValue marks a date that has not been set and is shown as an empty label. Any other
    ''' value is shown in the current culture's short date format. A CaseBond of Nothing blanks all
    ''' six labels.
    ''' </summary>
    Private Sub SetDates()
        If Not Me.CaseBond Is Nothing AndAlso Not Me.CaseBond.ForfeitDate = Date.MinValue Then
            Me.lblForfeitDate.Text = Me.CaseBond.ForfeitDate.ToShortDateString
        Else
            Me.lblForfeitDate.Text = ""
        End If
        If Not Me.CaseBond Is Nothing AndAlso Not Me.CaseBond.ReleasedDate = Date.MinValue Then
            Me.lblReleasedDate.Text = Me.CaseBond.ReleasedDate.ToShortDateString
        Else
            Me.lblReleasedDate.Text = ""
        End If
        If Not Me.CaseBond Is Nothing AndAlso Not Me.CaseBond.PostDate = Date.MinValue Then
            Me.lblPostDate.Text = Me.CaseBond.PostDate.ToShortDateString
        Else
            Me.lblPostDate.Text = ""
        End If
        If Not Me.CaseBond Is Nothing AndAlso Not Me.CaseBond.RevokeDate = Date.MinValue Then
            Me.lblRevokeDate.Text = Me.CaseBond.RevokeDate.ToShortDateString
        Else
            Me.lblRevokeDate.Text = ""
        End If
        If Not Me.CaseBond Is Nothing AndAlso Not Me.CaseBond.SurrenderDate = Date.MinValue Then
            Me.lblSurrenderDate.Text = Me.CaseBond.SurrenderDate.ToShortDateString
        Else
            Me.lblSurrenderDate.Text = ""
        End If
        If Not Me.CaseBond Is Nothing AndAlso Not Me.CaseBond.JudgmentDate = Date.MinValue Then
            Me.lblJudgementDate.Text = Me.CaseBond.JudgmentDate.ToShortDateString
        Else
            Me.lblJudgementDate.Text = ""
        End If

    End Sub

#Region "Search, Add, Edit & Update Party"

    ''' <summary>
    ''' Opens the party search and puts the result into the defendant or depositor slot. Types other
    ''' than Defendant and Depositor pass vbNullString as the exclusion and then assign nothing.
    ''' </summary>
    Private Sub SearchParty(ByVal pePartyType As ePartyType)
        Dim party As CourtEntities.cParty
        Try

            Dim partyNameTypeToExclude As String = vbNullString
            Select Case pePartyType
                Case ePartyType.Defendant
                    partyNameTypeToExclude = ""
                Case ePartyType.Depositor
                    ' A surety-behaviour bond whose type needs depositor info before posting
                    ' excludes parties of name type "BD" from the search.
                    If Me.CaseBond.SuretyBondBehavior AndAlso CType(Me.CaseBond.BondType, CourtEntities.cBaseBondType).RequireDepositorInfoToPost Then
                        'This is the surety insurer. Do not let them add an insurance company. 
                        partyNameTypeToExclude = "BD"
                    Else
                        partyNameTypeToExclude = ""
                    End If
            End Select
            party = Globals.ShowSearchParty(partyNameTypeToExclude)

            Select Case pePartyType
                Case ePartyType.Defendant
                    Me.CaseBond.Defendant = party
                    Me.SetPertinentControls()
                    ' With "same as defendant" ticked, the depositor data is copied again so it
                    ' follows the newly picked defendant.
                    If Me.chkSameAsDefendant.Checked = True Then
                        Me.CopyDefendantDataToDepositor()
                    End If
                Case ePartyType.Depositor
                    ' The old depositor is cleared through the clear button's own handler before
                    ' the new party is assigned, so that handler's clean-up runs first.
                    Me.btnDepositorClearParty_Click(Me.btnDepositorClearParty, Nothing)
                    Me.CaseBond.Depositor = party
                    Me.txtPartyCode.Text = Me.CaseBond.Depositor.PartyCode
                    Me.SetPertinentControls()
            End Select
        Catch ex As Exception
            ' Rethrows the original exception unchanged, keeping its stack trace for the caller.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Opens the edit dialog for the chosen party. Afterwards the bond keeps only the returned
    ''' party's ID, with the party object set to Nothing. If the slot holds no party, nothing
    ''' happens.
    ''' </summary>
    Private Sub EditParty(ByVal tPartyType As ePartyType)
        Try
            Dim party As CourtEntities.cParty = Nothing
            Dim returnedParty As CourtEntities.cParty
            If tPartyType = ePartyType.Depositor Then
                party = Me.CaseBond.Depositor
            Else
                party = Me.CaseBond.Defendant
            End If

            If Not party Is Nothing Then
                returnedParty = Globals.ShowEditParty(party)
                Select Case tPartyType
                    Case ePartyType.Depositor
                        Me.CaseBond.Depositor = Nothing  'have to clear or else it will keep it in memory and save it.
                        Me.CaseBond.DepositorPartyID = returnedParty.PartyID
                    Case ePartyType.Defendant
                        Me.CaseBond.Defendant = Nothing  'have to clear or else it will keep it in memory and save it.
                        Me.CaseBond.DefendantPartyID = returnedParty.PartyID
                End Select
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Chooses a starting bond type. It uses the case's in-case default when a case exists,
    ''' otherwise the out-of-case default, and then checks that the user may add bonds of that type.
    ''' </summary>
    Private Function GetDefaultBondTypeID() As Integer
        Dim defaultBondTypeID As Integer = 0
        If Not Me._Case Is Nothing Then
            Dim defaultBondType As CourtEntities.cBondType = Globals.BondTypes.DefaultInCaseBondType(Me._Case)
            If Not defaultBondType Is Nothing Then
                defaultBondTypeID = CType(defaultBondType, CourtEntities.cBaseBondType).BondTypeID
            End If
        Else
            Dim defaultBondType As CourtEntities.cBondType = Globals.BondTypes.DefaultOutOfCaseBondType
            If Not defaultBondType Is Nothing Then
                defaultBondTypeID = CType(defaultBondType, CourtEntities.cBaseBondType).BondTypeID
            End If
        End If
        'Check to see if they have rights
        If Not Globals.Database.CurrentUser.Rights.CanAdd(String.Format("{0}Bonds", Globals.BondTypes(defaultBondTypeID))) Then
            defaultBondTypeID = 0
            For Each tBondType As CourtEntities.cBondType In Globals.BondTypes
                If Globals.Database.CurrentUser.Rights.CanAdd(String.Format("{0}Bonds", CType(tBondType, CourtEntities.cBaseBondType).BondTypeCode)) Then
                    defaultBondTypeID = CType(tBondType, CourtEntities.cBaseBondType).BondTypeID
                    Exit For
                End If
            Next
            ' A result of 0 means no type is allowed, and the user is told before 0 is returned to
            ' StartNewBond.
            If defaultBondTypeID = 0 Then
                MessageBox.Show("You do not have permission to add any bond types.", "Cannot Perform Operation", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
        Return defaultBondTypeID
    End Function

    ''' <summary>
    ''' Only bond types that require a defendant party are changed. They get the case's first
    ''' defendant, or 0 when there is no case or no defendant. Other types keep their current
    ''' DefendantPartyID.
    ''' </summary>
    Private Sub PopulatePartyFields(ByVal pbond As CourtEntities.cCaseBond, ByVal pcase As CourtEntities.cCase)
        With pbond
            If Not pbond.BondType Is Nothing AndAlso CType(pbond.BondType, CourtEntities.cBaseBondType).RequireDefendantParty Then
                If Not pcase Is Nothing AndAlso pcase.FirstDefendantID > 0 Then
                    .DefendantPartyID = pcase.FirstDefendant.Party.PartyID
                Else
                    .DefendantPartyID = 0
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' Builds a new bond with defaults in a fixed order and makes it the current bond. Any failure
    ''' is wrapped in an ApplicationException that keeps the original as its inner exception.
    ''' </summary>
    Public Sub StartNewBond()
        Dim newbond As CourtEntities.cCaseBond

        Try
            ' The bond being replaced is saved first, so its edits are not lost when CaseBond is
            ' reassigned at the end.
            If Not Me.CaseBond Is Nothing Then Me.CaseBond.Save()

            newbond = New CourtEntities.cCaseBond(Globals.Database, Globals)
            newbond.CurrentBondStatus = Globals.BondStatuses.GetByBondStatus("NOTREADYTOPOST")
            newbond.NewBond = True
            ' -1 marks a bond that has no saved case yet. Only a positive CaseID leads to party
            ' defaults and to the bond being added to the case's collection.
            newbond.CaseID = If(Me._Case IsNot Nothing AndAlso Me._Case.CaseID > 0, Me._Case.CaseID, -1)
            newbond.BondTypeID = Me.GetDefaultBondTypeID()
            newbond.HashCode = newbond.GetHashCode()
            ' A new GUID string is stored for every new bond as its BondNumberHashCode.
            newbond.BondNumberHashCode = Guid.NewGuid.ToString()

            If newbond.CaseID > 0 Then
                Me.PopulatePartyFields(newbond, Me._Case)
                Me._Case.CaseBonds.Add(newbond)    'Add to case to keep it in sync.
            End If
            ' The default issue date is today's date with no time part. It is set only if nothing
            ' else has filled it in yet.
            If newbond.DateIssued = Date.MinValue Then
                newbond.DateIssued = Globals.GetCurrentDateTime.Date 'sets default
            End If
            Me.InitializeDefaultControlValues()
            ' Editing the bond type may change it, so the party defaults are applied again
            ' afterwards for the type that was chosen.
            Me.EditCaseBondType(newbond)
            If Not newbond.BondType Is Nothing Then
                Me.PopulatePartyFields(newbond, Me._Case)
            End If

            ' The charge link runs after the type is final, because whether a charge is linked
            ' depends on the type's RequireChargeLink flag.
            newbond = Me.LinkCharge(newbond)

            If newbond.BondTypeID > 0 AndAlso Globals.BondTypes.Contains(newbond.BondTypeID) Then
                If CType(Globals.BondTypes(newbond.BondTypeID), CourtEntities.cBaseBondType).SequenceNumberID > 0 Then
                    ' "PENDING" holds the number's place until the sequence supplies one, and it
                    ' matches the read-only number box for sequenced types.
                    newbond.BondNumber = "PENDING"
                End If
            End If

            ' Types with DefaultIssueDate replace the date-only default with the database's
            ' current date and time, and the box shows it as MM/dd/yyyy.
            If Not newbond.BondType Is Nothing AndAlso CType(newbond.BondType, CourtEntities.cBaseBondType).DefaultIssueDate Then
                newbond.DateIssued = Globals.Database.GetCurrentDateTime()
                Me.txtIssuedDate.Text = newbond.DateIssued.ToString("MM/dd/yyyy")
            End If

            Me.txtBondNumber.Focus()
            Me.chkSameAsDefendant.Checked = False

            ' Assigned last so that CaseBond only ever holds a fully prepared bond.
            Me.CaseBond = newbond

        Catch ex As Exception
            Throw New ApplicationException("Could not start a new bond: " & ex.Message, ex)
        End Try

    End Sub

#Region "Add, Remove Lookups"

    ''' <summary>
    ''' Links the user control's current charge to the bond and fills in its amount and booking
    ''' number. This happens only when the case is saved, the bond type requires a charge link and
    ''' CaseCharge is set. The bond is returned either way.
    ''' </summary>
    Private Function LinkCharge(ByVal tCaseBond As CourtEntities.cCaseBond) As CourtEntities.cCaseBond
        Dim tCharge As CourtEntities.cCaseCharge = Nothing
        If Not Me._Case Is Nothing AndAlso Me._Case.CaseID > 0 Then
            If tCaseBond.BondTypeID > 0 AndAlso Not tCaseBond.BondType Is Nothing AndAlso CType(tCaseBond.BondType, CourtEntities.cBaseBondType).RequireChargeLink Then
                tCharge = Me.CaseCharge
            End If
            If Not tCharge Is Nothing Then
                tCaseBond.CaseChargeID = tCharge.ID
                tCaseBond.CaseCharge = tCharge

                Using jbc As New CourtEntities.cJailBookingCharge(Globals.Database, Globals)
                    ' Amount priority: first the jail booking charge amount from the stored
                    ' procedure, then the charge's SetBondAmount, then the statute's minimum. For
                    ' example, no booking row, SetBondAmount 0 and a statute minimum of 500 gives
                    ' 500.
                    If jbc.LoadProcedureWithParams("win_GetJailbookingChargeWithBondAmountByCaseIDAndCaseChargeID_2_5", _
                                      New Generic.KeyValuePair(Of String, Object)() {New Generic.KeyValuePair(Of String, Object)("@CaseID", CType(tCharge, CourtEntities.cBaseCaseCharge).CaseID), New Generic.KeyValuePair(Of String, Object)("@CaseChargeID", CType(tCharge, CourtEntities.cBaseCaseCharge).CaseChargeID) _
                                      } _
                                    ) > 0 Then

                        CType(tCaseBond, CourtEntities.cBaseCaseBond).BondAmount = CType(jbc, CourtEntities.cBaseJailBookingCharge).BondAmount
                    Else
                        If CType(tCharge, CourtEntities.cBaseCaseCharge).SetBondAmount > 0 Then
                            CType(tCaseBond, CourtEntities.cBaseCaseBond).BondAmount = CType(tCharge, CourtEntities.cBaseCaseCharge).SetBondAmount
                        Else
                            If CType(tCharge, CourtEntities.cBaseCaseCharge).StatuteID > 0 Then
                                Using stat As New CourtEntities.cStatute(Globals.Database, Globals)
                                    If stat.Load(CType(tCharge, CourtEntities.cBaseCaseCharge).StatuteID) > 0 Then
                                        If CType(stat, CourtEntities.cBaseStatute).MinBondAmount > 0 Then
                                            ' The loaded statute decides whether a minimum exists,
                                            ' but the amount assigned is read from
                                            ' Globals.Statutes for the same StatuteID.
                                            CType(tCaseBond, CourtEntities.cBaseCaseBond).BondAmount = CType(Globals.Statutes(CType(tCharge, CourtEntities.cBaseCaseCharge).StatuteID), CourtEntities.cBaseStatute).MinBondAmount
                                        End If
                                    End If
                                End Using
                            End If
                        End If
                    End If
                End Using
                ' The booking number is copied from the charge only when the bond has none, so a
                ' value already entered is kept.
                If CType(tCaseBond, CourtEntities.cBaseCaseBond).BookingNumber.Trim.Length = 0 AndAlso CType(tCharge, CourtEntities.cBaseCaseCharge).BookingNumber.Trim.Length > 0 Then
                    CType(tCaseBond, CourtEntities.cBaseCaseBond).BookingNumber = CType(tCharge, CourtEntities.cBaseCaseCharge).BookingNumber
                End If
            End If
        End If

        Return tCaseBond

    End Function

#End Region


    ''' <summary>
    ''' Fills the related-cases grid with one anonymous row per related bond: case number, charge
    ''' text and RelatedCaseBondID. Each row may load a charge, bond or case from the database.
    ''' Layout is suspended during the rebuild, and the grid gets focus at the end.
    ''' </summary>
    Private Sub LoadRelatedCasesGrid()

        Me.fgRelatedCaseBonds.SuspendLayout()
        If Not Me.CaseBond Is Nothing Then
            Me.fgRelatedCaseBonds.DataSource = CType(Me.CaseBond, CourtEntities.cBaseCaseBond).RelatedCaseBonds.Select(
                Function(x As CourtEntities.cRelatedCaseBond)
                    Dim caseNumberText As String = String.Empty
                    Dim chargeText As String = String.Empty
                    Dim relatedCharge As CourtEntities.cCaseCharge = Nothing
                    ' Charge text is empty when no charge is linked. It is "Not Assigned" when the
                    ' loaded charge has no current phase statute, and "Charge has been deleted"
                    ' when the load leaves CaseChargeID at 0.
                    If x.CaseChargeID > 0 Then
                        relatedCharge = New CourtEntities.cCaseCharge(Globals.Database, Globals)
                        relatedCharge.Load(x.CaseChargeID)
                        If relatedCharge.CurrentPhaseStatute IsNot Nothing Then
                            If relatedCharge.CaseChargeID > 0 Then
                                chargeText = relatedCharge.SummaryTextWithCount
                            Else
                                chargeText = "Charge has been deleted"
                            End If
                        Else
                            chargeText = "Not Assigned"
                        End If
                    End If
                    ' The case number comes from the related bond's parent case when the entry is
                    ' on the current case, otherwise from the charge's parent case. If neither
                    ' applies, the case is loaded by its ID.
                    If Me._Case IsNot Nothing AndAlso x.CaseID = Me._Case.CaseID Then
                        Dim relatedBond As New CourtEntities.cCaseBond(Globals.Database, Globals)
                        relatedBond.Load(x.CaseBondID)
                        caseNumberText = relatedBond.ParentCase.CaseNumber
                    ElseIf relatedCharge IsNot Nothing Then
                        caseNumberText = relatedCharge.ParentCase.CaseNumber
                    Else
                        Dim relatedCase As New CourtEntities.cCase(Globals.Database, Globals)
                        relatedCase.Load(x.CaseID)
                        caseNumberText = relatedCase.CaseNumber
                    End If
                    ' The btnRemoveRelatedCaseBond_Click handler casts rows back using this exact
                    ' shape. Changing property names, order or types breaks that cast.
                    Return New With {.CaseNumber = caseNumberText, .Charge = chargeText, .RelatedCaseBondID = x.RelatedCaseBondID}
                End Function).ToList()
        Else
            ' With no bond, an empty list is bound and Row is set to -1, so no row stays selected.
            Me.fgRelatedCaseBonds.DataSource = New List(Of String)
            Me.fgRelatedCaseBonds.Row = -1
        End If
        Me.fgRelatedCaseBonds.Refresh()
        Me.fgRelatedCaseBonds.ResumeLayout()

        Me.fgRelatedCaseBonds.Select()

    End Sub

    ''' <summary>
    ''' Returns the case the user picks, loaded, or Nothing. Nothing is returned on cancel (ID of 0
    ''' or less), for the bond's own case, and for a case already related, with a message in the
    ''' last two cases.
    ''' </summary>
    Private Function SearchForCase() As CourtEntities.cCase
        Dim caseId As Integer = Globals.ShowSearchCase()
        If caseId <= 0 Then Return Nothing

        If caseId = Me._caseBond.CaseID OrElse Me._caseBond.RelatedCaseBonds.Any(Function(x) x.CaseID = caseId) Then
            MessageBox.Show("Cannot add an already related to case.")
            Return Nothing
        End If

        Dim selectedCase = New CourtEntities.cCase(Globals.Database, Globals)
        selectedCase.Load(caseId)
        Return selectedCase

    End Function

    ''' <summary>
    ''' Returns Nothing when no case was picked, so callers can chain this directly after
    ''' SearchForCase.
    ''' </summary>
    Private Function SearchForCaseCharge(ByVal selectedCase As CourtEntities.cCase) As CourtEntities.cCaseCharge
        If selectedCase Is Nothing Then Return Nothing

        Return Globals.ShowSearchCaseCharge(selectedCase)

    End Function

    ''' <summary>
    ''' Looks up the related entry by its ID in the bond's collection, deletes it and reloads the
    ''' grid to show the change.
    ''' </summary>
    Private Sub RemoveRelatedCaseBond(ByVal relatedCaseBondID As Integer)
        Dim rcb As CourtEntities.cRelatedCaseBond
        rcb = Me._caseBond.RelatedCaseBonds(relatedCaseBondID)
        Dim iCaseID As Integer = rcb.CaseID
        rcb.Delete(True)
        Me.LoadRelatedCasesGrid()
    End Sub


    ''' <summary>
    ''' The charge search runs only when the bond type requires a charge link. If no case was
    ''' picked, SearchForCaseCharge returns Nothing. A missing charge is stored as charge ID 0. The
    ''' bond is saved right after the link is added.
    ''' </summary>
    Private Sub btnAddRelatedCaseBond_Click(sender As System.Object, e As System.EventArgs) Handles btnAddRelatedCase.Click
        Dim relatedCase As CourtEntities.cCase = Me.SearchForCase()
        Dim charge As CourtEntities.cCaseCharge = Nothing

        If Me._caseBond.BondType.RequireChargeLink Then
            charge = Me.SearchForCaseCharge(relatedCase)
        End If

        If relatedCase IsNot Nothing Then
            Me._caseBond.AddRelatedCaseBond(relatedCase.CaseID, If(charge Is Nothing, 0, charge.CaseChargeID))
            Me._caseBond.Save()
            Me.LoadRelatedCasesGrid()
        End If
    End Sub

    ''' <summary>
    ''' The first argument is used only to infer T, which lets an anonymous type be named. VB treats
    ''' anonymous types with the same property names, types and order in one assembly as the same
    ''' type, so the cast succeeds.
    ''' </summary>
    Private Function Cast(Of T)(ByVal typeToCast As T, ByVal objectToCase As Object) As T
        Return CType(objectToCase, T)
    End Function

    Private Sub btnRemoveRelatedCaseBond_Click(sender As System.Object, e As System.EventArgs) Handles btnRemoveRelatedCase.Click
        ' A selection index of 0 or less is ignored, and the method exits without changes.
        If Me.fgRelatedCaseBonds.Selection.r1 <= 0 Then Exit Sub
        Dim row = Me.fgRelatedCaseBonds.Rows(Me.fgRelatedCaseBonds.Selection.r1)
        If row Is Nothing OrElse row.DataSource Is Nothing Then Exit Sub

        ' Template instance that must match the shape built in LoadRelatedCasesGrid so Cast can
        ' recover RelatedCaseBondID.
        Dim someObject = New With {.CaseNumber = "", .Charge = "", .RelatedCaseBondID = 0}
        Dim relatedCaseBondID As Integer = Me.Cast(someObject, row.DataSource).RelatedCaseBondID
        Me.RemoveRelatedCaseBond(relatedCaseBondID)
    End Sub

    ''' <summary>
    ''' Builds the right name from the bond type code and the upper-cased action. For example, code
    ''' CASH and action "edit" check "CASH_EDIT". Without a bond type the answer is always False.
    ''' </summary>
    Private Function HasRightsTo(ByVal actionName As String) As Boolean
        If Me.CaseBond.BondType IsNot Nothing Then
            Return Globals.Database.CurrentUser.Rights.CanAccess(CType(Me.CaseBond.BondType, CourtEntities.cBaseBondType).BondTypeCode & "_" & actionName.ToUpper())
        Else
            Return False
        End If
    End Function

End Class
