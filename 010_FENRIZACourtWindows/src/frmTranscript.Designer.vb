<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTranscript
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()

                If IXXP IsNot Nothing Then
                    IXXP.Dispose()
                    IXXP = Nothing
                End If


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
        Me.components = New System.ComponentModel.Container()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.ugbGeneral = New Infragistics.Win.Misc.UltraGroupBox()
        Me.txtDate = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtText = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.txtEnd = New System.Windows.Forms.TextBox()
        Me.txtStart = New System.Windows.Forms.TextBox()
        Me.lblEnd = New System.Windows.Forms.Label()
        Me.lblStart = New System.Windows.Forms.Label()
        Me.radImport = New System.Windows.Forms.RadioButton()
        Me.radManual = New System.Windows.Forms.RadioButton()
        Me.IXXP = New Drarivan.ImagXpressSdk.ImagXpress(Me.components)
        Me.pnlBase.SuspendLayout()
        CType(Me.ugbGeneral, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbGeneral.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.ugbGeneral)
        Me.pnlBase.Controls.Add(Me.btnOK)
        Me.pnlBase.Controls.Add(Me.btnCancel)
        Me.pnlBase.Controls.Add(Me.UltraGroupBox1)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(364, 288)
        Me.pnlBase.TabIndex = 4
        '
        'ugbGeneral
        '
        Me.ugbGeneral.Controls.Add(Me.txtDate)
        Me.ugbGeneral.Controls.Add(Me.Label2)
        Me.ugbGeneral.Controls.Add(Me.txtText)
        Me.ugbGeneral.Controls.Add(Me.Label1)
        Me.ugbGeneral.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance1.FontData.BoldAsString = "True"
        Me.ugbGeneral.HeaderAppearance = Appearance1
        Me.ugbGeneral.Location = New System.Drawing.Point(25, 8)
        Me.ugbGeneral.Name = "ugbGeneral"
        Me.ugbGeneral.Size = New System.Drawing.Size(316, 84)
        Me.ugbGeneral.TabIndex = 1
        Me.ugbGeneral.Text = "General Info"
        '
        'txtDate
        '
        Me.txtDate.Location = New System.Drawing.Point(72, 23)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(117, 20)
        Me.txtDate.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Date"
        '
        'txtText
        '
        Me.txtText.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtText.Location = New System.Drawing.Point(72, 49)
        Me.txtText.Name = "txtText"
        Me.txtText.Size = New System.Drawing.Size(233, 20)
        Me.txtText.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Entry Text"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(168, 249)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 30
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(267, 249)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 35
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Controls.Add(Me.txtEnd)
        Me.UltraGroupBox1.Controls.Add(Me.txtStart)
        Me.UltraGroupBox1.Controls.Add(Me.lblEnd)
        Me.UltraGroupBox1.Controls.Add(Me.lblStart)
        Me.UltraGroupBox1.Controls.Add(Me.radImport)
        Me.UltraGroupBox1.Controls.Add(Me.radManual)
        Appearance2.FontData.BoldAsString = "True"
        Me.UltraGroupBox1.HeaderAppearance = Appearance2
        Me.UltraGroupBox1.Location = New System.Drawing.Point(26, 98)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(316, 143)
        Me.UltraGroupBox1.TabIndex = 3
        Me.UltraGroupBox1.Text = "Transcript Information"
        '
        'txtEnd
        '
        Me.txtEnd.Location = New System.Drawing.Point(168, 111)
        Me.txtEnd.Name = "txtEnd"
        Me.txtEnd.Size = New System.Drawing.Size(128, 20)
        Me.txtEnd.TabIndex = 22
        '
        'txtStart
        '
        Me.txtStart.Location = New System.Drawing.Point(21, 111)
        Me.txtStart.Name = "txtStart"
        Me.txtStart.Size = New System.Drawing.Size(128, 20)
        Me.txtStart.TabIndex = 21
        '
        'lblEnd
        '
        Me.lblEnd.AutoSize = True
        Me.lblEnd.Location = New System.Drawing.Point(165, 91)
        Me.lblEnd.Name = "lblEnd"
        Me.lblEnd.Size = New System.Drawing.Size(54, 13)
        Me.lblEnd.TabIndex = 8
        Me.lblEnd.Text = "End Page"
        '
        'lblStart
        '
        Me.lblStart.AutoSize = True
        Me.lblStart.Location = New System.Drawing.Point(19, 91)
        Me.lblStart.Name = "lblStart"
        Me.lblStart.Size = New System.Drawing.Size(57, 13)
        Me.lblStart.TabIndex = 7
        Me.lblStart.Text = "Start Page"
        '
        'radImport
        '
        Me.radImport.Location = New System.Drawing.Point(14, 17)
        Me.radImport.Name = "radImport"
        Me.radImport.Size = New System.Drawing.Size(290, 35)
        Me.radImport.TabIndex = 25
        Me.radImport.TabStop = True
        Me.radImport.Text = "I would like to use a digital version of the transcript."
        Me.radImport.UseVisualStyleBackColor = True
        '
        'radManual
        '
        Me.radManual.Location = New System.Drawing.Point(14, 57)
        Me.radManual.Name = "radManual"
        Me.radManual.Size = New System.Drawing.Size(291, 34)
        Me.radManual.TabIndex = 20
        Me.radManual.TabStop = True
        Me.radManual.Text = "I have a physical copy of the transcript which I will add manually."
        Me.radManual.UseVisualStyleBackColor = True
        '
        'frmTranscript
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(364, 288)
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "frmTranscript"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Transcript"
        Me.pnlBase.ResumeLayout(False)
        CType(Me.ugbGeneral, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbGeneral.ResumeLayout(False)
        Me.ugbGeneral.PerformLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents radManual As System.Windows.Forms.RadioButton
    Friend WithEvents radImport As System.Windows.Forms.RadioButton
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents IXXP As Drarivan.ImagXpressSdk.ImagXpress
    Friend WithEvents txtEnd As System.Windows.Forms.TextBox
    Friend WithEvents txtStart As System.Windows.Forms.TextBox
    Friend WithEvents lblEnd As System.Windows.Forms.Label
    Friend WithEvents lblStart As System.Windows.Forms.Label
    Friend WithEvents ugbGeneral As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents txtDate As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtText As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
