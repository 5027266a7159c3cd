' Lists a case's rearrests in a flex grid and shows the selected one in a detail control docked in
' the lower panel. It opens in one of two modes: given a case, it fills the grid sorted by date
' and offers Add; given a single rearrest, it collapses the grid panel, hides Add and shows only
' that rearrest. Each grid row keeps its rearrest object in UserData, and RefreshRow copies that
' object's fields into the columns. Selecting a row assigns CurrentRearrest, which saves the
' rearrest shown before it and then switches the detail control.
Imports Infragistics.Win.UltraWinToolbars
Imports FENRIZA.Court.Business

<System.ComponentModel.ToolboxItem(False)> _
Public Class ucRearrests
    Inherits DradaNo.FENRIZAUserControl

#Region "Constructors"
    Public Sub New(ByVal pcase As cCase)
        Me.InitializeComponent()
        ' OpenMode is set before CaseObject because the CaseObject setter runs SetupDisplay, and
        ' LoadFG reads OpenMode to decide whether to fill the grid.
        Me.OpenMode = eOpenMode.Case
        Me.CaseObject = pcase
    End Sub

    Public Sub New(ByVal prearrest As cCaseRearrest)
        Me.InitializeComponent()
        Me.OpenMode = eOpenMode.CaseRearrest
        ' No case is assigned in this mode, so the grid stays empty; this assignment creates the
        ' detail control through RearrestControl.
        Me.CurrentRearrest = prearrest
    End Sub
#End Region
#Region "Fields"
    Private _openMode As eOpenMode = eOpenMode.Case
    Private _currentRearrest As cCaseRearrest = Nothing
    Private _case As cCase = Nothing
#End Region
#Region "Properties"
    Private WithEvents _ucRearrest As ucRearrestDetail = Nothing
    Private Property CaseObject() As cCase
        Get
            Return Me._case
        End Get
        Set(ByVal value As cCase)
            Me._case = value
            Me.SetupDisplay()
        End Set
    End Property

    ''' <summary>
    ''' Built on first access with Nothing passed in, filling pnlPanel2Base and brought in front of
    ''' the panel's other controls.
    ''' </summary>
    Private ReadOnly Property RearrestControl() As ucRearrestDetail
        Get
            If Me._ucRearrest Is Nothing Then
                Me._ucRearrest = New ucRearrestDetail(Nothing)
                Me._ucRearrest.Dock = DockStyle.Fill
                Me.pnlPanel2Base.Controls.Add(Me._ucRearrest)
                Me._ucRearrest.BringToFront()
            End If
            Return Me._ucRearrest
        End Get
    End Property

    Public Property CurrentRearrest() As cCaseRearrest
        Get
            Return Me._currentRearrest
        End Get
        Set(ByVal value As cCaseRearrest)
            ' The outgoing rearrest is saved on every assignment, even when the same object is
            ' assigned again; the detail control is only updated when the reference changes.
            If Not Me._currentRearrest Is Nothing Then Me._currentRearrest.Save()
            If Not Me._currentRearrest Is value Then
                Me._currentRearrest = value
                Me.RearrestControl.Rearrest = Me._currentRearrest
            End If
        End Set
    End Property

    Private Enum eOpenMode
        [Case]
        CaseRearrest
    End Enum

    Private Property OpenMode() As eOpenMode
        Get
            Return Me._openMode
        End Get
        Set(ByVal value As eOpenMode)
            Me._openMode = value
            If Me._openMode = eOpenMode.CaseRearrest Then
                Me.scMainHorizontal.Panel1Collapsed = True
                Me.utmMain.Tools.Item("Add").SharedProps.Visible = False
            Else
                Me.scMainHorizontal.Panel1Collapsed = False
                Me.utmMain.Tools.Item("Add").SharedProps.Visible = True
            End If
        End Set
    End Property
#End Region

    Private Sub SetupDisplay()
        If Me.BugOff() Then Exit Sub
        Me.LoadFG()
        ' Resetting to -1 makes the next selection a real change, so AfterRowColChange fires and
        ' assigns CurrentRearrest. With one fixed row and three rearrests, Count 4 is greater than
        ' Fixed 1, so row 1 is selected.
        Me.fg.Row = -1
        If Me.fg.Rows.Count > Me.fg.Rows.Fixed Then
            Me.fg.Row = Me.fg.Rows.Fixed
        End If
    End Sub

