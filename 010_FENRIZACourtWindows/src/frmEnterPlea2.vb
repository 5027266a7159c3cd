' Shows a set of case charges in a grid so the user can record a court plea and prosecutor details
' for each one, then writes those values back to the charges. The constructor stores the charges
' and fills the grid with one row per charge, keeping the charge object in the row's UserData;
' RefreshRow copies charge values into the cells. While the dialog is open, only the grid cells
' change: StartEdit swaps in editors that are created on first use, BeforeEdit blocks the
' read-only columns, and AfterEdit keeps the Guilty and NoContest boxes from both being checked.
' The two header checkboxes apply one plea to every row. On OK, SetPleaPerCharge turns each row
' back into lookup codes, assigns them to its charge and saves it.
Imports FENRIZA.Court.Business
Imports FENRIZALib.Conversion

Public Class frmEnterPlea2

#Region "Enumerations"
    ''' <summary>
    ''' The values 0 through 8 are used directly as grid column indices, so their order must match
    ''' the grid's column layout.
    ''' </summary>
    Private Enum eCol
        ChargeCount
        Statute
        Description
        NoContest
        Guilty
        ChargeStatus
        ProsStatute
        FinalAction
        DecisionDate
    End Enum
#End Region

#Region "Members"
    ''' <summary>
    ''' Supplied by the public constructor and only read from then on; each grid row's UserData
    ''' refers to one of its items.
    ''' </summary>
    Private _charges As cCaseCharges = Nothing
    ''' <summary>
    ''' Editor fields stay Nothing until their matching property first builds them. After that, one
    ''' instance is reused for every cell edited in that column.
    ''' </summary>
    Private _prosStatute_editor As FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox = Nothing
    Private _prosFinalAction_editor As FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox = Nothing
    Private _prosChargeStatus_editor As FENRIZA.Court.CourtControls.LookupComboBox = Nothing

#Region "ProsecutorFinalDecisionDate"

    Private _prosFinalDecisionDate_editor As FENRIZA.DradaNo.FENRIZADateBox
#End Region


#End Region

#Region "Constructor"
    ''' <summary>
    ''' Private so that callers must supply charges; the public constructor chains here so
    ''' InitializeComponent creates fgCharges before SetupDisplay uses it.
    ''' </summary>
    Private Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' SetupDisplay sorts the passed collection in place, so the caller's collection order changes
    ''' too.
    ''' </summary>
    Public Sub New(ByVal charges As cCaseCharges)
        ' allow the default initializer to setup components
        Me.New()

        ' set initial charges
        _charges = charges

        ' setup display
        SetupDisplay()

    End Sub

#End Region

#Region "Control Management/Setup"
#Region "Custom Controls"
    ' lazy loading of custom controls so events can be created in the designer
    Private ReadOnly Property StatuteEditor As Court.CourtControls.FENRIZAIndTranslatedTextBox
        Get
            ' Built once and then only retargeted per edit through FENRIZASelectedObject in
            ' fgCharges_StartEdit.
            If _prosStatute_editor Is Nothing Then
                _prosStatute_editor = New Court.CourtControls.FENRIZAIndTranslatedTextBox
                With _prosStatute_editor
                    .FENRIZAValueFieldName = "ProsecutorStatuteID"
                    .AutoCompleteMode = AutoCompleteMode.SuggestAppend
                    .FENRIZATabAfterLookup = True

                End With
            End If
            Return _prosStatute_editor
        End Get
    End Property

    Private ReadOnly Property ChargeStatusEditor As Court.CourtControls.LookupComboBox
        Get
            If _prosChargeStatus_editor Is Nothing Then
                ' The lookup group name passed here is the same group that RefreshRow and
                ' SetPleaPerCharge use to resolve charge status codes.
                _prosChargeStatus_editor = New Court.CourtControls.LookupComboBox("ProsecutorChargeStatus")
                With _prosChargeStatus_editor
                    .DisplayMemberMode = CourtControls.LookupComboBox.eDisplayMemberMode.CodeAndExtended
                    .TabAfterSelection = True
                    .InGrid = True
                End With
            End If
            Return _prosChargeStatus_editor
        End Get
    End Property

    Private ReadOnly Property FinalActionEditor As Court.CourtControls.FENRIZAIndTranslatedTextBox
        Get
            If _prosFinalAction_editor Is Nothing Then
                _prosFinalAction_editor = New Court.CourtControls.FENRIZAIndTranslatedTextBox
                With _prosFinalAction_editor
                    .FENRIZAValueFieldName = "ProsecutorFinalAction"
                    .AutoCompleteMode = AutoCompleteMode.SuggestAppend
                    .AcceptsTab = True
                    .FENRIZATabAfterLookup = True

                End With
            End If
            Return _prosFinalAction_editor
        End Get
    End Property
    Private ReadOnly Property DateEditor As FENRIZA.DradaNo.FENRIZADateBox
        Get
            If _prosFinalDecisionDate_editor Is Nothing Then
                ' The field is declared as FENRIZADateBox but holds a CourtDateBox, so that type
                ' must be assignable to it.
                _prosFinalDecisionDate_editor = New FENRIZA.GalsaLix.CourtDateBox
            End If
            Return _prosFinalDecisionDate_editor
        End Get
    End Property
