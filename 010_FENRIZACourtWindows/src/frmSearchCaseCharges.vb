' A dialog that lists criminal case charges in a flex grid and lets the user tick one or several,
' optionally editing bond amounts, then returns the ticked charges through SelectedCharges. On
' Load the grid is styled and BindData fills it from the current case's charges, or, when no case
' is set, from the list given to the constructor, and re-ticks any charges already in
' SelectedCharges. Edit events enforce single or multiple selection and write bond edits straight
' back to the charge objects. OK, Cancel and a double-click set DialogResult, so the caller reads
' SelectedCharges after ShowDialog returns. SelectionMode and ShowBondAmount are read during Load
' and BindData, so they must be set before the form is shown.
#Region "using..."

Imports FENRIZA.Court.Business

#End Region

Public Class frmSearchCaseCharges

#Region "Declarations..."

    ''' <summary>
    ''' When set, this case's charges win over _CollectionCaseCharges in BindData, because the
    ''' ClassCaseCharges getter reads them from here.
    ''' </summary>
    Private _Case As cCase = Nothing
    Private mbLoading As Boolean = False
    Private _TemplateTable As DataTable = Nothing
    ''' <summary>
    ''' Created lazily by SelectedCharges; holds the dialog's result and is also read by BindData to
    ''' pre-tick matching rows.
    ''' </summary>
    Private _SelectedCharges As List(Of cCaseCharge) = Nothing
    Private _FilterType As eChargeFilterType = eChargeFilterType.None
    ''' <summary>
    ''' Overwritten from _Case on every read of ClassCaseCharges, so a value placed here directly
    ''' survives only while no case is set.
    ''' </summary>
    Public _ClassCaseCharges As cCaseCharges = Nothing
    Private _CollectionCaseCharges As List(Of cCaseCharge) = Nothing
    Private _SelectionMode As eSelectionMode = eSelectionMode.Multiple
    Private _ShowBondAmount As Boolean = True
    Private _ShowSelectAllInSelectHeaderCell As Boolean = False
#End Region

#Region "Constructors..."

    ''' <summary>
    ''' Charges are taken from the case, and Load shows its case number in the top panel.
    ''' </summary>
    Public Sub New(ByRef pcCase As cCase)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _Case = pcCase
    End Sub
    ''' <summary>
    ''' The list is used only while CurrentCase stays Nothing; Load then hides the top panel.
    ''' </summary>
    Public Sub New(ByRef pcCaseCharges As List(Of cCaseCharge))
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _CollectionCaseCharges = pcCaseCharges
    End Sub

#End Region

#Region "Properties..."
    Public Property ShowSelectAll() As Boolean
        Get
            Return Me._ShowSelectAllInSelectHeaderCell
        End Get
        Set(ByVal value As Boolean)
            Me._ShowSelectAllInSelectHeaderCell = value
        End Set
    End Property

    Public Property ShowBondAmount() As Boolean
        Get
            Return _ShowBondAmount
        End Get
        Set(ByVal Value As Boolean)
            _ShowBondAmount = Value
        End Set
    End Property

    Public Property SelectionMode() As eSelectionMode
        Get
            Return _SelectionMode
        End Get
        Set(ByVal Value As eSelectionMode)
            ' Choosing Multiple also turns on the header tick box, though Load recomputes
            ' ShowSelectAll from SelectionMode anyway.
            _SelectionMode = Value
            If _SelectionMode = eSelectionMode.Multiple Then
                _ShowSelectAllInSelectHeaderCell = True
            End If
        End Set
    End Property
    Private Property CollectionCaseCharges() As List(Of cCaseCharge)
        Get
            Return _CollectionCaseCharges
        End Get
        Set(ByVal pcCaseCharges As List(Of cCaseCharge))
            _CollectionCaseCharges = pcCaseCharges
        End Set
    End Property
    ''' <summary>
    ''' Refreshed from _Case on every read, so after CurrentCase changes the next BindData picks up
    ''' the new case's charges.
    ''' </summary>
    Private Property ClassCaseCharges() As cCaseCharges
        Get
            If Not (_Case Is Nothing) Then
                _ClassCaseCharges = _Case.CaseCharges
            End If
            Return _ClassCaseCharges
        End Get
        Set(ByVal pcCaseCharges As cCaseCharges)
            _ClassCaseCharges = pcCaseCharges
        End Set
    End Property
    ''' <summary>
    ''' Never returns Nothing, so callers and handlers can Add or Clear without checking.
    ''' </summary>
    Public ReadOnly Property SelectedCharges() As List(Of cCaseCharge)
        Get
            If _SelectedCharges Is Nothing Then
                _SelectedCharges = New List(Of cCaseCharge)
            End If
            Return _SelectedCharges
        End Get
    End Property

    Public Property CurrentCase() As cCase
        Get
            Return _Case
        End Get
        Set(ByVal pcCase As cCase)
            _Case = pcCase
        End Set
    End Property
    ''' <summary>
    ''' Load hides the panel again whenever CurrentCase is Nothing, whatever was set here.
    ''' </summary>
    Public WriteOnly Property AllowSearchCase() As Boolean
        Set(ByVal Value As Boolean)
            pnlTop.Visible = Value
        End Set
    End Property