#Region "Grid"
    ''' <summary>
    ''' Every grid method checks this first, so none of them touches the grid while it is disposed
    ''' or being disposed.
    ''' </summary>
    Private Function BugOff() As Boolean
        Return Me.fg.IsDisposed OrElse Me.fg.Disposing
    End Function

    Private Function IndexOutOfRange(ByVal index As Integer) As Boolean
        If Me.BugOff() Then Return True
        ' Valid data rows run from Fixed to Count - 1; with Fixed 1 and Count 4 that is rows 1 to
        ' 3.
        Return (index < Me.fg.Rows.Fixed) OrElse (index > Me.fg.Rows.Count - 1)
    End Function

    Private Sub ClearFG()
        If Me.BugOff() Then Exit Sub
        ' UserData is cleared on all rows, fixed ones included, before the grid is cut back to its
        ' fixed rows.
        For i As Integer = 0 To Me.fg.Rows.Count - 1
            Me.fg.Rows(i).UserData = Nothing
        Next
        Me.fg.Rows.Count = Me.fg.Rows.Fixed
    End Sub

    ''' <summary>
    ''' Each value is used directly as a column index, so RearrestDate, RearrestReason and
    ''' RearrestAgencyID map to columns 0, 1 and 2.
    ''' </summary>
    Private Enum ecol
        RearrestDate
        RearrestReason
        RearrestAgencyID
    End Enum

    Private Sub LoadFG()
        If Me.BugOff() Then Exit Sub
        Me.ClearFG()
        If Me.OpenMode <> eOpenMode.CaseRearrest Then
            If Not Me.CaseObject Is Nothing Then
                Dim r As C1.Win.C1FlexGrid.Row = Nothing
                ' The case's collection is sorted in place, so grid order follows it from then on.
                Me.CaseObject.CaseRearrests.Sort("RearrestDate ASC")
                For i As Integer = 0 To Me.CaseObject.CaseRearrests.Count - 1
                    r = Me.fg.Rows.Add
                    r.UserData = Me.CaseObject.CaseRearrests.Items(i)
                    Me.RefreshRow(r.Index)
                Next
                r = Nothing
            End If
        End If
    End Sub

    Private Sub RefreshRow(ByVal index As Integer)
        If Me.IndexOutOfRange(index) Then Exit Sub
        Dim r As C1.Win.C1FlexGrid.Row = Me.fg.Rows(index)
        Dim rs As cCaseRearrest = TryCast(r.UserData, cCaseRearrest)
        If rs IsNot Nothing Then
            r(ecol.RearrestDate) = rs.RearrestDate
            r(ecol.RearrestReason) = rs.RearrestReasonDescription
            r(ecol.RearrestAgencyID) = rs.RearrestAgencyName
        Else
            r(ecol.RearrestDate) = String.Empty
            r(ecol.RearrestReason) = String.Empty
            r(ecol.RearrestAgencyID) = String.Empty
        End If
    End Sub
#End Region

#Region "Grid Events"
    Private Sub fg_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles fg.AfterRowColChange
        If Me.IndexOutOfRange(e.NewRange.r1) Then Exit Sub
' A row whose UserData is not a rearrest gives Nothing here, which clears the detail control.
Me.CurrentRearrest = TryCast(Me.fg.Rows(e.NewRange.r1).UserData, cCaseRearrest)
    End Sub
#End Region

#Region "Toolbar Events"
    Private Sub utmMain_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick
        Select Case e.Tool.Key
            Case "Add"
                Me.AddRearrest()
            Case "Delete"
                Me.DeleteRearrest()
        End Select
    End Sub

    Private Sub AddRearrest()
        If Me.BugOff() Then Exit Sub
        ' The new rearrest is saved at once with the database's current time and appended at the
        ' bottom of the grid, without re-sorting.
        Dim rs As cCaseRearrest = Me.CaseObject.CaseRearrests.CreateNew
        rs.CaseID = Me.CaseObject.ID
        rs.RearrestDate = CourtGlobal.DataLayer.DataBase.GetCurrentDateTime
        rs.Save()
        Dim r As C1.Win.C1FlexGrid.Row = Me.fg.Rows.Add
        r.UserData = rs
        Me.RefreshRow(r.Index)
        Me.fg.Row = -1
        Me.fg.Row = r.Index
    End Sub

    Private Sub DeleteRearrest()
        If Me.BugOff() Then Exit Sub
        If Me.CurrentRearrest Is Nothing Then
            MessageBox.Show("Please select a rearrest to delete!", "Cannot Perform Action", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show("Are you sure you wish to delete this rearrest?", "Confirm Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Dim rs As cCaseRearrest = Me.CurrentRearrest
            ' Clearing CurrentRearrest first saves the rearrest through the setter and removes it
            ' from the detail control before it is deleted.
            Me.CurrentRearrest = Nothing
            rs.RearrestCaseNumber = String.Empty
            rs.RearrestBookingNumber = String.Empty
            rs.RearrestOBTSNumber = String.Empty
            rs.Delete(True)
            rs.Dispose()
            Select Case Me.OpenMode
                Case eOpenMode.Case
                    ' With Fixed 1 and data rows 1 to 3, deleting row 2 leaves Count 3 > 2, so row
                    ' 2 (the next rearrest) is selected; deleting row 3 leaves Count 3, not > 3,
                    ' so row 1 is selected.
                    Dim i As Integer = Me.fg.Row
                    Me.fg.Rows.Remove(i)
                    Me.fg.Row = -1
                    If Me.fg.Rows.Count > i Then
                        Me.fg.Row = i
                    Else
                        If Me.fg.Rows.Count > Me.fg.Rows.Fixed Then
                            Me.fg.Row = Me.fg.Rows.Fixed
                        End If
                    End If
                Case Else
                    ' There is no grid row to remove here, so only the stored rearrest and the
                    ' reason lookup are cleared.
                    Me._currentRearrest = Nothing
                    Me.RearrestControl.luRearrestReason.SelectedIndex = -1
            End Select
        End If
    End Sub
#End Region

End Class
