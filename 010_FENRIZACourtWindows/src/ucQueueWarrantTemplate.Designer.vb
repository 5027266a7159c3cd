<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucQueueWarrantTemplate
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
        Me.components = New System.ComponentModel.Container
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtBondAmound = New System.Windows.Forms.TextBox
        Me.lblSetBondAmount = New System.Windows.Forms.Label
        Me.luReleaseOptions = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 40)
        Me.Label1.Name = "Label1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label1, Nothing)
        Me.Label1.Size = New System.Drawing.Size(85, 13)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Release Options"
        '
        'txtBondAmound
        '
        Me.txtBondAmound.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBondAmound.Location = New System.Drawing.Point(104, 11)
        Me.txtBondAmound.Name = "txtBondAmound"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtBondAmound, "SetBondAmount")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtBondAmound, "CaseProcessAction")
        Me.FenrizaClassAssigner1.SetFENRIZASetTooltipFromFieldDefaults(Me.txtBondAmound, False)
        Me.txtBondAmound.Size = New System.Drawing.Size(80, 21)
        Me.txtBondAmound.TabIndex = 19
        '
        'lblSetBondAmount
        '
        Me.lblSetBondAmount.AutoSize = True
        Me.lblSetBondAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSetBondAmount.Location = New System.Drawing.Point(27, 14)
        Me.lblSetBondAmount.Name = "lblSetBondAmount"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblSetBondAmount, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblSetBondAmount, Nothing)
        Me.lblSetBondAmount.Size = New System.Drawing.Size(71, 13)
        Me.lblSetBondAmount.TabIndex = 18
        Me.lblSetBondAmount.Text = "Bond Amount"
        '
        'luReleaseOptions
        '
        Me.luReleaseOptions.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.luReleaseOptions.FormattingEnabled = True
        Me.luReleaseOptions.Location = New System.Drawing.Point(104, 36)
        Me.luReleaseOptions.LookupGroup = "ReleaseOptions"
        Me.luReleaseOptions.MaxWidth = 178
        Me.luReleaseOptions.Name = "luReleaseOptions"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luReleaseOptions, "ReleaseOptions")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luReleaseOptions, "CaseProcessAction")
        Me.luReleaseOptions.ReadOnly = False
        Me.luReleaseOptions.SelectedItem = Nothing
        Me.luReleaseOptions.SelectedValue = ""
        Me.luReleaseOptions.Size = New System.Drawing.Size(178, 21)
        Me.luReleaseOptions.TabIndex = 21
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'ucQueueWarrantTemplate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.luReleaseOptions)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtBondAmound)
        Me.Controls.Add(Me.lblSetBondAmount)
        Me.Name = "ucQueueWarrantTemplate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me, Nothing)
        Me.Size = New System.Drawing.Size(301, 147)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents luReleaseOptions As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtBondAmound As System.Windows.Forms.TextBox
    Friend WithEvents lblSetBondAmount As System.Windows.Forms.Label
    Friend WithEvents FenrizaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner

End Class
