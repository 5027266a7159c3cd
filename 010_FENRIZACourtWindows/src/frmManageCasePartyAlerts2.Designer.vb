<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmManageCasePartyAlerts2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmManageCasePartyAlerts2))
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.pnlAlerts = New System.Windows.Forms.Panel()
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.picDelete = New System.Windows.Forms.PictureBox()
        Me.picAdd = New System.Windows.Forms.PictureBox()
        Me.fgAlert = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.pnlCaseParties = New System.Windows.Forms.Panel()
        Me.ugbPartyType = New Infragistics.Win.Misc.UltraGroupBox()
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlOK = New System.Windows.Forms.Panel()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.pnlBase.SuspendLayout()
        Me.pnlAlerts.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.picDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgAlert, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCaseParties.SuspendLayout()
        CType(Me.ugbPartyType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbPartyType.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlOK.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.pnlAlerts)
        Me.pnlBase.Controls.Add(Me.Splitter1)
        Me.pnlBase.Controls.Add(Me.pnlCaseParties)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(612, 374)
        Me.pnlBase.TabIndex = 0
        '
        'pnlAlerts
        '
        Me.pnlAlerts.Controls.Add(Me.UltraGroupBox1)
        Me.pnlAlerts.Controls.Add(Me.pnlOK)
        Me.pnlAlerts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlAlerts.Location = New System.Drawing.Point(0, 177)
        Me.pnlAlerts.Name = "pnlAlerts"
        Me.pnlAlerts.Size = New System.Drawing.Size(612, 197)
        Me.pnlAlerts.TabIndex = 2
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedAllBorders
        Me.UltraGroupBox1.Controls.Add(Me.picDelete)
        Me.UltraGroupBox1.Controls.Add(Me.picAdd)
        Me.UltraGroupBox1.Controls.Add(Me.fgAlert)
        Me.UltraGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraGroupBox1.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance17.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance17.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance17.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance17.FontData.BoldAsString = "True"
        Appearance17.FontData.SizeInPoints = 8.0!
        Appearance17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Appearance17.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance17.TextHAlignAsString = "Left"
        Me.UltraGroupBox1.HeaderAppearance = Appearance17
        Me.UltraGroupBox1.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Etched
        Me.UltraGroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(612, 165)
        Me.UltraGroupBox1.TabIndex = 1
        Me.UltraGroupBox1.Text = "Alerts"
        '
        'picDelete
        '
        Me.picDelete.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Delete_16
        Me.picDelete.Location = New System.Drawing.Point(127, 2)
        Me.picDelete.Name = "picDelete"
        Me.picDelete.Size = New System.Drawing.Size(16, 16)
        Me.picDelete.TabIndex = 7
        Me.picDelete.TabStop = False
        '
        'picAdd
        '
        Me.picAdd.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Add_16
        Me.picAdd.Location = New System.Drawing.Point(105, 2)
        Me.picAdd.Name = "picAdd"
        Me.picAdd.Size = New System.Drawing.Size(16, 16)
        Me.picAdd.TabIndex = 6
        Me.picAdd.TabStop = False
        '
        'fgAlert
        '
        Me.fgAlert.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgAlert.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgAlert.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgAlert.BackColor = System.Drawing.Color.AliceBlue
        Me.fgAlert.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgAlert.ColumnInfo = resources.GetString("fgAlert.ColumnInfo")
        Me.fgAlert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgAlert.ExtendLastCol = True
        Me.fgAlert.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgAlert.Location = New System.Drawing.Point(0, 19)
        Me.fgAlert.Name = "fgAlert"
        Me.fgAlert.Rows.Count = 3
        Me.fgAlert.Rows.DefaultSize = 19
        Me.fgAlert.Rows.MinSize = 20
        Me.fgAlert.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgAlert.Size = New System.Drawing.Size(612, 146)
        Me.fgAlert.StyleInfo = resources.GetString("fgAlert.StyleInfo")
        Me.fgAlert.TabIndex = 5
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 174)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(612, 3)
        Me.Splitter1.TabIndex = 1
        Me.Splitter1.TabStop = False
        '
        'pnlCaseParties
        '
        Me.pnlCaseParties.Controls.Add(Me.ugbPartyType)
        Me.pnlCaseParties.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCaseParties.Location = New System.Drawing.Point(0, 0)
        Me.pnlCaseParties.Name = "pnlCaseParties"
        Me.pnlCaseParties.Size = New System.Drawing.Size(612, 174)
        Me.pnlCaseParties.TabIndex = 0
        '
        'ugbPartyType
        '
        Me.ugbPartyType.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedAllBorders
        Me.ugbPartyType.Controls.Add(Me.fg)
        Me.ugbPartyType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugbPartyType.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance5.FontData.BoldAsString = "True"
        Appearance5.FontData.SizeInPoints = 8.0!
        Appearance5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Appearance5.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance5.TextHAlignAsString = "Left"
        Me.ugbPartyType.HeaderAppearance = Appearance5
        Me.ugbPartyType.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Etched
        Me.ugbPartyType.Location = New System.Drawing.Point(0, 0)
        Me.ugbPartyType.Name = "ugbPartyType"
        Me.ugbPartyType.Size = New System.Drawing.Size(612, 174)
        Me.ugbPartyType.TabIndex = 1
        Me.ugbPartyType.Text = "CaseParties"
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
        Me.fg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fg.Location = New System.Drawing.Point(0, 19)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 3
        Me.fg.Rows.DefaultSize = 19
        Me.fg.Rows.MinSize = 20
        Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fg.Size = New System.Drawing.Size(612, 155)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 4
        '
        'pnlOK
        '
        Me.pnlOK.Controls.Add(Me.btnOK)
        Me.pnlOK.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlOK.Location = New System.Drawing.Point(0, 165)
        Me.pnlOK.Name = "pnlOK"
        Me.pnlOK.Size = New System.Drawing.Size(612, 32)
        Me.pnlOK.TabIndex = 2
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(534, 4)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'frmManageCasePartyAlerts2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(612, 374)
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "frmManageCasePartyAlerts2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Manage Alerts"
        Me.pnlBase.ResumeLayout(False)
        Me.pnlAlerts.ResumeLayout(False)
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        CType(Me.picDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAdd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgAlert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCaseParties.ResumeLayout(False)
        CType(Me.ugbPartyType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbPartyType.ResumeLayout(False)
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlOK.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlBase As Panel
    Friend WithEvents pnlAlerts As Panel
    Friend WithEvents Splitter1 As Splitter
    Friend WithEvents pnlCaseParties As Panel
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents fgAlert As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ugbPartyType As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents picDelete As PictureBox
    Friend WithEvents picAdd As PictureBox
    Friend WithEvents pnlOK As Panel
    Friend WithEvents btnOK As Button
End Class
