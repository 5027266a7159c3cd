<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAttachCurrentWarrantImage
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            DisposeAllOfThisJunk()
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
        Me.btnAttachImage = New System.Windows.Forms.Button()
        Me.lblAttachInstructions = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnAttachImage
        '
        Me.btnAttachImage.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnAttachImage.Location = New System.Drawing.Point(459, 47)
        Me.btnAttachImage.Name = "btnAttachImage"
        Me.btnAttachImage.Size = New System.Drawing.Size(97, 23)
        Me.btnAttachImage.TabIndex = 1
        Me.btnAttachImage.Text = "Attach Image"
        Me.btnAttachImage.UseVisualStyleBackColor = True
        '
        'lblAttachInstructions
        '
        Me.lblAttachInstructions.AutoSize = True
        Me.lblAttachInstructions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAttachInstructions.Location = New System.Drawing.Point(12, 9)
        Me.lblAttachInstructions.Name = "lblAttachInstructions"
        Me.lblAttachInstructions.Size = New System.Drawing.Size(98, 13)
        Me.lblAttachInstructions.TabIndex = 2
        Me.lblAttachInstructions.Text = "Attach Instructions:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lblAttachInstructions.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmAttachImageToCurrentWarrantStatusDocket
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 101)
        Me.Controls.Add(Me.lblAttachInstructions)
        Me.Controls.Add(Me.btnAttachImage)
        Me.Name = "frmAttachImageToCurrentWarrantStatusDocket"
        Me.Text = "frmAttachImageToCurrentWarrantStatusDocket"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnAttachImage As System.Windows.Forms.Button
    Friend WithEvents lblAttachInstructions As System.Windows.Forms.Label
End Class
