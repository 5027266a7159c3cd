' A Windows Forms user control showing the header of a civil court case: case type, file date,
' status, reopen details, alerts, balance and sent-to-collection state. Assigning CaseObject saves
' any previous case, binds the new one to the WithEvents field _case, sets date limits and panel
' visibility, then calls the overridden Refresh to fill the display text. Changes raised by the
' case, or made in the date boxes, lookups and collection checkbox, either update the case
' directly or are re-raised as IGeneralHeader events for the hosting form. Two flags guard against
' re-entry: _loading is set while a case is being bound, and mbloading is set while code itself
' sets the collection checkbox. Changing the reopen reason requires an active judge, which
' ValidateJudgeActive may ask the user to pick along with a division.
Imports FENRIZA.Court.Business
Imports System.ComponentModel

<ToolboxItem(False)> _
Public Class ucCaseGeneralHeaderCivil
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC
    Implements IGeneralHeader

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' InitializeComponent must run before CaseObject is assigned, because the CaseObject setter
    ''' writes to child controls such as pdbFileDate, tip and the panels. This constructor only ever
    ''' turns the total-case checkbox on, never off.
    ''' </summary>
    Public Sub New(ByVal pcCase As FENRIZA.Court.Business.cCase)
        MyBase.New(pcCase)
        InitializeComponent()
        CaseObject = pcCase
        SetAlertText()
        If pcCase.TotalCase Then
            chkTotalCase.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Raised by the bound case when its case type ID changes; no case or an ID of zero clears the
    ''' box. With the code-and-description setting on, a type with code "CA" and description "Civil
    ''' Action" shows as "CA-Civil Action".
    ''' </summary>
    Private Sub CaseTypeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _case.CaseTypeIDChanged
        If CaseObject Is Nothing OrElse CaseObject.CaseTypeID = 0 Then
            pttCaseType.Text = String.Empty
            Exit Sub
        End If

        If CourtGlobal.Settings.CaseTypeCodeAndDescriptionInGeneralScreen Then
            pttCaseType.Text = String.Format("{0}-{1}", CaseObject.CaseType.CaseType, CaseObject.CaseType.CaseTypeDescription)
        Else
            pttCaseType.Text = CaseObject.CaseType.CaseTypeDescription
        End If

    End Sub
#Region "Events"
    ' Events that are defined in IGeneralHeader and we need to "extent"
    ' New events are defined here and inherited events are tied to the correct event name

    Public Event CaseReopened As IGeneralHeader.CaseReopenedEventHandler Implements IGeneralHeader.CaseReopened
    Public Event ManageReopens As IGeneralHeader.ManageReopensEventHandler Implements IGeneralHeader.ManageReopens
    Public Event CaseStatusLookupChanged As IGeneralHeader.CaseStatusLookupChangedEventHandler Implements IGeneralHeader.CaseStatusLookupChanged
    ''' <summary>
    ''' These two events are Private, so only this class can raise them, but they still implement
    ''' the interface events, so a host that subscribes through IGeneralHeader receives them.
    ''' </summary>
    Private Event ReopenReasonLookupChanged As IGeneralHeader.ReopenReasnLookupChangedEventHandler Implements IGeneralHeader.ReopenReasnLookupChanged
    Private Event ReopenClosedDateChanged As IGeneralHeader.ReopenCloseDateChangedEventHandler Implements IGeneralHeader.ReopenCloseDateChanged
    Public Event ReopenDateChanged As IGeneralHeader.ReopenDateChangedEventHandler Implements IGeneralHeader.ReopenDateChanged

