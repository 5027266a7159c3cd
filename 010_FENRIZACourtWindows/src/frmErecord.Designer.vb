<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmErecord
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
        Me.components = New System.ComponentModel.Container()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmErecord))
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.lblDocType = New System.Windows.Forms.Label()
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.fgPlaintiffs = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.fgDefendants = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.luDocumentTypeCode = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.pnlPlaintiff = New System.Windows.Forms.Panel()
        Me.pnlDefendant = New System.Windows.Forms.Panel()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.spMainHorizontal = New System.Windows.Forms.Splitter()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.fgPlaintiffs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.fgDefendants, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPlaintiff.SuspendLayout()
        Me.pnlDefendant.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblDocType
        '
        Me.lblDocType.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDocType.AutoSize = True
        Me.lblDocType.Location = New System.Drawing.Point(12, 16)
        Me.lblDocType.Name = "lblDocType"
        Me.lblDocType.Size = New System.Drawing.Size(83, 13)
        Me.lblDocType.TabIndex = 1
        Me.lblDocType.Text = "Document Type"
        '
        'UltraGroupBox2
        '
        Me.UltraGroupBox2.Controls.Add(Me.Panel5)
        Me.UltraGroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance15.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance15.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance15.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance15.FontData.BoldAsString = "True"
        Appearance15.FontData.Name = "Tahoma"
        Me.UltraGroupBox2.HeaderAppearance = Appearance15
        Me.UltraGroupBox2.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.UltraGroupBox2.HeaderPosition = CType(2, Infragistics.Win.Misc.GroupBoxHeaderPosition)
        Me.UltraGroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.Size = New System.Drawing.Size(668, 153)
        Me.UltraGroupBox2.TabIndex = 6
        Me.UltraGroupBox2.Text = "Plaintiff(s)"
        Me.UltraGroupBox2.ViewStyle = CType(3, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.fgPlaintiffs)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(3, 21)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(662, 129)
        Me.Panel5.TabIndex = 0
        '
        'fgPlaintiffs
        '
        Me.fgPlaintiffs.AllowAddNew = True
        Me.fgPlaintiffs.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgPlaintiffs.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgPlaintiffs.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgPlaintiffs.ColumnInfo = resources.GetString("fgPlaintiffs.ColumnInfo")
        Me.fgPlaintiffs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgPlaintiffs.ExtendLastCol = True
        Me.fgPlaintiffs.Location = New System.Drawing.Point(0, 0)
        Me.fgPlaintiffs.Name = "fgPlaintiffs"
        Me.fgPlaintiffs.Rows.Count = 5
        Me.fgPlaintiffs.Rows.DefaultSize = 17
        Me.fgPlaintiffs.Size = New System.Drawing.Size(662, 129)
        Me.fgPlaintiffs.StyleInfo = resources.GetString("fgPlaintiffs.StyleInfo")
        Me.fgPlaintiffs.TabIndex = 3
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Controls.Add(Me.Panel1)
        Me.UltraGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance14.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance14.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance14.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance14.FontData.BoldAsString = "True"
        Appearance14.FontData.Name = "Tahoma"
        Me.UltraGroupBox1.HeaderAppearance = Appearance14
        Me.UltraGroupBox1.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.UltraGroupBox1.HeaderPosition = CType(2, Infragistics.Win.Misc.GroupBoxHeaderPosition)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(668, 252)
        Me.UltraGroupBox1.TabIndex = 7
        Me.UltraGroupBox1.Text = "Defendant(s)"
        Me.UltraGroupBox1.ViewStyle = CType(3, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.fgDefendants)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 21)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(662, 228)
        Me.Panel1.TabIndex = 0
        '
        'fgDefendants
        '
        Me.fgDefendants.AllowAddNew = True
        Me.fgDefendants.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgDefendants.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgDefendants.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgDefendants.ColumnInfo = resources.GetString("fgDefendants.ColumnInfo")
        Me.fgDefendants.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgDefendants.ExtendLastCol = True
        Me.fgDefendants.Location = New System.Drawing.Point(0, 0)
        Me.fgDefendants.Name = "fgDefendants"
        Me.fgDefendants.Rows.Count = 5
        Me.fgDefendants.Rows.DefaultSize = 17
        Me.fgDefendants.Size = New System.Drawing.Size(662, 228)
        Me.fgDefendants.StyleInfo = resources.GetString("fgDefendants.StyleInfo")
        Me.fgDefendants.TabIndex = 4
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(500, 11)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 9
        Me.btnOk.Text = "Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(581, 11)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'luDocumentTypeCode
        '
        Me.luDocumentTypeCode.AllowedLookupCodes = ""
        Me.luDocumentTypeCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.luDocumentTypeCode.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.luDocumentTypeCode.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.luDocumentTypeCode.FormattingEnabled = True
        Me.luDocumentTypeCode.InGrid = False
        Me.luDocumentTypeCode.Location = New System.Drawing.Point(101, 13)
        Me.luDocumentTypeCode.LookupGroup = "RecordDocumentTypes"
        Me.luDocumentTypeCode.MaxWidth = 359
        Me.luDocumentTypeCode.Name = "luDocumentTypeCode"
        Me.luDocumentTypeCode.ReadOnly = False
        Me.luDocumentTypeCode.SelectedCode = ""
        Me.luDocumentTypeCode.SelectedItem = Nothing
        Me.luDocumentTypeCode.SelectedValue = ""
        Me.luDocumentTypeCode.Size = New System.Drawing.Size(359, 21)
        Me.luDocumentTypeCode.TabAfterSelection = False
        Me.luDocumentTypeCode.TabIndex = 11
        '
        'pnlPlaintiff
        '
        Me.pnlPlaintiff.Controls.Add(Me.UltraGroupBox2)
        Me.pnlPlaintiff.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlPlaintiff.Location = New System.Drawing.Point(0, 0)
        Me.pnlPlaintiff.Name = "pnlPlaintiff"
        Me.pnlPlaintiff.Size = New System.Drawing.Size(668, 153)
        Me.pnlPlaintiff.TabIndex = 12
        '
        'pnlDefendant
        '
        Me.pnlDefendant.Controls.Add(Me.UltraGroupBox1)
        Me.pnlDefendant.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDefendant.Location = New System.Drawing.Point(0, 153)
        Me.pnlDefendant.Name = "pnlDefendant"
        Me.pnlDefendant.Size = New System.Drawing.Size(668, 252)
        Me.pnlDefendant.TabIndex = 13
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.luDocumentTypeCode)
        Me.pnlBottom.Controls.Add(Me.lblDocType)
        Me.pnlBottom.Controls.Add(Me.btnOk)
        Me.pnlBottom.Controls.Add(Me.btnCancel)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 355)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(668, 50)
        Me.pnlBottom.TabIndex = 14
        '
        'spMainHorizontal
        '
        Me.spMainHorizontal.Dock = System.Windows.Forms.DockStyle.Top
        Me.spMainHorizontal.Location = New System.Drawing.Point(0, 153)
        Me.spMainHorizontal.Name = "spMainHorizontal"
        Me.spMainHorizontal.Size = New System.Drawing.Size(668, 3)
        Me.spMainHorizontal.TabIndex = 15
        Me.spMainHorizontal.TabStop = False
        '
        'frmErecord
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(668, 405)
        Me.ControlBox = False
        Me.Controls.Add(Me.spMainHorizontal)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.pnlDefendant)
        Me.Controls.Add(Me.pnlPlaintiff)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(486, 418)
        Me.Name = "frmErecord"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Record Document - Select Names"
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        CType(Me.fgPlaintiffs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.fgDefendants, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPlaintiff.ResumeLayout(False)
        Me.pnlDefendant.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents lblDocType As System.Windows.Forms.Label
    Private WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents Panel5 As System.Windows.Forms.Panel
    Private WithEvents fgPlaintiffs As C1.Win.C1FlexGrid.C1FlexGrid
    Private WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents fgDefendants As C1.Win.C1FlexGrid.C1FlexGrid
    Private WithEvents btnOk As System.Windows.Forms.Button
    Private WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents luDocumentTypeCode As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents pnlPlaintiff As System.Windows.Forms.Panel
    Friend WithEvents pnlDefendant As System.Windows.Forms.Panel
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents spMainHorizontal As System.Windows.Forms.Splitter
End Class
