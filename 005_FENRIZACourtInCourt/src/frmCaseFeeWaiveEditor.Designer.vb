<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCaseFeeWaiveEditor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            DisposeMyStuff()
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
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.cbWaiveInterest = New System.Windows.Forms.CheckBox
        Me.btnCancel = New FENRIZA.Court.CourtControls.Touch.GlassButton
        Me.btnOk = New FENRIZA.Court.CourtControls.Touch.GlassButton
        Me.tbAmount = New System.Windows.Forms.TextBox
        Me.cboWaiveReason = New System.Windows.Forms.ComboBox
        Me.btnNumPad = New FENRIZA.Court.CourtControls.Touch.GlassButton
        Me.pnlTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.cbWaiveInterest)
        Me.pnlTop.Controls.Add(Me.btnCancel)
        Me.pnlTop.Controls.Add(Me.btnOk)
        Me.pnlTop.Controls.Add(Me.tbAmount)
        Me.pnlTop.Controls.Add(Me.cboWaiveReason)
        Me.pnlTop.Controls.Add(Me.btnNumPad)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(224, 167)
        Me.pnlTop.TabIndex = 2
        '
        'cbWaiveInterest
        '
        Me.cbWaiveInterest.AutoSize = True
        Me.cbWaiveInterest.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbWaiveInterest.Location = New System.Drawing.Point(12, 12)
        Me.cbWaiveInterest.Name = "cbWaiveInterest"
        Me.cbWaiveInterest.Size = New System.Drawing.Size(120, 22)
        Me.cbWaiveInterest.TabIndex = 6
        Me.cbWaiveInterest.Text = "Waive Interest"
        Me.cbWaiveInterest.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.Black
        Me.btnCancel.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnCancel.Location = New System.Drawing.Point(117, 123)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(95, 34)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "CANCEL"
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.ForeColor = System.Drawing.Color.Black
        Me.btnOk.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnOk.Location = New System.Drawing.Point(12, 123)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(95, 34)
        Me.btnOk.TabIndex = 4
        Me.btnOk.Text = "OK"
        '
        'tbAmount
        '
        Me.tbAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAmount.Location = New System.Drawing.Point(12, 45)
        Me.tbAmount.Name = "tbAmount"
        Me.tbAmount.Size = New System.Drawing.Size(177, 24)
        Me.tbAmount.TabIndex = 3
        '
        'cboWaiveReason
        '
        Me.cboWaiveReason.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboWaiveReason.FormattingEnabled = True
        Me.cboWaiveReason.Location = New System.Drawing.Point(12, 83)
        Me.cboWaiveReason.Name = "cboWaiveReason"
        Me.cboWaiveReason.Size = New System.Drawing.Size(200, 26)
        Me.cboWaiveReason.TabIndex = 1
        '
        'btnNumPad
        '
        Me.btnNumPad.Image = My.Resources.Resources.Calculator
        Me.btnNumPad.Location = New System.Drawing.Point(195, 45)
        Me.btnNumPad.Name = "btnNumPad"
        Me.btnNumPad.Size = New System.Drawing.Size(17, 22)
        Me.btnNumPad.TabIndex = 0
        '
        'frmCaseFeeWaiveEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(224, 167)
        Me.Controls.Add(Me.pnlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmCaseFeeWaiveEditor"
        Me.ShowIcon = False
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents tbAmount As System.Windows.Forms.TextBox
    Friend WithEvents cboWaiveReason As System.Windows.Forms.ComboBox
    Friend WithEvents btnNumPad As CourtControls.Touch.GlassButton
    Friend WithEvents btnCancel As CourtControls.Touch.GlassButton
    Friend WithEvents btnOk As CourtControls.Touch.GlassButton
    Friend WithEvents cbWaiveInterest As CheckBox
End Class
