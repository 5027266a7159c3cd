<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmForfeitureRealization
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblFrom = New System.Windows.Forms.Label()
        Me.dtFrom = New FENRIZA.GalsaLix.CourtDateBox()
        Me.lblTo = New System.Windows.Forms.Label()
        Me.dtTo = New FENRIZA.GalsaLix.CourtDateBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.btnOpenCase = New System.Windows.Forms.Button()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.lvBonds = New System.Windows.Forms.ListView()
        Me.colCase = New System.Windows.Forms.ColumnHeader()
        Me.colBondNumber = New System.Windows.Forms.ColumnHeader()
        Me.colDefendant = New System.Windows.Forms.ColumnHeader()
        Me.colBondType = New System.Windows.Forms.ColumnHeader()
        Me.colAmount = New System.Windows.Forms.ColumnHeader()
        Me.colForfeitDate = New System.Windows.Forms.ColumnHeader()
        Me.pnlTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.lblFrom)
        Me.pnlTop.Controls.Add(Me.dtFrom)
        Me.pnlTop.Controls.Add(Me.lblTo)
        Me.pnlTop.Controls.Add(Me.dtTo)
        Me.pnlTop.Controls.Add(Me.btnSearch)
        Me.pnlTop.Controls.Add(Me.btnOpenCase)
        Me.pnlTop.Controls.Add(Me.lblCount)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(900, 40)
        '
        'lblFrom
        '
        Me.lblFrom.AutoSize = True
        Me.lblFrom.Location = New System.Drawing.Point(8, 12)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Text = "Forfeited From:"
        '
        'dtFrom
        '
        Me.dtFrom.Location = New System.Drawing.Point(95, 9)
        Me.dtFrom.Name = "dtFrom"
        Me.dtFrom.Size = New System.Drawing.Size(120, 21)
        '
        'lblTo
        '
        Me.lblTo.AutoSize = True
        Me.lblTo.Location = New System.Drawing.Point(225, 12)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Text = "To:"
        '
        'dtTo
        '
        Me.dtTo.Location = New System.Drawing.Point(250, 9)
        Me.dtTo.Name = "dtTo"
        Me.dtTo.Size = New System.Drawing.Size(120, 21)
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(380, 8)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Text = "&Search"
        '
        'btnOpenCase
        '
        Me.btnOpenCase.Location = New System.Drawing.Point(461, 8)
        Me.btnOpenCase.Name = "btnOpenCase"
        Me.btnOpenCase.Size = New System.Drawing.Size(85, 23)
        Me.btnOpenCase.Text = "&Open Case"
        '
        'lblCount
        '
        Me.lblCount.AutoSize = True
        Me.lblCount.Location = New System.Drawing.Point(560, 12)
        Me.lblCount.Name = "lblCount"
        '
        'lvBonds
        '
        Me.lvBonds.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colCase, Me.colBondNumber, Me.colDefendant, Me.colBondType, Me.colAmount, Me.colForfeitDate})
        Me.lvBonds.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvBonds.FullRowSelect = True
        Me.lvBonds.HideSelection = False
        Me.lvBonds.MultiSelect = False
        Me.lvBonds.Name = "lvBonds"
        Me.lvBonds.View = System.Windows.Forms.View.Details
        '
        'colCase
        '
        Me.colCase.Text = "Case Number"
        Me.colCase.Width = 130
        '
        'colBondNumber
        '
        Me.colBondNumber.Text = "Bond Number"
        Me.colBondNumber.Width = 120
        '
        'colDefendant
        '
        Me.colDefendant.Text = "Defendant"
        Me.colDefendant.Width = 200
        '
        'colBondType
        '
        Me.colBondType.Text = "Bond Type"
        Me.colBondType.Width = 140
        '
        'colAmount
        '
        Me.colAmount.Text = "Amount"
        Me.colAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.colAmount.Width = 100
        '
        'colForfeitDate
        '
        Me.colForfeitDate.Text = "Forfeited"
        Me.colForfeitDate.Width = 90
        '
        'frmForfeitureRealization
        '
        Me.ClientSize = New System.Drawing.Size(900, 500)
        Me.Controls.Add(Me.lvBonds)
        Me.Controls.Add(Me.pnlTop)
        Me.Name = "frmForfeitureRealization"
        Me.Text = "Forfeiture Realization"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Friend WithEvents dtFrom As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents dtTo As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents btnOpenCase As System.Windows.Forms.Button
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents lvBonds As System.Windows.Forms.ListView
    Friend WithEvents colCase As System.Windows.Forms.ColumnHeader
    Friend WithEvents colBondNumber As System.Windows.Forms.ColumnHeader
    Friend WithEvents colDefendant As System.Windows.Forms.ColumnHeader
    Friend WithEvents colBondType As System.Windows.Forms.ColumnHeader
    Friend WithEvents colAmount As System.Windows.Forms.ColumnHeader
    Friend WithEvents colForfeitDate As System.Windows.Forms.ColumnHeader
End Class
