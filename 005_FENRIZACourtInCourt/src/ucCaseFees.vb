' Shows a case's fees as a list of touch lookup buttons that pages by column. Each button is
' paired with a clickable check box for condition of probation, and one ucCaseFee detail view
' shows the selected fee. Assigning CaseFees rebuilds the list through LoadCaseFees, which filters
' by charge, lays out columns 170 pixels apart and clicks the first or last button. That click
' sets CaseFee, which pages the panel to the fee and shows the detail. Change events from the
' fees, the base collection and the detail view all lead to SetTotalFeesAmount, which pushes the
' filtered outstanding total into the detail view.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.DradaNo
Imports System.ComponentModel

Partial Public Class ucCaseFees
    Inherits FENRIZABaseCollectionUC

    Public Delegate Sub SelectedItemChangedEventHandler(ByVal sender As Object, ByVal e As EventArgs)
    Private _selectedItem As cLookup
    Private _caseFee As cCaseFee
    ''' <summary>
    ''' Created on the first ShowDetail call and reused after that; WithEvents lets the Handles
    ''' clauses below react to its fee, property and removal events.
    ''' </summary>
    Private WithEvents _detail As ucCaseFee
    Private _pnlLocation As Drawing.Point
    ''' <summary>
    ''' Optional callback run by UpdateTab each time the detail view reports a fee property change.
    ''' </summary>
    Public _updateAction As Action = Nothing
    Public Event SelectedItemChanged As SelectedItemChangedEventHandler
    ''' <summary>
    ''' Points back at LoadCaseFees so a call made off the UI thread can be re-run on it through
    ''' Invoke.
    ''' </summary>
    Private _delLoadCaseFees As LoadCaseFeesAsync = Nothing
    Private _pages As Integer
    Private _page As Integer
    ''' <summary>
    ''' Maps each button's LookupID to its 1-based order of addition, so SetPaging can work out
    ''' which column page holds a fee.
    ''' </summary>
    Private _feePosition As New Generic.SortedList(Of Integer, Integer)
    ''' <summary>
    ''' Number of buttons stacked in one column before a new column starts; recomputed from
    ''' ViewHeight.
    ''' </summary>
    Private controlsPerPanel As Integer = 7
    Private _viewHeight As Integer = 0
    ''' <summary>
    ''' Cleared only while a marshalled reload runs, so that call does not turn on the wait cursor;
    ''' reset to True in the Finally of LoadCaseFees.
    ''' </summary>
    Private _useWaitCursor As Boolean = True

    Public Sub New(ByRef pcCaseFees As cCaseFees)
        ' The base class keeps the collection as _ClassObject, which the CaseFees property reads
        ' and replaces.
        MyBase.New(pcCaseFees)
        InitializeComponent()
        _pnlLocation = pnlFees.Location
        ' Bound once here so every marshalled reload reuses the same delegate.
        _delLoadCaseFees = AddressOf LoadCaseFees
    End Sub


    Public Property CaseFees() As cCaseFees
        Get
            Return _ClassObject
        End Get
        Set(ByVal value As cCaseFees)
            If _ClassObject IsNot Nothing Then
                Dim Fees As cCaseFees = TryCast(_ClassObject, cCaseFees)
                If Fees IsNot Nothing Then
                    ' CaseFees still returns the old collection here, because _ClassObject is not
                    ' replaced until after this loop.
                    For Each c As cCaseFee In CaseFees
                        RemoveHandler c.PropertyChanged, AddressOf HandleFeePropChanged
                    Next
                End If
            End If
            _ClassObject = value
            If _ClassObject IsNot Nothing Then
                SetTotalFeesAmount()
                _page = 1
            Else
                SetTotalFeesAmount()
            End If
            LoadCaseFees()
            If value IsNot Nothing Then
                For Each c As cCaseFee In CaseFees
                    AddHandler c.PropertyChanged, AddressOf HandleFeePropChanged
                Next
            End If
        End Set
    End Property

    Public Property CaseFee() As cCaseFee
        Get
            Return _caseFee
        End Get
        Set(ByVal value As cCaseFee)
            _caseFee = value
            If _caseFee IsNot Nothing Then
                SetPaging(_caseFee.ID)
            End If
            ShowDetail()
        End Set
    End Property

    ''' <summary>
    ''' Removes the handlers from every fee so the fee objects stop holding delegates to this
    ''' disposed control.
    ''' </summary>
    Private Sub ucCaseFees_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If _ClassObject IsNot Nothing Then
            Dim Fees As cCaseFees = TryCast(_ClassObject, cCaseFees)
            If Fees IsNot Nothing Then
                For Each c As cCaseFee In CaseFees
                    RemoveHandler c.PropertyChanged, AddressOf HandleFeePropChanged
                Next
            End If
        End If
    End Sub

    Private Sub ucCaseFees_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadCaseFees()
    End Sub

    Public Property SelectedItem() As cLookup
        Get
            Return _selectedItem
        End Get
        Set(ByVal value As cLookup)
            ' Compared by reference, so SelectedItemChanged fires only when a different lookup
            ' object is assigned.
            If _selectedItem IsNot value Then
                _selectedItem = value
                RaiseEvent SelectedItemChanged(value, EventArgs.Empty)
            Else
                '##! No need to raise event if item is the same
            End If
        End Set
    End Property

    Private Property ViewHeight() As Integer
        Get
            Return _viewHeight
        End Get
        Set(ByVal value As Integer)
            _viewHeight = value
            controlsPerPanel = Math.Floor(_viewHeight / 61)
        End Set
    End Property

    Public Sub UpdateTab()
        If _updateAction IsNot Nothing Then
            _updateAction.Invoke()
        End If
    End Sub

    ''' <summary>
    ''' The visible area is the gap between the up and down arrow panels; the list is rebuilt only
    ''' when that gap changes, because the buttons per column depend on it.
    ''' </summary>
    Private Sub HandleSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Dim viewSize As Integer = pnlDownArrow.Location.Y - (pnlUpArrow.Location.Y + pnlUpArrow.Height)
        If Not ViewHeight = viewSize Then
            ViewHeight = viewSize
            pnlFees.Height = ViewHeight
            LoadCaseFees()
        End If
    End Sub
#Region "LoadCaseFees"
    ''' <summary>
    ''' Runs the reload on a BackgroundWorker thread, where LoadCaseFees finds InvokeRequired true
    ''' and marshals itself back to the UI thread.
    ''' </summary>
    Private Sub Async_LoadCaseFees()
        Dim LoadCaseFeesWorker As BackgroundWorker = New BackgroundWorker()
        AddHandler LoadCaseFeesWorker.DoWork, AddressOf Handle_DoWork_LoadCaseFees
        AddHandler LoadCaseFeesWorker.RunWorkerCompleted, AddressOf Handle_WorkCompleted_LoadCaseFees
        LoadCaseFeesWorker.RunWorkerAsync()
    End Sub
    Private Sub Handle_DoWork_LoadCaseFees(ByVal sender As Object, ByVal e As DoWorkEventArgs)
        LoadCaseFees()
    End Sub
    ''' <summary>
    ''' Unhooks both handlers and disposes the worker once its single run ends, so each call starts
    ''' with a fresh worker.
    ''' </summary>
    Private Sub Handle_WorkCompleted_LoadCaseFees(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        Dim Worker As BackgroundWorker = TryCast(sender, BackgroundWorker)
        If Worker IsNot Nothing Then
            RemoveHandler Worker.DoWork, AddressOf Handle_DoWork_LoadCaseFees
            RemoveHandler Worker.RunWorkerCompleted, AddressOf Handle_WorkCompleted_LoadCaseFees
            Worker.Dispose()
        End If
    End Sub
#End Region

#Region "HandleFeePropChanged"
    Public Property SelectLast() As Boolean = False
    ''' <summary>
    ''' Recomputes the total only when a value that feeds the outstanding amount changes on a fee.
    ''' </summary>
    Private Sub HandleFeePropChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
        If TypeOf sender Is cCaseFee Then
            Select Case e.PropertyName
                Case "AmountOutstanding", "TotalFee", "Assessed", "WaivedAmount", "OutstandingInterest"
                    '## Only update the total when the Outstanding amount changes
                    SetTotalFeesAmount()
                Case Else
                    '## Do not update the total if the some other amount changes 
            End Select
        End If
    End Sub
