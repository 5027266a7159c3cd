' Once the form is visible, the Shown handler builds the case tab controls. It docks each control
' into its panel, wires its events and hands it the cases selected in _ucCaseInfo, then fills the
' menus, lookups and filters. Each tab control gets its own update action from
' CreateUpdateActionForAllTabs. The remaining members are narrower: a BeforeEdit handler picks a
' cell button icon by column in the sentencing fees grid, a VisibleChanged handler refreshes
' charge state, and TabComparer orders UltraTabs by a position stored in ToolTipText and then by
' Text.
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports System.Linq
Imports FENRIZA.Shared
Imports FENRIZA.SharedRemoting
Imports Court.CivilTraffic
Imports FENRIZA.Court.CourtControls.Touch
Imports Infragistics.Win.UltraWinTabControl
Imports FENRIZALib.Conversion

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' DoEvents processes pending paint messages, so the form draws before the lengthy
            ' setup below runs under the wait cursor.
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            Dim cases = _ucCaseInfo.SelectedCases

            ' FirstOrDefault yields Nothing when no case is selected; in that case the dockets,
            ' motions and compliances controls are not created at all.
            Dim firstCase As cCase = cases.FirstOrDefault
            ' The summary control is created whatever the selection, so pnlSummary always gets
            ' one.
            _ucSummary = New ucSummary
            _ucSummary.Dock = DockStyle.Fill
            pnlSummary.Controls.Add(_ucSummary)

            If firstCase IsNot Nothing Then

                'added for dockets showing up event. this is so the DocketCase does not change if primary case is changed.
                _ucDockets = New ucDockets(AddressOf ShowDockLookups, CreateUpdateActionForAllTabs(Nothing, Nothing, DateTime.MinValue))
                _ucDockets.Dock = DockStyle.Fill
                _ucDockets.DocketCase = firstCase
                AddHandler _ucDockets.ShowDocketImages, AddressOf HandleShowDocketImages
                DocketsPanel.Controls.Add(_ucDockets)

                ' The motions control receives the first event from CourtDocketManager.AllEvents,
                ' or Nothing when there are no events.
                _ucMotions = New ucMotions(CourtDocketManager.AllEvents.FirstOrDefault(), CreateUpdateActionForAllTabs(Nothing, Nothing, DateTime.MinValue))
                _ucMotions.Dock = DockStyle.Fill
                _ucMotions.MainCase = firstCase
                MotionsPanel.Controls.Add(_ucMotions)

                _ucCompliances = New ucCompliances(CreateUpdateActionForAllTabs(Nothing, Nothing, DateTime.MinValue))
                _ucCompliances.Dock = DockStyle.Fill
                _ucCompliances.MainCase = firstCase
                CompliancesPanel.Controls.Add(_ucCompliances)
            End If

            _ucProsecutorPhase = New ucProsecutorPhase(CreateUpdateActionForAllTabs(Nothing, Nothing, DateTime.MinValue))
            _ucProsecutorPhase.Dock = DockStyle.Fill
            ProsecutorPhasePanel.Controls.Add(_ucProsecutorPhase)
            ' BringToFront raises this control above anything else already in the panel, so it is
            ' the one shown.
            _ucProsecutorPhase.BringToFront()
            If _ucCaseInfo IsNot Nothing Then
                _ucProsecutorPhase.Cases = cases
            End If

            _ucEvents = New ucEvents(CreateUpdateActionForAllTabs(Nothing, Nothing, DateTime.MinValue))
            _ucEvents.Dock = DockStyle.Fill
            _ucEvents.CasesControl = _ucCaseInfo
            AddHandler _ucEvents.ShowAddCaseEvent, AddressOf HandleShowAddCaseEvent
            AddHandler _ucEvents.ShowAddSpecialCaseEvent, AddressOf HandleShowAddSpecialCaseEvent
            ' The events control gets both the case-info control and the selected cases before it
            ' is placed in its panel.
            _ucEvents.Cases = cases
            PanelEvents.Controls.Add(_ucEvents)
            _ucEvents.BringToFront()

            _ucProcessActions = New ucProcessActions(CreateUpdateActionForAllTabs(Nothing, Nothing, DateTime.MinValue))
            _ucProcessActions.Dock = DockStyle.Fill
            _ucProcessActions.CasesControl = _ucCaseInfo
            AddHandler _ucProcessActions.ShowProcessAction, AddressOf HandleShowProcessAction
            AddHandler _ucProcessActions.ShowSearchCase, AddressOf HandleShowSearchCase
            AddHandler _ucProcessActions.PrintCPA_Type, AddressOf HandlePrintCPA_Type
            AddHandler _ucProcessActions.PrintInCourtFormWithItems, AddressOf HandlePrintInCourtFormWithItems
            _ucProcessActions.Cases = cases
            PanelProcessActions.Controls.Add(_ucProcessActions)
            _ucProcessActions.BringToFront()

            ' This runs after the tab controls exist, using the docket manager that the motions
            ' control also draws on.
            _ucCaseInfo.SetCaseEventIDOnfgCaseInfo(CourtDocketManager)

            ' Fees are loaded and the quick docket buttons set up only when the fees control
            ' exists.
            If ucCaseFees IsNot Nothing Then
                ucCaseFees.CaseFees = GetSelectedCaseFees()
                SetupFeesQuickDocketButtons()
            End If

            ' The date caption comes from the database's current date, not the local machine
            ' clock.
            MenuDate.SharedProps.Caption = CourtGlobals.Globals.Database.GetCurrentDateTime.ToShortDateString
            MenuJudge.SharedProps.Caption = String.Empty

            UpdateDefendantMenu()
            LoadAvailableForms()
            CheckToShowCaseListTools()
            SetDefaultPrinterName()

            PopulateChargeFilter()

            'Removes the scroll arrows button from tabstrip
            utcSentencing.CreationFilter = New ChangeSizeScrollButtonFilter()

            PopulateLookupDropdowns()
            InitializeCourtResultFilter()

        Finally
            ' Finally restores the default cursor even when a setup step throws; with no Catch,
            ' the exception still propagates.
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub fgSentencingFees_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgSentencingFees.BeforeEdit

        ' This skips the update while the grid is being torn down, when its resources may be gone.
        If Not (fgSentencingFees.IsDisposed OrElse fgSentencingFees.Disposing) Then

            ' Only data rows get a button image; fixed header rows and out-of-range indexes are
            ' ignored.
            If e.Row >= fgSentencingFees.Rows.Fixed AndAlso e.Row < fgSentencingFees.Rows.Count Then

                ' CellButtonImage is a single grid-wide property, so it is reset on every edit.
                ' For example, editing column 6 clears a calculator icon left by column 4.
                Select Case e.Col
                    ' Columns 9 and 10 show a calendar button.
                    Case 9, 10
                        fgSentencingFees.CellButtonImage = My.Resources.Calendar_16

                    ' Columns 4, 5 and 7 show a calculator button.
                    Case 4, 5, 7
                        fgSentencingFees.CellButtonImage = My.Resources.Calculator_16

                    Case Else
                        fgSentencingFees.CellButtonImage = Nothing
                End Select

            End If

        End If

    End Sub

    Private Sub ChargesGrid_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChargesGrid.VisibleChanged
        ' The charge state and selection are refreshed only when the grid becomes visible, not
        ' when it is hidden.
        If ChargesGrid.Visible Then
            PopulateState(False)
            ChargeSelectionChange()
        End If
    End Sub

    ''' <summary>
    ''' Supplies a non-generic IComparer over UltraTab objects, ordering them by a numeric position
    ''' kept in each tab's ToolTipText.
    ''' </summary>
    Private Class TabComparer
        Implements System.Collections.IComparer

        Public Function Compare(x As Object, y As Object) As Integer Implements IComparer.Compare
            Dim left = TryCast(x, UltraTab)
            Dim right = TryCast(y, UltraTab)

            ' Positions are read from ToolTipText through CIntFromObj. For example, positions 2
            ' and 5 compare as -1, so the left tab comes first.
            Dim leftPosition = CIntFromObj(left.ToolTipText)
            Dim rightPosition = CIntFromObj(right.ToolTipText)

            'Sort by positions 
            If leftPosition = rightPosition Then
                'Sort by name of leftPosition == righPosition
                If left.Text = right.Text Then
                    'Should never happen because this would mean the left is equals to right
                    Return 0
                End If
                ' Equal positions fall back to Text order. For example, at position 3, "Fines" as
                ' left and "Costs" as right sort to "Costs" first, so the function returns 1.
                Dim tabs As New List(Of UltraTab)
                tabs.Add(left)
                tabs.Add(right)

                'This will be sorted by Text ASC
                tabs = tabs.OrderBy(Function(m) m.Text).ToList()

                Dim returnValue As Integer = -1
                'Based on sorted order by Text ASC:
                '   if first item equals left parameter return -1 because the left needs to be displayed first
                '   else return 1 to display the right one first 
                If tabs(0).Text = left.Text Then
                    returnValue = -1
                Else
                    returnValue = 1
                End If
                tabs.Clear()
                tabs = Nothing
                left = Nothing
                right = Nothing
                Return returnValue
            Else
                left = Nothing
                right = Nothing
                ' Different positions never return 0, so the lower position always precedes.
                Return If(leftPosition < rightPosition, -1, 1)
            End If
        End Function

    End Class

End Class
