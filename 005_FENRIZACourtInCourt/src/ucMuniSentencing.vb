' Shows a party's charges in a grid, lets the user pick one or more, and passes the current and
' selected charges to a sentencing detail control while an image viewer shows the citation's
' documents. Setting Charges or ChargeFilter rebuilds the grid. Moving the grid's current row sets
' CurrentCharge, which reloads the viewer and the detail control. Changing the selection only
' refreshes the detail control's charge list. Property-change notifications from the detail
' control and from the current charge refresh grid rows, save charges and, once every charge on
' the case is disposed, push a court result to MainForm. Sentencing can be copied between charges
' or applied from templates, and the image panel can switch sides or float in a form supplied by
' the host.
Imports FENRIZA.Court
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting

''' <summary>
''' Each data row of fgCharges holds its cCaseCharge in UserData. Every handler here finds the
''' charge from that field, so a row's cells are always rebuilt from the live charge object.
''' </summary>
Public Class ucMuniSentencing

#Region "Declares"
    '---------------------------------------
    ' GENERAL NOTES
    '---------------------------------------
    ' The primary usage of this control is to display the list of charges for a party,
    '   but allow the selection of certain charges only to view and/or handle the 
    '   sentencing of those charges.
    ' The part of the [charges] list that is shown is defaulted to all charges except those
    '   for which [CourtActionTaken] is [Dismissed] or [Abandonned].
    '---------------------------------------

    Private Enum fgCol As Integer
        ''' <summary>
        ''' These values are the grid's column indexes. They must match the designer column order,
        ''' because RefreshRow writes cells by these values and the click and edit handlers compare
        ''' the hit or edited column against them. Column 0 is the fixed column that RefreshRow
        ''' paints red or green.
        ''' </summary>
        Fixed = 0                           '0 Fixed
        CaseChargeID                        '1 Summons Number
        ChargeCount                         '2 CCount
        CourtFinalAction                    '3 Disposition
        CaseNumber                          '4 Case#
        SummaryText                         '5 Summary
        ProsecutorFinalActionDescription    '6 PCaseCourtTypePresentation
        SetBondAmount                       '7 Set Bond
        AmendedBondAmount                   '8 Amended Bond
        CaseBondAmount                      '9 Text on Bond
        CaseBondTypeDescription             '10 Bond Type
        ChargePoints                        '11 Num Points
    End Enum