#End Region

#Region "Methods..."

    ''' <summary>
    ''' Drops the grid's references to the charge objects when the dialog closes.
    ''' </summary>
    Private Sub frmSearchCaseCharges_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ClearGrid()
    End Sub

    ''' <summary>
    ''' Empties the same list object the caller got from SelectedCharges, so the caller must copy or
    ''' use the result before disposing the form.
    ''' </summary>
    Private Sub frmSearchCaseCharges_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        SelectedCharges.Clear()
    End Sub
    Private Sub frmSearchCaseCharges_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        fgCharges.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
    End Sub
    Private Sub frmSearchCaseCharges_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lclrStyleHeader As C1.Win.C1FlexGrid.CellStyle

        Try
            mbLoading = True

            SetGridColors(fgCharges, "")

            ' Assigns the comparison result, so a ShowSelectAll value set before Load is replaced:
            ' true only for Multiple.
            ShowSelectAll = SelectionMode = eSelectionMode.Multiple
            If ShowSelectAll Then
                ' Turns header cell (row 0) of the Select column into a centred check box;
                ' AfterEdit copies its value down to the rows.
                lclrStyleHeader = fgCharges.Styles.Add("SelectAll", fgCharges.Styles.Fixed)
                lclrStyleHeader.DataType = GetType(Boolean)
                lclrStyleHeader.ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.CenterCenter
                lclrStyleHeader.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                fgCharges.SetCellStyle(0, eColumn.Select, lclrStyleHeader)
            End If


            If (Not CurrentCase Is Nothing) Then
                Me.lblCaseNumber.Text = CurrentCase.CaseNumber
            Else
                pnlTop.Visible = False
            End If

            Me.BindData()

            mbLoading = False

        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

#Region "Grid Methods"

    ''' <summary>
    ''' Clears the hidden charge reference in every row, header included, then cuts the grid back to
    ''' its fixed rows.
    ''' </summary>
    Private Sub ClearGrid()
        For Each lRow As C1.Win.C1FlexGrid.Row In Me.fgCharges.Rows
            lRow.Item(eColumn.CaseCharge) = Nothing
        Next
        Me.fgCharges.Rows.Count = Me.fgCharges.Rows.Fixed
    End Sub

    Private Sub BindData()
        Try
            ClearGrid()

            ' The hidden column carries the cCaseCharge object behind each row; every handler maps
            ' a row back to its charge through it.
            fgCharges.Cols(eColumn.CaseCharge).Visible = False

            If ShowBondAmount = False Then
                fgCharges.Cols(eColumn.BondAmount).Visible = False
            End If

            ' Leaves only the single header row, which the handlers treat as row 0.
            fgCharges.Rows.Count = 1
            Dim lRow As C1.Win.C1FlexGrid.Row = Nothing

            ' A case takes precedence; the constructor's list is used only when ClassCaseCharges
            ' is Nothing.
            If (Not ClassCaseCharges Is Nothing) Then
                For Each lCaseCharge As cCaseCharge In ClassCaseCharges
                    With lCaseCharge
                        lRow = Me.fgCharges.Rows.Add()
                        lRow.Item(eColumn.Select) = False
                        ' Each charge needs a ParentCase; if one is Nothing the exception stops
                        ' the loop and the rows added so far remain.
                        lRow.Item(eColumn.CaseNumber) = .ParentCase.CaseNumber
                        If ShowBondAmount Then
                            lRow.Item(eColumn.Charge) = .SummaryTextWithCount & .BondPostChargeText
                        Else
                            lRow.Item(eColumn.Charge) = .SummaryTextWithCount
                        End If

                        ' The editable bond column starts from SetBondAmount; AfterEdit writes
                        ' edits back to that same property.
                        lRow.Item(eColumn.BondAmount) = .SetBondAmount
                        lRow.Item(eColumn.CaseCharge) = lCaseCharge
                    End With
                Next
            ElseIf (Not CollectionCaseCharges Is Nothing) Then
                For Each lCaseCharge As cCaseCharge In CollectionCaseCharges
                    With lCaseCharge
                        lRow = Me.fgCharges.Rows.Add()
                        lRow.Item(eColumn.Select) = False
                        lRow.Item(eColumn.CaseNumber) = .ParentCase.CaseNumber
                        If ShowBondAmount Then
                            lRow.Item(eColumn.Charge) = .SummaryTextWithCount & .BondPostChargeText
                        Else
                            lRow.Item(eColumn.Charge) = .SummaryTextWithCount
                        End If

                        lRow.Item(eColumn.BondAmount) = .SetBondAmount
                        lRow.Item(eColumn.CaseCharge) = lCaseCharge
                    End With
                Next
            End If

            ' Matches by object identity with Is, so only the very same instances are re-ticked;
            ' equal but separate copies stay unticked.
            For Each lSelectedCharge As cCaseCharge In Me.SelectedCharges
                For Each lRowChk As C1.Win.C1FlexGrid.Row In Me.fgCharges.Rows
                    If lSelectedCharge Is TryCast(lRowChk.Item(eColumn.CaseCharge), cCaseCharge) Then
                        lRowChk.Item(eColumn.Select) = True
                    End If
                Next
            Next
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    Private Sub fgCharges_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCharges.AfterEdit
        If e.Col = eColumn.Select Then

            'Select one case charge at a time.
            If CInt(Me.SelectionMode) = eSelectionMode.Single Then
                ' Unticks every other data row so at most one stays ticked; the index check skips
                ' the header. Ticking row 3 sets rows 1, 2 and 4 onward to False.
                For Each lRowChk As C1.Win.C1FlexGrid.Row In Me.fgCharges.Rows
                    If lRowChk.Index <> e.Row Then
                        If lRowChk.Index > 0 Then
                            lRowChk.Item(eColumn.Select) = False
                        End If
                    End If
                Next
            Else
                ' In multiple mode, editing the header tick box copies its value into every row,
                ' header included, acting as select or clear all.
                If e.Row = 0 Then
                    For Each lRowChk As C1.Win.C1FlexGrid.Row In Me.fgCharges.Rows
                        lRowChk.Item(eColumn.Select) = FENRIZALib.Conversion.CBoolFromObj(Me.fgCharges.Rows(0).Item(eColumn.Select))
                    Next
                End If
            End If
        End If


        If e.Col = eColumn.BondAmount Then
            ' The edit reaches the charge object at once, so it stays even if the user later
            ' presses Cancel.
            Dim lcCaseCharge As cCaseCharge = TryCast(Me.fgCharges.Rows(e.Row).Item(eColumn.CaseCharge), cCaseCharge)
            If Not lcCaseCharge Is Nothing Then
                lcCaseCharge.SetBondAmount = FENRIZALib.Conversion.CDecFromObj(Me.fgCharges.Rows(e.Row).Item(e.Col))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the Select and BondAmount columns accept edits.
    ''' </summary>
    Private Sub fgCharges_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCharges.BeforeEdit
        'checks happen after this operation. this need to confirm the operation to be altered
        If e.Col <> eColumn.BondAmount And e.Col <> eColumn.Select Then e.Cancel = True
        ' In single mode the header tick box is locked, since there is no select all.
        If e.Row < Me.fgCharges.Rows.Fixed And CInt(Me.SelectionMode) = eSelectionMode.Single Then e.Cancel = True
    End Sub

    Private Sub fgCharges_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fgCharges.MouseDoubleClick
        Try
            ' Row 0 is the header, so double-clicking it does nothing.
            If Me.fgCharges.Row > 0 Then
                Dim lcCaseCharge As cCaseCharge = CType(Me.fgCharges.Rows(Me.fgCharges.Row).Item(eColumn.CaseCharge), cCaseCharge)
                ' Adds to the list without clearing it, so charges already in SelectedCharges
                ' before showing stay in the result alongside the clicked one.
                Me.SelectedCharges.Add(lcCaseCharge)
                Me.DialogResult = DialogResult.OK
            End If
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

