<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReleaseBond
    Inherits FENRIZA.DradaNo.FENRIZAForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReleaseBond))
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.pnlBondUsage = New System.Windows.Forms.Panel()
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.lblBalance = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnAddCases = New System.Windows.Forms.Button()
        Me.btnSplitCheck = New System.Windows.Forms.Button()
        Me.chkReleaseWithoutPayingFees = New System.Windows.Forms.CheckBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.chkReclaimForCounty = New System.Windows.Forms.CheckBox()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.chkSelect = New System.Windows.Forms.CheckBox()
        Me.txtPortion = New System.Windows.Forms.TextBox()
        Me.chkReleasePortion = New System.Windows.Forms.CheckBox()
        Me.lblBondAmountAvailable = New System.Windows.Forms.Label()
        Me.lblBondInfo = New System.Windows.Forms.Label()
        Me.pnlBase.SuspendLayout()
        Me.pnlBondUsage.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlButtons.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.pnlBondUsage)
        Me.pnlBase.Controls.Add(Me.pnlButtons)
        Me.pnlBase.Controls.Add(Me.pnlHeader)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(795, 418)
        Me.pnlBase.TabIndex = 0
        '
        'pnlBondUsage
        '
        Me.pnlBondUsage.AutoScroll = True
        Me.pnlBondUsage.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlBondUsage.Controls.Add(Me.fg)
        Me.pnlBondUsage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBondUsage.Location = New System.Drawing.Point(0, 71)
        Me.pnlBondUsage.Name = "pnlBondUsage"
        Me.pnlBondUsage.Size = New System.Drawing.Size(795, 254)
        Me.pnlBondUsage.TabIndex = 2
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
        Me.fg.Location = New System.Drawing.Point(0, 0)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 5
        Me.fg.Rows.DefaultSize = 17
        Me.fg.Rows.MinSize = 20
        Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fg.ShowCursor = True
        Me.fg.ShowSortPosition = C1.Win.C1FlexGrid.ShowSortPositionEnum.None
        Me.fg.Size = New System.Drawing.Size(795, 254)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 8
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.lblBalance)
        Me.pnlButtons.Controls.Add(Me.Label1)
        Me.pnlButtons.Controls.Add(Me.btnAddCases)
        Me.pnlButtons.Controls.Add(Me.btnSplitCheck)
        Me.pnlButtons.Controls.Add(Me.chkReleaseWithoutPayingFees)
        Me.pnlButtons.Controls.Add(Me.btnOK)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Controls.Add(Me.chkReclaimForCounty)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 325)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(795, 93)
        Me.pnlButtons.TabIndex = 1
        '
        'lblBalance
        '
        Me.lblBalance.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBalance.AutoSize = True
        Me.lblBalance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalance.Location = New System.Drawing.Point(692, 15)
        Me.lblBalance.Name = "lblBalance"
        Me.lblBalance.Size = New System.Drawing.Size(39, 13)
        Me.lblBalance.TabIndex = 6
        Me.lblBalance.Text = "$0.00"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(611, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Balance:"
        '
        'btnAddCases
        '
        Me.btnAddCases.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddCases.Location = New System.Drawing.Point(580, 54)
        Me.btnAddCases.Name = "btnAddCases"
        Me.btnAddCases.Size = New System.Drawing.Size(75, 23)
        Me.btnAddCases.TabIndex = 4
        Me.btnAddCases.Text = "Add Cases"
        Me.btnAddCases.UseVisualStyleBackColor = True
        '
        'btnSplitCheck
        '
        Me.btnSplitCheck.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSplitCheck.Location = New System.Drawing.Point(445, 54)
        Me.btnSplitCheck.Name = "btnSplitCheck"
        Me.btnSplitCheck.Size = New System.Drawing.Size(124, 23)
        Me.btnSplitCheck.TabIndex = 3
        Me.btnSplitCheck.Text = "Split Depositor Check"
        Me.btnSplitCheck.UseVisualStyleBackColor = True
        '
        'chkReleaseWithoutPayingFees
        '
        Me.chkReleaseWithoutPayingFees.AutoSize = True
        Me.chkReleaseWithoutPayingFees.Location = New System.Drawing.Point(15, 58)
        Me.chkReleaseWithoutPayingFees.Name = "chkReleaseWithoutPayingFees"
        Me.chkReleaseWithoutPayingFees.Size = New System.Drawing.Size(253, 17)
        Me.chkReleaseWithoutPayingFees.TabIndex = 2
        Me.chkReleaseWithoutPayingFees.Text = "Release Without Paying Fees (requires override)"
        Me.chkReleaseWithoutPayingFees.UseVisualStyleBackColor = True
        Me.chkReleaseWithoutPayingFees.Visible = False
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(661, 54)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(57, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(724, 54)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(55, 23)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'chkReclaimForCounty
        '
        Me.chkReclaimForCounty.AutoSize = True
        Me.chkReclaimForCounty.Location = New System.Drawing.Point(15, 37)
        Me.chkReclaimForCounty.Name = "chkReclaimForCounty"
        Me.chkReclaimForCounty.Size = New System.Drawing.Size(153, 17)
        Me.chkReclaimForCounty.TabIndex = 0
        Me.chkReclaimForCounty.Text = "Claim remainder for county."
        Me.chkReclaimForCounty.UseVisualStyleBackColor = True
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(Me.chkSelect)
        Me.pnlHeader.Controls.Add(Me.txtPortion)
        Me.pnlHeader.Controls.Add(Me.chkReleasePortion)
        Me.pnlHeader.Controls.Add(Me.lblBondAmountAvailable)
        Me.pnlHeader.Controls.Add(Me.lblBondInfo)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(795, 71)
        Me.pnlHeader.TabIndex = 0
        '
        'chkSelect
        '
        Me.chkSelect.AutoSize = True
        Me.chkSelect.Location = New System.Drawing.Point(15, 48)
        Me.chkSelect.Name = "chkSelect"
        Me.chkSelect.Size = New System.Drawing.Size(70, 17)
        Me.chkSelect.TabIndex = 5
        Me.chkSelect.Text = "Select All"
        Me.chkSelect.UseVisualStyleBackColor = True
        '
        'txtPortion
        '
        Me.txtPortion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPortion.Location = New System.Drawing.Point(678, 35)
        Me.txtPortion.Name = "txtPortion"
        Me.txtPortion.Size = New System.Drawing.Size(97, 20)
        Me.txtPortion.TabIndex = 4
        '
        'chkReleasePortion
        '
        Me.chkReleasePortion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkReleasePortion.AutoSize = True
        Me.chkReleasePortion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkReleasePortion.Location = New System.Drawing.Point(544, 37)
        Me.chkReleasePortion.Name = "chkReleasePortion"
        Me.chkReleasePortion.Size = New System.Drawing.Size(116, 17)
        Me.chkReleasePortion.TabIndex = 3
        Me.chkReleasePortion.Text = "Release Portion"
        Me.chkReleasePortion.UseVisualStyleBackColor = True
        '
        'lblBondAmountAvailable
        '
        Me.lblBondAmountAvailable.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBondAmountAvailable.AutoSize = True
        Me.lblBondAmountAvailable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBondAmountAvailable.Location = New System.Drawing.Point(540, 19)
        Me.lblBondAmountAvailable.Name = "lblBondAmountAvailable"
        Me.lblBondAmountAvailable.Size = New System.Drawing.Size(150, 13)
        Me.lblBondAmountAvailable.TabIndex = 1
        Me.lblBondAmountAvailable.Text = "Bond Amount Available:  "
        Me.lblBondAmountAvailable.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBondInfo
        '
        Me.lblBondInfo.AutoSize = True
        Me.lblBondInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBondInfo.Location = New System.Drawing.Point(12, 19)
        Me.lblBondInfo.Name = "lblBondInfo"
        Me.lblBondInfo.Size = New System.Drawing.Size(124, 16)
        Me.lblBondInfo.TabIndex = 0
        Me.lblBondInfo.Text = "Bond Information"
        '
        'frmReleaseBond
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(795, 418)
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "frmReleaseBond"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Proposed Disbursement"
        Me.pnlBase.ResumeLayout(False)
        Me.pnlBondUsage.ResumeLayout(False)
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlButtons.ResumeLayout(False)
        Me.pnlButtons.PerformLayout()
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents lblBondAmountAvailable As System.Windows.Forms.Label
    Friend WithEvents lblBondInfo As System.Windows.Forms.Label
    Friend WithEvents pnlBondUsage As System.Windows.Forms.Panel
    Friend WithEvents chkReleaseWithoutPayingFees As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSplitCheck As System.Windows.Forms.Button
    Friend WithEvents btnAddCases As System.Windows.Forms.Button
    Friend WithEvents txtPortion As System.Windows.Forms.TextBox
    Friend WithEvents chkReleasePortion As System.Windows.Forms.CheckBox
    Friend WithEvents chkReclaimForCounty As System.Windows.Forms.CheckBox
    Friend WithEvents lblBalance As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents chkSelect As System.Windows.Forms.CheckBox
End Class
