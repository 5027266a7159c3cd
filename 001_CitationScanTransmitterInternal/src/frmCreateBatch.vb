' Lets the user choose an agency, county branch and officer for a new citation batch, plus
' e-citation and check-digit options, and exposes those choices through read-only properties. The
' constructor fills three flex grids from the business lookups and collapses the splitter panels
' that settings hide. CheckNumberOfSelections then auto-selects any grid holding exactly one data
' row, collapses its panel, and sets DialogResult OK and calls Close when every panel is
' collapsed. The row-change handlers map the current row to the object stored in its UserData, and
' OK returns a result only after ValidateChoices passes.
Imports C1.Win.C1FlexGrid
Imports CitationScanTransmitter.Core
Imports CitationScanTransmitterInternal.Business
Imports FENRIZA.Court.Business.CSTGlobal

Public Class frmCreateBatch

    ''' <summary>
    ''' True while SetupDisplay fills the grids, so the AfterRowColChange handlers ignore row moves
    ''' made during loading and don't record selections mid-load.
    ''' </summary>
    Private mbLoading As Boolean = False

    Private _SelectedAgency As cParty = Nothing
    Private _SelectedBranch As cCountyBranch = Nothing
    Private _SelectedOfficer As cParty = Nothing
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        'setup the dock at the top for the drop downs
        SetupDisplay()

    End Sub

    Public ReadOnly Property SelectedAgency As cParty
        Get
            Return _SelectedAgency
        End Get
    End Property

    Public ReadOnly Property SelectedOfficer As cParty
        Get
            Return _SelectedOfficer
        End Get
    End Property

    Public ReadOnly Property SelectedBranch As cCountyBranch
        Get
            Return _SelectedBranch
        End Get
    End Property

    ''' <summary>
    ''' Read straight from the checkbox, so the value reflects the dialog state at the moment the
    ''' caller asks.
    ''' </summary>
    Public ReadOnly Property ECitation As Boolean
        Get
            Return chkECitation.Checked
        End Get
    End Property

    ''' <summary>
    ''' When settings hide this checkbox, the Load handler has already set it from the configured
    ''' value, so callers still get a meaningful answer.
    ''' </summary>
    Public ReadOnly Property IgnoreCheckDigit As Boolean
        Get
            Return chkIgnoreCheckDigit.Checked
        End Get
    End Property

    Private Sub SetupDisplay()

        Dim oAgents As cPartys
        Dim oOfficers As cPartys
        Dim oBranches As cCountyBranches

        Try

            ' Every panel is first forced open, and each settings branch below then collapses only
            ' what it hides.
            mbLoading = True

            spMainHorizontal.Panel1Collapsed = False
            spMainHorizontal.Panel2Collapsed = False
            splitTopAgyAndOff.Panel1Collapsed = False
            splitTopAgyAndOff.Panel2Collapsed = False

            If Globals.Settings.CSTHideAgency Then
                splitTopAgyAndOff.Panel1Collapsed = True
            Else
                oAgents = bParty.GetAgents()

                ' Trims the grid back to its first row, which CheckNumberOfSelections treats as
                ' Rows.Fixed, before appending one row per agent with the party object in
                ' UserData.
                fgAgency.Rows.Count = 1
                For Each oParty As cParty In oAgents
                    Dim oRow As Row = fgAgency.Rows.Add
                    oRow.UserData = oParty
                    oRow(1) = oParty.PartyCode.ToUpper
                    oRow(2) = oParty.DisplayName.ToUpper
                Next
                oAgents = Nothing

                splitTopAgyAndOff.Panel1Collapsed = False

            End If

            If Globals.Settings.CSTSelectOfficer Then
                oOfficers = bParty.GetOfficers()

                fgOfficer.Rows.Count = 1
                ' Officers are sorted by display name, while agents and branches keep the order
                ' returned by their lookups.
                For Each oParty As cParty In oOfficers.OrderBy(Function(t) t.DisplayName)
                    Dim oRow As Row = fgOfficer.Rows.Add
                    oRow.UserData = oParty
                    oRow(1) = oParty.BadgeNumber.ToUpper
                    oRow(2) = oParty.DisplayName.ToUpper
                Next
                oOfficers = Nothing

                splitTopAgyAndOff.Panel2Collapsed = False
            Else
                If Globals.Settings.CSTHideAgency Then
                    spMainHorizontal.Panel1Collapsed = True
                Else
                    splitTopAgyAndOff.Panel2Collapsed = True
                End If
            End If

            If Globals.Settings.CSTHideBranch Then
                'hide everything lastly hide the branch because it is included in the other checks
                spMainHorizontal.Panel2Collapsed = True
            Else
                oBranches = bCountyBranch.GetCountyBranches()

                'now build out the grids
                fgBranch.Rows.Count = 1
                For Each oBranch As cCountyBranch In oBranches
                    Dim oRow As Row = fgBranch.Rows.Add
                    oRow.UserData = oBranch
                    oRow(1) = oBranch.CountyBranchCode.ToUpper
                    oRow(2) = oBranch.CountyBranchDescription.ToUpper
                Next
                oBranches = Nothing

                spMainHorizontal.Panel2Collapsed = False
            End If

            ' Cleared before CheckNumberOfSelections so its automatic row selections reach the
            ' handlers and fill the Selected fields.
            mbLoading = False

            Me.CheckNumberOfSelections()

        Finally
            ' Repeated in Finally so a failing lookup can't leave the handlers permanently
            ' disabled.
            mbLoading = False
        End Try

    End Sub

    ''' <summary>
    ''' Decides per grid from its row count. For example, with Rows.Fixed = 1, a branch grid with
    ''' Count = 2 holds one branch, which is selected and its panel collapsed. Count = 1 holds none,
    ''' so the panel is simply collapsed. Any larger count clears the selection so the user must
    ''' pick.
    ''' </summary>
    Private Sub CheckNumberOfSelections()

        If Globals.Settings.CSTHideBranch = False Then
            If fgBranch.Rows.Count = fgBranch.Rows.Fixed + 1 Then
                ' Setting -1 first forces a real row change, so AfterRowColChange fires even if
                ' the grid was already on that row.
                fgBranch.Row = -1
                fgBranch.Row = fgBranch.Rows.Fixed
                spMainHorizontal.Panel2Collapsed = True
            ElseIf fgBranch.Rows.Count = fgBranch.Rows.Fixed Then
                fgBranch.Row = -1
                spMainHorizontal.Panel2Collapsed = True
            Else
                fgBranch.Row = -1
            End If
        Else
            spMainHorizontal.Panel2Collapsed = True
        End If

        If Globals.Settings.CSTHideAgency = False Then
            If fgAgency.Rows.Count = fgAgency.Rows.Fixed + 1 Then
                fgAgency.Row = -1
                fgAgency.Row = fgAgency.Rows.Fixed
                ' With the officer grid still shown, only the agency half collapses; otherwise the
                ' whole top half can go.
                If Globals.Settings.CSTSelectOfficer Then
                    splitTopAgyAndOff.Panel1Collapsed = True
                Else
                    spMainHorizontal.Panel1Collapsed = True
                End If
            Else
                fgAgency.Row = -1
            End If
        Else
            ' A hidden agency is never reported, so ValidateChoices skips it and callers see
            ' Nothing.
            _SelectedAgency = Nothing
        End If

        If Globals.Settings.CSTSelectOfficer Then
            If fgOfficer.Rows.Count = fgOfficer.Rows.Fixed + 1 Then
                fgOfficer.Row = -1
                fgOfficer.Row = fgOfficer.Rows.Fixed
            Else
                fgOfficer.Row = -1
            End If
        Else
            _SelectedOfficer = Nothing
        End If


        ' When these three panels are collapsed there is nothing left to choose, so the dialog
        ' completes with OK on its own.
        If spMainHorizontal.Panel2Collapsed = True AndAlso splitTopAgyAndOff.Panel1Collapsed = True AndAlso splitTopAgyAndOff.Panel2Collapsed = True Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub


    ''' <summary>
    ''' Row -1 means no selection. Otherwise the new row's UserData is read, and a row whose
    ''' UserData isn't a cCountyBranch counts as no selection. The agency and officer handlers below
    ''' follow the same pattern.
    ''' </summary>
    Private Sub fgBranch_AfterRowColChange(sender As Object, e As RangeEventArgs) Handles fgBranch.AfterRowColChange
        If fgBranch.IsDisposed = True OrElse fgBranch.Disposing = True OrElse mbLoading = True Then Return

        If fgBranch.Row = -1 Then
            _SelectedBranch = Nothing
            lblBranch.Text = "none selected"
        Else
            Dim oBranch As cCountyBranch = TryCast(fgBranch.Rows(e.NewRange.r1).UserData, cCountyBranch)
            If oBranch IsNot Nothing Then
                lblBranch.Text = oBranch.CountyBranchDisplay()
                _SelectedBranch = oBranch
            Else
                lblBranch.Text = "none selected"
                _SelectedBranch = Nothing
            End If
            oBranch = Nothing
        End If
    End Sub

    Private Sub fgAgency_AfterRowColChange(sender As Object, e As RangeEventArgs) Handles fgAgency.AfterRowColChange
        If fgAgency.IsDisposed = True OrElse fgAgency.Disposing = True OrElse mbLoading = True Then Return

        If fgAgency.Row = -1 Then
            _SelectedAgency = Nothing
            lblAgency.Text = "none selected"
        Else
            ' e.NewRange.r1 is the row just moved to; the matching party becomes the selection
            ' shown in the label.
            Dim oAgency As cParty = TryCast(fgAgency.Rows(e.NewRange.r1).UserData, cParty)
            If oAgency IsNot Nothing Then
                lblAgency.Text = oAgency.DisplayName
                _SelectedAgency = oAgency
            Else
                lblAgency.Text = "none selected"
                _SelectedAgency = Nothing
            End If
            oAgency = Nothing
        End If
    End Sub
    Private Sub fgOfficer_AfterRowColChange(sender As Object, e As RangeEventArgs) Handles fgOfficer.AfterRowColChange
        If fgOfficer.IsDisposed = True OrElse fgOfficer.Disposing = True OrElse mbLoading = True Then Return

        If fgOfficer.Row = -1 Then
            _SelectedOfficer = Nothing
            lblOfficer.Text = "none selected"
        Else
            Dim oOfficer As cParty = TryCast(fgOfficer.Rows(e.NewRange.r1).UserData, cParty)
            If oOfficer IsNot Nothing Then
                lblOfficer.Text = oOfficer.DisplayName
                _SelectedOfficer = oOfficer
            Else
                lblOfficer.Text = "none selected"
                _SelectedOfficer = Nothing
            End If
            oOfficer = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Drops the business objects held in each row's UserData when the form closes; the disposal
    ''' check on the agency grid guards all three loops.
    ''' </summary>
    Private Sub frmCreateBatch_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' remove all userdata references
        If fgAgency.IsDisposed = False AndAlso fgAgency.Disposing = False Then
            For i As Integer = 0 To fgAgency.Rows.Count - 1
                fgAgency.Rows(i).UserData = Nothing
            Next
            For i As Integer = 0 To fgBranch.Rows.Count - 1
                fgBranch.Rows(i).UserData = Nothing
            Next
            For i As Integer = 0 To fgOfficer.Rows.Count - 1
                fgOfficer.Rows(i).UserData = Nothing
            Next
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' DialogResult is set only when validation passes, so a failed check leaves the dialog open.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Me.ValidateChoices = True Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' Adds one line for each required selection that is missing, and settings decide what is
    ''' required. For example, with the agency hidden and officer selection off, only the branch is
    ''' checked. The result is True only when nothing was appended.
    ''' </summary>
    Private Function ValidateChoices() As Boolean

        Dim sSb As New System.Text.StringBuilder

        If Me.SelectedAgency Is Nothing AndAlso Globals.Settings.CSTHideAgency = False Then
            sSb.AppendLine("There is no agency selected.")
        End If
        If Me.SelectedBranch Is Nothing AndAlso Globals.Settings.CSTHideBranch = False Then
            sSb.AppendLine("There is no branch selected.")
        End If
        If Me.SelectedOfficer Is Nothing AndAlso Globals.Settings.CSTSelectOfficer = True Then
            sSb.AppendLine("There is no officer selected.")
        End If

        If sSb.Length > 0 Then
            MessageBox.Show(sSb.ToString, "Missing Data", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        Return sSb.Length = 0

    End Function

    Private Sub frmCreateBatch_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Unchecking before hiding means the hidden validate option always reads as off.
        If Globals.Settings.CSTSkipValidateCitationNumber Then
            Me.chkValidate.Checked = False
            Me.chkValidate.Visible = False
        End If

        ' When the check-digit option isn't displayed, its value comes from settings instead of
        ' the user.
        If Not Globals.Settings.CSTDisplayIgnoreCheckDigit Then
            Me.chkIgnoreCheckDigit.Checked = Globals.Settings.CSTIgnoreCheckDigitValue
            Me.chkIgnoreCheckDigit.Visible = False
        End If

        ' Labels are hidden to match the grids SetupDisplay collapsed for the same settings.
        If Globals.Settings.CSTHideBranch Then
            lblBranch.Visible = False
            lblselectecdbranchlabel.Visible = False
        End If

        If Globals.Settings.CSTHideAgency Then
            lblAgency.Visible = False
            lblselectedagencylabel.Visible = False
        End If

        If Globals.Settings.CSTSelectOfficer = False Then
            lblOfficer.Visible = False
            lblSelectOfficerLabel.Visible = False
        End If
    End Sub
End Class
