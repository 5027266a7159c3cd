''' <summary>
''' The petitions (or motions, as the site names them) of a case: the list by date, each one's
''' date and type edited below it, and its attributes in their own dialog. Changes are stored at
''' once.
''' </summary>
Public Class ucPetitions

    Private _case As cCase
    ''' <summary>
    ''' Set while ShowSelected fills the date and type controls, so DetailChanged ignores the change
    ''' events this raises and saves nothing.
    ''' </summary>
    Private _loading As Boolean

    Public Sub New(ByVal pCase As cCase)
        InitializeComponent()
        cboPetitionType.DisplayMember = "Description"
        cboPetitionType.ValueMember = "Code"
        ' The combo is filled before CaseObject is set, because setting it runs LoadList and
        ' ShowSelected, which pick the type by its code.
        cboPetitionType.DataSource = CourtGlobal.Globals.Lookups.GetLookups("PetitionType").ToList
        CaseObject = pCase
    End Sub

    Public Property CaseObject As cCase
        Get
            Return _case
        End Get
        Set(value As cCase)
            _case = value
            LoadList()
        End Set
    End Property

    Private ReadOnly Property SelectedPetition As cCasePetition
        Get
            Return If(lvPetitions.SelectedItems.Count = 0, Nothing, CType(lvPetitions.SelectedItems(0).Tag, cCasePetition))
        End Get
    End Property

    Private Sub LoadList()
        lvPetitions.Items.Clear()
        If _case IsNot Nothing Then
            ' Deleted petitions are left out. The newest comes first, so it is the row selected
            ' below.
            For Each p As cCasePetition In _case.CasePetitions.Where(Function(x) Not x.IsDeleted).OrderByDescending(Function(x) x.PetitionDate)
                ' A petition with no date shows a blank date cell.
                lvPetitions.Items.Add(New ListViewItem({If(p.PetitionDate = Date.MinValue, "", p.PetitionDate.ToShortDateString), p.PetitionType}) With {.Tag = p})
            Next
        End If
        ' Selecting a row raises SelectedIndexChanged. The direct call still covers an empty list,
        ' where no selection event turns the detail controls off.
        If lvPetitions.Items.Count > 0 Then lvPetitions.Items(0).Selected = True
        ShowSelected()
    End Sub

    Private Sub ShowSelected()
        Dim p As cCasePetition = SelectedPetition
        _loading = True
        pnlDetail.Enabled = p IsNot Nothing
        btnAttributes.Enabled = p IsNot Nothing
        btnDelete.Enabled = p IsNot Nothing
        If p IsNot Nothing Then
            ' A petition with no date shows today in the picker, but nothing is saved until the
            ' clerk changes a value.
            dtpPetitionDate.Value = If(p.PetitionDate = Date.MinValue, Today, p.PetitionDate)
            cboPetitionType.SelectedValue = If(p.PetitionType, "")
        End If
        _loading = False
    End Sub

    Private Sub lvPetitions_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvPetitions.SelectedIndexChanged
        ShowSelected()
    End Sub

    Private Sub DetailChanged(sender As Object, e As EventArgs) Handles dtpPetitionDate.ValueChanged, cboPetitionType.SelectionChangeCommitted
        Dim p As cCasePetition = SelectedPetition
        If _loading OrElse p Is Nothing Then Exit Sub
        ' Either control's change writes both fields. Date drops the time part.
        p.PetitionDate = dtpPetitionDate.Value.Date
        p.PetitionType = Convert.ToString(cboPetitionType.SelectedValue)
        p.Save()
        ' The row is updated in place and not re-sorted. A changed date only moves the row at the
        ' next LoadList.
        lvPetitions.SelectedItems(0).SubItems(0).Text = p.PetitionDate.ToShortDateString
        lvPetitions.SelectedItems(0).SubItems(1).Text = p.PetitionType
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        If _case Is Nothing Then Exit Sub
        Dim p As cCasePetition = _case.CasePetitions.CreateNew()
        p.PetitionDate = Today
        ' Saved through the case's list, which files the new petition under the case.
        _case.CasePetitions.Save()
        LoadList()
        ' The new petition is the one shown for editing.
        For Each lItem As ListViewItem In lvPetitions.Items
            ' Matches by reference. Selecting the row raises SelectedIndexChanged, which shows the
            ' new petition.
            lItem.Selected = lItem.Tag Is p
        Next
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Dim p As cCasePetition = SelectedPetition
        If p Is Nothing Then Exit Sub
        If MessageBox.Show("Are you sure?", "Confirm Delete Petition", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        p.Delete()
        ' LoadList skips deleted petitions and selects the newest one left, or disables the detail
        ' when none remain.
        LoadList()
    End Sub

    Private Sub btnAttributes_Click(sender As Object, e As EventArgs) Handles btnAttributes.Click, lvPetitions.DoubleClick
        Dim p As cCasePetition = SelectedPetition
        If p Is Nothing Then Exit Sub
        ' Double-clicking the list also opens this dialog. Using disposes it once it closes.
        Using f As New frmPetitionAttributeSelection(p, _case)
            f.ShowDialog(Me)
        End Using
    End Sub

End Class
