' A user control that lists a party's marriages in a grid sorted by marriage date and shows the
' selected marriage in a question-and-answer grid docked in pnlQA. Setting PartyMarriages reloads
' the list, and selecting a row sets CurrentMarriage, which saves the previously selected marriage
' and rebinds the detail grid. Edits to the current marriage raise PropertyChanged, which
' refreshes the matching list row and saves the marriage. Toolbar tools add or delete marriages,
' the _deleting flag silences the change handler during a delete, and disposal saves the
' collection.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports C1.Win.C1FlexGrid

Public Class ucMarriageHistory
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' InitializeComponent must run before the property assignment, because the setter reloads fg
    ''' through SetupDisplay.
    ''' </summary>
    Public Sub New(ByVal pMarriages As cPartyMarriages)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        PartyMarriages = pMarriages
    End Sub

#End Region

#Region " Private Member Variables "

    Private _partyMarriages As cPartyMarriages = Nothing
    ''' <summary>
    ''' WithEvents lets _currentMarriage_PropertyChanged follow whichever marriage is current;
    ''' assigning Nothing detaches it.
    ''' </summary>
    Private WithEvents _currentMarriage As cPartyMarriage = Nothing

    Private _historyGrid As PTGQAGrid = Nothing
    ''' <summary>
    ''' Set only while SetupDisplay reloads the list grid.
    ''' </summary>
    Private _loading As Boolean = False

    Private _deleting As Boolean = False
#End Region

#Region " Enumerations "
    ''' <summary>
    ''' Column indexes into fg; RefreshRow writes and repaints columns 0 to 2.
    ''' </summary>
    Private Enum eCol
        [Date] = 0
        Spouse
        Divorced
    End Enum

#End Region

#Region " Public Properties "

    Public Property PartyMarriages() As cPartyMarriages
        Get
            Return _partyMarriages
        End Get
        Set(ByVal Value As cPartyMarriages)
            ' The old collection is saved only when a different instance replaces it; assigning
            ' the same object again just reloads the grid.
            If _partyMarriages IsNot Nothing AndAlso Value IsNot _partyMarriages Then _partyMarriages.Save()

            _partyMarriages = Value

            SetupDisplay()
        End Set
    End Property

#End Region

#Region " Private Properties "

    Private Property CurrentMarriage() As cPartyMarriage
        Get
            Return _currentMarriage
        End Get
        Set(ByVal Value As cPartyMarriage)
            ' The outgoing marriage is saved before the switch, so selecting another row persists
            ' pending edits.
            If _currentMarriage IsNot Nothing AndAlso _currentMarriage IsNot Value Then _currentMarriage.Save()
            _currentMarriage = Value

            DisplayCurrentMarriage()
        End Set
    End Property

    Private ReadOnly Property HistoryGrid() As PTGQAGrid
        Get
            ' On first access, creates the detail grid, binds it to the current marriage with the
            ' "MarriageHistory" template and docks it in pnlQA.
            If _historyGrid Is Nothing Then
                _historyGrid = New PTGQAGrid
                _historyGrid.SourceObjects.Add(CurrentMarriage.ToBaseItem)
                _historyGrid.TemplateKey = "MarriageHistory"
                _historyGrid.ShowFixedRow = False
                _historyGrid.Dock = DockStyle.Fill

                pnlQA.Controls.Add(_historyGrid)
            End If

            Return _historyGrid
        End Get
    End Property

#End Region