#End Region


#Region "LoadControls"
    ''' <summary>
    ''' Rebuilds the whole button list from CaseFees. It lays the buttons out in columns, sets the
    ''' page count and arrows, updates the total and then selects a fee. Called from the
    ''' constructor's Load event, resizing, collection assignment, filtering and fee removal.
    ''' </summary>
    Private Sub LoadCaseFees()
        If InvokeRequired Then
            _useWaitCursor = False
            ' Invoke blocks until the UI thread has finished the nested call, which runs the Else
            ' branch below.
            Invoke(_delLoadCaseFees)
        Else
            Dim lb As Touch.LookupButton = Nothing
            Try
                If _useWaitCursor Then
                    Application.UseWaitCursor = True
                End If
                ' The old positions, controls and panel offset are reset together, because paging
                ' assumes the panel starts at page 1 with its left edge at x = 0.
                _feePosition.Clear()
                pnlFees.SuspendLayout()
                RemoveControlsFrom_pnlFees()
                pnlFees.Location = New Drawing.Point(0, pnlUpArrow.Height)
                _page = 1
                Dim viewSize As Integer = pnlDownArrow.Location.Y - (pnlUpArrow.Location.Y + pnlUpArrow.Height)
                If Not ViewHeight = viewSize Then
                    ViewHeight = viewSize
                    pnlFees.Height = ViewHeight
                End If
                ' Both left edges move right by 170 for each new column, and xy.Y restarts at 3.
                Dim probationBoxLeft As Integer = 6
                Dim feeButtonLeft As Integer = 36
                Dim xy As New Drawing.Point(feeButtonLeft, 3)
                Dim xyHold As Drawing.Point = xy
                Dim feeButton As Touch.LookupButton
                Dim probationBox As PictureBox = Nothing
                pnlFees.Controls.Clear()
                ' The detail stays hidden until the auto-selection at the end shows it again for
                ' the chosen fee.
                If _detail IsNot Nothing Then
                    _detail.Visible = False
                End If
                ' With no collection, the method only refreshes the arrows for the current page
                ' values and leaves the panel empty.
                If CaseFees Is Nothing Then
                    SetPaging()
                    pnlFees.ResumeLayout()
                    Application.UseWaitCursor = False
                    Return
                End If
                Dim ButtonCount As Integer = 0
                For Each fee As cCaseFee In CaseFees
                    ' "OTHER" keeps only fees with no charge. A number keeps only fees of the
                    ' charge whose ChargeCount equals it. A filter that does not parse to a
                    ' positive number, or that matches no charge, shows every fee.
                    If FilterByCharge <> "ALL" Then
                        Select Case FilterByCharge
                            Case "OTHER"
                                If fee.CaseChargeID = 0 Then
                                    '##! all fees with a CaseChargeID of 0 are "Other Costs"
                                Else
                                    Continue For
                                End If
                            Case Else
                                If CaseFees.ParentCase IsNot Nothing Then
                                    Dim intCharge As Integer = 0
                                    Integer.TryParse(FilterByCharge, intCharge)
                                    If intCharge > 0 Then
                                        Dim caseCharge As cCaseCharge
                                        ' Filtering is by the charge's position number
                                        ' (ChargeCount), not its ID; for example, filter "2" keeps
                                        ' the fees of the charge with ChargeCount 2.
                                        caseCharge = (From cc As cCaseCharge In CaseFees.ParentCase.CaseCharges Where cc.ChargeCount = intCharge).FirstOrDefault
                                        If caseCharge IsNot Nothing Then
                                            If caseCharge.CaseChargeID <> fee.CaseChargeID Then
                                                Continue For
                                            End If
                                        End If
                                    End If
                                End If

                        End Select
                    End If
                    ButtonCount += 1
                    Dim lookupFee As New cLookup
                    With lookupFee
                        .SuppressDirty = True
                        .ID = fee.ID
                        .LookupGroup = "CaseFee"
                        .Code = fee.FeeCode
                        ' The format puts a dollar sign and thousands separators on the total, so
                        ' 1234.5 shows as "$1,234.50" and 0 as "$0.00".
                        .Description = fee.Fee.FeeShortDescription & "  " & fee.TotalFee.ToString("$#,###,##0.00")
                    End With
                    feeButton = New Touch.LookupButton(lookupFee)

                    feeButton.Location = xy
                    feeButton.Tag = fee
                    probationBox = New PictureBox
                    ' Offset 15 lines the 24-pixel check box up with the middle of its button row.
                    probationBox.Location = New Drawing.Point(probationBoxLeft, xy.Y + 15)
                    probationBox.Size = New System.Drawing.Size(24, 24)
                    probationBox.Tag = fee
                    If fee.ConditionOfProbation Then
                        probationBox.Image = My.Resources.Check2_24
                        probationBox.BackColor = Drawing.Color.Gainsboro
                    Else
                        probationBox.Image = Nothing
                        probationBox.BackColor = Drawing.Color.Silver
                    End If

                    AddButton(feeButton)
                    AddProbationButton(probationBox)
                    If ButtonCount = 1 Then
                        lb = TryCast(pnlFees.Controls(pnlFees.Controls.Count - 1), Touch.LookupButton)
                    End If
                    ' Each fee adds two controls, so half the control count is the number of fees
                    ' placed so far. The row moves down unless every fee in the collection has
                    ' been placed.
                    If CaseFees.Count > CInt(pnlFees.Controls.Count / 2) Then
                        xy = New Drawing.Point(feeButtonLeft, xy.Y + feeButton.Height + 6)
                    End If
                    ' With 7 per column, the 7th, 14th and later multiples of 7 close a column:
                    ' the panel widens by 170 and the next button starts a new column at the top.
                    If ButtonCount Mod controlsPerPanel = 0 Then
                        pnlFees.Width += 170
                        feeButtonLeft += 170
                        probationBoxLeft += 170
                        xy = New Drawing.Point(feeButtonLeft, 3)
                    End If
                Next
                ' For example, 15 fees shown at 6 per column gives Ceiling(2.5) = 3 pages.
                _pages = Math.Ceiling(ButtonCount / controlsPerPanel)
                SetPaging()
                SetTotalFeesAmount()
                pnlFees.ResumeLayout()
                pnlFees.Update()

                Dim controlCount As Integer = pnlFees.Controls.Count
                If controlCount > 0 Then
                    ' Every fee adds its button and then its check box, so index 0 is the first
                    ' button and Count - 2 is the last; SelectLast picks the last.
                    Dim button As Touch.LookupButton = TryCast(pnlFees.Controls(If(SelectLast, controlCount - 2, 0)), Touch.LookupButton)
                    If button IsNot Nothing Then
                        ' The click runs ItemSelected, which clears the other selections and sets
                        ' SelectedItem; CaseFee is then set again from the button's Tag.
                        button.PerformClick()
                        button.Selected = True
                        CaseFee = TryCast(button.Tag, cCaseFee)
                    End If
                End If

            Finally
                _useWaitCursor = True
                Application.UseWaitCursor = False
            End Try
        End If

    End Sub
#End Region

    Private Sub AddButton(ByVal button As Touch.LookupButton)
        AddHandler button.Click, AddressOf ItemSelected
        pnlFees.Controls.Add(button)
        ' A duplicate LookupID keeps its first position, so later buttons with that ID get no
        ' entry.
        If Not _feePosition.ContainsKey(button.Lookup.LookupID) Then
            _feePosition.Add(button.Lookup.LookupID, _feePosition.Count + 1)
        End If
    End Sub

    Private Sub AddProbationButton(ByVal button As PictureBox)
        AddHandler button.Click, AddressOf HandleProbationButtonClicked
        ToolTip1.SetToolTip(button, "Check to indicate fee is a Condition of Probation")
        pnlFees.Controls.Add(button)
    End Sub

    Private Sub RemoveControlsFrom_pnlFees()
        ' Copied to a list first because disposing a control removes it from pnlFees.Controls
        ' while the loop is running.
        For Each ctrl As Control In pnlFees.Controls.Cast(Of Control)().ToList()
            ' Tags hold cCaseFee objects; clearing them and the click handlers drops the links
            ' between the old controls and the fees.
            ctrl.Tag = Nothing
            If TypeOf ctrl Is PictureBox Then
                RemoveHandler TryCast(ctrl, PictureBox).Click, AddressOf HandleProbationButtonClicked
            End If
            If TypeOf ctrl Is Touch.LookupButton Then
                RemoveHandler TryCast(ctrl, Touch.LookupButton).Click, AddressOf ItemSelected
            End If
            ctrl.Dispose()
        Next
        pnlFees.Controls.Clear()
    End Sub

    ''' <summary>
    ''' Sets CaseFee first, which pages to the fee and shows its detail. It then clears the Selected
    ''' flag on every other button and publishes whichever button is still selected.
    ''' </summary>
    Private Sub ItemSelected(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lb As Touch.LookupButton
        Dim fee As cCaseFee
        Dim cbtnSender As Touch.LookupButton = sender
        fee = cbtnSender.Tag
        CaseFee = fee
        '#### De-select all the other lb items
        For Each ctl As Control In pnlFees.Controls
            If TypeOf ctl Is Touch.LookupButton Then
                lb = ctl
                If lb IsNot cbtnSender Then
                    lb.Selected = False
                    lb.Refresh()
                End If
            End If
        Next
        ' Stays True only when no button reports Selected, in which case SelectedItem is cleared.
        Dim SelectedFound As Boolean = True     'default to true
        For Each ctl As Control In pnlFees.Controls
            If TypeOf ctl Is Touch.LookupButton Then
                lb = ctl
                If lb.Selected Then
                    SelectedItem = lb.Lookup
                    SelectedFound = False
                End If
            End If
        Next
        If SelectedFound Then SelectedItem = Nothing
    End Sub

    Private Sub HandleProbationButtonClicked(ByVal sender As Object, ByVal e As EventArgs)
        Dim pb As PictureBox = TryCast(sender, PictureBox)
        If pb IsNot Nothing Then
            Dim fee As cCaseFee = TryCast(pb.Tag, cCaseFee)
            If fee IsNot Nothing Then
                ' Each click flips the flag and saves the fee at once, then redraws the box: a
                ' check image on Gainsboro when set, empty Silver when not.
                fee.ConditionOfProbation = Not fee.ConditionOfProbation
                fee.Save()
                If fee.ConditionOfProbation Then
                    pb.Image = My.Resources.Check2_24
                    pb.BackColor = Drawing.Color.Gainsboro
                Else
                    pb.Image = Nothing
                    pb.BackColor = Drawing.Color.Silver
                End If

            End If
        End If
    End Sub
    Private Sub ShowDetail()

        ' Reads CaseFees.ParentCase, so CaseFees must be assigned before the first call; later
        ' calls only update the existing view's fee.
        If _detail Is Nothing Then
            _detail = New ucCaseFee(CaseFee, CaseFees.ParentCase)
            _detail.Dock = DockStyle.Fill
            Panel2.Controls.Add(_detail)
        End If
        _detail.Visible = True
        _detail.CaseFee = CaseFee
    End Sub

    ''' <summary>
    ''' The detail's fee changed, so the selected button's caption is rebuilt in the same
    ''' description-and-total format used in LoadCaseFees.
    ''' </summary>
    Public Sub OnFeeChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles _detail.FeeChange
        Dim lb As Touch.LookupButton = Nothing
        For Each ctl As Control In pnlFees.Controls
            If TypeOf ctl Is Touch.LookupButton Then
                lb = ctl
                If lb.Selected Then
                    lb.Text = CaseFee.Fee.FeeShortDescription & "  " & CaseFee.TotalFee.ToString("$#,###,##0.00")
                    Exit For
                End If
            End If
        Next
        RaiseEvent SelectedItemChanged(sender, EventArgs.Empty)
    End Sub

    Private Sub _detail_FeePropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles _detail.FeePropertyChanged
        ' Runs the outside callback on every property change, but recomputes the total only for
        ' TotalFee.
        UpdateTab()
        Select Case e.PropertyName
            Case "TotalFee"
                SetTotalFeesAmount()
            Case Else
                '## Do Nothing
        End Select
    End Sub

    Public Sub OnRemoveFee(ByVal sender As Object, ByVal e As System.EventArgs) Handles _detail.RemoveFee
        Dim fee As cCaseFee = sender
        If fee Is Nothing Then Return
        ' Fees with any payment are refused. Otherwise the fee is marked deleted and saved, the
        ' list is rebuilt, and listeners are told nothing is selected.
        If fee.AmountPaid > 0 Then
            MessageBox.Show("Payments have been made to this fee, can not remove.", "Payments Made", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            fee.Delete(False)
            fee.Save()
            LoadCaseFees()
            RaiseEvent SelectedItemChanged(Nothing, EventArgs.Empty)
        End If

    End Sub
    ''' <summary>
    ''' Steps one page at a time until the current page matches the fee's page; for example,
    ''' position 9 with 7 per column gives Ceiling(1.29) = page 2. A fee not found in _feePosition
    ''' leaves the page unchanged.
    ''' </summary>
    Private Sub SetPaging(ByVal caseFeeID As Integer)
        If _feePosition.ContainsKey(caseFeeID) Then
            Dim pos As Integer = _feePosition(caseFeeID)
            Dim matchedPage As Integer = Math.Ceiling(pos / controlsPerPanel)
            While (matchedPage < _page)
                PageUp()
            End While
            While (matchedPage > _page)
                PageDown()
            End While
        End If
        SetPaging()
    End Sub
    ''' <summary>
    ''' Up arrow shows on any page after the first, down arrow while pages remain; BringToFront
    ''' keeps both arrows above the sliding panel.
    ''' </summary>
    Private Sub SetPaging()
        picMoveUp.Visible = (_page <> 1)
        picMoveUp.BringToFront()
        picMoveUp.Refresh()
        picMoveDown.Visible = (_pages > _page)
        picMoveDown.BringToFront()
        picMoveDown.Refresh()
    End Sub
    ''' <summary>
    ''' Paging slides the whole panel by one 170-pixel column width rather than rebuilding buttons;
    ''' PageUp is the mirror step.
    ''' </summary>
    Private Sub PageDown()
        Me.SuspendLayout()
        Dim loc As Drawing.Point = pnlFees.Location
        loc.X -= 170
        pnlFees.Location = loc
        _page += 1
        picMoveDown.Visible = (_page <> _pages)
        picMoveUp.Visible = _page > 1
        Me.ResumeLayout()
    End Sub

    Private Sub PageUp()
        Me.SuspendLayout()
        Dim loc As Drawing.Point = pnlFees.Location
        loc.X += 170
        pnlFees.Location = loc
        _page -= 1
        picMoveUp.Visible = (_page <> 1)
        picMoveDown.Visible = (_page <> _pages)
        Me.ResumeLayout()
    End Sub

    Private Sub picMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picMoveDown.Click
        PageDown()
    End Sub

    Private Sub picMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picMoveUp.Click
        PageUp()
    End Sub

    ''' <summary>
    ''' Does nothing until the detail view exists. "ALL" uses the case's assessed outstanding total.
    ''' "OTHER" sums AmountOutstanding of assessed fees without a charge. A charge number sums the
    ''' assessed fees of that charge. Anything that does not resolve to a charge falls back to the
    ''' case total.
    ''' </summary>
    Private Sub SetTotalFeesAmount()
        If _detail IsNot Nothing Then
            If (CaseFees IsNot Nothing) AndAlso (CaseFees.ParentCase IsNot Nothing) Then
                Select Case FilterByCharge
                    Case "ALL"
                        _detail.TotalCaseFeesAmount = CaseFees.ParentCase.TotalAssessedAmountOutstanding
                    Case "OTHER"
                        _detail.TotalCaseFeesAmount = (From x As cCaseFee In CaseFees Where x.Assessed AndAlso x.CaseChargeID = 0).Sum(Function(x) x.AmountOutstanding)
                    Case Else
                        Dim intCharge As Integer = 0
                        Integer.TryParse(FilterByCharge, intCharge)
                        If intCharge > 0 Then
                            Dim caseCharge As cCaseCharge
                            caseCharge = (From cc As cCaseCharge In CaseFees.ParentCase.CaseCharges Where cc.ChargeCount = intCharge).FirstOrDefault
                            If caseCharge IsNot Nothing Then
                                _detail.TotalCaseFeesAmount = (From x As cCaseFee In CaseFees Where x.Assessed AndAlso x.CaseChargeID = caseCharge.ID).Sum(Function(x) x.AmountOutstanding)
                            Else
                                _detail.TotalCaseFeesAmount = CaseFees.ParentCase.TotalAssessedAmountOutstanding
                            End If
                        Else
                            _detail.TotalCaseFeesAmount = CaseFees.ParentCase.TotalAssessedAmountOutstanding
                        End If


                End Select
            Else
                '#### No CaseFee Defined - Set amount to 0.00
                _detail.TotalCaseFeesAmount = 0.0@
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adding or removing a fee or a disbursement changes outstanding amounts, so both events
    ''' recompute the total.
    ''' </summary>
    Private Sub ucCaseFees_BaseItemChildAdded(ByVal sender As System.Object, ByVal e As FENRIZA.SharedRemoting.ItemAddedEventArgs) Handles Me.BaseItemChildAdded
        If TypeOf e.ItemAdded Is cCaseFee OrElse TypeOf e.ItemAdded Is cCaseFeeDisbursement Then
            SetTotalFeesAmount()
        End If
    End Sub

    Private Sub ucCaseFees_BaseItemChildChanged(ByVal sender As System.Object, ByVal e As FENRIZA.SharedRemoting.BaseItemChangedEventArgs) Handles Me.BaseItemChildChanged
        If TypeOf e.Item Is cCaseFee Then
            Select Case e.PropertyName
                Case "AmountOutstanding", "TotalFee", "Assessed", "WaivedAmount", "OutstandingInterest"
                    '## Only update the total when the Outstanding amount changes
                    SetTotalFeesAmount()
                Case Else
                    '## Do Nothing
            End Select
        End If
    End Sub

    Private Sub ucCaseFees_BaseItemChildRemoved(ByVal sender As System.Object, ByVal e As FENRIZA.SharedRemoting.ItemRemovedEventArgs) Handles Me.BaseItemChildRemoved
        If TypeOf e.ItemRemoved Is cCaseFee OrElse TypeOf e.ItemRemoved Is cCaseFeeDisbursement Then
            SetTotalFeesAmount()
        End If
    End Sub


    ''' <summary>
    ''' Selects a fee by running the same click path as a user tap; does nothing if no shown button
    ''' has that lookup ID.
    ''' </summary>
    Public Sub SelectFeeID(ByVal pID As Integer)
        Dim btn As Touch.LookupButton = Nothing
        For Each ctrl As Control In pnlFees.Controls
            btn = TryCast(ctrl, Touch.LookupButton)
            If btn IsNot Nothing AndAlso (btn.Lookup IsNot Nothing AndAlso btn.Lookup.ID = pID) Then
                btn.PerformClick()
                Exit For
            End If
        Next

    End Sub

#Region "Filter By"
    Private _filterByCharge As String = String.Empty
    Private Property FilterByCharge() As String
        Get
            Return _filterByCharge
        End Get
        Set(ByVal value As String)
            _filterByCharge = value
        End Set
    End Property
    ''' <summary>
    ''' Stores the filter without rebuilding, so it takes effect on the next load; FilterFees stores
    ''' and rebuilds at once.
    ''' </summary>
    Public Sub SetFilterByCharge(ByVal filter As String)
        _filterByCharge = filter
    End Sub
    Public Sub FilterFees(ByVal filter As String)
        FilterByCharge = filter
        LoadCaseFees()
    End Sub
#End Region
End Class
