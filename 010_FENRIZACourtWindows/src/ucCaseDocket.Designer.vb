<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCaseDocket
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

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
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCaseDocket))
      Me.lblSelectEnd = New System.Windows.Forms.Label
      Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner
      Me.txtDocketCode = New System.Windows.Forms.TextBox
      Me.lblImage = New System.Windows.Forms.Label
      Me.lblAutoDocket = New System.Windows.Forms.Label
      Me.dtpDocketDate = New System.Windows.Forms.DateTimePicker
      Me.txtDocketText = New System.Windows.Forms.TextBox
      Me.SuspendLayout()
      '
      'lblSelectEnd
      '
      Me.lblSelectEnd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.lblSelectEnd.BackColor = System.Drawing.Color.Transparent
      Me.lblSelectEnd.Image = CType(resources.GetObject("lblSelectEnd.Image"), System.Drawing.Image)
      Me.lblSelectEnd.Location = New System.Drawing.Point(621, 4)
      Me.lblSelectEnd.Name = "lblSelectEnd"
      Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblSelectEnd, "")
      Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblSelectEnd, "")
      Me.lblSelectEnd.Size = New System.Drawing.Size(16, 17)
      Me.lblSelectEnd.TabIndex = 5
      '
      'FenrizaClassAssigner1
      '
      Me.FenrizaClassAssigner1.ClassInfoKeyCode = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                  Or System.Windows.Forms.Keys.F9), System.Windows.Forms.Keys)
      Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.F9
      '
      'txtDocketCode
      '
      Me.txtDocketCode.Location = New System.Drawing.Point(135, 3)
      Me.txtDocketCode.Name = "txtDocketCode"
      Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDocketCode, "")
      Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDocketCode, "CaseDocket")
      Me.txtDocketCode.Size = New System.Drawing.Size(63, 20)
      Me.txtDocketCode.TabIndex = 10
      '
      'lblImage
      '
      Me.lblImage.Image = My.Resources.Resources.Document_16
      Me.lblImage.Location = New System.Drawing.Point(7, 5)
      Me.lblImage.Name = "lblImage"
      Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblImage, "")
      Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblImage, "")
      Me.lblImage.Size = New System.Drawing.Size(16, 16)
      Me.lblImage.TabIndex = 7
      '
      'lblAutoDocket
      '
      Me.FenrizaClassAssigner1.SetAutoBind(Me.lblAutoDocket, False)
      Me.FenrizaClassAssigner1.SetAutoSave(Me.lblAutoDocket, False)
      Me.lblAutoDocket.AutoSize = True
      Me.lblAutoDocket.Location = New System.Drawing.Point(29, 6)
      Me.lblAutoDocket.Name = "lblAutoDocket"
      Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblAutoDocket, "")
      Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblAutoDocket, "")
      Me.lblAutoDocket.Size = New System.Drawing.Size(14, 13)
      Me.lblAutoDocket.TabIndex = 8
      Me.lblAutoDocket.Text = "A"
      '
      'dtpDocketDate
      '
      Me.dtpDocketDate.CustomFormat = "MM/dd/yyyy"
      Me.dtpDocketDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
      Me.dtpDocketDate.Location = New System.Drawing.Point(50, 3)
      Me.dtpDocketDate.Name = "dtpDocketDate"
      Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.dtpDocketDate, "DocketDate")
      Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.dtpDocketDate, "CaseDocket")
      Me.dtpDocketDate.Size = New System.Drawing.Size(82, 20)
      Me.dtpDocketDate.TabIndex = 9
      '
      'txtDocketText
      '
      Me.txtDocketText.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                  Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.txtDocketText.Location = New System.Drawing.Point(202, 3)
      Me.txtDocketText.Multiline = True
      Me.txtDocketText.Name = "txtDocketText"
      Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtDocketText, "DocketText")
      Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtDocketText, "CaseDocket")
      Me.txtDocketText.Size = New System.Drawing.Size(410, 20)
      Me.txtDocketText.TabIndex = 11
      '
      'ucCaseDocket
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.BackColor = System.Drawing.Color.AliceBlue
      Me.ClassType = GetType(FENRIZA.Court.Business.cCaseDocket)
      Me.Controls.Add(Me.txtDocketText)
      Me.Controls.Add(Me.dtpDocketDate)
      Me.Controls.Add(Me.lblAutoDocket)
      Me.Controls.Add(Me.lblImage)
      Me.Controls.Add(Me.txtDocketCode)
      Me.Controls.Add(Me.lblSelectEnd)
      Me.Name = "ucCaseDocket"
      Me.Size = New System.Drawing.Size(640, 23)
      Me.ResumeLayout(False)
      Me.PerformLayout()

    End Sub
  Friend WithEvents lblSelectEnd As System.Windows.Forms.Label
  Friend WithEvents FenrizaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner
  Friend WithEvents txtDocketCode As System.Windows.Forms.TextBox
  Friend WithEvents lblImage As System.Windows.Forms.Label
  Friend WithEvents lblAutoDocket As System.Windows.Forms.Label
  Friend WithEvents dtpDocketDate As System.Windows.Forms.DateTimePicker
  Friend WithEvents txtDocketText As System.Windows.Forms.TextBox

End Class
