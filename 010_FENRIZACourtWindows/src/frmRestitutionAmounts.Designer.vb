<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRestitutionAmounts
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
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRestitutionAmounts))
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.ugbVictims = New Infragistics.Win.Misc.UltraGroupBox()
        Me.fgVictims = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ugbResponsibleAmounts = New Infragistics.Win.Misc.UltraGroupBox()
        Me.chkJoint = New System.Windows.Forms.CheckBox()
        Me.fgResponsibleAmounts = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.pnlBase.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.ugbVictims, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbVictims.SuspendLayout()
        CType(Me.fgVictims, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugbResponsibleAmounts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbResponsibleAmounts.SuspendLayout()
        CType(Me.fgResponsibleAmounts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.SplitContainer1)
        Me.pnlBase.Controls.Add(Me.pnlButtons)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(522, 341)
        Me.pnlBase.TabIndex = 0
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.ugbVictims)
        Me.SplitContainer1.Panel1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 8)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.ugbResponsibleAmounts)
        Me.SplitContainer1.Panel2.Padding = New System.Windows.Forms.Padding(4, 8, 4, 4)
        Me.SplitContainer1.Size = New System.Drawing.Size(522, 301)
        Me.SplitContainer1.SplitterDistance = 161
        Me.SplitContainer1.TabIndex = 0
        '
        'ugbVictims
        '
        Appearance18.BackColor = System.Drawing.Color.AliceBlue
        Me.ugbVictims.ContentAreaAppearance = Appearance18
        Me.ugbVictims.Controls.Add(Me.fgVictims)
        Me.ugbVictims.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance23.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance23.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance23.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance23.FontData.BoldAsString = "True"
        Appearance23.FontData.Name = "Tahoma"
        Me.ugbVictims.HeaderAppearance = Appearance23
        Me.ugbVictims.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Etched
        Me.ugbVictims.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopCenter
        Me.ugbVictims.Location = New System.Drawing.Point(4, 4)
        Me.ugbVictims.Name = "ugbVictims"
        Me.ugbVictims.Size = New System.Drawing.Size(514, 149)
        Me.ugbVictims.TabIndex = 11
        Me.ugbVictims.Text = "Restitution Victims"
        Me.ugbVictims.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.VisualStudio2005
        '
        'fgVictims
        '
        Me.fgVictims.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgVictims.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgVictims.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgVictims.ColumnInfo = resources.GetString("fgVictims.ColumnInfo")
        Me.fgVictims.Dock = System.Windows.Forms.DockStyle.Top
        Me.fgVictims.ExtendLastCol = True
        Me.fgVictims.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgVictims.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgVictims.Location = New System.Drawing.Point(3, 21)
        Me.fgVictims.Name = "fgVictims"
        Me.fgVictims.Rows.Count = 6
        Me.fgVictims.Rows.DefaultSize = 17
        Me.fgVictims.Rows.MinSize = 20
        Me.fgVictims.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgVictims.Size = New System.Drawing.Size(508, 121)
        Me.fgVictims.StyleInfo = resources.GetString("fgVictims.StyleInfo")
        Me.fgVictims.TabIndex = 10
        '
        'ugbResponsibleAmounts
        '
        Appearance24.BackColor = System.Drawing.Color.AliceBlue
        Me.ugbResponsibleAmounts.ContentAreaAppearance = Appearance24
        Me.ugbResponsibleAmounts.Controls.Add(Me.chkJoint)
        Me.ugbResponsibleAmounts.Controls.Add(Me.fgResponsibleAmounts)
        Me.ugbResponsibleAmounts.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance25.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance25.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance25.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance25.FontData.BoldAsString = "True"
        Appearance25.FontData.Name = "Tahoma"
        Me.ugbResponsibleAmounts.HeaderAppearance = Appearance25
        Me.ugbResponsibleAmounts.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Etched
        Me.ugbResponsibleAmounts.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopCenter
        Me.ugbResponsibleAmounts.Location = New System.Drawing.Point(4, 8)
        Me.ugbResponsibleAmounts.Name = "ugbResponsibleAmounts"
        Me.ugbResponsibleAmounts.Size = New System.Drawing.Size(514, 124)
        Me.ugbResponsibleAmounts.TabIndex = 12
        Me.ugbResponsibleAmounts.Text = "Responsible Amounts Per Case"
        Me.ugbResponsibleAmounts.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.VisualStudio2005
        '
        'chkJoint
        '
        Me.chkJoint.AutoSize = True
        Me.chkJoint.BackColor = System.Drawing.Color.Transparent
        Me.chkJoint.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkJoint.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.chkJoint.Location = New System.Drawing.Point(363, 2)
        Me.chkJoint.Name = "chkJoint"
        Me.chkJoint.Size = New System.Drawing.Size(134, 17)
        Me.chkJoint.TabIndex = 12
        Me.chkJoint.Text = "Joint and Severally"
        Me.chkJoint.UseVisualStyleBackColor = False
        '
        'fgResponsibleAmounts
        '
        Me.fgResponsibleAmounts.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgResponsibleAmounts.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgResponsibleAmounts.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgResponsibleAmounts.ColumnInfo = resources.GetString("fgResponsibleAmounts.ColumnInfo")
        Me.fgResponsibleAmounts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgResponsibleAmounts.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
        Me.fgResponsibleAmounts.ExtendLastCol = True
        Me.fgResponsibleAmounts.Location = New System.Drawing.Point(3, 21)
        Me.fgResponsibleAmounts.Name = "fgResponsibleAmounts"
        Me.fgResponsibleAmounts.Rows.Count = 5
        Me.fgResponsibleAmounts.Rows.DefaultSize = 17
        Me.fgResponsibleAmounts.Rows.MinSize = 20
        Me.fgResponsibleAmounts.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgResponsibleAmounts.Size = New System.Drawing.Size(508, 100)
        Me.fgResponsibleAmounts.StyleInfo = resources.GetString("fgResponsibleAmounts.StyleInfo")
        Me.fgResponsibleAmounts.TabIndex = 11
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnOK)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 301)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(522, 40)
        Me.pnlButtons.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(344, 9)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(435, 9)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmRestitutionAmounts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(522, 341)
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "frmRestitutionAmounts"
        Me.Text = "Total Restitution Amount: "
        Me.pnlBase.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.ugbVictims, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbVictims.ResumeLayout(False)
        CType(Me.fgVictims, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugbResponsibleAmounts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbResponsibleAmounts.ResumeLayout(False)
        Me.ugbResponsibleAmounts.PerformLayout()
        CType(Me.fgResponsibleAmounts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Private WithEvents ugbVictims As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents fgVictims As C1.Win.C1FlexGrid.C1FlexGrid
    Private WithEvents ugbResponsibleAmounts As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents fgResponsibleAmounts As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents chkJoint As System.Windows.Forms.CheckBox
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
