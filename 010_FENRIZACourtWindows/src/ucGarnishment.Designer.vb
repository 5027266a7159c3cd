<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucGarnishment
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
        Me.components = New System.ComponentModel.Container()
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucGarnishment))
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.ugbMainGarnishment = New Infragistics.Win.Misc.UltraGroupBox()
        Me.chkNeedToDisburseFunds = New System.Windows.Forms.CheckBox()
        Me.btnCreateCheck = New System.Windows.Forms.Label()
        Me.pnlDetail = New System.Windows.Forms.Panel()
        Me.fgTrans = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.lblBalance = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblDeposited = New System.Windows.Forms.Label()
        Me.lblUsed = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmsMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditCheckToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlBase.SuspendLayout()
        CType(Me.ugbMainGarnishment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbMainGarnishment.SuspendLayout()
        Me.pnlDetail.SuspendLayout()
        CType(Me.fgTrans, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlBase.Controls.Add(Me.ugbMainGarnishment)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(792, 125)
        Me.pnlBase.TabIndex = 1
        '
        'ugbMainGarnishment
        '
        Me.ugbMainGarnishment.Controls.Add(Me.chkNeedToDisburseFunds)
        Me.ugbMainGarnishment.Controls.Add(Me.btnCreateCheck)
        Me.ugbMainGarnishment.Controls.Add(Me.pnlDetail)
        Me.ugbMainGarnishment.Controls.Add(Me.lblBalance)
        Me.ugbMainGarnishment.Controls.Add(Me.Label1)
        Me.ugbMainGarnishment.Controls.Add(Me.Label4)
        Me.ugbMainGarnishment.Controls.Add(Me.lblDeposited)
        Me.ugbMainGarnishment.Controls.Add(Me.lblUsed)
        Me.ugbMainGarnishment.Controls.Add(Me.Label2)
        Me.ugbMainGarnishment.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance66.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance66.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance66.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance66.FontData.BoldAsString = "True"
        Appearance66.FontData.Name = "Tahoma"
        Me.ugbMainGarnishment.HeaderAppearance = Appearance66
        Me.ugbMainGarnishment.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1
        Me.ugbMainGarnishment.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbMainGarnishment.Location = New System.Drawing.Point(0, 0)
        Me.ugbMainGarnishment.Name = "ugbMainGarnishment"
        Me.ugbMainGarnishment.Size = New System.Drawing.Size(792, 125)
        Me.ugbMainGarnishment.TabIndex = 40
        Me.ugbMainGarnishment.Text = "Garnishment"
        Me.ugbMainGarnishment.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'chkNeedToDisburseFunds
        '
        Me.chkNeedToDisburseFunds.AutoSize = True
        Me.chkNeedToDisburseFunds.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkNeedToDisburseFunds.Location = New System.Drawing.Point(640, 1)
        Me.chkNeedToDisburseFunds.Name = "chkNeedToDisburseFunds"
        Me.chkNeedToDisburseFunds.Size = New System.Drawing.Size(141, 17)
        Me.chkNeedToDisburseFunds.TabIndex = 34
        Me.chkNeedToDisburseFunds.Text = "Need To Disburse Funds"
        Me.chkNeedToDisburseFunds.UseVisualStyleBackColor = True
        '
        'btnCreateCheck
        '
        Me.btnCreateCheck.AutoSize = True
        Me.btnCreateCheck.BackColor = System.Drawing.Color.Transparent
        Me.btnCreateCheck.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.btnCreateCheck.Location = New System.Drawing.Point(88, 3)
        Me.btnCreateCheck.Name = "btnCreateCheck"
        Me.btnCreateCheck.Size = New System.Drawing.Size(74, 15)
        Me.btnCreateCheck.TabIndex = 32
        Me.btnCreateCheck.Text = "Create Check"
        '
        'pnlDetail
        '
        Me.pnlDetail.AutoScroll = True
        Me.pnlDetail.Controls.Add(Me.fgTrans)
        Me.pnlDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDetail.Location = New System.Drawing.Point(3, 21)
        Me.pnlDetail.Name = "pnlDetail"
        Me.pnlDetail.Size = New System.Drawing.Size(786, 101)
        Me.pnlDetail.TabIndex = 0
        '
        'fgTrans
        '
        Me.fgTrans.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgTrans.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgTrans.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgTrans.ColumnInfo = resources.GetString("fgTrans.ColumnInfo")
        Me.fgTrans.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgTrans.ExtendLastCol = True
        Me.fgTrans.Location = New System.Drawing.Point(0, 0)
        Me.fgTrans.Name = "fgTrans"
        Me.fgTrans.Rows.Count = 5
        Me.fgTrans.Rows.DefaultSize = 17
        Me.fgTrans.Rows.MinSize = 20
        Me.fgTrans.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgTrans.ShowSortPosition = C1.Win.C1FlexGrid.ShowSortPositionEnum.None
        Me.fgTrans.Size = New System.Drawing.Size(786, 101)
        Me.fgTrans.StyleInfo = resources.GetString("fgTrans.StyleInfo")
        Me.fgTrans.TabIndex = 6
        '
        'lblBalance
        '
        Me.lblBalance.BackColor = System.Drawing.Color.AliceBlue
        Me.lblBalance.Location = New System.Drawing.Point(531, 5)
        Me.lblBalance.Name = "lblBalance"
        Me.lblBalance.Size = New System.Drawing.Size(100, 13)
        Me.lblBalance.TabIndex = 5
        Me.lblBalance.Text = "75.00"
        Me.lblBalance.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(170, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Deposited:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(480, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Balance:"
        '
        'lblDeposited
        '
        Me.lblDeposited.BackColor = System.Drawing.Color.AliceBlue
        Me.lblDeposited.Location = New System.Drawing.Point(226, 5)
        Me.lblDeposited.Name = "lblDeposited"
        Me.lblDeposited.Size = New System.Drawing.Size(100, 13)
        Me.lblDeposited.TabIndex = 1
        Me.lblDeposited.Text = "100.00"
        Me.lblDeposited.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblUsed
        '
        Me.lblUsed.BackColor = System.Drawing.Color.AliceBlue
        Me.lblUsed.Location = New System.Drawing.Point(369, 5)
        Me.lblUsed.Name = "lblUsed"
        Me.lblUsed.Size = New System.Drawing.Size(100, 13)
        Me.lblUsed.TabIndex = 3
        Me.lblUsed.Text = "25.00"
        Me.lblUsed.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(332, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Used:"
        '
        'cmsMenu
        '
        Me.cmsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditCheckToolStripMenuItem})
        Me.cmsMenu.Name = "cmsMenu"
        Me.cmsMenu.Size = New System.Drawing.Size(124, 26)
        '
        'EditCheckToolStripMenuItem
        '
        Me.EditCheckToolStripMenuItem.Name = "EditCheckToolStripMenuItem"
        Me.EditCheckToolStripMenuItem.ShowShortcutKeys = False
        Me.EditCheckToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.EditCheckToolStripMenuItem.Text = "Edit Check"
        '
        'ucGarnishment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "ucGarnishment"
        Me.Size = New System.Drawing.Size(792, 125)
        Me.pnlBase.ResumeLayout(False)
        CType(Me.ugbMainGarnishment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbMainGarnishment.ResumeLayout(False)
        Me.ugbMainGarnishment.PerformLayout()
        Me.pnlDetail.ResumeLayout(False)
        CType(Me.fgTrans, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Private WithEvents ugbMainGarnishment As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents chkNeedToDisburseFunds As System.Windows.Forms.CheckBox
    Friend WithEvents btnCreateCheck As System.Windows.Forms.Label
    Private WithEvents pnlDetail As System.Windows.Forms.Panel
    Friend WithEvents fgTrans As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lblBalance As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblDeposited As System.Windows.Forms.Label
    Friend WithEvents lblUsed As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmsMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EditCheckToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
