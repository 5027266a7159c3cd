' Shows the events of one case in a grid that fills the main panel and lets the user pick one.
' After ShowDialog returns OK, the caller reads SelectedEvent, which is read live from the grid.
Imports FENRIZA.Court.Business

Public Class frmCaseEvents

#Region "Fields"
    Private _ucCaseEventsGrid As ucCaseEventsGrid
#End Region

#Region "Constructor"
    Private Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Public Sub New(ByVal pcCase As cCase)
        ' Runs the designer setup first so pnlMain exists before the grid is added to it.
        Me.New()

        _ucCaseEventsGrid = New ucCaseEventsGrid(pcCase)
        _ucCaseEventsGrid.Dialog = True
        _ucCaseEventsGrid.Dock = DockStyle.Fill
        pnlMain.Controls.Add(_ucCaseEventsGrid)
    End Sub
#End Region

#Region "Public properties"
    Public ReadOnly Property SelectedEvent() As cCaseEvent
        Get
            ' This is returned whichever button closed the form, so callers should check
            ' DialogResult before using it.
            Return _ucCaseEventsGrid.SelectedEvent
        End Get
    End Property
#End Region

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOk.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
