<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucValidationType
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
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.pnlExpression = New System.Windows.Forms.Panel()
        Me.txtFinalExpression = New System.Windows.Forms.TextBox()
        Me.pnlIfThen = New System.Windows.Forms.Panel()
        Me.pnlIfThenControl = New System.Windows.Forms.Panel()
        Me.pnlIfThenBottom = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pnlIFThenTop = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtIfThenCondition = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlOption = New System.Windows.Forms.Panel()
        Me.radIfThen = New System.Windows.Forms.RadioButton()
        Me.radExpression = New System.Windows.Forms.RadioButton()
        Me.pnlBase.SuspendLayout()
        Me.pnlExpression.SuspendLayout()
        Me.pnlIfThen.SuspendLayout()
        Me.pnlIfThenBottom.SuspendLayout()
        Me.pnlIFThenTop.SuspendLayout()
        Me.pnlOption.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlBase.Controls.Add(Me.pnlExpression)
        Me.pnlBase.Controls.Add(Me.pnlIfThen)
        Me.pnlBase.Controls.Add(Me.pnlOption)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(700, 330)
        Me.pnlBase.TabIndex = 0
        '
        'pnlExpression
        '
        Me.pnlExpression.Controls.Add(Me.txtFinalExpression)
        Me.pnlExpression.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlExpression.Location = New System.Drawing.Point(0, 25)
        Me.pnlExpression.Name = "pnlExpression"
        Me.pnlExpression.Size = New System.Drawing.Size(700, 305)
        Me.pnlExpression.TabIndex = 1
        '
        'txtFinalExpression
        '
        Me.txtFinalExpression.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtFinalExpression.Location = New System.Drawing.Point(0, 0)
        Me.txtFinalExpression.Multiline = True
        Me.txtFinalExpression.Name = "txtFinalExpression"
        Me.txtFinalExpression.Size = New System.Drawing.Size(700, 305)
        Me.txtFinalExpression.TabIndex = 0
        '
        'pnlIfThen
        '
        Me.pnlIfThen.Controls.Add(Me.pnlIfThenControl)
        Me.pnlIfThen.Controls.Add(Me.pnlIfThenBottom)
        Me.pnlIfThen.Controls.Add(Me.pnlIFThenTop)
        Me.pnlIfThen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlIfThen.Location = New System.Drawing.Point(0, 25)
        Me.pnlIfThen.Name = "pnlIfThen"
        Me.pnlIfThen.Size = New System.Drawing.Size(700, 305)
        Me.pnlIfThen.TabIndex = 2
        '
        'pnlIfThenControl
        '
        Me.pnlIfThenControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlIfThenControl.Location = New System.Drawing.Point(0, 25)
        Me.pnlIfThenControl.Name = "pnlIfThenControl"
        Me.pnlIfThenControl.Size = New System.Drawing.Size(700, 255)
        Me.pnlIfThenControl.TabIndex = 2
        '
        'pnlIfThenBottom
        '
        Me.pnlIfThenBottom.BackColor = System.Drawing.Color.Cornsilk
        Me.pnlIfThenBottom.Controls.Add(Me.Label4)
        Me.pnlIfThenBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlIfThenBottom.Location = New System.Drawing.Point(0, 280)
        Me.pnlIfThenBottom.Name = "pnlIfThenBottom"
        Me.pnlIfThenBottom.Size = New System.Drawing.Size(700, 25)
        Me.pnlIfThenBottom.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "END IF"
        '
        'pnlIFThenTop
        '
        Me.pnlIFThenTop.BackColor = System.Drawing.Color.Cornsilk
        Me.pnlIFThenTop.Controls.Add(Me.Label2)
        Me.pnlIFThenTop.Controls.Add(Me.txtIfThenCondition)
        Me.pnlIFThenTop.Controls.Add(Me.Label1)
        Me.pnlIFThenTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlIFThenTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlIFThenTop.Name = "pnlIFThenTop"
        Me.pnlIFThenTop.Size = New System.Drawing.Size(700, 25)
        Me.pnlIFThenTop.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(639, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "THEN"
        '
        'txtIfThenCondition
        '
        Me.txtIfThenCondition.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIfThenCondition.Location = New System.Drawing.Point(35, 2)
        Me.txtIfThenCondition.Name = "txtIfThenCondition"
        Me.txtIfThenCondition.Size = New System.Drawing.Size(586, 20)
        Me.txtIfThenCondition.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "IF"
        '
        'pnlOption
        '
        Me.pnlOption.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlOption.Controls.Add(Me.radIfThen)
        Me.pnlOption.Controls.Add(Me.radExpression)
        Me.pnlOption.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlOption.Location = New System.Drawing.Point(0, 0)
        Me.pnlOption.Name = "pnlOption"
        Me.pnlOption.Size = New System.Drawing.Size(700, 25)
        Me.pnlOption.TabIndex = 0
        '
        'radIfThen
        '
        Me.radIfThen.AutoSize = True
        Me.radIfThen.Location = New System.Drawing.Point(108, 4)
        Me.radIfThen.Name = "radIfThen"
        Me.radIfThen.Size = New System.Drawing.Size(110, 17)
        Me.radIfThen.TabIndex = 1
        Me.radIfThen.TabStop = True
        Me.radIfThen.Text = "If-Then Statement"
        Me.radIfThen.UseVisualStyleBackColor = True
        '
        'radExpression
        '
        Me.radExpression.AutoSize = True
        Me.radExpression.Location = New System.Drawing.Point(16, 4)
        Me.radExpression.Name = "radExpression"
        Me.radExpression.Size = New System.Drawing.Size(76, 17)
        Me.radExpression.TabIndex = 0
        Me.radExpression.TabStop = True
        Me.radExpression.Text = "Expression"
        Me.radExpression.UseVisualStyleBackColor = True
        '
        'ucValidationType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "ucValidationType"
        Me.Size = New System.Drawing.Size(700, 330)
        Me.pnlBase.ResumeLayout(False)
        Me.pnlExpression.ResumeLayout(False)
        Me.pnlExpression.PerformLayout()
        Me.pnlIfThen.ResumeLayout(False)
        Me.pnlIfThenBottom.ResumeLayout(False)
        Me.pnlIfThenBottom.PerformLayout()
        Me.pnlIFThenTop.ResumeLayout(False)
        Me.pnlIFThenTop.PerformLayout()
        Me.pnlOption.ResumeLayout(False)
        Me.pnlOption.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents pnlExpression As System.Windows.Forms.Panel
    Friend WithEvents txtFinalExpression As System.Windows.Forms.TextBox
    Friend WithEvents pnlIfThen As System.Windows.Forms.Panel
    Friend WithEvents pnlIfThenControl As System.Windows.Forms.Panel
    Friend WithEvents pnlIfThenBottom As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents pnlIFThenTop As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtIfThenCondition As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlOption As System.Windows.Forms.Panel
    Friend WithEvents radIfThen As System.Windows.Forms.RadioButton
    Friend WithEvents radExpression As System.Windows.Forms.RadioButton

End Class
