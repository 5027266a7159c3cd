<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearchCaseBonds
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSearchCaseBonds))
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.pnlFG = New System.Windows.Forms.Panel()
        Me.fgBonds = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.chkSelectAll = New System.Windows.Forms.CheckBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.pnlCaseSearch = New System.Windows.Forms.Panel()
        Me.lblCaseNumber = New System.Windows.Forms.Label()
        Me.btnSearchCase = New System.Windows.Forms.Button()
        Me.pnlBase.SuspendLayout()
        Me.pnlFG.SuspendLayout()
        CType(Me.fgBonds, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlButtons.SuspendLayout()
        Me.pnlCaseSearch.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.pnlFG)
        Me.pnlBase.Controls.Add(Me.pnlButtons)
        Me.pnlBase.Controls.Add(Me.pnlCaseSearch)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(639, 389)
        Me.pnlBase.TabIndex = 0
        '
        'pnlFG
        '
        Me.pnlFG.Controls.Add(Me.fgBonds)
        Me.pnlFG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFG.Location = New System.Drawing.Point(0, 45)
        Me.pnlFG.Name = "pnlFG"
        Me.pnlFG.Size = New System.Drawing.Size(639, 302)
        Me.pnlFG.TabIndex = 2
        '
        'fgBonds
        '
        Me.fgBonds.ColumnInfo = "10,1,0,0,0,85,Columns:0{Width:20;}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.fgBonds.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgBonds.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
        Me.fgBonds.ExtendLastCol = True
        Me.fgBonds.Location = New System.Drawing.Point(0, 0)
        Me.fgBonds.Name = "fgBonds"
        Me.fgBonds.Rows.DefaultSize = 17
        Me.fgBonds.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgBonds.Size = New System.Drawing.Size(639, 302)
        Me.fgBonds.StyleInfo = resources.GetString("fgBonds.StyleInfo")
        Me.fgBonds.TabIndex = 0
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.chkSelectAll)
        Me.pnlButtons.Controls.Add(Me.btnOK)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 347)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(639, 42)
        Me.pnlButtons.TabIndex = 1
        '
        'chkSelectAll
        '
        Me.chkSelectAll.AutoSize = True
        Me.chkSelectAll.Location = New System.Drawing.Point(36, 15)
        Me.chkSelectAll.Name = "chkSelectAll"
        Me.chkSelectAll.Size = New System.Drawing.Size(70, 17)
        Me.chkSelectAll.TabIndex = 2
        Me.chkSelectAll.Text = "Select All"
        Me.chkSelectAll.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(458, 11)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(553, 11)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'pnlCaseSearch
        '
        Me.pnlCaseSearch.Controls.Add(Me.lblCaseNumber)
        Me.pnlCaseSearch.Controls.Add(Me.btnSearchCase)
        Me.pnlCaseSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCaseSearch.Location = New System.Drawing.Point(0, 0)
        Me.pnlCaseSearch.Name = "pnlCaseSearch"
        Me.pnlCaseSearch.Size = New System.Drawing.Size(639, 45)
        Me.pnlCaseSearch.TabIndex = 0
        '
        'lblCaseNumber
        '
        Me.lblCaseNumber.AutoSize = True
        Me.lblCaseNumber.Location = New System.Drawing.Point(33, 17)
        Me.lblCaseNumber.Name = "lblCaseNumber"
        Me.lblCaseNumber.Size = New System.Drawing.Size(71, 13)
        Me.lblCaseNumber.TabIndex = 1
        Me.lblCaseNumber.Text = "Case Number"
        '
        'btnSearchCase
        '
        Me.btnSearchCase.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSearchCase.Location = New System.Drawing.Point(498, 12)
        Me.btnSearchCase.Name = "btnSearchCase"
        Me.btnSearchCase.Size = New System.Drawing.Size(112, 23)
        Me.btnSearchCase.TabIndex = 0
        Me.btnSearchCase.Text = "Search Case"
        Me.btnSearchCase.UseVisualStyleBackColor = True
        '
        'frmSearchCaseBonds
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(639, 389)
        Me.Controls.Add(Me.pnlBase)
        Me.EnterBehavesAsTab = False
        Me.Name = "frmSearchCaseBonds"
        Me.Text = "Select Bond"
        Me.pnlBase.ResumeLayout(False)
        Me.pnlFG.ResumeLayout(False)
        CType(Me.fgBonds, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlButtons.ResumeLayout(False)
        Me.pnlButtons.PerformLayout()
        Me.pnlCaseSearch.ResumeLayout(False)
        Me.pnlCaseSearch.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents pnlFG As System.Windows.Forms.Panel
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents pnlCaseSearch As System.Windows.Forms.Panel
    Friend WithEvents fgBonds As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lblCaseNumber As System.Windows.Forms.Label
    Friend WithEvents btnSearchCase As System.Windows.Forms.Button
    Friend WithEvents chkSelectAll As System.Windows.Forms.CheckBox
End Class
