' Shows the interest sources of one case fee in the fgCFI grid and, for the selected source, its
' linked disbursements in the read-only fgDISB grid. Each grid row keeps its business object in
' UserData, which is how rows are refreshed and found again. Setting CaseFee runs SetupDisplay to
' rebuild both grids and select the first interest row. That selection sets
' CurrentCaseFeeInterest, which saves the previous interest and reloads fgDISB. Grid edits and
' toolstrip buttons change the selected interest, and each user action is wrapped in StartAction
' and EndAction events for the host.
Imports System.Text
Imports FENRIZA.Court.Business
Imports FENRIZALib.Conversion

Public Class ucCaseFeeInterest
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

#Region "Variables"
    ''' <summary>
    ''' Column indexes for fgCFI; the members must stay in the grid's column order because their
    ''' integer values index the cells, and InterestTypeID being 0 is what r(0) in RefreshRowCFI
    ''' relies on.
    ''' </summary>
    Private Enum eColCFI
        InterestTypeID
        InterestRate
        InterestStartDate
        Suspend
    End Enum
    ''' <summary>
    ''' Column indexes for fgDISB, in the same order as the grid's columns 0 to 4.
    ''' </summary>
    Private Enum eColDISB
        DisburseDescription
        DisburseAmount
        AmountPaid
        AmountWaived
        AmountOutstanding
    End Enum
#End Region

#Region "New"
    ''' <summary>
    ''' InitializeComponent has to run before CaseFee is assigned, because the CaseFee setter calls
    ''' SetupDisplay, which reads and fills the grids.
    ''' </summary>
    Public Sub New(ByVal pcasefee As cCaseFee)
        MyBase.new(pcasefee)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Assigning through the property rather than the field makes SetupDisplay run; passing
        ' Nothing still reaches it through the ElseIf branch, so the label reads "NO CASE FEE
        ' SELECTED".
        Me.CaseFee = pcasefee
    End Sub

#End Region

#Region "Properties"
    ''' <summary>
    ''' Declared WithEvents so that _caseFee_ChildChanged receives the case fee's ChildChanged
    ''' notifications.
    ''' </summary>
    Private WithEvents _caseFee As cCaseFee = Nothing
    Private WithEvents _currentCaseFeeInterest As cCaseFeeInterest = Nothing
#End Region

