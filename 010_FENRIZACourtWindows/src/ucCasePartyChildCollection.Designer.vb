<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCasePartyChildCollection
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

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
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCasePartyChildCollection))
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.ugbPartyType = New Infragistics.Win.Misc.UltraGroupBox
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.pnlGridCols = New System.Windows.Forms.Panel
        Me.fgHeader = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.cmsAttorney = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Activate = New System.Windows.Forms.ToolStripMenuItem
        Me.Deactivate = New System.Windows.Forms.ToolStripMenuItem
        Me.MakePrimary = New System.Windows.Forms.ToolStripMenuItem
        Me.btnViewAttorneyInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.btnEditEmails = New System.Windows.Forms.ToolStripMenuItem
        Me.BaseToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnEditAttorneyInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.pnlMain.SuspendLayout()
        CType(Me.ugbPartyType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbPartyType.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlGridCols.SuspendLayout()
        CType(Me.fgHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsAttorney.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.ugbPartyType)
        Me.pnlMain.Controls.Add(Me.pnlGridCols)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(791, 442)
        Me.pnlMain.TabIndex = 1
        '
        'ugbPartyType
        '
        Me.ugbPartyType.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RectangularSolid
        Me.ugbPartyType.Controls.Add(Me.fg)
        Me.ugbPartyType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugbPartyType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.SizeInPoints = 8.25!
        Appearance1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Appearance1.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance1.TextHAlignAsString = "Left"
        Me.ugbPartyType.HeaderAppearance = Appearance1
        Me.ugbPartyType.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.ugbPartyType.Location = New System.Drawing.Point(0, 20)
        Me.ugbPartyType.Name = "ugbPartyType"
        Me.ugbPartyType.Size = New System.Drawing.Size(791, 422)
        Me.ugbPartyType.TabIndex = 0
        Me.ugbPartyType.Text = "PartyType"
        '
        'fg
        '
        Me.fg.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg.BackColor = System.Drawing.Color.AliceBlue
        Me.fg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fg.ColumnInfo = resources.GetString("fg.ColumnInfo")
        Me.fg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fg.ExtendLastCol = True
        Me.fg.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.fg.Location = New System.Drawing.Point(0, 19)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 0
        Me.fg.Rows.DefaultSize = 20
        Me.fg.Rows.Fixed = 0
        Me.fg.Rows.MinSize = 20
        Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fg.Size = New System.Drawing.Size(791, 403)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 5
        '
        'pnlGridCols
        '
        Me.pnlGridCols.Controls.Add(Me.fgHeader)
        Me.pnlGridCols.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlGridCols.Location = New System.Drawing.Point(0, 0)
        Me.pnlGridCols.Name = "pnlGridCols"
        Me.pnlGridCols.Size = New System.Drawing.Size(791, 20)
        Me.pnlGridCols.TabIndex = 1
        '
        'fgHeader
        '
        Me.fgHeader.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgHeader.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgHeader.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgHeader.BackColor = System.Drawing.Color.AliceBlue
        Me.fgHeader.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgHeader.ColumnInfo = resources.GetString("fgHeader.ColumnInfo")
        Me.fgHeader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgHeader.ExtendLastCol = True
        Me.fgHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgHeader.Location = New System.Drawing.Point(0, 0)
        Me.fgHeader.Name = "fgHeader"
        Me.fgHeader.Rows.Count = 1
        Me.fgHeader.Rows.DefaultSize = 19
        Me.fgHeader.Rows.MinSize = 20
        Me.fgHeader.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgHeader.Size = New System.Drawing.Size(791, 20)
        Me.fgHeader.StyleInfo = resources.GetString("fgHeader.StyleInfo")
        Me.fgHeader.TabIndex = 5
        '
        'cmsAttorney
        '
        Me.cmsAttorney.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Activate, Me.Deactivate, Me.MakePrimary, Me.btnViewAttorneyInfo, Me.btnEditEmails, Me.btnEditAttorneyInfo})
        Me.cmsAttorney.Name = "cmsAttorney"
        Me.cmsAttorney.Size = New System.Drawing.Size(234, 158)
        '
        'Activate
        '
        Me.Activate.Name = "Activate"
        Me.Activate.Size = New System.Drawing.Size(233, 22)
        Me.Activate.Text = "Activate"
        '
        'Deactivate
        '
        Me.Deactivate.Name = "Deactivate"
        Me.Deactivate.Size = New System.Drawing.Size(233, 22)
        Me.Deactivate.Text = "Deactivate"
        '
        'MakePrimary
        '
        Me.MakePrimary.Name = "MakePrimary"
        Me.MakePrimary.Size = New System.Drawing.Size(233, 22)
        Me.MakePrimary.Text = "Make Primary Attorney"
        '
        'btnViewAttorneyInfo
        '
        Me.btnViewAttorneyInfo.Name = "btnViewAttorneyInfo"
        Me.btnViewAttorneyInfo.Size = New System.Drawing.Size(233, 22)
        Me.btnViewAttorneyInfo.Text = "View Attorney Information"
        '
        'btnEditEmails
        '
        Me.btnEditEmails.Name = "btnEditEmails"
        Me.btnEditEmails.Size = New System.Drawing.Size(233, 22)
        Me.btnEditEmails.Text = "Manage Case Email Addresses"
        '
        'btnEditAttorneyInfo
        '
        Me.btnEditAttorneyInfo.Name = "btnEditAttorneyInfo"
        Me.btnEditAttorneyInfo.Size = New System.Drawing.Size(233, 22)
        Me.btnEditAttorneyInfo.Text = "Edit Attorney Information"
        '
        'ucCasePartyChildCollection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "ucCasePartyChildCollection"
        Me.Size = New System.Drawing.Size(791, 442)
        Me.pnlMain.ResumeLayout(False)
        CType(Me.ugbPartyType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbPartyType.ResumeLayout(False)
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlGridCols.ResumeLayout(False)
        CType(Me.fgHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsAttorney.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents ugbPartyType As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents pnlGridCols As System.Windows.Forms.Panel
    Friend WithEvents fgHeader As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents cmsAttorney As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Activate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Deactivate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MakePrimary As System.Windows.Forms.ToolStripMenuItem
    Protected Friend WithEvents BaseToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents btnViewAttorneyInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnEditEmails As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnEditAttorneyInfo As System.Windows.Forms.ToolStripMenuItem

End Class
