<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCloseouts
    Inherits DradaNo.FENRIZABaseCollectionUC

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCloseouts))
        Dim LabelTool1 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("Closeout Date")
        Dim ControlContainerTool1 As Infragistics.Win.UltraWinToolbars.ControlContainerTool = New Infragistics.Win.UltraWinToolbars.ControlContainerTool("ccCloseoutDate")
        Dim LabelTool2 As Infragistics.Win.UltraWinToolbars.LabelTool = New Infragistics.Win.UltraWinToolbars.LabelTool("lblCloseoutStatus")
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnReconcile")
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool5 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnUnreconcileCloseout")
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ButtonTool6 As Infragistics.Win.UltraWinToolbars.ButtonTool = New Infragistics.Win.UltraWinToolbars.ButtonTool("btnPrintReports")
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.pnlSupervisorCloseoutHeader = New System.Windows.Forms.Panel()
        Me.fgCloseouts = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.utmMain = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._ucCloseouts_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._ucCloseouts_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._ucCloseouts_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._ucCloseouts_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.pnlCloseoutDetail = New System.Windows.Forms.Panel()
        Me.fgTransactionPayments = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.splSupervisorCloseoutHeader = New System.Windows.Forms.Splitter()
        Me.pnlSupervisorCloseoutHeader.SuspendLayout()
        CType(Me.fgCloseouts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCloseoutDetail.SuspendLayout()
        CType(Me.fgTransactionPayments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlSupervisorCloseoutHeader
        '
        Me.pnlSupervisorCloseoutHeader.Controls.Add(Me.fgCloseouts)
        Me.pnlSupervisorCloseoutHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSupervisorCloseoutHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlSupervisorCloseoutHeader.Name = "pnlSupervisorCloseoutHeader"
        Me.pnlSupervisorCloseoutHeader.Size = New System.Drawing.Size(1052, 152)
        Me.pnlSupervisorCloseoutHeader.TabIndex = 0
        '
        'fgCloseouts
        '
        Me.fgCloseouts.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgCloseouts.ColumnInfo = resources.GetString("fgCloseouts.ColumnInfo")
        Me.fgCloseouts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCloseouts.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.fgCloseouts.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.fgCloseouts.Location = New System.Drawing.Point(0, 0)
        Me.fgCloseouts.Name = "fgCloseouts"
        Me.fgCloseouts.Rows.Count = 1
        Me.fgCloseouts.Rows.DefaultSize = 17
        Me.fgCloseouts.Rows.MinSize = 20
        Me.fgCloseouts.Size = New System.Drawing.Size(1052, 152)
        Me.fgCloseouts.StyleInfo = resources.GetString("fgCloseouts.StyleInfo")
        Me.fgCloseouts.TabIndex = 0
        '
        'utmMain
        '
        Me.utmMain.DesignerFlags = 1
        Me.utmMain.DockWithinContainer = Me
        Me.utmMain.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.Office2007
        LabelTool1.SharedProps.Caption = "Closeout Date"
        ControlContainerTool1.SharedProps.Caption = "ccCloseoutDate"
        LabelTool2.SharedProps.Caption = "Closeout Contains Unreconciled Payments"
        Appearance5.Image = My.Resources.Resources.CloseoutReconcile_32
        ButtonTool1.SharedProps.AppearancesLarge.Appearance = Appearance5
        Appearance7.Image = My.Resources.Resources.CloseoutReconcile_16
        ButtonTool1.SharedProps.AppearancesSmall.Appearance = Appearance7
        ButtonTool1.SharedProps.Caption = "Reconcile"
        ButtonTool1.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        Appearance13.Image = My.Resources.Resources.CloseoutUnreconcile_32
        ButtonTool5.SharedProps.AppearancesLarge.Appearance = Appearance13
        Appearance14.Image = My.Resources.Resources.CloseoutUnreconcile_16
        ButtonTool5.SharedProps.AppearancesSmall.Appearance = Appearance14
        ButtonTool5.SharedProps.Caption = "Unreconcile Closeout"
        ButtonTool5.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText
        Appearance8.Image = My.Resources.Resources.Printer_32
        ButtonTool6.SharedProps.AppearancesLarge.Appearance = Appearance8
        Appearance9.Image = My.Resources.Resources.Printer_16
        ButtonTool6.SharedProps.AppearancesSmall.Appearance = Appearance9
        ButtonTool6.SharedProps.Caption = "Print Reports"
        Me.utmMain.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {LabelTool1, ControlContainerTool1, LabelTool2, ButtonTool1, ButtonTool5, ButtonTool6})
        '
        '_ucCloseouts_Toolbars_Dock_Area_Left
        '
        Me._ucCloseouts_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucCloseouts_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucCloseouts_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._ucCloseouts_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucCloseouts_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 0)
        Me._ucCloseouts_Toolbars_Dock_Area_Left.Name = "_ucCloseouts_Toolbars_Dock_Area_Left"
        Me._ucCloseouts_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 523)
        Me._ucCloseouts_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMain
        '
        '_ucCloseouts_Toolbars_Dock_Area_Right
        '
        Me._ucCloseouts_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucCloseouts_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucCloseouts_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._ucCloseouts_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucCloseouts_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(1052, 0)
        Me._ucCloseouts_Toolbars_Dock_Area_Right.Name = "_ucCloseouts_Toolbars_Dock_Area_Right"
        Me._ucCloseouts_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 523)
        Me._ucCloseouts_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMain
        '
        '_ucCloseouts_Toolbars_Dock_Area_Top
        '
        Me._ucCloseouts_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucCloseouts_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucCloseouts_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._ucCloseouts_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucCloseouts_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._ucCloseouts_Toolbars_Dock_Area_Top.Name = "_ucCloseouts_Toolbars_Dock_Area_Top"
        Me._ucCloseouts_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(1052, 0)
        Me._ucCloseouts_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMain
        '
        '_ucCloseouts_Toolbars_Dock_Area_Bottom
        '
        Me._ucCloseouts_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._ucCloseouts_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._ucCloseouts_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._ucCloseouts_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ucCloseouts_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 523)
        Me._ucCloseouts_Toolbars_Dock_Area_Bottom.Name = "_ucCloseouts_Toolbars_Dock_Area_Bottom"
        Me._ucCloseouts_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(1052, 0)
        Me._ucCloseouts_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMain
        '
        'pnlCloseoutDetail
        '
        Me.pnlCloseoutDetail.Controls.Add(Me.fgTransactionPayments)
        Me.pnlCloseoutDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCloseoutDetail.Location = New System.Drawing.Point(0, 155)
        Me.pnlCloseoutDetail.Name = "pnlCloseoutDetail"
        Me.pnlCloseoutDetail.Size = New System.Drawing.Size(1052, 368)
        Me.pnlCloseoutDetail.TabIndex = 6
        '
        'fgTransactionPayments
        '
        Me.fgTransactionPayments.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgTransactionPayments.ColumnInfo = resources.GetString("fgTransactionPayments.ColumnInfo")
        Me.fgTransactionPayments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgTransactionPayments.Location = New System.Drawing.Point(0, 0)
        Me.fgTransactionPayments.Name = "fgTransactionPayments"
        Me.fgTransactionPayments.Rows.Count = 1
        Me.fgTransactionPayments.Rows.DefaultSize = 17
        Me.fgTransactionPayments.Rows.MinSize = 20
        Me.fgTransactionPayments.Size = New System.Drawing.Size(1052, 368)
        Me.fgTransactionPayments.StyleInfo = resources.GetString("fgTransactionPayments.StyleInfo")
        Me.fgTransactionPayments.TabIndex = 1
        '
        'splSupervisorCloseoutHeader
        '
        Me.splSupervisorCloseoutHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.splSupervisorCloseoutHeader.Location = New System.Drawing.Point(0, 152)
        Me.splSupervisorCloseoutHeader.Name = "splSupervisorCloseoutHeader"
        Me.splSupervisorCloseoutHeader.Size = New System.Drawing.Size(1052, 3)
        Me.splSupervisorCloseoutHeader.TabIndex = 7
        Me.splSupervisorCloseoutHeader.TabStop = False
        '
        'ucCloseouts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlCloseoutDetail)
        Me.Controls.Add(Me.splSupervisorCloseoutHeader)
        Me.Controls.Add(Me.pnlSupervisorCloseoutHeader)
        Me.Controls.Add(Me._ucCloseouts_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._ucCloseouts_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._ucCloseouts_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._ucCloseouts_Toolbars_Dock_Area_Bottom)
        Me.Name = "ucCloseouts"
        Me.Size = New System.Drawing.Size(1052, 523)
        Me.pnlSupervisorCloseoutHeader.ResumeLayout(False)
        CType(Me.fgCloseouts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.utmMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCloseoutDetail.ResumeLayout(False)
        CType(Me.fgTransactionPayments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlSupervisorCloseoutHeader As System.Windows.Forms.Panel
    Friend WithEvents utmMain As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _ucCloseouts_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucCloseouts_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucCloseouts_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _ucCloseouts_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents pnlCloseoutDetail As System.Windows.Forms.Panel
    Friend WithEvents fgCloseouts As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents fgTransactionPayments As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents splSupervisorCloseoutHeader As System.Windows.Forms.Splitter
End Class
