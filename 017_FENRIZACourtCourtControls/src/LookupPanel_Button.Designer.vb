Imports FENRIZA.Court.CourtControls.Touch

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LookupPanel_Button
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
        pnlMain = New System.Windows.Forms.Panel()
        pnlMultiple = New System.Windows.Forms.Panel()
        btnDescription = New GlassButton()
        lblTitle = New System.Windows.Forms.Label()
        pnlMain.SuspendLayout()
        SuspendLayout()
        ' 
        ' pnlMain
        ' 
        pnlMain.BackColor = System.Drawing.Color.Silver
        pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        pnlMain.Controls.Add(pnlMultiple)
        pnlMain.Controls.Add(btnDescription)
        pnlMain.Controls.Add(lblTitle)
        pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        pnlMain.Location = New System.Drawing.Point(0, 0)
        pnlMain.Name = "pnlMain"
        pnlMain.Size = New System.Drawing.Size(142, 86)
        pnlMain.TabIndex = 2
        ' 
        ' pnlMultiple
        ' 
        pnlMultiple.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        pnlMultiple.BackColor = System.Drawing.Color.LightGray
        pnlMultiple.Location = New System.Drawing.Point(6, 80)
        pnlMultiple.Name = "pnlMultiple"
        pnlMultiple.Size = New System.Drawing.Size(128, 3)
        pnlMultiple.TabIndex = 225
        ' 
        ' btnDescription
        ' 
        btnDescription.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        btnDescription.BackColor = System.Drawing.Color.FromArgb(CByte(55), CByte(121), CByte(205))
        btnDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold)
        btnDescription.ForeColor = System.Drawing.Color.Black
        btnDescription.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        btnDescription.Location = New System.Drawing.Point(6, 23)
        btnDescription.Name = "btnDescription"
        btnDescription.Size = New System.Drawing.Size(128, 54)
        btnDescription.TabIndex = 224
        btnDescription.Tag = "False"
        btnDescription.Text = "CODE"
        ' 
        ' lblTitle
        ' 
        lblTitle.AutoSize = True
        lblTitle.Font = New System.Drawing.Font("Verdana", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CByte(0))
        lblTitle.ForeColor = System.Drawing.Color.Black
        lblTitle.Location = New System.Drawing.Point(0, 0)
        lblTitle.Name = "lblTitle"
        lblTitle.Size = New System.Drawing.Size(37, 16)
        lblTitle.TabIndex = 0
        lblTitle.Text = "Title"
        ' 
        ' LookupPanel_Button
        ' 
        AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Controls.Add(pnlMain)
        Name = "LookupPanel_Button"
        Size = New System.Drawing.Size(142, 86)
        pnlMain.ResumeLayout(False)
        pnlMain.PerformLayout()
        ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Private WithEvents btnDescription As GlassButton
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pnlMultiple As Panel
End Class
