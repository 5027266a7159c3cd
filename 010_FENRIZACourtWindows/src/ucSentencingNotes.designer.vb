<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucSentencingNotes
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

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
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner
        Me.txtSentenceNotes = New System.Windows.Forms.TextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblSentenceNotes = New System.Windows.Forms.Label
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'txtSentenceNotes
        '
        Me.txtSentenceNotes.AcceptsReturn = True
        Me.txtSentenceNotes.AcceptsTab = True
        Me.txtSentenceNotes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSentenceNotes.Location = New System.Drawing.Point(15, 43)
        Me.txtSentenceNotes.Multiline = True
        Me.txtSentenceNotes.Name = "txtSentenceNotes"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtSentenceNotes, "SentenceNotes")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtSentenceNotes, "CaseCharge")
        Me.txtSentenceNotes.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtSentenceNotes.Size = New System.Drawing.Size(968, 355)
        Me.txtSentenceNotes.TabIndex = 1
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.blue_line
        Me.PictureBox1.Location = New System.Drawing.Point(15, 30)
        Me.PictureBox1.Name = "PictureBox1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.PictureBox1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.PictureBox1, Nothing)
        Me.PictureBox1.Size = New System.Drawing.Size(368, 4)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 57
        Me.PictureBox1.TabStop = False
        '
        'lblSentenceNotes
        '
        Me.lblSentenceNotes.AutoSize = True
        Me.lblSentenceNotes.BackColor = System.Drawing.Color.Transparent
        Me.lblSentenceNotes.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSentenceNotes.ForeColor = System.Drawing.Color.Black
        Me.lblSentenceNotes.Location = New System.Drawing.Point(12, 11)
        Me.lblSentenceNotes.Name = "lblSentenceNotes"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblSentenceNotes, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblSentenceNotes, Nothing)
        Me.lblSentenceNotes.Size = New System.Drawing.Size(110, 16)
        Me.lblSentenceNotes.TabIndex = 56
        Me.lblSentenceNotes.Text = "Sentence Notes"
        '
        'ucSentencingNotes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblSentenceNotes)
        Me.Controls.Add(Me.txtSentenceNotes)
        MyBase.Name = "ucSentencingNotes"
        Me.Size = New System.Drawing.Size(998, 412)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FenrizaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner
    Friend WithEvents txtSentenceNotes As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSentenceNotes As System.Windows.Forms.Label

End Class
