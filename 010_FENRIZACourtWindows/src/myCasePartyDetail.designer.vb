Imports C1.Win.C1FlexGrid

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Class myCasePartyDetail
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(myCasePartyDetail))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.cmsAttorney = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Activate = New System.Windows.Forms.ToolStripMenuItem
        Me.Deactivate = New System.Windows.Forms.ToolStripMenuItem
        Me.MakePrimary = New System.Windows.Forms.ToolStripMenuItem
        Me.ugbPartyImages = New Infragistics.Win.Misc.UltraExpandableGroupBox
        Me.UltraExpandableGroupBoxPanel1 = New Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
        Me.pnlucPartyImage = New System.Windows.Forms.Panel
        Me.PartyImageControl = New FENRIZA.Court.Windows.ucPartyImage
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsAttorney.SuspendLayout()
        CType(Me.ugbPartyImages, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbPartyImages.SuspendLayout()
        Me.UltraExpandableGroupBoxPanel1.SuspendLayout()
        Me.pnlucPartyImage.SuspendLayout()
        Me.SuspendLayout()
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
        Me.fg.Location = New System.Drawing.Point(0, 424)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 13
        Me.fg.Rows.DefaultSize = 17
        Me.fg.Rows.MinSize = 20
        Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fg.Size = New System.Drawing.Size(595, 57)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 4
        '
        'cmsAttorney
        '
        Me.cmsAttorney.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Activate, Me.Deactivate, Me.MakePrimary})
        Me.cmsAttorney.Name = "cmsAttorney"
        Me.cmsAttorney.Size = New System.Drawing.Size(197, 70)
        '
        'Activate
        '
        Me.Activate.Name = "Activate"
        Me.Activate.Size = New System.Drawing.Size(196, 22)
        Me.Activate.Text = "Activate"
        '
        'Deactivate
        '
        Me.Deactivate.Name = "Deactivate"
        Me.Deactivate.Size = New System.Drawing.Size(196, 22)
        Me.Deactivate.Text = "Deactivate"
        '
        'MakePrimary
        '
        Me.MakePrimary.Name = "MakePrimary"
        Me.MakePrimary.Size = New System.Drawing.Size(196, 22)
        Me.MakePrimary.Text = "Make Primary Attorney"
        '
        'ugbPartyImages
        '
        Me.ugbPartyImages.Controls.Add(Me.UltraExpandableGroupBoxPanel1)
        Me.ugbPartyImages.Dock = System.Windows.Forms.DockStyle.Top
        Me.ugbPartyImages.ExpandedSize = New System.Drawing.Size(595, 424)
        Me.ugbPartyImages.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance1.BackColor = System.Drawing.Color.AliceBlue
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.ugbPartyImages.HeaderAppearance = Appearance1
        Me.ugbPartyImages.Location = New System.Drawing.Point(0, 0)
        Me.ugbPartyImages.Name = "ugbPartyImages"
        Me.ugbPartyImages.Size = New System.Drawing.Size(595, 424)
        Me.ugbPartyImages.TabIndex = 5
        Me.ugbPartyImages.Text = "PARTY IMAGES"
        Me.ugbPartyImages.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'UltraExpandableGroupBoxPanel1
        '
        Me.UltraExpandableGroupBoxPanel1.Controls.Add(Me.pnlucPartyImage)
        Me.UltraExpandableGroupBoxPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraExpandableGroupBoxPanel1.Location = New System.Drawing.Point(3, 20)
        Me.UltraExpandableGroupBoxPanel1.Name = "UltraExpandableGroupBoxPanel1"
        Me.UltraExpandableGroupBoxPanel1.Size = New System.Drawing.Size(589, 401)
        Me.UltraExpandableGroupBoxPanel1.TabIndex = 0
        '
        'pnlucPartyImage
        '
        Me.pnlucPartyImage.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlucPartyImage.Controls.Add(Me.PartyImageControl)
        Me.pnlucPartyImage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlucPartyImage.Location = New System.Drawing.Point(0, 0)
        Me.pnlucPartyImage.Name = "pnlucPartyImage"
        Me.pnlucPartyImage.Size = New System.Drawing.Size(589, 401)
        Me.pnlucPartyImage.TabIndex = 0
        '
        'PartyImageControl
        '
        Me.PartyImageControl.BackColor = System.Drawing.Color.AliceBlue
        Me.PartyImageControl.CurrentDoc = Nothing
        Me.PartyImageControl.CurrentPartyImage = Nothing
        Me.PartyImageControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PartyImageControl.Location = New System.Drawing.Point(0, 0)
        Me.PartyImageControl.Name = "PartyImageControl"
        Me.PartyImageControl.Party = Nothing
        Me.PartyImageControl.ShowAddRemoveTools = False
        Me.PartyImageControl.Size = New System.Drawing.Size(589, 401)
        Me.PartyImageControl.TabIndex = 0
        '
        'myCasePartyDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.fg)
        Me.Controls.Add(Me.ugbPartyImages)
        Me.Name = "myCasePartyDetail"
        Me.Size = New System.Drawing.Size(595, 481)
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsAttorney.ResumeLayout(False)
        CType(Me.ugbPartyImages, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbPartyImages.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel1.ResumeLayout(False)
        Me.pnlucPartyImage.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents cmsAttorney As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Activate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Deactivate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MakePrimary As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ugbPartyImages As Infragistics.Win.Misc.UltraExpandableGroupBox
    Friend WithEvents UltraExpandableGroupBoxPanel1 As Infragistics.Win.Misc.UltraExpandableGroupBoxPanel
    Friend WithEvents pnlucPartyImage As System.Windows.Forms.Panel
    Friend WithEvents PartyImageControl As ucPartyImage

End Class
