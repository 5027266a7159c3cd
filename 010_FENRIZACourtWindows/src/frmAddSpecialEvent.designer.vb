<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddSpecialEvent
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
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddSpecialEvent))
      Me.pnlOKCancel = New System.Windows.Forms.Panel()
      Me.btnCancel = New System.Windows.Forms.Button()
      Me.btnOK = New System.Windows.Forms.Button()
      Me.pnlTop = New System.Windows.Forms.Panel()
      Me.pnlOKCancel.SuspendLayout()
      Me.SuspendLayout()
      '
      'pnlOKCancel
      '
      Me.pnlOKCancel.BackColor = System.Drawing.Color.AliceBlue
      Me.pnlOKCancel.Controls.Add(Me.btnCancel)
      Me.pnlOKCancel.Controls.Add(Me.btnOK)
      Me.pnlOKCancel.Dock = System.Windows.Forms.DockStyle.Bottom
      Me.pnlOKCancel.Location = New System.Drawing.Point(0, 295)
      Me.pnlOKCancel.Name = "pnlOKCancel"
      Me.pnlOKCancel.Size = New System.Drawing.Size(587, 34)
      Me.pnlOKCancel.TabIndex = 4
      '
      'btnCancel
      '
      Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
      Me.btnCancel.Location = New System.Drawing.Point(509, 7)
      Me.btnCancel.Name = "btnCancel"
      Me.btnCancel.Size = New System.Drawing.Size(75, 23)
      Me.btnCancel.TabIndex = 1
      Me.btnCancel.Text = "Cancel"
      Me.btnCancel.UseVisualStyleBackColor = True
      '
      'btnOK
      '
      Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.btnOK.Location = New System.Drawing.Point(428, 7)
      Me.btnOK.Name = "btnOK"
      Me.btnOK.Size = New System.Drawing.Size(75, 23)
      Me.btnOK.TabIndex = 0
      Me.btnOK.Text = "Ok"
      Me.btnOK.UseVisualStyleBackColor = True
      '
      'pnlTop
      '
      Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Fill
      Me.pnlTop.Location = New System.Drawing.Point(0, 0)
      Me.pnlTop.Name = "pnlTop"
      Me.pnlTop.Size = New System.Drawing.Size(587, 295)
      Me.pnlTop.TabIndex = 5
      '
      'frmAddSpecialEvent
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.ClientSize = New System.Drawing.Size(587, 329)
      Me.Controls.Add(Me.pnlTop)
      Me.Controls.Add(Me.pnlOKCancel)
      Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
      Me.Name = "frmAddSpecialEvent"
      Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
      Me.Text = "Add Special Event"
      Me.pnlOKCancel.ResumeLayout(False)
      Me.ResumeLayout(False)

   End Sub

   Friend WithEvents pnlOKCancel As System.Windows.Forms.Panel

   Friend WithEvents btnCancel As System.Windows.Forms.Button
   Friend WithEvents btnOK As System.Windows.Forms.Button
   Friend WithEvents pnlTop As System.Windows.Forms.Panel

End Class
