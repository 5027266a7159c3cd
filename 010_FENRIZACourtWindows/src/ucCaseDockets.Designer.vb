<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItemAttribute(False)> _
Partial Class ucCaseDockets
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCaseDockets))
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.butAdd = New System.Windows.Forms.Button()
        Me.lblDocketText = New System.Windows.Forms.Label()
        Me.lblDocketCode = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.pnlCaseDockets = New System.Windows.Forms.Panel()
        Me.pnlHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlHeader
        '
        Me.pnlHeader.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlHeader.Controls.Add(Me.butAdd)
        Me.pnlHeader.Controls.Add(Me.lblDocketText)
        Me.pnlHeader.Controls.Add(Me.lblDocketCode)
        Me.pnlHeader.Controls.Add(Me.lblDate)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(640, 30)
        Me.pnlHeader.TabIndex = 0
        '
        'butAdd
        '
        Me.butAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butAdd.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.butAdd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.butAdd.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.butAdd.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.butAdd.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.butAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butAdd.Image = CType(resources.GetObject("butAdd.Image"), System.Drawing.Image)
        Me.butAdd.Location = New System.Drawing.Point(598, 3)
        Me.butAdd.Name = "butAdd"
        Me.butAdd.Size = New System.Drawing.Size(21, 21)
        Me.butAdd.TabIndex = 4
        Me.butAdd.UseVisualStyleBackColor = False
        '
        'lblDocketText
        '
        Me.lblDocketText.AutoSize = True
        Me.lblDocketText.Location = New System.Drawing.Point(348, 9)
        Me.lblDocketText.Name = "lblDocketText"
        Me.lblDocketText.Size = New System.Drawing.Size(66, 13)
        Me.lblDocketText.TabIndex = 3
        Me.lblDocketText.Text = "Docket Text"
        '
        'lblDocketCode
        '
        Me.lblDocketCode.AutoSize = True
        Me.lblDocketCode.Location = New System.Drawing.Point(122, 9)
        Me.lblDocketCode.Name = "lblDocketCode"
        Me.lblDocketCode.Size = New System.Drawing.Size(70, 13)
        Me.lblDocketCode.TabIndex = 2
        Me.lblDocketCode.Text = "Docket Code"
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Location = New System.Drawing.Point(73, 9)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(30, 13)
        Me.lblDate.TabIndex = 1
        Me.lblDate.Text = "Date"
        '
        'pnlCaseDockets
        '
        Me.pnlCaseDockets.AutoScroll = True
        Me.pnlCaseDockets.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlCaseDockets.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCaseDockets.Location = New System.Drawing.Point(0, 30)
        Me.pnlCaseDockets.Name = "pnlCaseDockets"
        Me.pnlCaseDockets.Size = New System.Drawing.Size(640, 45)
        Me.pnlCaseDockets.TabIndex = 3
        '
        'ucCaseDockets
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClassType = GetType(FENRIZA.Court.Business.cCaseDockets)
        Me.Controls.Add(Me.pnlCaseDockets)
        Me.Controls.Add(Me.pnlHeader)
        Me.Name = "ucCaseDockets"
        Me.Size = New System.Drawing.Size(640, 75)
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents lblDocketCode As System.Windows.Forms.Label
    Friend WithEvents butAdd As System.Windows.Forms.Button
    Friend WithEvents lblDocketText As System.Windows.Forms.Label
    Friend WithEvents pnlCaseDockets As System.Windows.Forms.Panel

End Class
