<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucChargeGrid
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucChargeGrid))
        Me.ugbParty = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pnlPartyGrid = New System.Windows.Forms.Panel()
        Me.cboCaseType = New System.Windows.Forms.ComboBox()
        Me.lblCaseType = New System.Windows.Forms.Label()
        Me.otlInititalStatute = New FENRIZA.GalsaLix.CourtTranslatedLabel()
        Me.pttInitialStatuteCode = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.lblFineAmount = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblStatute = New System.Windows.Forms.Label()
        Me.pnlMultiple = New System.Windows.Forms.Panel()
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.utmMultiple = New System.Windows.Forms.ToolStrip()
        Me.btnAdd = New System.Windows.Forms.ToolStripButton()
        Me.btnDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnUp = New System.Windows.Forms.ToolStripButton()
        Me.btnDown = New System.Windows.Forms.ToolStripButton()
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner()
        CType(Me.ugbParty, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbParty.SuspendLayout()
        Me.pnlPartyGrid.SuspendLayout()
        Me.pnlMultiple.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.utmMultiple.SuspendLayout()
        Me.SuspendLayout()
        '
        'ugbParty
        '
        Me.ugbParty.Controls.Add(Me.pnlPartyGrid)
        Me.ugbParty.Controls.Add(Me.pnlMultiple)
        Me.ugbParty.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Tahoma"
        Me.ugbParty.HeaderAppearance = Appearance1
        Me.ugbParty.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.ugbParty.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbParty.Location = New System.Drawing.Point(0, 0)
        Me.ugbParty.Name = "ugbParty"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbParty, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbParty, Nothing)
        Me.ugbParty.Size = New System.Drawing.Size(329, 494)
        Me.ugbParty.TabIndex = 4
        Me.ugbParty.Text = "Charge Information"
        Me.ugbParty.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'pnlPartyGrid
        '
        Me.pnlPartyGrid.AutoScroll = True
        Me.pnlPartyGrid.Controls.Add(Me.cboCaseType)
        Me.pnlPartyGrid.Controls.Add(Me.lblCaseType)
        Me.pnlPartyGrid.Controls.Add(Me.otlInititalStatute)
        Me.pnlPartyGrid.Controls.Add(Me.pttInitialStatuteCode)
        Me.pnlPartyGrid.Controls.Add(Me.lblFineAmount)
        Me.pnlPartyGrid.Controls.Add(Me.Label2)
        Me.pnlPartyGrid.Controls.Add(Me.Label1)
        Me.pnlPartyGrid.Controls.Add(Me.lblStatute)
        Me.pnlPartyGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPartyGrid.Location = New System.Drawing.Point(3, 21)
        Me.pnlPartyGrid.Name = "pnlPartyGrid"
        Me.pnlPartyGrid.Padding = New System.Windows.Forms.Padding(0, 5, 5, 0)
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlPartyGrid, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlPartyGrid, Nothing)
        Me.pnlPartyGrid.Size = New System.Drawing.Size(323, 470)
        Me.pnlPartyGrid.TabIndex = 0
        '
        'cboCaseType
        '
        Me.cboCaseType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCaseType.FormattingEnabled = True
        Me.cboCaseType.Location = New System.Drawing.Point(93, 99)
        Me.cboCaseType.Name = "cboCaseType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboCaseType, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboCaseType, Nothing)
        Me.cboCaseType.Size = New System.Drawing.Size(188, 21)
        Me.cboCaseType.TabIndex = 47
        '
        'lblCaseType
        '
        Me.lblCaseType.AutoSize = True
        Me.lblCaseType.Location = New System.Drawing.Point(8, 102)
        Me.lblCaseType.Name = "lblCaseType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCaseType, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCaseType, Nothing)
        Me.lblCaseType.Size = New System.Drawing.Size(58, 13)
        Me.lblCaseType.TabIndex = 48
        Me.lblCaseType.Text = "Case T&ype"
        '
        'otlInititalStatute
        '
        Me.otlInititalStatute.AutoSize = True
        Me.otlInititalStatute.BackColor = System.Drawing.Color.Transparent
        Me.otlInititalStatute.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.otlInititalStatute.Location = New System.Drawing.Point(90, 43)
        Me.otlInititalStatute.Name = "otlInititalStatute"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.otlInititalStatute, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.otlInititalStatute, Nothing)
        Me.otlInititalStatute.FENRIZADisplayClass = "g.Statutes"
        Me.otlInititalStatute.FENRIZADisplayField = "StatuteShortDescription"
        Me.otlInititalStatute.FENRIZAFilter.Field = Nothing
        Me.otlInititalStatute.FENRIZAFilter.Value = Nothing
        Me.otlInititalStatute.FENRIZAValueMember = "StatuteID"
        Me.otlInititalStatute.Size = New System.Drawing.Size(81, 13)
        Me.otlInititalStatute.TabIndex = 46
        Me.otlInititalStatute.Text = "ISN 1234567"
        Me.otlInititalStatute.Value = Nothing
        '
        'pttInitialStatuteCode
        '
        Me.pttInitialStatuteCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pttInitialStatuteCode.DisplayClassObject = Nothing
        Me.pttInitialStatuteCode.Location = New System.Drawing.Point(93, 10)
        Me.pttInitialStatuteCode.Name = "pttInitialStatuteCode"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttInitialStatuteCode, "InitialStatuteID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttInitialStatuteCode, "CaseCharge")
        Me.pttInitialStatuteCode.FENRIZADisplayClass = "g.Statutes"
        Me.pttInitialStatuteCode.FENRIZADisplayMember = "UserDefinedCodeAndDescription"
        Me.pttInitialStatuteCode.FENRIZAEnforceList = False
        Me.pttInitialStatuteCode.FENRIZAFilter.Field = "Active"
        Me.pttInitialStatuteCode.FENRIZAFilter.Value = "True"
        Me.pttInitialStatuteCode.FENRIZAForceUpperCase = True
        Me.pttInitialStatuteCode.FENRIZAValueMember = "StatuteID"
        Me.pttInitialStatuteCode.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttInitialStatuteCode.Size = New System.Drawing.Size(188, 20)
        Me.pttInitialStatuteCode.TabIndex = 45
        Me.pttInitialStatuteCode.Tag = "tblCitation.StatuteID"
        Me.pttInitialStatuteCode.Value = ""
        '
        'lblFineAmount
        '
        Me.lblFineAmount.AutoEllipsis = True
        Me.lblFineAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFineAmount.Location = New System.Drawing.Point(90, 70)
        Me.lblFineAmount.Name = "lblFineAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblFineAmount, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblFineAmount, Nothing)
        Me.lblFineAmount.Size = New System.Drawing.Size(69, 22)
        Me.lblFineAmount.TabIndex = 5
        Me.lblFineAmount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 75)
        Me.Label2.Name = "Label2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label2, Nothing)
        Me.Label2.Size = New System.Drawing.Size(66, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Fine Amount"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 43)
        Me.Label1.Name = "Label1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label1, Nothing)
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Description"
        '
        'lblStatute
        '
        Me.lblStatute.AutoSize = True
        Me.lblStatute.Location = New System.Drawing.Point(6, 13)
        Me.lblStatute.Name = "lblStatute"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblStatute, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblStatute, Nothing)
        Me.lblStatute.Size = New System.Drawing.Size(41, 13)
        Me.lblStatute.TabIndex = 0
        Me.lblStatute.Text = "Statute"
        '
        'pnlMultiple
        '
        Me.pnlMultiple.Controls.Add(Me.fg)
        Me.pnlMultiple.Controls.Add(Me.utmMultiple)
        Me.pnlMultiple.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMultiple.Location = New System.Drawing.Point(3, 21)
        Me.pnlMultiple.Name = "pnlMultiple"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlMultiple, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlMultiple, Nothing)
        Me.pnlMultiple.Size = New System.Drawing.Size(323, 470)
        Me.pnlMultiple.TabIndex = 1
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
        Me.fg.Location = New System.Drawing.Point(0, 25)
        Me.fg.Name = "fg"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.fg, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.fg, Nothing)
        Me.fg.Rows.Count = 3
        Me.fg.Rows.DefaultSize = 19
        Me.fg.Rows.MinSize = 20
        Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fg.Size = New System.Drawing.Size(323, 445)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 5
        '
        'utmMultiple
        '
        Me.utmMultiple.AutoSize = False
        Me.utmMultiple.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.utmMultiple.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.utmMultiple.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAdd, Me.btnDelete, Me.ToolStripSeparator1, Me.btnUp, Me.btnDown})
        Me.utmMultiple.Location = New System.Drawing.Point(0, 0)
        Me.utmMultiple.Name = "utmMultiple"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.utmMultiple, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.utmMultiple, Nothing)
        Me.utmMultiple.Size = New System.Drawing.Size(323, 25)
        Me.utmMultiple.TabIndex = 0
        Me.utmMultiple.Text = "ToolStrip1"
        '
        'btnAdd
        '
        Me.btnAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAdd.Image = My.Resources.Resources.Add_16
        Me.btnAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(23, 22)
        Me.btnAdd.Text = "Add Charge"
        '
        'btnDelete
        '
        Me.btnDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDelete.Image = My.Resources.Resources.Delete_16
        Me.btnDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(23, 22)
        Me.btnDelete.Text = "Delete Charge"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnUp
        '
        Me.btnUp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnUp.Image = My.Resources.Resources.Navigation_Blue_Up_16
        Me.btnUp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(23, 22)
        Me.btnUp.Text = "Move Charge Up"
        '
        'btnDown
        '
        Me.btnDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDown.Image = My.Resources.Resources.Navigation_Blue_Down_16
        Me.btnDown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(23, 22)
        Me.btnDown.Text = "Move Charge Down"
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'ucChargeGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.ugbParty)
        Me.Name = "ucChargeGrid"
        Me.Size = New System.Drawing.Size(329, 494)
        CType(Me.ugbParty, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbParty.ResumeLayout(False)
        Me.pnlPartyGrid.ResumeLayout(False)
        Me.pnlPartyGrid.PerformLayout()
        Me.pnlMultiple.ResumeLayout(False)
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.utmMultiple.ResumeLayout(False)
        Me.utmMultiple.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ugbParty As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents pnlPartyGrid As System.Windows.Forms.Panel
    Friend WithEvents lblStatute As System.Windows.Forms.Label
    Friend WithEvents lblFineAmount As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FenrizaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner
    Friend WithEvents cboCaseType As System.Windows.Forms.ComboBox
    Friend WithEvents lblCaseType As System.Windows.Forms.Label
    Friend WithEvents pnlMultiple As System.Windows.Forms.Panel
    Friend WithEvents utmMultiple As System.Windows.Forms.ToolStrip
    Friend WithEvents otlInititalStatute As FENRIZA.GalsaLix.CourtTranslatedLabel
    Friend WithEvents pttInitialStatuteCode As FENRIZA.GalsaLix.CourtTranslatedTextBox
    Friend WithEvents btnAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnUp As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDown As System.Windows.Forms.ToolStripButton
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
End Class