#End Region

#Region "Buttons..."

    ''' <summary>
    ''' Opens a case search prefilled with the current case's defendant name; with no CurrentCase
    ''' the lookup throws and ShowError reports it.
    ''' </summary>
    Private Sub btnSearchCase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchCase.Click
        Dim lfrmSearchCase As frmSearchCase

        Try
            lfrmSearchCase = New frmSearchCase(Nothing)

            lfrmSearchCase.txtLastOrBusinessName.Text = Me.CurrentCase.CaseParties.GetDefendant().Party.PrimaryPartyName.LastOrBusinessName
            lfrmSearchCase.txtMiddleName.Text = Me.CurrentCase.CaseParties.GetDefendant().Party.PrimaryPartyName.MiddleName
            lfrmSearchCase.txtFirstName.Text = Me.CurrentCase.CaseParties.GetDefendant().Party.PrimaryPartyName.FirstName

            lfrmSearchCase.utcSearchCase.Tabs(1).Selected = True

            If lfrmSearchCase.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' Switches the dialog to the picked case and rebuilds the grid; ticks are kept
                ' only for charges in SelectedCharges that are the same objects.
                Me.CurrentCase = lfrmSearchCase.CaseFile
                Me.BindData()
            End If

        Catch ex As Exception
            ShowError(ex, "")
        Finally
            If Not lfrmSearchCase Is Nothing Then
                lfrmSearchCase.Dispose()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds SelectedCharges from the ticked rows; the header row is skipped because its hidden
    ''' charge cell is Nothing.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            Me.SelectedCharges.Clear()
            Dim lCaseCharge As cCaseCharge = Nothing
            Dim lBondAmount As Decimal = 0

            For Each lRow As C1.Win.C1FlexGrid.Row In Me.fgCharges.Rows
                If FENRIZALib.Conversion.CBoolFromObj(lRow.Item(eColumn.Select)) Then
                    lCaseCharge = CType(lRow.Item(eColumn.CaseCharge), cCaseCharge)
                    If Not lCaseCharge Is Nothing Then
                        lBondAmount = FENRIZALib.Conversion.CDecFromObj(lRow.Item(eColumn.BondAmount))
                        ' Only a positive amount is copied to BondAmount: 500 sets BondAmount to
                        ' 500, while 0 or a blank cell leaves it as it was.
                        If lBondAmount > 0 Then
                            lCaseCharge.BondAmount = lBondAmount
                        End If
                        Me.SelectedCharges.Add(lCaseCharge)
                    End If

                End If
            Next

            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Empties the result so a caller reading SelectedCharges after Cancel sees no charges.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            Me.SelectedCharges.Clear()
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Catch ex As Exception
            ShowError(ex, "")
        End Try
    End Sub

#End Region

#End Region

#Region "Private Enums..."

    Public Enum eChargeFilterType
        None = 0
        ForBonds = 1
    End Enum

    ''' <summary>
    ''' Grid column indexes; column 0 is the fixed row header column, and CaseCharge is the hidden
    ''' object column.
    ''' </summary>
    Private Enum eColumn
        [Fixed] = 0
        [Select] = 1
        CaseNumber = 2
        BondAmount = 3
        Charge = 4
        CaseCharge = 5
    End Enum

    ''' <summary>
    ''' Single lets one row be ticked at a time; Multiple adds the header select all box.
    ''' </summary>
    Public Enum eSelectionMode
        [Single] = 0
        Multiple = 1
    End Enum

#End Region

End Class
