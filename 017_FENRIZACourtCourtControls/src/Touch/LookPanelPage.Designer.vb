Namespace Touch
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LookPanelPage
    Inherits System.Windows.Forms.UserControl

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
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.picNext = New System.Windows.Forms.PictureBox()
        Me.cmdClear = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.cmdDone = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.pnlButtonContainer = New System.Windows.Forms.Panel()
        Me.picPrevious = New System.Windows.Forms.PictureBox()
        CType(Me.picNext, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlButtonContainer.SuspendLayout()
        CType(Me.picPrevious, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlButtons
        '
        Me.pnlButtons.Location = New System.Drawing.Point(0, 0)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(655, 369)
        Me.pnlButtons.TabIndex = 0
        '
        'lblTitle
        '
        Me.lblTitle.AutoEllipsis = True
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.ForeColor = System.Drawing.Color.Black
        Me.lblTitle.Location = New System.Drawing.Point(4, 4)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(661, 19)
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.Text = "Title"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picNext
        '
        Me.picNext.Image = My.Resources.Resources.Arrow_Right
        Me.picNext.Location = New System.Drawing.Point(590, 401)
        Me.picNext.Name = "picNext"
        Me.picNext.Size = New System.Drawing.Size(72, 72)
        Me.picNext.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picNext.TabIndex = 3
        Me.picNext.TabStop = False
        Me.picNext.Visible = False
        '
        'cmdClear
        '
        Me.cmdClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdClear.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.cmdClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cmdClear.ForeColor = System.Drawing.Color.Black
        Me.cmdClear.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.cmdClear.Location = New System.Drawing.Point(352, 410)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(200, 55)
        Me.cmdClear.TabIndex = 212
        Me.cmdClear.Tag = "False"
        Me.cmdClear.Text = "CLEAR ALL"
        '
        'cmdDone
        '
        Me.cmdDone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdDone.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.cmdDone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cmdDone.ForeColor = System.Drawing.Color.Black
        Me.cmdDone.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.cmdDone.Location = New System.Drawing.Point(119, 410)
        Me.cmdDone.Name = "cmdDone"
        Me.cmdDone.Size = New System.Drawing.Size(200, 55)
        Me.cmdDone.TabIndex = 211
        Me.cmdDone.Tag = "False"
        Me.cmdDone.Text = "DONE"
        '
        'pnlButtonContainer
        '
        Me.pnlButtonContainer.Controls.Add(Me.pnlButtons)
        Me.pnlButtonContainer.Location = New System.Drawing.Point(7, 26)
        Me.pnlButtonContainer.Name = "pnlButtonContainer"
        Me.pnlButtonContainer.Size = New System.Drawing.Size(655, 369)
        Me.pnlButtonContainer.TabIndex = 213
        '
        'picPrevious
        '
        Me.picPrevious.Image = My.Resources.Resources.Arrow_Left
        Me.picPrevious.Location = New System.Drawing.Point(10, 401)
        Me.picPrevious.Name = "picPrevious"
        Me.picPrevious.Size = New System.Drawing.Size(72, 72)
        Me.picPrevious.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPrevious.TabIndex = 2
        Me.picPrevious.TabStop = False
        Me.picPrevious.Visible = False
        '
        'LookPanelPage
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlButtonContainer)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.cmdDone)
        Me.Controls.Add(Me.picNext)
        Me.Controls.Add(Me.picPrevious)
        Me.Controls.Add(Me.lblTitle)
        Me.Name = "LookPanelPage"
        Me.Padding = New System.Windows.Forms.Padding(4)
        Me.Size = New System.Drawing.Size(669, 480)
        CType(Me.picNext, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlButtonContainer.ResumeLayout(False)
        CType(Me.picPrevious, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Private WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents picNext As System.Windows.Forms.PictureBox
    Private WithEvents cmdDone As GlassButton
    Private WithEvents cmdClear As GlassButton
    Friend WithEvents pnlButtonContainer As System.Windows.Forms.Panel
    Friend WithEvents picPrevious As System.Windows.Forms.PictureBox

End Class
End Namespace
