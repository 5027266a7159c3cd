<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.ComponentModel.ToolboxItem(False)> _
Partial Class ucPartyGrid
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucPartyGrid))
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.fgParty = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.ugbParty = New Infragistics.Win.Misc.UltraGroupBox
        Me.lblSearchByLastName = New System.Windows.Forms.Label
        Me.pnlPartyGrid = New System.Windows.Forms.Panel
        CType(Me.fgParty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugbParty, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbParty.SuspendLayout()
        Me.pnlPartyGrid.SuspendLayout()
        Me.SuspendLayout()
        '
        'fgParty
        '
        Me.fgParty.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgParty.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgParty.BackColor = System.Drawing.Color.White
        Me.fgParty.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgParty.ColumnInfo = resources.GetString("fgParty.ColumnInfo")
        Me.fgParty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgParty.ExtendLastCol = True
        Me.fgParty.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.fgParty.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveDown
        Me.fgParty.Location = New System.Drawing.Point(0, 5)
        Me.fgParty.Name = "fgParty"
        Me.fgParty.Rows.Count = 5
        Me.fgParty.Rows.DefaultSize = 20
        Me.fgParty.Rows.Fixed = 0
        Me.fgParty.Rows.MinSize = 21
        Me.fgParty.ShowSortPosition = C1.Win.C1FlexGrid.ShowSortPositionEnum.None
        Me.fgParty.Size = New System.Drawing.Size(314, 446)
        Me.fgParty.StyleInfo = resources.GetString("fgParty.StyleInfo")
        Me.fgParty.TabIndex = 0
        '
        'ugbParty
        '
        Me.ugbParty.Controls.Add(Me.lblSearchByLastName)
        Me.ugbParty.Controls.Add(Me.pnlPartyGrid)
        Me.ugbParty.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance5.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance5.FontData.BoldAsString = "True"
        Appearance5.FontData.Name = "Tahoma"
        Me.ugbParty.HeaderAppearance = Appearance5
        Me.ugbParty.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.ugbParty.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopLeftCorner
        Me.ugbParty.Location = New System.Drawing.Point(0, 0)
        Me.ugbParty.Name = "ugbParty"
        Me.ugbParty.Size = New System.Drawing.Size(325, 475)
        Me.ugbParty.TabIndex = 3
        Me.ugbParty.Text = "Party Information"
        Me.ugbParty.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'lblSearchByLastName
        '
        Me.lblSearchByLastName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSearchByLastName.AutoSize = True
        Me.lblSearchByLastName.BackColor = System.Drawing.Color.Transparent
        Me.lblSearchByLastName.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblSearchByLastName.Location = New System.Drawing.Point(183, 4)
        Me.lblSearchByLastName.Name = "lblSearchByLastName"
        Me.lblSearchByLastName.Size = New System.Drawing.Size(134, 13)
        Me.lblSearchByLastName.TabIndex = 1
        Me.lblSearchByLastName.Text = "Search By Last Name Only"
        '
        'pnlPartyGrid
        '
        Me.pnlPartyGrid.AutoScroll = True
        Me.pnlPartyGrid.Controls.Add(Me.fgParty)
        Me.pnlPartyGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPartyGrid.Location = New System.Drawing.Point(3, 21)
        Me.pnlPartyGrid.Name = "pnlPartyGrid"
        Me.pnlPartyGrid.Padding = New System.Windows.Forms.Padding(0, 5, 5, 0)
        Me.pnlPartyGrid.Size = New System.Drawing.Size(319, 451)
        Me.pnlPartyGrid.TabIndex = 0
        '
        'ucPartyGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.ugbParty)
        Me.Name = "ucPartyGrid"
        Me.Size = New System.Drawing.Size(325, 475)
        CType(Me.fgParty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugbParty, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbParty.ResumeLayout(False)
        Me.ugbParty.PerformLayout()
        Me.pnlPartyGrid.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fgParty As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents pnlPartyGrid As System.Windows.Forms.Panel
    Friend WithEvents lblSearchByLastName As System.Windows.Forms.Label
    Private WithEvents ugbParty As Infragistics.Win.Misc.UltraGroupBox
End Class