#End Region

    ''' <summary>
    ''' Builds the designer layout, then applies grid colours, the saved image-side preference and
    ''' the two named cell styles. The grid stays empty until Charges is assigned.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        If Not Me.DesignMode Then
            SetupDisplay()
        End If
    End Sub

#Region "Events"

    ''' <summary>
    ''' Flyout_Flyin raises this with flyoutForm passed ByRef and adds a handler to the result at
    ''' once, so a handler must assign a form. When the box comes back, the fly-in path finds the
    ''' group box under a child control keyed "pnlMain".
    ''' </summary>
    Public Event SupplyGenericForm(ByRef frm As Form, ByVal ugb As Infragistics.Win.Misc.UltraGroupBox)
    ''' <summary>
    ''' Raised when CourtActionTaken or CourtFinalPlea changes. The change can come from the detail
    ''' control, from the current charge, or from ApplyTemplate acting on another selected charge.
    ''' </summary>
    Public Event CaseChargeChanged(ByVal charge As cCaseCharge, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
#End Region

#Region "Properties"
    '---------------------------------------
    'PRIVATE PROPERTIES
    '---------------------------------------

    '---------------------------------------
    ' ChargeFilter
    ' Filters: 
    '   ALL - show all charges for party; 
    '   ALLSAVE_DROPPED_ABANDONED - show all charges except those with a proescution final action as specified by
    '       court type presentation scaerier cp02.  Has an action taken but the Prodescutor Final Action is Dismissed/Abandonned
    '       So, show all but Disposed of charges this shows scenarios other than the judge making a decision.
    '   NONDISPOSED - Only shows charges with no CourtActionTaken (an action taken by the judge, ex. Guilty, Dismissed etc)
    '       So, we only show the ones the judge has to make a decision on.
    '---------------------------------------
    Private _chargeFilter As ChargeFilterEnum = ChargeFilterEnum.ALLSAVE_DROPPED_ABANDONED
    ''' <summary>
    ''' The setter rebuilds the grid at once. Setting the filter before Charges only produces an
    ''' empty grid; the grid fills when Charges is assigned.
    ''' </summary>
    Public Property ChargeFilter() As ChargeFilterEnum
        Get
            Return _chargeFilter
        End Get
        Set(ByVal value As ChargeFilterEnum)
            _chargeFilter = value
            LoadfgCharges()
        End Set
    End Property

    ''' <summary>
    ''' Shared, so other code can apply the same visibility rule without an instance. A Nothing
    ''' charge is never shown, and ALL shows everything else. For the other filters, the charge's
    ''' prosecutor code is matched without regard to case against the global list; if no entry
    ''' matches, the charge counts as allowed. Example: a charge whose code matches an entry with
    ''' AllowCourtPhase False is hidden under both ALLSAVE_DROPPED_ABANDONED and NONDISPOSED. A
    ''' filter value not tested below falls through to True.
    ''' </summary>
    Public Shared Function ShouldDisplayCharge(ByVal pchargeFilter As ChargeFilterEnum, ByVal cc As cCaseCharge) As Boolean
        If cc Is Nothing Then
            Return False
        End If
        If pchargeFilter = ChargeFilterEnum.ALL Then
            Return True
        End If

        ' If several entries share a code, FirstOrDefault takes the first.
        Dim cpfa As cProsecutorFinalAction = (From x As cProsecutorFinalAction In CourtGlobals.Globals.ProsecutorFinalActions Where String.Compare(x.ProsecutorCode, cc.ProsecutorFinalAction, True) = 0).FirstOrDefault

        If pchargeFilter = ChargeFilterEnum.ALLSAVE_DROPPED_ABANDONED Then
            Return cpfa Is Nothing OrElse cpfa.AllowCourtPhase
        End If

        If pchargeFilter = ChargeFilterEnum.NONDISPOSED Then
            ' NONDISPOSED is the ALLSAVE_DROPPED_ABANDONED test plus the rule that
            ' CourtActionTaken is blank after trimming.
            Return (cpfa Is Nothing OrElse cpfa.AllowCourtPhase) AndAlso cc.CourtActionTaken.Trim.Length = 0
        End If
        Return True
    End Function 'ShouldDisplayCharge

    '---------------------------------------
    ' MainForm
    '---------------------------------------
    Public Property MainForm() As frmMain = Nothing

    '---------------------------------------
    ' DetailControl 
    '---------------------------------------
    Private WithEvents _detail As ucMuniSentencingDetail_Touch = Nothing
    ''' <summary>
    ''' Created on first use, normally by LoadDetails, and docked into pnlDetails. The field is
    ''' WithEvents, so the PropertyChanged and ShowSearchCase handlers below only receive events
    ''' after this getter has run once.
    ''' </summary>
    Private ReadOnly Property DetailControl() As ucMuniSentencingDetail_Touch
        Get
            If _detail Is Nothing Then
                _detail = New ucMuniSentencingDetail_Touch
                _detail.Dock = DockStyle.Fill
                Me.pnlDetails.Controls.Add(_detail)
            End If
            Return Me._detail
        End Get
    End Property

    '---------------------------------------
    ' ImageViewer
    '---------------------------------------
    Private _imageViewer As CivilTraffic.ImageViewer = Nothing
    ''' <summary>
    ''' Created on first use and docked into pnlViewer. ShowImageOn clears pnlViewer and adds the
    ''' viewer back through this property, so the viewer always ends up in that panel whichever side
    ''' the image is on.
    ''' </summary>
    Private ReadOnly Property ImageViewer() As CivilTraffic.ImageViewer
        Get
            If _imageViewer Is Nothing Then
                _imageViewer = New CivilTraffic.ImageViewer()
                Me.pnlViewer.Controls.Add(_imageViewer)
                _imageViewer.TabStop = False
                _imageViewer.Dock = DockStyle.Fill
                _imageViewer.BringToFront()
                _imageViewer.Name = "ImageControl"
            End If
            Return Me._imageViewer
        End Get
    End Property

    '----------------------------------------
    'Charges - this control is driven by the charges passed in at the top.
    '----------------------------------------
    Private _charges As List(Of cCaseCharge) = Nothing
    ''' <summary>
    ''' The setter rebuilds the grid from this list. The list is kept as given, so items added to it
    ''' later do not appear until Charges or ChargeFilter is assigned again.
    ''' </summary>
    Public Property Charges() As List(Of cCaseCharge)
        Get
            Return _charges
        End Get
        Set(ByVal value As List(Of cCaseCharge))
            _charges = value
            LoadfgCharges()
        End Set
    End Property

    '---------------------------------------
    ' CurrentCharge 
    '---------------------------------------
    Private WithEvents _currentCharge As cCaseCharge = Nothing
    ''' <summary>
    ''' The field is WithEvents, so assigning a new charge moves the PropertyChanged subscription to
    ''' it. Assigning the same charge again, as paste, template and grid-edit code do, is how this
    ''' control forces the viewer and detail control to reload.
    ''' </summary>
    Private Property CurrentCharge() As cCaseCharge
        Get
            Return _currentCharge
        End Get
        Set(ByVal value As cCaseCharge)
            _currentCharge = value
            LoadDetails(_currentCharge)
        End Set
    End Property


    '---------------------------------------
    ' _loading 
    ' True when we are in the process of loading the form so PropertyChanged does not fire.
    '---------------------------------------
    Private _loading As Boolean = False
#End Region


#Region "Private PROPERTY CHANGED EVENT HANDLERS"

    '------------------------------------------------------
    'Name: _detail_PropertyChanged
    'Purpose:	To handle the propertychnged event raised by ucMuniSentencingDetail.
    'Inputs:  charge - the item that was changed.
    '------------------------------------------------------
    Private Sub _detail_PropertyChanged(ByVal charge As cCaseCharge, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles _detail.PropertyChanged
        ' Bugoff is True once the grid is gone or being disposed; late notifications are then
        ' dropped.
        If Bugoff() Then
            Return
        End If
        Select Case e.PropertyName
            ' Only properties shown in grid columns trigger a row refresh. The loop stops at the
            ' first row holding this charge.
            Case "ChargeCount", "CaseNumber", "ProsecutorFinalAction", "SetBondAmount", "AmendedBondAmount", "CaseBondAmount", "ChargePoints", "CourtActionTaken"
                'UserData=charge, so we get new values automatically
                If charge IsNot Nothing Then
                    For Each row As C1.Win.C1FlexGrid.Row In fgCharges.Rows
                        If row.UserData Is charge Then
                            RefreshRow(row.Index)
                            ' This runs only when the edit leaves every charge of the charge's
                            ' case disposed. UpdateCourtResult then checks the current charge's
                            ' case again before it notifies MainForm.
                            If (charge.ParentCase IsNot Nothing AndAlso charge.ParentCase.AllChargesDisposed()) Then
                                UpdateCourtResult(charge.CourtActionTaken)
                            End If

                            Exit For
                        End If
                    Next

                    ' Of the grid-column properties, only CourtActionTaken is passed up.
                    ' CourtFinalPlea has no column, so below it is raised without a row refresh.
                    If String.Compare(e.PropertyName, "CourtActionTaken", True) = 0 Then
                        RaiseEvent CaseChargeChanged(charge, e)
                    End If
                End If
            Case "CourtFinalPlea"
                RaiseEvent CaseChargeChanged(charge, e)
        End Select
    End Sub 'Handles _detail.PropertyChanged

    ''' <summary>
    ''' Handles edits made to the current charge itself. It refreshes fgCharges.Row, the grid's
    ''' current row, which AfterRowColChange keeps in step with _currentCharge.
    ''' </summary>
    Private Sub _currentCharge_PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles _currentCharge.PropertyChanged
        If Bugoff() Then
            Return
        End If
        Select Case e.PropertyName
            Case "ChargeCount", "CaseNumber", "ProsecutorFinalAction", "SetBondAmount", "AmendedBondAmount", "CaseBondAmount", "ChargePoints", "CourtActionTaken", "CourtFinalPlea"
                'Refresh the Court Summary & Court Result info
                If String.Equals(e.PropertyName, "CourtActionTaken", StringComparison.CurrentCultureIgnoreCase) OrElse String.Equals(e.PropertyName, "CourtDecisionDate", StringComparison.CurrentCultureIgnoreCase) Then
                    ' CourtActionTaken changes can complete the case, so the court result is
                    ' checked again here.
                    UpdateCourtResult(_currentCharge.CourtActionTaken)
                End If
                'Refresh the charge information in the grid
                RefreshRow(fgCharges.Row)
                'raise the event
                If String.Compare(e.PropertyName, "CourtActionTaken", True) = 0 OrElse String.Compare(e.PropertyName, "CourtFinalPlea", True) = 0 Then
                    ' Action and plea changes are saved before listeners hear of them, so handlers
                    ' of CaseChargeChanged see the stored values.
                    _currentCharge.Save()
                    RaiseEvent CaseChargeChanged(CurrentCharge, e)
                End If

            ' Sentence notes are shared across the selection. The current charge is saved, then
            ' every other selected charge, compared by ID, gets the same notes and is saved too.
            Case "SentenceNotes"
                _currentCharge.Save()
                For Each cthischarge In GetSelectedCharges()
                    If cthischarge.ID <> Me.CurrentCharge.ID Then
                        cthischarge.SentenceNotes = Me.CurrentCharge.SentenceNotes
                        cthischarge.Save()
                    End If
                Next
        End Select
    End Sub 'Handles _currentCharge.PropertyChanged

    ''' <summary>
    ''' Has no Handles clause. ApplyTemplate calls it directly for charges other than the current
    ''' one, to reuse the row refresh and event raising. Unlike the detail handler, it refreshes
    ''' every row holding the charge and does not touch the court result.
    ''' </summary>
    Private Sub PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
        If Bugoff() Then
            Return
        End If
        Select Case e.PropertyName
            Case "ChargeCount", "CaseNumber", "ProsecutorFinalAction", "SetBondAmount", "AmendedBondAmount", "CaseBondAmount", "ChargePoints", "CourtActionTaken"
                'UserData=charge, so we get new values automatically
                Dim charge As cCaseCharge = TryCast(sender, cCaseCharge)
                If charge IsNot Nothing Then
                    For Each row As C1.Win.C1FlexGrid.Row In fgCharges.Rows
                        If row.UserData Is charge Then
                            RefreshRow(row.Index)
                        End If
                    Next

                    If String.Compare(e.PropertyName, "CourtActionTaken", True) = 0 Then
                        RaiseEvent CaseChargeChanged(charge, e)
                    End If
                End If
            Case "CourtFinalPlea"
                ' If sender is not a cCaseCharge, the event is raised with Nothing as the charge.
                RaiseEvent CaseChargeChanged(TryCast(sender, cCaseCharge), e)
        End Select

    End Sub

#End Region 'Private Property Changed Event Handlers

#Region "Private Sub's and Functions"

    ''' <summary>
    ''' _loading stays True while the saved layout is applied. ShowImageOn sets chkLayout.Checked,
    ''' and without this flag chkLayout_CheckedChanged would write the preference straight back
    ''' during construction.
    ''' </summary>
    Private Sub SetupDisplay()
        Try
            Me._loading = True

            '---------------------------
            '
            ' Seutp the Grid
            '
            '---------------------------
            CourtGlobals.SetGridColorsICP(Me.fgCharges)
            Dim styleRed As C1.Win.C1FlexGrid.CellStyle
            Dim styleGreen As C1.Win.C1FlexGrid.CellStyle

            ' The preference named "ICPMuniSentencingLayout" holds "LEFT" or "RIGHT". If the user
            ' has none, the designer layout is kept.
            Dim cup As cUserPreference = CourtGlobals.Globals.UserPreferences.Where(Function(x) String.Compare(x.ElementName, "ICPMuniSentencingLayout", True) = 0).FirstOrDefault
            If cup IsNot Nothing Then
                ShowImageOn(cup.ElementData)
            End If

            '---------------------------------------------
            ' Add grid styles
            '---------------------------------------------
            styleRed = fgCharges.Styles.Add("NotDisposed", "Normal")
            ' RefreshRow uses the named styles "NotDisposed" (red) and "Disposed" (green). They
            ' are made here, before Charges can be set.
            With styleRed
                .BackColor = Color.Red
                .ForeColor = Color.White
            End With
            styleGreen = fgCharges.Styles.Add("Disposed", "Normal")
            With styleGreen
                .BackColor = Color.LimeGreen
                .ForeColor = Color.Black
            End With
        Finally
            Me._loading = False
        End Try
    End Sub

    '---------------------------------------------------------
    ' Name: LoadDetails
    ' Purpose: To load the details of this style of control where we Load the CaseChargeList,so we can cycle through them,
    '  and the details control so that the fields can be edited
    '--------------------------------------------------------
    Private Sub LoadDetails(ByVal cc As cCaseCharge)
        ' A charge whose citation has an auto docket shows that docket's first Documents entry,
        ' opened at its first page. Setting PageNumber to -1 before FirstPage resets the viewer.
        ' Any other charge, including Nothing, blanks the viewer.
        If cc IsNot Nothing AndAlso cc.Citation IsNot Nothing AndAlso cc.Citation.CitationAutoDocket IsNot Nothing Then
            Me.ImageViewer.Documents = cc.Citation.CitationAutoDocket.Documents(0)
            Me.ImageViewer.PageNumber = -1
            Me.ImageViewer.FirstPage()

        Else
            Me.ImageViewer.Documents = Nothing  'display nothing
        End If
        ' The selected list is given to the detail control before CurrentCharge; afterwards the
        ' button visibility is recomputed for the new charge.
        Me.DetailControl.Charges = Me.GetSelectedCharges
        Me.DetailControl.CurrentCharge = Me.CurrentCharge
        ShowHideTemplateButtons()
    End Sub

    '--------------------------------------------------------
    ' Name: GetSelectedCharges
    ' Purpose: To get the charges which are selected.. Used as a filter.
    '--------------------------------------------------------
    Private Function GetSelectedCharges() As List(Of cCaseCharge)
        ' Walks every row, fixed rows included; those carry no charge and are skipped by the
        ' TryCast. A row must be both selected and visible. The result is in grid order and is
        ' empty when the grid is unavailable.
        Dim charges As New List(Of cCaseCharge)
        If Bugoff() Then
            Return charges
        Else
            Dim c As cCaseCharge = Nothing
            For i As Integer = 0 To Me.fgCharges.Rows.Count - 1
                If fgCharges.Rows(i).Selected AndAlso fgCharges.Rows(i).IsVisible Then
                    c = TryCast(fgCharges.Rows(i).UserData, cCaseCharge)
                    If c IsNot Nothing Then
                        charges.Add(c)
                    End If
                End If
            Next
            Return charges

        End If

    End Function


    ''' <summary>
    ''' True when the grid is Nothing, disposed or disposing. Every method that touches the grid
    ''' checks this first.
    ''' </summary>
    Private Function Bugoff() As Boolean
        Return If((fgCharges IsNot Nothing AndAlso Not fgCharges.IsDisposed) AndAlso Not fgCharges.Disposing, False, True)
    End Function

    'True if index is Bogus
    Private Function IndexOutOfRange(ByVal index As Integer) As Boolean
        ' True when Bugoff is True or the index is outside the data rows [Fixed, Count). Example:
        ' one fixed row and three charges give Count 4, so 1 to 3 are valid and 0 and 4 are out of
        ' range.
        Return If((Not Bugoff() AndAlso index >= Me.fgCharges.Rows.Fixed) AndAlso index < Me.fgCharges.Rows.Count, False, True)
    End Function

    Private Sub ClearfgCharges()
        If Bugoff() Then
            Return
        End If
        ' UserData is cleared on every row before the rows are dropped, so removed rows stop
        ' holding charge objects.
        For i As Integer = 0 To Me.fgCharges.Rows.Count - 1
            Me.fgCharges.Rows(i).UserData = Nothing
        Next

        ' Shrinks the grid to its fixed header rows.
        Me.fgCharges.Rows.Count = Me.fgCharges.Rows.Fixed

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from Charges under the current filter, sizes the top panel to fit, and
    ''' selects the first data row so CurrentCharge follows the new contents.
    ''' </summary>
    Private Sub LoadfgCharges()
        If Bugoff() Then
            Return
        End If
        ClearfgCharges()

        If Me.Charges IsNot Nothing AndAlso Me.Charges.Count > 0 Then
            Dim cc As cCaseCharge = Nothing
            Dim row As C1.Win.C1FlexGrid.Row = Nothing

            For i As Integer = 0 To Me.Charges.Count - 1
                cc = Me.Charges(i)
                If ShouldDisplayCharge(ChargeFilter, cc) Then
                    If cc IsNot Nothing Then
                        row = Me.fgCharges.Rows.Add
                        row.UserData = cc
                        RefreshRow(row.Index)
                    End If
                End If
            Next
        End If
        ' Height is the button strip plus 30 per row (fixed rows included) plus 3, plus 15 when a
        ' horizontal scroll bar shows. Example: a 40-pixel strip, one fixed row and three charges
        ' give 40 + 120 + 3 = 163, or 178 with a horizontal bar.
        Me.pnlTop.Height = flpChargeButtons.Height + 30 * Me.fgCharges.Rows.Count + 3 + If(Me.fgCharges.ScrollBarsVisible <> ScrollBars.Both AndAlso Me.fgCharges.ScrollBarsVisible <> ScrollBars.Horizontal, 0, 15)

        ' The row goes to -1 first so that the next assignment is a change even when the index is
        ' the same, which lets AfterRowColChange load the charge now in that row. With no data
        ' rows, -1 is out of range and CurrentCharge becomes Nothing.
        Me.fgCharges.Row = -1
        If Me.fgCharges.Rows.Count > Me.fgCharges.Rows.Fixed Then
            Me.fgCharges.Row = Me.fgCharges.Rows.Fixed
        End If
    End Sub

    ''' <summary>
    ''' Copies the row's charge values into the cells and paints the fixed cell green when
    ''' CourtActionTaken is non-blank, red when it is blank. Out-of-range indexes and rows without a
    ''' charge are ignored.
    ''' </summary>
    Private Sub RefreshRow(ByVal index As Integer)
        If IndexOutOfRange(index) Then
            Return
        End If
        Dim row As C1.Win.C1FlexGrid.Row = Me.fgCharges.Rows(index)
        If row Is Nothing Then
            Return
        End If
        Dim charge As cCaseCharge = TryCast(row.UserData, cCaseCharge)
        If charge IsNot Nothing Then
            row(fgCol.CaseChargeID) = charge.ID
            row(fgCol.ChargeCount) = charge.ChargeCount
            row(fgCol.CourtFinalAction) = charge.CourtActionTaken
            If charge.CourtActionTaken.Trim.Length > 0 Then
                fgCharges.SetCellStyle(row.Index, fgCol.Fixed, "Disposed")
            Else
                fgCharges.SetCellStyle(row.Index, fgCol.Fixed, "NotDisposed")
            End If

            row(fgCol.CaseNumber) = charge.CaseNumber
            row(fgCol.SummaryText) = charge.SummaryText
            row(fgCol.ProsecutorFinalActionDescription) = charge.ProsecutorFinalActionDescription
            row(fgCol.SetBondAmount) = charge.SetBondAmount
            row(fgCol.AmendedBondAmount) = charge.AmendedBondAmount
            row(fgCol.CaseBondAmount) = charge.CaseBondAmount
            row(fgCol.CaseBondTypeDescription) = charge.CaseBondTypeDescription
            row(fgCol.ChargePoints) = charge.ChargePoints
        End If
        charge = Nothing
        row = Nothing
    End Sub

#End Region 'Private Subs and Functions


#Region "Private Event Handling and Sub's - FLexGrid"

    ''' <summary>
    ''' Uses a hit test on the click point. Only the bond type column acts on a click; the two bond
    ''' amount columns are edited in place and handled by fgCharges_AfterEdit.
    ''' </summary>
    Private Sub fgCharges_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles fgCharges.MouseClick
        Dim s As C1.Win.C1FlexGrid.HitTestInfo = fgCharges.HitTest(New Point(e.X, e.Y))
        If s.Row < Me.fgCharges.Rows.Fixed OrElse s.Row >= Me.fgCharges.Rows.Count Then
            Exit Sub
        End If
        Dim charge As cCaseCharge = TryCast(fgCharges.Rows(s.Row).UserData, cCaseCharge)
        If charge Is Nothing Then
            Return
        End If
        Select Case s.Column
            Case fgCol.SetBondAmount
            Case fgCol.AmendedBondAmount

            Case fgCol.CaseBondTypeDescription
                EditCaseBondType(charge)
                ' The row is refreshed so the bond type description cell shows the choice just
                ' made.
                RefreshRow(s.Row)
            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Does nothing when the charge has no CaseBond. Otherwise it builds lookups keyed by
    ''' BondTypeCode from the global bond types and preselects the bond's current type, compared
    ''' trimmed and lower-cased. It then shows the picker.
    ''' </summary>
    Private Sub EditCaseBondType(ByVal charge As cCaseCharge)
        Dim _cbond As cCaseBond = charge.CaseBond
        If _cbond Is Nothing Then
            Return
        End If
        Dim lkps As cLookups = Nothing

        lkps = ucProcessAction_Touch.CreateLookups((From x As cBondType In CourtGlobals.Globals.BondTypes Select x.ToBaseItem).ToList,
            "BondTypeCode", "Description")


        Dim selectedLookup As cLookup = Nothing
        Dim selectedLookups As New List(Of cLookup)
        If _cbond.BondType IsNot Nothing AndAlso (From x As cLookup In lkps Where x.Code.Trim.ToLower = _cbond.BondType.BondTypeCode.Trim.ToLower Select x).FirstOrDefault IsNot Nothing Then
            selectedLookups.Add((From x As cLookup In lkps Where x.Code.Trim.ToLower = _cbond.BondType.BondTypeCode.Trim.ToLower Select x).FirstOrDefault)
        End If

        selectedLookups = ucProcessAction_Touch.PopLookups("Bond TYpes", lkps, selectedLookups, False, False)

        ' Exactly one pick sets the bond type whose code matches it, ignoring case. Picking none
        ' or several clears the bond type. Example: if the user unticks the preselected type and
        ' confirms, BondType becomes Nothing.
        If selectedLookups.Count = 1 Then
            'set it
            _cbond.BondType = (From x As cBondType In CourtGlobals.Globals.BondTypes Where String.Compare(x.BondTypeCode, selectedLookups(0).Code, True) = 0 Select x).FirstOrDefault
        Else
            'reset it 
            _cbond.BondType = Nothing

        End If

        ' The bond is saved whatever was picked, so clearing the picker clears the stored type.
        _cbond.Save()

        lkps.Dispose()
        selectedLookups.Clear()

    End Sub

    ''' <summary>
    ''' Keeps CurrentCharge in step with the grid's current row. An out-of-range row clears it,
    ''' which blanks the viewer and detail control.
    ''' </summary>
    Private Sub fgCharges_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgCharges.AfterRowColChange
        If IndexOutOfRange(e.NewRange.r1) Then
            CurrentCharge = Nothing
            Return
        End If
        Dim row As C1.Win.C1FlexGrid.Row = Me.fgCharges.Rows(e.NewRange.r1)
        ' If no row object is found, CurrentCharge keeps its old value.
        If row Is Nothing Then
            Return
        End If
        Dim charge As cCaseCharge = TryCast(row.UserData, cCaseCharge)
        Me.CurrentCharge = charge
    End Sub

    ''' <summary>
    ''' A selection change only refreshes the detail control's charge list; CurrentCharge is left
    ''' alone.
    ''' </summary>
    Private Sub fgCharges_AfterSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fgCharges.AfterSelChange
        If IndexOutOfRange(e.NewRange.r1) Then
            Return
        End If
        Me.DetailControl.Charges = Me.GetSelectedCharges()
    End Sub

    ''' <summary>
    ''' Saves the chosen image side as the user's layout preference, creating a preference for the
    ''' logged-in party the first time, and then applies it.
    ''' </summary>
    Private Sub chkLayout_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLayout.CheckedChanged
        If _loading Then
            Return
        End If
        Dim blnImageOnLeft As Boolean = chkLayout.Checked

        Dim cup As cUserPreference = CourtGlobals.Globals.UserPreferences.Where(Function(x) String.Compare(x.ElementName, "ICPMuniSentencingLayout", True) = 0).FirstOrDefault
        If cup Is Nothing Then
            cup = CourtGlobals.Globals.UserPreferences.CreateNew
            With cup
                .UserID = CourtGlobals.Globals.LoggedInParty.PartyID
                .ElementName = "ICPMuniSentencingLayout"
                .ElementType = "string"
            End With
        End If
        cup.ElementData = If(blnImageOnLeft = True, "LEFT", "RIGHT")
        cup.Save()

        ShowImageOn(cup.ElementData)
    End Sub

    ''' <summary>
    ''' Moves pnlImageSide and pnlSentencingSide between pnlLeft and pnlRight. "left", in any case,
    ''' puts the image on the left; any other value puts it on the right. The move is skipped when
    ''' pnlImageSide is already on the wanted side.
    ''' </summary>
    Private Sub ShowImageOn(ByVal side As String)
        Select Case side.ToLower
            Case "left"
                ' If this changes Checked outside loading, chkLayout_CheckedChanged re-enters and
                ' calls ShowImageOn again. That inner call does the move, and the ContainsKey test
                ' then stops the outer call from moving the panels a second time.
                Me.chkLayout.Checked = True
                If Not Me.pnlLeft.Controls.ContainsKey("pnlImageSide") Then
                    Try
                        Me.pnlLeft.SuspendLayout()
                        Me.pnlRight.SuspendLayout()
                        Me.pnlLeft.Controls.Clear()
                        Me.pnlRight.Controls.Clear()
                        Me.pnlLeft.Controls.Add(Me.pnlImageSide)
                        Me.pnlRight.Controls.Add(Me.pnlSentencingSide)
                        ' The two panels are kept the same width after the swap.
                        Me.pnlLeft.Width = Me.pnlRight.Width
                        Me.pnlImageSide.BringToFront()
                        Me.pnlViewer.BringToFront()

                        ' Reading ImageViewer here creates the viewer if needed and puts it back
                        ' into pnlViewer after the panel is cleared.
                        Me.pnlViewer.Controls.Clear()
                        Me.pnlViewer.Controls.Add(Me.ImageViewer)
                    Finally
                        Me.pnlLeft.ResumeLayout()
                        Me.pnlRight.ResumeLayout()
                    End Try

                End If

            Case Else
                Me.chkLayout.Checked = False
                If Not Me.pnlRight.Controls.ContainsKey("pnlImageSide") Then
                    Try
                        Me.pnlLeft.SuspendLayout()
                        Me.pnlRight.SuspendLayout()
                        Me.pnlLeft.Controls.Clear()
                        Me.pnlRight.Controls.Clear()
                        Me.pnlLeft.Controls.Add(Me.pnlSentencingSide)
                        Me.pnlRight.Controls.Add(Me.pnlImageSide)
                        Me.pnlLeft.Width = Me.pnlRight.Width

                        Me.pnlViewer.BringToFront()
                        Me.pnlViewer.Controls.Clear()
                        Me.pnlViewer.Controls.Add(Me.ImageViewer)

                    Finally
                        Me.pnlLeft.ResumeLayout()
                        Me.pnlRight.ResumeLayout()
                    End Try
                End If
        End Select

    End Sub 'CheckedChanged

    ''' <summary>
    ''' Holds a reference to the copy source, not a snapshot. A paste therefore uses the source
    ''' charge's sentencing values as they are when Paste is clicked.
    ''' </summary>
    Private _copyCharge As cCaseCharge = Nothing
    Private Sub CopySentencingButton_Click(sender As System.Object, e As System.EventArgs) Handles CopySentencingButton.Click
        Dim CharacteristicCharges As IEnumerable(Of cCaseCharge) = GetSelectedCharges()

        ' Copy needs exactly one selected charge. Zero or several selected charges show a warning
        ' and keep any earlier copy source.
        If CharacteristicCharges.Count <> 1 Then
            MessageBox.Show("Please select only one charge to copy.", "Copy Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        _copyCharge = CharacteristicCharges.ElementAt(0)

    End Sub

    ''' <summary>
    ''' Does nothing without both a copy source and at least one selected charge.
    ''' </summary>
    Private Sub PasteSentencingButton_Click(sender As System.Object, e As System.EventArgs) Handles PasteSentencingButton.Click

        Dim TargetCharges As IEnumerable(Of cCaseCharge) = GetSelectedCharges()
        If TargetCharges.Count > 0 AndAlso _copyCharge IsNot Nothing Then

            _copyCharge.CopySentencingToCharges(TargetCharges)
            ' Assigning CurrentCharge to itself reloads the detail control so the pasted values
            ' show.
            CurrentCharge = CurrentCharge

        End If
    End Sub

    Public Event ShowRecommendation(ByVal cc As cCaseCharge, ByVal pcase As cCase)

    ''' <summary>
    ''' Only acts when the current charge has a current prosecutor recommendation and a parent case.
    ''' After the host's handler returns, the details are reloaded so any changes it made show.
    ''' </summary>
    Private Sub btnRecommendation_Click(sender As Object, e As System.EventArgs) Handles btnRecommendation.Click
        Dim ccharge As cCaseCharge = CurrentCharge
        If ccharge IsNot Nothing AndAlso ccharge.CurrentProsecutorRecommendation IsNot Nothing AndAlso ccharge.ParentCase IsNot Nothing Then
            RaiseEvent ShowRecommendation(ccharge, ccharge.ParentCase)
            LoadDetails(Me._currentCharge)
        End If

    End Sub

    ''' <summary>
    ''' Picks from templates filtered by the current case's court type.
    ''' </summary>
    Private Sub btnApplyTemplate_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnApplyCourtTypeTemplate.MouseClick

        ApplyTemplate(True)

    End Sub

    ''' <summary>
    ''' Picks from all templates, unfiltered.
    ''' </summary>
    Private Sub btnApplyAllTemplate_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnApplyAllTemplate.MouseClick
        ApplyTemplate(False)
    End Sub

    Private Sub btnApplyTempAll_Click(sender As System.Object, e As System.EventArgs)
        ApplyTemplate(False)
    End Sub

    ''' <summary>
    ''' Picks from the templates tied to the judge of the docket event selected in MainForm.
    ''' </summary>
    Private Sub btnJudgeTemplate_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnJudgeTemplates.MouseClick
        ApplyTemplate(False, True)
    End Sub


    ''' <summary>
    ''' Shows a template picker and takes only the first item picked. Cancelling or picking nothing
    ''' leaves every charge as it is. The judge and court type values fall back to 0 when there is
    ''' no docket event or no current case.
    ''' </summary>
    Private Sub ApplyTemplate(ByVal filter As Boolean, Optional ByVal useJudgeId As Boolean = False)
        'If False, CourtType and CourtLevel will be 0
        'If so, it will show all templates
        Dim courttypeid As Integer = 0
        Dim courtLevelId As Integer = 0
        Dim judgeId As Integer = 0
        Dim cCase As cCase = If(CurrentCharge IsNot Nothing, CurrentCharge.ParentCase, Nothing)
        Dim cCaseCharge As cCaseCharge = CurrentCharge
        If cCaseCharge IsNot Nothing Then
            courtLevelId = cCaseCharge.CurrentPhaseStatuteID
        End If
        If cCase IsNot Nothing Then
            courttypeid = cCase.CourtTypeID
        End If

        ' MainForm must be set before any template button is used.
        If MainForm.CourtDocketManager.SelectedEvent IsNot Nothing Then
            judgeId = MainForm.CourtDocketManager.SelectedEvent.JudgeID
        End If

        Dim template As cSentenceTemplate = Nothing

        If useJudgeId Then
            Using popLookups As New CourtControls.frmPopLookups("Apply Template", "SentenceTemplates", judgeId)
                If popLookups.ShowDialog() = DialogResult.OK Then
                    For Each oLookup As cLookup In popLookups.SelectedItems
                        template = CourtGlobals.Globals.SentenceTemplates.GetByID(oLookup.ID)
                        Exit For
                    Next
                End If
            End Using

        Else

            If filter Then
                Using popLookups As New CourtControls.frmPopLookups("Apply Template", "SentenceTemplates", False, courttypeid, 0)
                    If popLookups.ShowDialog() = DialogResult.OK Then
                        For Each oLookup As cLookup In popLookups.SelectedItems
                            template = CourtGlobals.Globals.SentenceTemplates.GetByID(oLookup.ID)
                            Exit For
                        Next
                    End If
                End Using
            Else

                'set options
                Using popLookups As New CourtControls.frmPopLookups("Apply Template", "SentenceTemplates", False)
                    If popLookups.ShowDialog() = DialogResult.OK Then
                        For Each oLookup As cLookup In popLookups.SelectedItems
                            template = CourtGlobals.Globals.SentenceTemplates.GetByID(oLookup.ID)
                            Exit For
                        Next
                    End If
                End Using

            End If
        End If

        If template Is Nothing Then
            Return
        End If

        ' One overwrite answer is used for every selected charge.
        Dim overwrite As Boolean = (MessageBox.Show("Overwrite all values?", "Overwrite", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes)
        For Each _charge As cCaseCharge In GetSelectedCharges()
            If _charge IsNot Nothing Then
                _charge.ApplyTemplate(template, overwrite, False)

                ' Other selected charges whose template sets an action go through PropertyChanged,
                ' which refreshes their rows and raises CaseChargeChanged. The current charge is
                ' skipped here and is reloaded at the end.
                If _charge.ID <> CurrentCharge.ID AndAlso template.CourtActionTaken.Trim() <> "" Then
                    Me.PropertyChanged(_charge, New System.ComponentModel.PropertyChangedEventArgs("CourtActionTaken"))
                End If

                ' Each selected charge is saved after the template is applied, whether or not an
                ' action was set.
                _charge.Save()
            End If
        Next

        ' The court result is checked once after all charges are done, and only when the template
        ' sets a court action.
        If template.CourtActionTaken.Trim() <> String.Empty Then
            UpdateCourtResult(template.CourtActionTaken)
        End If

        Me.CurrentCharge = Me.CurrentCharge
    End Sub

    ''' <summary>
    ''' Works from the current charge's parent case. It acts only when that case has a court type
    ''' with a court results list and every charge on the case is disposed. Then the first court
    ''' result flagged AtDisposition is sent to MainForm.CourtResultChanged; if none is flagged,
    ''' nothing happens.
    ''' </summary>
    Private Sub UpdateCourtResult(ByVal courtActionTaken As String)

        Dim pCase As cCase = CurrentCharge.ParentCase

        If Not (pCase IsNot Nothing AndAlso pCase.CourtType IsNot Nothing AndAlso Not (pCase.CourtType.CourtTypeCourtResults Is Nothing)) Then
            Return
        End If

        'Verify that all Charges have been disposed, avoid calling CourtResultChanged and changing the CourtResult
        '   before all Charges have been disposed.
        If pCase.AllChargesDisposed() Then
            For Each ctcr As cCourtTypeCourtResult In pCase.CourtType.CourtTypeCourtResults
                If ctcr.AtDisposition Then
                    MainForm.CourtResultChanged(ctcr.CourtResult)
                    Exit For
                End If
            Next
        End If

    End Sub

    Private Sub ShowHideTemplateButtons()
        ' The court-type template button shows only when any sentence templates are loaded.
        Me.btnApplyCourtTypeTemplate.Visible = (CourtGlobals.Globals.SentenceTemplates.Count > 0)
        Dim _cc As cCaseCharge = CurrentCharge
        Me.btnRecommendation.Visible = False
        ' The recommendation button shows only when the case's court type presentation allows
        ' prosecutor recommendations and the charge has at least one active recommendation.
        If _cc IsNot Nothing AndAlso _cc.ParentCase IsNot Nothing AndAlso _cc.ParentCase.CourtTypePresentation IsNot Nothing AndAlso (_cc.ParentCase.CourtTypePresentation.ProsecutorRecommendation AndAlso (From x As cCaseChargeRecommendation In _cc.CaseChargeRecommendations Where x.Active Select x).FirstOrDefault IsNot Nothing) Then
            Me.btnRecommendation.Visible = True
        End If

        If _cc IsNot Nothing AndAlso _cc.ParentCase IsNot Nothing AndAlso _cc.ParentCase.CourtType IsNot Nothing Then

            Dim countD As Integer = _cc.ParentCase.CaseDockets.Count
            Dim countF As Integer = _cc.ParentCase.CaseFees.Count


            ' The button is labelled with the case's court type code; for code "X" the text is "X
            ' TEMPLATES".
            Me.btnApplyCourtTypeTemplate.Text = String.Format("{0} TEMPLATES", _cc.ParentCase.CourtTypeCode)
        End If

    End Sub

    Public Event ShowSearchCase(ByVal partyid As Integer, ByRef listResults As List(Of Integer))

    ''' <summary>
    ''' Passes the detail control's search request on to the host. The list is ByRef, so results the
    ''' host assigns reach the detail control.
    ''' </summary>
    Private Sub _detail_ShowSearchCase(ByVal partyid As Integer, ByRef listResults As System.Collections.Generic.List(Of Integer)) Handles _detail.ShowSearchCase
        RaiseEvent ShowSearchCase(partyid, listResults)
    End Sub

#End Region

#Region "FlyOut Related"
    ''' <summary>
    ''' Size of the image group box before it was floated, restored when it comes back.
    ''' </summary>
    Private sizeBeforeFlyout As Size
    Private splitterPositionBeforeFlyout As Integer = 0
    Private splitterPositionAfterFlyout As Integer = 0
    ''' <summary>
    ''' Non-Nothing exactly while the image group box is floated; Flyout_Flyin uses it to decide
    ''' which way to toggle.
    ''' </summary>
    Private flyoutForm As Form = Nothing
    ''' <summary>
    ''' Dock style of the sentencing-side panel before the flyout, restored on fly-in.
    ''' </summary>
    Private panelDock As DockStyle = DockStyle.None
    Private Sub ugbImageControl_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ugbImageControl.MouseDoubleClick

    End Sub

    ''' <summary>
    ''' Double-clicking pnlFlyout floats the image group box out or brings it back.
    ''' </summary>
    Private Sub pnlFlyout_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlFlyout.MouseDoubleClick
        Flyout_Flyin()
    End Sub

    ''' <summary>
    ''' Toggles the image group box between its panel and a host-supplied form. Going out, it
    ''' records the box size and the sentencing panel's dock, takes the box out of pnlImageSide,
    ''' asks the host for a form, hides the image side and the splitter, and fills the space with
    ''' the sentencing panel. Coming back reverses each step.
    ''' </summary>
    Private Sub Flyout_Flyin(Optional ByVal pwidth As Integer = 0, Optional ByVal pheight As Integer = 0)
        If Me.flyoutForm Is Nothing Then
            Me.sizeBeforeFlyout = Me.ugbImageControl.Size
            Dim oldPNL As Panel = Nothing
            Dim oldEmptyPNL As Panel = Nothing
            ' Checked means the image is on the left, so the sentencing side is pnlRight and
            ' pnlLeft is the side that gets emptied.
            If Me.chkLayout.Checked Then 'ImageOnLeft Then
                oldPNL = Me.pnlRight
                oldEmptyPNL = Me.pnlLeft
            Else
                oldPNL = Me.pnlLeft
                oldEmptyPNL = Me.pnlRight
            End If
            Me.panelDock = oldPNL.Dock
            ' The emptied panel is tagged while the box is floated; the tag is cleared on fly-in.
            oldEmptyPNL.Tag = "DO NOT SAVE"

            pnlImageSide.Controls.Remove(Me.ugbImageControl)

            'raise the flyout event to get a new form 
            RaiseEvent SupplyGenericForm(Me.flyoutForm, Me.ugbImageControl)
            ' Closing the floated form is routed through HandleFlyoutClosing, so the user's close
            ' brings the box back instead.
            AddHandler Me.flyoutForm.FormClosing, AddressOf HandleFlyoutClosing


            'configure the new form
            If Me.CurrentCharge IsNot Nothing AndAlso Me.CurrentCharge.ParentCase IsNot Nothing Then
                Me.flyoutForm.Text = "Images " & Me.CurrentCharge.ParentCase.CaseNumber
            End If

            oldEmptyPNL.Visible = False
            Me.UltraSplitter2.Visible = False

            oldPNL.Dock = DockStyle.Fill
            Me.ugbImageControl.Dock = DockStyle.Fill
            ' A caller-given width and height are used only when both are positive; otherwise the
            ' box's previous size is used.
            If pwidth > 0 AndAlso pheight > 0 Then
                Me.flyoutForm.Width = pwidth
                Me.flyoutForm.Height = pheight
            Else
                Me.flyoutForm.Width = Me.sizeBeforeFlyout.Width
                Me.flyoutForm.Height = Me.sizeBeforeFlyout.Height
            End If
            Me.flyoutForm.Show()
            Me.flyoutForm.Size = Me.sizeBeforeFlyout

        Else
            Dim oldPNL As Panel = Nothing
            Dim oldEmptyPNL As Panel = Nothing
            ' chkLayout is read again rather than stored. The layout must be the same as at
            ' fly-out for the right panels to be shown and re-docked.
            If Me.chkLayout.Checked Then 'ImageOnLeft Then
                oldPNL = Me.pnlRight
                oldEmptyPNL = Me.pnlLeft
            Else
                oldPNL = Me.pnlLeft
                oldEmptyPNL = Me.pnlRight
            End If

            ' The closing handler is removed before the form is hidden and disposed, so nothing
            ' routes back to this method from a form that is being torn down.
            RemoveHandler Me.flyoutForm.FormClosing, AddressOf HandleFlyoutClosing
            Me.flyoutForm.Visible = False
            ' The box is removed from the form before Dispose so it survives and can be put back
            ' into pnlImageSide.
            Me.flyoutForm.Controls("pnlMain").Controls.Remove(Me.ugbImageControl)
            Me.flyoutForm.Dispose()
            Me.flyoutForm = Nothing
            oldEmptyPNL.Tag = Nothing

            Me.pnlImageSide.Controls.Add(Me.ugbImageControl)
            oldPNL.Dock = Me.panelDock
            Me.ugbImageControl.Dock = DockStyle.Fill
            Me.ugbImageControl.Size = Me.sizeBeforeFlyout
            Me.UltraSplitter2.Visible = True
            oldEmptyPNL.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Cancels a close of the floated form and brings the box back instead; Flyout_Flyin disposes
    ''' the form itself.
    ''' </summary>
    Private Sub HandleFlyoutClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If Me.flyoutForm Is Nothing Then
            Exit Sub
        End If
        e.Cancel = True
        Me.Flyout_Flyin()
    End Sub

    ''' <summary>
    ''' Public so the host can bring the image box back before it closes. This control also calls it
    ''' when it is disposed.
    ''' </summary>
    Public Sub EnsureNoFlyout()
        If Me.flyoutForm IsNot Nothing Then
            Me.Flyout_Flyin()
        End If
    End Sub

    Private Sub ucMuniSentencing_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        EnsureNoFlyout()
    End Sub

#End Region

#Region "Intended Replacement for _detail_PropertyChanged PropertyChanged"

    ''' <summary>
    ''' Writes an in-grid edit back to the charge for the three editable columns, converting the
    ''' cell value with the library conversion helpers. Edits in other columns change nothing on the
    ''' charge. Afterwards CurrentCharge is assigned to itself so the detail control reloads.
    ''' </summary>
    Private Sub fgCharges_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgCharges.AfterEdit
        If e.Row < Me.fgCharges.Rows.Fixed OrElse e.Row >= Me.fgCharges.Rows.Count Then
            Exit Sub
        End If
        Dim row As C1.Win.C1FlexGrid.Row = Me.fgCharges.Rows(e.Row)
        If row Is Nothing OrElse row.UserData Is Nothing Then
            Exit Sub
        End If
        Dim charge As cCaseCharge = TryCast(row.UserData, cCaseCharge)
        If charge Is Nothing Then
            Exit Sub
        End If
        ' only consider the changed column
        Select Case e.Col
            Case fgCol.SetBondAmount
                charge.SetBondAmount = FENRIZALib.Conversion.CDecFromObj(fgCharges.Rows(e.Row)(fgCol.SetBondAmount))
            Case fgCol.AmendedBondAmount
                charge.AmendedBondAmount = FENRIZALib.Conversion.CDecFromObj(fgCharges.Rows(e.Row)(fgCol.AmendedBondAmount))
            Case fgCol.ChargePoints
                charge.ChargePoints = FENRIZALib.Conversion.CIntFromObj(fgCharges.Rows(e.Row)(fgCol.ChargePoints))
        End Select
        Me.CurrentCharge = Me.CurrentCharge
    End Sub

#End Region

End Class