#Region " Private Methods "
    Private Sub _currentMarriage_PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles _currentMarriage.PropertyChanged
        ' Ignored while fg is gone or a delete is running.
        If BugOff() OrElse _deleting Then Exit Sub

        Select Case e.PropertyName
            Case "MarriageDate", "SpouseName", "MarriageEndedDate"
                Dim objMarriage As cPartyMarriage = TryCast(sender, cPartyMarriage)
                If objMarriage IsNot Nothing Then
                    Dim row As Row = Nothing
                    Dim objFind As cPartyMarriage = Nothing
                    ' Finds the row by matching ID rather than by reference and refreshes only the
                    ' first match.
                    For RowIndex As Integer = 0 To fg.Rows.Count - 1
                        row = fg.Rows(RowIndex)

                        objFind = TryCast(row.UserData, cPartyMarriage)

                        If objFind IsNot Nothing AndAlso objFind.ID = objMarriage.ID Then
                            RefreshRow(row.Index)
                            Exit For
                        End If

                    Next
                End If
        End Select

        ' The save runs for every property change, not only the three shown in the list.
        CurrentMarriage.Save()
    End Sub

    Private Sub SetupDisplay()
        Try
            _loading = True

            LoadFG()

        Finally

            _loading = False
        End Try
    End Sub

    Private Sub DisplayCurrentMarriage()
        Try
            ' Painting stays frozen while sources and bindings are swapped; the Finally unfreezes
            ' it even if rebinding fails.
            CourtGlobal.FreezePainting(HistoryGrid, True)

            HistoryGrid.SourceObjects.Clear()
            HistoryGrid.DataBindings.Clear()

            If CurrentMarriage IsNot Nothing Then
                HistoryGrid.SourceObjects.Add(CurrentMarriage.ToBaseItem)

                pnlQA.Visible = True
            Else
                pnlQA.Visible = False
            End If

            HistoryGrid.ReFreshQA()

        Finally
            CourtGlobal.FreezePainting(HistoryGrid, False)
        End Try

        ' Forces an immediate repaint once painting is unfrozen.
        HistoryGrid.Invalidate()
        HistoryGrid.Update()
    End Sub

    Private Function BugOff() As Boolean
        ' True when the list grid is missing or being torn down; every grid routine checks this
        ' first.
        Return fg Is Nothing OrElse fg.IsDisposed OrElse fg.Disposing
    End Function

    Private Function IndexOutOfRange(ByVal index As Integer) As Boolean
        ' Only data rows count: with Fixed = 1 and Count = 4, indexes 1 to 3 pass and 0, 4 and -1
        ' are rejected.
        Return BugOff() OrElse index < fg.Rows.Fixed OrElse index >= fg.Rows.Count
    End Function

    Private Sub ClearFG()
        If BugOff() Then Exit Sub

        ' Row objects are released before the row count drops back to the fixed header rows.
        For RowIndex As Integer = 0 To fg.Rows.Count - 1
            fg.Rows(RowIndex).UserData = Nothing
        Next

        fg.Rows.Count = fg.Rows.Fixed
    End Sub

    Private Sub LoadFG()
        If BugOff() Then Exit Sub

        ClearFG()

        If PartyMarriages IsNot Nothing Then
            Dim row As Row = Nothing
            Dim objMarriage As cPartyMarriage = Nothing

            ' Ascending by MarriageDate, so an unset date (the default Date value) sorts first.
            Dim sorted As List(Of cPartyMarriage) = (From x In PartyMarriages Order By x.MarriageDate).ToList

            For Index As Integer = 0 To sorted.Count - 1
                objMarriage = sorted.ElementAt(Index)
                row = fg.Rows.Add
                row.UserData = objMarriage

                RefreshRow(row.Index)
            Next

        End If

        ' Resetting to -1 first makes the next assignment a real row change, so AfterRowColChange
        ' fires and the first row becomes CurrentMarriage.
        fg.Row = -1
        If fg.Rows.Count > fg.Rows.Fixed Then
            fg.Row = fg.Rows.Fixed
        ElseIf CurrentMarriage IsNot Nothing Then
            CurrentMarriage = Nothing
        End If

    End Sub

    Private Sub RefreshRow(ByVal index As Integer)
        ' An index of -1 clears the selection before the range check below exits.
        If index = -1 Then
            CurrentMarriage = Nothing
        End If

        If IndexOutOfRange(index) Then Exit Sub

        Dim row As Row = fg.Rows(index)

        If row IsNot Nothing Then
            Dim objMarriage As cPartyMarriage = TryCast(row.UserData, cPartyMarriage)
            If objMarriage IsNot Nothing Then
                With objMarriage
                    ' A default date is shown as a blank cell rather than the minimum date.
                    row(eCol.Date) = If(Not .MarriageDate = Nothing, .MarriageDate.ToShortDateString, "")
                    row(eCol.Spouse) = .SpouseName
                    row(eCol.Divorced) = If(Not .MarriageEndedDate = Nothing, .MarriageEndedDate.ToShortDateString, "")
                End With
            End If
        End If

        fg.Invalidate(row.Index, 0, row.Index, 2)
        fg.Update()

    End Sub

#End Region

#Region " Events "

    Private Sub fg_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fg.AfterRowColChange

        ' Moves onto header rows or to no row leave CurrentMarriage unchanged.
        If IndexOutOfRange(e.NewRange.r1) Then Exit Sub

        Dim row As Row = fg.Rows(e.NewRange.r1)

        If row IsNot Nothing Then
            Dim objMarriage As cPartyMarriage = TryCast(row.UserData, cPartyMarriage)
            If objMarriage IsNot Nothing Then
                CurrentMarriage = objMarriage
            End If
        End If

    End Sub

    Private Sub utmMain_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick
        ' Keys are lowercased, so "Add" and "ADD" both match.
        Select Case e.Tool.Key.ToLower

            Case "add" : AddPartyMarriage()
            Case "delete" : DeletePartyMarriage()

        End Select
    End Sub

    Private Sub AddPartyMarriage()
        If PartyMarriages Is Nothing OrElse BugOff() Then Exit Sub

        ' The new marriage is saved at once and appended last; it takes its sorted place only on
        ' the next reload.
        Dim objNew As cPartyMarriage = PartyMarriages.CreateNew
        objNew.Save()

        Dim row As Row = fg.Rows.Add
        row.UserData = objNew

        RefreshRow(row.Index)

        ' Same -1 trick as LoadFG to force selection of the new row.
        fg.Row = -1
        fg.Row = row.Index
    End Sub

    Private Sub DeletePartyMarriage()
        If BugOff() OrElse CurrentMarriage Is Nothing OrElse MessageBox.Show("Are you sure you wish to delete this record?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

        Dim obj As cPartyMarriage = CurrentMarriage

        ' Clearing the selection saves the marriage, detaches its events and hides the detail
        ' panel before deletion.
        CurrentMarriage = Nothing

        Try
            ' Keeps _currentMarriage_PropertyChanged from refreshing or saving while Delete runs.
            _deleting = True

            obj.Delete(True)
        Finally
            _deleting = False
        End Try

        ' Reloads the list so the deleted row disappears and the first remaining row is selected.
        SetupDisplay()
    End Sub

    Private Sub ucMarriageHistory_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

        ' The collection is saved before references are dropped; ClearFG then exits early if fg is
        ' already disposed.
        If PartyMarriages IsNot Nothing Then PartyMarriages.Save()

        _partyMarriages = Nothing
        _historyGrid = Nothing
        _currentMarriage = Nothing

        ClearFG()
    End Sub

#End Region

End Class
