' A picker dialog that lets the user choose an agency, an officer or a county branch from one
' grid. The constructor takes the pick type and fills the grid once, either from branch data or
' from party data, and every data row keeps its source object in UserData. A selection change
' copies that object into the field that matches the pick type. The OK button closes with
' DialogResult.OK only when that field is set, and callers then read SelectedParty or
' SelectedBranch.
Imports CitationScanTransmitter.Core
Imports C1.Win.C1FlexGrid

Public Class frmSelectAgent

    Public Enum PickType
        Agency
        Officer
        Branch
    End Enum

    Private _selectedParty As cParty = Nothing
    Private _selectedBranch As cCountyBranch = Nothing
    ''' <summary>
    ''' The Agency default is always replaced by the constructor argument.
    ''' </summary>
    Private _pickType As PickType = PickType.Agency

    Public Sub New(ByVal pickType As PickType)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' This has to be assigned before SetupDisplay runs, because every setup step branches on
        ' the pick type.
        Me._pickType = pickType
        ' Add any initialization after the InitializeComponent() call.
        SetupDisplay()
    End Sub

    Public ReadOnly Property SelectedParty() As cParty
        Get
            Return _selectedParty
        End Get
    End Property

    Public ReadOnly Property SelectedBranch() As cCountyBranch
        Get
            Return _selectedBranch
        End Get
    End Property

    Private Sub SetupDisplay()
        If _pickType = PickType.Branch Then
            SetupBranchGrid()
        Else
            SetupPartyBasedGrid()
        End If
    End Sub

    Private Sub SetupBranchGrid()
        Dim cBranches As cCountyBranches
        cBranches = Business.bCountyBranch.GetCountyBranches()
        ' Branches are ordered by description here, so rows appear in that order. The grid itself
        ' is not sorted.
        Dim bList As cCountyBranch() = cBranches.OrderBy(Function(t) t.CountyBranchDescription).ToArray()

        With Me.fgParty
            ' Setting the count to 1 keeps only the header row (row 0) and drops any earlier data
            ' rows before the new rows are added.
            .Rows.Count = 1

            Me.Text = "Select Branch"

            .Rows(0)(1) = "Code"

            .Rows(0)(2) = "Description"

            ' Column 0 holds the numeric ID, which is filled in but not shown.
            .Cols(0).Visible = False

            For Each branch As cCountyBranch In bList

                Dim r As Row = .Rows.Add()
                ' The row carries the branch object itself, so the selection handler can recover
                ' it without a lookup by ID.
                r.UserData = branch

                r(0) = branch.CountyBranchID.ToString(Globalization.CultureInfo.CurrentCulture)
                r(1) = branch.CountyBranchCode
                r(2) = branch.CountyBranchDescription.ToUpper()

            Next
        End With
    End Sub

    Private Sub SetupPartyBasedGrid()
        Dim ps As cPartys = Nothing
        If _pickType = PickType.Officer Then
            ps = Business.bParty.GetOfficers()
            ' Only officers are sorted, ascending by DisplayName using the string comparison
            ' operators. Agents keep the order GetAgents returns.
            ps.Sort(Function(x As cParty, y As cParty)
                        If x.DisplayName < y.DisplayName Then
                            Return -1
                        ElseIf x.DisplayName > y.DisplayName Then
                            Return 1
                        Else
                            Return 0
                        End If
                    End Function)
        Else
            ps = Business.bParty.GetAgents()
        End If

        With Me.fgParty
            .Rows.Count = 1

            ' For officers the ID column is hidden. For agencies column 0 stays visible.
            If _pickType = PickType.Officer Then
                Me.Text = "Select Officer"
                .Rows(0)(1) = "Badge #"
                .Cols(0).Visible = False
            Else
                Me.Text = "Select Agency"
                .Rows(0)(1) = "Party Code"
            End If

            For Each p As cParty In ps
                Dim r As Row = .Rows.Add()
                r.UserData = p

                r(0) = p.PartyID.ToString(Globalization.CultureInfo.CurrentCulture)
                If _pickType = PickType.Officer Then
                    r(1) = p.BadgeNumber
                Else
                    r(1) = p.PartyCode.ToUpper()
                End If
                r(2) = p.DisplayName.ToUpper()
            Next
        End With

        ps = Nothing
    End Sub

    Private Sub frmSelectAgent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This clears the wait cursor for the whole application once the dialog has loaded.
        System.Windows.Forms.Application.UseWaitCursor = False
    End Sub

    Private Sub cg_AfterSelChange(ByVal sender As Object, ByVal e As RangeEventArgs) Handles fgParty.AfterSelChange
        ' Row 0 is the header, so it never becomes a selection. A header click leaves the previous
        ' selection in place.
        If e.NewRange.r1 > 0 Then
            If _pickType = PickType.Branch Then
                _selectedBranch = CType(Me.fgParty.Rows(e.NewRange.r1).UserData, cCountyBranch)
            Else
                _selectedParty = CType(Me.fgParty.Rows(e.NewRange.r1).UserData, cParty)
            End If
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Branch picks check the branch field and the other picks check the party field. When the
        ' matching field is empty, the dialog stays open and a message names the kind of item
        ' still needed.
        If _pickType = PickType.Branch AndAlso Not SelectedBranch Is Nothing Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        ElseIf _pickType <> PickType.Branch AndAlso Not SelectedParty Is Nothing Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        ElseIf _pickType = PickType.Officer Then
            MessageBox.Show("Please select an officer or click cancel.", "Select an officer", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf _pickType = PickType.Agency Then
            MessageBox.Show("Please select an agency or click cancel.", "Select an agency", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            MessageBox.Show("Please select a branch or click cancel.", "Select a branch", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
End Class
