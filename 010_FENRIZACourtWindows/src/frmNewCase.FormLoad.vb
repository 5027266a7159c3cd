' Drives the new-case wizard form from load to its first charge actions. On load it builds a new
' case, sets up tooltips and grid editors for parties, charges and events, and adds a first blank
' charge row and event row. When a co-defendant base case ID is set, it copies the base case's
' fields into the new case and numbers it. Other handlers re-run court-type setup after the form
' is shown, size the MDI tab font, and delete or copy charges. These keep each charge grid row's
' UserData and column 0 in step with the case's charge list.
Imports FENRIZA.DradaNo
Imports FENRIZA.Court.Business
Imports C1.Win.C1FlexGrid
Imports FENRIZALib
Imports Infragistics.Win.UltraWinTabbedMdi
Partial Public Class frmNewCase
    Inherits FENRIZA.DradaNo.FENRIZAForm

    Private Sub frmNewCase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' _bLoading stays True through the setup below and is cleared just before the
        ' single-court-type defaulting, so only that step and later ones run with it False.
        _bLoading = True
        _case = New cCase(CourtGlobal.Database, CourtGlobal.Globals)
        ' The date comes from the database clock, not the local machine. It sets the default open
        ' year and caps the open-date picker.
        Dim dt As Date = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime
        _case.CaseOpenYear = dt.Year


        ' The key name is made by casting the configured key value to the Shortcut enum and
        ' calling ToString. If WizardPrevious held Shortcut.F7, the tip would read "Previous Page
        ' (F7 or Ctrl+Left Arrow)".
        ttpToolTip1.SetToolTip(btnBack, "Previous Page (" & CType(CourtGlobal.CourtKeys.WizardPrevious, Shortcut).ToString & " or Ctrl+Left Arrow)")

        ttpToolTip1.SetToolTip(btnNext, "Next Page (" & CType(CourtGlobal.CourtKeys.WizardNext, Shortcut).ToString & " or Ctrl+Right Arrow)")
        ttpToolTip1.SetToolTip(btnFinish, "Finish Case (" & CType(CourtGlobal.CourtKeys.WizardFinish, Shortcut).ToString & ")")
        ttpToolTip1.SetToolTip(picDuplicate, "Duplicate Charge (" & CType(CourtGlobal.CourtKeys.DuplicateRow, Shortcut).ToString & ")")
        ttpToolTip1.SetToolTip(picDeleteCharge, "Delete Charge (" & CType(CourtGlobal.CourtKeys.DeleteRow, Shortcut).ToString & ")")

        ' Using dt.Date makes today, by the server clock, the last date that can be picked.
        pdbCaseOpenDate.MaxDate = dt.Date

        SetupTranslation()

        ' With no allowed court types the form closes, and Exit Sub skips all grid and case setup
        ' below.
        If _AllowedCourtTypes.Count = 0 Then
            MsgBox("Your role (" & CourtGlobal.Globals.Roles(CourtGlobal.CurrentUser.RoleID).RoleName & ") does not have the rights to Add any Court Types!", MsgBoxStyle.Exclamation, "Action Not Allowed")
            Me.Close()
            Exit Sub
        End If

        'Party type array here----------------------------
        Dim pitt As New FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox With {.UseTextOnFlexGrid = False, .FENRIZADisplayClassObject = CourtGlobal.Globals.CasePartyTypes}
        pitt.SetTranslationFromFieldDefaults("tblCaseParty", "CasePartyType")
        pitt.ShowMessageBoxOnError = False
        pitt.BorderStyle = BorderStyle.None
        pitt.Init()
        ' The data map is attached to a named style, so it applies only to party cells given the
        ' "CasePartyType" style.
        fgParties.Styles.Add("CasePartyType").DataMap = GetDataMap("tblCaseParty", "CasePartyType")

        'END party Type array here------------------------

        'InitialChargeStatus and ProsecutorChargeStatus comboboxes here ------------------------------------
        Dim cbInit As FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox = New FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox
        ' Both status editors use the Lookups source and differ only in name and field defaults.
        ' They are attached through named styles, not columns, so they apply only to cells given
        ' those styles.
        With cbInit
            .Name = "INIT"
            .UseTextOnFlexGrid = False
            .FENRIZADisplayClassObject = CourtGlobal.Globals.Lookups
            .SetTranslationFromFieldDefaults("tblCaseCharge", "InitialChargeStatus")
            .ShowMessageBoxOnError = False
            .BorderStyle = BorderStyle.None
            .Init()
        End With
        Dim cbPros As FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox = New FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox
        With cbPros
            .Name = "PROS"
            .UseTextOnFlexGrid = False
            .FENRIZADisplayClassObject = CourtGlobal.Globals.Lookups
            .SetTranslationFromFieldDefaults("tblCaseCharge", "ProsecutorChargeStatus")
            .ShowMessageBoxOnError = False
            .BorderStyle = BorderStyle.None
            .Init()
        End With
        fgCaseCharges.DrawMode = DrawModeEnum.OwnerDraw 'required to "untick" the checkbox for future rows
        fgCaseCharges.Styles.Add("InitialChargeStatus").Editor = cbInit
        fgCaseCharges.Styles.Add("ProsecutorChargeStatus").Editor = cbPros
        '-------------------------------------------------------------------------------------------------

        'InitialStatute text box here ---------------
        ttbInitialCaseCharge = New FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox
        ' This editor is kept in a field rather than a local. Its filter limits the statute lookup
        ' to entries whose Active field equals "True", compared without regard to case.
        With ttbInitialCaseCharge
            .UseTextOnFlexGrid = False
            .FENRIZADisplayClassObject = CourtGlobal.Globals.Statutes
            .Name = "ttbInitialCaseCharge"
            .SetTranslationFromFieldDefaults("tblCaseCharge", "InitialStatuteID")
            ' With this setting on, the lookup shows code and description, which pairs with the
            ' column merge further down.
            If CourtGlobal.Settings.ShowChargeDescriptionInNewCase Then
                .FENRIZALookupDisplayField = "UserDefinedCodeAndDescription"
            End If
            .ShowMessageBoxOnError = False
            .BorderStyle = BorderStyle.None
            .FENRIZAFilter.CaseInsensitive = True
            .FENRIZAFilter.ComparisonType = ComparisonTypes.fenrizaEquals
            .FENRIZAFilter.Field = "Active"
            .FENRIZAFilter.Value = "True"
            .Init()
        End With
        fgCaseCharges.Cols("InitialStatuteID").Editor = ttbInitialCaseCharge
        '------------ END Statutes text box ---------

        Dim pittArr As New FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox With {.UseTextOnFlexGrid = False, .FENRIZADisplayClassObject = CourtGlobal.Globals.PartyAgencies}
        pittArr.SetTranslationFromFieldDefaults("tblCaseCharge", "ArrestingAgencyID")
        pittArr.ShowMessageBoxOnError = False
        pittArr.BorderStyle = BorderStyle.None
        pittArr.Init()
        fgCaseCharges.Cols("ArrestingAgencyID").Editor = pittArr

        ' Back and fore colours match and there is no border, so any cell given "NoCell" looks
        ' empty even if it holds text.
        Dim csNoCell As C1.Win.C1FlexGrid.CellStyle = fgCaseCharges.Styles.Add("NoCell")
        csNoCell.DataType = Type.GetType("System.String")
        csNoCell.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None
        csNoCell.BackColor = Color.AliceBlue
        csNoCell.ForeColor = Color.AliceBlue

        ' One date box instance is the editor for both date columns and the ArrestDate style. Its
        ' MaxDate is read once, as a full date-time, when the form loads.
        Dim pdbTmp As New FENRIZA.GalsaLix.CourtDateBox
        pdbTmp.BorderStyle = BorderStyle.None
        pdbTmp.MaxDate = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime()
        fgCaseCharges.Cols("ArrestDate").Editor = pdbTmp

        fgCaseCharges.Cols("OffenseDate").Editor = pdbTmp

        Dim csArrestDate As C1.Win.C1FlexGrid.CellStyle = fgCaseCharges.Styles.Add("ArrestDate")
        csArrestDate.Editor = pdbTmp
        csArrestDate.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Double
        csArrestDate.Border.Color = Color.FromArgb(127, 157, 185)
        csArrestDate.BackColor = SystemColors.Window
        csArrestDate.ForeColor = SystemColors.WindowText

        ' Upper-casing applies only to cells given the "ArrestingAgencyCaseNumber" style.
        Dim pttArrtAgencyCaseNumber As New TextBox With {.CharacterCasing = CharacterCasing.Upper}
        fgCaseCharges.Styles.Add("ArrestingAgencyCaseNumber").Editor = pttArrtAgencyCaseNumber


        ' Column 2 is hidden and its width added to column 1. With widths 100 and 150, column 1
        ' becomes 250 wide.
        If CourtGlobal.Globals.Settings.ShowChargeDescriptionInNewCase Then
            fgCaseCharges.Cols.Item(1).Width += fgCaseCharges.Cols.Item(2).Width
            fgCaseCharges.Cols(2).Visible = False
        End If

        ' Blank entry rows are added before the event-type editor and appearance-reason list are
        ' attached.
        AddCaseChargeRow(Nothing)
        AddCaseEventRow()

        Dim pttEventType As New FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox With {.UseTextOnFlexGrid = False, .FENRIZADisplayClassObject = CourtGlobal.Globals.EventTypes}
        pttEventType.SetTranslationFromFieldDefaults("tblEvent", "EventTypeID")
        pttEventType.ShowMessageBoxOnError = False
        pttEventType.BorderStyle = BorderStyle.None
        pttEventType.Init()
        fgCaseEvents.Cols("EventTypeID").Editor = pttEventType

        ' Lookups in the group "appearancereason", matched without regard to case, give their
        ' descriptions in sorted order. The list starts with " |", so the first choice is a single
        ' space. Descriptions "Trial" and "Arraignment" give " |Arraignment|Trial".
        Dim arrReason As String() = (From x In CourtGlobal.Globals.Lookups Where x.LookupGroup.ToLower = "appearancereason" Select x.Description Order By Description).ToArray
        fgCaseEvents.Cols(miEventAppearanceReason).ComboList = " |" & String.Join("|", arrReason)
        System.Array.Resize(arrReason, 0) : arrReason = Nothing


        ' The docket grid control gets the same _case object and fills the group box. It allows
        ' pasted images only when a main form handle exists and that form allows them.
        Dim ucd As New ucCaseDocketGridControl(_case)
        ucd.Name = "ucCaseDocketGridControl"
        ugbCaseDockets.Controls.Add(ucd)
        ucd.Dock = DockStyle.Fill
        ucd.BringToFront()
        If CourtGlobal.HandleToMainForm IsNot Nothing Then
            ucd.EnablePasteImages = CourtGlobal.HandleToMainForm.EnablePasteImages
        Else
            ucd.EnablePasteImages = False
        End If
        pdbCaseOpenDate.Value = CourtGlobal.Database.GetCurrentDateTime

        ' When the base case can't be opened, nothing but CodefendantBaseCaseID and the options
        ' panel's visibility changes in this branch.
        If CodefendentBaseCaseID > 0 Then
            _case.CodefendantBaseCaseID = CodefendentBaseCaseID
            If CourtGlobal.CurrentUser.Rights.OnlyCanAccess("SelectItemsForChildCase") = True Then
                pnlChildCaseSelectionOptions.Visible = True
            End If
            Dim caseMain As cCase = CourtGlobal.Globals.OpenGlobalCase(CodefendentBaseCaseID)
            If caseMain IsNot Nothing Then
                ' Both the title and the judge-assign reason swap "Co-Defendant" for the label's
                ' text, so the wording shown comes from lblReplaceCodefendantWithThisText.
                Me.Text = "New Co-Defendant Case"

                Me.Text = Me.Text.Replace("Co-Defendant", lblReplaceCodefendantWithThisText.Text)


                _case.CourtTypeID = caseMain.CourtTypeID
                _case.CaseTypeID = caseMain.CaseTypeID
                _case.BaseCaseIDForCodefendant = CodefendentBaseCaseID
                _case.AgencyID = caseMain.AgencyID
                _case.JurisdictionID = caseMain.JurisdictionID
                _case.JudgeID = caseMain.JudgeID
                _case.JudgeAssignReason = "Co-Defendant Case"
                _case.JudgeAssignReason = _case.JudgeAssignReason.Replace("Co-Defendant", lblReplaceCodefendantWithThisText.Text)

                ' Year, sequence number, open date and court type are all set before
                ' DefendantIdentifier and the two AssignCaseNumber calls, which receive the case
                ' with these values in place.
                _case.CaseOpenYear = caseMain.CaseOpenYear
                _case.CaseSequenceNumber = caseMain.CaseSequenceNumber
                _case.CaseOpenDate = caseMain.CaseOpenDate
                _case.CountyBranchID = caseMain.CountyBranchID
                If CourtGlobal.Globals.Settings.UseParentCaseStyle Then
                    _case.CaseStyle = caseMain.CaseStyle
                End If
                ' The identifier is the base case's next available letter, counting from the court
                ' type's FirstDefendantIdentifier.
                _case.DefendantIdentifier = caseMain.GetNextAvailableCaseNumberLetter(CourtGlobal.Globals.CourtTypes(_case.CourtTypeID).FirstDefendantIdentifier)

                ' The same method gives the plain number when passed False and the uniform number
                ' when passed True.
                _case.CaseNumber = _case.CourtType.AssignCaseNumber(_case, False)
                _case.UniformCaseNumber = _case.CourtType.AssignCaseNumber(_case, True)
                ' The base case is closed only after its last use here.
                CourtGlobal.Globals.CloseGlobalCase(caseMain, False)
                Me.ShowCaseNumberInTitlebar()

                ' The open date copied from the base case is cleared once numbering is done, so
                ' the new case does not keep the base case's date.
                _case.CaseOpenDate = Nothing

                ' Court type and case type are locked unless the user has the
                ' ChangeCourtTypeAndCaseTypeOnChildCase right.
                Dim bl As Boolean = Not CourtGlobal.CurrentUser.Rights.OnlyCanAccess("ChangeCourtTypeAndCaseTypeOnChildCase")
                Me.pittCourtType.Readonly = bl
                Me.pittCaseType.Readonly = bl

                DoCourtType(False)
            End If
        End If

        LoadAttorneyTypes()

        ' Case-type fields are hidden when no case types exist at all.
        If CourtGlobal.Globals.CaseTypes Is Nothing OrElse CourtGlobal.Globals.CaseTypes.Count <= 0 Then
            HideShowCaseTypeFields(False)
        End If

        _bLoading = False

        ' Court types other than "NONCASE" are counted. Only when exactly one remains is it
        ' assigned, with case-type fields shown or hidden by whether it has case types. With two
        ' or more, nothing is preselected.
        Dim lst As List(Of cCourtType) = CourtGlobal.Globals.CourtTypes.Where(Function(x) x.CourtType <> "NONCASE").ToList
        If lst IsNot Nothing AndAlso lst.Count = 1 Then
            Dim ct As cCourtType = lst.FirstOrDefault
            _case.CourtTypeID = ct.CourtTypeID
            If ct.CaseTypes Is Nothing OrElse ct.CaseTypes.Count = 0 Then
                HideShowCaseTypeFields(False)
            Else
                HideShowCaseTypeFields(True)
            End If
        End If
        btnAddCodefendant.Enabled = False
        ' A lower tribunal number from CaseFile fills both the civil and criminal boxes.
        If CaseFile IsNot Nothing Then
            txtLowerTrib_Civil.Text = CaseFile.LowerTribunalCaseNumber
            txtLowerTribunal_Criminal.Text = CaseFile.LowerTribunalCaseNumber
        End If

        ' Quick entry lets date and time be typed directly in the event grid and hides the judge
        ' column.
        _quickEventEntryMode = CourtGlobal.Globals.Settings.NewCaseQuickEventEntry
        If _quickEventEntryMode Then
            fgCaseEvents.Cols(Me.miEventDate).AllowEditing = True
            fgCaseEvents.Cols(Me.miEventTime).AllowEditing = True
            fgCaseEvents.Cols(Me.miEventJudge).Visible = False
        End If

    End Sub
    Private Sub frmNewCase_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' This runs after Load, so court-type setup runs again here when exactly one court type
        ' and one case type are allowed. That can include a second call after the co-defendant
        ' branch.
        If _AllowedCourtTypes.Count = 1 AndAlso _AllowedCaseTypes.Count = 1 Then
            DoCourtType(False)
        End If
    End Sub

    Private Sub frmNewCase_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' The tab font size is reapplied from settings on each activation, but only when the MDI
        ' parent is frmMain and has a tab for this form.
        If Me.MdiParent IsNot Nothing Then
            If TypeOf Me.MdiParent Is frmMain AndAlso Me.MdiParent IsNot Nothing Then
                Dim fm As frmMain = CType(Me.MdiParent, frmMain)
                Dim tab As MdiTab = fm.utMDI.TabFromForm(Me)
                If Not tab Is Nothing Then
                    tab.Settings.TabAppearance.FontData.SizeInPoints = Convert.ToSingle(CourtGlobal.Globals.Settings.CaseTabFontSize)
                End If
            End If
        End If
    End Sub

    Private Sub lblImportMailList_Click(sender As Object, e As System.EventArgs) Handles lblImportMailList.Click
        ImportListFromExcel()
    End Sub

    Private Sub picDuplicate_Click(sender As System.Object, e As System.EventArgs) Handles picDuplicate.Click
        ' Focus moves onto the picture before the action runs, taking it off the grid.
        picDuplicate.Focus()
        DuplicateCharges()
    End Sub

    Private Sub picDeleteCharge_Click(sender As System.Object, e As System.EventArgs) Handles picDeleteCharge.Click
        picDeleteCharge.Focus()
        DeleteSelectedCharge()
    End Sub

    ''' <summary>
    ''' Acts on the bottom row of the selection; a row without a charge in UserData, such as the
    ''' blank entry row, does nothing. After confirmation the charge is deleted and the list
    ''' resequenced. Then each charge row's column 0 is rewritten from ChargeCount, and the last row
    ''' gets Rows.Count - 1. With one header, two charges and a blank row, deleting one leaves three
    ''' rows, so the blank row shows 2.
    ''' </summary>
    Public Sub DeleteSelectedCharge()
        Dim Charge As cCaseCharge = Nothing
        Dim iRowToDelete As Integer = fgCaseCharges.Selection.r2
        Dim objChargeToDelete As Object = fgCaseCharges.Rows(iRowToDelete).UserData
        If objChargeToDelete IsNot Nothing Then
            Charge = CType(objChargeToDelete, cCaseCharge)
            If MessageBox.Show("Are you sure you wish to delete the charge """ & Charge.ToString & """?", "Confirm Delete Charge", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Charge.Delete(True)
                Me._case.CaseCharges.ResequenceCharges()
                fgCaseCharges.Rows.Remove(iRowToDelete)
                fgCaseCharges.Row = 1

                For Each r As Row In fgCaseCharges.Rows
                    If r.UserData IsNot Nothing Then
                        Charge = r.UserData
                        r(0) = Charge.ChargeCount
                    End If
                Next
                fgCaseCharges.Rows(fgCaseCharges.Rows.Count - 1)(0) = fgCaseCharges.Rows.Count - 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds a new charge from PreviousCharge. The arresting case number is not copied when it
    ''' starts with the previous citation's number. A citation is created and filled through
    ''' CitationViewer when the previous charge had one.
    ''' </summary>
    Private Sub picCopyPrevious_Click(ByVal sender As Object, ByVal e As EventArgs) Handles picCopyPrevious.Click
        picCopyPrevious.Focus()
        If PreviousCharge Is Nothing = False Then
            Dim c As cCaseCharge = _case.CaseCharges.CreateNew
            With c
                .InitialStatuteID = PreviousCharge.InitialStatuteID
                .OffenseDate = PreviousCharge.OffenseDate
                .InitialChargeStatus = PreviousCharge.InitialChargeStatus
                .ArrestDate = PreviousCharge.ArrestDate
                .OBTSNumber = PreviousCharge.OBTSNumber
                .ArrestingAgencyID = PreviousCharge.ArrestingAgencyID
                If PreviousCharge.Citation Is Nothing = False Then
                    If PreviousCharge.ArrestingCaseNumber.StartsWith(PreviousCharge.Citation.CitationNumber) = True Then
                        'do not copy
                    Else
                        .ArrestingCaseNumber = PreviousCharge.ArrestingCaseNumber
                    End If

                Else
                    .ArrestingCaseNumber = PreviousCharge.ArrestingCaseNumber
                End If
                .InitialDrugType = PreviousCharge.InitialDrugType
            End With
            If PreviousCharge.Citation Is Nothing = False Then
                c.CreateCitationForCharge()
                CitationViewer.PreviousCitation = PreviousCharge.Citation
                CitationViewer.HandleCopy(c.Citation, System.EventArgs.Empty)
            End If

            Dim r As Row
            ' When the grid has only fixed rows or its last row already holds a charge, a blank
            ' row is added first. The last row then takes the copy, and another blank row is
            ' appended for entry.
            If fgCaseCharges.Rows.Count <= fgCaseCharges.Rows.Fixed OrElse fgCaseCharges.Rows(fgCaseCharges.Rows.Count - 1).UserData Is Nothing = False Then
                AddCaseChargeRow(Nothing)
            End If
            r = fgCaseCharges.Rows(fgCaseCharges.Rows.Count - 1)
            r.UserData = c

            UpdateCaseChargeRow(r)
            AddCaseChargeRow(Nothing)
        End If
    End Sub

End Class
