<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConvertFeesTemp
    Inherits System.Windows.Forms.Form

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
        Me.btnConvert = New System.Windows.Forms.Button
        Me.lblStartTime = New System.Windows.Forms.Label
        Me.lblDisplayStartTime = New System.Windows.Forms.Label
        Me.lblDisplayEndTime = New System.Windows.Forms.Label
        Me.lblEndTime = New System.Windows.Forms.Label
        Me.lblDisplayCountConverted = New System.Windows.Forms.Label
        Me.lblCount = New System.Windows.Forms.Label
        Me.pbar = New System.Windows.Forms.ProgressBar
        Me.SuspendLayout()
        '
        'btnConvert
        '
        Me.btnConvert.Location = New System.Drawing.Point(152, 134)
        Me.btnConvert.Name = "btnConvert"
        Me.btnConvert.Size = New System.Drawing.Size(75, 23)
        Me.btnConvert.TabIndex = 0
        Me.btnConvert.Text = "Convert"
        Me.btnConvert.UseVisualStyleBackColor = True
        '
        'lblStartTime
        '
        Me.lblStartTime.AutoSize = True
        Me.lblStartTime.Location = New System.Drawing.Point(24, 13)
        Me.lblStartTime.Name = "lblStartTime"
        Me.lblStartTime.Size = New System.Drawing.Size(58, 13)
        Me.lblStartTime.TabIndex = 1
        Me.lblStartTime.Text = "Start Time:"
        '
        'lblDisplayStartTime
        '
        Me.lblDisplayStartTime.AutoSize = True
        Me.lblDisplayStartTime.Location = New System.Drawing.Point(120, 13)
        Me.lblDisplayStartTime.Name = "lblDisplayStartTime"
        Me.lblDisplayStartTime.Size = New System.Drawing.Size(0, 13)
        Me.lblDisplayStartTime.TabIndex = 2
        '
        'lblDisplayEndTime
        '
        Me.lblDisplayEndTime.AutoSize = True
        Me.lblDisplayEndTime.Location = New System.Drawing.Point(120, 39)
        Me.lblDisplayEndTime.Name = "lblDisplayEndTime"
        Me.lblDisplayEndTime.Size = New System.Drawing.Size(0, 13)
        Me.lblDisplayEndTime.TabIndex = 4
        '
        'lblEndTime
        '
        Me.lblEndTime.AutoSize = True
        Me.lblEndTime.Location = New System.Drawing.Point(24, 39)
        Me.lblEndTime.Name = "lblEndTime"
        Me.lblEndTime.Size = New System.Drawing.Size(55, 13)
        Me.lblEndTime.TabIndex = 3
        Me.lblEndTime.Text = "End Time:"
        '
        'lblDisplayCountConverted
        '
        Me.lblDisplayCountConverted.AutoSize = True
        Me.lblDisplayCountConverted.Location = New System.Drawing.Point(120, 69)
        Me.lblDisplayCountConverted.Name = "lblDisplayCountConverted"
        Me.lblDisplayCountConverted.Size = New System.Drawing.Size(0, 13)
        Me.lblDisplayCountConverted.TabIndex = 6
        '
        'lblCount
        '
        Me.lblCount.AutoSize = True
        Me.lblCount.Location = New System.Drawing.Point(24, 69)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(90, 13)
        Me.lblCount.TabIndex = 5
        Me.lblCount.Text = "Count Converted:"
        '
        'pbar
        '
        Me.pbar.Location = New System.Drawing.Point(27, 102)
        Me.pbar.Name = "pbar"
        Me.pbar.Size = New System.Drawing.Size(316, 17)
        Me.pbar.TabIndex = 7
        '
        'frmConvertFeesTemp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(368, 174)
        Me.Controls.Add(Me.pbar)
        Me.Controls.Add(Me.lblDisplayCountConverted)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.lblDisplayEndTime)
        Me.Controls.Add(Me.lblEndTime)
        Me.Controls.Add(Me.lblDisplayStartTime)
        Me.Controls.Add(Me.lblStartTime)
        Me.Controls.Add(Me.btnConvert)
        Me.Name = "frmConvertFeesTemp"
        Me.Text = "frmConvertFeesTemp"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnConvert As System.Windows.Forms.Button
    Friend WithEvents lblStartTime As System.Windows.Forms.Label
    Friend WithEvents lblDisplayStartTime As System.Windows.Forms.Label
    Friend WithEvents lblDisplayEndTime As System.Windows.Forms.Label
    Friend WithEvents lblEndTime As System.Windows.Forms.Label
    Friend WithEvents lblDisplayCountConverted As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents pbar As System.Windows.Forms.ProgressBar
End Class
