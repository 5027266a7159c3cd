' Builds the in-court forms menu for the selected case's court type, prints the chosen forms for
' each selected case, and tracks which charges and cases the user has selected. The selection
' helpers all go through GetSelectedCharge: the first selected charge's parent case wins, and the
' first case in the case-info control is the fallback. The save, fees and forms paths build on
' that choice. PopulateForms and PopulateChargesList can be called from a worker thread and re-run
' themselves on the UI thread through Invoke before touching controls. Charges bound to
' ChargesGrid carry a PropertyChanged handler that refreshes the charge grids and fills in
' sentencing dates and judge.
Option Explicit On

Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.Court.CourtControls.Touch
Imports FENRIZA.Court.InCourt.NumberKeypad
Imports FENRIZA.Court.ToolbarSecurity
Imports FENRIZA.Court.Sentencing
Imports System.ComponentModel
Imports System.Resources
Imports Infragistics.Win.UltraWinToolbars
Imports System.Drawing.Printing
Imports FENRIZA.Court.CourtConstants
Imports FENRIZA.Court.InCourt.Sentencing
Imports FENRIZA.Court.InCourt.ChargeClasses
Imports C1.Win.C1FlexGrid
Imports FENRIZALib.Conversion

Partial Public Class frmMain
    Inherits Form

#Region "-------------------- Outgoing events --------------------"

#End Region

