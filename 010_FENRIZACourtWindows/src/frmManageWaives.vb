' Lets the user waive fees on a case, either one fee at a time through an embedded ucCaseFeeWaive
' control or as one amount spread across several fees as a preview. Setting CaseObject saves the
' previous case's fees, fills the flex grid with assessed fees from highest to lowest payment
' priority, and selects a row. Row changes then hand that fee to the waive control. In multiple
' mode, the amount, the reason and the grid's Select checkboxes drive DeterminePreview on the
' case's fee collection, and that collection's ChildChanged events repaint the affected rows. OK
' and Commit validate first, then commit either the control's changes or the new waives; Cancel
' discards them.
Imports C1.Win.C1FlexGrid
Imports FENRIZA.Court.Business
Imports FENRIZALib
Imports FENRIZA.SharedRemoting

Public Class frmManageWaives

#Region "Enums"
    ''' <summary>
    ''' Member names must equal the radio button names minus their three-letter prefix (radSingle,
    ''' radMultiple), because radWaiveType_CheckedChanged parses them from rb.Name.
    ''' </summary>
    Private Enum eWaiveType
        [Single]
        Multiple
    End Enum

    ''' <summary>
    ''' Parsed from radSelectFees, radApplyAll and radWaiveAll in the same way, so renaming a button
    ''' or a member breaks Enum.Parse.
    ''' </summary>
    Private Enum eMultipleWaiveType
        SelectFees
        ApplyAll
        WaiveAll
    End Enum

    ''' <summary>
    ''' Grid column indexes 0 to 10, in the grid's column order. Select is 0 and WaiveOrder is 1,
    ''' which the visibility and edit code also address by number.
    ''' </summary>
    Private Enum fgCol
        [Select]
        WaiveOrder
        PaymentPriority
        EffectiveDate
        FeeCode
        Count
        Description
        PaymentPlanID
        PaymentPlanType
        AmountOutstanding
        WaiveAmount
    End Enum
#End Region
#Region " Members "
    ''' <summary>
    ''' Created lazily by WaiveControl; read it through that property so the control exists and sits
    ''' in the panel.
    ''' </summary>
    Private _ucCasefeeWaive As ucCaseFeeWaive = Nothing

    ''' <summary>
    ''' WithEvents so ChildChanged from the case's fees reaches _case_ChildChanged. Setting it to
    ''' Nothing on closing detaches that handler.
    ''' </summary>
    Private WithEvents _case As cCase = Nothing
    Private _currentCaseFee As cCaseFee = Nothing

    Private _waiveType As eWaiveType = eWaiveType.[Single]
    ''' <summary>
    ''' While true, radWaiveType_CheckedChanged ignores the radio changes this code makes itself, so
    ''' they do not feed back into WaiveType.
    ''' </summary>
    Private _settingwaivetype As Boolean = False
    Private _multipleWaiveType As eMultipleWaiveType = eMultipleWaiveType.ApplyAll
    ''' <summary>
    ''' Guards radMultipleWaiveType_CheckedChanged in the same way while
    ''' SetFieldsPerMultipleWaiveType checks a button.
    ''' </summary>
    Private _settingmultiplewaivetype As Boolean = False
    Private _amountToWaive As Decimal = 0D
    ''' <summary>
    ''' Zero means no reason chosen; TryPreview and the multiple-mode check in IsReadyToSave both
    ''' require a value above zero.
    ''' </summary>
    Private _waiveReasonID As Integer = 0

    ''' <summary>
    ''' Fee to select after the grid loads. SetupDisplay resets it to 0 once used, so only the first
    ''' load honours it.
    ''' </summary>
    Private SelectCaseFeeID As Integer = 0

    ''' <summary>
    ''' Shared by every instance of the form; each constructor overwrites it.
    ''' </summary>
    Private Shared Globals As FENRIZA.Court.Business.cGlobal = Nothing

#End Region

#Region " Constructor "

    ''' <summary>
    ''' Order matters here. Globals must be set before WaiveType, because setting WaiveType touches
    ''' WaiveControl, which builds the control with Globals. SelectCaseFeeID must be set before
    ''' CaseObject, whose setter runs SetupDisplay and reads it.
    ''' </summary>
    Public Sub New(pCase As cCase, Optional pCaseFeeID As Integer = 0, Optional icpGlobal As cGlobal = Nothing, Optional icpBackgroundImage As Image = Nothing)

        MyBase.New()

        InitializeComponent()

        ' Background images are applied only when a global is passed; otherwise the form falls
        ' back to CourtGlobal.Globals.
        If icpGlobal IsNot Nothing Then
            btnOK.BackgroundImage = icpBackgroundImage
            btnCancel.BackgroundImage = icpBackgroundImage
            btnCommit.BackgroundImage = icpBackgroundImage
            Globals = icpGlobal
        Else
            Globals = CourtGlobal.Globals
        End If

        WaiveType = eWaiveType.Single

        Me.SelectCaseFeeID = pCaseFeeID
        Me.CaseObject = pCase

        SetTextOn_ReplaceTextLabel()
    End Sub
#End Region

#Region " Public Properties "

    ''' <summary>
    ''' Repaints a fee's row only when one of its three preview properties changes; any other
    ''' property name is ignored.
    ''' </summary>
    Private Sub _case_ChildChanged(sender As Object, e As BaseItemChangedEventArgs) Handles _case.ChildChanged
        If TypeOf (e.Item) Is cCaseFee Then
            Dim cf As cCaseFee = DirectCast(e.Item, cCaseFee)
            Select Case e.PropertyName
                Case "PreviewWaiveSelected", "PreviewWaiveOrder", "PreviewWaiveAmount"
                    RefreshRow(cf)
            End Select
            cf = Nothing
        End If
    End Sub

    Private Property WaiveReasonID() As Integer
        Get
            Return _waiveReasonID
        End Get
        Set(ByVal value As Integer)
            _waiveReasonID = value
        End Set
    End Property

    Private Property WaiveAmount() As Decimal
        Get
            Return _amountToWaive
        End Get
        Set(ByVal value As Decimal)
            _amountToWaive = value
        End Set
    End Property

    ''' <summary>
    ''' The setter always reapplies column and control visibility, even when the value is unchanged.
    ''' </summary>
    Private Property WaiveType() As eWaiveType
        Get
            Return _waiveType
        End Get
        Set(ByVal value As eWaiveType)
            _waiveType = value
            SetColumnsAndControlsVisiblePerWaiveType()
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds the preview only once a case is loaded, so setting the mode during construction
    ''' does nothing else.
    ''' </summary>
    Private Property MultipleWaiveType() As eMultipleWaiveType
        Get
            Return _multipleWaiveType
        End Get
        Set(ByVal value As eMultipleWaiveType)
            _multipleWaiveType = value

            If Me.CaseObject IsNot Nothing Then
                SetFieldsPerMultipleWaiveType()
            End If

        End Set
    End Property

    ''' <summary>
    ''' Pushing the fee into WaiveControl creates that control on first use.
    ''' </summary>
    Private Property CurrentCaseFee() As cCaseFee
        Get
            Return _currentCaseFee
        End Get
        Set(ByVal value As cCaseFee)
            _currentCaseFee = value
            Me.WaiveControl.CaseFee = _currentCaseFee
        End Set
    End Property

    ''' <summary>
    ''' The outgoing case's fees are saved on every assignment, even when the same case is passed
    ''' again. Only a different case rebuilds the grid. Passing Nothing saves the old fees and
    ''' leaves an empty grid.
    ''' </summary>
    Public Property CaseObject() As cCase
        Get
            Return _case
        End Get
        Set(ByVal value As cCase)
            If _case IsNot Nothing Then
                _case.CaseFees.Save()
            End If
            If _case IsNot value Then
                _case = value
                SetupDisplay()
            End If
        End Set
    End Property

    ''' <summary>
    ''' On first access, builds the control with the current fee (possibly Nothing), loads its
    ''' persisted layout and docks it into pnlBasePanel2.
    ''' </summary>
    Public ReadOnly Property WaiveControl() As ucCaseFeeWaive
        Get
            If _ucCasefeeWaive Is Nothing Then
                _ucCasefeeWaive = New ucCaseFeeWaive(_currentCaseFee, Globals)

                _ucCasefeeWaive.Dock = DockStyle.Fill
                PersistUI.PersistLoadControlData(_ucCasefeeWaive, String.Empty)
                pnlBasePanel2.Controls.Add(_ucCasefeeWaive)
                _ucCasefeeWaive.BringToFront()
            End If
            Return _ucCasefeeWaive
        End Get
    End Property

#End Region

#Region " Public Methods "

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Only the button that became checked acts. Example: radMultiple gives Substring(3) =
    ''' "Multiple", which parses to eWaiveType.Multiple.
    ''' </summary>
    Private Sub radWaiveType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radSingle.CheckedChanged, radMultiple.CheckedChanged
        If Not _settingwaivetype Then
            Dim rb As RadioButton = TryCast(sender, RadioButton)
            If rb IsNot Nothing Then
                If rb.Checked Then
                    Me.WaiveType = [Enum].Parse(GetType(eWaiveType), rb.Name.Substring(3))
                End If
            End If
            rb = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Example: radWaiveAll gives "WaiveAll". The unchecked partner's event fails rb.Checked and is
    ''' skipped.
    ''' </summary>
    Private Sub radMultipleWaiveType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radApplyAll.CheckedChanged, radWaiveAll.CheckedChanged, radSelectFees.CheckedChanged
        If Not _settingmultiplewaivetype Then
            Dim rb As RadioButton = TryCast(sender, RadioButton)
            If rb IsNot Nothing AndAlso rb.Checked Then
                Me.MultipleWaiveType = [Enum].Parse(GetType(eMultipleWaiveType), rb.Name.Substring(3))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses persisted replacement text for the label if one exists, otherwise keeps the label's own
    ''' text. That text then replaces "Payment Plan" in both plan column captions; e.g. "Payment
    ''' Plan ID" with label "Agreement" becomes "Agreement ID".
    ''' </summary>
    Private Sub SetTextOn_ReplaceTextLabel()
        Dim cols As List(Of PersistText) = PersistUI.GetTextPersistData(Name, "")
        Dim persistText As PersistText = cols.Where(Function(x) x.ControlName = "lblReplacePaymentPlanWithThisText").FirstOrDefault
        If persistText IsNot Nothing Then
            lblReplacePaymentPlanWithThisText.Text = persistText.TextReplacement
        End If

        Dim existingHeadCaption = fg.Cols(fgCol.PaymentPlanID).Caption
        fg.Cols(fgCol.PaymentPlanID).Caption = existingHeadCaption.Replace("Payment Plan", lblReplacePaymentPlanWithThisText.Text)

        existingHeadCaption = fg.Cols(fgCol.PaymentPlanType).Caption
        fg.Cols(fgCol.PaymentPlanType).Caption = existingHeadCaption.Replace("Payment Plan", lblReplacePaymentPlanWithThisText.Text)

    End Sub

    ''' <summary>
    ''' Rebuilds the grid for the current case, then chooses the starting row.
    ''' </summary>
    Private Sub SetupDisplay()
        ClearFG()
        Me.LoadFG()

        If Me.CaseObject IsNot Nothing Then
            Me.lblCaseNumber.Text = Me.CaseObject.CaseNumber
        Else
            Me.lblCaseNumber.Text = String.Empty
        End If
        ' Resetting to -1 makes the assignments below a row change, so AfterRowColChange passes
        ' that row's fee to the waive control.
        Me.fg.Row = -1
        ' Selects the requested fee if its row exists, otherwise the first data row. Example:
        ' Fixed = 1, fee not found, three data rows: Row becomes 1.
        If SelectCaseFeeID > 0 Then
            Dim tCaseFee As cCaseFee = Nothing
            For Each tRow As Row In Me.fg.Rows
                tCaseFee = TryCast(tRow.UserData, cCaseFee)
                If tCaseFee IsNot Nothing Then
                    If tCaseFee.CaseFeeID = Me.SelectCaseFeeID Then
                        Me.fg.Row = tRow.Index
                        SelectCaseFeeID = 0
                        Exit For
                    End If
                End If
            Next
            If SelectCaseFeeID > 0 Then
                If Me.fg.Rows.Count > fg.Rows.Fixed Then
                    Me.fg.Row = fg.Rows.Fixed
                End If
                SelectCaseFeeID = 0
            End If
        ElseIf Me.fg.Rows.Count > fg.Rows.Fixed Then
            fg.Row = fg.Rows.Fixed
        End If

        Me.WaiveControl.BringToFront()
    End Sub

    ''' <summary>
    ''' Recalculates the preview only when both a reason and a positive amount are set. Clearing the
    ''' control's fee and setting it again makes it rebind even when the fee is the same object.
    ''' </summary>
    Private Sub TryPreview()
        If WaiveReasonID > 0 AndAlso WaiveAmount > 0 Then
            Me.CaseObject.CaseFees.DeterminePreview(WaiveReasonID, WaiveAmount, Me.WaiveControl.chkWaiveInterest.Checked)
        End If
        Me.WaiveControl.CaseFee = Nothing
        Me.WaiveControl.CaseFee = Me.CurrentCaseFee

        Me.fg.Focus()
    End Sub

    ''' <summary>
    ''' Columns 0 and 1 are Select and WaiveOrder. In Multiple, checking radApplyAll raises
    ''' radMultipleWaiveType_CheckedChanged, which this flag does not guard. If the button was not
    ''' already checked, that sets MultipleWaiveType to ApplyAll and rebuilds the preview.
    ''' </summary>
    Private Sub SetColumnsAndControlsVisiblePerWaiveType()
        Try
            _settingwaivetype = True
            Select Case Me.WaiveType
                Case eWaiveType.Single
                    Me.fg.Cols(0).Visible = False
                    Me.fg.Cols(1).Visible = False
                    Me.fg.Cols(fgCol.WaiveAmount).Visible = False
                    Me.ugbWaiveMultiple.Visible = False
                    radSingle.Checked = True
                    radApplyAll.Checked = False
                    radWaiveAll.Checked = False
                    radSelectFees.Checked = False
                    Me.WaiveControl.SelectPreview = False
                Case eWaiveType.Multiple
                    Me.fg.Cols(0).Visible = True
                    Me.fg.Cols(1).Visible = True
                    Me.fg.Cols(fgCol.WaiveAmount).Visible = True
                    Me.ugbWaiveMultiple.Visible = True
                    radMultiple.Checked = True
                    radApplyAll.Checked = True
                    Me.WaiveControl.SelectPreview = True
            End Select
        Catch ex As Exception
            'ignore
        Finally
            _settingwaivetype = False
        End Try
    End Sub

    ''' <summary>
    ''' Discards uncommitted waives and clears the preview, then applies the chosen mode. ApplyAll
    ''' and WaiveAll compute a waive order. WaiveAll also fills the amount with the total
    ''' outstanding; in a comma-grouping culture, 1234.5 shows as "1,234.50".
    ''' </summary>
    Private Sub SetFieldsPerMultipleWaiveType()
        Try
            _settingmultiplewaivetype = True

            Me.CaseObject.CaseFees.CancelNewWaives()
            Me.CaseObject.CaseFees.PreviewReset()

            Select Case _multipleWaiveType
                Case eMultipleWaiveType.ApplyAll
                    radApplyAll.Checked = True
                    Me.CaseObject.CaseFees.DeterminePreviewWaiveOrder()
                Case eMultipleWaiveType.SelectFees
                    radSelectFees.Checked = True
                    Me.CaseObject.CaseFees.PreviewReset()
                Case eMultipleWaiveType.WaiveAll
                    radWaiveAll.Checked = True
                    Me.CaseObject.CaseFees.DeterminePreviewWaiveOrder()
                    Me.WaiveAmount = Me.CaseObject.CaseFees.TotalEffectiveAmountOutstanding()
                    txtWaiveAmount.Text = Format(WaiveAmount, "N")
            End Select
        Finally
            _settingmultiplewaivetype = False
        End Try
    End Sub

    ''' <summary>
    ''' Drops references to the case and the fee; nothing is saved here.
    ''' </summary>
    Private Sub frmManageWaives_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me._case = Nothing
        Me._currentCaseFee = Nothing
    End Sub

    ''' <summary>
    ''' The reason combo is filled at Load, by which point the constructor has set Globals.
    ''' </summary>
    Private Sub frmManageWaives_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetupCombos()
    End Sub

    ''' <summary>
    ''' The designer's font scales the dialog (AutoScaleMode.Font), and Mono's substitute font is
    ''' wider: its 1158 pixels become 1351, past a 1280-pixel screen, as does a size stored from such
    ''' an opening. Once the stored size is applied, the dialog is kept within the screen: Windows
    ''' Forms holds a form's size to the screen's, Mono does not.
    ''' </summary>
    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        Bounds = Rectangle.Intersect(Bounds, Screen.FromControl(Me).WorkingArea)
    End Sub

    Private Sub SetupCombos()
        SetupcboMultipleWaiveReason()
    End Sub

    ''' <summary>
    ''' A blank first entry means no reason. Only active reasons are listed, each with its
    ''' WaiveReasonID as value.
    ''' </summary>
    Private Sub SetupcboMultipleWaiveReason()
        Dim cList As New List(Of cComboItem)
        cList.Add(New cComboItem("", ""))
        For Each nm As cWaiveReason In Globals.WaiveReasons
            If nm.Active Then
                cList.Add(New cComboItem(nm.Description, nm.WaiveReasonID))
            End If
        Next
        With cboMultipleWaiveReason
            .DisplayMember = "Display"
            .ValueMember = "Value"
            .DataSource = cList
        End With
    End Sub

#Region "Grid Control"
    ''' <summary>
    ''' True while the grid is disposed or being disposed; every grid routine checks this first and
    ''' does nothing then.
    ''' </summary>
    Private Function BugOff() As Boolean
        Return (fg.IsDisposed OrElse fg.Disposing)
    End Function
    ''' <summary>
    ''' Data rows run from Fixed to Count - 1; with Fixed = 1 and Count = 4, only rows 1 to 3 pass.
    ''' </summary>
    Private Function IndexOutOfRange(index As Integer) As Boolean
        Return BugOff() OrElse index < fg.Rows.Fixed OrElse index > fg.Rows.Count - 1
    End Function
    ''' <summary>
    ''' Releases the fee held by each row, fixed rows included, then cuts the grid back to its fixed
    ''' rows.
    ''' </summary>
    Private Sub ClearFG()
        If Not BugOff() Then
            For x As Integer = 0 To fg.Rows.Count - 1
                fg.Rows(x).UserData = Nothing
            Next
            fg.Rows.Count = fg.Rows.Fixed
        End If
    End Sub
    ''' <summary>
    ''' Walks priorities from Max down to Min in steps of -1, scanning every fee on each pass.
    ''' Example: priorities 3 and 1 load the priority-3 fees first, then priority 1, each in
    ''' collection order. If Max is below Min, no rows are added.
    ''' </summary>
    Private Sub LoadFG()
        If Not BugOff() Then
            If Me.CaseObject IsNot Nothing Then
                Dim tRow As Row = Nothing
                For tPriority As Integer = Me.CaseObject.CaseFees.MaxFeePaymentPriority To Me.CaseObject.CaseFees.MinFeePaymentPriority Step -1
                    For Each cf As cCaseFee In Me.CaseObject.CaseFees
                        If cf.Assessed AndAlso cf.FeePaymentPriority = tPriority Then
                            tRow = Me.fg.Rows.Add
                            tRow.UserData = cf
                            Me.RefreshRow(tRow.Index)
                        End If
                    Next
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Copies the fee's fields into its row's cells. Count shows the charge count only when the fee
    ''' has a charge ID that the parent case holds; otherwise it is blank. The row is then
    ''' invalidated across columns 0 to 10, the whole fgCol range, and repainted at once.
    ''' </summary>
    Private Sub RefreshRow(index As Integer)
        If Not IndexOutOfRange(index) Then
            Dim tRow As Row = Nothing
            tRow = Me.fg.Rows(index)

            Dim tcf As cCaseFee = TryCast(tRow.UserData, cCaseFee)
            If tcf IsNot Nothing Then
                With tcf
                    tRow(fgCol.Select) = .PreviewWaiveSelected
                    tRow(fgCol.WaiveOrder) = .PreviewWaiveOrder
                    tRow(fgCol.PaymentPriority) = .Fee.FeePaymentPriority
                    tRow(fgCol.EffectiveDate) = .EffectiveDate
                    tRow(fgCol.FeeCode) = .FeeCode
                    If .CaseChargeID > 0 Then
                        If .ParentCaseFees IsNot Nothing AndAlso _
                           .ParentCaseFees.ParentCase IsNot Nothing AndAlso _
                           .ParentCaseFees.ParentCase.CaseCharges.Contains(.CaseChargeID) Then
                            tRow(fgCol.Count) = .ParentCaseFees.ParentCase.CaseCharges(.CaseChargeID).ChargeCount
                        Else
                            tRow(fgCol.Count) = String.Empty
                        End If
                    Else
                        tRow(fgCol.Count) = String.Empty
                    End If

                    tRow(fgCol.Description) = .Fee.FeeShortDescription
                    tRow(fgCol.AmountOutstanding) = .EffectiveAmountOutstanding
                    tRow(fgCol.WaiveAmount) = .PreviewWaiveAmount
                    tRow(fgCol.PaymentPlanID) = .PaymentPlanID
                    tRow(fgCol.PaymentPlanType) = .PaymentPlanType
                End With
            End If
            fg.Invalidate(tRow.Index, 0, tRow.Index, 10)

            fg.Update()
        End If
    End Sub

    ''' <summary>
    ''' Finds the first row whose UserData is this very fee object and refreshes it; an unknown fee
    ''' changes nothing.
    ''' </summary>
    Private Sub RefreshRow(cf As cCaseFee)
        If Not BugOff() Then
            For Each row As Row In Me.fg.Rows
                If row.UserData Is cf Then
                    RefreshRow(row.Index)
                    Return
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Only Select edits change data. Checking takes the next preview order number; unchecking
    ''' hands the fee's order to RemovePreviewOrder. The preview is retried after any edit on a fee
    ''' row.
    ''' </summary>
    Private Sub fg_AfterEdit(sender As Object, e As RowColEventArgs) Handles fg.AfterEdit
        If Not IndexOutOfRange(e.Row) Then
            Dim tRow As Row = Me.fg.Rows(e.Row)
            Dim tcf As cCaseFee = TryCast(tRow.UserData, cCaseFee)
            If tcf IsNot Nothing Then
                Select Case e.Col
                    Case 0
                        If CBoolFromObj(tRow(fgCol.Select)) Then
                            tcf.PreviewWaiveSelected = True
                            tcf.PreviewWaiveOrder = Me.CaseObject.CaseFees.GetNextPreviewOrderNumber
                        Else
                            Me.CaseObject.CaseFees.RemovePreviewOrder(tcf.PreviewWaiveOrder)
                        End If
                End Select

                TryPreview()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Gives the waive control the fee of the newly selected row. A selection outside the data
    ''' rows, such as -1, leaves the current fee as it is.
    ''' </summary>
    Private Sub fg_AfterRowColChange(sender As Object, e As RangeEventArgs) Handles fg.AfterRowColChange
        If Not IndexOutOfRange(e.NewRange.r1) Then
            Me.CurrentCaseFee = TryCast(Me.fg.Rows(e.NewRange.r1).UserData, cCaseFee)
        End If
    End Sub
    ''' <summary>
    ''' Of the data rows, only column 0 can be edited, and only in Multiple mode; every other cell
    ''' is read-only.
    ''' </summary>
    Private Sub fg_BeforeEdit(sender As Object, e As RowColEventArgs) Handles fg.BeforeEdit
        If Not IndexOutOfRange(e.Row) Then
            Select Case e.Col
                Case 0
                    If Me.WaiveType <> eWaiveType.Multiple Then
                        e.Cancel = True
                    End If
                Case Else
                    e.Cancel = True
            End Select
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Single mode discards the control's edits; Multiple mode cancels the uncommitted new waives.
    ''' Setting DialogResult then closes a modally shown form.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Select Case Me.WaiveType
            Case eWaiveType.Single
                WaiveControl.CancelChanges()
            Case eWaiveType.Multiple
                Me.CaseObject.CaseFees.CancelNewWaives()
        End Select

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Commits and closes with OK only when validation passes. A failed check leaves the dialog
    ''' open with a message shown.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click

        If IsReadyToSave() Then
            Select Case Me.WaiveType
                Case eWaiveType.Single
                    WaiveControl.CommitChanges(False)
                Case eWaiveType.Multiple
                    Me.CaseObject.CaseFees.CommitNewWaives()
            End Select

            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If

    End Sub

    ''' <summary>
    ''' Commits like OK but keeps the dialog open; in Single mode it passes True to CommitChanges,
    ''' where OK passes False.
    ''' </summary>
    Private Sub btnCommit_Click(sender As Object, e As EventArgs) Handles btnCommit.Click
        If IsReadyToSave() Then
            Select Case Me.WaiveType
                Case eWaiveType.Single
                    WaiveControl.CommitChanges(True)
                Case eWaiveType.Multiple
                    Me.CaseObject.CaseFees.CommitNewWaives()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Single mode asks the control for its problem list, and any text blocks the save. Multiple
    ''' mode requires an amount and a reason. In both, a header line is prepended before the message
    ''' box.
    ''' </summary>
    Private Function IsReadyToSave() As Boolean
        Dim sb As System.Text.StringBuilder = Nothing

        Select Case Me.WaiveType
            Case eWaiveType.Single
                sb = WaiveControl.IsReadyToCommitChanges
                If sb.Length > 0 Then
                    sb.Insert(0, String.Format("The following problem(s) must be corrected before saving these changes:{0}", ChrW(10)))
                    MessageBox.Show(sb.ToString, "Cannot Save Changes", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    Return False
                End If
            Case eWaiveType.Multiple
                sb = New System.Text.StringBuilder
                If WaiveAmount <= 0D Then sb.AppendLine("Please enter a waiveamount")
                If WaiveReasonID <= 0 Then sb.AppendLine("Please choose a waive reason.")

                If sb.Length > 0 Then
                    sb.Insert(0, String.Format("The following problem(s) must be corrected before saving these changes:{0}", ChrW(10)))
                    MessageBox.Show(sb.ToString, "Cannot Save Changes", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    Return False
                End If
        End Select

        Return True
    End Function

    ''' <summary>
    ''' Text that is not a decimal keeps focus in the box. Otherwise the value is made positive and
    ''' rounded to cents away from zero, so "-12.345" becomes 12.35. In WaiveAll mode, the amount is
    ''' capped at the total outstanding before the preview is retried.
    ''' </summary>
    Private Sub txtWaiveAmount_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtWaiveAmount.Validating
        Dim tAmount As Decimal = 0D
        If Not Decimal.TryParse(txtWaiveAmount.Text, tAmount) Then
            MessageBox.Show("Please enter a valid decimal amount.", "Invalid Amount", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            e.Cancel = True
        Else
            tAmount = Math.Abs(tAmount)
            tAmount = Math.Round(tAmount, 2, MidpointRounding.AwayFromZero)
            If Me.MultipleWaiveType = eMultipleWaiveType.WaiveAll AndAlso tAmount > Me.CaseObject.CaseFees.TotalEffectiveAmountOutstanding Then
                tAmount = Me.CaseObject.CaseFees.TotalEffectiveAmountOutstanding
                txtWaiveAmount.Text = Format(tAmount, "N")
            End If
            WaiveAmount = tAmount
            TryPreview()
        End If


    End Sub

    ''' <summary>
    ''' Stores the chosen reason's ID, then retries the preview even when the selection is not a
    ''' combo item.
    ''' </summary>
    Private Sub cboMultipleWaiveReason_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboMultipleWaiveReason.SelectedIndexChanged
        Dim c As cComboItem = TryCast(cboMultipleWaiveReason.SelectedItem, cComboItem)
        If c IsNot Nothing Then
            WaiveReasonID = CIntFromObj(c.Value)
        End If
        c = Nothing
        TryPreview()
    End Sub


#End Region

End Class
