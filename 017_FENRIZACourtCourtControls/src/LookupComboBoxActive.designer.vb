<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LookupComboBoxActive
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
        Me.cboAllValues = New System.Windows.Forms.ComboBox
        Me.cboActiveValues = New System.Windows.Forms.ComboBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboAllValues
        '
        Me.cboAllValues.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAllValues.FormattingEnabled = True
        Me.cboAllValues.Location = New System.Drawing.Point(0, 0)
        Me.cboAllValues.Name = "cboAllValues"
        Me.cboAllValues.Size = New System.Drawing.Size(121, 21)
        Me.cboAllValues.TabIndex = 0
        '
        'cboActiveValues
        '
        Me.cboActiveValues.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboActiveValues.FormattingEnabled = True
        Me.cboActiveValues.Location = New System.Drawing.Point(0, 0)
        Me.cboActiveValues.Name = "cboActiveValues"
        Me.cboActiveValues.Size = New System.Drawing.Size(121, 21)
        Me.cboActiveValues.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cboAllValues)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(101, 21)
        Me.Panel1.TabIndex = 2
        '
        'LookupComboBoxActive
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cboActiveValues)
        Me.Name = "LookupComboBoxActive"
        Me.Size = New System.Drawing.Size(121, 21)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cboAllValues As System.Windows.Forms.ComboBox
    Friend WithEvents cboActiveValues As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

End Class