#End Region
    ''' <summary>
    ''' True only while the CaseObject setter runs; the open date, reopen reason and status handlers
    ''' check it so that binding a case does not trigger prompts or writes.
    ''' </summary>
    Private _loading As Boolean
    Private _subType As String = String.Empty
    ''' <summary>
    ''' Reachable only through IGeneralHeader; every assignment immediately re-evaluates which
    ''' sub-type panel is shown.
    ''' </summary>
    Private Property SubType() As String Implements IGeneralHeader.SubType
        Get
            Return _subType
        End Get
        Set(ByVal Value As String)
            _subType = Value
            SetFields()
        End Set
    End Property

    ''' <summary>
    ''' Each panel is shown only when the sub type matches its name without regard to case, so
    ''' "Probate" or "PROBATE" shows pnlSubType_Probate; any other value, including empty, hides all
    ''' four. The shown panel is brought to the front of the z-order and the hidden ones are sent to
    ''' the back.
    ''' </summary>
    Private Sub SetFields()

        pnlSubType_Foreclosure.Visible = (SubType.ToLower = "foreclosure")
        If pnlSubType_Foreclosure.Visible = True Then
            pnlSubType_Foreclosure.BringToFront()
        Else
            pnlSubType_Foreclosure.SendToBack()
        End If

        pnlSubType_Guardianship.Visible = (SubType.ToLower = "guardianship")
        If pnlSubType_Guardianship.Visible Then
            pnlSubType_Guardianship.BringToFront()
        Else
            pnlSubType_Guardianship.SendToBack()
        End If


        pnlSubType_Probate.Visible = (SubType.ToLower = "probate")
        If pnlSubType_Probate.Visible Then
            pnlSubType_Probate.BringToFront()
        Else
            pnlSubType_Probate.SendToBack()
        End If


        pnlSubType_SmallClaims.Visible = (SubType.ToLower = "smallclaims")
        If pnlSubType_SmallClaims.Visible Then
            pnlSubType_SmallClaims.BringToFront()
        Else
            pnlSubType_SmallClaims.SendToBack()
        End If


    End Sub

    ''' <summary>
    ''' Holds the same object as ClassObject but is declared WithEvents, so the Handles clauses in
    ''' this class receive the case's change events; reassigning it in the CaseObject setter moves
    ''' those handlers to the new case.
    ''' </summary>
    Private WithEvents _case As Court.Business.cCase
    Public Property CaseObject() As Court.Business.cCase Implements IGeneralHeader.CaseObject
        Get
            ' Returns Nothing when the base holds no object or an object that is not a cCase.
            Return TryCast(ClassObject, Court.Business.cCase)
        End Get
        Set(ByVal value As Court.Business.cCase)
            ' Set first so that case events fired while the new case is bound are ignored by the
            ' handlers that check _loading.
            _loading = True
            ' The outgoing case is saved before it is replaced, so its pending edits are written
            ' before this control lets go of it.
            If ClassObject IsNot Nothing Then
                ClassObject.Save()
            End If
            ClassObject = value
            _case = value
            ' Starts as the client clock; the database time is preferred, and if that call throws,
            ' the client clock value remains.
            Dim Now As Date = Date.Now()
            Try
                Now = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime()
            Catch ex As Exception

            End Try
            If _case IsNot Nothing Then

                _CaseOpenDateCache = _case.CaseOpenDate
                ' The file date limit is the later of today and the case's open date, so a stored
                ' future open date stays within range. If today is the 10th and the case opens on
                ' the 12th, the limit is the 12th.
                If _case.CaseOpenDate.Date > Now.Date Then
                    pdbFileDate.MaxDate = _case.CaseOpenDate.Date
                Else
                    pdbFileDate.MaxDate = Now.Date()
                End If
                tip.ToolTipTitle = "Uniform Case #"
                tip.SetToolTip(picHelp, CaseObject.UniformCaseNumber)
                SetReOpenReasonLookup()
                ' The complex-case and appeal panels follow the court type's presentation flags;
                ' the appeal panel appears only for lower-tribunal court types.
                pnlComplexCase.Visible = CaseObject.CourtTypePresentation.ComplexCase
                If CaseObject.CourtTypePresentation.LowerTribunal = True Then
                    pnlAppeal.Visible = True
                    pnlAppeal.BringToFront()
                Else
                    pnlAppeal.Visible = False
                    pnlAppeal.SendToBack()
                End If

            Else
                _CaseOpenDateCache = Date.MinValue
                pnlComplexCase.Visible = False
            End If
            _loading = False
            ' Called after _loading is cleared; the overridden Refresh fills the display fields
            ' and replaces the file date limit set above.
            Me.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Passes the case's reopen event on to hosts unchanged, with the same sender and arguments.
    ''' </summary>
    Private Sub HandleCaseReopened(ByVal sender As cCaseReopen, ByVal e As System.EventArgs) Handles _case.CaseReopened
        RaiseEvent CaseReopened(sender, e)
    End Sub

    ''' <summary>
    ''' Set in the CaseObject setter to the bound case's open date, or to Date.MinValue when no case
    ''' is bound.
    ''' </summary>
    Private _CaseOpenDateCache As Date = Date.MinValue

    Private Sub ucCaseGeneralHeader_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

    End Sub

    Private Sub ucCaseGeneralHeader_ReadOnlyBeingSet(ByVal sender As Object, ByVal e As FENRIZA.DradaNo.ReadOnlyBeingSetEventArgs) Handles MyBase.ReadOnlyBeingSet
    End Sub

    ''' <summary>
    ''' Keeps the disposition date equal to the close date each time the bound case reports a new
    ''' close date.
    ''' </summary>
    Private Sub _case_CaseClosedDateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _case.CaseCloseDateChanged
        ' need to force the disposition date to save on the case
        _case.DispositionDate = _case.CaseCloseDate
    End Sub

    ''' <summary>
    ''' Ignored while binding and for deleted cases. A cleared open date prompts for a date when no
    ''' previous date exists; otherwise the previous date is restored on the case and pushed back
    ''' into the picker. The charges are then aligned to the open date on every path, including when
    ''' the date is left blank.
    ''' </summary>
    Private Sub _case_CaseOpenDateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _case.CaseOpenDateChanged
        If _loading OrElse _case.CaseStatus = "DELETED" Then Exit Sub
        If CaseObject Is Nothing Then Exit Sub
        If CaseObject.CaseOpenDate = Nothing Then
            If CaseObject.PreviousCaseOpenDate = Nothing Then
                MessageBox.Show("Case File Date cannot be left blank.  Please enter the case file date.", "Enter Case File Date", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Case File Date cannot be left blank.  Reverting back to the original case file date.", "Reverting Case File Date", MessageBoxButtons.OK, MessageBoxIcon.Information)
                CaseObject.CaseOpenDate = CaseObject.PreviousCaseOpenDate
                pdbFileDate.Invalidate()
                pdbFileDate.Value = CaseObject.CaseOpenDate
                pdbFileDate.Refresh()
                pdbFileDate.Validate()
            End If
        End If
        ' Need to set all the creditcharge fields to be the same as the case open date
        _case.UpdateCaseChargesArrestDateToCaseOpenDate()
    End Sub

    ''' <summary>
    ''' Checks run only when the entered value differs from the case's close date. Changing an
    ''' existing close date requires the ChangeCloseDate right, and a denial reverts the box and
    ''' cancels. Dates later than the database's current date, comparing date parts only, are
    ''' refused the same way. If reading the box's value throws, dtValue stays Nothing.
    ''' </summary>
    Private Sub ptgdbClosedDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ptgdbClosedDate.Validating
        Dim dtValue As Date = Nothing
        Try
            dtValue = DirectCast(sender, DradaNo.FENRIZADateBox).Value
        Catch ex As Exception

        End Try
        ' A case with no close date yet skips the rights check but still gets the future-date check.
        If Not dtValue = CaseObject.CaseCloseDate Then
            If CaseObject.CaseCloseDate <> Nothing AndAlso Not CourtGlobal.CheckRights(CaseObject.ToBaseItem, "Change Case Closed Date", "ChangeCloseDate") Then
                e.Cancel = True
                DirectCast(sender, DradaNo.FENRIZADateBox).Value = CaseObject.CaseCloseDate
                Exit Sub
            End If
            If dtValue.Date > CourtGlobal.Database.GetCurrentDateTime.Date Then
                MessageBox.Show("Cannot set this date to a future date", "Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Information)
                DirectCast(sender, DradaNo.FENRIZADateBox).Value = CaseObject.CaseCloseDate
                e.Cancel = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' True while code sets chkSentToCollection, so that its CheckedChanged handler does not send
    ''' or recall.
    ''' </summary>
    Private mbloading As Boolean = False
    ''' <summary>
    ''' In design mode only the base refresh runs. Otherwise the display is rebuilt between
    ''' SuspendLayout and ResumeLayout; nothing is rebuilt when no case is bound.
    ''' </summary>
    Public Overrides Sub Refresh() Implements IGeneralHeader.Refresh
        If Me.DesignMode Then
            MyBase.Refresh()
            Exit Sub
        End If
        MyBase.Refresh()
        If CaseObject Is Nothing Then Exit Sub
        Me.SuspendLayout()
        ' Unlike CaseTypeChanged, this leaves the existing text in place when the type or its
        ' description is missing.
        If CaseObject.CaseType IsNot Nothing AndAlso _
        Not String.IsNullOrEmpty(CaseObject.CaseType.CaseTypeDescription) Then
            If CourtGlobal.Settings.CaseTypeCodeAndDescriptionInGeneralScreen Then
                pttCaseType.Text = String.Format("{0}-{1}", CaseObject.CaseType.CaseType, CaseObject.CaseType.CaseTypeDescription)
            Else
                pttCaseType.Text = CaseObject.CaseType.CaseTypeDescription
            End If
        End If
        ' The limit is one second past midnight at the end of the database's current day, so any
        ' time on the current day is accepted. A database time of 14:30 on the 10th gives a limit
        ' of 00:00:01 on the 11th.
        pdbFileDate.MaxDate = FENRIZALib.Conversion.CDateFromObj(DateAdd(DateInterval.Second, 1, DateAdd(DateInterval.Day, 1, CourtGlobal.DataLayer.DataBase.GetCurrentDateTime.Date)))
        ' Formats with group separators and two decimals; 1234.5 shows as "1,234.50".
        lblBalance2.Text = Format(CaseObject.CaseFees.TotalEffectiveAmountOutstanding(), "##,##0.00")


        SetAlertText()
        mbloading = True
        ' Set while mbloading is true so the checkbox handler does not send or recall the case.
        chkSentToCollection.Checked = (CaseObject.SentToCollectionDate <> Nothing)
        ' To get a readonly property of JudgeRecusalReason check if this case can elect Driving School. This will populate the reason for us
        CaseObject.CanElectDrivingSchool(False)
        mbloading = False
        SetTextOnChkSentToCollections()
        Me.ResumeLayout()
    End Sub
    ''' <summary>
    ''' Reacts to property changes reported by the base class; only SentToCollectionDate has an
    ''' effect, which is to update the collection label.
    ''' </summary>
    Private Sub ucCaseGeneralHeader_ClassValueChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles MyBase.ClassValueChanged
        Select Case e.PropertyName
            Case "AgencyID", "ReOpenDate", "CaseCloseDate", "ReOpenCloseDate"
                ' not implemented at this time
            Case "SentToCollectionDate"
                SetTextOnChkSentToCollections()
        End Select
    End Sub

    Private Sub btnManageReopens_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManageReopens.Click
        ' The host receives the case itself as sender and does the reopen management.
        RaiseEvent ManageReopens(CaseObject, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' For the JurisdictionID field, the lookup is limited to the jurisdictions of the case's
    ''' agency and titled with its name. Other fields, or a case whose AgencyID finds no agency,
    ''' leave the lookup unchanged.
    ''' </summary>
    Private Sub fenriZaClassAssigner1_LookupRequested(ByVal sender As Object, ByVal e As FENRIZA.DradaNo.FENRIZAClassAssigner.LookupRequestedEventArgs) Handles fenriZaClassAssigner1.LookupRequested
        ' to filter the lookups according to the case information
        Dim pcLawEnforcement As cPartyAgency = DirectCast(CourtGlobal.Globals.PartyAgencies(CaseObject.AgencyID), cPartyAgency)

        If e.Classinfo.FieldName = "JurisdictionID" AndAlso pcLawEnforcement IsNot Nothing Then
            e.LookupForm.DataSource = pcLawEnforcement.Jurisdictions
            e.LookupForm.Text = String.Concat("Possible Jurisdictions for ", pcLawEnforcement.DisplayName)
        End If
    End Sub

    ''' <summary>
    ''' Clearing a reopen date the case already has is refused and reverted. Any other value,
    ''' including a first reopen date, is written to the case and reported through ReopenDateChanged
    ''' with the date box as sender.
    ''' </summary>
    Private Sub fenrizaReopenDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles fenrizaReopenDate.Validating
        If CaseObject Is Nothing Then Exit Sub
        If fenrizaReopenDate.Value = Nothing AndAlso CaseObject.ReOpenDate <> Nothing Then
            MessageBox.Show("This date cannot be removed.  Please delete the reopen instead.", "Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Information)
            e.Cancel = True
            fenrizaReopenDate.Value = CaseObject.ReOpenDate
            Exit Sub
        End If
        CaseObject.ReOpenDate = fenrizaReopenDate.Value
        RaiseEvent ReopenDateChanged(fenrizaReopenDate, e)
    End Sub

    Private Sub ptgdbReopenedCloseDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ptgdbReopenedCloseDate.Validating
        ' Only forwards the validation to the host; the case itself is not updated here.
        RaiseEvent ReopenClosedDateChanged(ptgdbReopenedCloseDate, e)
    End Sub

    ''' <summary>
    ''' Divisions come from the judge when a judge is assigned and has any, otherwise from the court
    ''' type, otherwise from the case type. With none, no dialog opens and DivisionID is unchanged.
    ''' The dialog shows DivisionName under the caption "Division", returns the hidden DivisionID
    ''' column, and on OK that value is converted to an integer and stored on the case.
    ''' </summary>
    Private Sub SelectDivision(ByRef tcase As cCase)

        Using PartyQueryForm As New Global.FENRIZA.DradaNo.frmLookup("", Nothing)
            Dim divisions As FENRIZA.Court.Business.cDivisions = Nothing

            ' When a judge is selected, the divisions that the judge has access to will be 
            ' used to select from.  Else,  the court type's divisions will be used.
            If tcase.JudgeID > 0 AndAlso _
            tcase.Judge IsNot Nothing AndAlso _
            CType(tcase.Judge, Court.Business.cPartyJudge).Divisions.Count > 0 Then
                divisions = CType(tcase.Judge, Court.Business.cPartyJudge).Divisions
                '  if the case type has divisions defined, open the look up to select from them
            ElseIf tcase.CourtType IsNot Nothing AndAlso tcase.CourtType.Divisions.Count > 0 Then
                divisions = tcase.CourtType.Divisions
            ElseIf tcase.CaseType IsNot Nothing AndAlso tcase.CaseType.Divisions.Count > 0 Then
                divisions = tcase.CaseType.Divisions
            End If

            If divisions IsNot Nothing Then
                PartyQueryForm.DataSource = divisions
                Dim pcColDisplay As New FENRIZA.DradaNo.FENRIZAColumnInfo("DivisionName")
                pcColDisplay.Caption = "Division"
                pcColDisplay.ShowOnSearch = False
                Dim pcColValue As New FENRIZA.DradaNo.FENRIZAColumnInfo("DivisionID")
                pcColValue.ShowOnSearch = False
                pcColValue.Hidden = True
                PartyQueryForm.LookupControl.GridColumns.Add(pcColValue)
                PartyQueryForm.LookupControl.GridColumns.Add(pcColDisplay)
                PartyQueryForm.LookupControl.ValueFieldName = "DivisionID"
                PartyQueryForm.LookupControl.ShowSearch = True
                If PartyQueryForm.ShowDialog = DialogResult.OK Then
                    tcase.DivisionID = FENRIZALib.Conversion.CIntFromObj(PartyQueryForm.SelectedValue)
                End If
            End If
        End Using

    End Sub

    ''' <summary>
    ''' Returns True when automatic judge reassignment succeeds, or when the user picks an active
    ''' judge that the case can take. Returns False when no case is bound, or when the user
    ''' declines, cancels, picks an inactive judge, or picks a judge the case refuses; in that last
    ''' case the recusal reason is shown.
    ''' </summary>
    Private Function ValidateJudgeActive() As Boolean
        Dim blReOpen As Boolean = False
        If _case Is Nothing Then Return blReOpen
        ' Business rule is "if the case is closed for any reason other than a type_out, when it is "reopened" the last assigned Judge becomes active again"
        ' Added a check to make sure that there is an active judge after we try to make the judge active.
        ' also check to see if the judge is recused

        If _case.AutoCaseReopenJudgeAssignment() = False Then
            If MessageBox.Show("It is required when re-opening a case to assign an active judge, " & _
                "either select a new judge or activate the current judge. Would you like to perform this action now?", "Re-Open Case", _
                            MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
                ' Now they have a choice of selecting a new judge
                Using frm As New frmSearchParty("", "JDG")
                    frm.AllowPartyCodeSelection = False
                    frm.Text = "Change Judge"
                    If frm.ShowDialog = DialogResult.OK Then
                        If _case.CanAssignJudge(frm.Party.PartyID) Then
                            ' The judge is saved on the case only when the judge is active.
                            If frm.Party.Active Then
                            ' The judge is stored and the case saved first; then the case party of
                            ' type JDG is pointed at the same judge, or created and saved when the
                            ' case has none.
                            _case.JudgeID = frm.Party.PartyID
                            _case.Save()
                            If _case.CaseParties.GetByCasePartyType("JDG") IsNot Nothing Then
                                _case.CaseParties.GetByCasePartyType("JDG").PartyID = frm.Party.PartyID
                            Else
                                Dim pcCaseObject As cCaseParty = DirectCast(_case.CaseParties.CreateNew, cCaseParty)
                                pcCaseObject.CasePartyType = "JDG"
                                pcCaseObject.PartyID = frm.Party.PartyID
                                pcCaseObject.CaseID = _case.CaseID
                                pcCaseObject.Save()
                            End If
                            ' The division is asked for only when the case has no division yet.
                            If _case.DivisionID = 0 Then
                                SelectDivision(_case)
                            End If
                                blReOpen = True
                            Else
                                MessageBox.Show("You selected a judge that is not active!", "Re-Open Case")
                            End If
                        Else
                            MessageBox.Show(_case.JudgeRecusalReason, "Cannot Select Judge", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                        ' Runs after every OK result from the judge search, whether or not a judge
                        ' was assigned.
                        CourtGlobal.Globals.CloseGlobalParty(frm.Party)
                    End If

                End Using

            End If
        Else
            blReOpen = True
        End If


        Return blReOpen
    End Function

    ''' <summary>
    ''' Set while code resets the reopen reason, so ReopenReason_Changed exits early if that reset
    ''' re-enters it.
    ''' </summary>
    Private _adjustingReopenReason As Boolean = False

    ''' <summary>
    ''' Exits when nothing is selected, while loading, or during its own resets. When the selected
    ''' value matches the original reason, nothing changes. With two or more unclosed reopens, the
    ''' reason is put back and the host is asked to manage reopens. Otherwise an active judge is
    ''' required: success raises ReopenReasonLookupChanged and reapplies the lookup group, and
    ''' failure clears the selection.
    ''' </summary>
    Private Sub ReopenReason_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles luReopenReason.SelectedValueChanged
        If Me.luReopenReason.SelectedIndex < 0 OrElse _loading OrElse _adjustingReopenReason OrElse MyBase.IsLoading Then
            ' no reason selected
            Exit Sub
        End If
        Dim pReason As String = CStr(luReopenReason.SelectedValue)
        ' Holds the value that GetFieldOriginalValue returns for ReOpenReason, which is compared
        ' with the new selection.
        Dim pOriginalPassword As String = CaseObject.ToBaseItem.GetFieldOriginalValue("ReOpenReason").ToString

        If pReason = pOriginalPassword Then
            ' no change!
            Exit Sub
        End If
        If CaseObject.CaseReopens.UnclosedReopensCount > 1 Then
            ' They must be deleted in the manage reopens so the index should be set to the current Reopen reason until either the second reopen is deleted or
            ' when the first reopen is closed
            Try
                _adjustingReopenReason = True
                CaseObject.ReOpenReason = pOriginalPassword
            Catch ex As Exception
                Throw ex
            Finally
                _adjustingReopenReason = False
            End Try
            RaiseEvent ManageReopens(CaseObject, EventArgs.Empty)
        ElseIf ValidateJudgeActive() = True Then
            RaiseEvent ReopenReasonLookupChanged(luReopenReason, EventArgs.Empty)
            Me.SetReOpenReasonLookup()
        Else
            luReopenReason.SelectedIndex = -1
        End If
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' The host is notified first; the case status is then read, and only a move from a stored CLOS
    ''' to REOP sends focus to the reopen date box.
    ''' </summary>
    Private Sub Status_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles luCaseStatus.SelectedValueChanged
        If _loading OrElse DesignMode Then Exit Sub
        Dim pStrOriginal As String = CaseObject.ToBaseItem.GetFieldOriginalValue("CaseStatus").ToString

        Dim pLookup As String = luCaseStatus.SelectedCode

        RaiseEvent CaseStatusLookupChanged(luCaseStatus, EventArgs.Empty)

        '  If the case status went from closed to reopened change focus to the Reopen date field
        If pStrOriginal = "CLOS" AndAlso CaseObject.CaseStatus = "REOP" Then
            fenrizaReopenDate.Focus()
        End If

        Me.Refresh()
    End Sub

    ''' <summary>
    ''' The court-type group is the current group with the trimmed court type code appended: group
    ''' "REOPEN" with code "CV " becomes "REOPENCV". The lookup switches to it only when it has at
    ''' least one entry.
    ''' </summary>
    Private Sub SetReOpenReasonLookup()
        ' retreive a lookup that has the court type code at the end of reopen reason

        Dim psLookupCode As String = luReopenReason.LookupGroup & CaseObject.CourtTypeCode.Trim()

        Using pcReasons As cLookups = CourtGlobal.Globals.Lookups.GetLookups(psLookupCode, "", "")
            If Not pcReasons Is Nothing AndAlso pcReasons.Count > 0 Then
                luReopenReason.LookupGroup = psLookupCode
            End If
        End Using
        ' if the client wants only to show the first reopen then only show the first reason
        ' let's get the original reopen that way it does not matter what we select.
        If CourtGlobal.Globals.Settings.ShowEarliestOrLatestCaseReopen = "E" AndAlso _case.CaseReopens.Count > 0 Then
            luReopenReason.Visible = False
            fenrizaReopenDate.Visible = False
            ptgdbReopenedCloseDate.Visible = False
            lblReOpenReason.Visible = False
            lblReopenDate.Visible = False
            lblReopenedClosedDate.Visible = False
            SetOriginalCaseReopen(False)
        End If
    End Sub
    ''' <summary>
    ''' Shows the original reopen's reason with its description and its dates, left blank when
    ''' unset, and shrinks the reason lookup to its minimum size. With no case or no original
    ''' reopen, the group is hidden and the lookup takes its maximum size. The doRefresh option
    ''' reloads the reopen first.
    ''' </summary>
    Private Sub SetOriginalCaseReopen(Optional ByVal doRefresh As Boolean = False)
        If _case IsNot Nothing Then
            ' if the client wants only to show the first reopen then only show the first reason
            ' let's get the original reopen that way it does not matter what we select.
            Dim cReopen As cCaseReopen = _case.OriginalCaseReopen
            If cReopen IsNot Nothing Then
                If doRefresh Then cReopen.Refresh()
                ' need to display the first reopen information
                Me.lblOrgReopenReason.Text = cReopen.ReopenReason & " - " & cReopen.ReopenReasonCivilDescription
                If cReopen.ReopenDate <> Nothing Then
                    Me.lblOrgReopenDate.Text = cReopen.ReopenDate.ToShortDateString
                Else
                    Me.lblOrgReopenDate.Text = String.Empty
                End If
                If cReopen.ReopenCloseDate <> Nothing Then
                    Me.lblOrgReopenCloseDate.Text = cReopen.ReopenCloseDate.ToShortDateString
                Else
                    Me.lblOrgReopenCloseDate.Text = String.Empty
                End If

                Me.OrgReopenGroupBox.Visible = True

                Me.luReopenReason.Size = Me.luReopenReason.MinimumSize
            Else
                Me.OrgReopenGroupBox.Visible = False
                Me.luReopenReason.Size = Me.luReopenReason.MaximumSize
            End If
        Else
            Me.OrgReopenGroupBox.Visible = False
            Me.luReopenReason.Size = Me.luReopenReason.MaximumSize
        End If
    End Sub
    ''' <summary>
    ''' Shows "NONE" when no case is bound or the case has no active process. Otherwise it shows the
    ''' description of the first active process action in list order, or empty text if none of them
    ''' is active.
    ''' </summary>
    Private Sub SetAlertText()
        ' Set the alert text
        If CaseObject Is Nothing OrElse CaseObject.ActiveProcess = False Then
            lblAlerts2.Text = "NONE"
        Else
            Dim cpa As cCaseProcessAction = Nothing
            Dim pText As String = String.Empty
            For x As Integer = 0 To CaseObject.CaseProcessActions.Count - 1
                cpa = CaseObject.CaseProcessActions.Items(x)
                If cpa.ActiveProcess Then
                    pText = cpa.ProcessActionType.ProcessActionTypeDescription
                    Exit For
                End If
            Next
            lblAlerts2.Text = pText
        End If
    End Sub

    ''' <summary>
    ''' mbloading is set here, so a change in the box does not run the CheckedChanged send or recall
    ''' logic.
    ''' </summary>
    Public Sub AdjustSentToCollections() Implements IGeneralHeader.AdjustSentToCollections

        ' Sets the Sent To Collection checkbox from the case's sent to collection date
        If _case Is Nothing Then Exit Sub
        ' The Finally block clears mbloading even if setting Checked throws, so later user clicks
        ' are still handled.
        Try
            mbloading = True
            If _case.SentToCollectionDate = Nothing Then
                chkSentToCollection.Checked = False
            Else
                chkSentToCollection.Checked = True
            End If
        Finally
            mbloading = False
        End Try
    End Sub

    ''' <summary>
    ''' Ignored for code-driven changes and when no case is bound. Without the
    ''' AllowCheckSendToCollections right, the box is flipped back while mbloading is true. Checking
    ''' the box sends the case unless it has no sendable amount; unchecking asks for confirmation
    ''' before recalling, and a "No" re-checks the box.
    ''' </summary>
    Private Sub chkSentToCollection_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSentToCollection.CheckedChanged
        If mbloading Then Exit Sub
        If _case Is Nothing Then Exit Sub
        If Not CourtGlobal.Rights.OnlyCanAccess("AllowCheckSendToCollections") Then
            CourtGlobal.ShowAccessDeniedBox("You are not allowed to modify the Sent To Collection checkbox.")
            mbloading = True
            chkSentToCollection.Checked = Not chkSentToCollection.Checked
            mbloading = False
            Exit Sub
        End If

        Select Case chkSentToCollection.Checked
            Case True
                If _case.GeneralHeaderSendToCollectionAmount = 0D Then
                    ' This fixes the problem where they didn't attach all the monies to a payment plan
                    ' and attempted to send the remaining amount to collection. The only remaning monies are related to a payment plan and not attached to the case itself
                    Dim pMessage As New System.Text.StringBuilder
                    Dim IsAssociatedToPaymentPlan As Boolean = False
                    ' Stops at the first payment plan with a positive sendable amount; that is
                    ' enough to choose the payment-plan message.
                    For Each p As cPaymentPlanCase In _case.PaymentPlanCases
                        If _case.PaymentPlanSendToCollectionAmount(p.PaymentPlanID) > 0D Then
                            IsAssociatedToPaymentPlan = True
                            Exit For
                        End If
                    Next
                    If IsAssociatedToPaymentPlan Then
                        pMessage.AppendLine("All monies owed on this case are associated with a payment plan.")
                        pMessage.AppendLine("Please navigate to the Payment Plan tab and send the payment plan to collections instead.")
                    Else
                        pMessage.AppendLine("There is no amount outstanding on this case!")
                    End If
                    MessageBox.Show(pMessage.ToString, "Cannot Perform Function", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    mbloading = True
                    chkSentToCollection.Checked = False
                    mbloading = False
                    Exit Sub
                End If
                ' Only send when not already sent
                If _case.SentToCollectionDate = Nothing Then

                    _case.SendToCollectionsAndAddCollectionFeeIfApplicable()
                    ' assign collection agency to this case
                    SetSentToCollectionAgencyID()

                    SetTextOnChkSentToCollections()
                End If

            Case False
                If MessageBox.Show("Are you sure you would like to recall this case from collections?", "Confirm Recall", _
                                    MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' The recall runs only when a sent date exists; otherwise the box simply stays
                    ' clear.
                    If Not _case.SentToCollectionDate = Nothing Then
                        _case.UNDOSendToCollectionsAndRemoveCollectionFeeIfApplicable()

                        SetTextOnChkSentToCollections()
                    End If
                Else
                    Try
                        mbloading = True
                        chkSentToCollection.Checked = True
                    Finally
                        mbloading = False
                    End Try
                    Exit Sub
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Runs only when at least one party agency has the primary sub type COLL; the court type then
    ''' decides between automatic assignment and asking the user with frmSelectAgency. Any exception
    ''' is swallowed, so the send already done stays in place.
    ''' </summary>
    Private Sub SetSentToCollectionAgencyID()
        Try
            If CourtGlobal.Globals.PartyAgencies.GetFilteredSortedArray(String.Empty, "PrimaryPartySubType='COLL'").Count > 0 Then

                If _case.CourtType.AutoAssignCollectionAgency Then
                    _case.AutoAssignToCollectionAgency()
                Else
                    Using frm As New frmSelectAgency("Select Collection Agency", _case)
                        frm.ShowDialog()
                    End Using
                End If
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Builds "Sent to {agency} ({short date} - {amount})"; an agency with code "XCOL" and an
    ''' amount of 125 gives "Sent to XCOL (" followed by the date and " - 125.00)". The agency name
    ''' falls back to "Collection" when the ID is zero or the agency's code is empty. With no case
    ''' bound, the label is left unchanged.
    ''' </summary>
    Private Sub SetTextOnChkSentToCollections()
        If _case IsNot Nothing Then
            If _case.SentToCollectionDate <> Nothing Then
                ' Get the name of the agency for this label
                Dim agencyName As String = ""
                Try

                    agencyName = If(_case.SentToCollectionAgencyID > 0, CourtGlobal.Globals.PartyAgencies(_case.SentToCollectionAgencyID).PartyCode, "Collection")
                    agencyName = If(String.IsNullOrEmpty(agencyName), "Collection", agencyName)

                Catch

                End Try

                lblSentToCollections.Text = String.Format("Sent to {2} ({0} - {1})", _
                _case.SentToCollectionDate.ToShortDateString, _case.SentToCollectionAmount.ToString("0.00"), agencyName)
            Else
                lblSentToCollections.Text = "Send To Collection"
            End If
        End If
    End Sub
End Class
