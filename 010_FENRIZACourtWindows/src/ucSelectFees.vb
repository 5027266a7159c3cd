' Lists case fees in a grid as checkable rows and reports the IDs of the ticked ones. Assigning
' the fee collection styles the check and text columns, then rebuilds the rows, each holding its
' fee's ID in UserData. SelectedFees reads the ticks back, and the select-all box sets every row's
' tick at once.
Imports FENRIZA.Court.Business
Imports FENRIZALib.Conversion

Public Class ucSelectFees
    Private _caseFees As cCaseFees = Nothing

    Public Sub New(ByVal pcaseFees As cCaseFees)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Going through the property setter makes the grid get styled and filled during
        ' construction.
        CaseFees = pcaseFees
    End Sub

    Private Property CaseFees() As cCaseFees
        Get
            Return _caseFees
        End Get
        Set(ByVal value As cCaseFees)
            _caseFees = value
            SetupDisplay()
        End Set
    End Property

    Public ReadOnly Property SelectedFees() As List(Of Integer)
        Get
            Dim l As New List(Of Integer)
            For Each row As C1.Win.C1FlexGrid.Row In fg.Rows
                ' Only rows added by LoadFG carry an ID, so fixed header rows are skipped here.
                If row.UserData IsNot Nothing Then
                    If CBoolFromObj(row("Select")) Then l.Add(CIntFromObj(row.UserData))
                End If
            Next
            Return l
        End Get
    End Property

    Private Sub SetupDisplay()
        Dim cs As C1.Win.C1FlexGrid.CellStyle

        cs = fg.Styles.Add("noborderboolean", "Normal")
        cs.BackColor = System.Drawing.Color.AliceBlue
        With cs
            .Border.Width = 0
            .Border.Color = System.Drawing.Color.Transparent
            .DataType = GetType(System.Boolean)
            .ImageAlign = C1.Win.C1FlexGrid.ImageAlignEnum.CenterCenter
        End With
        fg.Cols(0).Style = cs

        cs = fg.Styles.Add("noborderstring", "Normal")
        cs.BackColor = System.Drawing.Color.AliceBlue
        With cs
            .Border.Width = 0
            .Border.Color = System.Drawing.Color.Transparent
            .DataType = GetType(System.String)
        End With
        fg.Cols(1).Style = cs

        LoadFG()
    End Sub

    Private Sub LoadFG()
        ' Dropping back to the fixed rows clears earlier fee rows, so a reload never duplicates
        ' them.
        fg.Rows.Count = fg.Rows.Fixed

        If CaseFees IsNot Nothing Then
            For Each caseFee As cCaseFee In CaseFees
                Dim r As C1.Win.C1FlexGrid.Row = fg.Rows.Add
                r("Select") = False
                r("Fee") = caseFee.ToString
                ' The ID, not the display text, is what SelectedFees later returns for this row.
                r.UserData = caseFee.ID
            Next
        End If
    End Sub

    Private Sub chkSelectAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelectAll.CheckedChanged
        ' Guards against touching the grid while it is being torn down.
        If fg.IsDisposed OrElse fg.Disposing Then Exit Sub
        For Each r As C1.Win.C1FlexGrid.Row In fg.Rows
            r("Select") = chkSelectAll.Checked
        Next
    End Sub
End Class