#Region "-------------------- Initialization --------------------"


    ''' <summary>
    ''' Off the UI thread, only a case with a MemoryCourtType is read, and that in-memory court type
    ''' supplies the queries; on the UI thread the case's CourtType supplies them. The menu is
    ''' rebuilt only when the court type ID differs from the last one loaded. Example: with loaded
    ''' ID 4, a case with ID 4 returns at once, while a case with ID 7 records 7 and reloads.
    ''' </summary>
    Private Sub LoadAvailableForms()
        Dim tool As PopupMenuTool = CType(utmMain.Tools("Print"), PopupMenuTool)
        Dim courtTypeQueries As List(Of cCourtTypeQuery) = Nothing
        Dim tmpQueries As List(Of cQuery)
        Dim i As Integer

        Dim selCase As cCase = GetSelectedCase()

        Dim memCaseOK As Boolean = False
        If InvokeRequired AndAlso selCase IsNot Nothing AndAlso selCase.MemoryCourtType IsNot Nothing Then
            memCaseOK = True
        End If
        If Not InvokeRequired OrElse memCaseOK Then
            If (selCase IsNot Nothing) AndAlso (selCase.CourtType IsNot Nothing OrElse memCaseOK) Then
                If _loadedFormsCourtTypeID = selCase.CourtTypeID Then
                    Exit Sub
                Else
                    _loadedFormsCourtTypeID = selCase.CourtTypeID
                End If
                If InvokeRequired Then
                    courtTypeQueries = (From t As cCourtTypeQuery In selCase.MemoryCourtType.CourtTypeQueries
                                    Where t.ShowInCourt
                                    Order By t.DisplayOrder).ToList()
                Else
                    courtTypeQueries = (From t As cCourtTypeQuery In selCase.CourtType.CourtTypeQueries
                                    Where t.ShowInCourt
                                    Order By t.DisplayOrder).ToList()
                End If
            End If
        End If
        ' Nothing here means no case, no court type, or a worker thread without an in-memory court
        ' type. Resetting the cached ID makes the next call with a usable case reload instead of
        ' returning early. An empty query list still takes the Else branch.
        If courtTypeQueries Is Nothing Then
            _loadedFormsCourtTypeID = Nothing
            PopulateForms(Nothing, Nothing, Nothing, 0, Nothing)
        Else
            tmpQueries = New List(Of cQuery)

            ' Query IDs missing from Globals.Queries are skipped silently, so the menu can hold
            ' fewer forms than the court type lists.
            For i = 0 To courtTypeQueries.Count - 1
                If Globals.Queries.Contains(courtTypeQueries(i).QueryID) Then
                    tmpQueries.Add(Globals.Queries(courtTypeQueries(i).QueryID))
                End If
            Next i

            ' The final order comes from each cQuery's own DisplayOrder, not from the court type's
            ' DisplayOrder used above.
            PopulateForms(utmMain, "ICP", tool, 0, (From t As cQuery In tmpQueries
                                                    Order By t.DisplayOrder).ToList())

            tmpQueries.Clear()
            tmpQueries = Nothing
        End If

    End Sub

    ''' <summary>
    ''' From a worker thread, the arguments are packed in declared order and replayed on the UI
    ''' thread through _delLoadAvailableForms. The panel is cleared on every UI-thread call, and a
    ''' call with no toolbar manager only clears it.
    ''' </summary>
    Private Sub PopulateForms(ByRef toolBarManager As UltraToolbarsManager, ByVal parentControlName As String, ByVal popupMenu As PopupMenuTool, ByVal courtTypeID As Integer, ByVal queries As List(Of cQuery))
        If InvokeRequired Then
            Dim args() As Object = New Object() {toolBarManager, parentControlName, popupMenu, courtTypeID, queries}
            Invoke(_delLoadAvailableForms, args)
        Else
            pnlForms.Controls.Clear()

            If toolBarManager IsNot Nothing Then
                PopulateFormsOnToolbar(toolBarManager, parentControlName, popupMenu, courtTypeID, queries)
            End If

        End If
    End Sub

    ''' <summary>
    ''' The Tag must be a FormsMenu, because ShowFormPopup casts it to one when the button is
    ''' clicked.
    ''' </summary>
    Private Function CreateButton(ByVal text As String, ByVal tag As Object) As GlassButton
        Dim btn As New GlassButton

        With btn
            .Text = text
            .Tag = tag
            .AutoEllipsis = True
            .Size = New Size(128, 55)
            .Cursor = Cursors.Hand

            .BackColor = Color.FromArgb(55, 121, 205)
            .ForeColor = Color.Black
            .GlowColor = Color.White
            .InnerBorderColor = Color.DarkSlateGray
        End With

        AddHandler btn.Click, AddressOf ShowFormPopup

        Return btn
    End Function

    ''' <summary>
    ''' The InCourtPrinting flag stays set for the whole print run and is cleared in Finally,
    ''' including on the no-case early exit and on errors.
    ''' </summary>
    Private Sub ShowFormPopup(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Globals.InCourtPrinting = True
            ' A cursor row inside the fixed header rows means no case is selected in the case-info
            ' grid.
            If _ucCaseInfo.fgCaseInfo.Row < _ucCaseInfo.fgCaseInfo.Rows.Fixed Then
                MessageBox.Show("Please select a case!", "No Case Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim btn As GlassButton = CType(sender, GlassButton)
            Dim popup As FormsMenu = CType(btn.Tag, FormsMenu)

            Dim newHeader As cQuerySaveHeader = Nothing
            Dim querySaveHeaders As New List(Of cQuerySaveHeader)

            Dim tmpCases As New cCases(Globals.Database, Globals)

            Using frmChoose As New frmPopLookups("Choose Form(s) To Print", popup.CreateLookupsFromItems(), True, False)

                If frmChoose.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If frmChoose.SelectedItems.Count > 0 Then

                        ' Every selected form is printed for every selected case, so 2 forms and 3
                        ' cases raise PrintForm 6 times.
                        For i = 0 To frmChoose.SelectedItems.Count - 1
                            For Each tmpCase As cCase In _ucCaseInfo.SelectedCases
                                If tmpCase IsNot Nothing Then
                                    'Added ICPEvent and ICPCaseEvent to make the data accessable for the ReportLib Generate Function
                                    tmpCase.ICPCaseEvent = If(CourtDocketManager.SelectedEvent Is Nothing, Nothing, tmpCase.CaseEvents.GetByEventID(CourtDocketManager.SelectedEvent.EventID))
                                    tmpCase.ICPEvent = CourtDocketManager.SelectedEvent

                                    ' newHeader is cleared before each raise, so a handler that
                                    ' fails or returns no header cannot leave the previous
                                    ' iteration's header to be counted again.
                                    newHeader = Nothing
                                    Try
                                        RaiseEvent PrintForm(frmChoose.SelectedItems(i).ID, tmpCase, CourtDocketManager.SelectedEvent, newHeader)
                                    Catch exp As Exception
                                        'Report the error this way we catch Failed to Create reports
                                        Dim ce As New CourtException("Failed to create report for " + frmChoose.SelectedItems(i).Code + vbCrLf + exp.Message, CourtException.ExceptionType.Internal_Application_Error, CourtException.ResponseType.ContactAdmin)
                                        ' A failing form is reported, and the loop goes on with
                                        ' the remaining forms and cases.
                                        Globals.ShowCourtException("Failed Report", CourtException.MessageType.Error, ce)
                                    End Try

                                    ' Only prints that produced a header are collected, and a case
                                    ' is added to tmpCases once however many forms were printed
                                    ' for it.
                                    If newHeader IsNot Nothing Then
                                        querySaveHeaders.Add(newHeader)
                                        If Not tmpCases.Contains(tmpCase) Then
                                            tmpCases.Add(tmpCase)
                                        End If
                                    End If
                                End If

                            Next
                        Next

                    End If
                End If
            End Using

            ' The batch event is raised once after the dialog closes. It is not raised when the
            ' dialog was cancelled or no print produced a header.
            If querySaveHeaders.Count > 0 Then
                RaiseEvent PrintInCourtForm(querySaveHeaders.ToArray(), tmpCases)
            End If
            tmpCases = Nothing
        Catch exp As Exception
            Throw
        Finally
            Globals.InCourtPrinting = False
        End Try
    End Sub

    ''' <summary>
    ''' _useChargeSelection chooses between rows selected in ChargesGrid and charges selected in the
    ''' case-info control.
    ''' </summary>
    Private Function GetSelectedCharges() As List(Of cCaseCharge)
        Return If(_useChargeSelection, GetSelectedChargesFromChargeSelection(), _ucCaseInfo.SelectedCharges).ToList()
    End Function

    Private Function GetSelectedChargesFromChargeSelection() As IEnumerable(Of cCaseCharge)
        Dim selectedCharges As New List(Of cCaseCharge)
        Dim selectedCharge As cCaseCharge = Nothing

        ' Index 0 is the grid's header row and is skipped; rows whose data item is not a
        ' cCaseCharge are ignored.
        For Each row As Row In ChargesGrid.Rows
            If row.Index > 0 Then
                If row.Selected Then
                    selectedCharge = TryCast(row.DataSource, cCaseCharge)
                    If selectedCharge IsNot Nothing Then
                        selectedCharges.Add(selectedCharge)
                    End If
                End If
            End If
        Next

        Return selectedCharges
    End Function

    Private Function GetSelectedCharge() As cCaseCharge
        ' Charges from the case-info control are sorted by case number, then prosecutor sequence
        ' number, so the first one is picked the way ChargesGrid orders its rows. The grid path
        ' keeps grid order, which PopulateChargesList builds with the same sort.
        Dim selectedCharges As List(Of cCaseCharge) = If(_useChargeSelection, GetSelectedChargesFromChargeSelection().ToList(), (From x In _ucCaseInfo.SelectedCharges
                Order By x.CaseNumber, x.ProsecutorSequenceNumber).ToList())

        If selectedCharges Is Nothing OrElse selectedCharges.Count = 0 Then
            Return Nothing

        Else
            Return selectedCharges(0)

        End If
    End Function

    Private Sub SaveSelectedCase()
        'for the selected case, save and refresh in grid & get the saved version of data for showing on screen
        Dim tmpCase As cCase = GetSelectedCase()
        If tmpCase IsNot Nothing Then
            tmpCase.Save()
        End If
    End Sub

    ''' <summary>
    ''' A selected charge's parent case takes priority over the case-info selection, so with charge
    ''' selection active the case follows the first selected grid row.
    ''' </summary>
    Private Function GetSelectedCase() As cCase
        Dim charge As cCaseCharge = GetSelectedCharge()
        If charge IsNot Nothing Then
            Return charge.ParentCase
        Else
            Return GetSelectedCaseFromUcCaseInfo()
        End If
    End Function

    ''' <summary>
    ''' Each distinct parent case is saved once, when first met, so calling this writes those cases.
    ''' Selected cases with no selected charge are not returned.
    ''' </summary>
    Private Function GetSelectedCases() As List(Of cCase)
        Dim selectedCases As New List(Of cCase)
        Dim selectedCharges As List(Of cCaseCharge) = GetSelectedCharges()

        For Each selectedCharge In selectedCharges
            If Not selectedCases.Contains(selectedCharge.ParentCase) Then
                selectedCharge.ParentCase.Save()
                selectedCases.Add(selectedCharge.ParentCase)
            End If
        Next

        Return selectedCases
    End Function

    ''' <summary>
    ''' Returns Nothing when the case-info control is not created yet or has no selected case.
    ''' </summary>
    Private Function GetSelectedCaseFromUcCaseInfo() As cCase
        Dim currentCase As cCase = Nothing
        If _ucCaseInfo IsNot Nothing Then
            If _ucCaseInfo.SelectedCases.Count > 0 Then
                currentCase = _ucCaseInfo.SelectedCases.ElementAt(0)
            End If
        End If
        Return currentCase
    End Function

    Private Function GetSelectedCaseFees() As cCaseFees
        Dim selectedCase As cCase = GetSelectedCase()

        If selectedCase Is Nothing Then
            Return Nothing
        Else
            Return selectedCase.CaseFees
        End If
    End Function

    ''' <summary>
    ''' The row count includes the fixed header row. Below 8 rows each row gets 30 pixels; from 8
    ''' rows up the grid is capped at 240, which equals 8 rows, so the height grows evenly and then
    ''' stops. Example: 3 rows with a 40-pixel button panel and no horizontal scrollbar give 40 + 90
    ''' + 3 = 133, or 148 with a horizontal scrollbar.
    ''' </summary>
    Private Sub SetChargesPanelHeight()
        Dim height As Integer = 0

        If ChargesGrid.Rows.Count < 8 Then
            'MAGIC #3 - this is a fine tuning adjustment.
            height = (30 * ChargesGrid.Rows.Count)

        Else
            'Height = flpChargeButtons.Height + C1FlexGrid.Height + 3 + if(grid has horizontal scroll bar, 15, 0)
            height = 240

        End If

        ChargesPanel.Height = flpChargeButtons.Height + height + 3 + If(ChargesGrid.ScrollBarsVisible = ScrollBars.Both OrElse ChargesGrid.ScrollBarsVisible = ScrollBars.Horizontal, 15, 0)
    End Sub

    ''' <summary>
    ''' Off the UI thread the call is re-run through _delPopulateChargesList, and a null cases
    ''' argument is dropped. The grid is rebuilt only when forced or when
    ''' ChargesGridDataSourceNeedsChanged reports that the bound charges must change.
    ''' </summary>
    Private Sub PopulateChargesList(ByVal cases As IEnumerable(Of cCase), Optional ByVal forceReload As Boolean = False)
        If InvokeRequired Then
            If cases IsNot Nothing Then
                Invoke(_delPopulateChargesList, New Object() {cases, forceReload})
            End If
        Else
            If forceReload OrElse ChargesGridDataSourceNeedsChanged(cases) Then
                'Need to suspend any current change on the control holding the data (ChargesGrid.DataSource) if there are any...
                RemoveChargeHandlers(ChargesGrid.DataSource)

                ' Charges from all cases are flattened, filtered by the sentencing control's
                ' ChargeFilter, and sorted by case number, then prosecutor sequence number;
                ' GetSelectedCharge relies on this order.
                ChargesGrid.DataSource = cases.SelectMany(Function(x) x.CaseCharges) _
                                              .Where(Function(x) ucMuniSentencing.ShouldDisplayCharge(ChargeFilter, x)) _
                                              .OrderBy(Function(x) x.CaseNumber) _
                                              .ThenBy(Function(x) x.ProsecutorSequenceNumber).ToList()

                ' The old list's handlers were removed first, so a charge present in both lists
                ' ends up with one subscription, and dropped charges stop notifying this form.
                AddChargeHandlers(ChargesGrid.DataSource)

                SetChargesPanelHeight()

                ' If the previous cursor row still exists and is a data row, the cursor moves to
                ' -1 and back so the grid goes through a row change for the new data, and that row
                ' is selected. Otherwise the first data row, if any, is selected. Example: with 1
                ' fixed row and the cursor on row 5, a reload to 4 rows selects row 1.
                If (ChargesGrid.Rows.Count > ChargesGrid.Row) AndAlso ChargesGrid.Row >= ChargesGrid.Rows.Fixed Then
                    'MAGIC #12
                    Dim prevRowForRowChange As Integer = ChargesGrid.Row
                    ChargesGrid.Row = -1
                    ChargesGrid.Row = prevRowForRowChange
                    ChargesGrid.Rows(prevRowForRowChange).Selected = True
                Else
                    'MAGIC #13
                    If ChargesGrid.Rows.Count > ChargesGrid.Rows.Fixed Then
                        ChargesGrid.Row = ChargesGrid.Rows.Fixed
                        ChargesGrid.Rows(ChargesGrid.Row).Selected = True
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only a List(Of cCaseCharge) data source gets handlers, and any other source is ignored,
    ''' matching RemoveChargeHandlers.
    ''' </summary>
    Private Sub AddChargeHandlers(dataSource As Object)
        Dim charges As List(Of cCaseCharge)

        If dataSource IsNot Nothing Then
            charges = TryCast(dataSource, List(Of cCaseCharge))
            If charges IsNot Nothing Then
                For Each c As cCaseCharge In charges
                    AddHandler c.PropertyChanged, AddressOf HandleChargePropertyChanged
                Next
            End If
        End If
    End Sub

    Private Sub RemoveChargeHandlers(dataSource As Object)
        Dim charges As List(Of cCaseCharge)

        If dataSource IsNot Nothing Then
            charges = TryCast(dataSource, List(Of cCaseCharge))
            If charges IsNot Nothing Then
                For Each c As cCaseCharge In charges
                    RemoveHandler c.PropertyChanged, AddressOf HandleChargePropertyChanged
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Changes to the listed display properties refresh the charge grids for that charge. The rest
    ''' runs under the _handlingPropertyChanged guard, because setting dates and judge below raises
    ''' PropertyChanged again. Nested calls still refresh grids but skip the sentencing step, and
    ''' Finally clears the guard even on error.
    ''' </summary>
    Private Sub HandleChargePropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs)
        'MAGIC #5
        Select Case e.PropertyName
            Case "ProsecutorSequenceNumber", "CourtStatuteID", "ProsecutorStatuteID", "ProsecutorStatuteDescription", "ProsecutorChargeDegree", "ProsecutorChargeLevel", "ProsecutorFinalAction", "SetBondAmount", "AmendedBondAmount", "ChargePoints", "CourtStatuteDescription", "CourtChargeLevel", "CourtChargeDegree"
                Dim c As cCaseCharge = TryCast(sender, cCaseCharge)
                If c IsNot Nothing Then
                    UpdateChargeGrids(e.PropertyName, c)
                End If
        End Select

        'now check if field is altered, this essentially set the date on charge sentencing and imposed judge is possible.
        'Set the judge if not manually chosen.
        If _handlingPropertyChanged Then Exit Sub
        Try

            _handlingPropertyChanged = True

            'fields related to sentencing...
            If arySentencingFieldNames.Contains(e.PropertyName) Then
                ' One database timestamp is used for the whole batch, so every charge updated here
                ' gets the same dates.
                Dim curDate As Date = Globals.Database.GetCurrentDateTime()

                ' Every charge selected in ChargesGrid is updated, not only the sender, and only
                ' where the changed field now holds a non-blank value.
                For Each caseCharge As cCaseCharge In GetSelectedChargesFromChargeSelection()

                    'Atleast one of the judge/final action/bond amount has value.
                    If CStrFromObj(caseCharge.FieldByName(e.PropertyName)).Trim.Length > 0 Then

                        ' A date equal to the default Date value counts as unset, so a date
                        ' already entered is kept.
                        If DateTime.Compare(caseCharge.SentenceEffectiveDate, Nothing) = 0 Then
                            caseCharge.SentenceEffectiveDate = curDate
                        End If

                        If DateTime.Compare(caseCharge.SentenceImposedDate, Nothing) = 0 Then
                            caseCharge.SentenceImposedDate = curDate
                        End If

                        'Set the sentencing judge if sentencing judge is NOT selected on the sentencing judge drop down yet
                        If caseCharge.SentencingJudgeID = Nothing AndAlso CourtDocketManager.SelectedEvent IsNot Nothing Then
                            ' The judge is taken from the selected docket event, and only when no
                            ' judge is set yet and an event is selected.
                            caseCharge.SentencingJudgeID = CourtDocketManager.SelectedEvent.JudgeID

                            ' Only the first selected charge drives the sentencing judge button,
                            ' so the button is refreshed only when that charge changed.
                            If caseCharge Is GetSelectedCharge() Then
                                'Populate the ui for the selected charge....
                                Populate_btnSentencingJudge()
                            End If

                        End If

                    End If
                Next
            End If
        Finally
            _handlingPropertyChanged = False
        End Try
    End Sub

#End Region

End Class
