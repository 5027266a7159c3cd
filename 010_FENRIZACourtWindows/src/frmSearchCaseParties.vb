' Shows a dialog that lists case parties in a grid with a check column and returns the checked
' ones through SelectedParties. When a case is set, its CaseParties are listed; otherwise the list
' given to the constructor is used. On Load, BindData adds one row per party, keeps the party
' object in a hidden column, and re-checks any party already in SelectedParties. Editing is
' limited to the check column. In Single mode, checking a row unchecks the others; in Multiple
' mode, the header check cell acts as select-all. OK, double-click and Cancel each fill or clear
' SelectedParties and then set DialogResult.
Partial Public Class frmSearchCaseParties
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' <summary>
    ' Lists the columns in the grid.
    ' </summary>
    ' <remarks>The values are the collection indexes.</remarks>
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Enum eColumn
        Fixed = 0
        [Select] = 1
        CaseNumber = 2
        Party = 3
        PartyType = 4
        CaseParty = 5    'The one unbound column that stores the Case Party object.
    End Enum

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' <summary>
    ' Internal selection mode used by this form to allow single or multiple selection.
    ' </summary>
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Enum eSelectionMode
        [Single]
        [Multiple]
    End Enum
    Private _Case As Court.Business.cCase
    Private mbLoading As Boolean = False

    Private _TemplateTable As DataTable = Nothing
    Private _SelectedParties As List(Of Court.Business.cCaseParty) = Nothing
    ''' <summary>
    ''' The ClassCaseParties getter replaces this field with the case's collection whenever _Case is
    ''' set, so a value assigned here is only used when there is no case.
    ''' </summary>
    Public _ClassCaseParties As Court.Business.cCaseParties = Nothing
    Private _CollectionCaseParties As List(Of Court.Business.cCaseParty) = Nothing
    Private _SelectionMode As eSelectionMode = eSelectionMode.Multiple
    Private _ShowSelectAllInSelectHeaderCell As Boolean = False

    Public Sub New(ByRef pcCase As Court.Business.cCase)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the call to InitializeComponent().
        _Case = pcCase
    End Sub
    Public Sub New(ByRef pcCaseParties As List(Of Court.Business.cCaseParty))
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the call to InitializeComponent().
        _CollectionCaseParties = pcCaseParties
    End Sub

    ''' <summary>
    ''' Load recomputes this from SelectionMode, so a value set by the caller before the form loads
    ''' is replaced.
    ''' </summary>
    Public Property ShowSelectAll As Boolean
        Get
            Return _ShowSelectAllInSelectHeaderCell
        End Get
        Set
            _ShowSelectAllInSelectHeaderCell = Value
        End Set
    End Property
    Public Property SelectionMode As eSelectionMode
        Get
            Return _SelectionMode
        End Get
        Set(ByVal value As eSelectionMode)
            _SelectionMode = value
            ' Switching to Single does not turn select-all off here; Load handles that.
            If _SelectionMode = eSelectionMode.Multiple Then
                _ShowSelectAllInSelectHeaderCell = True
            End If
        End Set
    End Property

    Private Property CollectionCaseParties As List(Of Court.Business.cCaseParty)
        Get
            Return _CollectionCaseParties
        End Get
        Set(ByVal value As List(Of Court.Business.cCaseParty))
            _CollectionCaseParties = value
        End Set
    End Property

    Private Property ClassCaseParties As Court.Business.cCaseParties
        Get
            ' The case takes precedence over any stored collection.
            If _Case IsNot Nothing Then
                _ClassCaseParties = _Case.CaseParties
            End If
            Return _ClassCaseParties
        End Get
        Set(ByVal value As Court.Business.cCaseParties)
            _ClassCaseParties = value
        End Set
    End Property

    Public ReadOnly Property SelectedParties As List(Of Court.Business.cCaseParty)
        Get
            ' The list is created on first use, so a caller can fill it before showing the form to
            ' have those parties pre-checked.
            If _SelectedParties Is Nothing Then
                _SelectedParties = New List(Of Court.Business.cCaseParty)
            End If
            Return _SelectedParties
        End Get
    End Property
    Public Property CurrentCase As Court.Business.cCase
        Get
            Return _Case
        End Get
        Set(ByVal pcCase As Court.Business.cCase)
            _Case = pcCase
        End Set
    End Property

    ''' <summary>
    ''' Removing the data rows on close drops the grid's references to the parties, while
    ''' SelectedParties stays readable until the form is disposed.
    ''' </summary>
    Private Sub frmSearchCaseParties_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ClearGrid()
    End Sub

    Private Sub frmSearchCaseParties_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Clearing on dispose empties the same list object the caller received, so the caller must
        ' read or copy the results before disposing the form.
        SelectedParties.Clear()
    End Sub

    Private Sub frmSearchCaseParties_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        fgParties.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
    End Sub

    Private Sub frmSearchCaseParties_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            mbLoading = True
            CourtGlobal.SetGridColors(fgParties, "")

            ' A Boolean style on header cell (0, Select) makes it a checkbox, which
            ' fgParties_AfterEdit uses as select-all in Multiple mode.
            ShowSelectAll = (SelectionMode = eSelectionMode.Multiple)
            If ShowSelectAll Then
                Dim oCellStyle As C1.Win.C1FlexGrid.CellStyle
                oCellStyle = fgParties.Styles.Add("SelectAll", fgParties.Styles.Fixed)
                oCellStyle.DataType = GetType(System.Boolean)
                oCellStyle.ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.CenterCenter
                oCellStyle.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                fgParties.SetCellStyle(0, eColumn.Select, oCellStyle)
            End If

            BindData()
            mbLoading = False
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Sub ClearGrid()
        Dim oRow As C1.Win.C1FlexGrid.Row
        For Each oRow In fgParties.Rows
            ' Each row's party reference is cleared before the rows are removed.
            oRow(eColumn.CaseParty) = Nothing
        Next
        ' Removes every row except the fixed header rows.
        fgParties.Rows.Count = fgParties.Rows.Fixed
    End Sub
    Private Sub BindData()
        Try
            ClearGrid()
            fgParties.Cols(eColumn.CaseParty).Visible = False
            ' Keeps only the single header row, so data rows start at index 1.
            fgParties.Rows.Count = 1

            Dim cCaseParty As Court.Business.cCaseParty

            ' The constructor list is only used when no case collection is available.
            If ClassCaseParties IsNot Nothing Then
                For Each cCaseParty In ClassCaseParties
                    With cCaseParty
                        Dim oRow As C1.Win.C1FlexGrid.Row = fgParties.Rows.Add
                        oRow(eColumn.Select) = False
                        ' The case number is read through ParentCase, so a party without a parent
                        ' case raises an error that ShowError reports, and the remaining parties
                        ' are not added.
                        oRow(eColumn.CaseNumber) = .ParentCase.CaseNumber
                        oRow(eColumn.Party) = cCaseParty.ProperName
                        oRow(eColumn.PartyType) = cCaseParty.CasePartyType
                        oRow(eColumn.CaseParty) = cCaseParty
                    End With
                Next
            ElseIf CollectionCaseParties IsNot Nothing Then
                For Each cCaseParty In CollectionCaseParties
                    With cCaseParty
                        Dim oRow As C1.Win.C1FlexGrid.Row = fgParties.Rows.Add
                        oRow(eColumn.Select) = False
                        oRow(eColumn.CaseNumber) = .ParentCase.CaseNumber
                        oRow(eColumn.Party) = cCaseParty.ProperName
                        oRow(eColumn.PartyType) = cCaseParty.CasePartyType
                        oRow(eColumn.CaseParty) = cCaseParty
                    End With
                Next
            End If

            ' Matching uses reference identity (Is), so only the same party objects that are shown
            ' in the grid are re-checked, not equal copies.
            For Each aLoopParty As Court.Business.cCaseParty In SelectedParties
                For Each loopRow As C1.Win.C1FlexGrid.Row In fgParties.Rows
                    If aLoopParty Is TryCast(loopRow(eColumn.CaseParty), Court.Business.cCaseParty) Then
                        loopRow(eColumn.Select) = True
                    End If
                Next
            Next

        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Sub fgParties_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgParties.AfterEdit

        If e.Col = eColumn.Select Then
            ' After row 3 is checked in Single mode, rows 1, 2, 4 and later are set to False and
            ' the header row is left alone; unchecking row 3 also clears the rest, leaving nothing
            ' checked.
            If Me.SelectionMode = eSelectionMode.Single Then
                Dim lrow As C1.Win.C1FlexGrid.Row
                For Each lrow In fgParties.Rows
                    If lrow.Index <> e.Row AndAlso lrow.Index > 0 Then
                        lrow(eColumn.Select) = False
                    End If
                Next
            ElseIf (e.Row = 0) Then
                Dim irow As C1.Win.C1FlexGrid.Row
                For Each irow In fgParties.Rows
                    irow(eColumn.Select) = CBool(fgParties.Rows(0)(eColumn.Select))
                Next irow
            End If
        End If
    End Sub


    Private Sub fgParties_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgParties.BeforeEdit
        ' Cancels edits outside the check column, and also blocks the header check cell in Single
        ' mode, where select-all has no meaning.
        If e.Col <> eColumn.Select OrElse (e.Row < fgParties.Rows.Fixed AndAlso Me.SelectionMode = eSelectionMode.Single) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub fgParties_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fgParties.MouseDoubleClick
        Try
            ' Row 0 is the header, so only a data row returns a party.
            If fgParties.Row > 0 Then 'there is a selected row
                Dim aCaseParty As Court.Business.cCaseParty = DirectCast(fgParties.Rows(fgParties.Row)(eColumn.CaseParty), Court.Business.cCaseParty)
                ' Adds to the existing list without clearing it, so pre-selected parties stay in
                ' the result and the clicked party can appear twice; setting DialogResult closes a
                ' modal dialog.
                SelectedParties.Add(aCaseParty)
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            ' The result is rebuilt from the check marks, so a pre-selected party that the user
            ' unchecked is dropped.
            Me.SelectedParties.Clear()
            Dim loopParty As Court.Business.cCaseParty = Nothing
            For Each loopRow As C1.Win.C1FlexGrid.Row In fgParties.Rows
                If CBool(loopRow(eColumn.Select)) Then
                    loopParty = DirectCast(loopRow(eColumn.CaseParty), Court.Business.cCaseParty)
                    ' The header row has no party in its hidden cell, so this check leaves it out
                    ' of the result even when its select-all box is checked.
                    If loopParty IsNot Nothing Then
                        Me.SelectedParties.Add(loopParty)
                    End If
                End If
            Next
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            ' Clearing on cancel means the caller sees an empty list, even if parties were
            ' pre-selected.
            Me.SelectedParties.Clear()
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub
End Class