#End Region
#Region "Regular Controls"
#End Region

#Region "Control Setup"
#Region "Display"

    ''' <summary>
    ''' Setting the row count to 1 leaves only the header row, so calling this again rebuilds the
    ''' list rather than appending to it.
    ''' </summary>
    Private Sub SetupDisplay()
        ' this will setup the plea grid
        ' as well as the plea fields 
        ' clear the grid
        fgCharges.Rows.Count = 1

        ' sort the charges
        _charges.Sort("ChargeCount")

        ' cycle through each charge
        With _charges
            Dim objCharge As cCaseCharge
            Dim objRow As C1.Win.C1FlexGrid.Row
            ' Charges are added in ChargeCount order after the sort, so grid row i+1 holds item i.
            For iCount As Int32 = 0 To .Count - 1
                ' get reference to available grid row
                objCharge = .Items(iCount)
                objRow = fgCharges.Rows.Add()
                ' UserData is the only link between a row and its charge; RefreshRow,
                ' SetPleaPerCharge and the editors all read the charge back from it.
                objRow.UserData = objCharge
                RefreshRow(objRow.Index)
            Next
        End With

    End Sub

    Private Sub RefreshRow(ByVal index As Int32)
        ' Ignores fixed header rows and indexes past the end, so it can be called with any row
        ' index.
        If fgCharges.IsDisposed OrElse fgCharges.Disposing OrElse index < fgCharges.Rows.Fixed OrElse index >= fgCharges.Rows.Count Then
            Exit Sub
        End If

        Dim objRow As C1.Win.C1FlexGrid.Row = fgCharges.Rows(index)
        Dim objData As cCaseCharge = TryCast(objRow.UserData, cCaseCharge)

        If objData Is Nothing Then
            Exit Sub
        End If

        objRow.Item(eCol.ChargeCount) = objData.ChargeCount
        objRow.Item(eCol.Statute) = objData.CurrentPhaseStatute.UserDefinedCode
        objRow.Item(eCol.Description) = objData.SummaryDescription
        ' The check column is true only when the charge's plea equals the code of the lookup with
        ' OBTS code "3" in CourtFinalPlea. Any other plea, including the code-"5" value that
        ' SetPleaPerCharge saves, leaves both plea boxes unchecked.
        objRow.Item(eCol.NoContest) = objData.CourtFinalPlea = CourtGlobal.Globals.Lookups.GetByLookupGroup_OBTSCode("CourtFinalPlea", "3").Code
        objRow.Item(eCol.Guilty) = objData.CourtFinalPlea = CourtGlobal.Globals.Lookups.GetByLookupGroup_OBTSCode("CourtFinalPlea", "2").Code

        'Prosecutor Charge Status
        If CourtGlobal.Globals.Lookups.GetByCode(objData.ProsecutorChargeStatus, "ProsecutorChargeStatus") IsNot Nothing Then
            ' The code is shown only when it resolves in the ProsecutorChargeStatus group; an
            ' unknown stored value shows as blank instead of the raw text.
            objRow.Item(eCol.ChargeStatus) = CourtGlobal.Globals.Lookups.GetByCode(objData.ProsecutorChargeStatus, "ProsecutorChargeStatus").Code
        Else
            objRow.Item(eCol.ChargeStatus) = String.Empty
        End If

        'Prosecutor Statute
        If objData.ProsecutorStatuteID > 0 Then
            ' An ID of 0 or below means no prosecutor statute, and ProsecutorStatute is read only
            ' when an ID is set.
            objRow.Item(eCol.ProsStatute) = objData.ProsecutorStatute.UserDefinedCode
        Else
            objRow.Item(eCol.ProsStatute) = String.Empty
        End If

        'Prosecutor Final Action
        If CourtGlobal.Globals.ProsecutorFinalActions.GetByProsecutorCode(objData.ProsecutorFinalAction) IsNot Nothing Then
            ' The final action is shown only when the stored code resolves to a known prosecutor
            ' final action.
            objRow.Item(eCol.FinalAction) = CourtGlobal.Globals.ProsecutorFinalActions.GetByProsecutorCode(objData.ProsecutorFinalAction).ProsecutorCode
        Else
            objRow.Item(eCol.FinalAction) = String.Empty
        End If

        'Prosecutor Final Decision Date
        If objData.ProsecutorFinalDecisionDate > CDate(Nothing) Then
            ' CDate(Nothing) is Date.MinValue, so an unset date leaves the cell empty. Only the
            ' date part is shown, without time.
            objRow.Item(eCol.DecisionDate) = objData.ProsecutorFinalDecisionDate.Date
        Else
            objRow.Item(eCol.DecisionDate) = Nothing
        End If

    End Sub
