<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ucGeneralDockets
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ClearData()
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
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucGeneralDockets))
        Me.ugbDockets2 = New Infragistics.Win.Misc.UltraGroupBox
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.fgDockets = New C1.Win.C1FlexGrid.C1FlexGrid
        CType(Me.ugbDockets2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbDockets2.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        CType(Me.fgDockets, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ugbDockets2
        '
        Me.ugbDockets2.Controls.Add(Me.pnlMain)
        Me.ugbDockets2.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance2.FontData.BoldAsString = "True"
        Appearance2.FontData.Name = "Tahoma"
        Appearance2.Image = My.Resources.Resources.Document_16
        Me.ugbDockets2.HeaderAppearance = Appearance2
        Me.ugbDockets2.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1
        Me.ugbDockets2.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbDockets2.Location = New System.Drawing.Point(0, 0)
        Me.ugbDockets2.Name = "ugbDockets2"
        Me.ugbDockets2.Size = New System.Drawing.Size(608, 187)
        Me.ugbDockets2.TabIndex = 27
        Me.ugbDockets2.Text = "Dockets"
        Me.ugbDockets2.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.fgDockets)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(3, 22)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(602, 162)
        Me.pnlMain.TabIndex = 0
        '
        'fgDockets
        '
        Me.fgDockets.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fgDockets.ColumnInfo = resources.GetString("fgDockets.ColumnInfo")
        Me.fgDockets.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgDockets.ExtendLastCol = True
        Me.fgDockets.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgDockets.Location = New System.Drawing.Point(0, 0)
        Me.fgDockets.Name = "fgDockets"
        Me.fgDockets.Rows.Count = 5
        Me.fgDockets.Rows.DefaultSize = 17
        Me.fgDockets.Rows.Fixed = 0
        Me.fgDockets.Rows.MinSize = 30
        Me.fgDockets.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.fgDockets.Size = New System.Drawing.Size(602, 162)
        Me.fgDockets.StyleInfo = resources.GetString("fgDockets.StyleInfo")
        Me.fgDockets.TabIndex = 10
        '
        'ucGeneralDockets
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.ugbDockets2)
        Me.Name = "ucGeneralDockets"
        Me.Size = New System.Drawing.Size(608, 187)
        CType(Me.ugbDockets2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbDockets2.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        CType(Me.fgDockets, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ugbDockets2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents fgDockets As C1.Win.C1FlexGrid.C1FlexGrid

End Class
