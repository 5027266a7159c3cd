<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMultiEditPartyDisposition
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
        Me.components = New System.ComponentModel.Container()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMultiEditPartyDisposition))
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.ptdDispositionDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboJudges = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lvParties = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnSelectAll = New System.Windows.Forms.Button()
        Me.btnClearAll = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ugbParties = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.chkParties = New System.Windows.Forms.CheckBox()
        Me.ugbDisposition = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.luDisposition = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.ugbParties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbParties.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugbDisposition, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbDisposition.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(260, 7)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 6
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(341, 7)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'ptdDispositionDate
        '
        Me.ptdDispositionDate.BackColor = System.Drawing.Color.AliceBlue
        Me.ptdDispositionDate.Location = New System.Drawing.Point(119, 43)
        Me.ptdDispositionDate.LookupKeyCode = System.Windows.Forms.Keys.F9
        Me.ptdDispositionDate.MaxDate = New Date(9997, 12, 31, 0, 0, 0, 0)
        Me.ptdDispositionDate.MinDate = New Date(CType(0, Long))
        Me.ptdDispositionDate.Name = "ptdDispositionDate"
        Me.ptdDispositionDate.Size = New System.Drawing.Size(110, 21)
        Me.ptdDispositionDate.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Disposition Date:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Disposition Code:"
        '
        'cboJudges
        '
        Me.cboJudges.FormattingEnabled = True
        Me.cboJudges.Location = New System.Drawing.Point(119, 73)
        Me.cboJudges.Name = "cboJudges"
        Me.cboJudges.Size = New System.Drawing.Size(199, 21)
        Me.cboJudges.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 76)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(106, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Judge At Disposition:"
        '
        'lvParties
        '
        Me.lvParties.BackColor = System.Drawing.SystemColors.Window
        Me.lvParties.CheckBoxes = True
        Me.lvParties.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lvParties.FullRowSelect = True
        Me.lvParties.Location = New System.Drawing.Point(12, 175)
        Me.lvParties.Name = "lvParties"
        Me.lvParties.Size = New System.Drawing.Size(342, 203)
        Me.lvParties.TabIndex = 5
        Me.lvParties.UseCompatibleStateImageBehavior = False
        Me.lvParties.View = System.Windows.Forms.View.Details
        Me.lvParties.Visible = False
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Party Type"
        Me.ColumnHeader1.Width = 110
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Party Name"
        Me.ColumnHeader2.Width = 201
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 156)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(148, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Apply to the Following Parties:"
        Me.Label4.Visible = False
        '
        'btnSelectAll
        '
        Me.btnSelectAll.Location = New System.Drawing.Point(228, 149)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(60, 20)
        Me.btnSelectAll.TabIndex = 3
        Me.btnSelectAll.Text = "select all"
        Me.btnSelectAll.UseVisualStyleBackColor = True
        Me.btnSelectAll.Visible = False
        '
        'btnClearAll
        '
        Me.btnClearAll.Location = New System.Drawing.Point(294, 149)
        Me.btnClearAll.Name = "btnClearAll"
        Me.btnClearAll.Size = New System.Drawing.Size(60, 20)
        Me.btnClearAll.TabIndex = 4
        Me.btnClearAll.Text = "clear all"
        Me.btnClearAll.UseVisualStyleBackColor = True
        Me.btnClearAll.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnOk)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 388)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(420, 37)
        Me.Panel1.TabIndex = 8
        '
        'ugbParties
        '
        Me.ugbParties.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ugbParties.Controls.Add(Me.Panel2)
        Me.ugbParties.Controls.Add(Me.chkParties)
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Tahoma"
        Me.ugbParties.HeaderAppearance = Appearance1
        Me.ugbParties.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.ugbParties.HeaderPosition = CType(2, Infragistics.Win.Misc.GroupBoxHeaderPosition)
        Me.ugbParties.Location = New System.Drawing.Point(12, 138)
        Me.ugbParties.Name = "ugbParties"
        Me.ugbParties.Size = New System.Drawing.Size(396, 240)
        Me.ugbParties.TabIndex = 38
        Me.ugbParties.Text = "        Parties"
        Me.ugbParties.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.fg)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 21)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(390, 216)
        Me.Panel2.TabIndex = 0
        '
        'fg
        '
        Me.fg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fg.ColumnInfo = resources.GetString("fg.ColumnInfo")
        Me.fg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fg.ExtendLastCol = True
        Me.fg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fg.Location = New System.Drawing.Point(0, 0)
        Me.fg.Name = "fg"
        Me.fg.Rows.DefaultSize = 17
        Me.fg.Rows.MinSize = 20
        Me.fg.Size = New System.Drawing.Size(390, 216)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 9
        '
        'chkParties
        '
        Me.chkParties.AutoSize = True
        Me.chkParties.Location = New System.Drawing.Point(15, 4)
        Me.chkParties.Name = "chkParties"
        Me.chkParties.Size = New System.Drawing.Size(15, 14)
        Me.chkParties.TabIndex = 10
        Me.chkParties.UseVisualStyleBackColor = True
        '
        'ugbDisposition
        '
        Me.ugbDisposition.Controls.Add(Me.Panel3)
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance2.FontData.BoldAsString = "True"
        Appearance2.FontData.Name = "Tahoma"
        Me.ugbDisposition.HeaderAppearance = Appearance2
        Me.ugbDisposition.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.ugbDisposition.HeaderPosition = CType(2, Infragistics.Win.Misc.GroupBoxHeaderPosition)
        Me.ugbDisposition.Location = New System.Drawing.Point(12, 6)
        Me.ugbDisposition.Name = "ugbDisposition"
        Me.ugbDisposition.Size = New System.Drawing.Size(396, 126)
        Me.ugbDisposition.TabIndex = 39
        Me.ugbDisposition.Text = "Set Disposition"
        Me.ugbDisposition.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.luDisposition)
        Me.Panel3.Controls.Add(Me.ptdDispositionDate)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.cboJudges)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 21)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(390, 102)
        Me.Panel3.TabIndex = 0
        '
        'luDisposition
        '
        Me.luDisposition.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.luDisposition.FormattingEnabled = True
        Me.luDisposition.Location = New System.Drawing.Point(119, 13)
        Me.luDisposition.LookupGroup = "PartyDisposition"
        Me.luDisposition.MaxWidth = 199
        Me.luDisposition.Name = "luDisposition"
        Me.luDisposition.ReadOnly = False
        Me.luDisposition.SelectedItem = Nothing
        Me.luDisposition.SelectedValue = ""
        Me.luDisposition.Size = New System.Drawing.Size(199, 21)
        Me.luDisposition.TabIndex = 6
        '
        'frmMultiEditPartyDisposition
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(420, 425)
        Me.Controls.Add(Me.ugbDisposition)
        Me.Controls.Add(Me.ugbParties)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnClearAll)
        Me.Controls.Add(Me.btnSelectAll)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lvParties)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMultiEditPartyDisposition"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Multi Edit Party Disposition"
        Me.Panel1.ResumeLayout(False)
        CType(Me.ugbParties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbParties.ResumeLayout(False)
        Me.ugbParties.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugbDisposition, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbDisposition.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ptdDispositionDate As FENRIZA.DradaNo.FENRIZADateBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboJudges As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lvParties As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnClearAll As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ugbParties As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents fg As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents chkParties As System.Windows.Forms.CheckBox
    Friend WithEvents ugbDisposition As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents luDisposition As FENRIZA.Court.CourtControls.LookupComboBox

End Class
