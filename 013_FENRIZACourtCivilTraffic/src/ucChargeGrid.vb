' Backs a court charge-entry control with two modes: a single statute lookup bound to one case
' charge, or a grid of several charges. In single mode, changing the bound charge's
' InitialStatuteID runs StatuteChanged, which checks court-type rights, raises StatuteSelected,
' fills the description and fine labels, and rebinds the case-type combo. In multiple mode, each
' grid row holds a cCaseCharge in UserData, ordered by ProsecutorSequenceNumber. The toolstrip
' adds, deletes and reorders those charges, and every change reloads the grid from the Charges
' list. Multiple must be set before Load, because SetupMultiple only builds the grid editor when
' it is True.
Option Explicit On
Option Strict On

Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting
Imports FENRIZA.DradaNo
Imports CourtConstants

<System.ComponentModel.ToolboxItem(False)> _
Public Class ucChargeGrid
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

    ''' <summary>
    ''' The statute last reported by the bound charge or passed to SetStatute; BindCaseTypes and
    ''' SetCaseType read and write it.
    ''' </summary>
    Private _statute As cStatute = Nothing
    Private _caseCharge As New cCaseCharge(Nothing, Nothing)


#Region "Public Events"
    'NextStep and PreviousStep let a parent container move between steps (F7 / F8).
    'HilightSection tells the parent which section was entered so that it can highlight it.

    Public Shared Event NextStep(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Shared Event PreviousStep(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event StatuteSelected(ByVal sender As FENRIZA.Court.Business.cStatute, ByVal e As System.EventArgs)
    Public Shared Event HilightSection(ByVal sender As String, ByVal e As System.EventArgs)

#End Region
    ''' <summary>
    ''' Assigning through the CaseCharge setter, not only the field, is what subscribes
    ''' StatuteChanged to the initial charge.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        CaseCharge = _caseCharge

        AddHandler pttInitialStatuteCode.GotFocus, AddressOf txtStatute_GotFocus
        SetCaseTypeVisibility(False)
    End Sub

    ''' <summary>
    ''' The getter returns ClassObject, not _caseCharge; the setter keeps the two equal.
    ''' </summary>
    Public Property CaseCharge() As FENRIZA.Court.Business.cCaseCharge
        Get
            Return CType(ClassObject, FENRIZA.Court.Business.cCaseCharge)
        End Get
        Set(ByVal value As FENRIZA.Court.Business.cCaseCharge)
            _caseCharge = value
            ' Detaching from the outgoing object first means only the current charge can drive
            ' StatuteChanged; a replaced charge would otherwise keep raising it.
            If ClassObject IsNot Nothing Then
                RemoveHandler CType(ClassObject, cBaseCaseCharge).InitialStatuteIDChanged, AddressOf StatuteChanged
            End If
            ClassObject = value
            If ClassObject IsNot Nothing Then
                AddHandler CType(ClassObject, cBaseCaseCharge).InitialStatuteIDChanged, AddressOf StatuteChanged
            End If
            CaseCharge.BaseObjectReadOnly = True
        End Set
    End Property

    ''' <summary>
    ''' When the user declines to keep a statute they lack rights for, the statute is cleared and
    ''' the method exits before StatuteSelected is raised or the case types are rebound.
    ''' </summary>
    Private Sub StatuteChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        _statute = CaseCharge.InitialStatute
        ' Each test guards the next: a DefaultCourtTypeID of 0, or an ID missing from CourtTypes,
        ' skips the rights check entirely.
        If (Not _statute Is Nothing) _
        AndAlso (_statute.DefaultCourtTypeID > 0) _
        AndAlso (CourtGlobals.Globals.CourtTypes.Contains(_statute.DefaultCourtTypeID)) _
        AndAlso (Not CourtGlobals.Globals.LoggedInParty.Rights.CanAdd(CourtGlobals.Globals.CourtTypes(_statute.DefaultCourtTypeID).GetRightName)) Then
            If (MessageBox.Show("The selected statute has a default court type of " & _statute.DefaultCourtTypeCode & " and you do not have rights to create this type of case.  Keep this statute?", "Cannot Create Case With Selected Court Type", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No) Then
                ClearStatute()
                pttInitialStatuteCode.Focus()
                Exit Sub
            End If
        End If
        RaiseEvent StatuteSelected(_statute, EventArgs.Empty)

        If (Not _statute Is Nothing) Then
            otlInititalStatute.Text = _statute.StatuteShortDescription
            lblFineAmount.Text = Format(_statute.MinFineAmount, "$#,##0.00")
        Else
            otlInititalStatute.Text = String.Empty
            lblFineAmount.Text = String.Empty
        End If
        ' Runs on every accepted change, including a cleared statute, so the case-type combo
        ' always matches _statute.
        BindCaseTypes()
    End Sub

    ''' <summary>
    ''' Sets the statute without raising StatuteSelected or rebinding case types; only the fine
    ''' label is updated, and it is left unchanged when pstatute is Nothing.
    ''' </summary>
    Public Sub SetStatute(ByVal pstatute As FENRIZA.Court.Business.cStatute)
        _statute = pstatute
        If Not _statute Is Nothing Then
            lblFineAmount.Text = Format(_statute.MinFineAmount, "$#,##0.00")
        End If
    End Sub
    Public ReadOnly Property Statute() As FENRIZA.Court.Business.cStatute
        Get
            Return _statute
        End Get
    End Property


    Public Sub ClearStatute()
        _statute = Nothing
        ' A fresh charge goes through the CaseCharge setter so the handler moves off the old
        ' object and onto the new one.
        _caseCharge = New cCaseCharge(Nothing, Nothing)
        CaseCharge = _caseCharge
        pttInitialStatuteCode.Text = ""
        lblFineAmount.Text = ""
        otlInititalStatute.Text = ""
    End Sub

    Private Sub txtStatute_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Selecting all the text lets typing replace the current code instead of appending to it.
        pttInitialStatuteCode.SelectAll()
        RaiseEvent HilightSection("tblCitation.StatuteID", e)

    End Sub

    Private Sub txtStatute_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles pttInitialStatuteCode.KeyDown

        ' The following will allow using the meta-data keys to navigate the pages of charges
        ' Fx. F7 = Previous, F8 = Next

        If e.KeyData = Keys.F7 Then 'the F7 key will navigate to the previous base control
            ' Marking the key handled stops the text box from processing F7/F8 itself before the
            ' parent moves to another step.
            e.Handled = True
            RaiseEvent PreviousStep(sender, EventArgs.Empty)
        ElseIf e.KeyData = Keys.F8 Then 'the F8 key will navigate to the next base control
            e.Handled = True
            RaiseEvent NextStep(sender, EventArgs.Empty)
        End If
    End Sub

    Public Sub LoadFHPStatute(ByVal fhpid As Integer)
        Using fhp As FENRIZA.Court.Business.cFHP = bFHP.GetData(fhpid)
            ' The code is Section followed directly by SubSection, e.g. "12" and "A" give "12A";
            ' the Using block disposes the fetched record.
            pttInitialStatuteCode.Text = fhp.Section & fhp.SubSection
        End Using
    End Sub

    ''' <summary>
    ''' Disposes the single-mode charge, ignoring any error, and empties the multiple-mode list.
    ''' </summary>
    Private Sub ucChargeGrid_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        If Disposing AndAlso _caseCharge IsNot Nothing Then
            Try
                _caseCharge.Dispose()
            Catch ex As Exception

            End Try
        End If
        If _charges IsNot Nothing Then
            _charges.Clear()
            _charges = Nothing
        End If
    End Sub

    Private Sub ucChargeGrid_Load(sender As Object, e As EventArgs) Handles Me.Load
        pttInitialStatuteCode.Focus()
        ' SetupMultiple runs here, so Multiple has to be set before the control loads.
        SetupMultiple()
    End Sub
    Private Sub SetCaseTypeVisibility(visible As Boolean)
        lblCaseType.Visible = visible
        cboCaseType.Visible = visible

    End Sub
    ''' <summary>
    ''' Resets the combo and hides it, then shows it again only when the resolved court type has at
    ''' least one case type.
    ''' </summary>
    Private Sub BindCaseTypes()
        cboCaseType.DataSource = Nothing
        cboCaseType.Items.Clear()
        cboCaseType.Text = ""
        SetCaseTypeVisibility(False)
        Dim ctid As Integer = If(_statute Is Nothing, 0, _statute.DefaultCourtTypeID)
        'now locate a traffic court type if none assigned
        'unfortunate hard coding for now but has to be done when importing charges that have no citation type assigned
        Dim ct As cCourtType = CourtGlobals.Globals.CourtTypes.GetByCourtType("TR")
        ' Falls back to the "TR" court type when the statute has none, e.g. DefaultCourtTypeID 0
        ' and a TR type with ID 5 gives ctid 5; if TR is missing, ctid stays 0 and the combo stays
        ' hidden.
        ctid = If(ctid = 0 AndAlso (Not ct Is Nothing) AndAlso ct.CourtTypeID > 0, ct.CourtTypeID, ctid)
        ' Clears the statute's CaseTypeID before rebinding; when a case type is later selected,
        ' the combo's SelectedIndexChanged sets it again.
        SetCaseType(0)
        If ctid > 0 Then
            Dim courtType As New cCourtType(CourtDataLayer.DataBaseShared, CourtGlobals.Globals)
            courtType.Load(ctid)
            If courtType.CaseTypes.Count > 0 Then
                SetCaseTypeVisibility(True)
                cboCaseType.DisplayMember = "CaseTypeWithDescription"
                cboCaseType.ValueMember = "CaseTypeID"
                ' The list is filtered by the logged-in user's permissions and sorted by CaseType
                ' code before binding.
                Dim ctds As cCaseTypes = courtType.CaseTypesByPermissions
                ctds.Sort("CaseType")
                cboCaseType.DataSource = ctds
                ' When _statute is Nothing on the TR fallback path, reading DefaultCaseTypeID
                ' throws and the Catch leaves the selection as binding set it. Otherwise an
                ' unmatched default falls back to the first item.
                Try
                    cboCaseType.SelectedValue = _statute.DefaultCaseTypeID
                    cboCaseType.SelectedIndex = If(cboCaseType.SelectedIndex < 0, 0, cboCaseType.SelectedIndex)
                Catch
                    'do nothing
                End Try
            End If
        End If
    End Sub

    Private Sub cboCaseType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCaseType.SelectedIndexChanged
        If cboCaseType.SelectedIndex >= 0 Then
            SetCaseType(CInt(cboCaseType.SelectedValue))
        End If
    End Sub

    ''' <summary>
    ''' Errors while assigning the case type are swallowed, so a failed assignment leaves the
    ''' statute's value as it was.
    ''' </summary>
    Private Sub SetCaseType(caseTypeID As Integer)
        Try
            If _statute IsNot Nothing Then
                _statute.CaseTypeID = caseTypeID
            End If
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Only warns and never rejects the statute. The check is skipped when AllowedStatuteCourtTypes
    ''' is blank or the value is not a positive integer ID.
    ''' </summary>
    Private Sub pttInitialStatuteCode_ValueChanged(sender As Object, e As EventArgs) Handles pttInitialStatuteCode.ValueChanged
        Dim statuteID As Integer = 0
        If Not pttInitialStatuteCode.Value Is Nothing _
        AndAlso Integer.TryParse(pttInitialStatuteCode.Value.ToString, statuteID) _
        AndAlso statuteID > 0 _
        AndAlso CourtGlobals.Globals.Settings.AllowedStatuteCourtTypes.Trim.Length > 0 Then
            Dim statute As cStatute = CourtGlobals.Globals.Statutes.Item(statuteID)
            ' AllowedStatuteCourtTypes is a comma-separated list of court type codes, e.g. "TR,CV"
            ' with a statute code of "CR" shows the message; statutes with no default court type
            ' are never flagged.
            If statute.DefaultCourtTypeID > 0 _
            AndAlso Not CourtGlobals.Globals.Settings.AllowedStatuteCourtTypes.Split(",".ToCharArray, StringSplitOptions.RemoveEmptyEntries).Contains(statute.DefaultCourtTypeCode) Then
                MessageBox.Show("This statute does not belong to an accepted court type for citation entry.", "Statute Mismatch", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    'Usually use end user controls but have included the toolstrip here to avoid
    'another useless control
    Private WithEvents _multiCharge As cCaseCharge
    Private _multiple As Boolean = False
    ''' <summary>
    ''' Chooses which panel is on top; grid behaviour also needs SetupMultiple, which runs only at
    ''' Load.
    ''' </summary>
    Public Property Multiple As Boolean
        Get
            Return _multiple
        End Get
        Set(ByVal value As Boolean)
            _multiple = value
            If _multiple Then
                pnlPartyGrid.SendToBack()
                pnlMultiple.BringToFront()
            Else
                pnlMultiple.SendToBack()
                pnlPartyGrid.BringToFront()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Column indices in fg; column 0 shows the sequence number and column 1 the statute.
    ''' </summary>
    Private Enum fgcol
        Count = 0
        Statute = 1
    End Enum
    Private pttStatute As CourtControls.FENRIZAIndTranslatedTextBox = Nothing
    ''' <summary>
    ''' Builds a lookup text box over active statutes, matching case-insensitively, and installs it
    ''' as the cell editor for the statute column. Keyboard focus then starts on the grid instead of
    ''' the single-statute box.
    ''' </summary>
    Private Sub SetupMultiple()
        If Multiple Then
            pttStatute = New CourtControls.FENRIZAIndTranslatedTextBox
            With pttStatute
                .UseTextOnFlexGrid = False
                .FENRIZADisplayClassObject = CourtGlobals.Globals.Statutes
                .Name = "ttbInitialCaseCharge"
                .SetTranslationFromFieldDefaults("tblCaseCharge", "InitialStatuteID")
                If CourtGlobals.Globals.Settings.ShowChargeDescriptionInNewCase Then
                    .FENRIZALookupDisplayField = "UserDefinedCodeAndDescription"
                End If
                .ShowMessageBoxOnError = False
                .BorderStyle = System.Windows.Forms.BorderStyle.None
                .FENRIZAFilter.CaseInsensitive = True
                .FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.Equal
                .FENRIZAFilter.Field = "Active"
                .FENRIZAFilter.Value = "True"
                .Init()
            End With
            Dim style1 As C1.Win.C1FlexGrid.CellStyle = fg.Styles.Add("statute", fg.Styles.Normal)
            style1.Editor = pttStatute
            fg.Cols(fgcol.Statute).Style = style1

            ClearFG()

            pttInitialStatuteCode.TabStop = False
            fg.TabIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' True when the grid is gone or going, so every grid routine exits early instead of touching a
    ''' disposed control.
    ''' </summary>
    Private Function Bugoff() As Boolean
        Return (fg Is Nothing) OrElse fg.IsDisposed OrElse fg.Disposing
    End Function
    Private Function IndexOutOfRange(index As Integer) As Boolean
        ' Only non-fixed rows are valid, e.g. with 1 fixed row and Count 4, indices 1 to 3 pass.
        Return Bugoff() OrElse (index < fg.Rows.Fixed OrElse index >= fg.Rows.Count)
    End Function
    Private Sub ClearFG()
        If Bugoff() Then Exit Sub
        For Each xrow As C1.Win.C1FlexGrid.Row In fg.Rows
            ' Rows are dropped below; clearing UserData first releases the charge references they
            ' held.
            xrow.UserData = Nothing
        Next
        fg.Rows.Count = fg.Rows.Fixed
    End Sub

    Private _charges As List(Of cCaseCharge) = Nothing
    Public ReadOnly Property Charges As List(Of cCaseCharge)
        Get
            If _charges Is Nothing Then
                _charges = New List(Of cCaseCharge)
            End If
            Return _charges
        End Get
    End Property
    ''' <summary>
    ''' Copies only InitialStatuteID and ProsecutorSequenceNumber into new charges on the global
    ''' database; the objects passed in are not stored.
    ''' </summary>
    Public Sub SetCharges(plist As List(Of cCaseCharge))
        Charges.Clear()

        Dim ncharge As cCaseCharge = Nothing
        For Each charge In plist
            ncharge = New cCaseCharge(CourtGlobals.Globals.Database, CourtGlobals.Globals)
            ncharge.InitialStatuteID = charge.InitialStatuteID
            ncharge.ProsecutorSequenceNumber = charge.ProsecutorSequenceNumber
            Charges.Add(ncharge)
        Next
        LoadFG(True)
    End Sub

    Private Sub LoadFG(Optional doselect As Boolean = True)
        If Bugoff() Then Exit Sub

        ClearFG()
        Dim xrow As C1.Win.C1FlexGrid.Row = Nothing
        ' Rows are added in ascending ProsecutorSequenceNumber order, so grid position follows
        ' sequence number rather than list order.
        For Each charge As cCaseCharge In Charges.OrderBy(Function(x) x.ProsecutorSequenceNumber).ToList
            xrow = fg.Rows.Add
            xrow.UserData = charge
            RefreshRow(xrow.Index)
        Next
        If doselect Then
            ' Setting -1 first makes the next assignment a real selection change, so fg_SelChange
            ' rebinds _multiCharge even if the first row was already current.
            fg.Row = -1
            If fg.Rows.Count > fg.Rows.Fixed Then
                fg.Row = fg.Rows.Fixed
            End If
            fg.Focus()
        End If
    End Sub
    Private Sub RefreshRow(index As Integer)
        If IndexOutOfRange(index) Then Exit Sub
        Dim xrow As C1.Win.C1FlexGrid.Row = fg.Rows(index)
        If xrow Is Nothing Then Exit Sub
        Dim charge As cCaseCharge = TryCast(xrow.UserData, cCaseCharge)
        If charge Is Nothing Then Exit Sub
        xrow(fgcol.Count) = charge.ProsecutorSequenceNumber
        ' A statute ID of 0 or less shows as an empty cell rather than loading a statute.
        xrow(fgcol.Statute) = If(charge.InitialStatuteID > 0, charge.InitialStatute.UserDefinedCodeAndDescription, "")
    End Sub

    ''' <summary>
    ''' The new charge has no database or globals, unlike those built by SetCharges, and is marked
    ''' read-only like the single-mode charge.
    ''' </summary>
    Private Sub AddCharge()
        'will add a case charge for the user to add feedback on
        Dim ncharge As New cCaseCharge(Nothing, Nothing)
        ncharge.InitialSequenceNumber = GetNextsequenceNumber()
        ncharge.ProsecutorSequenceNumber = ncharge.InitialSequenceNumber
        ncharge.BaseObjectReadOnly = True
        Charges.Add(ncharge)
        LoadFG(False)
        fg.Row = -1
        ' The new charge has the highest sequence number, so after the sorted reload it is the
        ' last row.
        fg.Row = fg.Rows.Count - 1
    End Sub

    ''' <summary>
    ''' Returns one more than the highest ProsecutorSequenceNumber, e.g. 1, 2, 3 gives 4; an empty
    ''' list gives 1.
    ''' </summary>
    Private Function GetNextsequenceNumber() As Integer
        Dim highestOrder As Integer = 1
        Dim charge As cCaseCharge = Charges.OrderByDescending(Function(x) x.ProsecutorSequenceNumber).FirstOrDefault
        If charge IsNot Nothing Then
            highestOrder += charge.ProsecutorSequenceNumber
        End If

        Return highestOrder
    End Function

    ''' <summary>
    ''' _multiCharge is the charge of the selected row, so only changes to that charge's statute or
    ''' sequence redraw its row.
    ''' </summary>
    Private Sub _multiCharge_PropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Handles _multiCharge.PropertyChanged
        If IndexOutOfRange(fg.Row) Then Exit Sub

        Select Case e.PropertyName
            Case "InitialStatuteID", "ProsecutorSequenceNumber"
                RefreshRow(fg.Row)
            Case Else
                'do nothing
        End Select
    End Sub
    Private Sub fg_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.AfterEdit
        If IndexOutOfRange(e.Row) Then Exit Sub

        Dim xrow As C1.Win.C1FlexGrid.Row = fg.Rows(e.Row)
        If xrow Is Nothing Then Exit Sub

        If e.Col = fgcol.Statute Then
            Dim charge As cCaseCharge = TryCast(xrow.UserData, cCaseCharge)
            If Not charge Is Nothing Then
                charge.InitialStatuteID = FENRIZALib.Conversion.CIntFromObj(pttStatute.Value)
                ' Only the charge with sequence 1 raises StatuteSelected, so listeners follow the
                ' lead charge's statute.
                If charge.ProsecutorSequenceNumber = 1 Then
                    RaiseEvent StatuteSelected(charge.InitialStatute, EventArgs.Empty)
                End If
            End If
            RefreshRow(xrow.Index)
        End If

    End Sub

    ''' <summary>
    ''' Tracks the selected row's charge so its PropertyChanged events reach
    ''' _multiCharge_PropertyChanged; a row without a charge sets it to Nothing.
    ''' </summary>
    Private Sub fg_SelChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles fg.SelChange
        If IndexOutOfRange(fg.Row) Then Exit Sub

        Dim xrow As C1.Win.C1FlexGrid.Row = fg.Rows(fg.Row)
        If xrow Is Nothing Then Exit Sub
        Dim charge As cCaseCharge = TryCast(xrow.UserData, cCaseCharge)
        _multiCharge = charge
    End Sub
    Private Sub DeleteCharge()
        If IndexOutOfRange(fg.Row) Then Exit Sub
        Dim xrow As C1.Win.C1FlexGrid.Row = fg.Rows(fg.Row)
        If xrow Is Nothing Then Exit Sub
        Dim charge As cCaseCharge = TryCast(xrow.UserData, cCaseCharge)
        If charge Is Nothing Then Exit Sub
        ' Removed from the list before disposal, and the other charges keep their numbers, e.g.
        ' deleting 2 from 1, 2, 3 leaves 1 and 3.
        Charges.Remove(charge)
        charge.Dispose()
        charge = Nothing
        LoadFG(True)
    End Sub
    Private Sub MoveChargeUp()
        If IndexOutOfRange(fg.Row) Then Exit Sub
        Dim xrow As C1.Win.C1FlexGrid.Row = fg.Rows(fg.Row)
        If xrow Is Nothing Then Exit Sub
        Dim charge As cCaseCharge = TryCast(xrow.UserData, cCaseCharge)
        If charge Is Nothing Then Exit Sub
        Dim nextseq As Integer = charge.ProsecutorSequenceNumber
        ' Only swaps with a charge numbered exactly one lower, e.g. 3 swaps with 2; if no such
        ' charge exists, the method exits with no change.
        Dim prevcharge As cCaseCharge = Charges.Where(Function(x) x.ProsecutorSequenceNumber = (charge.ProsecutorSequenceNumber - 1)).FirstOrDefault
        If prevcharge Is Nothing Then Exit Sub
        Dim prevseq As Integer = prevcharge.ProsecutorSequenceNumber
        charge.ProsecutorSequenceNumber = prevseq
        prevcharge.ProsecutorSequenceNumber = nextseq
        LoadFG(False)
        ' After the swap, the sorted reload puts this charge one row higher, so the selection
        ' follows it.
        fg.Row = xrow.Index - 1

    End Sub
    Private Sub MoveChargeDown()
        If IndexOutOfRange(fg.Row) Then Exit Sub
        Dim xrow As C1.Win.C1FlexGrid.Row = fg.Rows(fg.Row)
        If xrow Is Nothing Then Exit Sub
        Dim charge As cCaseCharge = TryCast(xrow.UserData, cCaseCharge)
        If charge Is Nothing Then Exit Sub
        Dim prevseq As Integer = charge.ProsecutorSequenceNumber
        ' Mirror of MoveChargeUp: swaps with the charge numbered exactly one higher, if there is
        ' one.
        Dim nextcharge As cCaseCharge = Charges.Where(Function(x) x.ProsecutorSequenceNumber = (charge.ProsecutorSequenceNumber + 1)).FirstOrDefault
        If nextcharge Is Nothing Then Exit Sub
        Dim nextseq As Integer = nextcharge.ProsecutorSequenceNumber
        charge.ProsecutorSequenceNumber = nextseq
        nextcharge.ProsecutorSequenceNumber = prevseq
        LoadFG(False)
        fg.Row = xrow.Index + 1
    End Sub

    ''' <summary>
    ''' Dispatches on the clicked button's Name, so each button name must stay distinct.
    ''' </summary>
    Private Sub utmMultiple_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles utmMultiple.ItemClicked
        Dim name As String = e.ClickedItem.Name
        If name = btnAdd.Name Then
            AddCharge()
        ElseIf name = btnDelete.Name Then
            DeleteCharge()
        ElseIf name = btnUp.Name Then
            MoveChargeUp()
        ElseIf name = btnDown.Name Then
            MoveChargeDown()
        End If

    End Sub
    Private Sub fg_StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fg.StartEdit
        If IndexOutOfRange(e.Row) Then Exit Sub

        If e.Col = fgcol.Statute Then
            'need to set the current value in the control
            Dim xrow As C1.Win.C1FlexGrid.Row = fg.Rows(fg.Row)
            If Not xrow Is Nothing Then
                Dim charge As cCaseCharge = TryCast(xrow.UserData, cCaseCharge)
                If Not charge Is Nothing Then
                    ' Loads the row's current statute ID into the shared editor, so editing starts
                    ' from the existing value rather than from the last row edited.
                    pttStatute.Value = charge.InitialStatuteID
                End If
            End If

        End If
    End Sub
    ''' <summary>
    ''' False when any charge lacks a positive statute ID; an empty list returns True.
    ''' </summary>
    Public Function AllChargesOK() As Boolean
        For Each charge In Charges
            If charge.InitialStatuteID <= 0 Then Return False
        Next
        Return True
    End Function

End Class