#Region "Public Events"
    ''' <summary>
    ''' Raised after rate or date edits, adds and deletes so the host can refresh totals;
    ''' StartAction and EndAction bracket each edit or toolstrip action.
    ''' </summary>
    Public Event DisbursementsChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event StartAction(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event EndAction(ByVal sender As Object, ByVal e As System.EventArgs)
#End Region

#Region "_caseFee"
    Public Property CaseFee() As cCaseFee
        Get
            Return Me._caseFee
        End Get
        Set(ByVal value As cCaseFee)
            ' The grids are rebuilt only when a different reference arrives, or when both old and
            ' new are Nothing; assigning the same non-null case fee again does nothing.
            If Not value Is Me._caseFee Then
                Me._caseFee = value
                SetupDisplay()
            ElseIf Me._caseFee Is Nothing Then
                SetupDisplay()
            End If
        End Set
    End Property
#End Region

#Region " _currentCaseFeeInterest "
    Public Property CurrentCaseFeeInterest() As cCaseFeeInterest
        Get
            Return Me._currentCaseFeeInterest
        End Get
        Set(ByVal value As cCaseFeeInterest)
            ' The outgoing interest is saved every time the setter runs, even when the same object
            ' is assigned again, so pending edits persist; fgDISB is reloaded only when the
            ' reference actually changes.
            If Me._currentCaseFeeInterest IsNot Nothing Then Me._currentCaseFeeInterest.Save()
            If Not Me._currentCaseFeeInterest Is value Then
                Me._currentCaseFeeInterest = value
                ClearfgDISB()
                LoadfgDISB(Me._currentCaseFeeInterest)
            End If
        End Set
    End Property
#End Region

#Region "Public Methods"
    Public Sub SetupDisplay()
        If Me.CaseFee IsNot Nothing Then
            ' Format "N" adds group separators and two decimals under the current culture, so an
            ' outstanding amount of 1234.5 shows as "1,234.50".
            Me.lblCaseFeeInfo.Text = String.Format("{0}  {1}  (${2} Outstanding)", Me.CaseFee.Fee.FeeCode, Me.CaseFee.Fee.FeeShortDescription, Format(Me.CaseFee.EffectiveAmountOutstanding, "N"))
        Else
            Me.lblCaseFeeInfo.Text = "NO CASE FEE SELECTED"
        End If

        ' Both grids are emptied before LoadfgCFI, because LoadfgCFI only appends rows.
        ClearfgCFI()
        ClearfgDISB()

        LoadfgCFI()
        ' Resetting to -1 and then choosing the first data row forces a row change, so
        ' CurrentCaseFeeInterest and fgDISB follow the first interest; with no interests the row
        ' stays -1.
        Me.fgCFI.Row = -1
        If Me.fgCFI.Rows.Count > Me.fgCFI.Rows.Fixed Then
            Me.fgCFI.Row = Me.fgCFI.Rows.Fixed
        End If
    End Sub
#End Region

#Region "Bug off checks"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''   Returns True if we disposing
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Function BugoffCFI() As Boolean
        ' Every grid routine checks this first, so events that arrive while the control is being
        ' torn down do not touch a disposed grid.
        Return Me.fgCFI.IsDisposed OrElse Me.fgCFI.Disposing
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''   Returns True if we disposing
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Function BugoffDISB() As Boolean
        Return Me.fgDISB.IsDisposed OrElse Me.fgDISB.Disposing
    End Function
#End Region

#Region "fgCFI and fgDISB Helper Functions"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''   Returns True if index is between the fixed and count for the fgCFI.
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Function IndexInRangeCFI(ByVal index As Integer) As Boolean
        If BugoffCFI() Then Return False
        ' Fixed rows are headers: with 1 fixed row and Count 4, only indexes 1 to 3 are data rows.
        Return ((index >= Me.fgCFI.Rows.Fixed) AndAlso (index < Me.fgCFI.Rows.Count))
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''   Returns True if index is between the fixed and count for the fgDISB.
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Function IndexInRangeDISB(ByVal index As Integer) As Boolean
        ' Same range rule as IndexInRangeCFI, with no disposal check; its callers do that check
        ' first.
        Return ((index >= Me.fgDISB.Rows.Fixed) AndAlso (index < Me.fgDISB.Rows.Count))
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''   Removes all rows and their userdata from the fgCFI.
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Sub ClearfgCFI()
        If BugoffCFI() Then Exit Sub

        ' Only data rows (index at least Fixed) lose their UserData reference; header rows are
        ' left alone.
        For Each r As C1.Win.C1FlexGrid.Row In Me.fgCFI.Rows
            If r.Index > Me.fgCFI.Rows.Fixed - 1 Then
                r.UserData = Nothing
            End If
        Next

        If Me.fgCFI IsNot Nothing AndAlso Me.fgCFI.Rows IsNot Nothing AndAlso Me.fgCFI.Rows.Count <> Me.fgCFI.Rows.Fixed Then
            ' Setting Count to Fixed drops every data row and keeps the header.
            Me.fgCFI.Rows.Count = Me.fgCFI.Rows.Fixed
        End If
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''   Removes all rows and their userdata from the fgDISB.
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Sub ClearfgDISB()
        If BugoffDISB() Then Exit Sub

        ' Unlike ClearfgCFI, this clears UserData on header rows too before truncating.
        For Each r As C1.Win.C1FlexGrid.Row In Me.fgDISB.Rows
            r.UserData = Nothing
        Next

        Me.fgDISB.Rows.Count = Me.fgDISB.Rows.Fixed
    End Sub
#End Region

#Region "fgCFI"
    Private Sub LoadfgCFI()
        If BugoffCFI() Then Exit Sub

        Dim r As C1.Win.C1FlexGrid.Row = Nothing

        If Me.CaseFee IsNot Nothing Then
            ' Rows are appended in the order of CaseFeeInterests, each holding its
            ' cCaseFeeInterest so later lookups work by reference.
            For Each ifee As cCaseFeeInterest In Me.CaseFee.CaseFeeInterests
                r = Me.fgCFI.Rows.Add
                r.UserData = ifee
                RefreshRowCFI(r.Index)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Finds the row whose UserData is this exact reference and refreshes only the first match.
    ''' </summary>
    Private Sub RefreshRowCFI(ByVal caseFeeWaive As cCaseFeeWaive)
        For Each r As C1.Win.C1FlexGrid.Row In Me.fgCFI.Rows
            If r.UserData Is caseFeeWaive Then
                RefreshRowCFI(r.Index)
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes one row's cells from its interest object; rows whose UserData is not a
    ''' cCaseFeeInterest are left untouched.
    ''' </summary>
    Private Sub RefreshRowCFI(ByVal index As Integer)
        If BugoffCFI() Then Exit Sub

        If IndexInRangeCFI(index) Then
            Dim r As C1.Win.C1FlexGrid.Row = Me.fgCFI.Rows(index)
            Dim ifee As cCaseFeeInterest = TryCast(Me.fgCFI.Rows(index).UserData, cCaseFeeInterest)
            If ifee IsNot Nothing Then
                With ifee
                    ' The type cell is blank when InterestTypeID is 0 or has no entry in
                    ' Globals.InterestTypes.
                    If .InterestTypeID > 0 AndAlso Globals.InterestTypes(.InterestTypeID) IsNot Nothing Then
                        r(0) = Globals.InterestTypes(.InterestTypeID).Description
                    Else
                        r(0) = String.Empty
                    End If
                    ' The rate is stored as a fraction and shown as a percent: 0.0525 displays as
                    ' 5.25.
                    r(eColCFI.InterestRate) = .PercentageRate * 100
                    ' Date.MinValue means no start date, shown as an empty cell.
                    If .InterestStartDate = Date.MinValue Then
                        r(eColCFI.InterestStartDate) = Nothing
                    Else
                        r(eColCFI.InterestStartDate) = .InterestStartDate
                    End If
                    r(eColCFI.Suspend) = .Suspend
                End With
            End If
        End If
    End Sub
#End Region

#Region "fgDISB"
    ''' <summary>
    ''' Adds one row for each link in the interest's CaseFeeInterestDisbursements whose ID exists in
    ''' the parent case fee's disbursements; links without a match add no row.
    ''' </summary>
    Private Sub LoadfgDISB(ByVal casefeeinterest As cCaseFeeInterest)
        If BugoffDISB() OrElse casefeeinterest Is Nothing Then Exit Sub
        Dim r As C1.Win.C1FlexGrid.Row = Nothing
        Dim casefeedisb As cCaseFeeDisbursement = Nothing

        For Each cfd As FENRIZA.Court.Business.cCaseFeeInterestDisbursement In casefeeinterest.CaseFeeInterestDisbursements
            ' Membership is checked through the interest's own parent case fee, while the object
            ' is fetched from this control's CaseFee.
            If casefeeinterest.ParentCaseFeeInterests.ParentCaseFee.CaseFeeDisbursements.Contains(cfd.CaseFeeDisbursementID) Then
                casefeedisb = CaseFee.CaseFeeDisbursements.GetByCaseFeeDisbursementID(cfd.CaseFeeDisbursementID)
                If casefeedisb IsNot Nothing Then
                    r = Me.fgDISB.Rows.Add
                    r.UserData = casefeedisb
                    RefreshRowDISB(r.Index)
                End If
                casefeedisb = Nothing
            End If
        Next

    End Sub

    ''' <summary>
    ''' Copies the disbursement's amounts into the row's cells when the row holds a
    ''' cCaseFeeDisbursement.
    ''' </summary>
    Private Sub RefreshRowDISB(ByVal index As Integer)
        If BugoffDISB() Then Exit Sub

        If IndexInRangeDISB(index) Then
            Dim r As C1.Win.C1FlexGrid.Row = Me.fgDISB.Rows(index)
            Dim casefeedisb As cCaseFeeDisbursement = TryCast(r.UserData, cCaseFeeDisbursement)

            If casefeedisb IsNot Nothing Then
                With casefeedisb
                    r(eColDISB.DisburseDescription) = .GLDescription
                    r(eColDISB.DisburseAmount) = .DisburseAmount
                    r(eColDISB.AmountPaid) = .AmountPaid
                    r(eColDISB.AmountWaived) = .WaivedAmount
                    r(eColDISB.AmountWaived) = .WaiveAmount_Article5
                    r(eColDISB.AmountOutstanding) = .AmountOutstanding
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Finds the row holding this exact reference and refreshes the first match only.
    ''' </summary>
    Private Sub RefreshRowDISB(ByVal caseFeeWaiveDisb As cCaseFeeWaiveDisbursement)
        If BugoffDISB() Then Exit Sub

        For Each r As C1.Win.C1FlexGrid.Row In Me.fgDISB.Rows
            If r.UserData Is caseFeeWaiveDisb Then
                RefreshRowDISB(r.Index)
                Exit Sub
            End If
        Next
    End Sub
#End Region

#Region "Form Events"
#Region "fgDISB"
    Private Sub fgDISB_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgDISB.BeforeEdit
        If BugoffDISB() Then Exit Sub

        ' fgDISB is display-only, so every edit attempt is cancelled.
        e.Cancel = True
    End Sub
#End Region

#Region "fgCFI"
    Private Sub fgCFI_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCFI.BeforeEdit
        If BugoffCFI() OrElse Not IndexInRangeCFI(e.Row) Then Exit Sub

        ' InterestStartDate is always editable. InterestRate is editable only when the interest's
        ' type has rate type eCPR_ReadOnly and a rate of 0. Every other column is cancelled.
        Select Case e.Col
            Case eColCFI.InterestStartDate
            Case eColCFI.InterestRate
                Dim iftype As cCaseFeeInterest = TryCast(Me.fgCFI.Rows(e.Row).UserData, cCaseFeeInterest)
                If iftype IsNot Nothing Then
                    If iftype.InterestType.ePercentageRateType = cCaseFee.ePercentageRateType.eCPR_ReadOnly AndAlso iftype.InterestType.PercentageRate = 0 Then
                        Exit Sub
                    End If
                    e.Cancel = True
                Else
                    e.Cancel = True
                End If
            Case Else
                e.Cancel = True
        End Select
    End Sub

    ''' <summary>
    ''' Exit Sub and Exit Try inside the Try still run the Finally block, so the toolstrip is always
    ''' re-enabled and EndAction and DisbursementsChanged are always raised.
    ''' </summary>
    Private Sub fgCFI_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCFI.AfterEdit
        If BugoffCFI() OrElse Not IndexInRangeCFI(e.Row) Then Exit Sub

        Try
            Me.utmMain.Enabled = False
            RaiseEvent StartAction(Me, EventArgs.Empty)

            ' Edits apply to CurrentCaseFeeInterest, which AfterRowColChange keeps in step with
            ' the grid's current row.
            If Me.CurrentCaseFeeInterest Is Nothing Then Exit Try

            Select Case e.Col
                Case eColCFI.InterestRate
                    Dim newPercentage As Decimal = 0
                    ' When parsing fails, the typed text stays in the cell and the object keeps
                    ' its old rate.
                    If Not Decimal.TryParse(StringFromObject(Me.fgCFI.Rows(e.Row)(e.Col)), newPercentage) Then
                        MessageBox.Show("Please enter a valid decimal amount.", "Invalid Amount", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    ' Worked values: "-7.456" becomes 7.456 and then 7.46 and is accepted; "0.004"
                    ' rounds to 0.00 and is rejected; 150 is rejected and the cell is reset to the
                    ' stored rate times 100.
                    newPercentage = Math.Abs(newPercentage)
                    newPercentage = Math.Round(newPercentage, 2, MidpointRounding.AwayFromZero)

                    If newPercentage <= 0 OrElse newPercentage > 100 Then
                        MessageBox.Show("Please enter a valid decimal amount.", "Invalid Percentage", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Me.fgCFI.Rows(e.Row)(e.Col) = Me.CurrentCaseFeeInterest.PercentageRate * 100
                        Exit Sub
                    End If
                    Me.fgCFI.Rows(e.Row)(e.Col) = newPercentage

                    Try
                        Me.Cursor = Cursors.WaitCursor
                        ' The rate is stored as a fraction rounded to four places, so 7.46 becomes
                        ' 0.0746.
                        Me.CurrentCaseFeeInterest.PercentageRate = Math.Round(newPercentage / 100, 4)
                    Catch ex As Exception
                        ShowError(ex, "")
                    Finally
                        Me.Cursor = Cursors.Default
                    End Try

                    ' FinishEditing commits the cell editor, and the current column then moves one
                    ' to the left of the edited column.
                    Me.fgCFI.FinishEditing()
                    Me.fgCFI.Col = Me.fgCFI.Col - 1
                Case eColCFI.InterestStartDate
                    Try
                        Me.Cursor = Cursors.WaitCursor
                        ' CDateFromObj turns the cell value into the date written to the interest;
                        ' a conversion or setter failure is shown by ShowError and does not end
                        ' the handler.
                        Me.CurrentCaseFeeInterest.InterestStartDate = CDateFromObj(Me.fgCFI.Rows(e.Row)(e.Col))
                    Catch ex As Exception
                        ShowError(ex, "")
                    Finally
                        Me.Cursor = Cursors.Default
                    End Try

                    Me.fgCFI.FinishEditing()
                    Me.fgCFI.Col = Me.fgCFI.Col - 1
                    Dim currentRow As Integer = Me.fgCFI.Row
                    ' Clearing and restoring the row sends the selection through the
                    ' CurrentCaseFeeInterest setter, which saves the edited interest and reloads
                    ' fgDISB for it.
                    Me.fgCFI.Row = -1
                    Me.fgCFI.Row = currentRow
                Case Else
            End Select
        Catch ex As Exception
            ShowError(ex, "")
        Finally
            Me.utmMain.Enabled = True
            RaiseEvent EndAction(Me, EventArgs.Empty)
            RaiseEvent DisbursementsChanged(Me, EventArgs.Empty)
        End Try
    End Sub

    ''' <summary>
    ''' A header or -1 row clears the selection; a data row selects its interest and then moves
    ''' fgDISB to its first data row, using the same -1 reset.
    ''' </summary>
    Private Sub fgCFI_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgCFI.AfterRowColChange
        If BugoffCFI() Then Exit Sub

        If Not IndexInRangeCFI(e.NewRange.r1) Then
            Me.CurrentCaseFeeInterest = Nothing
        Else
            Me.CurrentCaseFeeInterest = TryCast(Me.fgCFI.Rows(e.NewRange.r1).UserData, cCaseFeeInterest)

            Me.fgDISB.Row = -1
            If Me.fgDISB.Rows.Count > Me.fgDISB.Rows.Fixed Then
                Me.fgDISB.Row = Me.fgDISB.Rows.Fixed
            End If
        End If
    End Sub
#End Region
#End Region

#Region "Context Toolstrip"
    ''' <summary>
    ''' Editing is switched off and any open cell edit is committed before the action runs, so a
    ''' half-typed value is not left pending while rows change. Actions are chosen by the clicked
    ''' item's Name, and the Finally block restores editing, the toolstrip and visibility.
    ''' </summary>
    Private Sub utmMain_ToolClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles utmMain.ItemClicked
        Try
            Me.utmMain.Enabled = False
            RaiseEvent StartAction(Me, EventArgs.Empty)
            Me.fgCFI.AllowEditing = False
            If Not BugoffCFI() Then Me.fgCFI.FinishEditing()

            Select Case e.ClickedItem.Name
                Case "btnAdd" : AddInterest()
                Case "btnDelete" : DeleteInterest()
                Case "btnSuspend" : SuspendInterest()
            End Select

        Catch ex As Exception
            ShowError(ex, "")
        Finally
            Me.utmMain.Enabled = True
            RaiseEvent EndAction(Me, EventArgs.Empty)
            Me.fgCFI.AllowEditing = True
            Me.Show()
            Me.BringToFront()
        End Try
    End Sub

    ''' <summary>
    ''' The suspend flag is toggled and saved at once instead of waiting for the next selection
    ''' change.
    ''' </summary>
    Private Sub SuspendInterest()
        If InterestSelected() Then
            CurrentCaseFeeInterest.Suspend = Not CurrentCaseFeeInterest.Suspend
            CurrentCaseFeeInterest.Save()
        End If
    End Sub
    ''' <summary>
    ''' Nothing changes unless the dialog returns OK. The new interest is created from the dialog's
    ''' type, start date and rate, stored in a freshly added row, and then selected as the last row
    ''' through the -1 reset.
    ''' </summary>
    Private Sub AddInterest()
        Using fai As New frmAddInterest(Me.CaseFee)
            If fai.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub

            Try
                Me.Cursor = Cursors.WaitCursor
                Dim row As C1.Win.C1FlexGrid.Row = Me.fgCFI.Rows.Add
                Dim casefeeinterest As cCaseFeeInterest = Me.CaseFee.AddInterestSource(fai.InterestType, fai.InterestStartDate, fai.InterestRate, 0, False)
                row.UserData = casefeeinterest
                RefreshRowCFI(row.Index)
                row = Nothing

                Me.fgCFI.Row = -1
                Me.fgCFI.Row = Me.fgCFI.Rows.Count - 1
                RaiseEvent DisbursementsChanged(Me, EventArgs.Empty)
            Catch ex As Exception
                ShowError(ex, "")
            Finally
                Me.Cursor = Cursors.Default
            End Try

        End Using
    End Sub

    ''' <summary>
    ''' CanBeDeleted returns its reasons in a StringBuilder; any text blocks the delete. After
    ''' confirmation the interest is deleted and the whole display is rebuilt. DisbursementsChanged
    ''' and SetupDisplay also run when the user answers No.
    ''' </summary>
    Private Sub DeleteInterest()
        If InterestSelected() Then
            Dim bld As StringBuilder = CurrentCaseFeeInterest.CanBeDeleted()
            If bld.Length > 0 Then
                MessageBox.Show(bld.ToString(), "Cannot Delete", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If MessageBox.Show("Are you sure you wish to delete this interest source?", "Confirm Action", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                Try
                    Me.Cursor = Cursors.WaitCursor
                    CurrentCaseFeeInterest.Delete(True)
                    LoadfgCFI()
                Catch ex As Exception
                    ShowError(ex, "")
                Finally
                    Me.Cursor = Cursors.Default
                End Try
            End If
            RaiseEvent DisbursementsChanged(Me, EventArgs.Empty)
            SetupDisplay()
        End If
    End Sub

    ''' <summary>
    ''' Every caller here uses the default, so a missing selection always shows the message.
    ''' </summary>
    Private Function InterestSelected(Optional ByVal showmessage As Boolean = True) As Boolean
        If CurrentCaseFeeInterest Is Nothing Then
            If showmessage Then MessageBox.Show("Please select an interest source.", "No Item Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        Return True
    End Function

#End Region

#Region "Events"
    ''' <summary>
    ''' Only disbursement changes are handled: the row holding that disbursement ID is refreshed in
    ''' place, and changes to other child types are ignored.
    ''' </summary>
    Private Sub _caseFee_ChildChanged(ByVal sender As Object, ByVal e As FENRIZA.SharedRemoting.BaseItemChangedEventArgs) Handles _caseFee.ChildChanged
        If TypeOf (e.Item) Is cCaseFeeDisbursement Then
            Dim index As Integer = FindDisb(e.Item.ID)
            If IndexInRangeDISB(index) Then RefreshRowDISB(index)
        End If

    End Sub
#End Region

#Region "Helper Functions"
    ''' <summary>
    ''' Returns the index of the first row whose disbursement has this ID, or -1 when none matches
    ''' or the grid is disposing; -1 fails IndexInRangeDISB, so nothing is refreshed.
    ''' </summary>
    Private Function FindDisb(ByVal cfdID As Integer) As Integer
        If BugoffDISB() Then Return -1

        For Each r As C1.Win.C1FlexGrid.Row In Me.fgDISB.Rows
            If TypeOf (r.UserData) Is cCaseFeeDisbursement AndAlso (CType(r.UserData, cCaseFeeDisbursement).ID = cfdID) Then Return r.Index
        Next
        Return -1
    End Function

#End Region

End Class
