<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddLien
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
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddLien))
        Me.cboInterestType = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtPR = New System.Windows.Forms.TextBox
        Me.lblPR = New System.Windows.Forms.Label
        Me.pdbJudgement = New FENRIZA.GalsaLix.CourtDateBox
        Me.pdbInterest = New FENRIZA.GalsaLix.CourtDateBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblTotal = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.chkSelectAll = New System.Windows.Forms.CheckBox
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.chkSuspend = New System.Windows.Forms.CheckBox
        Me.pnlBase.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cboInterestType
        '
        Me.cboInterestType.FormattingEnabled = True
        Me.cboInterestType.Location = New System.Drawing.Point(135, 57)
        Me.cboInterestType.Name = "cboInterestType"
        Me.cboInterestType.Size = New System.Drawing.Size(136, 21)
        Me.cboInterestType.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 65)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Interest Type"
        '
        'pnlBase
        '
        Me.pnlBase.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlBase.Controls.Add(Me.chkSuspend)
        Me.pnlBase.Controls.Add(Me.txtDescription)
        Me.pnlBase.Controls.Add(Me.Label6)
        Me.pnlBase.Controls.Add(Me.Label5)
        Me.pnlBase.Controls.Add(Me.txtPR)
        Me.pnlBase.Controls.Add(Me.lblPR)
        Me.pnlBase.Controls.Add(Me.pdbJudgement)
        Me.pnlBase.Controls.Add(Me.pdbInterest)
        Me.pnlBase.Controls.Add(Me.Label4)
        Me.pnlBase.Controls.Add(Me.Label3)
        Me.pnlBase.Controls.Add(Me.btnOK)
        Me.pnlBase.Controls.Add(Me.btnCancel)
        Me.pnlBase.Controls.Add(Me.lblTotal)
        Me.pnlBase.Controls.Add(Me.Label2)
        Me.pnlBase.Controls.Add(Me.UltraGroupBox1)
        Me.pnlBase.Controls.Add(Me.cboInterestType)
        Me.pnlBase.Controls.Add(Me.Label1)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(1, 1)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(627, 317)
        Me.pnlBase.TabIndex = 2
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(383, 9)
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(217, 42)
        Me.txtDescription.TabIndex = 40
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(282, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 13)
        Me.Label6.TabIndex = 39
        Me.Label6.Text = "Description"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(463, 60)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(21, 17)
        Me.Label5.TabIndex = 38
        Me.Label5.Text = "%"
        '
        'txtPR
        '
        Me.txtPR.Location = New System.Drawing.Point(383, 58)
        Me.txtPR.Name = "txtPR"
        Me.txtPR.Size = New System.Drawing.Size(60, 20)
        Me.txtPR.TabIndex = 37
        '
        'lblPR
        '
        Me.lblPR.AutoSize = True
        Me.lblPR.Location = New System.Drawing.Point(282, 65)
        Me.lblPR.Name = "lblPR"
        Me.lblPR.Size = New System.Drawing.Size(88, 13)
        Me.lblPR.TabIndex = 36
        Me.lblPR.Text = "Percentage Rate"
        '
        'pdbJudgement
        '
        Me.pdbJudgement.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbJudgement.IsInFrmScanBatch = False
        Me.pdbJudgement.Location = New System.Drawing.Point(135, 5)
        Me.pdbJudgement.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbJudgement.MinDate = New Date(CType(0, Long))
        Me.pdbJudgement.Name = "pdbJudgement"
        Me.pdbJudgement.Size = New System.Drawing.Size(136, 20)
        Me.pdbJudgement.TabIndex = 1
        '
        'pdbInterest
        '
        Me.pdbInterest.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbInterest.IsInFrmScanBatch = False
        Me.pdbInterest.Location = New System.Drawing.Point(135, 31)
        Me.pdbInterest.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbInterest.MinDate = New Date(CType(0, Long))
        Me.pdbInterest.Name = "pdbInterest"
        Me.pdbInterest.Size = New System.Drawing.Size(136, 20)
        Me.pdbInterest.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(25, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 13)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Judgment Date"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(25, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Interest Start Date"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(456, 284)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 30
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(541, 284)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 35
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Location = New System.Drawing.Point(132, 86)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(13, 13)
        Me.lblTotal.TabIndex = 12
        Me.lblTotal.Text = "0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(25, 86)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Total"
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UltraGroupBox1.Controls.Add(Me.chkSelectAll)
        Me.UltraGroupBox1.Controls.Add(Me.fg)
        Appearance2.BackColor = System.Drawing.Color.AliceBlue
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Appearance2.FontData.SizeInPoints = 12.0!
        Appearance2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.UltraGroupBox1.HeaderAppearance = Appearance2
        Me.UltraGroupBox1.Location = New System.Drawing.Point(0, 107)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(627, 170)
        Me.UltraGroupBox1.TabIndex = 10
        Me.UltraGroupBox1.Text = "Select Fees"
        Me.UltraGroupBox1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'chkSelectAll
        '
        Me.chkSelectAll.AutoSize = True
        Me.chkSelectAll.BackColor = System.Drawing.Color.Transparent
        Me.chkSelectAll.Location = New System.Drawing.Point(131, 4)
        Me.chkSelectAll.Name = "chkSelectAll"
        Me.chkSelectAll.Size = New System.Drawing.Size(70, 17)
        Me.chkSelectAll.TabIndex = 15
        Me.chkSelectAll.Text = "Select All"
        Me.chkSelectAll.UseVisualStyleBackColor = False
        '
        'fg
        '
        Me.fg.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fg.ColumnInfo = resources.GetString("fg.ColumnInfo")
        Me.fg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fg.EditOptions = C1.Win.C1FlexGrid.EditFlags.None
        Me.fg.ExtendLastCol = True
        Me.fg.Location = New System.Drawing.Point(2, 25)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 3
        Me.fg.Rows.DefaultSize = 17
        Me.fg.Rows.MinSize = 20
        Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fg.ShowCursor = True
        Me.fg.Size = New System.Drawing.Size(623, 143)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 25
        '
        'chkSuspend
        '
        Me.chkSuspend.AutoSize = True
        Me.chkSuspend.Location = New System.Drawing.Point(216, 85)
        Me.chkSuspend.Name = "chkSuspend"
        Me.chkSuspend.Size = New System.Drawing.Size(106, 17)
        Me.chkSuspend.TabIndex = 41
        Me.chkSuspend.Text = "Suspend Interest"
        Me.chkSuspend.UseVisualStyleBackColor = True
        '
        'frmAddLien
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(629, 319)
        Me.Controls.Add(Me.pnlBase)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Name = "frmAddLien"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Text = "Add Judgment"
        Me.pnlBase.ResumeLayout(False)
        Me.pnlBase.PerformLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cboInterestType As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkSelectAll As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPR As System.Windows.Forms.TextBox
    Friend WithEvents lblPR As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkSuspend As System.Windows.Forms.CheckBox
    Private WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents pdbJudgement As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents pdbInterest As FENRIZA.GalsaLix.CourtDateBox
End Class
