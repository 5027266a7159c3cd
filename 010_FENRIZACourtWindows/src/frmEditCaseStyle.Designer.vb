<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditCaseStyle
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditCaseStyle))
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.ugbPlaintiff = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pnlParty = New System.Windows.Forms.Panel()
        Me.fgPlaintiff = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.ugbDefendant = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.fgDefendant = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Panel1.SuspendLayout()
        CType(Me.ugbPlaintiff, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbPlaintiff.SuspendLayout()
        Me.pnlParty.SuspendLayout()
        CType(Me.fgPlaintiff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugbDefendant, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbDefendant.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.fgDefendant, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnOK)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 290)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(817, 38)
        Me.Panel1.TabIndex = 0
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(734, 7)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(653, 7)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'ugbPlaintiff
        '
        Me.ugbPlaintiff.Controls.Add(Me.pnlParty)
        Me.ugbPlaintiff.Dock = System.Windows.Forms.DockStyle.Left
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Tahoma"
        Me.ugbPlaintiff.HeaderAppearance = Appearance1
        Me.ugbPlaintiff.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.ugbPlaintiff.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbPlaintiff.Location = New System.Drawing.Point(0, 0)
        Me.ugbPlaintiff.Name = "ugbPlaintiff"
        Me.ugbPlaintiff.Size = New System.Drawing.Size(399, 290)
        Me.ugbPlaintiff.TabIndex = 37
        Me.ugbPlaintiff.Text = "Plaintiff"
        Me.ugbPlaintiff.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'pnlParty
        '
        Me.pnlParty.Controls.Add(Me.fgPlaintiff)
        Me.pnlParty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlParty.Location = New System.Drawing.Point(3, 21)
        Me.pnlParty.Name = "pnlParty"
        Me.pnlParty.Size = New System.Drawing.Size(393, 266)
        Me.pnlParty.TabIndex = 0
        '
        'fgPlaintiff
        '
        Me.fgPlaintiff.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgPlaintiff.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgPlaintiff.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgPlaintiff.BackColor = System.Drawing.Color.AliceBlue
        Me.fgPlaintiff.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgPlaintiff.ColumnInfo = resources.GetString("fgPlaintiff.ColumnInfo")
        Me.fgPlaintiff.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgPlaintiff.ExtendLastCol = True
        Me.fgPlaintiff.Location = New System.Drawing.Point(0, 0)
        Me.fgPlaintiff.Name = "fgPlaintiff"
        Me.fgPlaintiff.Rows.Count = 13
        Me.fgPlaintiff.Rows.DefaultSize = 17
        Me.fgPlaintiff.Rows.MinSize = 20
        Me.fgPlaintiff.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgPlaintiff.Size = New System.Drawing.Size(393, 266)
        Me.fgPlaintiff.StyleInfo = resources.GetString("fgPlaintiff.StyleInfo")
        Me.fgPlaintiff.TabIndex = 4
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(399, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 290)
        Me.Splitter1.TabIndex = 38
        Me.Splitter1.TabStop = False
        '
        'ugbDefendant
        '
        Me.ugbDefendant.Controls.Add(Me.Panel2)
        Me.ugbDefendant.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance2.FontData.BoldAsString = "True"
        Appearance2.FontData.Name = "Tahoma"
        Me.ugbDefendant.HeaderAppearance = Appearance2
        Me.ugbDefendant.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.ugbDefendant.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbDefendant.Location = New System.Drawing.Point(402, 0)
        Me.ugbDefendant.Name = "ugbDefendant"
        Me.ugbDefendant.Size = New System.Drawing.Size(415, 290)
        Me.ugbDefendant.TabIndex = 39
        Me.ugbDefendant.Text = "Defendant"
        Me.ugbDefendant.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.fgDefendant)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 21)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(409, 266)
        Me.Panel2.TabIndex = 0
        '
        'fgDefendant
        '
        Me.fgDefendant.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgDefendant.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgDefendant.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgDefendant.BackColor = System.Drawing.Color.AliceBlue
        Me.fgDefendant.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgDefendant.ColumnInfo = resources.GetString("fgDefendant.ColumnInfo")
        Me.fgDefendant.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgDefendant.ExtendLastCol = True
        Me.fgDefendant.Location = New System.Drawing.Point(0, 0)
        Me.fgDefendant.Name = "fgDefendant"
        Me.fgDefendant.Rows.Count = 13
        Me.fgDefendant.Rows.DefaultSize = 17
        Me.fgDefendant.Rows.MinSize = 20
        Me.fgDefendant.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgDefendant.Size = New System.Drawing.Size(409, 266)
        Me.fgDefendant.StyleInfo = resources.GetString("fgDefendant.StyleInfo")
        Me.fgDefendant.TabIndex = 5
        '
        'frmEditCaseStyle
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(817, 328)
        Me.Controls.Add(Me.ugbDefendant)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.ugbPlaintiff)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEditCaseStyle"
        Me.Text = "Edit Case Style"
        Me.Panel1.ResumeLayout(False)
        CType(Me.ugbPlaintiff, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbPlaintiff.ResumeLayout(False)
        Me.pnlParty.ResumeLayout(False)
        CType(Me.fgPlaintiff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugbDefendant, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbDefendant.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.fgDefendant, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Private WithEvents ugbPlaintiff As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents pnlParty As System.Windows.Forms.Panel
    Friend WithEvents fgPlaintiff As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Private WithEvents ugbDefendant As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents fgDefendant As C1.Win.C1FlexGrid.C1FlexGrid
End Class