#End Region

#Region "Select Plea"

    Private Sub SetAllNoContest(sender As Object, e As EventArgs) Handles chkNoContest.CheckedChanged
        Application.UseWaitCursor = True
        'Guilty and NoContest checkbox managment
        If chkGuilty.Checked = True AndAlso chkNoContest.Checked Then
            ' Setting this fires SetAllGuilty first, which clears both plea columns on every row.
            ' The loop below then runs afterwards, so its values are the ones that remain.
            chkGuilty.Checked = False
        End If

        If Not fgCharges.IsDisposed AndAlso Not fgCharges.Disposing Then
            With fgCharges
                ' Starts at 1 to skip the header row.
                For i As Integer = 1 To .Rows.Count - 1
                    Dim row As C1.Win.C1FlexGrid.Row = .Rows(i)

                    If chkNoContest.Checked Then
                        row("Guilty") = False
                        row("NoContest") = True
                    Else
                        row("Guilty") = False
                        row("NoContest") = False
                    End If
                    ' Calls the AfterEdit handler directly with the NoContest column, so the same
                    ' exclusivity rule is applied as when a user clicks the cell.
                    SelectPlea(Me, New C1.Win.C1FlexGrid.RowColEventArgs(row.Index, eCol.NoContest))
                Next
            End With
            Application.UseWaitCursor = False
        End If
    End Sub

    Private Sub SetAllGuilty(sender As Object, e As EventArgs) Handles chkGuilty.CheckedChanged
        Application.UseWaitCursor = True

        'Guilty and NoContest checkbox managment        
        If chkNoContest.Checked = True AndAlso chkGuilty.Checked Then
            ' Mirrors SetAllNoContest: unchecking No Contest runs its handler before this loop
            ' sets the Guilty values.
            chkNoContest.Checked = False
        End If

        If Not fgCharges.IsDisposed AndAlso Not fgCharges.Disposing Then
            With fgCharges
                For i As Integer = 1 To .Rows.Count - 1
                    Dim row As C1.Win.C1FlexGrid.Row = .Rows(i)

                    If chkGuilty.Checked Then
                        row("Guilty") = True
                        row("NoContest") = False
                    Else
                        row("Guilty") = False
                        row("NoContest") = False
                    End If
                    SelectPlea(Me, New C1.Win.C1FlexGrid.RowColEventArgs(row.Index, eCol.Guilty))
                Next
            End With
            Application.UseWaitCursor = False
        End If
    End Sub

    ''' <summary>
    ''' Runs only from btnOk_Click. It reads each row's cells rather than the charge objects, so
    ''' grid edits reach the charges only here.
    ''' </summary>
    Private Sub SetPleaPerCharge()
        'This function sets the value of the NoContest and Guilty checkbox for each charge in memory (see _charges collection of object)
        'On Ok (btnOk) button click that stores the pleas in the database.
        With fgCharges
            Dim objRow As C1.Win.C1FlexGrid.Row
            Dim objCharge As cCaseCharge
            Dim bNoContest As Boolean = False
            ' A row whose UserData is not a cCaseCharge is skipped and nothing is saved for it.
            For i As Integer = 1 To .Rows.Count - 1
                objRow = .Rows(i)
                objCharge = TryCast(objRow.UserData, cCaseCharge)

                If objCharge IsNot Nothing Then
                    Dim bGuilty As Boolean = Convert.ToBoolean(objRow("Guilty"))
                    bNoContest = Convert.ToBoolean(objRow("NoContest"))

                    Dim objLookup As cLookup = Nothing
                    If bGuilty OrElse bNoContest Then

                        ' No Contest wins if both boxes are somehow checked. For example,
                        ' Guilty=True with NoContest=False picks OBTS code "2", and a row with
                        ' neither box checked falls through to "5".
                        If bNoContest = True Then
                            'NO CONTEST
                            objLookup = CourtGlobal.Globals.Lookups.GetByLookupGroup_OBTSCode("CourtFinalPlea", "3")
                        Else
                            'GUILTY
                            objLookup = CourtGlobal.Globals.Lookups.GetByLookupGroup_OBTSCode("CourtFinalPlea", "2")
                        End If
                    Else
                        'Not Guilty
                        objLookup = CourtGlobal.Globals.Lookups.GetByLookupGroup_OBTSCode("CourtFinalPlea", "5")
                    End If
                    If objLookup IsNot Nothing Then
                        objCharge.CourtFinalPlea = objLookup.Code.Trim
                    End If
                    objLookup = Nothing

                    'Prosecutor Charge Status
                    Dim sProsChargeStatusValue As String = String.Empty
                    ' The cell text is resolved against the ProsecutorChargeStatus group, and a
                    ' value that matches no lookup is saved as an empty status.
                    If CourtGlobal.Globals.Lookups.GetByCode(StringFromObject(objRow.Item(eCol.ChargeStatus)).Trim, "ProsecutorChargeStatus") IsNot Nothing Then
                        sProsChargeStatusValue = CourtGlobal.Globals.Lookups.GetByCode(StringFromObject(objRow.Item(eCol.ChargeStatus)), "ProsecutorChargeStatus").Code
                    Else
                        sProsChargeStatusValue = String.Empty
                    End If

                    ' The comparison ignores case, so a value that differs only in letter case
                    ' does not overwrite the stored one.
                    If String.Compare(objCharge.ProsecutorChargeStatus, sProsChargeStatusValue, True) <> 0 Then
                        objCharge.ProsecutorChargeStatus = sProsChargeStatusValue
                    End If

                    'Prosecutor Statute
                    If objRow.Item(eCol.ProsStatute).ToString = String.Empty Then
                        ' A blank cell clears the prosecutor statute by setting its ID to 0.
                        objCharge.ProsecutorStatuteID = 0
                    Else
                        ' The cell holds the statute's user-defined code, which is turned back
                        ' into a StatuteID here.
                        Dim iProsecutorStatuteID As Int32 = CourtGlobal.Globals.Statutes.GetByUserDefinedCode(StringFromObject(objRow.Item(eCol.ProsStatute))).StatuteID
                        ' Only a positive ID that differs from the current one is assigned;
                        ' otherwise the charge keeps its existing statute.
                        If objCharge.ProsecutorStatuteID <> iProsecutorStatuteID AndAlso iProsecutorStatuteID > 0 Then
                            objCharge.ProsecutorStatuteID = iProsecutorStatuteID
                        End If
                    End If

                    'Final Action
                    Dim sProsFinalActionValue As String = objRow.Item(eCol.FinalAction).ToString.Trim

                    ' A blank cell leaves the charge's final action as it was. A non-blank code
                    ' that matches no final action sets it to an empty string.
                    If sProsFinalActionValue <> String.Empty Then

                        Dim objProsFinalAction As cProsecutorFinalAction = CourtGlobal.Globals.ProsecutorFinalActions.GetByProsecutorCode(StringFromObject(objRow.Item(eCol.FinalAction)))


                        Dim sProsFinalAction As String = String.Empty
                        If objProsFinalAction IsNot Nothing Then
                            sProsFinalAction = objProsFinalAction.ProsecutorCode

                        End If
                        If objCharge.ProsecutorFinalAction <> sProsFinalAction Then
                            objCharge.ProsecutorFinalAction = sProsFinalAction

                        End If

                    End If

                    'decision date
                    If CDateFromObj(objRow.Item(eCol.DecisionDate)).Date <> objCharge.ProsecutorFinalDecisionDate.Date Then
                        ' Dates are compared and stored by their date part only, so time-of-day
                        ' differences never trigger a change.
                        objCharge.ProsecutorFinalDecisionDate = CDateFromObj(objRow.Item(eCol.DecisionDate)).Date
                    End If

                    ' Each charge is saved one at a time inside the loop, so charges handled
                    ' before a failing save stay saved.
                    objCharge.Save()
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Only the prosecutor columns get custom editors; the other columns keep the grid's own
    ''' editor.
    ''' </summary>
    Private Sub fgCharges_StartEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCharges.StartEdit

        Select Case e.Col
            Case eCol.ChargeStatus
                fgCharges.Editor = ChargeStatusEditor
            Case eCol.FinalAction
                fgCharges.Editor = FinalActionEditor
                ' The text editors are pointed at the current row's charge before
                ' SetTranslationFromFieldDefaults and Init are called on them.
                FinalActionEditor.FENRIZASelectedObject = TryCast(fgCharges.Rows(fgCharges.Row).UserData, cCaseCharge)
                FinalActionEditor.SetTranslationFromFieldDefaults()
                FinalActionEditor.Init()
            Case eCol.ProsStatute
                fgCharges.Editor = StatuteEditor
                StatuteEditor.FENRIZASelectedObject = TryCast(fgCharges.Rows(fgCharges.Row).UserData, cCaseCharge)
                StatuteEditor.SetTranslationFromFieldDefaults()
                StatuteEditor.Init()
            Case eCol.DecisionDate
                fgCharges.Editor = DateEditor
        End Select
    End Sub

    ''' <summary>
    ''' Handles editing permission only; the choice of editor is made in fgCharges_StartEdit.
    ''' </summary>
    Private Sub fgCharges_BeforeEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCharges.BeforeEdit
        If fgCharges.IsDisposed OrElse fgCharges.Disposing Then
            Exit Sub
        End If
        Select Case e.Col
            ' Column -1 and the charge identity columns are read-only, so editing them is
            ' cancelled.
            Case -1, eCol.ChargeCount, eCol.Statute, eCol.Description
                ' always cancel edit
                e.Cancel = True
                Exit Sub
            ' The empty cases let editing go ahead on the plea and prosecutor columns.
            Case eCol.NoContest
            Case eCol.Guilty
            Case eCol.ChargeStatus
            Case eCol.ProsStatute
            Case eCol.FinalAction
            Case eCol.DecisionDate
        End Select
    End Sub

    ''' <summary>
    ''' Also called directly by SetAllNoContest and SetAllGuilty. Checking one plea box unchecks the
    ''' other on the same row, but unchecking one leaves the other unchanged.
    ''' </summary>
    Private Sub SelectPlea(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCharges.AfterEdit
        If fgCharges.IsDisposed OrElse fgCharges.Disposing Then
            Exit Sub
        End If

        Dim row As C1.Win.C1FlexGrid.Row = fgCharges.Rows(e.Row)
        Dim objData As Object = row.UserData

        Select Case e.Col
            Case eCol.NoContest
                'Guilty and NoContest checkbox managment
                If Convert.ToBoolean(row("NoContest")) Then
                    row("Guilty") = False
                End If
            Case eCol.Guilty
                'Guilty and NoContest checkbox managment
                If Convert.ToBoolean(row("Guilty")) Then
                    row("NoContest") = False
                End If
            ' The prosecutor columns need nothing after an edit; their values are read from the
            ' cells in SetPleaPerCharge.
            Case eCol.ChargeStatus, eCol.ProsStatute, eCol.FinalAction, eCol.DecisionDate
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' The charges are saved before the dialog closes, so a caller that sees an OK result gets
    ''' charges that have already been saved.
    ''' </summary>
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        SetPleaPerCharge()
        DialogResult = System.Windows.Forms.DialogResult.OK
        Close()
    End Sub

    ''' <summary>
    ''' Closes without SetPleaPerCharge, so the grid edits are never copied back to the charges or
    ''' saved.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Close()
    End Sub
#End Region
#End Region
#End Region

#Region "Processing"
#End Region

#Region "Page Specific Functions"
#End Region

End Class
