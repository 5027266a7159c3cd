<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEnterPlea2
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEnterPlea2))
        Me.ugbPlea = New Infragistics.Win.Misc.UltraGroupBox
        Me.chkNoContest = New System.Windows.Forms.CheckBox
        Me.chkGuilty = New System.Windows.Forms.CheckBox
        Me.pnlContent = New System.Windows.Forms.Panel
        Me.fgCharges = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.pnlbuttons = New System.Windows.Forms.Panel
        CType(Me.ugbPlea, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbPlea.SuspendLayout()
        Me.pnlContent.SuspendLayout()
        CType(Me.fgCharges, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBase.SuspendLayout()
        Me.pnlbuttons.SuspendLayout()
        Me.SuspendLayout()
        '
        'ugbPlea
        '
        Me.ugbPlea.Controls.Add(Me.chkNoContest)
        Me.ugbPlea.Controls.Add(Me.chkGuilty)
        Me.ugbPlea.Controls.Add(Me.pnlContent)
        Me.ugbPlea.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Tahoma"
        Me.ugbPlea.HeaderAppearance = Appearance1
        Me.ugbPlea.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Etched
        Me.ugbPlea.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbPlea.Location = New System.Drawing.Point(0, 0)
        Me.ugbPlea.Name = "ugbPlea"
        Me.ugbPlea.Size = New System.Drawing.Size(843, 397)
        Me.ugbPlea.TabIndex = 0
        Me.ugbPlea.Text = "Select Plea"
        Me.ugbPlea.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'chkNoContest
        '
        Me.chkNoContest.AutoSize = True
        Me.chkNoContest.BackColor = System.Drawing.Color.Transparent
        Me.chkNoContest.Location = New System.Drawing.Point(436, 2)
        Me.chkNoContest.Name = "chkNoContest"
        Me.chkNoContest.Size = New System.Drawing.Size(79, 17)
        Me.chkNoContest.TabIndex = 0
        Me.chkNoContest.Text = "No Contest"
        Me.chkNoContest.UseVisualStyleBackColor = False
        '
        'chkGuilty
        '
        Me.chkGuilty.AutoSize = True
        Me.chkGuilty.BackColor = System.Drawing.Color.Transparent
        Me.chkGuilty.Location = New System.Drawing.Point(515, 2)
        Me.chkGuilty.Name = "chkGuilty"
        Me.chkGuilty.Size = New System.Drawing.Size(52, 17)
        Me.chkGuilty.TabIndex = 1
        Me.chkGuilty.Text = "Guilty"
        Me.chkGuilty.UseVisualStyleBackColor = False
        '
        'pnlContent
        '
        Me.pnlContent.Controls.Add(Me.fgCharges)
        Me.pnlContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlContent.Location = New System.Drawing.Point(3, 21)
        Me.pnlContent.Name = "pnlContent"
        Me.pnlContent.Size = New System.Drawing.Size(837, 373)
        Me.pnlContent.TabIndex = 0
        '
        'fgCharges
        '
        Me.fgCharges.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgCharges.ColumnInfo = resources.GetString("fgCharges.ColumnInfo")
        Me.fgCharges.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCharges.ExtendLastCol = True
        Me.fgCharges.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgCharges.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgCharges.Location = New System.Drawing.Point(0, 0)
        Me.fgCharges.Name = "fgCharges"
        Me.fgCharges.Rows.Count = 5
        Me.fgCharges.Rows.DefaultSize = 17
        Me.fgCharges.Size = New System.Drawing.Size(837, 373)
        Me.fgCharges.StyleInfo = resources.GetString("fgCharges.StyleInfo")
        Me.fgCharges.TabIndex = 2
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(670, 9)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 1
        Me.btnOk.Text = "Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(756, 9)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.pnlbuttons)
        Me.pnlBase.Controls.Add(Me.ugbPlea)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(3, 3)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(843, 397)
        Me.pnlBase.TabIndex = 3
        '
        'pnlbuttons
        '
        Me.pnlbuttons.Controls.Add(Me.btnOk)
        Me.pnlbuttons.Controls.Add(Me.btnCancel)
        Me.pnlbuttons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlbuttons.Location = New System.Drawing.Point(0, 357)
        Me.pnlbuttons.Name = "pnlbuttons"
        Me.pnlbuttons.Size = New System.Drawing.Size(843, 40)
        Me.pnlbuttons.TabIndex = 0
        '
        'frmEnterPlea2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(849, 403)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "frmEnterPlea2"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Enter Plea"
        CType(Me.ugbPlea, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbPlea.ResumeLayout(False)
        Me.ugbPlea.PerformLayout()
        Me.pnlContent.ResumeLayout(False)
        CType(Me.fgCharges, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBase.ResumeLayout(False)
        Me.pnlbuttons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ugbPlea As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents pnlContent As System.Windows.Forms.Panel
    Friend WithEvents fgCharges As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents chkGuilty As System.Windows.Forms.CheckBox
    Friend WithEvents chkNoContest As System.Windows.Forms.CheckBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents pnlbuttons As System.Windows.Forms.Panel
End Class
