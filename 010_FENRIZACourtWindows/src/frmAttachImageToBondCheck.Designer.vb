<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAttachImageToBondCheck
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
        Me.lblCheckName = New System.Windows.Forms.Label()
        Me.lblCheckAmt = New System.Windows.Forms.Label()
        Me.lblBondNumber = New System.Windows.Forms.Label()
        Me.lblBondType = New System.Windows.Forms.Label()
        Me.lblBondAmtAvailable = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnAttachImage
        '
        Me.btnAttachImage.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnAttachImage.Location = New System.Drawing.Point(464, 124)
        Me.btnAttachImage.Name = "btnAttachImage"
        Me.btnAttachImage.Size = New System.Drawing.Size(97, 23)
        Me.btnAttachImage.TabIndex = 0
        Me.btnAttachImage.Text = "Attach Image"
        Me.btnAttachImage.UseVisualStyleBackColor = True
        '
        'lblAttachInstructions
        '
        Me.lblAttachInstructions.AutoSize = True
        Me.lblAttachInstructions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAttachInstructions.Location = New System.Drawing.Point(12, 104)
        Me.lblAttachInstructions.Name = "lblAttachInstructions"
        Me.lblAttachInstructions.Size = New System.Drawing.Size(98, 13)
        Me.lblAttachInstructions.TabIndex = 1
        Me.lblAttachInstructions.Text = "Attach Instructions:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lblAttachInstructions.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCheckName
        '
        Me.lblCheckName.AutoSize = True
        Me.lblCheckName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCheckName.Location = New System.Drawing.Point(227, 41)
        Me.lblCheckName.Name = "lblCheckName"
        Me.lblCheckName.Size = New System.Drawing.Size(72, 13)
        Me.lblCheckName.TabIndex = 2
        Me.lblCheckName.Text = "Check Name:"
        '
        'lblCheckAmt
        '
        Me.lblCheckAmt.AutoSize = True
        Me.lblCheckAmt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCheckAmt.Location = New System.Drawing.Point(12, 41)
        Me.lblCheckAmt.Name = "lblCheckAmt"
        Me.lblCheckAmt.Size = New System.Drawing.Size(89, 13)
        Me.lblCheckAmt.TabIndex = 3
        Me.lblCheckAmt.Text = "Check Amount: $"
        '
        'lblBondNumber
        '
        Me.lblBondNumber.AutoSize = True
        Me.lblBondNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBondNumber.Location = New System.Drawing.Point(227, 9)
        Me.lblBondNumber.Name = "lblBondNumber"
        Me.lblBondNumber.Size = New System.Drawing.Size(75, 13)
        Me.lblBondNumber.TabIndex = 4
        Me.lblBondNumber.Text = "Bond Number:"
        '
        'lblBondType
        '
        Me.lblBondType.AutoSize = True
        Me.lblBondType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBondType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBondType.Location = New System.Drawing.Point(12, 9)
        Me.lblBondType.Name = "lblBondType"
        Me.lblBondType.Size = New System.Drawing.Size(59, 13)
        Me.lblBondType.TabIndex = 5
        Me.lblBondType.Text = "Bond Type"
        '
        'lblBondAmtAvailable
        '
        Me.lblBondAmtAvailable.AutoSize = True
        Me.lblBondAmtAvailable.Location = New System.Drawing.Point(12, 72)
        Me.lblBondAmtAvailable.Name = "lblBondAmtAvailable"
        Me.lblBondAmtAvailable.Size = New System.Drawing.Size(129, 13)
        Me.lblBondAmtAvailable.TabIndex = 6
        Me.lblBondAmtAvailable.Text = "Bond Amount Available: $"
        '
        'frmAttachImageToBondCheck
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 262)
        Me.Controls.Add(Me.lblBondAmtAvailable)
        Me.Controls.Add(Me.lblBondType)
        Me.Controls.Add(Me.lblBondNumber)
        Me.Controls.Add(Me.lblCheckAmt)
        Me.Controls.Add(Me.lblCheckName)
        Me.Controls.Add(Me.lblAttachInstructions)
        Me.Controls.Add(Me.btnAttachImage)
        Me.Name = "frmAttachImageToBondCheck"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmAttachImageToBondCheck"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnAttachImage As System.Windows.Forms.Button
    Friend WithEvents lblAttachInstructions As System.Windows.Forms.Label
    Friend WithEvents lblCheckName As System.Windows.Forms.Label
    Friend WithEvents lblCheckAmt As System.Windows.Forms.Label
    Friend WithEvents lblBondNumber As System.Windows.Forms.Label
    Friend WithEvents lblBondType As System.Windows.Forms.Label
    Friend WithEvents lblBondAmtAvailable As System.Windows.Forms.Label
End Class
