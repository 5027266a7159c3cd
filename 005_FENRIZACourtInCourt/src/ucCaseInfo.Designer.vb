<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ucCaseInfo
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCaseInfo))
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.fgCaseInfo = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlSearchGrid = New System.Windows.Forms.Panel()
        Me.splGrids = New Infragistics.Win.Misc.UltraSplitter()
        CType(Me.fgCaseInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fgCaseInfo
        '
        Me.fgCaseInfo.AllowFiltering = True
        Me.fgCaseInfo.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Custom
        Me.fgCaseInfo.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fgCaseInfo.ColumnInfo = resources.GetString("fgCaseInfo.ColumnInfo")
        Me.fgCaseInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCaseInfo.ExtendLastCol = True
        Me.fgCaseInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgCaseInfo.Location = New System.Drawing.Point(0, 10)
        Me.fgCaseInfo.Name = "fgCaseInfo"
        Me.fgCaseInfo.Rows.Count = 5
        Me.fgCaseInfo.Rows.DefaultSize = 21
        Me.fgCaseInfo.Rows.MinSize = 30
        Me.fgCaseInfo.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.fgCaseInfo.Size = New System.Drawing.Size(1016, 274)
        Me.fgCaseInfo.StyleInfo = resources.GetString("fgCaseInfo.StyleInfo")
        Me.fgCaseInfo.TabIndex = 10
        '
        'pnlSearchGrid
        '
        Me.pnlSearchGrid.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlSearchGrid.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSearchGrid.Location = New System.Drawing.Point(0, 0)
        Me.pnlSearchGrid.Name = "pnlSearchGrid"
        Me.pnlSearchGrid.Size = New System.Drawing.Size(1016, 0)
        Me.pnlSearchGrid.TabIndex = 11
        '
        'splGrids
        '
        Appearance31.BackColor = System.Drawing.Color.LightSteelBlue
        Me.splGrids.Appearance = Appearance31
        Me.splGrids.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance32.BackColor = System.Drawing.Color.SteelBlue
        Me.splGrids.ButtonAppearance = Appearance32
        Me.splGrids.Dock = System.Windows.Forms.DockStyle.Top
        Me.splGrids.Location = New System.Drawing.Point(0, 0)
        Me.splGrids.Name = "splGrids"
        Me.splGrids.RestoreExtent = 33
        Me.splGrids.Size = New System.Drawing.Size(1016, 10)
        Me.splGrids.TabIndex = 206
        '
        'ucCaseInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.fgCaseInfo)
        Me.Controls.Add(Me.splGrids)
        Me.Controls.Add(Me.pnlSearchGrid)
        Me.Name = "ucCaseInfo"
        Me.Size = New System.Drawing.Size(1016, 284)
        CType(Me.fgCaseInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fgCaseInfo As C1.Win.C1FlexGrid.C1FlexGrid
    Private WithEvents CourtAppearance As FENRIZA.Court.CourtControls.Touch.LookupButton
    Friend WithEvents pnlSearchGrid As System.Windows.Forms.Panel
    Friend WithEvents splGrids As Infragistics.Win.Misc.UltraSplitter
End Class
